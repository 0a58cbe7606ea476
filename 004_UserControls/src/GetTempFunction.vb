''' <summary>
''' The temperature at one chosen point of a rectangular bent cap over time, for the thermocouple
''' chart. It interpolates bilinearly between the four nodes around the point from the nodal
''' temperatures T(row, column, time step), where row runs down the depth and column across the
''' half width, and xlocation/ylocation hold each node's distances in metres.
''' </summary>
Public Class GetTempFunction
    Private ReadOnly T As Double(,,)
    Private timeStep As Integer
    Private row, column As Integer
    Private rowWeight, columnWeight As Double

    ''' <summary>
    ''' xPoint is measured from the middle of the cap and yPoint down from its top, in metres when
    ''' metric is True and in feet otherwise. timeStep is the step read until updateTime is called
    ''' (each step is 300 s; 0 is placement).
    ''' </summary>
    Public Sub New(xPoint As Double, yPoint As Double, timeStep As Integer, T As Double(,,), xlocation As Double(,), ylocation As Double(,), metric As Boolean)
        Me.T = T
        Me.timeStep = timeStep
        If Not metric Then
            xPoint = xPoint / 3.28083989501
            yPoint = yPoint / 3.28083989501
        End If
        ' The x distances are taken along the row holding the largest one and the depths down the
        ' column holding the largest one; the form and blanket nodes outside the concrete are 0.
        Dim xrow = 0, ycolumn = 0, xmax = 0.0, ymax = 0.0
        For i = 0 To xlocation.GetUpperBound(0)
            For j = 0 To xlocation.GetUpperBound(1)
                If xlocation(i, j) > xmax Then xmax = xlocation(i, j) : xrow = i
                If ylocation(i, j) > ymax Then ymax = ylocation(i, j) : ycolumn = j
            Next
        Next
        Dim xs = Enumerable.Range(0, xlocation.GetLength(1)).Select(Function(n) xlocation(xrow, n)).ToArray()
        Dim ys = Enumerable.Range(0, ylocation.GetLength(0)).Select(Function(n) ylocation(n, ycolumn)).ToArray()
        ' The x distances count from the side face, where the middle is the largest, so the
        ' point's distance from the middle is turned into one from the face.
        NodeInterpolation.Bracket(xs, xmax - xPoint, column, columnWeight)
        NodeInterpolation.Bracket(ys, yPoint, row, rowWeight)
    End Sub

    ''' <summary>Chooses the time step (0 is placement) that GetTemperatureRectCap reads.</summary>
    Public Sub updateTime(timeStep As Integer)
        Me.timeStep = timeStep
    End Sub

    ''' <summary>The temperature at the point at the current time step.</summary>
    Public ReadOnly Property GetTemperatureRectCap As Double
        Get
            Dim upper = (1 - columnWeight) * T(row, column, timeStep) + columnWeight * T(row, column + 1, timeStep)
            Dim lower = (1 - columnWeight) * T(row + 1, column, timeStep) + columnWeight * T(row + 1, column + 1, timeStep)
            Return (1 - rowWeight) * upper + rowWeight * lower
        End Get
    End Property
End Class

''' <summary>
''' The temperature at one distance from the centre of a circular column over time, interpolated
''' linearly between the two radial nodes around it from T(node, time step); nodeLocation holds each
''' node's distance from the centre in metres.
''' </summary>
Public Class GetTempFunctionCircle
    Private ReadOnly T As Double(,)
    Private timeStep As Integer
    Private node As Integer
    Private weight As Double

    ''' <summary>
    ''' radius is the point's distance from the centre, in metres when metric is True and in feet
    ''' otherwise; timeStep is the step read until updateTime is called (0 is placement).
    ''' </summary>
    Public Sub New(radius As Double, timeStep As Integer, T As Double(,), nodeLocation As Double(), metric As Boolean)
        Me.T = T
        Me.timeStep = timeStep
        NodeInterpolation.Bracket(nodeLocation, If(metric, radius, radius / 3.28083989501), node, weight)
    End Sub

    ''' <summary>Chooses the time step (0 is placement) that GetTemperature reads.</summary>
    Public Sub updateTime(timeStep As Integer)
        Me.timeStep = timeStep
    End Sub

    ''' <summary>The temperature at the point at the current time step.</summary>
    Public ReadOnly Property GetTemperature As Double
        Get
            Return (1 - weight) * T(node, timeStep) + weight * T(node + 1, timeStep)
        End Get
    End Property
End Class

Friend Module NodeInterpolation
    ''' <summary>
    ''' Finds the node and its neighbour (node + 1) on either side of the position p among the node
    ''' positions c, and the weight of the neighbour. Only the longest run of positions that rise or
    ''' fall steadily counts, since the entries of nodes outside the concrete are left at 0; a
    ''' position past either end node takes that node's temperature.
    ''' </summary>
    Friend Sub Bracket(c As Double(), p As Double, ByRef node As Integer, ByRef weight As Double)
        Dim first = 0, runFirst = 0, runLast = 0
        For i = 1 To c.Length - 1
            Dim direction = Math.Sign(c(i) - c(i - 1))
            If direction = 0 OrElse (i - 1 > first AndAlso direction <> Math.Sign(c(first + 1) - c(first))) Then first = i - 1
            If direction <> 0 AndAlso i - first > runLast - runFirst Then
                runFirst = first
                runLast = i
            End If
        Next
        node = runFirst
        weight = 0
        For i = runFirst To runLast - 1
            Dim w = (p - c(i)) / (c(i + 1) - c(i))
            If (w >= 0 And w <= 1) Or (i = runFirst And w < 0) Or (i = runLast - 1 And w > 1) Then
                node = i
                weight = Math.Max(0, Math.Min(1, w))
                Exit For
            End If
        Next
    End Sub
End Module
