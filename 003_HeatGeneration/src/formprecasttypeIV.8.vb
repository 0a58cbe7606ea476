' Draws and charts a transient temperature solution for a cross-section stored in the grid T(row,
' column, step). showdata scans every 300-second step and keeps each step's maximum, minimum and
' their spread. It plots these with the ambient series and stores the overall extremes and where
' they occur. showtempanimations paints the section as coloured rectangles for the step picked by
' temptimertime. Its 41-colour scale runs from blue through green and yellow to red, with bounds
' taken from the minimum and maximum that showdata leaves, so showdata has to run first for the
' scale to span the data. showskyanimations draws a sun or moon disc whose shade follows solar
' radiation read from the weather rows at the same timer position.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class formprecasttypeIV
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Value 12, used in several unrelated roles: the band-12 boundary multiplier in the colour
    ''' scale, the highest sun-shade index, the divisor turning 300-second steps into hours on the
    ''' chart, and the minor tick interval.
    ''' </summary>
    Private Const steelheightbetweencrossbraces As Double = 12

    Public Sub showtempanimations()
        Dim x As Double
        Dim i As Integer
        Dim j As Integer
        Dim y As Integer
        Dim maxtemp As Double
        Dim mintemp As Double

        Dim temp As Double
        Dim cont1 As Integer
        Dim cont2 As Integer
        Dim unit1 As Double
        Dim unit2 As Double

        Dim rowstart As Integer
        Dim maxthickness As Integer
        Dim leftcolumn As Integer
        Dim rowadvance As Integer
        Dim columnwidth As Integer
        Dim injectside As Integer
        Dim injectbrush As Integer

        ' The last row painted is concbottom rounded to an integer; rows 2 through y are drawn top
        ' to bottom.
        y = CInt(concbottom)

        ' Unit type 1 displays Fahrenheit using F = C × 1.8 + 32; any other type shows values
        ' unchanged.
        If formtoc.frmGeneral.unittype = 1 Then
            unit1 = 1.8
            unit2 = 32
        Else
            unit1 = 1
            unit2 = 0
        End If

        ' Columns 2 to 10 are visited in every row; the skip rules below decide which of them are
        ' painted.
        maxthickness = 10

        Dim g As Graphics
        ' CreateGraphics draws straight onto the tab surface, so the picture is not retained and
        ' vanishes when the tab repaints.
        g = tabtempanimation.CreateGraphics

        ' Brushes 0 to 40 form the colour ramp in steps of 25. Green rises from blue to cyan at
        ' 10, blue falls to pure green at 20, red rises to yellow at 30, then green falls to red
        ' at 40.
        Dim brush0 As New SolidBrush(Color.FromArgb(0, 0, 250))
        Dim brush1 As New SolidBrush(Color.FromArgb(0, 25, 250))
        Dim brush2 As New SolidBrush(Color.FromArgb(0, 50, 250))
        Dim brush3 As New SolidBrush(Color.FromArgb(0, 75, 250))
        Dim brush4 As New SolidBrush(Color.FromArgb(0, 100, 250))
        Dim brush5 As New SolidBrush(Color.FromArgb(0, 125, 250))
        Dim brush6 As New SolidBrush(Color.FromArgb(0, 150, 250))
        Dim brush7 As New SolidBrush(Color.FromArgb(0, 175, 250))
        Dim brush8 As New SolidBrush(Color.FromArgb(0, 200, 250))
        Dim brush9 As New SolidBrush(Color.FromArgb(0, 225, 250))
        Dim brush10 As New SolidBrush(Color.FromArgb(0, 250, 250))
        Dim brush11 As New SolidBrush(Color.FromArgb(0, 250, 225))
        Dim brush12 As New SolidBrush(Color.FromArgb(0, 250, 200))
        Dim brush13 As New SolidBrush(Color.FromArgb(0, 250, 175))
        Dim brush14 As New SolidBrush(Color.FromArgb(0, 250, 150))
        Dim brush15 As New SolidBrush(Color.FromArgb(0, 250, 125))
        Dim brush16 As New SolidBrush(Color.FromArgb(0, 250, 100))
        Dim brush17 As New SolidBrush(Color.FromArgb(0, 250, 75))
        Dim brush18 As New SolidBrush(Color.FromArgb(0, 250, 50))
        Dim brush19 As New SolidBrush(Color.FromArgb(0, 250, 25))
        Dim brush20 As New SolidBrush(Color.FromArgb(0, 250, 0))
        Dim brush21 As New SolidBrush(Color.FromArgb(25, 250, 0))
        Dim brush22 As New SolidBrush(Color.FromArgb(50, 250, 0))
        Dim brush23 As New SolidBrush(Color.FromArgb(75, 250, 0))
        Dim brush24 As New SolidBrush(Color.FromArgb(100, 250, 0))
        Dim brush25 As New SolidBrush(Color.FromArgb(125, 250, 0))
        Dim brush26 As New SolidBrush(Color.FromArgb(150, 250, 0))
        Dim brush27 As New SolidBrush(Color.FromArgb(175, 250, 0))
        Dim brush28 As New SolidBrush(Color.FromArgb(200, 250, 0))
        Dim brush29 As New SolidBrush(Color.FromArgb(225, 250, 0))
        Dim brush30 As New SolidBrush(Color.FromArgb(250, 250, 0))
        Dim brush31 As New SolidBrush(Color.FromArgb(250, 225, 0))
        Dim brush32 As New SolidBrush(Color.FromArgb(250, 200, 0))
        Dim brush33 As New SolidBrush(Color.FromArgb(250, 175, 0))
        Dim brush34 As New SolidBrush(Color.FromArgb(250, 150, 0))
        Dim brush35 As New SolidBrush(Color.FromArgb(250, 125, 0))
        Dim brush36 As New SolidBrush(Color.FromArgb(250, 100, 0))
        Dim brush37 As New SolidBrush(Color.FromArgb(250, 75, 0))
        Dim brush38 As New SolidBrush(Color.FromArgb(250, 50, 0))
        Dim brush39 As New SolidBrush(Color.FromArgb(250, 25, 0))
        Dim brush40 As New SolidBrush(Color.FromArgb(250, 0, 0))

        ' Bounds are taken in display units and snapped to tens: mintemp is truncated toward zero
        ' and maxtemp is truncated then raised by 10. For minimum 18.4 °C and maximum 63.7 °C this
        ' gives 10 and 70, so each of the 40 bands is 1.5 degrees wide. A negative minimum such as
        ' −3.5 truncates up to 0.
        mintemp = Decimal.Truncate((minimum * unit1 + unit2) / 10) * 10
        maxtemp = Decimal.Truncate((maximum * unit1 + unit2) / 10) * 10 + 10
        ' Drawing starts 120 pixels down, and every unit of deltax and deltay is scaled to 200
        ' pixels.
        rowstart = 120

        ' Rows are grouped by outline. Rows 2–5 and 11 start past column 2, rows 6 and 10 past
        ' columns 2–3, rows 7–9 past columns 2–4, and rows 12–15 at the 100-pixel margin. The
        ' offset adds row 15's widths of the skipped columns plus a dx term for the first drawn
        ' column. A row number outside 2–15 matches no case and keeps whatever leftcolumn the
        ' previous row ended with.
        For cont1 = 2 To y
            Select Case cont1
                Case 2, 3, 4, 5, 11
                    leftcolumn = 100 + CInt((deltax(15, 2) + dx(cont1, 3)) * 200)
                Case 6, 10
                    leftcolumn = 100 + CInt((deltax(15, 2) + deltax(15, 3) + dx(cont1, 4)) * 200)
                Case 7, 8, 9
                    leftcolumn = 100 + CInt((deltax(15, 2) + deltax(15, 3) + deltax(15, 4) + dx(cont1, 5)) * 200)
                Case 12, 13, 14, 15
                    leftcolumn = 100
            End Select

            ' Rectangle height comes from deltay column 5, while the next row's top is moved by
            ' deltay column 6 once the row is done.
            rowadvance = CInt(deltay(cont1, 5) * 200)

            For cont2 = 2 To maxthickness
                ' The three empty branches leave out cells outside the outline: columns 2 and 10
                ' in rows 2–5 and 11, columns 2–3 and 9–10 in rows 6 and 10, and columns 2–4 and
                ' 8–10 in rows 7–9. Skipped cells do not advance leftcolumn, which is why the row
                ' offset above already includes their widths.
                If ((cont1 = 2 Or cont1 = 3 Or cont1 = 4 Or cont1 = 5 Or cont1 = 11) And (cont2 = 2 Or cont2 = 10)) _
                Then
                ElseIf ((cont1 = 6 Or cont1 = 10) And (cont2 = 2 Or cont2 = 3 Or cont2 = 9 Or cont2 = 10)) Then
                ElseIf ((cont1 = 7 Or cont1 = 8 Or cont1 = 9) And (cont2 = 2 Or cont2 = 3 Or cont2 = 4 Or cont2 = 8 _
                Or cont2 = 9 Or cont2 = 10)) Then
                Else
                    ' A deltax of 0.05 becomes a 10-pixel-wide rectangle.
                    columnwidth = CInt(deltax(cont1, cont2) * 200)
                    ' Each unit of temptimertime moves three steps along the time index of T, the
                    ' 300-second steps charted by showdata, so consecutive frames are 900 seconds
                    ' apart.
                    temp = T(cont1, cont2, (temptimertime * 3)) * unit1 + unit2

                    ' Above the top bound the cell is red. Below it, band k covers mintemp + k ×
                    ' (maxtemp − mintemp) / 40 up to the next boundary. With bounds 10 and 70, a
                    ' cell at 40 gives (40 − 10) / 1.5 = 20 and is painted pure green with
                    ' brush20.
                    If temp >= maxtemp Then
                        g.FillRectangle(brush40, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 39 + mintemp And temp < maxtemp Then
                        g.FillRectangle(brush39, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 38 + mintemp And temp < (maxtemp - mintemp) / 40 * 39 + mintemp _
                    Then
                        g.FillRectangle(brush38, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 37 + mintemp And temp < (maxtemp - mintemp) / 40 * 38 + mintemp _
                    Then
                        g.FillRectangle(brush37, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 36 + mintemp And temp < (maxtemp - mintemp) / 40 * 37 + mintemp _
                    Then
                        g.FillRectangle(brush36, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 35 + mintemp And temp < (maxtemp - mintemp) / 40 * 36 + mintemp _
                    Then
                        g.FillRectangle(brush35, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 34 + mintemp And temp < (maxtemp - mintemp) / 40 * 35 + mintemp _
                    Then
                        g.FillRectangle(brush34, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 33 + mintemp And temp < (maxtemp - mintemp) / 40 * 34 + mintemp _
                    Then
                        g.FillRectangle(brush33, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 32 + mintemp And temp < (maxtemp - mintemp) / 40 * 33 + mintemp _
                    Then
                        g.FillRectangle(brush32, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 31 + mintemp And temp < (maxtemp - mintemp) / 40 * 32 + mintemp _
                    Then
                        g.FillRectangle(brush31, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 30 + mintemp And temp < (maxtemp - mintemp) / 40 * 31 + mintemp _
                    Then
                        g.FillRectangle(brush30, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 29 + mintemp And temp < (maxtemp - mintemp) / 40 * 30 + mintemp _
                    Then
                        g.FillRectangle(brush29, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 28 + mintemp And temp < (maxtemp - mintemp) / 40 * 29 + mintemp _
                    Then
                        g.FillRectangle(brush28, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 27 + mintemp And temp < (maxtemp - mintemp) / 40 * 28 + mintemp _
                    Then
                        g.FillRectangle(brush27, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 26 + mintemp And temp < (maxtemp - mintemp) / 40 * 27 + mintemp _
                    Then
                        g.FillRectangle(brush26, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 25 + mintemp And temp < (maxtemp - mintemp) / 40 * 26 + mintemp _
                    Then
                        g.FillRectangle(brush25, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 24 + mintemp And temp < (maxtemp - mintemp) / 40 * 25 + mintemp _
                    Then
                        g.FillRectangle(brush24, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 23 + mintemp And temp < (maxtemp - mintemp) / 40 * 24 + mintemp _
                    Then
                        g.FillRectangle(brush23, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 22 + mintemp And temp < (maxtemp - mintemp) / 40 * 23 + mintemp _
                    Then
                        g.FillRectangle(brush22, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 21 + mintemp And temp < (maxtemp - mintemp) / 40 * 22 + mintemp _
                    Then
                        g.FillRectangle(brush21, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 20 + mintemp And temp < (maxtemp - mintemp) / 40 * 21 + mintemp _
                    Then
                        g.FillRectangle(brush20, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 19 + mintemp And temp < (maxtemp - mintemp) / 40 * 20 + mintemp _
                    Then
                        g.FillRectangle(brush19, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 18 + mintemp And temp < (maxtemp - mintemp) / 40 * 19 + mintemp _
                    Then
                        g.FillRectangle(brush18, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 17 + mintemp And temp < (maxtemp - mintemp) / 40 * 18 + mintemp _
                    Then
                        g.FillRectangle(brush17, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 16 + mintemp And temp < (maxtemp - mintemp) / 40 * 17 + mintemp _
                    Then
                        g.FillRectangle(brush16, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 15 + mintemp And temp < (maxtemp - mintemp) / 40 * 16 + mintemp _
                    Then
                        g.FillRectangle(brush15, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 14 + mintemp And temp < (maxtemp - mintemp) / 40 * 15 + mintemp _
                    Then
                        g.FillRectangle(brush14, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 13 + mintemp And temp < (maxtemp - mintemp) / 40 * 14 + mintemp _
                    Then
                        g.FillRectangle(brush13, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * steelheightbetweencrossbraces + mintemp And temp < (maxtemp - mintemp) / 40 * 13 + mintemp _
                    Then
                        ' steelheightbetweencrossbraces, value 12, supplies the band-12 boundary
                        ' in this condition and the next, so changing that constant shifts bands
                        ' 11 and 12.
                        g.FillRectangle(brush12, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 11 + mintemp And temp < (maxtemp - mintemp) / 40 * steelheightbetweencrossbraces + mintemp _
                    Then
                        g.FillRectangle(brush11, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 10 + mintemp And temp < (maxtemp - mintemp) / 40 * 11 + mintemp _
                    Then
                        g.FillRectangle(brush10, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 9 + mintemp And temp < (maxtemp - mintemp) / 40 * 10 + mintemp _
                    Then
                        g.FillRectangle(brush9, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 8 + mintemp And temp < (maxtemp - mintemp) / 40 * 9 + mintemp _
                    Then
                        g.FillRectangle(brush8, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 7 + mintemp And temp < (maxtemp - mintemp) / 40 * 8 + mintemp _
                    Then
                        g.FillRectangle(brush7, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 6 + mintemp And temp < (maxtemp - mintemp) / 40 * 7 + mintemp _
                    Then
                        g.FillRectangle(brush6, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 5 + mintemp And temp < (maxtemp - mintemp) / 40 * 6 + mintemp _
                    Then
                        g.FillRectangle(brush5, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 4 + mintemp And temp < (maxtemp - mintemp) / 40 * 5 + mintemp _
                    Then
                        g.FillRectangle(brush4, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 3 + mintemp And temp < (maxtemp - mintemp) / 40 * 4 + mintemp _
                    Then
                        g.FillRectangle(brush3, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 2 + mintemp And temp < (maxtemp - mintemp) / 40 * 3 + mintemp _
                    Then
                        g.FillRectangle(brush2, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp >= (maxtemp - mintemp) / 40 * 1 + mintemp And temp < (maxtemp - mintemp) / 40 * 2 + mintemp _
                    Then
                        g.FillRectangle(brush1, leftcolumn, rowstart, columnwidth, rowadvance)
                    ElseIf temp < (maxtemp - mintemp) / 40 * 1 + mintemp Then
                        ' Anything below the first boundary, including temperatures under mintemp,
                        ' falls to the deep-blue brush0.
                        g.FillRectangle(brush0, leftcolumn, rowstart, columnwidth, rowadvance)
                    End If
                    ' The next painted cell starts where this one ends; the Double width is
                    ' converted to Integer on assignment.
                    leftcolumn = leftcolumn + deltax(cont1, cont2) * 200
                End If
            Next cont2
            ' The row top moves down by deltay column 6 scaled to pixels, whether or not any cell
            ' in the row was painted.
            rowstart = rowstart + deltay(cont1, 6) * 200
        Next cont1
        ' The Graphics object and all 41 brushes are released on every call, since each frame
        ' creates them anew.
        g.Dispose()
        For Each b As SolidBrush In New SolidBrush() {brush0, brush1, brush2, brush3, brush4, brush5, brush6, brush7, _
            brush8, brush9, brush10, brush11, brush12, brush13, brush14, brush15, brush16, brush17, brush18, brush19, _
            brush20, brush21, brush22, brush23, brush24, brush25, brush26, brush27, brush28, brush29, brush30, _
            brush31, brush32, brush33, brush34, brush35, brush36, brush37, brush38, brush39, brush40}
            b.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Reads solar radiation from column 0 of newweatherdata for the current timer position and
    ''' caps it at 600. It then paints a 50-pixel disc at (75, 25) in one of 13 shades picked by the
    ''' radiation level.
    ''' </summary>
    Public Sub showskyanimations()
        Dim cont As Integer
        Dim weathertimeinterval As Integer
        ' This local deltay holds the earlier weather reading and hides the deltay grid array
        ' inside this method.
        Dim deltay As Double
        Dim dYdx As Double
        Dim gradientintervalweather As Double
        Dim gradientradiationintervalweather As Double
        Dim d As Integer
        Dim Sun(13) As SolidBrush
        Dim F As New Font(Font, FontStyle.Regular)
        Dim M As New System.Drawing.SolidBrush(System.Drawing.Color.Black)

        ' Assigning to an Integer rounds temptimertime / 4 to a whole number, with ties going to
        ' even.
        weathertimeinterval = temptimertime / 4

        ' When the guard is positive, the row before the current one is also read; otherwise both
        ' readings come from the same row.
        If Decimal.Truncate(weathertimeinterval / 4) + starttime > 0 Then
            deltay = newweatherdata(Decimal.Truncate(weathertimeinterval) + starttime - 1, 0)
            dYdx = newweatherdata(Decimal.Truncate(weathertimeinterval) + starttime, 0)
        Else
            deltay = newweatherdata(Decimal.Truncate(weathertimeinterval) + starttime, 0)
            dYdx = newweatherdata(Decimal.Truncate(weathertimeinterval) + starttime, 0)
        End If

        ' solar is the earlier reading plus the change between the two readings times the
        ' fractional part of weathertimeinterval.
        gradientintervalweather = dYdx - deltay
        gradientradiationintervalweather = weathertimeinterval - Decimal.Truncate(weathertimeinterval)
        solar = deltay + gradientintervalweather * gradientradiationintervalweather

        ' The cap keeps the shade index Truncate(solar / 50) at most 12, the last shade built
        ' below: 600 maps to 12 and 275 maps to 5.
        If solar > 600 Then solar = 600

        ' Shade d runs from light grey (220, 220, 220) at d = 0 to yellow (255, 255, 0) at d = 12.
        ' Red and green rise by 35/12 per step while blue falls by 220/12.
        For d = 0 To steelheightbetweencrossbraces
            Sun(d) = New SolidBrush(Color.FromArgb(220 + (d * 35 / steelheightbetweencrossbraces), 220 + (d * 35 / steelheightbetweencrossbraces), (steelheightbetweencrossbraces - d) * 220 / steelheightbetweencrossbraces))
        Next
        cont = CInt(Decimal.Truncate(solar / 50))
        Dim sg As Graphics = tabtempanimation.CreateGraphics
        sg.FillEllipse(Sun(cont), 75, 25, 50, 50)

        ' Exactly zero radiation labels the disc Moon and any other value labels it Sun; the x
        ' position shifts to centre the shorter word.
        If solar = 0 Then
            sg.DrawString("Moon", F, M, 82, 40)
        Else
            sg.DrawString("Sun", F, M, 87, 40)
        End If

        ' Everything created in this call is disposed, including all 13 shades.
        sg.Dispose()
        F.Dispose()
        M.Dispose()
        For d = 0 To steelheightbetweencrossbraces
            Sun(d).Dispose()
        Next

    End Sub

    ''' <summary>
    ''' Scans every 300-second step of T over the section's cells and plots per-step maximum,
    ''' minimum, spread and ambient temperature. It leaves maximum, minimum, maxdiff, maximumtime,
    ''' the max/min locations, Gradient and the maxtemp array set for the colour scale and other
    ''' readers.
    ''' </summary>
    Public Sub showdata()
        Dim y As Double
        Dim x As Double
        Dim maxtemp As Double
        Dim mintemp As Double
        Dim temp As Double
        Dim consideredtempdata() As String
        Dim cont As Integer
        Dim cont1 As Integer
        Dim cont2 As Integer

        ' Local mintemp and maxtemp hold one step's extremes. They start at 1000 and 0 for the
        ' first step and are reset to 1000 and −1000 after each step.
        mintemp = 1000

        ' Me. is needed because the local maxtemp hides the field array. The array gets one slot
        ' per 300-second step: 3 days gives 3 × 24 × 3600 / 300 = 864, indices 0 to 864.
        ReDim Me.maxtemp(CInt(totaltime * 24 * 3600 / 300))

        minloc(0) = 0
        maxloc(0) = 0
        minloc(1) = 0
        maxloc(1) = 0

        ' Overall extremes are reset here; minimum starts at 1000 so the first scanned step
        ' replaces it.
        maxdiff = 0
        maximum = 0
        minimum = 1000

        With chttemp.Titles.Item(0)
            ' Series are rebuilt on every call, so repeated runs do not stack points.
            If chttemp.Series.Count > 0 Then
                chttemp.Series.Clear()
            End If

            chttemp.Series.Add(0)
            chttemp.Series.Add(1)
            chttemp.Series.Add(2)
            chttemp.Series.Add(3)

            chttemp.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            chttemp.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            chttemp.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            chttemp.Series(3).ChartType = DataVisualization.Charting.SeriesChartType.Spline

            chttemp.Series(0).Name = "Max Temp in x-section"
            chttemp.Series(1).Name = "Min Temp in x-section"
            chttemp.Series(2).Name = "Max Temp Difference in x-section"
            chttemp.Series(3).Name = "Ambient Temp"

            chttemp.Series(0).Legend = "Max Temp in x-section"
            chttemp.Series(1).Legend = "Min Temp in x-section"
            chttemp.Series(2).Legend = "Max Temp Difference in x-section"
            chttemp.Series(3).Legend = "Ambient Temp"

            ' Every series starts at hour 0. Max and min both take node (1, N) at step 0, and the
            ' spread starts at zero.
            chttemp.Series(0).Points.AddXY(0, T(1, N, 0) * unit1 + unit2)
            chttemp.Series(1).Points.AddXY(0, T(1, N, 0) * unit1 + unit2)
            chttemp.Series(2).Points.AddXY(0, 0)
            chttemp.Series(3).Points.AddXY(0, Tinf(0) * unit1 + unit2)

            chttemp.Series(0).Legend = "Max Temp in x-section"
            chttemp.Series(1).Legend = "Min Temp in x-section"
            chttemp.Series(2).Legend = "Max Temp Difference in x-section"
            chttemp.Series(3).Legend = "Ambient Temp"

            ' cont counts 300-second steps from 1 to the last; step 0 only supplies the starting
            ' points plotted above.
            For cont = 1 To CInt(totaltime * 24 * 3600 / 300)
                For cont1 = 2 To CInt(concbottom)
                    ' Columns scanned run from 2 to N − 2.
                    For cont2 = 2 To N - 2
                        ' Four tests pick the section's cells. Rows 12 and beyond take every
                        ' scanned column, columns 3 and 9 count outside rows 6–10, columns 4 and 8
                        ' count outside rows 7–9, and columns 5–7 count in every row. For rows
                        ' 2–11 this matches the cells showtempanimations paints. A cell passing
                        ' two tests is compared twice, which cannot change the result because the
                        ' comparisons are strict.
                        If cont1 >= 12 Then
                            If T(cont1, cont2, cont) < mintemp Then
                                mintemp = T(cont1, cont2, cont)
                                tempminloc(0) = cont1
                                tempminloc(1) = cont2
                            End If
                            If T(cont1, cont2, cont) > maxtemp Then
                                maxtemp = T(cont1, cont2, cont)
                                tempmaxloc(0) = cont1
                                tempmaxloc(1) = cont2
                            End If
                        End If
                        If ((cont2 = 3 Or cont2 = 9) And (cont1 < 6 Or cont1 > 10)) Then
                            If T(cont1, cont2, cont) < mintemp Then
                                mintemp = T(cont1, cont2, cont)
                                tempminloc(0) = cont1
                                tempminloc(1) = cont2
                            End If
                            If T(cont1, cont2, cont) > maxtemp Then
                                maxtemp = T(cont1, cont2, cont)
                                tempmaxloc(0) = cont1
                                tempmaxloc(1) = cont2
                            End If
                        End If
                        If ((cont2 = 4 Or cont2 = 8) And (cont1 < 7 Or cont1 > 9)) Then
                            If T(cont1, cont2, cont) < mintemp Then
                                mintemp = T(cont1, cont2, cont)
                                tempminloc(0) = cont1
                                tempminloc(1) = cont2
                            End If
                            If T(cont1, cont2, cont) > maxtemp Then
                                maxtemp = T(cont1, cont2, cont)
                                tempmaxloc(0) = cont1
                                tempmaxloc(1) = cont2
                            End If
                        End If

                        If cont2 = 5 Or cont2 = 6 Or cont2 = 7 Then
                            If T(cont1, cont2, cont) < mintemp Then
                                mintemp = T(cont1, cont2, cont)
                                tempminloc(0) = cont1
                                tempminloc(1) = cont2
                            End If
                            If T(cont1, cont2, cont) > maxtemp Then
                                maxtemp = T(cont1, cont2, cont)
                                tempmaxloc(0) = cont1
                                tempmaxloc(1) = cont2
                            End If
                        End If
                    Next cont2
                Next cont1

                ' The overall peak keeps the x and y position of the cell that held it, via
                ' xlocation and ylocation.
                If maxtemp > maximum Then
                    maximum = maxtemp
                    maxtemplocx = xlocation(tempmaxloc(0), tempmaxloc(1))
                    maxtemplocy = ylocation(tempmaxloc(0), tempmaxloc(1))
                End If

                If mintemp < minimum Then minimum = mintemp

                ' Per-step maxima are kept in stored units, before any Fahrenheit conversion.
                Me.maxtemp(cont) = maxtemp

                ' Dividing cont by the constant 12 gives the same hours as cont × 300 / 3600 used
                ' for the ambient series, so step 36 plots at hour 3.
                chttemp.Series(0).Points.AddXY(cont / steelheightbetweencrossbraces, maxtemp * unit1 + unit2)
                chttemp.Series(1).Points.AddXY(cont / steelheightbetweencrossbraces, mintemp * unit1 + unit2)
                ' Only the scale factor applies to a spread because the 32 offset cancels: a 10 °C
                ' spread plots as 18 °F.
                chttemp.Series(2).Points.AddXY(cont / steelheightbetweencrossbraces, (maxtemp - mintemp) * unit1)
                chttemp.Series(3).Points.AddXY(cont * 300 / 3600, Tinf(cont) * unit1 + unit2)

                ' Gradient keeps the spread in stored units.
                Gradient(cont) = maxtemp - mintemp

                ' The step with the largest spread records its time in hours and the positions of
                ' that step's max and min cells. Ties keep the earlier step because the test is
                ' strict.
                If Math.Abs(maxtemp - mintemp) > maxdiff Then
                    maxdiff = Math.Abs(maxtemp - mintemp)
                    maximumtime = cont * 300 / 3600
                    maxloc(0) = xlocation(tempmaxloc(0), tempmaxloc(1))
                    maxloc(1) = ylocation(tempmaxloc(0), tempmaxloc(1))
                    minloc(0) = xlocation(tempminloc(0), tempminloc(1))
                    minloc(1) = ylocation(tempminloc(0), tempminloc(1))
                End If
                ' The next step starts from extremes any real temperature will replace.
                maxtemp = -1000
                mintemp = 1000
            Next cont

            ' Sets the text of the chart's first title, the object this With block is bound to.
            .Text = "Concrete Temperatures"

            With chttemp
                .ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
                .ChartAreas(0).AxisX.Minimum = 0
                ' The X axis spans the whole run in hours, with major ticks every 24 hours and
                ' minor ticks every 12.
                .ChartAreas(0).AxisX.Maximum = totaltime * 24
                .ChartAreas(0).AxisY.Minimum = 0
                .ChartAreas(0).AxisY.MajorTickMark.Enabled = True
                .ChartAreas(0).AxisX.MajorTickMark.Interval = 24
                .ChartAreas(0).AxisX.MinorTickMark.Interval = steelheightbetweencrossbraces

                If formtoc.frmGeneral.unittype = 1 Then
                    .ChartAreas(0).AxisY.Title = "°F"
                    ' The Y limit truncates the overall maximum to tens in display units and adds
                    ' 10, the same rule as maxtemp in showtempanimations. For example, 146.66 °F
                    ' gives 150 °F and 63.7 °C gives 70 °C.
                    .ChartAreas(0).AxisY.Maximum = Decimal.Truncate((maximum * 1.8 + 32) / 10) * 10 + 10
                Else
                    .ChartAreas(0).AxisY.Title = "°C"
                    .ChartAreas(0).AxisY.Maximum = Decimal.Truncate(maximum / 10) * 10 + 10
                End If
            End With

        End With
        Try
        Catch ex As Exception
        Finally

        End Try

    End Sub

End Class
