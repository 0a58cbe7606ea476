' Renders the stored results of a temperature simulation from the form's shared arrays: a
' colour-mapped grid of the cross-section at one animation time, a sun or moon disc driven by
' interpolated solar data, and a chart of per-step extreme temperatures. showdata has to run
' first. It scans every time step of T over the cells j = 2..concbottom, i = 4..N and leaves the
' run-wide minimum and maximum that showtempanimations uses to set its colour scale. Both
' animation methods draw straight onto the tabtempanimation surface through CreateGraphics and
' read the shared value temptimertime, so a caller redraws them whenever that value changes.
' Temperatures stay in internal units inside the arrays and are converted for display with the
' scale unit1 and the offset unit2.
Partial Public Class formrectprecastfinite
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Paints one frame as a grid of rectangles, one per cell, each coloured by its temperature at
    ''' step temptimertime * 3. The temperature is sorted into one of 41 shades between bounds
    ''' derived from the minimum and maximum that showdata left behind.
    ''' </summary>
    Public Sub showtempanimations()
        Dim g As Graphics
        g = tabtempanimation.CreateGraphics()
        Dim i As Integer
        Dim j As Integer
        Dim temp As Double
        Dim tmin As Double
        Dim tmax As Double
        Dim deltax_ As Integer
        Dim deltay_ As Integer
        Dim rectheight As Integer
        Dim rectwidth As Integer

        ' A ramp of 41 brushes in steps of 25: blue (0,0,250) rises through cyan at brush10, green
        ' at brush20 and yellow at brush30 to red at brush40. A brush's number is the band it
        ' fills in the chain below.
        Dim brush0 As New SolidBrush(System.Drawing.Color.FromArgb(0, 0, 250))
        Dim brush1 As New SolidBrush(System.Drawing.Color.FromArgb(0, 25, 250))
        Dim brush2 As New SolidBrush(System.Drawing.Color.FromArgb(0, 50, 250))
        Dim brush3 As New SolidBrush(System.Drawing.Color.FromArgb(0, 75, 250))
        Dim brush4 As New SolidBrush(System.Drawing.Color.FromArgb(0, 100, 250))
        Dim brush5 As New SolidBrush(System.Drawing.Color.FromArgb(0, 125, 250))
        Dim brush6 As New SolidBrush(System.Drawing.Color.FromArgb(0, 150, 250))
        Dim brush7 As New SolidBrush(System.Drawing.Color.FromArgb(0, 175, 250))
        Dim brush8 As New SolidBrush(System.Drawing.Color.FromArgb(0, 200, 250))
        Dim brush9 As New SolidBrush(System.Drawing.Color.FromArgb(0, 225, 250))
        Dim brush10 As New SolidBrush(System.Drawing.Color.FromArgb(0, 250, 250))
        Dim brush11 As New SolidBrush(System.Drawing.Color.FromArgb(0, 250, 225))
        Dim brush12 As New SolidBrush(System.Drawing.Color.FromArgb(0, 250, 200))
        Dim brush13 As New SolidBrush(System.Drawing.Color.FromArgb(0, 250, 175))
        Dim brush14 As New SolidBrush(System.Drawing.Color.FromArgb(0, 250, 150))
        Dim brush15 As New SolidBrush(System.Drawing.Color.FromArgb(0, 250, 125))
        Dim brush16 As New SolidBrush(System.Drawing.Color.FromArgb(0, 250, 100))
        Dim brush17 As New SolidBrush(System.Drawing.Color.FromArgb(0, 250, 75))
        Dim brush18 As New SolidBrush(System.Drawing.Color.FromArgb(0, 250, 50))
        Dim brush19 As New SolidBrush(System.Drawing.Color.FromArgb(0, 250, 25))
        Dim brush20 As New SolidBrush(System.Drawing.Color.FromArgb(0, 250, 0))
        Dim brush21 As New SolidBrush(System.Drawing.Color.FromArgb(25, 250, 0))
        Dim brush22 As New SolidBrush(System.Drawing.Color.FromArgb(50, 250, 0))
        Dim brush23 As New SolidBrush(System.Drawing.Color.FromArgb(75, 250, 0))
        Dim brush24 As New SolidBrush(System.Drawing.Color.FromArgb(100, 250, 0))
        Dim brush25 As New SolidBrush(System.Drawing.Color.FromArgb(125, 250, 0))
        Dim brush26 As New SolidBrush(System.Drawing.Color.FromArgb(150, 250, 0))
        Dim brush27 As New SolidBrush(System.Drawing.Color.FromArgb(175, 250, 0))
        Dim brush28 As New SolidBrush(System.Drawing.Color.FromArgb(200, 250, 0))
        Dim brush29 As New SolidBrush(System.Drawing.Color.FromArgb(225, 250, 0))
        Dim brush30 As New SolidBrush(System.Drawing.Color.FromArgb(250, 250, 0))
        Dim brush31 As New SolidBrush(System.Drawing.Color.FromArgb(250, 225, 0))
        Dim brush32 As New SolidBrush(System.Drawing.Color.FromArgb(250, 200, 0))
        Dim brush33 As New SolidBrush(System.Drawing.Color.FromArgb(250, 175, 0))
        Dim brush34 As New SolidBrush(System.Drawing.Color.FromArgb(250, 150, 0))
        Dim brush35 As New SolidBrush(System.Drawing.Color.FromArgb(250, 125, 0))
        Dim brush36 As New SolidBrush(System.Drawing.Color.FromArgb(250, 100, 0))
        Dim brush37 As New SolidBrush(System.Drawing.Color.FromArgb(250, 75, 0))
        Dim brush38 As New SolidBrush(System.Drawing.Color.FromArgb(250, 50, 0))
        Dim brush39 As New SolidBrush(System.Drawing.Color.FromArgb(250, 25, 0))
        Dim brush40 As New SolidBrush(System.Drawing.Color.FromArgb(250, 0, 0))

        ' Both bounds are in display units and snapped to multiples of ten. The lower one is
        ' truncated; the upper one is truncated and raised by 10, so tmax exceeds tmin by at least
        ' 10. Decimal.Truncate cuts toward zero, so a negative converted minimum such as -3.5
        ' gives 0. For example, 23.7 and 57.2 give tmin 20 and tmax 60.
        tmin = Decimal.Truncate((minimum * unit1 + unit2) / 10) * 10
        tmax = Decimal.Truncate((maximum * unit1 + unit2) / 10) * 10 + 10

        ' Pixel origin of the grid. Each row restarts at x = 100, and rows stack downward from y =
        ' 120, below the sky disc that showskyanimations draws between y 25 and 75.
        deltay_ = 120
        ' The row and column ranges match the scan in showdata, so the painted cells are the same
        ' ones whose extremes set tmin and tmax.
        For j = 2 To concbottom
            deltax_ = 100
            ' Every cell in row j takes its height from column 5 of deltay, scaled at 200 pixels
            ' per unit. Assigning the product to an Integer rounds it.
            rectheight = deltay(j, 5) * 200
            For i = 4 To N
                rectwidth = deltax(j, i) * 200
                ' The temperature is converted with the same unit1 and unit2 as tmin and tmax, so
                ' the band tests below compare values in the same units.
                temp = T(j, i, temptimertime * 3) * unit1 + unit2
                ' The chain splits tmin..tmax into 40 equal bands of width (tmax - tmin) / 40 and
                ' uses the brush numbered floor((temp - tmin) / width). With tmin 20 and tmax 60
                ' the width is 1, so 35.4 falls in band 15 and gets brush15.
                If temp >= tmax Then
                    ' Anything at or above tmax takes the top red brush.
                    g.FillRectangle(brush40, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 39 + tmin And temp < tmax Then
                    g.FillRectangle(brush39, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 38 + tmin And temp < (tmax - tmin) / 40 * 39 + tmin Then
                    g.FillRectangle(brush38, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 37 + tmin And temp < (tmax - tmin) / 40 * 38 + tmin Then
                    g.FillRectangle(brush37, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 36 + tmin And temp < (tmax - tmin) / 40 * 37 + tmin Then
                    g.FillRectangle(brush36, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 35 + tmin And temp < (tmax - tmin) / 40 * 36 + tmin Then
                    g.FillRectangle(brush35, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 34 + tmin And temp < (tmax - tmin) / 40 * 35 + tmin Then
                    g.FillRectangle(brush34, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 33 + tmin And temp < (tmax - tmin) / 40 * 34 + tmin Then
                    g.FillRectangle(brush33, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 32 + tmin And temp < (tmax - tmin) / 40 * 33 + tmin Then
                    g.FillRectangle(brush32, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 31 + tmin And temp < (tmax - tmin) / 40 * 32 + tmin Then
                    g.FillRectangle(brush31, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 30 + tmin And temp < (tmax - tmin) / 40 * 31 + tmin Then
                    g.FillRectangle(brush30, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 29 + tmin And temp < (tmax - tmin) / 40 * 30 + tmin Then
                    g.FillRectangle(brush29, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 28 + tmin And temp < (tmax - tmin) / 40 * 29 + tmin Then
                    g.FillRectangle(brush28, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 27 + tmin And temp < (tmax - tmin) / 40 * 28 + tmin Then
                    g.FillRectangle(brush27, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 26 + tmin And temp < (tmax - tmin) / 40 * 27 + tmin Then
                    g.FillRectangle(brush26, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 25 + tmin And temp < (tmax - tmin) / 40 * 26 + tmin Then
                    g.FillRectangle(brush25, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 24 + tmin And temp < (tmax - tmin) / 40 * 25 + tmin Then
                    g.FillRectangle(brush24, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 23 + tmin And temp < (tmax - tmin) / 40 * 24 + tmin Then
                    g.FillRectangle(brush23, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 22 + tmin And temp < (tmax - tmin) / 40 * 23 + tmin Then
                    g.FillRectangle(brush22, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 21 + tmin And temp < (tmax - tmin) / 40 * 22 + tmin Then
                    g.FillRectangle(brush21, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 20 + tmin And temp < (tmax - tmin) / 40 * 21 + tmin Then
                    g.FillRectangle(brush20, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 19 + tmin And temp < (tmax - tmin) / 40 * 20 + tmin Then
                    g.FillRectangle(brush19, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 18 + tmin And temp < (tmax - tmin) / 40 * 19 + tmin Then
                    g.FillRectangle(brush18, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 17 + tmin And temp < (tmax - tmin) / 40 * 18 + tmin Then
                    g.FillRectangle(brush17, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 16 + tmin And temp < (tmax - tmin) / 40 * 17 + tmin Then
                    g.FillRectangle(brush16, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 15 + tmin And temp < (tmax - tmin) / 40 * 16 + tmin Then
                    g.FillRectangle(brush15, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 14 + tmin And temp < (tmax - tmin) / 40 * 15 + tmin Then
                    g.FillRectangle(brush14, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 13 + tmin And temp < (tmax - tmin) / 40 * 14 + tmin Then
                    g.FillRectangle(brush13, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 12 + tmin And temp < (tmax - tmin) / 40 * 13 + tmin Then
                    g.FillRectangle(brush12, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 11 + tmin And temp < (tmax - tmin) / 40 * 12 + tmin Then
                    g.FillRectangle(brush11, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 10 + tmin And temp < (tmax - tmin) / 40 * 11 + tmin Then
                    g.FillRectangle(brush10, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 9 + tmin And temp < (tmax - tmin) / 40 * 10 + tmin Then
                    g.FillRectangle(brush9, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 8 + tmin And temp < (tmax - tmin) / 40 * 9 + tmin Then
                    g.FillRectangle(brush8, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 7 + tmin And temp < (tmax - tmin) / 40 * 8 + tmin Then
                    g.FillRectangle(brush7, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 6 + tmin And temp < (tmax - tmin) / 40 * 7 + tmin Then
                    g.FillRectangle(brush6, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 5 + tmin And temp < (tmax - tmin) / 40 * 6 + tmin Then
                    g.FillRectangle(brush5, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 4 + tmin And temp < (tmax - tmin) / 40 * 5 + tmin Then
                    g.FillRectangle(brush4, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 3 + tmin And temp < (tmax - tmin) / 40 * 4 + tmin Then
                    g.FillRectangle(brush3, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 2 + tmin And temp < (tmax - tmin) / 40 * 3 + tmin Then
                    g.FillRectangle(brush2, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp >= (tmax - tmin) / 40 * 1 + tmin And temp < (tmax - tmin) / 40 * 2 + tmin Then
                    g.FillRectangle(brush1, deltax_, deltay_, rectwidth, rectheight)
                ElseIf temp < (tmax - tmin) / 40 * 1 + tmin Then
                    ' Values below tmin plus one band width take the bottom blue brush. This
                    ' includes values under tmin itself, which can happen when truncation lifted a
                    ' negative minimum to 0.
                    g.FillRectangle(brush0, deltax_, deltay_, rectwidth, rectheight)
                End If

                ' The x cursor moves right by this cell's scaled width, so the next cell starts
                ' where this one ends, give or take integer rounding.
                deltax_ = deltax_ + deltax(j, i) * 200
            Next i
            ' After a full row, the y cursor moves down by that row's scaled height; the x cursor
            ' is reset when the next row begins.
            deltay_ = deltay_ + deltay(j, 5) * 200
        Next j
        ' The frame's Graphics and brushes are released, as one is made each frame.
        g.Dispose()
        For Each brush As SolidBrush In {brush0, brush1, brush2, brush3, brush4, brush5, brush6, brush7, brush8, brush9, brush10, brush11, brush12, brush13, brush14, brush15, brush16, brush17, brush18, brush19, brush20, brush21, brush22, brush23, brush24, brush25, brush26, brush27, brush28, brush29, brush30, brush31, brush32, brush33, brush34, brush35, brush36, brush37, brush38, brush39, brush40}
            brush.Dispose()
        Next

    End Sub

    ''' <summary>
    ''' Draws a 50-pixel disc at (75, 25). Its colour reflects a solar value taken from column 0 of
    ''' newweatherdata for the time given by temptimertime. The value is clamped and stored in the
    ''' form field solar, and the disc is labelled Moon or Sun.
    ''' </summary>
    Public Sub showskyanimations()
        Dim displacement As Integer
        Dim dispremainder As Double
        Dim solar1 As Double
        Dim solar2 As Double
        Dim solarinc As Double
        Dim solarlocation As Integer
        Dim i As Integer

        Dim brush(13) As SolidBrush
        Dim fnt As New Font(Me.Font, FontStyle.Regular)
        Dim txtbrush As New SolidBrush(Color.Black)
        displacement = CInt(temptimertime / 4)  ' this converts the time into integers and has it track by hours

        ' When starttime plus a quarter of displacement, truncated, is zero or less, both samples
        ' come from the same row and the increment is zero. Otherwise the previous row and the
        ' current row bracket the value.
        If (starttime + Decimal.Truncate(displacement / 4)) <= 0 Then
            solar1 = newweatherdata((starttime + Decimal.Truncate(displacement)), 0)
            solar2 = newweatherdata((starttime + Decimal.Truncate(displacement)), 0)
        Else
            solar1 = newweatherdata((starttime + Decimal.Truncate(displacement)) - 1, 0)
            solar2 = newweatherdata((starttime + Decimal.Truncate(displacement)), 0)
        End If

        solarinc = solar2 - solar1
        dispremainder = displacement - Decimal.Truncate(displacement)
        ' Linear interpolation adds the fraction dispremainder of the gap between the two samples.
        ' For example, 200 and 300 with a fraction of 0.25 give 225.
        solar = solar1 + solarinc * dispremainder
        ' Capping at 600 keeps solarlocation at 12 or below, which is the last brush index, since
        ' 600 / 50 = 12.
        If solar > 600 Then
            solar = 600
        End If
        ' Builds 13 brushes, one for each 50-unit step of solar. Color.FromArgb accepts components
        ' only from 0 to 255, so steelheightbetweencrossbraces must be at least 12: at i = 12 the
        ' red and green parts are 220 + 420 / value. With a value of 12, brush 0 is (220,220,220)
        ' and brush 12 is (255,255,0).
        For i = 0 To 12
            brush(i) = New SolidBrush(Color.FromArgb(220 + (i * 35 / steelheightbetweencrossbraces), 220 + (i * 35 / steelheightbetweencrossbraces), (12 - i) * 220 / steelheightbetweencrossbraces))
        Next i
        ' The brush index is solar / 50 cut toward zero. For example, 437 gives 8, and the capped
        ' 600 gives 12.
        solarlocation = Decimal.Truncate(solar / 50)
        Dim g As Graphics = tabtempanimation.CreateGraphics()
        g.FillEllipse(brush(solarlocation), 75, 25, 50, 50)
        ' Only an exact zero selects the Moon label; any other value, however small, shows Sun.
        ' The two labels use different x offsets so each sits inside the disc.
        If solar = 0 Then
            g.DrawString("Moon", fnt, txtbrush, 82, 40)
        Else
            g.DrawString("Sun", fnt, txtbrush, 87, 40)

        End If
        ' The Graphics, the font and all 13 brushes are released, because each call creates fresh
        ' ones.
        g.Dispose()
        fnt.Dispose()
        txtbrush.Dispose()
        For i = 0 To 12
            brush(i).Dispose()
        Next i

    End Sub
    ''' <summary>
    ''' Walks every stored time step and records the hottest and coldest cell over the same cells
    ''' the animation paints. It then fills the chart and the shared results: maxtemp, Gradient, the
    ''' run-wide maximum and minimum, and the step with the largest spread together with where its
    ''' extremes sit. Stored results stay in internal units; only the chart points are converted.
    ''' </summary>
    Public Sub showdata()
        Dim tempmax As Double
        Dim tempmin As Double
        tempmin = 1000
        tempmax = 0.0#
        Dim counter As Integer
        Dim counter1 As Integer
        Dim counter2 As Integer
        ' One slot per 300-second step, with indexes running from 0 to totaltime × 288. For
        ' example, a totaltime of 2 gives 576 steps and 577 slots.
        ReDim maxtemp(totaltime * 24 * 3600 / 300)
        ' Results from an earlier call are cleared before the scan. minimum starts at 1000 so that
        ' any real temperature replaces it.
        minloc(0) = 0
        maxloc(0) = 0
        minloc(1) = 0
        maxloc(1) = 0
        maxdiff = 0
        maximum = 0
        minimum = 1000

        With Chttemp
            ' The series are rebuilt on every call, so repeated runs do not add points onto old
            ' series.
            If .Series.Count > 0 Then
                .Series.Clear()
            End If
            .Series.Add(0)
            .Series.Add(1)
            .Series.Add(2)
            .Series.Add(3)
            .Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .Series(3).ChartType = DataVisualization.Charting.SeriesChartType.Spline

            .Series(0).Name = "Max Temp in x-section"
            .Series(1).Name = "Min Temp in x-section"
            .Series(2).Name = "Max Temp Difference in x-section"
            .Series(3).Name = "Ambient Temp"
            .Series(0).Legend = "Max Temp in x-section"
            .Series(1).Legend = "Max Temp in x-section"
            .Series(2).Legend = "Max Temp Difference in x-section"
            .Series(3).Legend = "Ambient Temp"
            ' The time-zero points come from a single cell, row 1 at column N, because the scan
            ' below starts at step 1. The difference series starts at 0.
            .Series(0).Points.AddXY(0, (T(1, N, 0) * unit1 + unit2))
            .Series(1).Points.AddXY(0, (T(1, N, 0) * unit1 + unit2))
            .Series(2).Points.AddXY(0, (0))
            .Series(3).Points.AddXY(0, (Tinf(0) * unit1 + unit2))
            For counter = 1 To totaltime * 24 * 3600 / 300
                For counter2 = 2 To concbottom
                    For counter1 = 4 To N

                        ' The strict comparisons keep the first cell met in scan order when
                        ' several cells share an extreme value. The cell indexes are kept so that
                        ' xlocation and ylocation can place them later.
                        If T(counter2, counter1, counter) < tempmin Then
                            tempmin = T(counter2, counter1, counter)
                            tempminloc(0) = counter2
                            tempminloc(1) = counter1
                        End If
                        If T(counter2, counter1, counter) > tempmax Then
                            tempmax = T(counter2, counter1, counter)
                            tempmaxloc(0) = counter2
                            tempmaxloc(1) = counter1
                        End If

                    Next counter1
                Next counter2
                ' maximum and minimum gather the run-wide extremes that showtempanimations later
                ' converts into its colour bounds. maxtemplocx and maxtemplocy follow the cell
                ' holding the largest value seen so far.
                maxtemp(counter) = tempmax
                If tempmax > maximum Then
                    maximum = tempmax
                    maxtemplocx = xlocation(tempmaxloc(0), tempmaxloc(1))
                    maxtemplocy = ylocation(tempmaxloc(0), tempmaxloc(1))
                End If
                If tempmin < minimum Then
                    minimum = tempmin
                End If

                ' x is hours since step 0, at 12 steps per hour; step 30 plots at 2.5 h. The
                ' ambient series reaches the same value as counter * 300 / 3600.
                .Series(0).Points.AddXY(counter / 12, (tempmax * unit1 + unit2))
                .Series(1).Points.AddXY(counter / 12, (tempmin * unit1 + unit2))
                ' A spread takes only the scale unit1, because the offset unit2 cancels when two
                ' converted temperatures are subtracted.
                .Series(2).Points.AddXY(counter / 12, (tempmax - tempmin) * unit1)
                .Series(3).Points.AddXY(counter * 300 / 3600, (Tinf(counter) * unit1 + unit2))

                ' Gradient keeps the spread in internal units. The block below records the step
                ' with the largest spread, its time in hours, and the x/y positions of that step's
                ' hottest and coldest cells.
                Gradient(counter) = tempmax - tempmin
                If Math.Abs(tempmax - tempmin) > maxdiff Then
                    maxdiff = Math.Abs(tempmax - tempmin)
                    maximumtime = counter * 300 / 3600
                    maxloc(0) = xlocation(tempmaxloc(0), tempmaxloc(1))
                    maxloc(1) = ylocation(tempmaxloc(0), tempmaxloc(1))
                    minloc(0) = xlocation(tempminloc(0), tempminloc(1))
                    minloc(1) = ylocation(tempminloc(0), tempminloc(1))
                End If
                ' Resetting here means the next step's extremes are found only among that step's
                ' own values.
                tempmax = -1000
                tempmin = 1000
            Next counter

            .ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
            .ChartAreas(0).AxisX.Minimum = 0
            ' The x axis spans the whole run in hours, ending at the last plotted time of
            ' totaltime × 24.
            .ChartAreas(0).AxisX.Maximum = totaltime * 24
            .ChartAreas(0).AxisY.Minimum = 0
            .ChartAreas(0).AxisY.MajorTickMark.Enabled = True
            .ChartAreas(0).AxisX.MajorTickMark.Interval = steelheightbetweencrossbraces
            ' maximum is still in internal units. The Fahrenheit branch converts it with 1.8 and
            ' 32, then takes the next multiple of ten above. For example, 57.2 gives 134.96, which
            ' truncates to 130 and becomes 140, while the Celsius branch gives 60.
            If formtoc.frmGeneral.unittype = 1 Then
                .ChartAreas(0).AxisY.Title = "°F"
                .ChartAreas(0).AxisY.Maximum = Decimal.Truncate((maximum * 1.8 + 32) / 10) * 10 + 10
            Else
                .ChartAreas(0).AxisY.Title = "°C"
                .ChartAreas(0).AxisY.Maximum = Decimal.Truncate(maximum / 10) * 10 + 10
            End If
        End With

    End Sub

End Class
