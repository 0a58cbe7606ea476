' Turns the finite-difference results for the T-shaped member into charts, a results list and a
' spreadsheet. showcompstrength and exportrectcolexcel walk the same node grid: rows i from 2 to M
' - 1 and columns j from 1 to N - 1. Both skip every node with i <= bottomcorner and j >=
' topcorner, so they see the same set of nodes. The list routines share the form-level row counter
' c: each new row is reached as Items(c - 1) before c is advanced, and questionablevalues relies
' on that to mark the row just added. The animation starters only reset a step counter and enable
' a 100 ms timer.
Partial Public Class formTshapedfinite
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Charts the highest, lowest and area-weighted average compressive strength over the member's
    ''' nodes for each 15-minute step. It leaves in maxcompstrength the rounded-up peak that is used
    ''' as the Y-axis top.
    ''' </summary>
    Sub showcompstrength()

        Dim maxdif As Double = 0.0#
        Dim mindif As Double = 10000.0#
        Dim avestrength As Double = 0.0#, avetemps As Double = 0.0#, totalareatemps As Double = 0.0#
        maxcompstrength = 0.0#
        ' Section area used to turn the area-weighted sum into an average; see the doubling where
        ' the average point is plotted.
        totalareatemps = w * (y - h) + h * x

        'convert  from C or K
        Dim conv1, conv2 As Single
        If frmGeneral.unittype = 1 Then
            conv1 = 1.8
            conv2 = 32
        Else
            conv1 = 1.0
            conv2 = 0.0
        End If


        'Declare Lines
        If Chtfc.Series.Count > 0 Then
            ' Series are rebuilt on each call, so repeated calls do not stack duplicate lines.
            Chtfc.Series.Clear()
        End If
        Chtfc.Series.Add(0)
        Chtfc.Series.Add(1)
        Chtfc.Series.Add(2)

        Chtfc.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        Chtfc.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        Chtfc.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Spline

        Chtfc.Series(0).Name = "Max Comp. Strength in member"
        Chtfc.Series(1).Name = "Min Comp. Strength in member"
        Chtfc.Series(2).Name = "Ave. Comp. Strength in member"

        ' Every line starts at the origin, so the point for step k sits at index k, not k - 1.
        Chtfc.Series(0).Points.AddXY(0.0#, 0.0#)
        Chtfc.Series(1).Points.AddXY(0.0#, 0.0#)
        Chtfc.Series(2).Points.AddXY(0.0#, 0.0#)


        ' totaltime is in days, since the X axis ends at totaltime * 24 hours. Each step is 900 s,
        ' so 2 days gives 192 steps, and k / 4 is the time in hours.
        For k As Integer = 1 To CInt(totaltime * 24.0# * 3600.0# / 900.0#)

            For i As Integer = 2 To CInt(M - 1)
                For j As Integer = 1 To CInt(N - 1)
                    ' Skips nodes in the cut-out corner of the T so they do not count as concrete.
                    If i <= bottomcorner And j >= topcorner Then Continue For

                    If compressstrength(i, j, k) < mindif Then
                        mindif = compressstrength(i, j, k)
                    End If
                    If compressstrength(i, j, k) > maxdif Then
                        maxdif = compressstrength(i, j, k)
                    End If

                    ' Weights each node by its cell area deltax * deltay, so larger cells pull the
                    ' average harder.
                    avestrength = compressstrength(i, j, k) * deltax(i, j) * deltay(i, j) + avestrength

                Next
            Next

            Chtfc.Series(0).Points.AddXY((k / 4), maxdif)
            Chtfc.Series(1).Points.AddXY((k / 4), mindif)
            ' The sum is doubled before dividing by w * (y - h) + h * x. The plotted value is an
            ' area-weighted mean only when the node cells cover half that area.
            Chtfc.Series(2).Points.AddXY((k / 4), avestrength * 2.0# / totalareatemps)
            ' maxcompstrength keeps the largest per-step maximum over the whole run.
            If maxdif > maxcompstrength Then
                maxcompstrength = maxdif
            End If
            ' Resets the trackers so each plotted point reflects only its own step; the first step
            ' started from 0 and 10000 instead.
            maxdif = -1000.0#
            mindif = 1000000.0#
            avestrength = 0.0#
        Next


        'Formatting
        With Chtfc
            .ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
            .ChartAreas(0).AxisX.Minimum = 0.0#
            .ChartAreas(0).AxisX.Maximum = totaltime * 24
            .ChartAreas(0).AxisY.Minimum = 0.0#
            .ChartAreas(0).AxisY.MajorTickMark.Enabled = True
            .ChartAreas(0).AxisX.MajorTickMark.Interval = 24

            If frmGeneral.unittype = 1 Then
                ' Rounds the peak down to a whole 1000 psi and adds 1000. For example, 4350 gives
                ' 5000, and exactly 4000 also gives 5000, so the top curve never touches the axis
                ' top. maxcompstrength is overwritten with the same value.
                .ChartAreas(0).AxisY.Maximum = CType(Fix(CDec(maxcompstrength / 1000)) * 1000D + 1000, Double)
                maxcompstrength = CType(Fix(CDec(maxcompstrength / 1000)) * 1000D + 1000, Double)
                .ChartAreas(0).AxisY.Title = "Compressive Strength (psi)"
                .ChartAreas(0).AxisY.MajorTickMark.Interval = 1000.0#
                .ChartAreas(0).AxisY.MinorTickMark.Interval = 1000.0#
            Else
                ' Same rounding on a 10 MPa step, e.g. 37.2 gives 40.
                .ChartAreas(0).AxisY.Maximum = CType(Fix(CDec(maxcompstrength / 10)) * 10D + 10, Double)
                maxcompstrength = CType(Fix(CDec(maxcompstrength / 10)) * 10D + 10, Double)
                .ChartAreas(0).AxisY.Title = "Compressive Strength (MPa)"
            End If
        End With


    End Sub
    ''' <summary>
    ''' Plots the chloride series steelCl against time in years, colouring each point orange above
    ''' Clthreshhold and black otherwise.
    ''' </summary>
    Sub showsteelCl(numyears As Double)
        Dim i As Integer
        Dim j As Integer

        Dim averagegap As Integer = 1
        ' This is the upper bound, not the length: with j = 100 the array holds 101 values.
        j = steelCl.GetUpperBound(0)


        If Chtsteel.Series.Count > 0 Then
            Chtsteel.Series.Clear()
        End If
        Chtsteel.Series.Add(0)


        Chtsteel.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline

        Chtsteel.Series(0).Name = "Steel Cl Concentration"

        Chtsteel.ChartAreas(0).AxisX.Title = "Time (Yrs)"
        Chtsteel.ChartAreas(0).AxisX.Minimum = 0.0#


        'Formatting
        With Chtsteel
            .ChartAreas(0).AxisX.Minimum = 0.0#
            .ChartAreas(0).AxisX.Maximum = numyears
            .ChartAreas(0).AxisY.Minimum = 0.0#
            .ChartAreas(0).AxisY.MajorTickMark.Enabled = True
            .ChartAreas(0).AxisX.MajorTickMark.Interval = steelheightbetweencrossbraces
            .ChartAreas(0).AxisY.Title = "Conc. (" & frmcorrosioninputs.lblmaxCsunits.Text & ")"
            .ChartAreas(0).AxisY.Maximum = CDbl(frmcorrosioninputs.nudmaxCs.Value)
        End With
        Chtsteel.Series(0).Points.AddXY(0.0#, 0.0#)
        ' With averagegap 1 this runs i = 0 to j - 1, so the last stored value steelCl(j) is not
        ' plotted.
        For i = 0 To CInt(CDbl(j) / CDbl(averagegap) - 1)
            ' Spreads the points evenly so that i = j - 1 lands exactly at numyears. For example,
            ' with j = 101 and 50 years, i = 50 sits at 25 years.
            Chtsteel.Series(0).Points.AddXY(CDbl(i * averagegap) / CDbl(j - 1) * numyears, steelCl(i * averagegap))
            If steelCl(i * averagegap) > Clthreshhold Then
                ' Point i + 1 is the one just added, because index 0 is the origin point added
                ' before the loop.
                Chtsteel.Series(0).Points(i + 1).Color = Color.Orange
            Else
                Chtsteel.Series(0).Points(i + 1).Color = Color.Black
            End If
        Next
    End Sub
    'show Changes

    Sub delaytheanimationbutton()

        ' Starts the delay timer with its counter reset to 1; Interval is in milliseconds, so it
        ' fires every 100 ms.
        timerdelay = 1

        delaytimer.Interval = 100.0#
        delaytimer.Enabled = True

    End Sub
    Sub ondelaytimer(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)

    End Sub
    Sub graphs()

    End Sub
    Public Sub hidegradient()

    End Sub
    Sub showanimationtemp()


        ' Each animation starter resets the shared timertime counter to 1 before enabling its own
        ' 100 ms timer, so a new run starts from the first step.
        timertime = 1

        atimer.Interval = 100.0#
        atimer.Enabled = True

    End Sub
    Sub ontimer(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)

    End Sub
    Sub showanimationmaturity()


        timertime = 1

        btimer.Interval = 100.0#
        btimer.Enabled = True

    End Sub

    Sub ontimermaturity(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)

    End Sub
    Sub showanimationcompstrength()


        timertime = 1

        ctimer.Interval = 100.0#
        ctimer.Enabled = True

    End Sub

    Sub ontimercompstrength(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)

    End Sub
    ''' <summary>
    ''' Fills Listresults through a postprocessor. Each list call receives the row counter c and
    ''' returns the next free row.
    ''' </summary>
    Sub listshowresults()


        Dim tempeval As New postprocessor
        Dim cmbfont As New Drawing.Font(Listresults.Font, Listresults.Font.Style Or FontStyle.Bold Or FontStyle.Underline)

        ' c stays one past the last row: after each Add, Items(c - 1) is the new row, and then c
        ' is incremented.
        c = 1 'starting row

        'List Results
        Listresults.Items.Clear()
        Listresults.Items.Add("Results", c)
        Listresults.Items(c - 1).Font = cmbfont
        c = c + 1

        c = tempeval.listtemps(Listresults, c, maxdiff, maximum, cement, Wc, True, Gradient)
        ' passedasr and specused are stored on the form from this same check.
        passedasr = tempeval.passasrspec(cement, flyf, flyc, slag, silica, ultrafine)
        specused = tempeval.specname

        c = tempeval.listasr(Listresults, c, cement, flyf, flyc, slag, silica, ultrafine)
        ' CInt rounds the corrosion times to whole numbers, with halves going to the even
        ' neighbour.
        c = tempeval.listClresults(Listresults, c, CInt(timetocorrosioninitiation), CInt(timetocorrosiondamage), cmbfont)

        Listresults.Items.Add("", c)
        c += 1



    End Sub
    Sub listshowresultsold()

        ' Fills the list with this form's own listtemps and listasr instead of the postprocessor.
        c = 1 'starting row

        'List Results
        Listresults.Items.Clear()
        Listresults.Items.Add("Results", c)
        Listresults.Items(c - 1).Font = New Drawing.Font(Listresults.Font, Listresults.Font.Style Or FontStyle.Bold Or FontStyle.Underline)
        c = c + 1

        ' listasr only reads passedasr, so passedasr must already be set when this runs.
        listtemps()
        listasr()

        Listresults.Items.Add("", c)
        c += 1

    End Sub
    Sub listtemps()
        ' Display Max Temperature Difference and the location 

        Listresults.Items.Add("At Time of Max Temp. Difference", c)
        c += 1


        ' Unit type 0 shows stored values as they are. The other branch divides lengths by 0.3048
        ' (metres to feet) and converts temperatures to Fahrenheit.
        If frmGeneral.unittype = 0 Then
            Listresults.Items.Add("Max Temp. Location: width", c)
            Listresults.Items(c - 1).SubItems.Add(Math.Round(maxloc(0), 2))
            Listresults.Items(c - 1).SubItems.Add(frmGeneral.unitlength)
            c += 1

            Listresults.Items.Add("Max Temp. Location: depth", c)
            Listresults.Items(c - 1).SubItems.Add(Math.Round(maxloc(1), 2))
            Listresults.Items(c - 1).SubItems.Add(frmGeneral.unitlength)
            c += 1

            Listresults.Items.Add("Min Temp. Location: width", c)
            Listresults.Items(c - 1).SubItems.Add(Math.Round(minloc(0), 2))
            Listresults.Items(c - 1).SubItems.Add(frmGeneral.unitlength)
            c += 1

            Listresults.Items.Add("Min Temp. Location: depth", c)
            Listresults.Items(c - 1).SubItems.Add(Math.Round(minloc(1), 2))
            Listresults.Items(c - 1).SubItems.Add(frmGeneral.unitlength)
            c += 1

            Listresults.Items.Add("Max Temp. Difference", c)
            ' Fix truncates toward zero, so 19.9 shows as 19.
            Listresults.Items(c - 1).SubItems.Add(Fix(CDec(maxdiff)))
            Listresults.Items(c - 1).SubItems.Add(frmGeneral.unitdegree)
            ' Both branches check the limits in Fahrenheit. A difference over 35 F (about 19.4 C)
            ' or a peak over 158 F (70 C) marks the row; for example, maxdiff 20 C gives 36 F and
            ' is flagged.
            If maxdiff * 1.8 > 35 Then
                questionablevalues(1)
            End If
            c += 1

            Listresults.Items.Add("Max Temp. in Cap", c)
            Listresults.Items(c - 1).SubItems.Add(Fix(CDec(maximum)))
            Listresults.Items(c - 1).SubItems.Add(frmGeneral.unitdegree)
            If maximum * 1.8 + 32.0# > 158.0# Then
                questionablevalues(1)
            End If
            c += 1

            Listresults.Items.Add("Max Temp. Location: width", c)
            Listresults.Items(c - 1).SubItems.Add(Math.Round(maxtemplocx, 2))
            Listresults.Items(c - 1).SubItems.Add(frmGeneral.unitlength)
            c += 1

            Listresults.Items.Add("Max Temp. Location: depth", c)
            Listresults.Items(c - 1).SubItems.Add(Math.Round(maxtemplocy, 2))
            Listresults.Items(c - 1).SubItems.Add(frmGeneral.unitlength)
            c += 1
        Else
            Listresults.Items.Add("Max Temp. Location: width", c)
            Listresults.Items(c - 1).SubItems.Add(Math.Round(maxloc(0) / 0.3048, 2))
            Listresults.Items(c - 1).SubItems.Add(frmGeneral.unitlength)
            c += 1

            Listresults.Items.Add("Max Temp. Location: depth", c)
            Listresults.Items(c - 1).SubItems.Add(Math.Round(maxloc(1) / 0.3048, 2))
            Listresults.Items(c - 1).SubItems.Add(frmGeneral.unitlength)
            c += 1

            Listresults.Items.Add("Min Temp. Location: width", c)
            Listresults.Items(c - 1).SubItems.Add(Math.Round(minloc(0) / 0.3048, 2))
            Listresults.Items(c - 1).SubItems.Add(frmGeneral.unitlength)
            c += 1

            Listresults.Items.Add("Min Temp. Location: depth", c)
            Listresults.Items(c - 1).SubItems.Add(Math.Round(minloc(1) / 0.3048, 2))
            Listresults.Items(c - 1).SubItems.Add(frmGeneral.unitlength)
            c += 1

            Listresults.Items.Add("Max Temp. Difference", c)
            ' A temperature difference needs only the 1.8 factor; the +32 offset applies to the
            ' absolute peak below.
            Listresults.Items(c - 1).SubItems.Add(Fix(CDec(maxdiff * 1.8)))
            Listresults.Items(c - 1).SubItems.Add(frmGeneral.unitdegree)
            If maxdiff * 1.8 > 35 Then
                questionablevalues(1)
            End If
            c += 1

            Listresults.Items.Add("Max Temp. in Cap", c)
            Listresults.Items(c - 1).SubItems.Add(Fix(CDec(maximum * 1.8 + 32.0#)))
            Listresults.Items(c - 1).SubItems.Add(frmGeneral.unitdegree)
            If maximum * 1.8 + 32.0# > 158.0# Then
                questionablevalues(1)
            End If
            c += 1

            Listresults.Items.Add("Max Temp. Location: width", c)
            Listresults.Items(c - 1).SubItems.Add(Math.Round(maxtemplocx / 0.3048, 2))
            Listresults.Items(c - 1).SubItems.Add(frmGeneral.unitlength)
            c += 1

            Listresults.Items.Add("Max Temp. Location: depth", c)
            Listresults.Items(c - 1).SubItems.Add(Math.Round(maxtemplocy / 0.3048, 2))
            Listresults.Items(c - 1).SubItems.Add(frmGeneral.unitlength)
            c += 1

        End If

    End Sub
    Sub listasr()
        'Display Results
        Dim tempeval As New postprocessor
        ' A mix that fails the ASR check gets its row marked red.
        If passedasr = False Then
            Listresults.Items.Add("This mix is ASR susceptable as defined by:", c)
            Listresults.Items(c - 1).SubItems.Add("TalreNo")
            questionablevalues(1)
        Else
            Listresults.Items.Add("This mix is not ASR susceptable as defined by:", c)
            Listresults.Items(c - 1).SubItems.Add("TalreNo")
        End If
        c += 1

    End Sub
    ''' <summary>
    ''' Colours the row numrows back from c. With 1 this is the row just added, so callers must call
    ''' it before advancing c.
    ''' </summary>
    Sub questionablevalues(ByVal numrows As Integer)
        Listresults.Items(c - numrows).BackColor = Color.Red
        Listresults.Items(c - numrows).ForeColor = Color.White
    End Sub


    ''' <summary>
    ''' Writes the temperature history to a new Excel workbook through late binding. Each 5-minute
    ''' step gets one row holding the time, every member node, the gradient and the ambient value.
    ''' </summary>
    Sub exportrectcolexcel(ByVal filenamerectcol As String)
        'Works in Square Column

        Dim xlapp As Object
        Dim xlwkbk As Object
        Dim xlwksh As Object
        ' Number of 300 s steps; 7 days gives 2016 rows.
        Dim actualcells As Double = totaltime * 24.0# * 3600.0# / 300.0#
        Dim actualcolumn As Double = (M - 2.0#) * (N - 1.0#) - (bottomcorner - topcorner)
        Dim cellsgood(,) As Object
        Dim i, j, x, counter As Integer

        xlapp = CreateObject("Excel.application")
        Try
        xlwkbk = xlapp.workbooks.add
        ' VB bounds are inclusive, so the array is one row and one column larger than the range it
        ' fills. The extra three columns hold the time, gradient and ambient values.
        ReDim cellsgood(CInt(actualcells), CInt(actualcolumn + 3))

        For x = 1 To actualcells
            counter = 1
            ' Time in hours, e.g. step 1 gives 0.083.
            cellsgood(x - 1, 0) = Math.Round(x * 300 / 3600.0#, 3)

            For i = 2 To CInt(M - 1)
                For j = 1 To CInt(N - 1)
                    If i <= bottomcorner And j >= topcorner Then Continue For
                    cellsgood(x - 1, counter) = Math.Round(T(i, j, x), 2)
                    counter += 1
                Next
            Next
            ' counter now points just past the last node column.
            cellsgood(x - 1, counter) = Math.Round(Gradient(x), 2)
            cellsgood(x - 1, counter + 1) = Math.Round(Tinf(x), 2)
        Next
        xlwksh = xlwkbk.worksheets(1)
        xlwksh.Cells(1, 1).value = "Distance is from the top middle of the cap in the width direction/ " &
        "depth direction"
        xlwksh.Cells(2, 1).value = "Time"
        counter = 2
        ' Header labels use the same loop order and skip test as the data, so each x/y label sits
        ' over its node's column. Changing one loop without the other shifts the columns.
        For i = 2 To CInt(M - 1)
            For j = 1 To CInt(N - 1)
                If i <= bottomcorner And j >= topcorner Then Continue For
                xlwksh.Cells(2, counter).value = Math.Round(xlocation(i, j), 2) & "/" & Math.Round(ylocation(i, j), 2)
                counter += 1
            Next
        Next
        xlwksh.Cells(2, counter).value = "Gradient"

        counter += 1
        xlwksh.Cells(2, counter).value = "Ambient"

        ' Writing the whole block in one range assignment avoids a COM round trip per cell.
        xlwksh.range("A3").resize(actualcells, actualcolumn + 3).value = cellsgood

        xlwkbk.saveas(filenamerectcol)
        Finally
            ' Excel runs as its own process, so it is quit once the export ends, saved or not.
            xlapp.DisplayAlerts = False
            xlapp.quit()
        End Try

    End Sub
End Class
