Partial Public Class formrectfootsoilfinite
    Inherits System.Windows.Forms.Form

#Region "variable definitions"

    'general variables for a foundation (non shape specific)
    ''---------chloride ingress information----------------
    ''---------thermal stress information------------------
    '----------maturity information--------------------
    '---------asr information----------------------


#End Region

#Region "Heat Generation And Chloride Ingress Sections"
    Public Sub showmaturity()
        'Calculate and draw maturity using chart tool

        Dim maxwholemat As Double
        Dim minwholemat As Double = 1000000.0
        Dim dn, dm, dj As Integer
        Dim concfactor, concadd As Single

        maxmaturity = 0.0
        If formtoc.frmGeneral.unittype = 1 Then
            concfactor = 1.8
            concadd = 32
        Else
            concfactor = 1
            concadd = 0
        End If

        ' set up series 1, 2 and 3 for maturity
        If Chtmature.Series.Count > 0 Then Chtmature.Series.Clear()
        Chtmature.Series.Add(0) 'adds series 1
        Chtmature.Series.Add(1) 'adds series 2
        Chtmature.Series.Add(2) 'adds series 3 for max diff

        'set the chart types for the series
        Chtmature.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        Chtmature.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        Chtmature.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Spline

        'Labels for the Legends
        Chtmature.Series(0).Name = "Max Maturity in member"
        Chtmature.Series(1).Name = "Min Maturity in member"
        Chtmature.Series(2).Name = "Max Maturity Difference"

        'plot the first member at time 0
        Chtmature.Series(0).Points.AddXY(0.0, 0.0)
        Chtmature.Series(1).Points.AddXY(0.0, 0.0)
        Chtmature.Series(2).Points.AddXY(0.0, 0.0)

        'number of time steps = data pour time in seconds/900. 900 is time increments.
        'loop through all times and plot max. and min. maturity
        For dj = 1 To (totaltime * 24 * 3600 / 900)
            ' Row 1 is left out. Rows 2 to concbottom and columns 1 to concside are scanned, as in
            ' the other charts.
            For dn = 2 To concbottom
                For dm = 1 To concside
                    If maturity(dn, dm, dj * 3) < minwholemat Then
                        minwholemat = maturity(dn, dm, dj * 3)
                    End If
                    If maturity(dn, dm, dj * 3) > maxwholemat Then
                        maxwholemat = maturity(dn, dm, dj * 3)
                    End If
                Next dm
            Next dn
            Chtmature.Series(0).Points.AddXY(dj / 4.0, maxwholemat)
            Chtmature.Series(1).Points.AddXY(dj / 4.0, minwholemat)
            Chtmature.Series(2).Points.AddXY(dj / 4.0, maxwholemat - minwholemat)

            If maxwholemat > maxmaturity Then
                maxmaturity = maxwholemat
            End If
            ' Reset after every step so each plotted point is that step's own extreme, not a
            ' running one. Only maxmaturity keeps the overall peak.
            maxwholemat = -1000.0
            minwholemat = 10000000.0
        Next dj

        With Chtmature.ChartAreas(0)
            .AxisX.Title = "Time from Concrete Placement (Hrs)"
            .AxisX.Minimum = 0
            .AxisX.Maximum = totaltime * 24
            .AxisY.Minimum = 0
            .AxisY.MajorTickMark.Enabled = (True)
            .AxisX.MajorTickMark.Interval = 24

            'Autoscaling
            If formtoc.frmGeneral.unittype = 1 Then
                If formtoc.frmmechanicalproperties.radequivalentage.Checked = True Then
                    .AxisY.Maximum = Math.Truncate(CDec(maxmaturity / 100.0)) * 100 + 100
                    ' maxmaturity is overwritten with the rounded axis top, so after this call it
                    ' no longer holds the raw peak. Rounding always adds a step: 347 becomes 400,
                    ' and exactly 300 also becomes 400.
                    maxmaturity = Math.Truncate(CDec(maxmaturity / 100.0)) * 100 + 100
                    .AxisY.Title = "Equivalent Age (hrs)"
                Else
                    .AxisY.Maximum = Math.Truncate(CDec(maxmaturity / 1000.0)) * 1000 + 1000
                    maxmaturity = Math.Truncate(CDec(maxmaturity / 1000.0)) * 1000 + 1000
                    .AxisY.Title = "Time-Temp. Factor (°F-hrs)"
                End If

            Else
                'Celsius on the y-axis
                If formtoc.frmmechanicalproperties.radequivalentage.Checked = True Then
                    .AxisY.Maximum = Math.Truncate(CDec(maxmaturity / 100.0)) * 100 + 100
                    maxmaturity = Math.Truncate(CDec(maxmaturity / 100.0)) * 100 + 100
                    .AxisY.Title = "Equivalent Age (hrs)"
                Else
                    .AxisY.Maximum = Math.Truncate(CDec(maxmaturity / 1000.0)) * 1000 + 1000
                    maxmaturity = Math.Truncate(CDec(maxmaturity / 1000.0)) * 1000 + 1000
                    .AxisY.Title = "Time-Temp. Factor (°C-hrs)"
                End If

            End If
        End With
    End Sub

    Public Sub showcompstrength()
        Dim maxstrengthwholemat As Double
        Dim minstrengthwholemat As Double = 10000.0
        Dim dn, dm, dj As Integer
        Dim concfactor, concadd, siconvert As Single
        Dim aveforcount, aveforchart As Double

        maxstrengthwholemat = 0.0
        minstrengthwholemat = 10000.0
        aveforchart = 0.0
        maxcompstrength = 0.0
        aveforcount = x * y
        If formtoc.frmGeneral.unittype = 1 Then
            concfactor = 1.8
            concadd = 32
            ' 1 MPa is 145.038 psi, so compressstrength holds MPa and is converted only for US
            ' units.
            siconvert = 145.038
        Else
            concfactor = 1
            concadd = 0
            siconvert = 1
        End If

        If formtoc.frmGeneral.unittype = 1 Then
            concfactor = 1.8
            concadd = 32
        Else
            concfactor = 1
            concadd = 0
        End If
        ' set up series 1, 2 and 3 for compressive strength
        If Chtfc.Series.Count > 0 Then Chtfc.Series.Clear()
        Chtfc.Series.Add(0) 'adds series 1
        Chtfc.Series.Add(1) 'adds series 2
        Chtfc.Series.Add(2) 'adds series 3 for average

        'set the chart types for the series
        Chtfc.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        Chtfc.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        Chtfc.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Spline

        'Labels for the Legends
        Chtfc.Series(0).Name = "Max Comp. Strength in member"
        Chtfc.Series(1).Name = "Min Comp. Strength in member"
        Chtfc.Series(2).Name = "Ave. Comp. Strength in member"


        'plot the first member at time 0
        Chtfc.Series(0).Points.AddXY(0.0, 0.0)
        Chtfc.Series(1).Points.AddXY(0.0, 0.0)
        Chtfc.Series(2).Points.AddXY(0.0, 0.0)

        'number of time steps = data pour time in seconds/900. 900 is time increments.
        'loop through all times and plot max., min. and average strength
        For dj = 1 To (totaltime * 24 * 3600 / 900)

            For dn = 2 To concbottom
                For dm = 1 To concside
                    If compressstrength(dn, dm, dj * 3) * siconvert < minstrengthwholemat Then
                        minstrengthwholemat = compressstrength(dn, dm, dj * 3) * siconvert
                    End If
                    If compressstrength(dn, dm, dj * 3) * siconvert > maxstrengthwholemat Then
                        maxstrengthwholemat = compressstrength(dn, dm, dj * 3) * siconvert
                    End If
                    ' Area-weighted sum over the elements. After the loop it is doubled and
                    ' divided by x*y, which gives the mean only when the element areas of rows 2
                    ' to concbottom add up to half of x*y. If x*y is zero the mean becomes
                    ' infinite or NaN.
                    aveforchart = compressstrength(dn, dm, dj * 3) * deltax(dn, dm) * deltay(dn, dm) * siconvert + aveforchart
                Next dm
            Next dn
            'convert average for chart to average over all FEs
            aveforchart = aveforchart * 2 / aveforcount
            Chtfc.Series(0).Points.AddXY(dj / 4.0, maxstrengthwholemat)
            Chtfc.Series(1).Points.AddXY(dj / 4.0, minstrengthwholemat)
            Chtfc.Series(2).Points.AddXY(dj / 4.0, aveforchart)

            If maxstrengthwholemat > maxcompstrength Then
                maxcompstrength = maxstrengthwholemat
            End If
            maxstrengthwholemat = -1000.0
            minstrengthwholemat = 1000000.0
            aveforchart = 0.0
        Next dj



        With Chtfc
            .ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
            .ChartAreas(0).AxisX.Minimum = 0
            .ChartAreas(0).AxisX.Maximum = totaltime * 24
            .ChartAreas(0).AxisY.Minimum = 0
            .ChartAreas(0).AxisY.MajorTickMark.Enabled = (True)
            .ChartAreas(0).AxisX.MajorTickMark.Interval = 24

            'Autoscaling
            If formtoc.frmGeneral.unittype = 1 Then
                ' As with maturity, maxcompstrength is replaced by the axis top. For example, 4350
                ' psi gives 5000 here and 32 MPa gives 40 below.
                .ChartAreas(0).AxisY.Maximum = Math.Truncate(CDec(maxcompstrength / 1000.0)) * 1000 + 1000
                maxcompstrength = Math.Truncate(CDec(maxcompstrength / 1000.0)) * 1000 + 1000
                .ChartAreas(0).AxisY.Title = "Compressive Strength (psi)"
                .ChartAreas(0).AxisY.MajorTickMark.Interval = 1000

                .ChartAreas(0).AxisY.MinorTickMark.Interval = 1000.0

            Else
                .ChartAreas(0).AxisY.Maximum = Math.Truncate(CDec(maxcompstrength / 10.0)) * 10 + 10
                maxcompstrength = Math.Truncate(CDec(maxcompstrength / 10.0)) * 10 + 10
                .ChartAreas(0).AxisY.Title = "Compressive Strength (MPa)"

            End If
        End With
    End Sub


    Public Sub showsteelCl(ByVal numyears As Double)
        'Draw chloride concentration plot for the steel section selected
        Dim dt As Integer    'number of time x axis
        Dim dm As Integer  'max number of y values
        Dim steelstep As Integer = 1
        ' dm is the upper bound of steelCl, not its length.
        dm = steelCl.GetUpperBound(0)
        ' set up series 1 for steel Cl concentration
        If Chtsteel.Series.Count > 0 Then Chtsteel.Series.Clear()
        Chtsteel.Series.Add(0) 'adds series 1

        'set the chart types for the series
        Chtsteel.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        Chtsteel.Series(0).Name = "Steel Cl Concentration"
        Chtsteel.ChartAreas(0).AxisX.Title = "Time (Yrs)"
        Chtsteel.ChartAreas(0).AxisX.Minimum = 0


        With Chtsteel
            .ChartAreas(0).AxisX.Minimum = 0
            .ChartAreas(0).AxisX.Maximum = numyears
            .ChartAreas(0).AxisY.Minimum = 0
            .ChartAreas(0).AxisY.MajorTickMark.Enabled = (True)
            .ChartAreas(0).AxisX.MajorTickMark.Interval = 12

            .ChartAreas(0).AxisY.Title = "Conc. (" + formtoc.frmcorrosioninputs.lblmaxCsunits.Text + ")"
            .ChartAreas(0).AxisY.Maximum = (formtoc.frmcorrosioninputs.nudmaxCs.Value)
        End With

        'plot the first member at time 0
        Chtsteel.Series(0).Points.AddXY(0.0, 0.0)

        'loop through all times and plot max. steel Cl concentration
        For dt = 0 To dm / steelstep - 1
            ' x runs from 0 at dt = 0 to numyears at dt = dm - 1. With dm = 101 and numyears = 50,
            ' dt = 50 plots at 25 years. dm must be above 1 or the division is by zero.
            Chtsteel.Series(0).Points.AddXY(dt * steelstep / (dm - 1) * numyears, steelCl(dt * steelstep))
            If steelCl(dt * steelstep) > Clthreshhold Then
                Chtsteel.Series(0).Points(dt + 1).Color = Color.Orange
            Else
                Chtsteel.Series(0).Points(dt + 1).Color = Color.Black
            End If
        Next dt

    End Sub

    Public Sub showcrackingrisk()
        Dim maximunT As Double 'Maximum temperature
        Dim mindiff As Double = 1000.0
        Dim crackriskindex As Integer 'value between 1 and 20 for the risk of cracking from thermal stress
        Dim dn, dm, dj As Integer


        Dim concfactor, concadd As Double

        Dim R As New postprocessor
        If formtoc.frmGeneral.unittype = 1 Then
            concfactor = 1.8
            concadd = 32
        Else
            concfactor = 1
            concadd = 0
        End If
        ' set up series 1 for % crack risk and series 2 for temp difference
        If Chtcrack.Series.Count > 0 Then Chtcrack.Series.Clear()
        Chtcrack.Series.Add(0) 'adds series 1
        Chtcrack.Series.Add(1) 'adds series 2

        'set the chart types for the series
        Chtcrack.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
        Chtcrack.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline

        'Labels for the Legends
        Chtcrack.Series(0).Name = "Max Cracking Probability In member"
        Chtcrack.Series(1).Name = "Max Temperature Difference"

        Chtcrack.Series(0).Color = Color.Blue
        Chtcrack.Series(1).Color = Color.Blue

        ' Risk columns use the right-hand axis and the temperature difference uses the left-hand
        ' one, so the two scales are set separately.
        Chtcrack.Series(0).YAxisType = DataVisualization.Charting.AxisType.Secondary
        Chtcrack.Series(1).YAxisType = DataVisualization.Charting.AxisType.Primary

        'plot the first member at time 0
        Chtcrack.Series(0).Points.AddXY(0.0, 0.0)
        Chtcrack.Series(1).Points.AddXY(0.0, 0.0)
        Chtcrack.Series(1).Points(0).Color = Color.Blue
        Chtcrack.Series(0).Points(0).Color = Color.Green
        'loop through all times and plot max. temp difference and cracking potential value
        For dj = 1 To (totaltime * 24 * 3600 / 900)
            For dn = 2 To concbottom
                For dm = 1 To concside
                    If T(dn, dm, dj * 3) < mindiff Then
                        mindiff = T(dn, dm, dj * 3)
                    End If
                    If T(dn, dm, dj * 3) > maximunT Then
                        maximunT = T(dn, dm, dj * 3)
                    End If
                Next dm
            Next dn
            crackriskindex = R.getcrackingindex(crackingrisk(dj * 3))
            Chtcrack.Series(0).Points.AddXY(dj / 4.0, crackriskindex)
            ' A temperature difference scales by concfactor alone, because the +32 offset applies
            ' only to absolute temperatures. A 12 °C difference plots as 21.6 °F.
            Chtcrack.Series(1).Points.AddXY(dj / 4.0, (maximunT - mindiff) * concfactor)

            ' Point 0 is the (0,0) start, so the point added for step dj has index dj.
            Chtcrack.Series(0).Points(dj).Color = R.getcrackingcolor(crackriskindex)
            maximunT = -1000.0
            mindiff = 1000.0

        Next dj

        With Chtcrack
            .ChartAreas(0).AxisX.Minimum = 0
            .ChartAreas(0).AxisX.Maximum = totaltime * 24
            .ChartAreas(0).AxisY.Minimum = 0
            .ChartAreas(0).AxisY.MajorTickMark.Enabled = (True)
        End With
        With Chtcrack
            .ChartAreas(0).AxisX.MajorTickMark.Interval = 24
            .ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"


            'Autoscaling
            If formtoc.frmGeneral.unittype = 1 Then
                .ChartAreas(0).AxisY2.Maximum = 5
                .ChartAreas(0).AxisY2.MajorTickMark.Interval = 10
                If (maxdiff * concfactor > 0) Then
                    ' Rounds to the next 10 away from zero: 21.6 gives 30. For a non-positive
                    ' value the else branch applies, so -15 gives -20.
                    .ChartAreas(0).AxisY.Maximum = Math.Truncate(maxdiff * concfactor / 10.0) * 10.0 + 10.0
                Else
                    .ChartAreas(0).AxisY.Maximum = Math.Truncate(maxdiff * concfactor / 10.0) * 10.0 - 10.0
                End If
                .ChartAreas(0).AxisY.MajorTickMark.Interval = 10


            End If
        End With

        With Chtcrack
            .ChartAreas(0).AxisY2.Title = "Cracking Potential"
            If formtoc.frmGeneral.unittype = 1 Then
                .ChartAreas(0).AxisY.Title = "Maximum Temperature Difference °F"
            Else
                .ChartAreas(0).AxisY.Title = "Maximum Temperature Difference °C"
            End If
        End With
    End Sub
#End Region

#Region "Results List Sections"
    Public Sub listshowresults()

        Dim R As New postprocessor

        'Sets up the Listview for the results list box
        Dim newfontbold As Font = New Font(Listresults.Font, Listresults.Font.Style Or FontStyle.Bold Or FontStyle.Underline)
        ' c is the row counter shared by the list helpers. Each helper takes it and returns the
        ' next value, so the calls must run in this order and each must reassign c. Items(c - 1)
        ' is the row just added because c starts at 1.
        c = 1
        Listresults.Items.Clear()
        Listresults.Items.Add("Results", c)
        Listresults.Items(c - 1).Font = newfontbold

        'Lists the temperature results
        c = c + 1

        'Calls up the Listtemps component to list the results:
        c = R.listtemps(Listresults, c, maxdiff, maximum, cement, Wc, True, Gradient)

        'Results for ASR
        passedasr = R.passasrspec(cement, flyf, flyc, slag, silica, ultrafine)
        specused = R.specname()

        c = R.listasr(Listresults, c, cement, flyf, flyc, slag, silica, ultrafine)

        'Results for Cl- ingress
        c = R.listClresults(Listresults, c, timetocorrosioninitiation, timetocorrosiondamage, newfontbold)

        'Results for cracking risk due to thermal stress
        If performthermalstressanalysis Then

            c = R.listcrackingresults(Listresults, c, crackingrisk, newfontbold)
        End If

        Listresults.Items.Add("", c) : c += 1

    End Sub

    Public Sub listshowresultsold()

        'Lists the results

        'Sets up the Listview for the results list box
        c = 1
        Listresults.Items.Clear()
        Listresults.Items.Add("Results", c)
        Listresults.Items(c - 1).Font = New Font(Listresults.Font, Listresults.Font.Style Or FontStyle.Bold Or FontStyle.Underline)

        'Lists the temperature results
        c = c + 1
        Call listtemps()

        'Lists the results for the ASR analysis
        Call listasr()

        Listresults.Items.Add("", c) : c += 1
    End Sub


#End Region

End Class
