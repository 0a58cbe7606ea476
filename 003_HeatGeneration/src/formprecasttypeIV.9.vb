' Builds the result charts and result list of a precast-section form from temperature, maturity
' and compressive-strength arrays indexed by vertical node, horizontal node and time step.
' showmaturity and showcompstrength go through every stored 300 s step. For each step they reduce
' a masked set of cross-section nodes to a maximum, a minimum and either a difference or an
' area-weighted average, and plot those against hours. They also leave a rounded-up peak in
' maxmaturity or maxcompstrength. listshowresults2d fills Listresults through a postprocessor,
' passing a row counter in and taking the next one back. The older listing methods share the form
' field c instead, which must stay one past the index of the last added row.
Imports System.Math

Partial Public Class formprecasttypeIV
    Inherits System.Windows.Forms.Form

    Sub showmaturity()
        Dim time, vert, hori, vec, maxi, mini As Integer
        Dim differences(4), coldmat, hotmat As Double
        hotmat = 0
        coldmat = 1000
        ' maxmaturity starts at zero and only grows with each step's peak; after the loop it is
        ' replaced by the rounded axis ceiling.
        maxmaturity = 0
        Dim tvert, thori As String
        Dim multfactort, multfactortl As Single
        ' With unittype 1 the factors convert a Celsius temperature to Fahrenheit as T*1.8+32, so
        ' 20 becomes 68; otherwise they leave the value unchanged. Here they apply only to the
        ' hour-zero point taken from T.
        If formtoc.frmGeneral.unittype = 1 Then
            multfactort = 1.8
            multfactortl = 32
        Else
            multfactort = 1
            multfactortl = 0
        End If
        With chtmature
            ' Clearing first makes repeated calls redraw the chart rather than stack more series;
            ' the three series are then added, typed and named again each time.
            If .Series.Count > 0 Then .Series.Clear()
            .Series.Add(0)
            .Series.Add(1)
            .Series.Add(2)
            .Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .Series(0).Name = "Max Maturity in x-section"
            .Series(1).Name = "Min Maturity in x-section"
            .Series(2).Name = "Max Maturity Difference in x-section"
            .Series(0).Legend = "Max Temp in x-section"
            .Series(1).Legend = "Min Temp in x-section"
            .Series(2).Legend = "Max Temp Difference in x-section"
            ' The hour-zero point uses node (1, N) of T at step 0, converted to display units, as
            ' both the max and the min, with a zero difference.
            .Series(0).Points.AddXY(0, (T(1, N, 0)) * multfactort + multfactortl)
            .Series(1).Points.AddXY(0, (T(1, N, 0)) * multfactort + multfactortl)
            .Series(2).Points.AddXY(0, (0))
            .Series(0).Legend = "Max Temp in x-section"
            .Series(1).Legend = "Min Temp in x-section"
            .Series(2).Legend = "Max Temp Difference in x-section"
            ' Each stored step is 300 s, so twelve steps make an hour and time / 12 is in hours.
            ' For example, totaltime = 3 days gives 864 steps and a last point at 72 h. Index 0 is
            ' placement and is plotted before the loop.
            For time = 1 To totaltime * 24 * 3600 / 300
                ' Rows 2 to concbottom and columns 2 to N-1 are scanned, but a node counts only if
                ' it passes one of four masks. These are: any column at row index 12 or more,
                ' columns 3 and 9 outside rows 6–10, columns 4 and 8 outside rows 7–9, and columns
                ' 5–7 in every row. Overlapping masks do no harm here because only the extremes
                ' are kept.
                For vert = 2 To concbottom
                    For hori = 2 To N - 1
                        If vert >= 12 Then
                            If maturity(vert, hori, time) < coldmat Then coldmat = maturity(vert, hori, time)
                            If maturity(vert, hori, time) > hotmat Then hotmat = maturity(vert, hori, time)
                        End If
                        If (hori = 3 Or hori = 9) And (vert < 6 Or vert > 10) Then
                            If maturity(vert, hori, time) < coldmat Then coldmat = maturity(vert, hori, time)
                            If maturity(vert, hori, time) > hotmat Then hotmat = maturity(vert, hori, time)
                        End If
                        If (hori = 4 Or hori = 8) And (vert < 7 Or vert > 9) Then
                            If maturity(vert, hori, time) < coldmat Then coldmat = maturity(vert, hori, time)
                            If maturity(vert, hori, time) > hotmat Then hotmat = maturity(vert, hori, time)
                        End If
                        If hori = 5 Or hori = 6 Or hori = 7 Then
                            If maturity(vert, hori, time) < coldmat Then coldmat = maturity(vert, hori, time)
                            If maturity(vert, hori, time) > hotmat Then hotmat = maturity(vert, hori, time)
                        End If

                    Next hori
                Next vert
                ' time / 12 is a Double division that turns the step count into hours, so step 30
                ' is plotted at 2.5 h.
                .Series(0).Points.AddXY(time / 12, hotmat)
                .Series(1).Points.AddXY(time / 12, coldmat)
                .Series(2).Points.AddXY(time / 12, hotmat - coldmat)
                If hotmat > maxmaturity Then maxmaturity = hotmat
                ' The extremes are reset after plotting so the next step starts fresh; only the
                ' first step uses the 0 and 1000 seeds set at the top.
                hotmat = -1000
                coldmat = 1000000.0
            Next time
            If .Titles.Count = 0 Then .Titles.Add("Concrete Maturity")
            .ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
            .ChartAreas(0).AxisX.Minimum = 0
            .ChartAreas(0).AxisX.Maximum = totaltime * 24
            .ChartAreas(0).AxisY.Minimum = 0
            .ChartAreas(0).AxisY.MajorTickMark.Enabled = True
            .ChartAreas(0).AxisX.MajorTickMark.Interval = 24
            .ChartAreas(0).AxisX.MinorTickMark.Interval = steelheightbetweencrossbraces
            If formtoc.frmGeneral.unittype = 1 Then
                If formtoc.frmmechanicalproperties.radequivalentage.Checked Then
                    ' Rounds the peak down to a whole hundred and adds a hundred, so 168.4 gives
                    ' 200. The rounded value also replaces maxmaturity, so later readers see the
                    ' axis ceiling rather than the raw peak.
                    .ChartAreas(0).AxisY.Maximum = (Decimal.Truncate(CDec(maxmaturity / 100)) * 100) + 100
                    maxmaturity = (Decimal.Truncate(CDec(maxmaturity / 100)) * 100) + 100
                    .ChartAreas(0).AxisY.Title = "Equivalent Age (hrs)"
                Else
                    ' Same rule on thousands for the time-temperature factor: 2345 gives 3000, and
                    ' an exact 3000 gives 4000.
                    .ChartAreas(0).AxisY.Maximum = (Decimal.Truncate(CDec(maxmaturity / 1000)) * 1000) + 1000
                    maxmaturity = (Decimal.Truncate(CDec(maxmaturity / 1000)) * 1000) + 1000
                    .ChartAreas(0).AxisY.Title = "Time-Temp. Factor (°F-hrs)"
                End If
            Else
                ' The metric branch repeats the same rounding; only the degree unit in the axis
                ' title differs.
                If formtoc.frmmechanicalproperties.radequivalentage.Checked Then
                    .ChartAreas(0).AxisY.Maximum = (Decimal.Truncate(CDec(maxmaturity / 100)) * 100) + 100
                    maxmaturity = (Decimal.Truncate(CDec(maxmaturity / 100)) * 100) + 100
                    .ChartAreas(0).AxisY.Title = "Equivalent Age (hrs)"
                Else
                    .ChartAreas(0).AxisY.Maximum = (Decimal.Truncate(CDec(maxmaturity / 1000)) * 1000) + 1000
                    maxmaturity = (Decimal.Truncate(CDec(maxmaturity / 1000)) * 1000) + 1000
                    .ChartAreas(0).AxisY.Title = "Time-Temp. Factor (°C-hrs)"
                End If
            End If
        End With
    End Sub
    Sub showcompstrength()
        Dim maxstrengthtime, minstrengthtime, vert, hori, time As Integer
        Dim maxstrength, minstrength As Double
        maxstrength = 0
        minstrength = 10000
        Dim sumstrength, areastrength As Double
        sumstrength = 0
        areastrength = 0
        ' maxcompstrength collects the highest per-step maximum and becomes the rounded axis
        ' ceiling at the end.
        maxcompstrength = 0
        ' areastrength starts from x * y, so the first step's denominator includes that term;
        ' later steps start from zero after the reset below the plot calls.
        areastrength = x * y
        Dim tvert, thori As String
        Dim multfactort, multfactortl As Single
        If formtoc.frmGeneral.unittype = 1 Then
            multfactort = 1.8
            multfactortl = 32
        Else
            multfactort = 1
            multfactortl = 0
        End If
        With chtcompstrength
            If .Series.Count > 0 Then .Series.Clear()
            .Series.Add(0)
            .Series.Add(1)
            .Series.Add(2)
            .Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .Series(0).Name = "Max Comp. Strength in x-section"
            .Series(1).Name = "Min Comp. Strength in x-section"
            .Series(2).Name = "Ave. Comp. Strength in x-section"
            .Series(0).Legend = "Max Comp. Strength in x-section"
            .Series(1).Legend = "Min Comp. Strength in x-section"
            .Series(2).Legend = "Min Comp. Strength in x-section"
            .Series(0).Points.AddXY(0, 0)
            .Series(1).Points.AddXY(0, 0)
            .Series(2).Points.AddXY(0, 0)
            .Series(0).Legend = "Max Comp. Strength in x-section"
            .Series(1).Legend = "Min Comp. Strength in x-section"
            .Series(2).Legend = "Min Comp. Strength in x-section"
            For time = 1 To totaltime * 24 * 3600 / 300
                For vert = 2 To concbottom
                    ' Columns stop at N - 2 here, one short of the N - 1 used in showmaturity.
                    For hori = 2 To N - 2
                        ' The masks match those in showmaturity. They overlap, so a node is added
                        ' only at the first mask it passes and weighs once in the average.
                        If vert >= 12 Then
                            If compressstrength(vert, hori, time) < minstrength Then minstrength = compressstrength(vert, hori, time)
                            If compressstrength(vert, hori, time) > maxstrength Then maxstrength = compressstrength(vert, hori, time)
                            ' Each node is weighted by its cell area deltax*deltay. For example,
                            ' strengths 20 and 30 over areas 1 and 3 average to (20 + 90) / 4 =
                            ' 27.5.
                            sumstrength = compressstrength(vert, hori, time) * deltax(vert, hori) * deltay(vert, hori) + sumstrength
                            areastrength = deltax(vert, hori) * deltay(vert, hori) + areastrength
                        ElseIf (hori = 3 Or hori = 9) And (vert < 6 Or vert > 10) Then
                            If compressstrength(vert, hori, time) < minstrength Then minstrength = compressstrength(vert, hori, time)
                            If compressstrength(vert, hori, time) > maxstrength Then maxstrength = compressstrength(vert, hori, time)
                            sumstrength = compressstrength(vert, hori, time) * deltax(vert, hori) * deltay(vert, hori) + sumstrength
                            areastrength = deltax(vert, hori) * deltay(vert, hori) + areastrength
                        ElseIf (hori = 4 Or hori = 8) And (vert < 7 Or vert > 9) Then
                            If compressstrength(vert, hori, time) < minstrength Then minstrength = compressstrength(vert, hori, time)
                            If compressstrength(vert, hori, time) > maxstrength Then maxstrength = compressstrength(vert, hori, time)
                            sumstrength = compressstrength(vert, hori, time) * deltax(vert, hori) * deltay(vert, hori) + sumstrength
                            areastrength = deltax(vert, hori) * deltay(vert, hori) + areastrength
                        ElseIf hori = 5 Or hori = 6 Or hori = 7 Then
                            If compressstrength(vert, hori, time) < minstrength Then minstrength = compressstrength(vert, hori, time)
                            If compressstrength(vert, hori, time) > maxstrength Then maxstrength = compressstrength(vert, hori, time)
                            sumstrength = compressstrength(vert, hori, time) * deltax(vert, hori) * deltay(vert, hori) + sumstrength
                            areastrength = deltax(vert, hori) * deltay(vert, hori) + areastrength
                        End If

                    Next hori
                Next vert
                ' Both unit branches plot the stored values with no conversion, so strengths
                ' appear in whatever unit compressstrength holds.
                If formtoc.frmGeneral.unittype = 1 Then
                    .Series(0).Points.AddXY(time / 12, maxstrength)
                    .Series(1).Points.AddXY(time / 12, minstrength)
                    ' If no node passes the masks in a later step, both sums are zero and the
                    ' Double division yields NaN.
                    .Series(2).Points.AddXY(time / 12, sumstrength / areastrength)
                Else
                    .Series(0).Points.AddXY(time / 12, maxstrength)
                    .Series(1).Points.AddXY(time / 12, minstrength)
                    .Series(2).Points.AddXY(time / 12, sumstrength / areastrength)
                End If
                If maxstrength > maxcompstrength Then maxcompstrength = maxstrength
                ' The accumulators are reset after plotting; every step after the first starts
                ' from these wide sentinels and zero sums.
                maxstrength = -1000
                minstrength = 1000000.0
                sumstrength = 0
                areastrength = 0
            Next time
            If .Titles.Count = 0 Then .Titles.Add("Concrete Compressive Strength")
            .ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
            .ChartAreas(0).AxisX.Minimum = 0
            .ChartAreas(0).AxisX.Maximum = totaltime * 24
            .ChartAreas(0).AxisY.Minimum = 0
            .ChartAreas(0).AxisY.MajorTickMark.Enabled = True
            .ChartAreas(0).AxisX.MajorTickMark.Interval = 24
            .ChartAreas(0).AxisX.MinorTickMark.Interval = steelheightbetweencrossbraces
            If formtoc.frmGeneral.unittype = 1 Then
                ' The psi ceiling rounds down to a thousand and adds a thousand, so 4321 becomes
                ' 5000. The result is also written back into maxcompstrength.
                .ChartAreas(0).AxisY.Maximum = (Decimal.Truncate(CDec(maxcompstrength / 1000)) * 1000) + 1000
                .ChartAreas(0).AxisY.Title = "Compressive Strength (psi)"
                maxcompstrength = (Decimal.Truncate(CDec(maxcompstrength / 1000)) * 1000) + 1000
            Else
                ' The MPa ceiling uses steps of ten instead, so 37.2 becomes 40.
                .ChartAreas(0).AxisY.Maximum = (Decimal.Truncate(CDec(maxcompstrength / 10)) * 10) + 10
                maxcompstrength = (Decimal.Truncate(CDec(maxcompstrength / 10)) * 10) + 10
                .ChartAreas(0).AxisY.Title = "Compressive Strength (MPa)"
            End If
        End With
    End Sub
    Sub listshowresults2d()
        Dim postprocess As New postprocessor
        ' The title font is the list's own font with bold and underline added to its existing
        ' style.
        Dim titlefont As Font = New Font(Listresults.Font, (Listresults.Font.Style Or FontStyle.Bold Or FontStyle.Underline))
        Dim rowcount As Integer = 1

        Listresults.Items.Clear()
        ' The second argument of Items.Add is the image index. The counter is passed there, and
        ' the code relies on rowcount - 1 being the index of the item just added.
        Listresults.Items.Add("Results", rowcount)
        Listresults.Items(rowcount - 1).Font = titlefont
        rowcount += 1
        ' Each postprocessor listing call writes its rows starting at rowcount and returns the
        ' next free counter. That returned value has to be passed on to the following call so the
        ' rows stay in sequence.
        rowcount = postprocess.listtemps(Listresults, rowcount, maxdiff, maximum, cement, Wc, False, Gradient)
        ' passedasr is the form flag that listasrold reads to choose its wording and colouring.
        passedasr = postprocess.passasrspec(cement, flyf, flyc, slag, silica, ultrafine)
        specused = postprocess.specname
        rowcount = postprocess.listasr(Listresults, rowcount, cement, flyf, flyc, slag, silica, ultrafine)
        Listresults.Items.Add("", rowcount)
        rowcount += 1
    End Sub
    Sub listasrold()
        Dim postprocess As New postprocessor
        ' A mix that did not pass gets its row coloured through questionablevalues(1), which has
        ' to run before c advances so that it hits this row.
        If Not passedasr Then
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
    ''' Colours the item numrows back from c. Since c is one past the newest item, numrows 1 marks
    ''' the row just added; with c = 7 it colours Items(6).
    ''' </summary>
    Sub questionablevalues(ByVal numrows As Integer)
        Listresults.Items(c - numrows).BackColor = Color.Red
        Listresults.Items(c - numrows).ForeColor = Color.White
    End Sub
    Sub listshowresults2dold()
        ' c restarts at 1 so the title lands at index 0 and Items(c - 1) tracks each new row from
        ' then on.
        c = 1
        Listresults.Items.Clear()
        Listresults.Items.Add("Results", c)
        Listresults.Items(c - 1).Font = New Font(Listresults.Font, (Listresults.Font.Style Or FontStyle.Bold Or FontStyle.Underline))
        c += 1

        listtemps2d()

        Listresults.Items.Add("", c)
        c += 1
    End Sub
    Sub listtemps2d()
        Listresults.Items.Add("At Time of Max Temp. Difference", c)
        c += 1
        ' unittype 0 shows the stored values unchanged. The other branch divides lengths by 0.3048
        ' to turn metres into feet, and converts temperatures to Fahrenheit.
        If formtoc.frmGeneral.unittype = 0 Then
            Listresults.Items.Add("Max Temp. Location: width", c)
            Listresults.Items(c - 1).SubItems.Add(Round(maxloc(0), 2))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1

            Listresults.Items.Add("Max Temp. Location: depth", c)
            Listresults.Items(c - 1).SubItems.Add(Round(maxloc(1), 2))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1

            Listresults.Items.Add("Min Temp. Location: width", c)
            Listresults.Items(c - 1).SubItems.Add(Round(minloc(0), 2))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1

            Listresults.Items.Add("Min Temp. Location: depth", c)
            Listresults.Items(c - 1).SubItems.Add(Round(minloc(1), 2))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1

            Listresults.Items.Add("Max Temp. Difference", c)
            ' Decimal.Truncate drops the fraction toward zero, so 19.9 is shown as 19.
            Listresults.Items(c - 1).SubItems.Add(Decimal.Truncate(CDec(maxdiff)))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
            ' The limit check is made in Fahrenheit in both branches, so it flags the same cases
            ' in either unit. A difference above 35 °F is flagged; for example, 20 °C becomes 36
            ' and is marked.
            If maxdiff * 1.8 > 35 Then questionablevalues(1)
            c += 1

            Listresults.Items.Add("Max Temp. in Cap", c)
            Listresults.Items(c - 1).SubItems.Add(Decimal.Truncate(CDec(maximum)))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
            ' The peak is flagged only above 158 °F, strictly: 70 °C gives exactly 158 and is not
            ' marked, while 71 °C gives 159.8 and is.
            If maximum * 1.8 + 32 > 158 Then questionablevalues(1)
            c += 1

            ' This second location pair comes from maxtemplocx and maxtemplocy rather than maxloc,
            ' and it follows the cap maximum row.
            Listresults.Items.Add("Max Temp. Location: width", c)
            Listresults.Items(c - 1).SubItems.Add(Round(maxtemplocx, 2))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1

            Listresults.Items.Add("Max Temp. Location: depth", c)
            Listresults.Items(c - 1).SubItems.Add(Round(maxtemplocy, 2))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1
        Else
            Listresults.Items.Add("Max Temp. Location: width", c)
            ' Lengths are converted and then rounded to two places; for example, 3 m / 0.3048
            ' shows as 9.84.
            Listresults.Items(c - 1).SubItems.Add(Round(maxloc(0) / 0.3048, 2))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1

            Listresults.Items.Add("Max Temp. Location: depth", c)
            Listresults.Items(c - 1).SubItems.Add(Round(maxloc(1) / 0.3048, 2))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1

            Listresults.Items.Add("Min Temp. Location: width", c)
            Listresults.Items(c - 1).SubItems.Add(Round(minloc(0) / 0.3048, 2))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1

            Listresults.Items.Add("Min Temp. Location: depth", c)
            Listresults.Items(c - 1).SubItems.Add(Round(minloc(1) / 0.3048, 2))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1

            Listresults.Items.Add("Max Temp. Difference", c)
            ' A temperature difference needs only the 1.8 factor, with no +32 offset, since the
            ' offsets cancel.
            Listresults.Items(c - 1).SubItems.Add(Decimal.Truncate(CDec(maxdiff * 1.8)))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
            If maxdiff * 1.8 > 35 Then questionablevalues(1)
            c += 1

            Listresults.Items.Add("Max Temp. in Cap", c)
            ' An absolute temperature takes the full conversion, so 65 °C is listed as 149.
            Listresults.Items(c - 1).SubItems.Add(Decimal.Truncate(CDec(maximum * 1.8 + 32)))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
            If maximum * 1.8 + 32 > 158 Then questionablevalues(1)
            c += 1

            Listresults.Items.Add("Max Temp. Location: width", c)
            Listresults.Items(c - 1).SubItems.Add(Round(maxtemplocx / 0.3048, 2))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1

            Listresults.Items.Add("Max Temp. Location: depth", c)
            Listresults.Items(c - 1).SubItems.Add(Round(maxtemplocy / 0.3048, 2))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1
        End If
    End Sub
End Class
