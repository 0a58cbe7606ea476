' Draws the results of a finite rectangular footing: a cracking-risk chart over time, a chart of
' chloride at the steel over years, a cross-section picker, and a results list. The chart methods
' clear their chart, rebuild its series from arrays shared across the partial class (T,
' crackingrisk, steelCl) and then set the axes. The list methods start from an empty Listresults.
' After each added row, c - 1 addresses that new row before c is advanced, so c stays one more
' than Items.Count. The postprocessor list methods take c and return the advanced value.
' questionablevalues relies on that rule to colour the newest row, so it must run before c is
' advanced.
Partial Public Class formrectfootingfinite
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Used only as the major tick interval of the time axis on the steel chart, which is in years.
    ''' </summary>
    Private Const steelheightbetweencrossbraces As Double = 12 'ft

    Public Sub showcrackingrisk()

        Dim crackindex As Integer

        Dim maxtemp As Double
        Dim mintemp As Double = 1000
        Dim cntr2 As Integer
        Dim cntr3 As Integer
        Dim cntr4 As Integer
        Dim stressanal As Double
        Dim T1 As Double
        Dim C1 As Double
        Dim postp As New postprocessor

        ' T1 converts a temperature difference to Fahrenheit (x1.8) when unittype is 1. A
        ' difference needs no 32 offset.
        If formtoc.frmGeneral.unittype = 1 Then
            T1 = 1.8
            C1 = 32
        Else
            T1 = 1
            C1 = 0
        End If

        ' Series are rebuilt on every call, so repeated calls do not stack old points.
        If chtcrack.Series.Count > 0 Then chtcrack.Series.Clear()
        chtcrack.Series.Add(0)
        chtcrack.Series.Add(1)

        chtcrack.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
        chtcrack.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        chtcrack.Series(0).Name = "Max Cracking Probability In member"
        chtcrack.Series(1).Name = "Max Temperature Difference"
        chtcrack.Series(0).Color = Drawing.Color.Green
        chtcrack.Series(1).Color = Drawing.Color.Blue
        ' The cracking index is plotted against the right-hand axis and the temperature difference
        ' against the left one.
        chtcrack.Series(0).YAxisType = DataVisualization.Charting.AxisType.Secondary
        chtcrack.Series(1).YAxisType = DataVisualization.Charting.AxisType.Primary
        chtcrack.Series(0).Points.AddXY(0, 0)
        chtcrack.Series(1).Points.AddXY(0, 0)
        chtcrack.Series(0).Points(0).Color = Drawing.Color.Blue


        ' Steps are 900 s (15 min) each and plotted at x = cntr4 / 4 hours. For totaltime = 2 days
        ' there are 2*24*3600/900 = 192 steps, and the last point lands at 48 h, matching
        ' AxisX.Maximum.
        For cntr4 = 1 To totaltime * 24 * 3600 / 900
            ' Scans the grid from row 2 to concbottom and column 1 to concside. It reads time
            ' index cntr4 * 3, so every third stored sample is plotted.
            For cntr2 = 2 To concbottom ' loops through the top of the rectangle
                For cntr3 = 1 To concside ' goes along the sides
                    If T(cntr2, cntr3, cntr4 * 3) < mintemp Then
                        mintemp = T(cntr2, cntr3, cntr4 * 3)
                    End If
                    If T(cntr2, cntr3, cntr4 * 3) > maxtemp Then
                        maxtemp = T(cntr2, cntr3, cntr4 * 3)
                    End If
                Next
            Next

            ' The same cntr4 * 3 index keeps the cracking value in step with the temperatures
            ' scanned above.
            crackindex = postp.getcrackingindex(crackingrisk(cntr4 * 3))


            chtcrack.Series(0).Points.AddXY(cntr4 / 4, crackindex)
            chtcrack.Series(0).Points(cntr4).Color = postp.getcrackingcolor(crackindex)
            ' The difference is taken within this step only, because max and min are reset right
            ' after.
            chtcrack.Series(1).Points.AddXY(cntr4 / 4, (maxtemp - mintemp) * T1)
            ' Resetting to -1000/1000 lets any real temperature replace them on the next step.
            maxtemp = -1000
            mintemp = 1000
        Next

        With chtcrack
            .ChartAreas(0).AxisX.Minimum = 0
            .ChartAreas(0).AxisX.Maximum = totaltime * 24
            .ChartAreas(0).AxisY.Minimum = 0
            .ChartAreas(0).AxisY.MajorTickMark.Enabled = True
            .ChartAreas(0).AxisX.MajorTickMark.Interval = 24
            .ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
            If formtoc.frmGeneral.unittype = 1 Then
                ' The secondary axis tops out at 5 for the cracking index.
                .ChartAreas(0).AxisY2.Maximum = 5
                .ChartAreas(0).AxisY2.MajorTickMark.Interval = 10
                If maxdiff * T1 > 0 Then
                    ' Rounds the peak difference up to the next multiple of 10 above it. For
                    ' maxdiff = 20 °C, 36 °F gives 3*10 + 10 = 40.
                    .ChartAreas(0).AxisY.Maximum = Math.Truncate(maxdiff * T1 / 10) * 10 + 10
                Else
                    .ChartAreas(0).AxisY.Maximum = Math.Truncate(maxdiff * T1 / 10) * 10 - 10
                End If

                .ChartAreas(0).AxisY.MajorTickMark.Interval = 10
            End If

            chtcrack.ChartAreas(0).AxisY2.Title = "Cracking Potential"
            If formtoc.frmGeneral.unittype = 1 Then
                chtcrack.ChartAreas(0).AxisY.Title = "Maximum Temperature Difference °F"
            Else
                chtcrack.ChartAreas(0).AxisY.Title = "Maximum Temperature Difference °C"
            End If

        End With

    End Sub

    Public Sub showsteelCl(ByVal numyears As Double)
        Dim x As Integer
        Dim ncPnts As Integer

        Dim cntr As Integer
        Dim cntr2 As Integer

        x = 1

        ' ncPnts is the highest index of steelCl.
        ncPnts = steelCl.GetUpperBound(0)

        If chtsteel.Series.Count > 0 Then chtsteel.Series.Clear()
        chtsteel.Series.Add(0)
        chtsteel.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        chtsteel.Series(0).Name = "Steel Cl Concentration"
        chtsteel.ChartAreas(0).AxisX.Title = "Time (Yrs)"
        chtsteel.ChartAreas(0).AxisX.Minimum = 0

        With chtsteel
            .ChartAreas(0).AxisX.Minimum = 0
            .ChartAreas(0).AxisX.Maximum = numyears
            .ChartAreas(0).AxisY.Minimum = 0
            .ChartAreas(0).AxisY.MajorTickMark.Enabled = True
            .ChartAreas(0).AxisX.MajorTickMark.Interval = steelheightbetweencrossbraces
            .ChartAreas(0).AxisY.Title = "Conc. (" & formtoc.frmcorrosioninputs.lblmaxCsunits.Text & ")"
            .ChartAreas(0).AxisY.Maximum = formtoc.frmcorrosioninputs.nudmaxCs.Value
        End With
        chtsteel.Series(0).Points.AddXY(0, 0)

        ' With x = 1 the loop runs cntr = 0 to ncPnts - 1. Each x value is cntr / (ncPnts - 1) *
        ' numyears, so the first sample sits at 0 and index ncPnts - 1 sits at numyears. For
        ' ncPnts = 100, sample 99 plots at numyears. At least two samples are needed so that
        ' ncPnts - 1 is not zero.
        For cntr = 0 To Math.Round((ncPnts / x) - 1, 0)
            chtsteel.Series(0).Points.AddXY(cntr * x / (ncPnts - 1) * numyears, steelCl(cntr * x))
            If steelCl(cntr * x) > Clthreshhold Then
                ' Points(cntr + 1) is the point just added, because the seeded (0,0) occupies
                ' index 0. Samples above Clthreshhold are drawn orange.
                chtsteel.Series(0).Points(cntr + 1).Color = Drawing.Color.Orange
            Else
                chtsteel.Series(0).Points(cntr + 1).Color = Drawing.Color.Black
            End If

        Next
    End Sub

    Private Sub cmdxsection_Click(sender As Object, e As EventArgs) Handles cmdxsection.Click
        ' Order matters: refresh the shown distance, convert the 3D results to a 2D slice at the
        ' chosen index, then redraw.
        showzdirectiondistance()
        convertcalcsto2d(nudxsection.Value)
        showcalculations()
    End Sub

    Public Sub initializexsection()

        fraxsection2.Visible = True
        fraxsection2.BringToFront()
        lblxsectionnumber.Visible = True
        nudxsection.Visible = True
        lbldistancexsection.Visible = True
        txtxsectiondistance.Visible = True
        lblxsectionunits.Visible = True
        lblxsectionunits.Text = formtoc.frmGeneral.unitlength
        ' Starts the picker at slice 1 and shows its distance straight away.
        nudxsection.Value = 1
        nudxsection.Maximum = O - 1
        showzdirectiondistance()

    End Sub

    Public Sub showzdirectiondistance()

        Dim y As Double

        If formtoc.frmGeneral.unittype = 1 Then
            y = 3.28084
        Else
            y = 1
        End If

        ' Reads the z position at fixed grid point (3,3) for the chosen slice. When unittype is 1
        ' it converts metres to feet (x3.28084) and rounds to one decimal.
        txtxsectiondistance.Text = Math.Round(zlocation3d(3 + 0, 3 + 0, nudxsection.Value) * y, 1)

    End Sub

    Public Sub hidexsection()
        fraxsection2.Visible = False
    End Sub

    Public Sub listasr()

        Dim postp As New postprocessor

        ' The result of the spec check is read from passedasr, which listshowresults2d sets. An
        ' ASR-susceptible mix gets its row flagged red.
        If passedasr = False Then

            Listresults.Items.Add("This mix is ASR susceptable as defined by:", c)
            Listresults.Items(c - 1).SubItems.Add("TxDOT")
            Call questionablevalues(1)
        Else

            Listresults.Items.Add("This mix is not ASR susceptable as defined by:", c)
            Listresults.Items(c - 1).SubItems.Add("TxDOT")

        End If
        ' One increment covers whichever row was added.
        c += 1

    End Sub

    Public Sub questionablevalues(ByVal numrows As Integer)
        ' numrows = 1 marks the newest row, provided c has not yet been advanced past it.
        Listresults.Items(c - numrows).BackColor = Drawing.Color.Red
        Listresults.Items(c - numrows).ForeColor = Drawing.Color.White
    End Sub

    Public Sub listshowresults2d()
        Dim lvlstyle As Font
        Dim postp As New postprocessor


        ' Bold underlined heading style, also passed to the postprocessor for its section
        ' headings.
        lvlstyle = New Font(Listresults.Font, Listresults.Font.Style Or Drawing.FontStyle.Underline Or Drawing.FontStyle.Bold)
        c = 1

        Listresults.Items.Clear()
        Listresults.Items.Add("Results", c)
        Listresults.Items(c - 1).Font = lvlstyle
        c = c + 1

        'list max temp diff and average Q
        c = postp.listtemps(Listresults, c, maxdiff, maximum, cement, Wc, True, Gradient)
        'asr, pass or not with spec
        passedasr = postp.passasrspec(cement, flyf, flyc, slag, silica, ultrafine)
        ' specused is read right after passasrspec, so it names the spec behind the passedasr just
        ' stored.
        specused = postp.specname
        c = postp.listasr(Listresults, c, cement, flyf, flyc, slag, silica, ultrafine)
        'steel and cracking
        c = postp.listClresults(Listresults, c, timetocorrosioninitiation, timetocorrosiondamage, lvlstyle)
        ' Cracking rows appear only when thermal stress analysis was run.
        If performthermalstressanalysis Then

            c = postp.listcrackingresults(Listresults, c, crackingrisk, lvlstyle)
        End If


        ' Adds a trailing blank row and keeps c one past the last row.
        Listresults.Items.Add("", c)
        c += 1

    End Sub
    Public Sub listshowresults2dold()
        'added a results table

        c = 1

        Listresults.Items.Clear()
        Listresults.Items.Add("Results", c)
        ' Same heading as listshowresults2d, but the rows are built locally by listtemps2d and
        ' listasr.
        Listresults.Items(c - 1).Font = New Drawing.Font(Listresults.Font, Listresults.Font.Style Or Drawing.FontStyle.Underline Or Drawing.FontStyle.Bold)
        c = c + 1

        'list max temp diff and average Q
        Call listtemps2d()

        'asr, pass or not with spec
        Call listasr()

        Listresults.Items.Add("", c)
        c += 1
    End Sub
    Public Sub listtemps2d()
        Listresults.Items.Add("At Time of Max Temp. Difference", c)
        c += 1

        ' With unittype 0 the stored values are shown as they are. Otherwise lengths are divided
        ' by 0.3048 (metres to feet) and temperatures are converted to Fahrenheit.
        If formtoc.frmGeneral.unittype = 0 Then
            Listresults.Items.Add("Max Temp. Location: width", c)
            Listresults.Items(c - 1).SubItems.Add(Math.Round(maxloc(0), 2))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1
            Listresults.Items.Add("Max Temp. Location: depth", c)
            Listresults.Items(c - 1).SubItems.Add(Math.Round(maxloc(1), 2))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1

            Listresults.Items.Add("Min Temp. Location: width", c)
            Listresults.Items(c - 1).SubItems.Add(Math.Round(minloc(0), 2))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1
            Listresults.Items.Add("Min Temp. Location: depth", c)
            Listresults.Items(c - 1).SubItems.Add(Math.Round(minloc(1), 2))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1

            Listresults.Items.Add("Max Temp. Difference", c)
            ' Decimal.Truncate drops the fraction, so 36.9 shows as 36.
            Listresults.Items(c - 1).SubItems.Add(Decimal.Truncate(maxdiff))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
            ' The limit check runs in Fahrenheit under both unit systems. maxdiff = 20 gives 36 >
            ' 35, so the row is flagged.
            If maxdiff * 1.8 > 35 Then Call questionablevalues(1)
            c += 1

            Listresults.Items.Add("Max Temp. in Cap", c)
            Listresults.Items(c - 1).SubItems.Add(Decimal.Truncate(maximum))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
            ' Flags the peak only above 158 °F. maximum = 70 gives exactly 158, so it is not
            ' flagged.
            If maximum * 1.8 + 32 > 158 Then Call questionablevalues(1)
            c += 1

            ' These location rows come from maxtemplocx and maxtemplocy, not from maxloc as in the
            ' rows above.
            Listresults.Items.Add("Max Temp. Location: width", c)
            Listresults.Items(c - 1).SubItems.Add(Math.Round(maxtemplocx, 2))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1

            Listresults.Items.Add("Max Temp. Location: depth", c)
            Listresults.Items(c - 1).SubItems.Add(Math.Round(maxtemplocy, 2))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1

        Else

            Listresults.Items.Add("Max Temp. Location: width", c)
            Listresults.Items(c - 1).SubItems.Add(Math.Round(maxloc(0) / 0.3048, 2))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1
            Listresults.Items.Add("Max Temp. Location: depth", c)
            Listresults.Items(c - 1).SubItems.Add(Math.Round(maxloc(1) / 0.3048, 2))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1

            Listresults.Items.Add("Min Temp. Location: width", c)
            Listresults.Items(c - 1).SubItems.Add(Math.Round(minloc(0) / 0.3048, 2))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1
            Listresults.Items.Add("Min Temp. Location: depth", c)
            Listresults.Items(c - 1).SubItems.Add(Math.Round(minloc(1) / 0.3048, 2))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1

            Listresults.Items.Add("Max Temp. Difference", c)
            ' Only the difference is scaled by 1.8, because a temperature difference has no 32
            ' offset.
            Listresults.Items(c - 1).SubItems.Add(Decimal.Truncate(maxdiff * 1.8))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
            If maxdiff * 1.8 > 35 Then Call questionablevalues(1)
            c += 1

            Listresults.Items.Add("Max Temp. in Cap", c)
            ' The absolute peak temperature needs the full conversion, x1.8 + 32.
            Listresults.Items(c - 1).SubItems.Add(Decimal.Truncate(maximum * 1.8 + 32))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
            If maximum * 1.8 + 32 > 158 Then Call questionablevalues(1)
            c += 1

            Listresults.Items.Add("Max Temp. Location: width", c)
            Listresults.Items(c - 1).SubItems.Add(Math.Round(maxtemplocx / 0.3048, 2))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1
            Listresults.Items.Add("Max Temp. Location: depth", c)
            Listresults.Items(c - 1).SubItems.Add(Math.Round(maxtemplocy / 0.3048, 2))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1

        End If

    End Sub

    Public Sub listshowresults3d()
        Dim postp As New postprocessor
        Dim lvlstyle As Font
        lvlstyle = New Font(Listresults.Font, Listresults.Font.Style Or Drawing.FontStyle.Underline Or Drawing.FontStyle.Bold)
        c = 1

        Listresults.Items.Clear()
        Listresults.Items.Add("Results", c)
        Listresults.Items(c - 1).Font = lvlstyle
        c = c + 1

        ' The 3D list has the same sections as the 2D one, except that passedasr and specused are
        ' not stored here and no cracking rows are added.
        c = postp.listtemps(Listresults, c, maxdiff, maximum, cement, Wc, True, Gradient)
        c = postp.listasr(Listresults, c, cement, flyf, flyc, slag, silica, ultrafine)
        c = postp.listClresults(Listresults, c, timetocorrosioninitiation, timetocorrosiondamage, lvlstyle)

        If formtoc.frmmechanicalproperties.chkcalculatethermalstresses.Checked And formtoc.frmmechanicalproperties.radequivalentage.Checked Then

        End If

        Listresults.Items.Add("", c)
        c += 1

    End Sub
    Public Sub listshowresults3dold()
        'added a results table
        c = 1
        ' Heading and trailing blank row match the other list builders, with the rows in between
        ' built by listtemps3d and listasr.
        Listresults.Items.Clear()
        Listresults.Items.Add("Results", c)
        Listresults.Items(c - 1).Font = New Drawing.Font(Listresults.Font, Listresults.Font.Style Or Drawing.FontStyle.Underline Or Drawing.FontStyle.Bold)
        c = c + 1

        'list max temp diff and average Q
        Call listtemps3d()

        'asr, pass or not with spec
        Call listasr()

        Listresults.Items.Add("", c)
        c += 1
    End Sub
End Class
