' Charts results the form already holds: concrete compressive strength over time, the chloride
' concentration at the steel over the years, and a colour legend for the concentration animation.
' showcompstrength reads compressstrength along with the grid arrays rad, deltar and dtheta and
' the sizes M, radius and totaltime, all filled elsewhere in the partial class, so it must run
' after they are computed. As a side effect it also leaves maxcompstrength holding the rounded
' Y-axis top. showsteelCl samples the steelCl array and takes its axis limits and units from the
' corrosion input form. showscale paints straight onto the tabanimation tab through
' CreateGraphics, so its drawing lasts only until that tab next repaints.
Imports System.Math

Partial Public Class formcircularfinite
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Serves both as the multiplier on the average-strength series and as the X tick interval of
    ''' the steel chart.
    ''' </summary>
    Private Const steelheightbetweencrossbraces As Double = 12.0 'deafult is 12 inches

    ''' <summary>
    ''' Builds three spline series (maximum, minimum and area-weighted average strength across the
    ''' radial rings), with one point every 15 minutes, then scales the axes and keeps the rounded
    ''' peak in maxcompstrength.
    ''' </summary>
    Sub showcompstrength()
        Dim maxstrength As Double = 0.0
        Dim minstrength As Double = 10000.0
        Dim i, j As Integer
        Dim avestrength As Double = 0
        Dim TotalVolume As Double = 0
        Dim unitconversionfactor As Single
        Dim abszerofactor As Single
        Dim temp As Single


        ' Reset so the peak is taken only from this call's data.
        maxcompstrength = 0.0


        ' This is the cross-section area, which is the divisor for the average series.
        TotalVolume = PI * radius ^ 2

        ' When unittype is 1, strengths are multiplied by 145.038, the MPa-to-psi factor, to match
        ' the psi axis title below; otherwise they stay in MPa.
        If formtoc.frmGeneral.unittype = 1 Then
            unitconversionfactor = 1.8F
            abszerofactor = 32.0F
            temp = 145.038
        Else
            unitconversionfactor = 1.0F
            abszerofactor = 0.0F
            temp = 1.0
        End If
        ' Clearing first keeps repeated calls from stacking duplicate series.
        If Chtfc.Series.Count > 0 Then Chtfc.Series.Clear()

        Chtfc.Series.Add(0)
        Chtfc.Series.Add(1)
        Chtfc.Series.Add(2)

        With Chtfc
            .Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Spline

            .Series(0).Name = "Max Comp. Strength in member"
            .Series(1).Name = "Min Comp. Strength in member"
            .Series(2).Name = "Ave. Comp. Strength in member"
        End With

        If formtoc.frmGeneral.unittype = 1 Then
            unitconversionfactor = 1.8F
            abszerofactor = 32.0F
        Else
            unitconversionfactor = 1.0F
            abszerofactor = 0.0F

        End If


        ' There are four points per hour, since totaltime is in days (the X axis ends at
        ' totaltime*24 hours). For example, totaltime = 3 gives 3*86400/900 = 288 points, the last
        ' at x = 288/4 = 72 h.
        Dim addpointsi As Integer = CInt(totaltime * 24 * 3600 / 900.0)
        Dim addpointsj As Integer

        ' Point i reads time column i*3 of compressstrength.
        For i = 1 To addpointsi
            ' Rings 1 to M-1 are scanned; each ring uses rad(j-1), so j starts at 1.
            addpointsj = CInt(M - 1.0)
            For j = 1 To addpointsj
                If compressstrength(j, i * 3) * temp < minstrength Then minstrength = compressstrength(j, i * 3) * temp
                If compressstrength(j, i * 3) * temp > maxstrength Then maxstrength = compressstrength(j, i * 3) * temp
                ' Each ring's strength is weighted by its sector area, that is, the mean of the
                ' inner and outer radius times dtheta times deltar(j).
                avestrength += compressstrength(j, i * 3) * temp * (rad(j) + rad(j - 1)) * dtheta * deltar(j) / 2
            Next


            If formtoc.frmGeneral.unittype = 1 Then
                ' The X value is i/4, so point 1 lands at 0.25 h.
                Chtfc.Series(0).Points.AddXY(i / 4.0, maxstrength)
                Chtfc.Series(1).Points.AddXY(i / 4.0, minstrength)
                Chtfc.Series(2).Points.AddXY(i / 4.0, avestrength * steelheightbetweencrossbraces / TotalVolume)

            Else

                Chtfc.Series(0).Points.AddXY(i / 4.0, maxstrength)
                Chtfc.Series(1).Points.AddXY(i / 4.0, minstrength)
                Chtfc.Series(2).Points.AddXY(i / 4.0, avestrength * steelheightbetweencrossbraces / TotalVolume)


            End If
            ' Track the peak over all time steps before the per-step values are reset.
            If maxstrength > maxcompstrength Then maxcompstrength = maxstrength
            ' Reset the per-step extremes and the sum so each time point stands alone.
            maxstrength = -1000.0
            minstrength = 1000000
            avestrength = 0

        Next

        With Chtfc
            .ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
            .ChartAreas(0).AxisX.Minimum = 0
            With Chtfc
                .ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
                .ChartAreas(0).AxisX.Minimum = 0.0
                ' The X range covers the whole simulation in hours.
                .ChartAreas(0).AxisX.Maximum = totaltime * 24
                .ChartAreas(0).AxisY.Minimum = 0.0
                .ChartAreas(0).AxisY.MajorTickMark.Enabled = True
                .ChartAreas(0).AxisX.MajorTickMark.Interval = 24.0
                If formtoc.frmGeneral.unittype = 1 Then
                    ' Round the peak down to a whole 1000 psi, then add 1000 psi of headroom. For
                    ' example, 4321 becomes 4000 + 1000 = 5000, and an exact 5000 becomes 6000.
                    .ChartAreas(0).AxisY.Maximum = Decimal.Truncate(CDec(maxcompstrength / 1000)) * 1000 + 1000

                    ' Overwritten with the rounded axis top, so later readers of maxcompstrength
                    ' see that value rather than the raw peak.
                    maxcompstrength = Decimal.Truncate(CDec(maxcompstrength / 1000)) * 1000 + 1000

                    .ChartAreas(0).AxisY.Title = "Compressive Strength (" & "psi" & ")"
                    .ChartAreas(0).AxisY.MajorTickMark.Interval = 1000.0
                    .ChartAreas(0).AxisY.MinorTickMark.Interval = 1000.0

                Else
                    ' For MPa the rounding step is 10 instead of 1000. For example, 31.7 becomes
                    ' 30 + 10 = 40.
                    .ChartAreas(0).AxisY.Maximum = Decimal.Truncate(CDec(maxcompstrength / 10)) * 10 + 10
                    maxcompstrength = Decimal.Truncate(CDec(maxcompstrength / 10)) * 10 + 10
                    .ChartAreas(0).AxisY.Title = "Compressive Strength (" & "MPa" & ")"
                End If
            End With

        End With

    End Sub

    ''' <summary>
    ''' Plots every 100th steelCl sample against time, with X scaled so the array spans roughly
    ''' numyears. Samples above Clthreshhold are coloured orange and the rest black.
    ''' </summary>
    Sub showsteelCl(numyears As Double)
        Dim i As Integer
        Dim addpointsto As Integer
        Dim numdivisions As Integer = 100

        ' This is the highest index of steelCl, not its length.
        addpointsto = steelCl.GetUpperBound(0)
        If Chtsteel.Series.Count > 0 Then Chtsteel.Series.Clear()

        Chtsteel.Series.Add(0)

        With Chtsteel
            .Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline


            .Series(0).Name = "Steel Cl Concentration"

        End With

        ' For an upper bound of 1000, i runs from 0 to 9 and reads indices 0, 100, …, 900.
        For i = 0 To CInt(addpointsto / numdivisions - 1.0)
            ' The X value is the index's fraction of (upper bound − 1), times numyears. For
            ' example, index 900 of 1000 gives 900/999*numyears.
            Chtsteel.Series(0).Points.AddXY(i * numdivisions / (addpointsto - 1.0) * numyears, steelCl(i * numdivisions))
            If steelCl(i * numdivisions) > Clthreshhold Then
                ' Points(i) matches the point just added, because the series was cleared and gains
                ' exactly one point per iteration.
                Chtsteel.Series(0).Points(i).Color = Color.Orange
            Else

                Chtsteel.Series(0).Points(i).Color = Color.Black
            End If

        Next


        With Chtmaxmin

            .ChartAreas(0).AxisX.Title = "Time (Yrs)"
            .ChartAreas(0).AxisX.Minimum = 0
            With Chtsteel
                .ChartAreas(0).AxisX.Minimum = 0.0
                .ChartAreas(0).AxisX.Maximum = numyears
                .ChartAreas(0).AxisY.Minimum = 0.0
                .ChartAreas(0).AxisY.MajorTickMark.Enabled = True
                ' This puts an X tick every 12 years.
                .ChartAreas(0).AxisX.MajorTickMark.Interval = steelheightbetweencrossbraces

                ' The units text and the Y maximum come from the corrosion input form, so the
                ' chart follows those inputs.
                .ChartAreas(0).AxisY.Title = "Conc. (" & formtoc.frmcorrosioninputs.lblmaxCsunits.Text & ")"
                .ChartAreas(0).AxisY.Maximum = CDbl(formtoc.frmcorrosioninputs.nudmaxCs.Value)
            End With
        End With
    End Sub
    ''' <summary>
    ''' Draws a 26-step vertical colour bar, stepping 6 per channel from bright green (0,250,0) at
    ''' the top to grey (150,150,150) at the bottom, and labels every fifth step as a share of the
    ''' maximum concentration input.
    ''' </summary>
    Sub showscale()
        Dim gr As Graphics
        Dim brush0 As New SolidBrush(Color.FromArgb(0, 250, 0))
        Dim brush1 As New SolidBrush(Color.FromArgb(6, 246, 6))
        Dim brush2 As New SolidBrush(Color.FromArgb(12, 242, 12))
        Dim brush3 As New SolidBrush(Color.FromArgb(18, 238, 18))

        Dim brush4 As New SolidBrush(Color.FromArgb(24, 234, 24))
        Dim brush5 As New SolidBrush(Color.FromArgb(30, 230, 30))
        Dim brush6 As New SolidBrush(Color.FromArgb(36, 226, 36))
        Dim brush7 As New SolidBrush(Color.FromArgb(42, 222, 42))
        Dim brush8 As New SolidBrush(Color.FromArgb(48, 218, 48))
        Dim brush9 As New SolidBrush(Color.FromArgb(54, 214, 54))
        Dim brush10 As New SolidBrush(Color.FromArgb(60, 210, 60))
        Dim brush11 As New SolidBrush(Color.FromArgb(66, 206, 66))
        Dim brush12 As New SolidBrush(Color.FromArgb(72, 202, 72))
        Dim brush13 As New SolidBrush(Color.FromArgb(78, 198, 78))
        Dim brush14 As New SolidBrush(Color.FromArgb(84, 194, 84))
        Dim brush15 As New SolidBrush(Color.FromArgb(90, 190, 90))
        Dim brush16 As New SolidBrush(Color.FromArgb(96, 186, 96))
        Dim brush17 As New SolidBrush(Color.FromArgb(102, 182, 102))
        Dim brush18 As New SolidBrush(Color.FromArgb(108, 178, 108))
        Dim brush19 As New SolidBrush(Color.FromArgb(114, 174, 114))
        Dim brush20 As New SolidBrush(Color.FromArgb(120, 170, 120))
        Dim brush21 As New SolidBrush(Color.FromArgb(126, 166, 126))
        Dim brush22 As New SolidBrush(Color.FromArgb(132, 162, 132))
        Dim brush23 As New SolidBrush(Color.FromArgb(138, 158, 138))
        Dim brush24 As New SolidBrush(Color.FromArgb(144, 154, 144))
        Dim brush25 As New SolidBrush(Color.FromArgb(150, 150, 150))

        ' This is the height in pixels of each colour step. The bar runs from y = 100 to y = 360
        ' at x = 350, and each step is 20 px wide.
        Dim multigridup As Integer = 10
        gr = CreateGraphics()
        ' Row k is drawn at y = 100 + 10*k with brushk, so a lighter green sits higher.
        tabanimation.CreateGraphics().FillRectangle(brush0, 350, 100 + (multigridup) * 0, 20, multigridup)
        tabanimation.CreateGraphics().FillRectangle(brush1, 350, 100 + (multigridup) * 1, 20, multigridup)
        tabanimation.CreateGraphics().FillRectangle(brush2, 350, 100 + (multigridup) * 2, 20, multigridup)
        tabanimation.CreateGraphics().FillRectangle(brush3, 350, 100 + (multigridup) * 3, 20, multigridup)
        tabanimation.CreateGraphics().FillRectangle(brush4, 350, 100 + (multigridup) * 4, 20, multigridup)
        tabanimation.CreateGraphics().FillRectangle(brush5, 350, 100 + (multigridup) * 5, 20, multigridup)
        tabanimation.CreateGraphics().FillRectangle(brush6, 350, 100 + (multigridup) * 6, 20, multigridup)
        tabanimation.CreateGraphics().FillRectangle(brush7, 350, 100 + (multigridup) * 7, 20, multigridup)
        tabanimation.CreateGraphics().FillRectangle(brush8, 350, 100 + (multigridup) * 8, 20, multigridup)
        tabanimation.CreateGraphics().FillRectangle(brush9, 350, 100 + (multigridup) * 9, 20, multigridup)
        tabanimation.CreateGraphics().FillRectangle(brush10, 350, 100 + (multigridup) * 10, 20, multigridup)
        tabanimation.CreateGraphics().FillRectangle(brush11, 350, 100 + (multigridup) * 11, 20, multigridup)
        tabanimation.CreateGraphics().FillRectangle(brush12, 350, 100 + (multigridup) * 12, 20, multigridup)
        tabanimation.CreateGraphics().FillRectangle(brush13, 350, 100 + (multigridup) * 13, 20, multigridup)
        tabanimation.CreateGraphics().FillRectangle(brush14, 350, 100 + (multigridup) * 14, 20, multigridup)
        tabanimation.CreateGraphics().FillRectangle(brush15, 350, 100 + (multigridup) * 15, 20, multigridup)
        tabanimation.CreateGraphics().FillRectangle(brush16, 350, 100 + (multigridup) * 16, 20, multigridup)
        tabanimation.CreateGraphics().FillRectangle(brush17, 350, 100 + (multigridup) * 17, 20, multigridup)
        tabanimation.CreateGraphics().FillRectangle(brush18, 350, 100 + (multigridup) * 18, 20, multigridup)
        tabanimation.CreateGraphics().FillRectangle(brush19, 350, 100 + (multigridup) * 19, 20, multigridup)
        tabanimation.CreateGraphics().FillRectangle(brush20, 350, 100 + (multigridup) * 20, 20, multigridup)
        tabanimation.CreateGraphics().FillRectangle(brush21, 350, 100 + (multigridup) * 21, 20, multigridup)
        tabanimation.CreateGraphics().FillRectangle(brush22, 350, 100 + (multigridup) * 22, 20, multigridup)
        tabanimation.CreateGraphics().FillRectangle(brush23, 350, 100 + (multigridup) * 23, 20, multigridup)
        tabanimation.CreateGraphics().FillRectangle(brush24, 350, 100 + (multigridup) * 24, 20, multigridup)
        tabanimation.CreateGraphics().FillRectangle(brush25, 350, 100 + (multigridup) * 25, 20, multigridup)

        Dim Font As New System.Drawing.Font(Me.Font, FontStyle.Regular)
        Dim brush As System.Drawing.SolidBrush = New SolidBrush(Color.Black)
        Dim maincrackingthresh As Double
        ' The top label uses the same nudmaxCs input as the steel chart's Y maximum, so both share
        ' one scale.
        maincrackingthresh = CDbl(formtoc.frmcorrosioninputs.nudmaxCs.Value)

        tabanimation.CreateGraphics().DrawString("Conc. (kg/m³)", Font, brush, 350, 80)
        ' The top row is marked ">" the maximum, since it covers anything at or above it.
        tabanimation.CreateGraphics().DrawString(">" & maincrackingthresh, Font, brush, 380, 100)
        ' The label at row 5k reads max*(25−5k)/25. For example, a maximum of 5 gives 4, 3, 2, 1
        ' and 0 down the bar.
        tabanimation.CreateGraphics().DrawString(" " & maincrackingthresh / 25.0 * 20.0, Font, brush, 380, 100 + (multigridup) * 5)
        tabanimation.CreateGraphics().DrawString(" " & maincrackingthresh / 25.0 * 15.0, Font, brush, 380, 100 + (multigridup) * 10)
        tabanimation.CreateGraphics().DrawString(" " & maincrackingthresh / 25.0 * 10.0, Font, brush, 380, 100 + (multigridup) * 15)
        tabanimation.CreateGraphics().DrawString(" " & maincrackingthresh / 25.0 * 5.0, Font, brush, 380, 100 + (multigridup) * 20)
        tabanimation.CreateGraphics().DrawString(" " & maincrackingthresh / 25.0 * 0.0, Font, brush, 380, 100 + (multigridup) * 25)


    End Sub

End Class
