''' <summary>
''' The bridge deck results: the charts filled when the calculation completes, the temperature and
''' chloride animations with their timers, the exports and the comparison button.
''' </summary>
Partial Public Class form1Dresults
    Inherits System.Windows.Forms.Form

#Region "charts and summary"
    ''' <summary>
    ''' When the run was cancelled, the method leaves the charts and buttons untouched, so the
    ''' export, animation and comparison buttons stay disabled.
    ''' </summary>
    Private Sub backgroundCalculator_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles backgroundCalculator.RunWorkerCompleted
        If e.Cancelled Then Exit Sub
        ' showdata goes first: it sets maximum, maxdiff, maxtemp and Gradient for the rest.
        showdata()
        ' Maturity is charted unscaled, with factor 1 and offset 0. Only the axis title follows
        ' the radio choice between equivalent age and the time-temperature factor.
        plotmaxmin(Chtmature, maturity, 1, 0, "Maturity", "Concrete Maturity", If(formtoc.frmmechanicalproperties.radequivalentage.Checked, "Equivalent Age (hrs)", "Time-Temp. Factor (" & formtoc.frmGeneral.unitdegree & "-hrs)"))
        ' The strength chart and the cracking chart are shown or hidden together by
        ' strengthknown(). When it is false, their contents are not rebuilt either.
        Chtfc.Visible = strengthknown()
        Chart1.Visible = strengthknown()
        If strengthknown() Then
            ' When unittype is 1, strength is multiplied by 145.038. For example, 30 MPa plots as
            ' about 4351 psi. Otherwise it is plotted as stored in MPa.
            plotmaxmin(Chtfc, compressstrength, If(formtoc.frmGeneral.unittype = 1, 145.038, 1), 0, "Strength", "Concrete Compressive Strength", If(formtoc.frmGeneral.unittype = 1, "psi", "MPa"))
            showcrackingrisk()
        End If
        ' Each steel mat gets its own chart, with its own stored chloride history and its own
        ' threshold.
        showsteelCldata(Chtsteel, topsteelCl, topClthreshhold, "Top Mat Steel")
        showsteelCldata(chtbottomsteel, bottomsteelCl, bottomClthreshhold, "Bottom Steel")
        listshowresults()
        ' The progress indicators are hidden and the result buttons enabled only after every chart
        ' has been filled. The animations, exports and comparison therefore read arrays that
        ' showdata and the run have already set.
        lblcalculating.Visible = False
        prgcalculating.Visible = False
        cmdanimatetemp.Enabled = True
        cmdexporttemperature.Enabled = True
        cmdanimateCl.Enabled = True
        cmdexport.Enabled = True
        cmdcomparison.Enabled = True
        formtoc.frmGeneral.showprintbutton = True
    End Sub

    ''' <summary>Number of stored samples, one per 300 s.</summary>
    Private Function numsamples() As Integer
        ' totaltime is in days, since the chart axes run to totaltime * 24 hours. With 300 s per
        ' sample, 7 days give 7*24*3600/300 = 2016 samples. CInt rounds a fractional count to the
        ' nearest whole number.
        Return CInt(totaltime * 24 * 3600 / 300)
    End Function

    ''' <summary>
    ''' Highest, lowest and spread of values over the cast-in-place nodes per sample, times
    ''' factor plus offset, against hours from placement.
    ''' </summary>
    Private Sub plotmaxmin(ByVal chart As DataVisualization.Charting.Chart, ByVal values(,) As Double, ByVal factor As Double, ByVal offset As Double, ByVal quantity As String, ByVal charttitle As String, ByVal ytitle As String)
        Dim ii, j As Integer
        Dim maxtp, mintp As Double
        ' Clearing series and titles first lets the same chart be refilled after every completed
        ' run without stacking old curves.
        chart.Series.Clear()
        chart.Titles.Clear()
        ' The series order is fixed: index 0 is the maximum, 1 the minimum and 2 the spread. The
        ' loop below relies on it, and so does showdata, which adds the ambient series at index 3.
        For Each seriesname As String In {"Max " & quantity & " in member", "Min " & quantity & " in member", "Max " & quantity & " Difference"}
            chart.Series.Add(seriesname).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        Next
        ' Sample 0 is skipped. x is j / 12 hours because 12 samples of 300 s make an hour, so j =
        ' 18 plots at 1.5 h.
        For j = 1 To numsamples()
            ' Starting from the extreme Double values lets the first node set both bounds. If
            ' castbottom is below 2, the inner loop is empty and these extremes are what gets
            ' plotted.
            maxtp = Double.MinValue
            mintp = Double.MaxValue
            For ii = 2 To castbottom
                maxtp = Math.Max(maxtp, values(ii, j))
                mintp = Math.Min(mintp, values(ii, j))
            Next
            chart.Series(0).Points.AddXY(j / 12, maxtp * factor + offset)
            chart.Series(1).Points.AddXY(j / 12, mintp * factor + offset)
            ' The spread uses the factor only, because the offset cancels in max minus min. With
            ' factor 1.8 and offset 32, a spread of 10 plots as 18, not 50.
            chart.Series(2).Points.AddXY(j / 12, (maxtp - mintp) * factor)
        Next
        chart.Titles.Add(charttitle)
        With chart.ChartAreas(0)
            .AxisX.Title = "Time from Concrete Placement (Hrs)"
            .AxisX.Minimum = 0
            ' The axis covers the whole run in hours, with a major tick each day.
            .AxisX.Maximum = totaltime * 24
            .AxisX.MajorTickMark.Interval = 24
            .AxisY.Title = ytitle
        End With
    End Sub

    ''' <summary>The temperature tab, with the air temperature, and the temperature summary values.</summary>
    Private Sub showdata()
        Dim ii, j As Integer
        ' The sentinels -1000 and 1000 are replaced by the first sample. maximum and minimum later
        ' set the ends of the animation colour scale through scaleends.
        maximum = -1000
        minimum = 1000
        maxdiff = 0
        ' ReDim discards the previous maxtemp. Index 0 stays 0, since the loop starts at 1.
        ReDim maxtemp(numsamples())
        For j = 1 To numsamples()
            maxtemp(j) = -1000
            ' Gradient(j) first holds the running minimum over the nodes. That minimum is folded
            ' into minimum, and then Gradient(j) is overwritten with the spread for the cracking
            ' chart and the export.
            Gradient(j) = 1000
            For ii = 2 To castbottom
                maxtemp(j) = Math.Max(maxtemp(j), T(ii, j))
                Gradient(j) = Math.Min(Gradient(j), T(ii, j))
            Next
            minimum = Math.Min(minimum, Gradient(j))
            Gradient(j) = maxtemp(j) - Gradient(j)
            maximum = Math.Max(maximum, maxtemp(j))
            maxdiff = Math.Max(maxdiff, Gradient(j))
        Next
        ' plotmaxmin clears every series, so the ambient series has to be added after it, where it
        ' lands at index 3.
        plotmaxmin(Chtmaxmin, T, unit1, unit2, "Temp", "Concrete Temperatures", formtoc.frmGeneral.unitdegree)
        Chtmaxmin.Series.Add("Ambient Temp").ChartType = DataVisualization.Charting.SeriesChartType.Spline
        ' Unlike the concrete curves, the ambient curve starts at sample 0.
        For j = 0 To numsamples()
            Chtmaxmin.Series(3).Points.AddXY(j / 12, Tinf(j) * unit1 + unit2)
        Next
    End Sub

    ''' <summary>
    ''' Cracking risk class of each quarter hour (columns coloured by class) with the largest
    ''' temperature difference in the deck, as in the column and cap results.
    ''' </summary>
    Private Sub showcrackingrisk()
        Dim j, index As Integer
        Dim post As New postprocessor
        Chart1.Series.Clear()
        Chart1.Series.Add("Max Cracking Probability In member").ChartType = DataVisualization.Charting.SeriesChartType.Column
        Chart1.Series.Add("Max Temperature Difference").ChartType = DataVisualization.Charting.SeriesChartType.Spline
        Chart1.Series(0).YAxisType = DataVisualization.Charting.AxisType.Secondary
        Chart1.Series(1).Color = Color.Blue
        ' Only every third sample is used, one per quarter hour. For example, j = 4 reads
        ' crackingrisk(12) and Gradient(12) and plots at x = 1 h. The integer division drops a
        ' trailing part of a quarter hour.
        For j = 1 To numsamples() \ 3
            index = post.getcrackingindex(crackingrisk(j * 3))
            ' AddXY returns the index of the new point, and that index is used to colour just this
            ' column by its risk class.
            Chart1.Series(0).Points(Chart1.Series(0).Points.AddXY(j / 4, index)).Color = post.getcrackingcolor(index)
            ' Gradient is a temperature difference, so only the scale unit1 is applied, not the
            ' offset.
            Chart1.Series(1).Points.AddXY(j / 4, Gradient(j * 3) * unit1)
        Next
        With Chart1.ChartAreas(0)
            .AxisX.Title = "Time from Concrete Placement (Hrs)"
            .AxisX.Minimum = 0
            .AxisX.Maximum = totaltime * 24
            .AxisX.MajorTickMark.Interval = 24
            .AxisY.Title = "Maximum Temperature Difference " & formtoc.frmGeneral.unitdegree
            .AxisY2.Title = "Cracking Potential"
            .AxisY2.Minimum = 0
            ' The secondary axis is fixed at 0 to 5 to hold the class indices that
            ' getcrackingindex returns.
            .AxisY2.Maximum = 5
        End With
    End Sub

    ''' <summary>Chloride at a steel mat over the life cycle against its corrosion threshold.</summary>
    Private Sub showsteelCldata(ByVal chart As DataVisualization.Charting.Chart, ByVal steel() As Double, ByVal threshold As Double, ByVal mat As String)
        Dim i As Integer
        chart.Series.Clear()
        chart.Titles.Clear()
        chart.Series.Add("Chloride at " & mat).ChartType = DataVisualization.Charting.SeriesChartType.Line
        chart.Series.Add("Corrosion Threshold").ChartType = DataVisualization.Charting.SeriesChartType.Line
        ' x is in years. With numtimestepsperyear1D = 10, step 25 plots at 2.5 years. The
        ' threshold shows as a flat line because the same value is repeated at every step.
        For i = 0 To conctimesteps
            chart.Series(0).Points.AddXY(i / numtimestepsperyear1D, steel(i))
            chart.Series(1).Points.AddXY(i / numtimestepsperyear1D, threshold)
        Next
        chart.Titles.Add("Chloride Concentration at " & mat)
        chart.ChartAreas(0).AxisX.Title = "Time (Years)"
        chart.ChartAreas(0).AxisX.Minimum = 0
        chart.ChartAreas(0).AxisY.Title = formtoc.frmcorrosioninputs.lblmaxCsunits.Text
    End Sub
#End Region

#Region "animations"
    Private Sub cmdanimateCl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdanimateCl.Click
        ' The Enabled check keeps a second click from restarting a running animation at year 0.
        If Not conctimer.Enabled Then
            timertime = 0
            conctimer.Interval = 200
            conctimer.Enabled = True
        End If
    End Sub

    ''' <summary>One chloride frame a year with the state of the top steel; the last frame stops it.</summary>
    Private Sub ontimerconc(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        Try
            ' The System.Timers timer raises this handler on a pool thread, so the drawing is
            ' marshalled to the UI thread with Invoke. The two swallowed exceptions are the ones
            ' Invoke throws once the form is disposed or its handle is gone, so a late tick simply
            ' does nothing.
            Invoke(New MethodInvoker(AddressOf showClframe))
        Catch ex As ObjectDisposedException
        Catch ex As InvalidOperationException
        End Try
    End Sub

    Private Sub showClframe()
        Dim bottomsteel As Integer
        ' Checking Enabled as well means a tick that was queued before the timer stopped draws
        ' nothing. For example, with animationsteps 10 and conctimesteps 1000, year 100 is the
        ' last frame drawn and year 101 stops the timer.
        If timertime * animationsteps > conctimesteps Or Not conctimer.Enabled Then
            conctimer.Enabled = False
            Exit Sub
        End If
        ' With a single mat, bottomsteel stays 0. Otherwise it is the gap between the two covers,
        ' rounded by CInt.
        If formtoc.frmdeckdimensions.nudnummatssteel.Value > 1 Then bottomsteel = CInt(bottomsteelcover - topsteelcover)
        Label1.Text = timertime & " Years"
        showanimations(timertime, CInt(topsteelcover), toptimetocorrosioninitiation)
        showsteelanimation(CInt(topsteelcover), toptimetocorrosioninitiation, bottomsteel, CInt(y * 1000))
        ' The counter advances after drawing, so the first frame shows year 0.
        timertime += 1
    End Sub

    Private Sub cmdanimatetemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdanimatetemp.Click
        ' Only the temperature timer is checked, so a click during the delay resets the countdown
        ' to 1 instead of starting a second animation.
        If Not conctemptimer.Enabled Then
            timerdelay = 1
            delaytimer.Interval = 100
            delaytimer.Enabled = True
        End If
    End Sub

    Private Sub cmdstopanimatetemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstopanimatetemp.Click
        ' Both timers are stopped, so a click during the delay also cancels the animation before
        ' it begins.
        conctemptimer.Enabled = False
        delaytimer.Enabled = False
    End Sub

    ''' <summary>The temperature animation starts on the fourth tick, about 400 ms after the click.</summary>
    Private Sub ondelaytimer(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        timerdelay = timerdelay + 1
        ' The delay timer is switched off before the Invoke, so the start runs once even if
        ' further ticks are already queued.
        If timerdelay >= 5 Then
            delaytimer.Enabled = False
            Try
                Invoke(New MethodInvoker(AddressOf showanimationtemperature))
            Catch ex As ObjectDisposedException
            Catch ex As InvalidOperationException
            End Try
        End If
    End Sub

    Private Sub showanimationtemperature()
        temptimertime = 0
        ' There is one frame per quarter hour, covering three samples each, so 2016 samples give
        ' 672 frames.
        tempanimationsteps = numsamples() \ 3
        lbltemptimeunits.Text = "Hrs"
        ' The legend is drawn once, at the start. The frames repaint only the deck and the sky.
        showtempscale()
        conctemptimer.Interval = 100
        conctemptimer.Enabled = True
    End Sub

    Private Sub onconctemptimer(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        Try
            Invoke(New MethodInvoker(AddressOf showtempframe))
        Catch ex As ObjectDisposedException
        Catch ex As InvalidOperationException
        End Try
    End Sub

    ''' <summary>Each tick draws the next quarter hour; it stops after the last sample.</summary>
    Private Sub showtempframe()
        ' The Enabled check lets a queued tick that arrives after the stop button exit without
        ' drawing.
        If temptimertime >= tempanimationsteps Or Not conctemptimer.Enabled Then
            conctemptimer.Enabled = False
            Exit Sub
        End If
        ' The counter is incremented before drawing, so the first frame shows sample 3 (15 min)
        ' and the last shows sample tempanimationsteps * 3.
        temptimertime = temptimertime + 1
        ' The label shows whole hours, so frames 4 to 7 all read 1.
        lbltemptime.Text = CStr(Math.Truncate(temptimertime / 4))
        showtempanimations()
        showskyanimations()
    End Sub

    ''' <summary>
    ''' The 41 colours of the temperature bands, from blue (band 0, coldest) through cyan, green and
    ''' yellow to red (band 40).
    ''' </summary>
    Private Function tempbrush(ByVal band As Integer) As SolidBrush
        ' Temperatures outside the scale produce bands below 0 or above 40, which are clamped to
        ' the end colours.
        band = Math.Max(0, Math.Min(40, band))
        ' Each step of one band moves a single channel by 25, between 0 and 250. For example, band
        ' 15 gives RGB(0, 250, 125), halfway from cyan to green.
        If band <= 10 Then Return New SolidBrush(Color.FromArgb(0, 25 * band, 250))
        If band <= 20 Then Return New SolidBrush(Color.FromArgb(0, 250, 250 - 25 * (band - 10)))
        If band <= 30 Then Return New SolidBrush(Color.FromArgb(25 * (band - 20), 250, 0))
        Return New SolidBrush(Color.FromArgb(250, 250 - 25 * (band - 30), 0))
    End Function

    ''' <summary>Lower and upper ends of the colour scale, whole tens of the display unit.</summary>
    Private Function scaleends() As Double()
        ' Both ends are truncated toward zero to whole tens, and the upper one is then raised by
        ' 10. For example, a range of 12.3 to 57.8 gives a scale of 10 to 60.
        Return {Math.Truncate((minimum * unit1 + unit2) / 10) * 10, Math.Truncate((maximum * unit1 + unit2) / 10) * 10 + 10}
    End Function

    ''' <summary>The legend: 41 five-pixel swatches from y = 150 down, hottest at the top.</summary>
    Private Sub showtempscale()
        Dim i As Integer
        Dim ends() As Double = scaleends()
        ' Drawing goes straight onto the tab surface, so it lasts only until the tab is next
        ' repainted.
        Dim g As Graphics = tabtempanimation.CreateGraphics()
        g.Clear(tabtempanimation.BackColor)
        g.DrawString("Temp. (" & formtoc.frmGeneral.unitdegree & ")", Font, Brushes.Black, 350, 130)
        For i = 0 To 40
            ' Swatch i uses band 40 - i, so the top swatch at y = 150 is band 40, the hottest red.
            g.FillRectangle(tempbrush(40 - i), 350, 150 + 5 * i, 20, 5)
            ' A label is written every fifth swatch, and the value steps down by a 40th of the
            ' range per swatch. On a 10 to 60 scale, the labels read 60, 53.8, 47.5 and so on.
            If i Mod 5 = 0 Then g.DrawString(" " & Math.Round(ends(1) - (ends(1) - ends(0)) / 40 * i, 1), Font, Brushes.Black, 380, 150 + 5 * i)
        Next
    End Sub

    ''' <summary>
    ''' The deck through its depth at 500 px per metre from y = 150, each node a band coloured by
    ''' its temperature at the current quarter hour; the wood form shows until it is stripped.
    ''' </summary>
    Private Sub showtempanimations()
        Dim j, sample, bottom As Integer
        Dim ends() As Double = scaleends()
        Dim g As Graphics = tabtempanimation.CreateGraphics()
        ' The frame number becomes a sample number: frame 8 reads sample 24, which is 2 h after
        ' placement.
        sample = temptimertime * 3
        bottom = deckbottomnode
        ' While the form is still on, meaning the sample time in hours is below timetoformoff,
        ' nodes down to M are drawn so the form layer shows. Once the form is stripped, only nodes
        ' down to deckbottomnode are drawn.
        If hasform And sample * 300 / 3600 < timetoformoff Then bottom = CInt(M)
        ' The whole column down to node M is cleared first, so form bands from earlier frames
        ' disappear once the form is off.
        g.FillRectangle(New SolidBrush(tabtempanimation.BackColor), 100, 150, 200, CInt(ylocation(CInt(M)) * 500) + 2)
        For j = 2 To bottom
            ' The band is the value's fraction of the scale times 40, truncated, so 35 on a 10 to
            ' 60 scale gives band 20, drawn green. Each node is drawn from ylocation - dy, kept at
            ' or below the top at y = 150, and is deltay metres tall at 500 px per metre, plus one
            ' pixel.
            g.FillRectangle(tempbrush(CInt(Math.Truncate(((T(j, sample) * unit1 + unit2) - ends(0)) / (ends(1) - ends(0)) * 40))), 100, CInt(Math.Max(ylocation(j) - dy(j), 0) * 500 + 150), 200, CInt(deltay(j) * 500 + 1))
        Next
    End Sub

    ''' <summary>A sun, yellower with more radiation, or a grey moon at night.</summary>
    Private Sub showskyanimations()
        Dim i As Integer
        ' The weather row is the whole hours elapsed plus starttime. It is capped at the last row,
        ' so a run longer than the weather data repeats the final hour.
        Dim hour As Integer = Math.Min(temptimertime \ 4 + starttime, newweatherdata.GetUpperBound(0))
        Dim g As Graphics = tabtempanimation.CreateGraphics()
        ' Radiation is capped at 600 and split into steps of 50, so i runs from 0 to 12.
        i = CInt(Math.Truncate(Math.Min(newweatherdata(hour, 0), 600) / 50))
        ' i = 12 gives RGB(255, 255, 0), i = 6 gives (237, 237, 110), and i = 0 gives a pale grey
        ' (220, 220, 220).
        g.FillEllipse(New SolidBrush(Color.FromArgb(220 + i * 35 \ 12, 220 + i * 35 \ 12, (12 - i) * 220 \ 12)), 75, 25, 50, 50)
        ' Only radiation of exactly zero is labelled Moon. Any positive value shows Sun, even one
        ' small enough to give i = 0.
        g.DrawString(If(newweatherdata(hour, 0) = 0, "Moon", "Sun"), Font, Brushes.Black, 82, 40)
    End Sub
#End Region

#Region "exports and comparison"
    ''' <summary>Temperatures of the deck nodes per sample, with the difference and the air.</summary>
    Private Sub cmdexporttemperature_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdexporttemperature.Click
        Dim j, ii As Integer
        ' Row 0 holds the note, row 1 the headings, and each later row one sample. Column 0 is
        ' time, columns 1 to deckbottomnode - 1 are nodes 2 to deckbottomnode, and the last two
        ' are the gradient and the ambient temperature. Row 0 is empty after column 0.
        Dim table(numsamples() + 1, deckbottomnode + 1) As Object
        table(0, 0) = "Distance is from the surface (" & If(formtoc.frmGeneral.unittype = 1, "in", "mm") & "), temperatures in " & formtoc.frmGeneral.unitdegree
        table(1, 0) = "Time (Hrs)"
        For ii = 2 To deckbottomnode
            ' Node depth is converted from metres, so 0.05 m is written as 50 mm or as 1.97 in.
            table(1, ii - 1) = Math.Round(ylocation(ii) * If(formtoc.frmGeneral.unittype = 1, 1 / 0.0254, 1000), 2)
        Next
        table(1, deckbottomnode) = "Gradient"
        table(1, deckbottomnode + 1) = "Ambient"
        For j = 1 To numsamples()
            ' Time is written in hours: sample 6 gives 0.5.
            table(j + 1, 0) = Math.Round(j * 300 / 3600, 3)
            For ii = 2 To deckbottomnode
                table(j + 1, ii - 1) = Math.Round(T(ii, j) * unit1 + unit2, 2)
            Next
            ' Gradient is the spread that showdata computed over nodes 2 to castbottom, scaled
            ' without the offset.
            table(j + 1, deckbottomnode) = Math.Round(Gradient(j) * unit1, 2)
            table(j + 1, deckbottomnode + 1) = Math.Round(Tinf(j) * unit1 + unit2, 2)
        Next
        exporttable(table)
    End Sub

    ''' <summary>Chloride at the steel over the life cycle, ten values a year.</summary>
    Private Sub cmdexport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdexport.Click
        Dim i As Integer
        ' A header row comes first, then one row per time step from 0 to conctimesteps.
        Dim table(conctimesteps + 1, 2) As Object
        table(0, 0) = "Time (Years)"
        table(0, 1) = "Cl at Top Mat Steel (" & formtoc.frmcorrosioninputs.lblmaxCsunits.Text & ")"
        table(0, 2) = "Cl at Bottom Steel (" & formtoc.frmcorrosioninputs.lblmaxCsunits.Text & ")"
        For i = 0 To conctimesteps
            ' Time is in years, rounded to 2 places. The chloride values are written unrounded.
            table(i + 1, 0) = Math.Round(i / numtimestepsperyear1D, 2)
            table(i + 1, 1) = topsteelCl(i)
            table(i + 1, 2) = bottomsteelCl(i)
        Next
        exporttable(table)
    End Sub

    Private Sub exporttable(ByVal table(,) As Object)
        Dim dialog As New SaveFileDialog()
        dialog.AddExtension = True
        dialog.DefaultExt = ".xls"
        dialog.Filter = "Excel files (*.xls)|*.xls|text files (*.txt)|*.txt"
        dialog.FilterIndex = 1
        dialog.RestoreDirectory = True
        ' FilterIndex 1, the .xls entry, selects the Excel route. Index 2 writes tab-separated
        ' text, whatever extension the name has.
        If dialog.ShowDialog() = DialogResult.OK Then writetable(dialog.FileName, dialog.FilterIndex = 1, table)
    End Sub

    ''' <summary>The table into an Excel workbook, or into a tab-separated text file.</summary>
    Private Sub writetable(ByVal filename As String, ByVal excel As Boolean, ByVal table(,) As Object)
        Dim r, col, filenum As Integer
        Dim line As String
        If excel Then
            Dim xl, xlwb As Object
            ' This is late-bound COM automation, so Excel must be installed. Nothing in this
            ' method handles a failure to create it or to save.
            xl = CreateObject("Excel.application")
            xlwb = xl.workbooks.add
            ' Assigning the 2-D array to a range sized to the table's row and column counts writes
            ' the whole table in one call. Table row 0 lands in sheet row 1.
            xlwb.worksheets(1).range("A1").resize(table.GetLength(0), table.GetLength(1)).value = table
            xlwb.saveas(filename)
            ' Quitting after the save closes the Excel instance this method started.
            xl.quit()
        Else
            ' FreeFile supplies an unused file number for the legacy FileOpen and PrintLine calls.
            ' PrintLine adds the line ending to each row.
            filenum = FreeFile()
            FileOpen(filenum, filename, OpenMode.Output)
            For r = 0 To table.GetUpperBound(0)
                line = ""
                For col = 0 To table.GetUpperBound(1)
                    ' Empty cells (Nothing) become empty text, so every row keeps the same number
                    ' of tabs.
                    line &= If(col > 0, vbTab, "") & Convert.ToString(table(r, col))
                Next
                PrintLine(filenum, line)
            Next
            FileClose(filenum)
        End If
    End Sub

    Private Sub cmdcomparison_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcomparison.Click
        Dim comparisoncharttitle As String
        Dim plotter As New postprocessor
        comparisoncharttitle = plotter.getcomparisoncharttitle(formtoc.frmshape.Choice)
        ' maxtemp is filled by showdata, and this button is enabled only once a run has completed.
        plotter.showcomparisonchart(comparisoncharttitle, maxtemp)
    End Sub
#End Region

End Class
