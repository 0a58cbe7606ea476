' Renders animation frames and a results table on a results form. showanimations paints a column
' of horizontal bands, one per depth node of Conc1D, coloured by how near each node's
' concentration is to the maximum entered on the corrosion inputs form. showsteelanimation paints
' five bars at cover depth whose look depends on elapsed years against the corrosion initiation
' time. Both take the frame index from the shared timertime and animationsteps and draw straight
' onto tabanimation, so each call paints over what lies beneath. The list routines append rows to
' Listresults through the shared counter c: listshowresults resets it and must run first, then
' listClresults and the shape-specific routine it picks each add rows and advance c.
Partial Public Class form1Dresults
    Inherits System.Windows.Forms.Form

#Region "declarations"
#End Region

#Region "show animations"
    ''' <summary>
    ''' Paints one concentration frame as a column from x 100 to 300, starting at y 100. Each node's
    ''' band is its deltax1D value times 1000 pixels tall, so a spacing of 0.01 gives a band 10
    ''' pixels tall.
    ''' </summary>
    Public Sub showanimations(ByVal currenttime As Integer, ByVal coverdepth As Integer, ByVal timetocorrosioninitiation As Double)

        ' The frame is drawn on a Graphics from CreateGraphics rather than in a Paint handler, so
        ' anything that repaints the tab erases it until the next call.
        Dim G As Graphics = tabanimation.CreateGraphics()
        Dim i As Integer
        Dim topx, topy As Integer
        Dim conc As Double
        Dim highestConc As Double

        ' Twenty-six brushes form a ramp from green (0,250,0) to grey (150,150,150), each step
        ' adding 6 to red and blue and taking 4 from green. rec6 is for values at or above the
        ' maximum and recminus19 is for the lowest band.
        Dim rec6 As New SolidBrush(Color.FromArgb(0, 250, 0))
        Dim rec5 As New SolidBrush(Color.FromArgb(6, 246, 6))
        Dim rec4 As New SolidBrush(Color.FromArgb(12, 242, 12))
        Dim rec3 As New SolidBrush(Color.FromArgb(18, 238, 18))
        Dim rec2 As New SolidBrush(Color.FromArgb(24, 234, 24))
        Dim rec1 As New SolidBrush(Color.FromArgb(30, 230, 30))
        Dim rec0 As New SolidBrush(Color.FromArgb(36, 226, 36))
        Dim recminus1 As New SolidBrush(Color.FromArgb(42, 222, 42))
        Dim recminus2 As New SolidBrush(Color.FromArgb(48, 218, 48))
        Dim recminus3 As New SolidBrush(Color.FromArgb(54, 214, 54))
        Dim recminus4 As New SolidBrush(Color.FromArgb(60, 210, 60))
        Dim recminus5 As New SolidBrush(Color.FromArgb(66, 206, 66))
        Dim recminus6 As New SolidBrush(Color.FromArgb(72, 202, 72))
        Dim recminus7 As New SolidBrush(Color.FromArgb(78, 198, 78))
        Dim recminus8 As New SolidBrush(Color.FromArgb(84, 194, 84))
        Dim recminus9 As New SolidBrush(Color.FromArgb(90, 190, 90))
        Dim recminus10 As New SolidBrush(Color.FromArgb(96, 186, 96))
        Dim recminus11 As New SolidBrush(Color.FromArgb(102, 182, 102))
        Dim recminus12 As New SolidBrush(Color.FromArgb(108, 178, 108))
        Dim recminus13 As New SolidBrush(Color.FromArgb(114, 174, 114))
        Dim recminus14 As New SolidBrush(Color.FromArgb(120, 170, 120))
        Dim recminus15 As New SolidBrush(Color.FromArgb(126, 166, 126))
        Dim recminus16 As New SolidBrush(Color.FromArgb(132, 162, 132))
        Dim recminus17 As New SolidBrush(Color.FromArgb(138, 158, 138))
        Dim recminus18 As New SolidBrush(Color.FromArgb(144, 154, 144))
        Dim recminus19 As New SolidBrush(Color.FromArgb(150, 150, 150))

        Dim height As Integer
        Dim y As Integer
        ' Assigning the Double product to an Integer rounds to whole pixels, so a spacing of
        ' 0.0004 gives a height of 0 and that band draws nothing.
        y = (deltax1D(0) * 1000)
        topy = 100
        ' The maximum is read from the corrosion inputs control on every frame, so changing that
        ' control rescales the colours of later frames.
        highestConc = Convert.ToDouble(formtoc.frmcorrosioninputs.nudmaxCs.Value)
        ' Row timertime * animationsteps of Conc1D is the stored time step for this frame. Column
        ' 0 is the surface node, drawn apart from the loop because its top is fixed at y 100.
        conc = Conc1D(timertime * animationsteps, 0)

        ' The maximum is split into 25 equal bands, and a value in [k/25, (k+1)/25) of the maximum
        ' takes the brush for band k. For example, a maximum of 0.5 and a concentration of 0.31
        ' fall in [0.30, 0.32), band 15, which gets recminus4 (60,210,60). A negative
        ' concentration matches no branch and leaves the band undrawn. With a maximum of 0, every
        ' non-negative value takes rec6.
        If conc >= highestConc Then
            G.FillRectangle(rec6, 100, topy, 200, y)
        ElseIf conc >= highestConc / 25 * 24 And conc < highestConc Then
            G.FillRectangle(rec5, 100, topy, 200, y)
        ElseIf conc >= highestConc / 25 * 23 And conc < highestConc / 25 * 24 Then
            G.FillRectangle(rec4, 100, topy, 200, y)
        ElseIf conc >= highestConc / 25 * 22 And conc < highestConc / 25 * 23 Then
            G.FillRectangle(rec3, 100, topy, 200, y)
        ElseIf conc >= highestConc / 25 * 21 And conc < highestConc / 25 * 22 Then
            G.FillRectangle(rec2, 100, topy, 200, y)
        ElseIf conc >= highestConc / 25 * 20 And conc < highestConc / 25 * 21 Then
            G.FillRectangle(rec1, 100, topy, 200, y)
        ElseIf conc >= highestConc / 25 * 19 And conc < highestConc / 25 * 20 Then
            G.FillRectangle(rec0, 100, topy, 200, y)
        ElseIf conc >= highestConc / 25 * 18 And conc < highestConc / 25 * 19 Then
            G.FillRectangle(recminus1, 100, topy, 200, y)
        ElseIf conc >= highestConc / 25 * 17 And conc < highestConc / 25 * 18 Then
            G.FillRectangle(recminus2, 100, topy, 200, y)
        ElseIf conc >= highestConc / 25 * 16 And conc < highestConc / 25 * 17 Then
            G.FillRectangle(recminus3, 100, topy, 200, y)
        ElseIf conc >= highestConc / 25 * 15 And conc < highestConc / 25 * 16 Then
            G.FillRectangle(recminus4, 100, topy, 200, y)
        ElseIf conc >= highestConc / 25 * 14 And conc < highestConc / 25 * 15 Then
            G.FillRectangle(recminus5, 100, topy, 200, y)
        ElseIf conc >= highestConc / 25 * 13 And conc < highestConc / 25 * 14 Then
            G.FillRectangle(recminus6, 100, topy, 200, y)
        ElseIf conc >= highestConc / 25 * 12 And conc < highestConc / 25 * 13 Then
            G.FillRectangle(recminus7, 100, topy, 200, y)
        ElseIf conc >= highestConc / 25 * 11 And conc < highestConc / 25 * 12 Then
            G.FillRectangle(recminus8, 100, topy, 200, y)
        ElseIf conc >= highestConc / 25 * 10 And conc < highestConc / 25 * 11 Then
            G.FillRectangle(recminus9, 100, topy, 200, y)
        ElseIf conc >= highestConc / 25 * 9 And conc < highestConc / 25 * 10 Then
            G.FillRectangle(recminus10, 100, topy, 200, y)
        ElseIf conc >= highestConc / 25 * 8 And conc < highestConc / 25 * 9 Then
            G.FillRectangle(recminus11, 100, topy, 200, y)
        ElseIf conc >= highestConc / 25 * 7 And conc < highestConc / 25 * 8 Then
            G.FillRectangle(recminus12, 100, topy, 200, y)
        ElseIf conc >= highestConc / 25 * 6 And conc < highestConc / 25 * 7 Then
            G.FillRectangle(recminus13, 100, topy, 200, y)
        ElseIf conc >= highestConc / 25 * 5 And conc < highestConc / 25 * 6 Then
            G.FillRectangle(recminus14, 100, topy, 200, y)
        ElseIf conc >= highestConc / 25 * 4 And conc < highestConc / 25 * 5 Then
            G.FillRectangle(recminus15, 100, topy, 200, y)
        ElseIf conc >= highestConc / 25 * 3 And conc < highestConc / 25 * 4 Then
            G.FillRectangle(recminus16, 100, topy, 200, y)
        ElseIf conc >= highestConc / 25 * 2 And conc < highestConc / 25 * 3 Then
            G.FillRectangle(recminus17, 100, topy, 200, y)
        ElseIf conc >= highestConc / 25 * 1 And conc < highestConc / 25 * 2 Then
            G.FillRectangle(recminus18, 100, topy, 200, y)
        ElseIf conc >= 0 And conc < highestConc / 25 * 1 Then
            G.FillRectangle(recminus19, 100, topy, 200, y)
        End If

        ' Nodes are painted in index order, so where two rectangles overlap, the later node's
        ' colour covers the earlier one.
        For i = 1 To numnodes1D - 1
            ' A band's top is the node depth minus its dx1D, scaled by 1000 and shifted down to
            ' the column start. For example, depth 0.05 and dx 0.01 give 0.04 * 1000 + 100 = 140.
            topy = (depthnode(i) - dx1D(i)) * 1000 + 100
            y = (deltax1D(i) * 1000)
            conc = Conc1D(timertime * animationsteps, i)
            ' A top above the column start is clamped to 100, so no band is drawn above the
            ' surface band.
            If topy < 100 Then
                topy = 100
            End If
            If conc >= highestConc Then
                G.FillRectangle(rec6, 100, topy, 200, y)
            ElseIf conc >= highestConc / 25 * 24 And conc < highestConc Then
                G.FillRectangle(rec5, 100, topy, 200, y)
            ElseIf conc >= highestConc / 25 * 23 And conc < highestConc / 25 * 24 Then
                G.FillRectangle(rec4, 100, topy, 200, y)
            ElseIf conc >= highestConc / 25 * 22 And conc < highestConc / 25 * 23 Then
                G.FillRectangle(rec3, 100, topy, 200, y)
            ElseIf conc >= highestConc / 25 * 21 And conc < highestConc / 25 * 22 Then
                G.FillRectangle(rec2, 100, topy, 200, y)
            ElseIf conc >= highestConc / 25 * 20 And conc < highestConc / 25 * 21 Then
                G.FillRectangle(rec1, 100, topy, 200, y)
            ElseIf conc >= highestConc / 25 * 19 And conc < highestConc / 25 * 20 Then
                G.FillRectangle(rec0, 100, topy, 200, y)
            ElseIf conc >= highestConc / 25 * 18 And conc < highestConc / 25 * 19 Then
                G.FillRectangle(recminus1, 100, topy, 200, y)
            ElseIf conc >= highestConc / 25 * 17 And conc < highestConc / 25 * 18 Then
                G.FillRectangle(recminus2, 100, topy, 200, y)
            ElseIf conc >= highestConc / 25 * 16 And conc < highestConc / 25 * 17 Then
                G.FillRectangle(recminus3, 100, topy, 200, y)
            ElseIf conc >= highestConc / 25 * 15 And conc < highestConc / 25 * 16 Then
                G.FillRectangle(recminus4, 100, topy, 200, y)
            ElseIf conc >= highestConc / 25 * 14 And conc < highestConc / 25 * 15 Then
                G.FillRectangle(recminus5, 100, topy, 200, y)
            ElseIf conc >= highestConc / 25 * 13 And conc < highestConc / 25 * 14 Then
                G.FillRectangle(recminus6, 100, topy, 200, y)
            ElseIf conc >= highestConc / 25 * 12 And conc < highestConc / 25 * 13 Then
                G.FillRectangle(recminus7, 100, topy, 200, y)
            ElseIf conc >= highestConc / 25 * 11 And conc < highestConc / 25 * 12 Then
                G.FillRectangle(recminus8, 100, topy, 200, y)
            ElseIf conc >= highestConc / 25 * 10 And conc < highestConc / 25 * 11 Then
                G.FillRectangle(recminus9, 100, topy, 200, y)
            ElseIf conc >= highestConc / 25 * 9 And conc < highestConc / 25 * 10 Then
                G.FillRectangle(recminus10, 100, topy, 200, y)
            ElseIf conc >= highestConc / 25 * 8 And conc < highestConc / 25 * 9 Then
                G.FillRectangle(recminus11, 100, topy, 200, y)
            ElseIf conc >= highestConc / 25 * 7 And conc < highestConc / 25 * 8 Then
                G.FillRectangle(recminus12, 100, topy, 200, y)
            ElseIf conc >= highestConc / 25 * 6 And conc < highestConc / 25 * 7 Then
                G.FillRectangle(recminus13, 100, topy, 200, y)
            ElseIf conc >= highestConc / 25 * 5 And conc < highestConc / 25 * 6 Then
                G.FillRectangle(recminus14, 100, topy, 200, y)
            ElseIf conc >= highestConc / 25 * 4 And conc < highestConc / 25 * 5 Then
                G.FillRectangle(recminus15, 100, topy, 200, y)
            ElseIf conc >= highestConc / 25 * 3 And conc < highestConc / 25 * 4 Then
                G.FillRectangle(recminus16, 100, topy, 200, y)
            ElseIf conc >= highestConc / 25 * 2 And conc < highestConc / 25 * 3 Then
                G.FillRectangle(recminus17, 100, topy, 200, y)
            ElseIf conc >= highestConc / 25 * 1 And conc < highestConc / 25 * 2 Then
                G.FillRectangle(recminus18, 100, topy, 200, y)
            ElseIf conc >= 0 And conc < highestConc / 25 * 1 Then
                G.FillRectangle(recminus19, 100, topy, 200, y)
            End If
        Next
        ' The frame's Graphics and brushes are released, as one is made each frame.
        G.Dispose()
        For Each brush As SolidBrush In {rec6, rec5, rec4, rec3, rec2, rec1, rec0, recminus1, recminus2, recminus3, recminus4, recminus5, recminus6, recminus7, recminus8, recminus9, recminus10, recminus11, recminus12, recminus13, recminus14, recminus15, recminus16, recminus17, recminus18, recminus19}
            brush.Dispose()
        Next
    End Sub
    ''' <summary>
    ''' Paints the five bars for one frame. Elapsed years are (timertime + 1) * animationsteps /
    ''' numtimestepsperyear1D: timertime 9, animationsteps 10 and 20 steps per year give 100 / 20 =
    ''' 5 years. Before initiation the bars are black with a white rim, for six years after it they
    ''' turn orange-red, and after that zigzag lines are added.
    ''' </summary>
    Public Sub showsteelanimation(ByVal coverdepth As Integer, ByVal timetocorrosioninitiation As Double, ByVal bottomsteel As Integer, ByVal concretedepth As Integer)
        Dim G As Graphics = tabanimation.CreateGraphics()
        Dim i As Integer
        Dim topx, topy As Integer
        Dim topy3, topy4, topy2 As Integer
        Dim rec6 As New SolidBrush(Color.Black)
        Dim rec7 As New SolidBrush(Color.White)
        Dim rec5 As New SolidBrush(Color.OrangeRed)
        Dim thicpen As New Pen(Color.Black)

        ' Bars sit coverdepth pixels below the column top at y 100, the same top offset
        ' showanimations uses.
        topy = 100 + coverdepth
        topy2 = topy - 1
        ' The +1 measures time at the end of the current frame's interval instead of at its start.
        If (((timertime + 1) * animationsteps) / numtimestepsperyear1D) < timetocorrosioninitiation Then
            ' Each white disc is 22 pixels wide and drawn one pixel up and left, behind a 20-pixel
            ' black bar, so each bar shows a one-pixel white outline over the bands.
            G.FillEllipse(rec7, 109, topy2, 22, 22)
            G.FillEllipse(rec7, 149, topy2, 22, 22)
            G.FillEllipse(rec7, 189, topy2, 22, 22)
            G.FillEllipse(rec7, 229, topy2, 22, 22)
            G.FillEllipse(rec7, 269, topy2, 22, 22)
            G.FillEllipse(rec6, 110, topy, 20, 20)
            G.FillEllipse(rec6, 150, topy, 20, 20)
            G.FillEllipse(rec6, 190, topy, 20, 20)
            G.FillEllipse(rec6, 230, topy, 20, 20)
            G.FillEllipse(rec6, 270, topy, 20, 20)
        ElseIf (((timertime + 1) * animationsteps) / numtimestepsperyear1D) < timetocorrosioninitiation + 6 Then
            G.FillEllipse(rec5, 110, topy, 20, 20)
            G.FillEllipse(rec5, 150, topy, 20, 20)
            G.FillEllipse(rec5, 190, topy, 20, 20)
            G.FillEllipse(rec5, 230, topy, 20, 20)
            G.FillEllipse(rec5, 270, topy, 20, 20)
        Else
            ' With a non-zero bottomsteel, the lines run down from bottomsteel pixels below the
            ' bar to the concrete bottom at 100 + concretedepth. They bend at one sixth and one
            ' third of the depth left below their start.
            If bottomsteel <> 0 Then
                ' Example: cover 50, bottomsteel 100 and depth 250 give topy 150, with 100 pixels
                ' left below y 250. So topy4 = 250 + 33.3 → 283, topy3 = 250 + 16.7 → 267 and
                ' topy2 = 350; the Double results round on assignment.
                topy4 = topy + bottomsteel + ((concretedepth - (coverdepth + bottomsteel)) / 3)
                topy3 = topy + bottomsteel + ((concretedepth - (coverdepth + bottomsteel)) / 6)
                topy2 = 100 + concretedepth
            Else
                ' Without a bottom mat, the lines run up from the bar to the surface at y 100,
                ' bending at one third and two thirds of the cover. For example, cover 60 gives
                ' topy3 120 and topy4 140.
                topy3 = 100 + coverdepth / 3
                topy4 = 100 + coverdepth * 2 / 3
                topy2 = 100
            End If
            G.FillEllipse(rec5, 110, topy, 20, 20)
            G.FillEllipse(rec5, 150, topy, 20, 20)
            G.FillEllipse(rec5, 190, topy, 20, 20)
            G.FillEllipse(rec5, 230, topy, 20, 20)
            G.FillEllipse(rec5, 270, topy, 20, 20)
            ' Each bar gets three joined segments from its start through topy3 and topy4 to topy2,
            ' with x offsets around its centre that make a zigzag. The first bar passes topy3
            ' before topy4, and the other four pass topy4 first.
            G.DrawLine(thicpen, 120, topy + bottomsteel, 130, topy3)
            G.DrawLine(thicpen, 130, topy3, 115, topy4)
            G.DrawLine(thicpen, 115, topy4, 120, topy2)
            G.DrawLine(thicpen, 160, topy + bottomsteel, 150, topy4)
            G.DrawLine(thicpen, 150, topy4, 155, topy3)
            G.DrawLine(thicpen, 155, topy3, 165, topy2)
            G.DrawLine(thicpen, 200, topy + bottomsteel, 195, topy4)
            G.DrawLine(thicpen, 195, topy4, 210, topy3)
            G.DrawLine(thicpen, 210, topy3, 200, topy2)
            G.DrawLine(thicpen, 240, topy + bottomsteel, 250, topy4)
            G.DrawLine(thicpen, 250, topy4, 245, topy3)
            G.DrawLine(thicpen, 245, topy3, 255, topy2)
            G.DrawLine(thicpen, 280, topy + bottomsteel, 270, topy4)
            G.DrawLine(thicpen, 270, topy4, 283, topy3)
            G.DrawLine(thicpen, 283, topy3, 272, topy2)
        End If
        G.Dispose()
        rec5.Dispose()
        rec6.Dispose()
        rec7.Dispose()
        thicpen.Dispose()
    End Sub
    ''' <summary>
    ''' Stops the frames by disabling conctimer. Cross-thread call checking is switched on only when
    ''' conctemptimer is also disabled; otherwise that setting is left as it is.
    ''' </summary>
    Private Sub cmdstopanimation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstopanimation.Click
        conctimer.Enabled = False
        Dim passin As Integer
        If conctemptimer.Enabled = False Then
            passin = 1
            Control.CheckForIllegalCrossThreadCalls = True
        End If
    End Sub
#End Region

#Region "steel corrosion and lifecycle costing activities"
    ''' <summary>
    ''' Steps through topsteelCl at every hundredth stored time step and compares each sample with
    ''' topClthreshhold. The last index is conctimesteps / 100 - 1, rounded to an Integer, so 1000
    ''' steps give i from 0 to 9 and indices 0, 100, ..., 900.
    ''' </summary>
    Public Sub showsteelCl(ByVal numyears As Double)
        Dim i As Integer
        Dim shownstepet As Integer
        Dim shownsteps As Integer = 100
        shownstepet = conctimesteps / shownsteps - 1
        For i = 0 To shownstepet
            If topsteelCl(i * shownsteps) > topClthreshhold Then
            Else
            End If
        Next
    End Sub
    ''' <summary>
    ''' Uses the same sampling as showsteelCl, applied to bottomsteelCl and bottomClthreshhold.
    ''' </summary>
    Public Sub showbottomsteelCl(ByVal numyears As Double)
        Dim i As Integer
        Dim shownstepet As Integer
        Dim shownsteps As Integer = 100
        shownstepet = conctimesteps / shownsteps - 1
        For i = 0 To shownstepet
            If bottomsteelCl(i * shownsteps) > bottomClthreshhold Then
            Else
            End If
        Next
    End Sub
#End Region

#Region "list results"
    ''' <summary>
    ''' Rebuilds the whole results list. After each Add, c - 1 addresses the new row. That holds
    ''' only because the list is cleared first and every added row advances c by one; the post.list
    ''' routines take c and return the advanced value.
    ''' </summary>
    Public Sub listshowresults()
        Dim post As postprocessor = New postprocessor
        ' One bold, underlined font built from the list's own font marks the heading rows.
        Dim underlinebold As System.Drawing.Font = New System.Drawing.Font(Listresults.Font, Listresults.Font.Style Or System.Drawing.FontStyle.Underline Or FontStyle.Bold)
        c = 1
        Listresults.Items.Clear()
        ' The second argument of this Items.Add overload is an image index; c is passed there and
        ' is also used to find the row.
        Listresults.Items.Add("Results", c)
        Listresults.Items.Item(c - 1).Font = underlinebold
        c += 1
        c = post.listPlasticShrinkagePotential(Listresults, c, maxEvaporation, silica / Wc, underlinebold)
        c = post.listtemps(Listresults, c, maxdiff, maximum, cement, Wc, False, Gradient)
        ' The pass result and specname are both kept in shared fields, and specname is read from
        ' the same postprocessor after passasrspec has run on it.
        passedasr = post.passasrspec(cement, flyf, flyc, slag, silica, ultrafine)
        specused = post.specname
        c = post.listasr(Listresults, c, cement, flyf, flyc, slag, silica, ultrafine)
        ' The mat count comes from the deck dimensions form and decides whether the user-defined
        ' shape gets bottom-steel rows.
        listClresults(Convert.ToInt32(formtoc.frmdeckdimensions.nudnummatssteel.Value))

        ' The closing blank row takes index c - 1 like any other row, so c is advanced after it.
        Listresults.Items.Add("", c)

        c += 1
    End Sub
    ''' <summary>
    ''' Appends the steel heading, the top-mat rows and then bottom-mat rows chosen by the shape on
    ''' formtoc.frmshape. Each epoxy flag comes from an exact text match with "Epoxy Coated Steel";
    ''' any other text, including a different case, counts as uncoated.
    ''' </summary>
    Public Sub listClresults(ByVal nummatssteel As Integer)
        Dim general As generalcalcs = New generalcalcs
        Dim topepoxy As Boolean
        If formtoc.frmcorrosioninputs.cbotypetopmatsteel.Text = "Epoxy Coated Steel" Then
            topepoxy = True
        Else
            topepoxy = False
        End If
        Dim underlinebold As System.Drawing.Font = New System.Drawing.Font(Listresults.Font, Listresults.Font.Style Or System.Drawing.FontStyle.Underline Or FontStyle.Bold)
        Dim bottomepoxy As Boolean
        If formtoc.frmcorrosioninputs.cbotypebottommatsteel.Text = "Epoxy Coated Steel" Then
            bottomepoxy = True
        Else
            bottomepoxy = False
        End If
        Listresults.Items.Add("Steel Corrosion Results", c)
        Listresults.Items.Item(c - 1).Font = underlinebold
        c += 1
        'List top bar corrosion 
        Listresults.Items.Add("Time to Top steel Corrosion", c)
        ' The strict > means an initiation time equal to the lifecycle time is still shown as a
        ' number. Past the lifecycle only lower bounds are shown: with a 75-year lifecycle and a
        ' propagation period of 6, the rows read "> 75" and "> 81".
        If toptimetocorrosioninitiation > Convert.ToDouble(formtoc.frmGeneral.nudlifecycletime.Value) Then
            Listresults.Items.Item(c - 1).SubItems.Add("> " & formtoc.frmGeneral.nudlifecycletime.Value)
            Listresults.Items.Item(c - 1).SubItems.Add("Years")
            c += 1
            'list r/m damage
            Listresults.Items.Add("Time to Concrete Damage From Top Mat Steel Corrosion", c)
            ' & binds more loosely than +, so the lifecycle time and the propagation period are
            ' added before the "> " prefix is joined.
            Listresults.Items.Item(c - 1).SubItems.Add("> " & Convert.ToDouble(formtoc.frmGeneral.nudlifecycletime.Value) + general.getpropogationperiod(False, topepoxy))
            Listresults.Items.Item(c - 1).SubItems.Add("Years")
            c += 1
        Else
            Listresults.Items.Item(c - 1).SubItems.Add(toptimetocorrosioninitiation)
            Listresults.Items.Item(c - 1).SubItems.Add("Years")
            c += 1
            'list r/m damage
            Listresults.Items.Add("Time to Concrete Damage From Top Mat Steel Corrosion", c)
            ' The damage time is initiation plus the propagation period for the top mat, passing
            ' False as the first argument and the top coating flag. For example, 40 years plus 6
            ' shows 46.
            Listresults.Items.Item(c - 1).SubItems.Add(toptimetocorrosioninitiation + general.getpropogationperiod(False, topepoxy))
            Listresults.Items.Item(c - 1).SubItems.Add("Years")
            c += 1
        End If

        ' Shapes 7, 8 and 9 each have their own bottom-steel rows. Shape 10 adds them only with
        ' more than one mat, and any other choice adds none.
        Select Case formtoc.frmshape.Choice
            Case 7 'Precast panel
                listprecastpanel(bottomepoxy)
            Case 8
                listdeckwithpan(bottomepoxy)
            Case 9
                listwooddeck(bottomepoxy)
            Case 10
                If nummatssteel > 1 Then
                    listuserdefined(bottomepoxy)
                End If

        End Select
    End Sub
    ''' <summary>
    ''' Uses the same layout as the top-mat rows but reads bottomtimetocorrosioninitiation.
    ''' getpropogationperiod gets True as its first argument, where the deck routines pass False.
    ''' </summary>
    Public Sub listprecastpanel(ByVal epoxycoated As Boolean)
        Dim general As generalcalcs = New generalcalcs
        Listresults.Items.Add("Time to Prestress Strand Corrosion", c)
        If bottomtimetocorrosioninitiation > Convert.ToDouble(formtoc.frmGeneral.nudlifecycletime.Value) Then
            Listresults.Items.Item(c - 1).SubItems.Add("> " & formtoc.frmGeneral.nudlifecycletime.Value)
            Listresults.Items.Item(c - 1).SubItems.Add("Years")
            c += 1
            'list r/m damage
            Listresults.Items.Add("Time to Concrete Damage From Prestress Strand Steel Corrosion", c)
            Listresults.Items.Item(c - 1).SubItems.Add("> " & Convert.ToDouble(formtoc.frmGeneral.nudlifecycletime.Value) + general.getpropogationperiod(True, epoxycoated))
            Listresults.Items.Item(c - 1).SubItems.Add("Years")
            c += 1
        Else
            Listresults.Items.Item(c - 1).SubItems.Add(bottomtimetocorrosioninitiation)
            Listresults.Items.Item(c - 1).SubItems.Add("Years")
            c += 1
            'list r/m damage
            Listresults.Items.Add("Time to Concrete Damage From Prestress Strand Steel Corrosion", c)
            Listresults.Items.Item(c - 1).SubItems.Add(bottomtimetocorrosioninitiation + general.getpropogationperiod(True, epoxycoated))
            Listresults.Items.Item(c - 1).SubItems.Add("Years")
            c += 1
        End If
    End Sub
    ''' <summary>
    ''' Bottom-mat rows for shape 8: the initiation time from bottomtimetocorrosioninitiation, then
    ''' the damage time with the propagation period added, using False as the first argument. Each
    ''' branch adds two rows and advances c twice.
    ''' </summary>
    Public Sub listdeckwithpan(ByVal epoxycoated As Boolean)
        Dim general As generalcalcs = New generalcalcs
        'list bottom bar corrosion 
        Listresults.Items.Add("Time to Bottom Steel Corrosion", c)
        If bottomtimetocorrosioninitiation > Convert.ToDouble(formtoc.frmGeneral.nudlifecycletime.Value) Then
            Listresults.Items.Item(c - 1).SubItems.Add("> " & formtoc.frmGeneral.nudlifecycletime.Value)
            Listresults.Items.Item(c - 1).SubItems.Add("Years")
            c += 1
            'list r/m damage
            Listresults.Items.Add("Time to Concrete Damage From Bottom Mat Steel Corrosion", c)
            Listresults.Items.Item(c - 1).SubItems.Add("> " & Convert.ToDouble(formtoc.frmGeneral.nudlifecycletime.Value) + general.getpropogationperiod(False, epoxycoated))
            Listresults.Items.Item(c - 1).SubItems.Add("Years")
            c += 1
        Else
            Listresults.Items.Item(c - 1).SubItems.Add(bottomtimetocorrosioninitiation)
            Listresults.Items.Item(c - 1).SubItems.Add("Years")
            c += 1
            'list r/m damage
            Listresults.Items.Add("Time to Concrete Damage From Bottom Mat Steel Corrosion", c)
            Listresults.Items.Item(c - 1).SubItems.Add(bottomtimetocorrosioninitiation + general.getpropogationperiod(False, epoxycoated))
            Listresults.Items.Item(c - 1).SubItems.Add("Years")
            c += 1
        End If

    End Sub
    ''' <summary>
    ''' Rows for shape 9, with the same labels, values and False first argument as listdeckwithpan.
    ''' </summary>
    Public Sub listwooddeck(ByVal epoxycoated As Boolean)
        Dim general As generalcalcs = New generalcalcs
        'list bottom bar corrosion 
        Listresults.Items.Add("Time to Bottom Steel Corrosion", c)
        If bottomtimetocorrosioninitiation > Convert.ToDouble(formtoc.frmGeneral.nudlifecycletime.Value) Then
            Listresults.Items.Item(c - 1).SubItems.Add("> " & formtoc.frmGeneral.nudlifecycletime.Value)
            Listresults.Items.Item(c - 1).SubItems.Add("Years")
            c += 1
            'list r/m damage
            Listresults.Items.Add("Time to Concrete Damage From Bottom Mat Steel Corrosion", c)
            Listresults.Items.Item(c - 1).SubItems.Add("> " & Convert.ToDouble(formtoc.frmGeneral.nudlifecycletime.Value) + general.getpropogationperiod(False, epoxycoated))
            Listresults.Items.Item(c - 1).SubItems.Add("Years")
            c += 1
        Else
            Listresults.Items.Item(c - 1).SubItems.Add(bottomtimetocorrosioninitiation)
            Listresults.Items.Item(c - 1).SubItems.Add("Years")
            c += 1
            'list r/m damage
            Listresults.Items.Add("Time to Concrete Damage From Bottom Mat Steel Corrosion", c)
            Listresults.Items.Item(c - 1).SubItems.Add(bottomtimetocorrosioninitiation + general.getpropogationperiod(False, epoxycoated))
            Listresults.Items.Item(c - 1).SubItems.Add("Years")
            c += 1
        End If

    End Sub
    ''' <summary>
    ''' Rows for shape 10, reached only with more than one steel mat. The first argument to
    ''' getpropogationperiod is the local embedded flag rather than a constant.
    ''' </summary>
    Public Sub listuserdefined(ByVal epoxycoated As Boolean)
        'list bottom bar corrosion 
        Dim general As generalcalcs = New generalcalcs
        Listresults.Items.Add("Time to Bottom Steel Corrosion", c)
        Dim embedded As Boolean
        If bottomtimetocorrosioninitiation > Convert.ToDouble(formtoc.frmGeneral.nudlifecycletime.Value) Then
            Listresults.Items.Item(c - 1).SubItems.Add("> " & formtoc.frmGeneral.nudlifecycletime.Value)
            Listresults.Items.Item(c - 1).SubItems.Add("Years")
            c += 1
            'list r/m damage
            Listresults.Items.Add("Time to Concrete Damage From Bottom Mat Steel Corrosion", c)
            Listresults.Items.Item(c - 1).SubItems.Add("> " & Convert.ToDouble(formtoc.frmGeneral.nudlifecycletime.Value) + general.getpropogationperiod(embedded, epoxycoated))
            Listresults.Items.Item(c - 1).SubItems.Add("Years")
            c += 1
        Else
            Listresults.Items.Item(c - 1).SubItems.Add(bottomtimetocorrosioninitiation)
            Listresults.Items.Item(c - 1).SubItems.Add("Years")
            c += 1
            'list r/m damage
            Listresults.Items.Add("Time to Concrete Damage From Bottom Mat Steel Corrosion", c)
            Listresults.Items.Item(c - 1).SubItems.Add(bottomtimetocorrosioninitiation + general.getpropogationperiod(embedded, epoxycoated))
            Listresults.Items.Item(c - 1).SubItems.Add("Years")
            c += 1
        End If
    End Sub
#End Region

End Class
