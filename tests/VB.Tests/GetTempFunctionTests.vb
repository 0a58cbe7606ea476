''' <summary>
''' The thermocouple look-ups on grids laid out as the result forms lay them out: the unused form
''' and blanket entries of the location arrays are 0, and T holds a field known at every point.
''' </summary>
Public Class GetTempFunctionTests
    ' Bent cap, half width 1.0 m and depth 1.2 m: columns 1..5 run from the middle (1.0 m from the
    ' side face) to the face (0), rows 2..5 run down from the top (0) to 1.2 m. Column 0 and 6 and
    ' rows 0, 1 and 6 lie outside the concrete.
    Private Shared ReadOnly xs As Double() = {0, 1.0, 0.75, 0.5, 0.25, 0, 0}
    Private Shared ReadOnly ys As Double() = {0, 0, 0, 0.4, 0.8, 1.2, 0}

    ''' <summary>T = 10 + 20 * (distance from the middle) + 5 * depth + step, at every concrete node.</summary>
    Private Shared Function RectCap(x As Double, y As Double, steps As Integer) As GetTempFunction
        Dim T(7, 7, steps) As Double, xloc(6, 6) As Double, yloc(6, 6) As Double
        For i = 2 To 5
            For j = 1 To 5
                xloc(i, j) = xs(j)
                yloc(i, j) = ys(i)
                For s = 0 To steps
                    T(i, j, s) = 10 + 20 * (1.0 - xs(j)) + 5 * ys(i) + s
                Next
            Next
        Next
        Return New GetTempFunction(x, y, 0, T, xloc, yloc, True)
    End Function

    <Fact>
    Public Sub RectCapGivesNodalTemperatureAtANodeAndStep()
        Dim gt = RectCap(0.25, 0.8, 3)
        Assert.Equal(10 + 20 * 0.25 + 5 * 0.8, gt.GetTemperatureRectCap, 9)
        gt.updateTime(3)
        Assert.Equal(10 + 20 * 0.25 + 5 * 0.8 + 3, gt.GetTemperatureRectCap, 9)
    End Sub

    <Fact>
    Public Sub RectCapInterpolatesBetweenNodesAndHoldsAtTheEdges()
        Dim gt = RectCap(0.6, 0.5, 2)
        gt.updateTime(2)
        Assert.Equal(10 + 20 * 0.6 + 5 * 0.5 + 2, gt.GetTemperatureRectCap, 9)
        ' The side face and the bottom are the last nodes.
        Assert.Equal(10 + 20 * 1.0 + 5 * 1.2, RectCap(1.0, 1.2, 0).GetTemperatureRectCap, 9)
        Assert.Equal(10 + 20 * 1.0 + 5 * 1.2, RectCap(1.3, 1.5, 0).GetTemperatureRectCap, 9)
    End Sub

    <Fact>
    Public Sub RectCapTakesFeetWhenNotMetric()
        Dim T(7, 7, 0) As Double, xloc(6, 6) As Double, yloc(6, 6) As Double
        For i = 2 To 5
            For j = 1 To 5
                xloc(i, j) = xs(j)
                yloc(i, j) = ys(i)
                T(i, j, 0) = 20 * (1.0 - xs(j)) + 5 * ys(i)
            Next
        Next
        Dim gt = New GetTempFunction(0.5 * 3.28083989501, 0.4 * 3.28083989501, 0, T, xloc, yloc, False)
        Assert.Equal(20 * 0.5 + 5 * 0.4, gt.GetTemperatureRectCap, 9)
    End Sub

    <Fact>
    Public Sub CircleInterpolatesAlongTheRadius()
        ' Node 1 is the centre and node 4 the surface at 0.75 m; nodes 0 and 5 lie outside.
        Dim nodeLocation = {0, 0, 0.15, 0.45, 0.75, 0}
        Dim T(6, 2) As Double
        For n = 1 To 4
            For s = 0 To 2
                T(n, s) = 50 - 40 * nodeLocation(n) + s
            Next
        Next
        Dim atNode = New GetTempFunctionCircle(0.45, 0, T, nodeLocation, True)
        Assert.Equal(50 - 40 * 0.45, atNode.GetTemperature, 9)
        Dim between = New GetTempFunctionCircle(0.3, 0, T, nodeLocation, True)
        between.updateTime(2)
        Assert.Equal(50 - 40 * 0.3 + 2, between.GetTemperature, 9)
        Assert.Equal(50.0, New GetTempFunctionCircle(0, 0, T, nodeLocation, True).GetTemperature, 9)
        Assert.Equal(50 - 40 * 0.75, New GetTempFunctionCircle(0.75, 0, T, nodeLocation, True).GetTemperature, 9)
    End Sub
End Class
