''' <summary>
''' A point placed on the member picture, by a click or by typed distances, is reported to the host
''' in metres. Needs a display (run under xvfb-run).
''' </summary>
Public Class PointSelectionControlTests
    Private ReadOnly raised As New List(Of Object())

    ''' <summary>Set up as the bent cap result form does: units, then sizes in metres, then the type.</summary>
    Private Function BentCap(units As String) As PointSelectionControl
        Dim control As New PointSelectionControl
        control.selectunits(units)
        control.Coeff_columnWidthLarge = 2.62
        control.Coeff_columnHeightLarge = 1.88
        control.selectComboBox("Rectangular Bent Cap")
        AddHandler control.UpdatePoint, Sub(x, y, core, metric) raised.Add({x, y, core, metric})
        Return control
    End Function

    <Fact>
    Public Sub ClickOnTheBentCapRaisesUpdatePoint()
        Dim control = BentCap("Metric")
        Assert.Equal(New Size(519, 378), control.bmpmember.Size)
        control.selectcore = True
        control.imageClicked(385, 180)          ' 100 px right of the middle, 94 px down
        control.imageClicked(100, 100)          ' outside the member: ignored
        Assert.Single(raised)
        Assert.Equal(1.0, raised(0)(0), 6)
        Assert.Equal(0.94, raised(0)(1), 6)
        Assert.True(raised(0)(2))
    End Sub

    <Fact>
    Public Sub TypedEdgeRaisesUpdatePointInMetres()
        Dim control = BentCap("English")
        control.valueentered(3.28083989501, 1.64041994751, "right", "down", True)
        Assert.Single(raised)
        Assert.Equal(1.0, raised(0)(0), 5)
        Assert.Equal(0.5, raised(0)(1), 5)
        Assert.False(raised(0)(2))
        Assert.False(raised(0)(3))
        control.valueentered(3.28083989501, 1.64041994751, control.lblcoreX.Text, "down", False)
        Assert.Equal(New Point(385, 136), control.core)     ' 1 m from the middle, as a click measures it
    End Sub

    <Fact>
    Public Sub ClickOnTheCircularColumnRaisesUpdatePointCircle()
        Dim control As New PointSelectionControl With {.Coeff_columnWidthLarge = 1.03}
        control.selectComboBox("Circular Column")
        AddHandler control.UpdatePointCircle, Sub(r, core, metric) raised.Add({r, core})
        control.selectedge = True
        control.imageClicked(303 - 50, 211)     ' 50 px from the centre
        Assert.Single(raised)
        Assert.Equal(0.5, raised(0)(0), 6)
        Assert.False(raised(0)(1))
    End Sub

    <Fact>
    Public Sub EnglishChosenAfterTheSizesScalesPointsOnce()
        Dim circle As New PointSelectionControl With {.Coeff_columnWidthLarge = 1.03}
        circle.selectComboBox("Circular Column")
        circle.selectunits("English")
        AddHandler circle.UpdatePointCircle, Sub(r, core, metric) raised.Add({r, core})
        circle.selectedge = True
        circle.imageClicked(303 - 50, 211)      ' 50 px from the centre: 0.5 m
        Assert.Equal(0.5, raised(0)(0), 6)
        Assert.Equal(0.5 * 3.28083989501, CDbl(circle.uxEdgeX.Value), 6)
        Dim cap As New PointSelectionControl With {.Coeff_columnWidthLarge = 2.62, .Coeff_columnHeightLarge = 1.88}
        cap.selectunits("English")
        cap.selectComboBox("Rectangular Bent Cap")
        cap.valueentered(3.28083989501, 1.64041994751, "right", "down", True)
        Assert.Equal(New Point(254, 136), cap.edge)     ' 1 m right of x = 154, 0.5 m down from y = 86
    End Sub

    <Fact>
    Public Sub ClickOnThePartlySubmergedFootingShowsFeet()
        Dim control As New PointSelectionControl
        control.selectunits("English")
        control.Coeff_columnWidthLarge = 2.46
        control.Coeff_columnHeightLarge = 1.22
        control.selectComboBox("Partially Submerged Rectangular Footing")
        AddHandler control.UpdatePoint, Sub(x, y, core, metric) raised.Add({x, y, core})
        control.selectcore = True
        control.imageClicked(324, 197)          ' 50 px right of the middle, 61 px down
        Assert.Equal(0.61 * 3.28083989501, CDbl(control.uxCoreY.Value), 6)
        Assert.Equal(0.5, raised(0)(0), 6)
        Assert.Equal(0.61, raised(0)(1), 6)
    End Sub

    <Fact>
    Public Sub ClickOnTheTShapedCapMeasuresDepthAsTypedPointsAreDrawn()
        Dim control As New PointSelectionControl With {.Coeff_columnWidthLarge = 2.44, .Coeff_columnHeightLarge = 2.0,
            .Coeff_columnWidthSmall = 0.74, .Coeff_columnHeightSmall = 1.0}
        control.selectComboBox("T Shaped Cap")
        AddHandler control.UpdatePoint, Sub(x, y, core, metric) raised.Add({x, y, core})
        control.valueentered(0, 1.0, "from center", "down", False)
        Assert.Equal(New Point(275, 231), control.core)     ' a typed depth of 1.0 is drawn at y = 231
        control.selectcore = True
        control.imageClicked(275, 231)          ' the flange top: 2.0 - 1.0 down
        control.selectedge = True
        control.imageClicked(397, 246)          ' 15 of the 75 flange pixels further down
        Assert.Equal(3, raised.Count)
        Assert.Equal(1.0, raised(1)(1), 6)
        Assert.Equal(1.22, raised(2)(0), 6)
        Assert.Equal(1.2, raised(2)(1), 6)
    End Sub

    <Fact>
    Public Sub ThermocoupleExportWritesTheTemperatures()
        Dim control = BentCap("Metric")
        Dim file = IO.Path.GetTempFileName()
        control.exportthermocoupleexcel({0, 30.0, 31.456, 0}, {0, 20.0, 22.0, 0}, file)
        Dim lines = IO.File.ReadAllLines(file)
        IO.File.Delete(file)
        Assert.Equal("Time" & vbTab & "Core Temperature (°C)" & vbTab & "Edge Temperature (°C)" & vbTab & "Temperature Difference (°C)", lines(2))
        Assert.Equal({"0.08", "30", "20", "10"}, lines(3).Split(vbTab))
        Assert.Equal({"0.17", "31.46", "22", "9.46"}, lines(4).Split(vbTab))
        Dim english = BentCap("English")
        english.selectcore = True
        english.imageClicked(385, 180)          ' 1 m from the middle, 0.94 m down
        english.exportthermocoupletext({0, 30.0, 0}, {0, 20.0, 0}, file)
        lines = IO.File.ReadAllLines(file)
        IO.File.Delete(file)
        Assert.Equal("Core Location: 3.28 ft from middle, 3.08 ft down", lines(0))
    End Sub
End Class
