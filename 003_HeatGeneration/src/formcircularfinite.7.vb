' Draws an animated cross-section of a circular member on the animation tab and fills the
' Listresults list view with results. Each frame, showanimations paints concentric discs shaded by
' the Conc1D concentration at each node against the user's maximum. showsteelanimation then paints
' four bars, whose look depends on elapsed years versus timetocorrosioninitiation. The list
' routines share the form-level counter c, which is kept one above the zero-based index of the
' last added row. listshowresults or listshowresultsold must reset it before the other list
' methods run, and questionablevalues reads it to find the row to mark.
Partial Public Class formcircularfinite
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Paints onto a Graphics obtained from CreateGraphics, so the drawing is not retained and is
    ''' lost when the tab repaints. Each call draws one frame for time step timertime *
    ''' animationsteps, reading Conc1D, dlocation1d, numnodes1D and radius from the form.
    ''' </summary>
    Public Sub showanimations(ByVal currenttime As Integer, ByVal coverdepth As Integer, ByVal timetocorrosioninitiation As Double)
        Dim g As Graphics
        g = tabanimation.CreateGraphics()
        Dim j As Integer
        Dim maxconc As Double
        Dim conc As Double
        ' The 26 brushes form a ramp from bright green to grey. Green falls by 4 per step from 250
        ' to 150, while red and blue rise by 6 from 0 to 150. q1 marks the highest concentration
        ' band and q26 the lowest.
        Dim mysolidbrushq1 As New SolidBrush(Color.FromArgb(0, 250, 0))
        Dim mysolidbrushq2 As New SolidBrush(Color.FromArgb(6, 246, 6))
        Dim mysolidbrushq3 As New SolidBrush(Color.FromArgb(12, 242, 12))
        Dim mysolidbrushq4 As New SolidBrush(Color.FromArgb(18, 238, 18))
        Dim mysolidbrushq5 As New SolidBrush(Color.FromArgb(24, 234, 24))
        Dim mysolidbrushq6 As New SolidBrush(Color.FromArgb(30, 230, 30))
        Dim mysolidbrushq7 As New SolidBrush(Color.FromArgb(36, 226, 36))
        Dim mysolidbrushq8 As New SolidBrush(Color.FromArgb(42, 222, 42))
        Dim mysolidbrushq9 As New SolidBrush(Color.FromArgb(48, 218, 48))
        Dim mysolidbrushq10 As New SolidBrush(Color.FromArgb(54, 214, 54))
        Dim mysolidbrushq11 As New SolidBrush(Color.FromArgb(60, 210, 60))
        Dim mysolidbrushq12 As New SolidBrush(Color.FromArgb(66, 206, 66))
        Dim mysolidbrushq13 As New SolidBrush(Color.FromArgb(72, 202, 72))
        Dim mysolidbrushq14 As New SolidBrush(Color.FromArgb(78, 198, 78))
        Dim mysolidbrushq15 As New SolidBrush(Color.FromArgb(84, 194, 84))
        Dim mysolidbrushq16 As New SolidBrush(Color.FromArgb(90, 190, 90))
        Dim mysolidbrushq17 As New SolidBrush(Color.FromArgb(96, 186, 96))
        Dim mysolidbrushq18 As New SolidBrush(Color.FromArgb(102, 182, 102))
        Dim mysolidbrushq19 As New SolidBrush(Color.FromArgb(108, 178, 108))
        Dim mysolidbrushq20 As New SolidBrush(Color.FromArgb(114, 174, 114))
        Dim mysolidbrushq21 As New SolidBrush(Color.FromArgb(120, 170, 120))
        Dim mysolidbrushq22 As New SolidBrush(Color.FromArgb(126, 166, 126))
        Dim mysolidbrushq23 As New SolidBrush(Color.FromArgb(132, 162, 132))
        Dim mysolidbrushq24 As New SolidBrush(Color.FromArgb(138, 158, 138))
        Dim mysolidbrushq25 As New SolidBrush(Color.FromArgb(144, 154, 144))
        Dim mysolidbrushq26 As New SolidBrush(Color.FromArgb(150, 150, 150))
        Dim mydiameter As Integer
        Dim mylocation As Integer
        ' The scale is 150 pixels per radius, so a disc's diameter is twice its pixel distance
        ' from dlocation1d(1). For example, with dlocation1d(1) = radius and
        ' dlocation1d(numnodes1D) = 0, the diameter is 300 and the location is 20, so the disc
        ' spans x 20 to 320 and y 45 to 345. Assigning to Integer rounds the result.
        mydiameter = (dlocation1d(1) - dlocation1d(numnodes1D)) * 150 * 2 / radius
        ' The left edge is 20 + dlocation1d(j)*150/radius, so each disc's centre lands at x = 20 +
        ' dlocation1d(1)*150/radius, with y 25 lower. That centre is the same for every node,
        ' which makes the discs concentric.
        mylocation = 20 + (dlocation1d(numnodes1D) * 150 / radius)
        maxconc = Convert.ToDouble(formtoc.frmcorrosioninputs.nudmaxCs.Value)
        ' Conc1D is indexed by time step, then node. The outermost node is painted first so that
        ' later, smaller discs cover its middle and leave it visible as a ring.
        conc = Conc1D(timertime * animationsteps, numnodes1D)
        ' The bands are maxconc/25 wide, tested from the top down. For example, with maxconc = 10
        ' and conc = 7.3, the value falls between 7.2 (18/25) and 7.6 (19/25), so brush q8 is
        ' used. A negative conc matches no branch, and that disc is not drawn. A conc at or above
        ' maxconc takes q1.
        If conc >= maxconc Then
            g.FillEllipse(mysolidbrushq1, mylocation, mylocation + 25, mydiameter, mydiameter)
        ElseIf conc >= maxconc / 25 * 24 And conc < maxconc Then
            g.FillEllipse(mysolidbrushq2, mylocation, mylocation + 25, mydiameter, mydiameter)
        ElseIf conc >= maxconc / 25 * 23 And conc < maxconc / 25 * 24 Then
            g.FillEllipse(mysolidbrushq3, mylocation, mylocation + 25, mydiameter, mydiameter)
        ElseIf conc >= maxconc / 25 * 22 And conc < maxconc / 25 * 23 Then
            g.FillEllipse(mysolidbrushq4, mylocation, mylocation + 25, mydiameter, mydiameter)
        ElseIf conc >= maxconc / 25 * 21 And conc < maxconc / 25 * 22 Then
            g.FillEllipse(mysolidbrushq5, mylocation, mylocation + 25, mydiameter, mydiameter)
        ElseIf conc >= maxconc / 25 * 20 And conc < maxconc / 25 * 21 Then
            g.FillEllipse(mysolidbrushq6, mylocation, mylocation + 25, mydiameter, mydiameter)
        ElseIf conc >= maxconc / 25 * 19 And conc < maxconc / 25 * 20 Then
            g.FillEllipse(mysolidbrushq7, mylocation, mylocation + 25, mydiameter, mydiameter)
        ElseIf conc >= maxconc / 25 * 18 And conc < maxconc / 25 * 19 Then
            g.FillEllipse(mysolidbrushq8, mylocation, mylocation + 25, mydiameter, mydiameter)
        ElseIf conc >= maxconc / 25 * 17 And conc < maxconc / 25 * 18 Then
            g.FillEllipse(mysolidbrushq9, mylocation, mylocation + 25, mydiameter, mydiameter)
        ElseIf conc >= maxconc / 25 * 16 And conc < maxconc / 25 * 17 Then
            g.FillEllipse(mysolidbrushq10, mylocation, mylocation + 25, mydiameter, mydiameter)
        ElseIf conc >= maxconc / 25 * 15 And conc < maxconc / 25 * 16 Then
            g.FillEllipse(mysolidbrushq11, mylocation, mylocation + 25, mydiameter, mydiameter)
        ElseIf conc >= maxconc / 25 * 14 And conc < maxconc / 25 * 15 Then
            g.FillEllipse(mysolidbrushq12, mylocation, mylocation + 25, mydiameter, mydiameter)
        ElseIf conc >= maxconc / 25 * 13 And conc < maxconc / 25 * 14 Then
            g.FillEllipse(mysolidbrushq13, mylocation, mylocation + 25, mydiameter, mydiameter)
        ElseIf conc >= maxconc / 25 * 12 And conc < maxconc / 25 * 13 Then
            g.FillEllipse(mysolidbrushq14, mylocation, mylocation + 25, mydiameter, mydiameter)
        ElseIf conc >= maxconc / 25 * 11 And conc < maxconc / 25 * 12 Then
            g.FillEllipse(mysolidbrushq15, mylocation, mylocation + 25, mydiameter, mydiameter)
        ElseIf conc >= maxconc / 25 * 10 And conc < maxconc / 25 * 11 Then
            g.FillEllipse(mysolidbrushq16, mylocation, mylocation + 25, mydiameter, mydiameter)
        ElseIf conc >= maxconc / 25 * 9 And conc < maxconc / 25 * 10 Then
            g.FillEllipse(mysolidbrushq17, mylocation, mylocation + 25, mydiameter, mydiameter)
        ElseIf conc >= maxconc / 25 * 8 And conc < maxconc / 25 * 9 Then
            g.FillEllipse(mysolidbrushq18, mylocation, mylocation + 25, mydiameter, mydiameter)
        ElseIf conc >= maxconc / 25 * 7 And conc < maxconc / 25 * 8 Then
            g.FillEllipse(mysolidbrushq19, mylocation, mylocation + 25, mydiameter, mydiameter)
        ElseIf conc >= maxconc / 25 * 6 And conc < maxconc / 25 * 7 Then
            g.FillEllipse(mysolidbrushq20, mylocation, mylocation + 25, mydiameter, mydiameter)
        ElseIf conc >= maxconc / 25 * 5 And conc < maxconc / 25 * 6 Then
            g.FillEllipse(mysolidbrushq21, mylocation, mylocation + 25, mydiameter, mydiameter)
        ElseIf conc >= maxconc / 25 * 4 And conc < maxconc / 25 * 5 Then
            g.FillEllipse(mysolidbrushq22, mylocation, mylocation + 25, mydiameter, mydiameter)
        ElseIf conc >= maxconc / 25 * 3 And conc < maxconc / 25 * 4 Then
            g.FillEllipse(mysolidbrushq23, mylocation, mylocation + 25, mydiameter, mydiameter)
        ElseIf conc >= maxconc / 25 * 2 And conc < maxconc / 25 * 3 Then
            g.FillEllipse(mysolidbrushq24, mylocation, mylocation + 25, mydiameter, mydiameter)
        ElseIf conc >= maxconc / 25 * 1 And conc < maxconc / 25 * 2 Then
            g.FillEllipse(mysolidbrushq25, mylocation, mylocation + 25, mydiameter, mydiameter)
        ElseIf conc >= 0 And conc < maxconc / 25 * 1 Then
            g.FillEllipse(mysolidbrushq26, mylocation, mylocation + 25, mydiameter, mydiameter)
        End If

        ' Only every fourth node is drawn, starting just inside the outermost one. For example,
        ' with numnodes1D = 21 the loop visits 20, 16, 12, 8 and 4. Decreasing j draws the larger
        ' discs first, provided dlocation1d moves toward dlocation1d(1) as j falls.
        For j = numnodes1D - 1 To 1 Step -4
            ' This is the same diameter and position formula as for the outer disc, so each ring
            ' stays centred on the same point.
            mydiameter = (dlocation1d(1) - dlocation1d(j)) * 150 * 2 / radius
            mylocation = 20 + (dlocation1d(j) * 150 / radius)
            conc = Conc1D(timertime * animationsteps, j)
            If conc >= maxconc Then
                g.FillEllipse(mysolidbrushq1, mylocation, mylocation + 25, mydiameter, mydiameter)
            ElseIf conc >= maxconc / 25 * 24 And conc < maxconc Then
                g.FillEllipse(mysolidbrushq2, mylocation, mylocation + 25, mydiameter, mydiameter)
            ElseIf conc >= maxconc / 25 * 23 And conc < maxconc / 25 * 24 Then
                g.FillEllipse(mysolidbrushq3, mylocation, mylocation + 25, mydiameter, mydiameter)
            ElseIf conc >= maxconc / 25 * 22 And conc < maxconc / 25 * 23 Then
                g.FillEllipse(mysolidbrushq4, mylocation, mylocation + 25, mydiameter, mydiameter)
            ElseIf conc >= maxconc / 25 * 21 And conc < maxconc / 25 * 22 Then
                g.FillEllipse(mysolidbrushq5, mylocation, mylocation + 25, mydiameter, mydiameter)
            ElseIf conc >= maxconc / 25 * 20 And conc < maxconc / 25 * 21 Then
                g.FillEllipse(mysolidbrushq6, mylocation, mylocation + 25, mydiameter, mydiameter)
            ElseIf conc >= maxconc / 25 * 19 And conc < maxconc / 25 * 20 Then
                g.FillEllipse(mysolidbrushq7, mylocation, mylocation + 25, mydiameter, mydiameter)
            ElseIf conc >= maxconc / 25 * 18 And conc < maxconc / 25 * 19 Then
                g.FillEllipse(mysolidbrushq8, mylocation, mylocation + 25, mydiameter, mydiameter)
            ElseIf conc >= maxconc / 25 * 17 And conc < maxconc / 25 * 18 Then
                g.FillEllipse(mysolidbrushq9, mylocation, mylocation + 25, mydiameter, mydiameter)
            ElseIf conc >= maxconc / 25 * 16 And conc < maxconc / 25 * 17 Then
                g.FillEllipse(mysolidbrushq10, mylocation, mylocation + 25, mydiameter, mydiameter)
            ElseIf conc >= maxconc / 25 * 15 And conc < maxconc / 25 * 16 Then
                g.FillEllipse(mysolidbrushq11, mylocation, mylocation + 25, mydiameter, mydiameter)
            ElseIf conc >= maxconc / 25 * 14 And conc < maxconc / 25 * 15 Then
                g.FillEllipse(mysolidbrushq12, mylocation, mylocation + 25, mydiameter, mydiameter)
            ElseIf conc >= maxconc / 25 * 13 And conc < maxconc / 25 * 14 Then
                g.FillEllipse(mysolidbrushq13, mylocation, mylocation + 25, mydiameter, mydiameter)
            ElseIf conc >= maxconc / 25 * 12 And conc < maxconc / 25 * 13 Then
                g.FillEllipse(mysolidbrushq14, mylocation, mylocation + 25, mydiameter, mydiameter)
            ElseIf conc >= maxconc / 25 * 11 And conc < maxconc / 25 * 12 Then
                g.FillEllipse(mysolidbrushq15, mylocation, mylocation + 25, mydiameter, mydiameter)
            ElseIf conc >= maxconc / 25 * 10 And conc < maxconc / 25 * 11 Then
                g.FillEllipse(mysolidbrushq16, mylocation, mylocation + 25, mydiameter, mydiameter)
            ElseIf conc >= maxconc / 25 * 9 And conc < maxconc / 25 * 10 Then
                g.FillEllipse(mysolidbrushq17, mylocation, mylocation + 25, mydiameter, mydiameter)
            ElseIf conc >= maxconc / 25 * 8 And conc < maxconc / 25 * 9 Then
                g.FillEllipse(mysolidbrushq18, mylocation, mylocation + 25, mydiameter, mydiameter)
            ElseIf conc >= maxconc / 25 * 7 And conc < maxconc / 25 * 8 Then
                g.FillEllipse(mysolidbrushq19, mylocation, mylocation + 25, mydiameter, mydiameter)
            ElseIf conc >= maxconc / 25 * 6 And conc < maxconc / 25 * 7 Then
                g.FillEllipse(mysolidbrushq20, mylocation, mylocation + 25, mydiameter, mydiameter)
            ElseIf conc >= maxconc / 25 * 5 And conc < maxconc / 25 * 6 Then
                g.FillEllipse(mysolidbrushq21, mylocation, mylocation + 25, mydiameter, mydiameter)
            ElseIf conc >= maxconc / 25 * 4 And conc < maxconc / 25 * 5 Then
                g.FillEllipse(mysolidbrushq22, mylocation, mylocation + 25, mydiameter, mydiameter)
            ElseIf conc >= maxconc / 25 * 3 And conc < maxconc / 25 * 4 Then
                g.FillEllipse(mysolidbrushq23, mylocation, mylocation + 25, mydiameter, mydiameter)
            ElseIf conc >= maxconc / 25 * 2 And conc < maxconc / 25 * 3 Then
                g.FillEllipse(mysolidbrushq24, mylocation, mylocation + 25, mydiameter, mydiameter)
            ElseIf conc >= maxconc / 25 * 1 And conc < maxconc / 25 * 2 Then
                g.FillEllipse(mysolidbrushq25, mylocation, mylocation + 25, mydiameter, mydiameter)
            ElseIf conc >= 0 And conc < maxconc / 25 * 1 Then
                g.FillEllipse(mysolidbrushq26, mylocation, mylocation + 25, mydiameter, mydiameter)
            End If
        Next
        ' The frame's Graphics and brushes are released, as one is made each frame.
        g.Dispose()
        For Each brush As SolidBrush In {mysolidbrushq1, mysolidbrushq2, mysolidbrushq3, mysolidbrushq4, mysolidbrushq5, mysolidbrushq6, mysolidbrushq7, mysolidbrushq8, mysolidbrushq9, mysolidbrushq10, mysolidbrushq11, mysolidbrushq12, mysolidbrushq13, mysolidbrushq14, mysolidbrushq15, mysolidbrushq16, mysolidbrushq17, mysolidbrushq18, mysolidbrushq19, mysolidbrushq20, mysolidbrushq21, mysolidbrushq22, mysolidbrushq23, mysolidbrushq24, mysolidbrushq25, mysolidbrushq26}
            brush.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Draws four bars placed symmetrically around the disc centre on the same scale as
    ''' showanimations, at the distance of node nodebelowsteel. It must run after showanimations for
    ''' a frame so the bars sit on top of the shaded rings.
    ''' </summary>
    Public Sub showsteelanimation(ByVal coverdepth As Integer, ByVal timetocorrosioninitiation As Double, ByVal bottomsteel As Integer, ByVal concretedepth As Integer)
        Dim g As Graphics
        g = tabanimation.CreateGraphics()
        Dim startsteel1 As Integer
        Dim firstsectionend As Integer
        Dim secondsectionend As Integer
        Dim black As New SolidBrush(Color.Black)
        Dim white As New SolidBrush(Color.White)
        Dim red As New SolidBrush(Color.OrangeRed)
        Dim blackpen As New Pen(Color.Black)
        Dim whitepen As New Pen(Color.White)
        startsteel1 = 100 + coverdepth
        Dim mysteelbar1X As Integer
        Dim mysteelbar1Y As Integer
        ' This is the left bar. Its y of 185 puts its centre at 195, which is 45 + 150, matching
        ' the disc centre line when the disc is 300 pixels across.
        mysteelbar1X = 20 + (dlocation1d(nodebelowsteel) * 150 / radius)

        Dim mysteelbar2X As Integer
        Dim mysteelbar2Y As Integer
        Dim mysteelbar2Z As Integer
        Dim mysteelbar3X As Integer
        Dim mysteelbar3Y As Integer
        Dim mysteelbar3Z As Integer
        mysteelbar1Y = 185
        mysteelbar2X = 160
        ' This is the top bar. Its x of 160 centres it at 170, the disc's horizontal centre.
        mysteelbar2Y = 45 + (dlocation1d(nodebelowsteel) * 150 / radius)

        ' This is the right bar's x, mirrored from the left bar about 170: the left centre is 30 +
        ' s and the right centre is 310 − s. The draw calls pair mysteelbar2Z as x with
        ' mysteelbar3X (185) as y.
        mysteelbar2Z = 320 - (dlocation1d(nodebelowsteel) * 150 / radius) - 20
        mysteelbar3X = 185
        mysteelbar3Y = 160
        ' This is the bottom bar's y, 25 below the mirror of the right bar's x. The draw calls
        ' pair it with mysteelbar3Y (160) as its x.
        mysteelbar3Z = 320 - (dlocation1d(nodebelowsteel) * 150 / radius) - 20 + 25

        ' Elapsed years come from (timertime + 1) * animationsteps / numtimestepsperyear1D. VB's
        ' "/" keeps this fractional. For example, 10 * 10 / 20 gives 5 years. Before initiation
        ' the bars are drawn black, each over a 22-pixel white halo one pixel out, so they stand
        ' clear of the rings.
        If (timertime + 1) * animationsteps / numtimestepsperyear1D < timetocorrosioninitiation Then
            g.DrawEllipse(whitepen, CInt(mysteelbar1X - 1), CInt(mysteelbar1Y - 1), 22, 22)
            g.FillEllipse(white, CInt(mysteelbar2X - 1), CInt(mysteelbar2Y - 1), 22, 22)
            g.FillEllipse(white, CInt(mysteelbar2Z - 1), CInt(mysteelbar3X - 1), 22, 22)
            g.FillEllipse(white, CInt(mysteelbar3Y - 1), CInt(mysteelbar3Z - 1), 22, 22)
            g.FillEllipse(black, CInt(mysteelbar1X), CInt(mysteelbar1Y), 20, 20)
            g.FillEllipse(black, CInt(mysteelbar2X), CInt(mysteelbar2Y), 20, 20)
            g.FillEllipse(black, CInt(mysteelbar2Z), CInt(mysteelbar3X), 20, 20)
            g.FillEllipse(black, CInt(mysteelbar3Y), CInt(mysteelbar3Z), 20, 20)
        ElseIf ((timertime + 1) * animationsteps / numtimestepsperyear1D < timetocorrosioninitiation + 6) Then
            g.FillEllipse(red, CInt(mysteelbar1X), CInt(mysteelbar1Y), 20, 20)
            g.FillEllipse(red, CInt(mysteelbar2X), CInt(mysteelbar2Y), 20, 20)
            g.FillEllipse(red, CInt(mysteelbar2Z), CInt(mysteelbar3X), 20, 20)
            g.FillEllipse(red, CInt(mysteelbar3Y), CInt(mysteelbar3Z), 20, 20)
        Else
            Dim steelcenterY As Integer
            If bottomsteel <> 0 Then
                secondsectionend = startsteel1 + bottomsteel + ((concretedepth - (coverdepth + bottomsteel)) / 3)
                firstsectionend = startsteel1 + bottomsteel + ((concretedepth - (coverdepth + bottomsteel)) / 6)
                steelcenterY = 100 + concretedepth
            Else
                firstsectionend = 100 + (coverdepth / 3)
                secondsectionend = 100 + ((coverdepth * 2) / 3)
                steelcenterY = 100
            End If
            ' After that, the bars stay red and a black line runs from each one out to the disc
            ' edge. The edge lines sit at x 20 and 320 and at y 45 and 345, which are the
            ' 300-pixel disc bounds from showanimations.
            g.FillEllipse(red, CInt(mysteelbar1X), CInt(mysteelbar1Y), 20, 20)
            g.FillEllipse(red, CInt(mysteelbar2X), CInt(mysteelbar2Y), 20, 20)
            g.FillEllipse(red, CInt(mysteelbar2Z), CInt(mysteelbar3X), 20, 20)
            g.FillEllipse(red, CInt(mysteelbar3Y), CInt(mysteelbar3Z), 20, 20)
            ' This line runs from the left bar's centre height out to x = 20.
            g.DrawLine(blackpen, CInt(mysteelbar1X), mysteelbar1Y + 10, 20, mysteelbar1Y + 10)
            g.DrawLine(blackpen, CInt(mysteelbar2Z + 20), CInt(mysteelbar3X + 10), 320, CInt(mysteelbar3X + 10))
            g.DrawLine(blackpen, CInt(mysteelbar2X + 10), mysteelbar2Y, CInt(mysteelbar2X + 10), 45)
            g.DrawLine(blackpen, CInt(mysteelbar3Y + 10), CInt(mysteelbar3Z + 20), CInt(mysteelbar3Y + 10), 345)

        End If
        ' Releases the Graphics and all five drawing objects created for this frame.
        g.Dispose()
        black.Dispose()
        white.Dispose()
        red.Dispose()
        blackpen.Dispose()
        whitepen.Dispose()

    End Sub

    ''' <summary>
    ''' Stops conctimer. The cross-thread call check is turned back on only when atimer is also
    ''' stopped, so it stays off while that timer still runs.
    ''' </summary>
    Private Sub cmdstopanimation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        conctimer.Enabled = False
        If Me.atimer.Enabled = False Then
            Control.CheckForIllegalCrossThreadCalls = True
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the list from scratch using postprocessor methods. Each of these takes the counter
    ''' c and returns it advanced, so rows follow one another in call order.
    ''' </summary>
    Public Sub listshowresults()
        Dim results As New postprocessor

        Dim NewFont As Font
        Dim UnderlineFont As FontStyle
        ' Keeps the list's current style and adds bold and underline to make the heading font. The
        ' same font is passed to listClresults for its own headings.
        UnderlineFont = Listresults.Font.Style Or FontStyle.Bold Or FontStyle.Underline
        NewFont = New Font(Listresults.Font, UnderlineFont)
        ' c is reset to 1 before Clear. After each Add it is incremented, so Items(c - 1) always
        ' addresses the row just added.
        c = 1
        Listresults.Items.Clear()
        Listresults.Items.Add("Results", c)
        Listresults.Items(c - 1).Font = NewFont
        c = c + 1

        c = results.listtemps(Listresults, c, maxdiff, maximum, cement, Wc, True, Gradient)
        ' passasrspec must run before specname is read and before listasr. This stores the pass
        ' result in passedasr, which listasr in the older path also reads.
        passedasr = results.passasrspec(cement, flyf, flyc, slag, silica, ultrafine)
        specused = results.specname
        c = results.listasr(Listresults, c, cement, flyf, flyc, slag, silica, ultrafine)
        c = results.listClresults(Listresults, c, timetocorrosioninitiation, timetocorrosiondamage, NewFont)

        ' Ends the list with a blank row and leaves c one past it for any later additions.
        Listresults.Items.Add("", c)
        c = c + 1

    End Sub

    ''' <summary>
    ''' Builds the same heading as listshowresults. It then relies on the local listtemps and
    ''' listasr, which advance the form field c directly instead of returning it. passedasr must
    ''' already hold a value here, because this path does not call passasrspec.
    ''' </summary>
    Public Sub listshowresultsold()
        Dim NewFont As Font
        Dim UnderlineFont As FontStyle
        UnderlineFont = Listresults.Font.Style Or FontStyle.Bold Or FontStyle.Underline
        NewFont = New Font(Listresults.Font, UnderlineFont)
        c = 1
        Listresults.Items.Clear()
        Listresults.Items.Add("Results", c)
        Listresults.Items(c - 1).Font = NewFont
        c = c + 1


        listtemps()
        listasr()

        Listresults.Items.Add("", c)
        c = c + 1

    End Sub

    ''' <summary>
    ''' Adds five rows describing the column's temperature results. When unittype is 0, the stored
    ''' values are shown as they are. Otherwise, lengths are divided by 0.3048 and temperatures
    ''' converted with ×1.8 (differences) or ×1.8 + 32 (absolute values). Those conversions treat
    ''' the stored figures as metres and °C.
    ''' </summary>
    Public Sub listtemps()
        Listresults.Items.Add("At Time of Max Temp. Difference", c)
        c = c + 1
        If formtoc.frmGeneral.unittype = 0 Then

            Listresults.Items.Add("Max Temp. Location at max difference: distance from diameter", c)
            ' Math.Round to 2 places applies to the first element of maxloc and minloc only.
            Listresults.Items(c - 1).SubItems.Add(Math.Round(maxloc(0), 2))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c = c + 1
            Listresults.Items.Add("Min Temp. Location at max difference: distance from diameter", c)
            Listresults.Items(c - 1).SubItems.Add(Math.Round(minloc(0), 2))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c = c + 1
            Listresults.Items.Add("Max Temp. Difference", c)
            ' Decimal.Truncate drops the fraction rather than rounding, so 20.9 is shown as 20.
            Listresults.Items(c - 1).SubItems.Add(Decimal.Truncate(maxdiff))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
            ' Flagging happens before c is incremented, so questionablevalues(1) colours the row
            ' just added. A difference above 35 °F (about 19.4 °C) is marked. For example, maxdiff
            ' = 20 gives 36 and is flagged.
            If maxdiff * 1.8 > 35 Then questionablevalues(1)

            c = c + 1
            Listresults.Items.Add("Max Temp. in Column", c)
            Listresults.Items(c - 1).SubItems.Add(Decimal.Truncate(maximum))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
            ' The limit is 158 °F (70 °C) whatever units are shown. For example, maximum = 71
            ' gives 159.8 and the row is flagged, while 65 gives 149 and is not.
            If ((maximum * 1.8) + 32) > 158 Then questionablevalues(1)

            c = c + 1
            Listresults.Items.Add("Max Temp. Location: distance from diameter", c)
            Listresults.Items(c - 1).SubItems.Add(Math.Round(maxtemplocd, 2))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c = c + 1

        Else
            Listresults.Items.Add("Max Temp. Location at max difference: distance from diameter", c)
            ' In the converted branch, metre positions become feet. For example, 0.6096 becomes 2.
            Listresults.Items(c - 1).SubItems.Add(Math.Round(maxloc(0) / 0.3048, 2))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c = c + 1
            Listresults.Items.Add("Min Temp. Location at max difference: distance from diameter", c)
            Listresults.Items(c - 1).SubItems.Add(Math.Round(minloc(0) / 0.3048, 2))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c = c + 1
            Listresults.Items.Add("Max Temp. Difference", c)
            ' A difference is scaled by 1.8 only, because the 32 offset cancels between two
            ' temperatures.
            Listresults.Items(c - 1).SubItems.Add(Decimal.Truncate(maxdiff * 1.8))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
            If maxdiff * 1.8 > 35 Then questionablevalues(1)

            c = c + 1
            Listresults.Items.Add("Max Temp. in Cap", c)
            ' An absolute temperature needs the full conversion, ×1.8 + 32. Truncation is applied
            ' after converting, so 65.5 °C gives 149.9, which is shown as 149.
            Listresults.Items(c - 1).SubItems.Add(Decimal.Truncate(maximum * 1.8 + 32))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
            If maximum * 1.8 + 32 > 158 Then questionablevalues(1)
            c = c + 1
            Listresults.Items.Add("Max Temp. Location: distance from diameter", c)
            Listresults.Items(c - 1).SubItems.Add(Math.Round(maxtemplocd / 0.3048, 2))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c = c + 1
        End If

    End Sub
    ''' <summary>
    ''' Adds one row stating the ASR result from passedasr, followed by the fixed label "TxDOT" in
    ''' the next column.
    ''' </summary>
    Public Sub listasr()
        Dim passed As New postprocessor
        If Not passedasr Then
            Listresults.Items.Add("This mix is ASR susceptable as defined by:", c)
            Listresults.Items(c - 1).SubItems.Add("TxDOT")
            ' A failing mix has its row coloured before c moves on, so the mark lands on this row.
            questionablevalues(1)
        Else
            Listresults.Items.Add("This mix is not ASR susceptable as defined by:", c)
            Listresults.Items(c - 1).SubItems.Add("TxDOT")
        End If
        c = c + 1
    End Sub

    ''' <summary>
    ''' Colours the row numrows back from c red with white text. With numrows = 1 this is the row
    ''' just added, because c runs one ahead of its zero-based index. If c − numrows falls outside
    ''' the list, the ListView indexer throws ArgumentOutOfRangeException.
    ''' </summary>
    Public Sub questionablevalues(ByVal numrows As Integer)
        Listresults.Items(c - numrows).BackColor = Color.Red
        Listresults.Items(c - numrows).ForeColor = Color.White
    End Sub

End Class
