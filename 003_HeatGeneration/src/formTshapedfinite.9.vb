Partial Public Class formTshapedfinite
    Inherits System.Windows.Forms.Form

#Region "thermocouple points"
    ''' <summary>
    ''' Sets the point picker to the program's unit system (unittype 0 is metric), passes it the
    ''' cap's dimensions and shape, sizes the temperature arrays, and redraws the stored core and
    ''' edge points.
    ''' </summary>
    Sub loadthermocouplepoints()
        If formtoc.frmGeneral.unittype = 0 Then
            PointSelectionControl1.selectunits("Metric")
        Else
            PointSelectionControl1.selectunits("English")
        End If
        ' The large sizes are the whole cap, the small ones the stem width and the flange depth.
        PointSelectionControl1.Coeff_columnWidthLarge = x
        PointSelectionControl1.Coeff_columnHeightLarge = y
        PointSelectionControl1.Coeff_columnWidthSmall = w
        PointSelectionControl1.Coeff_columnHeightSmall = h
        PointSelectionControl1.selectComboBox("T Shaped Cap")
        ' One slot for each 300 s step over totaltime days. For example, 7 days gives 7*86400/300
        ' = 2016 steps and indices 0 to 2017. The loops here start at 1, so index 0 stays 0.
        ReDim coreTemps(totaltime * 24 * 3600 / 300 + 1)
        ReDim edgeTemps(totaltime * 24 * 3600 / 300 + 1)
        ReDim selectedTempDiff(totaltime * 24 * 3600 / 300 + 1)
        PointSelectionControl1.reloadanalysis(corepoint, edgepoint)
    End Sub

    ''' <summary>
    ''' The point is measured from the middle of the cap and down from its top. xlocation of this
    ''' form counts from the middle outwards, while GetTempFunction takes the point's distance from
    ''' the middle as the largest location less the node's, so the distance is passed that way.
    ''' </summary>
    Private Sub PointSelectionControl1_UpdatePoint(xPoint As Double, yPoint As Double, selectmycore As Boolean, Metric As Boolean) Handles PointSelectionControl1.UpdatePoint
        Dim i As Integer
        Dim gt As New UserControls.GetTempFunction(xlocation.Cast(Of Double)().Max() - xPoint, yPoint, 0, T, xlocation, ylocation, True)

        If selectmycore = True Then
            corepoint.X = PointSelectionControl1.core.X
            corepoint.Y = PointSelectionControl1.core.Y
            ' Each step i is a 5-minute time index. updateTime moves the lookup to that step
            ' before reading the temperature. Only the array of the point being moved is refilled;
            ' the other keeps its earlier values.
            For i = 1 To totaltime * 24 * 3600 / 300
                gt.updateTime(i)
                coreTemps(i) = gt.GetTemperatureRectCap
            Next
        Else
            edgepoint.X = PointSelectionControl1.edge.X
            edgepoint.Y = PointSelectionControl1.edge.Y
            For i = 1 To totaltime * 24 * 3600 / 300
                gt.updateTime(i)
                edgeTemps(i) = gt.GetTemperatureRectCap
            Next
        End If

        ' The difference is rebuilt over all steps because either array may have just changed.
        For i = 1 To totaltime * 24 * 3600 / 300
            selectedTempDiff(i) = Math.Abs(coreTemps(i) - edgeTemps(i))
        Next
        updatethermocouplegraph()
    End Sub

    Sub updatethermocouplegraph()
        Dim i As Integer
        Dim temperaturefactor As Single
        Dim temperadd As Double
        ' The series are cleared and rebuilt on every call, so repeated updates do not stack
        ' duplicate curves.
        If chtthermocouple.Series.Count > 0 Then chtthermocouple.Series.Clear()

        chtthermocouple.Series.Add(0)
        chtthermocouple.Series.Add(1)
        chtthermocouple.Series.Add(2)
        chtthermocouple.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        chtthermocouple.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        chtthermocouple.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        chtthermocouple.Series(0).Name = "Core"
        chtthermocouple.Series(1).Name = "Edge"
        chtthermocouple.Series(2).Name = "Temp. Diff."

        ' unittype 1 converts stored Celsius to Fahrenheit as T*1.8+32. For example, 20 °C is
        ' plotted as 68 °F.
        If formtoc.frmGeneral.unittype = 1 Then
            temperaturefactor = 1.8
            temperadd = 32
            chtthermocouple.ChartAreas(0).AxisY.Title = "Temperature °F"
        Else
            temperaturefactor = 1
            temperadd = 0
            chtthermocouple.ChartAreas(0).AxisY.Title = "Temperature °C"
        End If

        For i = 1 To totaltime * 24 * 3600 / 300
            ' The x value is hours since placement. Step i is i*5 minutes, so i = 12 plots at 1.0
            ' h.
            chtthermocouple.Series(0).Points.AddXY((i * 5) / 60, coreTemps(i) * temperaturefactor + temperadd)
            chtthermocouple.Series(1).Points.AddXY((i * 5) / 60, edgeTemps(i) * temperaturefactor + temperadd)
            ' A difference is only scaled, never offset. A 10 °C difference is 18 °F; adding 32
            ' would be wrong for a difference.
            chtthermocouple.Series(2).Points.AddXY((i * 5) / 60, selectedTempDiff(i) * temperaturefactor)
        Next

        ' The limit curve is added only for this specification. It is drawn from eight (hour,
        ' difference) rows of iowatempdifflimits, and the difference is scaled like the plotted
        ' difference. Series colours are set only in this case.
        If formtoc.frmGeneral.specificationtouse = "Iowa DOT 2018" Then
            chtthermocouple.Series.Add(3)
            chtthermocouple.Series(3).ChartType = DataVisualization.Charting.SeriesChartType.Line
            chtthermocouple.Series(3).Name = "Iowa Temp. Diff. Limits"
            For i = 0 To 7
                chtthermocouple.Series(3).Points.AddXY(formtoc.frmGeneral.iowatempdifflimits(i, 0), formtoc.frmGeneral.iowatempdifflimits(i, 1) * temperaturefactor)
            Next
            chtthermocouple.Series(0).Color = Color.Orange
            chtthermocouple.Series(1).Color = Color.Blue
            chtthermocouple.Series(2).Color = Color.Purple
            chtthermocouple.Series(3).Color = Color.Red
        End If

        ' The axis ends at the last computed hour, which is totaltime days times 24.
        chtthermocouple.ChartAreas(0).AxisX.Maximum = totaltime * 24
        chtthermocouple.ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
        chtthermocouple.ChartAreas(0).AxisX.Minimum = 0
    End Sub

    ''' <summary>
    ''' The first filter writes an Excel workbook and any other filter writes text. Both write the
    ''' core and edge arrays for the chosen file. Any exception is shown as a message rather than
    ''' ending the program.
    ''' </summary>
    Private Sub cmdexportthermocouple_Click(sender As Object, e As EventArgs) Handles cmdexportthermocouple.Click
        Dim SaveFileDialog As New System.Windows.Forms.SaveFileDialog
        SaveFileDialog.AddExtension = True
        SaveFileDialog.DefaultExt = ".xls"
        SaveFileDialog.Filter = "Excel files (*.xls)|*.xls|text files (*.txt)|*.txt"
        SaveFileDialog.FilterIndex = 1
        SaveFileDialog.RestoreDirectory = True

        If SaveFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                If SaveFileDialog.FilterIndex = 1 Then
                    Call PointSelectionControl1.exportthermocoupleexcel(coreTemps, edgeTemps, SaveFileDialog.FileName)
                Else
                    Call PointSelectionControl1.exportthermocoupletext(coreTemps, edgeTemps, SaveFileDialog.FileName)
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub
#End Region

#Region "comparison and export"
    ''' <summary>
    ''' The chart title depends on the shape chosen on the shape form. The chart is drawn against
    ''' this form's maxtemp.
    ''' </summary>
    Sub showcomparisontempdata()
        Dim comparisoncharttitle As String
        Dim plotter As New postprocessor

        comparisoncharttitle = plotter.getcomparisoncharttitle(formtoc.frmshape.Choice)
        plotter.showcomparisonchart(comparisoncharttitle, maxtemp)
    End Sub

    Private Sub cmdcomparison_Click(sender As Object, e As EventArgs) Handles cmdcomparison.Click
        showcomparisontempdata()
    End Sub

    ''' <summary>
    ''' Same dialog pattern as the thermocouple export, but it writes every node temperature through
    ''' exportrectcolexcel or exportrectcoltext.
    ''' </summary>
    Private Sub cmdexportexcel_Click(sender As Object, e As EventArgs) Handles cmdexportexcel.Click
        Dim SaveFileDialog As New System.Windows.Forms.SaveFileDialog
        SaveFileDialog.AddExtension = True
        SaveFileDialog.DefaultExt = ".xls"
        SaveFileDialog.Filter = "Excel files (*.xls)|*.xls|text files (*.txt)|*.txt"
        SaveFileDialog.FilterIndex = 1
        SaveFileDialog.RestoreDirectory = True

        If SaveFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                If SaveFileDialog.FilterIndex = 1 Then
                    Call exportrectcolexcel(SaveFileDialog.FileName)
                Else
                    Call exportrectcoltext(SaveFileDialog.FileName)
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>The text form of exportrectcolexcel: the same nodes in the same order.</summary>
    Sub exportrectcoltext(ByVal filenamerectcol As String)
        Dim i, j, currenttime As Integer
        Dim sData As String

        sData = "Time"
        Try
            ' File number 4 in Output mode replaces any existing file of that name.
            FileOpen(4, filenamerectcol, OpenMode.Output)
            PrintLine(4, "Distance is from the top middle of the cap in the width direction/ depth direction")
            ' Interior nodes are i from 2 to M-1 and j from 1 to N-1. The block with i up to
            ' bottomcorner and j from topcorner upward is skipped. The same skip in the data loop
            ' keeps each value under its header column.
            For i = 2 To CInt(M - 1)
                For j = 1 To CInt(N - 1)
                    If i <= bottomcorner And j >= topcorner Then Continue For
                    ' Each header entry is the node's xlocation/ylocation pair, rounded to 2
                    ' decimals.
                    sData = sData & " " & Math.Round(xlocation(i, j), 2) & "/" & Math.Round(ylocation(i, j), 2)
                Next
            Next
            sData = sData & " Gradient Ambient"
            PrintLine(4, sData)

            For currenttime = 1 To totaltime * 24 * 3600 / 300
                ' Each row starts with the time in hours. With 300 s steps, step 1 is 0.083 and
                ' step 12 is 1.
                sData = Math.Round(currenttime * 300 / 3600, 3)
                For i = 2 To CInt(M - 1)
                    For j = 1 To CInt(N - 1)
                        If i <= bottomcorner And j >= topcorner Then Continue For
                        sData = sData & " " & Math.Round(T(i, j, currenttime), 2)
                    Next
                Next
                ' The last two values are the step's Gradient and Tinf, matching the "Gradient
                ' Ambient" header.
                sData = sData & " " & Math.Round(Gradient(currenttime), 2) & " " & Math.Round(Tinf(currenttime), 2)
                PrintLine(4, sData)
            Next

            FileClose(4)
        Catch exio As IO.IOException
            ' Any IOException, for example the file being held open by another program, gets this
            ' message.
            MsgBox("You have the file already open.  You must close the file in order to write over it.")
        End Try
    End Sub
#End Region

End Class
