Partial Public Class formrectfootingfinite
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The 1-D and 2-D completions hand over to the same display routine without reading e, so the
    ''' display path does not depend on how the run ended.
    ''' </summary>
    Public Sub backgroundCalculator1D_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Call showrunresults()
    End Sub

    Public Sub backgroundCalculator2D_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Call showrunresults()
    End Sub

    ''' <summary>
    ''' A 3-D run shows cross section 1; the frame lets the user pick another one.
    ''' </summary>
    Public Sub backgroundCalculator3D_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' The result list and charts are built before the cross-section controls are prepared.
        ' TabControl1_SelectedIndexChanged reads cmdxsection.Enabled to decide whether
        ' fraxsection2 may appear, so enabling it last keeps the frame hidden until a section can
        ' be shown.
        Call showrunresults()
        Call initializexsection()
        cmdxsection.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs once DoWork has returned, as formrectfootsoilfinite's RunWorkerCompleted.
    ''' </summary>
    Private Sub showrunresults()
        ' showcalculations draws the temperature, strength and maturity charts and switches off
        ' the three timers. The point picker is loaded next, so its core and edge arrays are sized
        ' to the run's slot count before any point is replayed.
        Call showcalculations()
        Call loadthermocouplepoints()
        ' The cracking-risk panel and chart are shown only when thermal stress analysis was
        ' requested. The flag set on frmGeneral records that a risk result now exists, and the
        ' else branch hides both controls left over from an earlier run.
        If performthermalstressanalysis Then
            pancrackingrisk.Show()
            Call showcrackingrisk()
            chtcrack.Show()
            formtoc.frmGeneral.crackingriskcalculated = True
        Else
            chtcrack.Hide()
            pancrackingrisk.Hide()
        End If
        ' showsteelCl receives whatever life-cycle time is currently set in nudlifecycletime on
        ' frmGeneral.
        Call showsteelCl(formtoc.frmGeneral.nudlifecycletime.Value)
        ' The progress indicators are hidden and stopcalculating is set only after every display
        ' above has been filled, which marks the run as finished for frminputcheck.
        lblcalculating.Visible = False
        prgcalculating.Visible = False
        formtoc.frminputcheck.stopcalculating = True
    End Sub

    ''' <summary>
    ''' Temperature, strength and maturity charts of the current section, as in
    ''' formrectprecastfinite. The strength chart needs a and b (Nurse-Saul) or fcult, taus and
    ''' betas (equivalent age); without them the prompt label shows instead.
    ''' </summary>
    Public Sub showcalculations()
        Dim nostrength As Boolean
        Call showdata()
        ' The radio button on frmmechanicalproperties picks which coefficients must be nonzero.
        ' Any one of them at zero skips showcompstrength, leaving chtfc and maxcompstrength as
        ' they were and showing the prompt label instead.
        If formtoc.frmmechanicalproperties.radnursesaul.Checked Then
            nostrength = (a = 0 Or b = 0)
        Else
            nostrength = (fcult = 0 Or taus = 0 Or betas = 0)
        End If
        lblentercompstrength.Visible = nostrength
        If Not nostrength Then Call showcompstrength()
        ' The maturity chart is drawn whatever the strength inputs are.
        chtmature.Show()
        Call showmaturity()
        cmdexportexcel.Enabled = True
        cmdcomparison.Enabled = True
        ' The progress form is hidden only when frminputcheck reports formfocus 2.
        If formtoc.frminputcheck.formfocus = 2 Then formtoc.frmprogress.Hide()
        formtoc.frmGeneral.showprintbutton = True
        atimer.Enabled = False
        btimer.Enabled = False
        ctimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Max, min and max-min temperature of the section per 300 s slot with the ambient air, as in
    ''' formrectfootsoilfinite; it records the peak, the largest difference and where they occur,
    ''' then lists the results.
    ''' </summary>
    Public Sub showdata()
        Dim localtemp, localtemp2 As Double
        Dim i, j, k As Integer
        ' With unittype 1, temperatures go from Celsius to Fahrenheit, e.g. 20 °C becomes 20 × 1.8
        ' + 32 = 68 °F. Temperature differences are scaled by tconv alone because the offset
        ' cancels.
        Dim tconv As Single = 1
        Dim toffset As Single = 0
        If formtoc.frmGeneral.unittype = 1 Then
            tconv = 1.8
            toffset = 32
        End If
        ' maximum, minimum and maxdiff run across all slots, while localtemp and localtemp2 are
        ' reset inside the slot loop.
        localtemp2 = 1000
        maxdiff = 0
        maximum = 0
        minimum = 1000

        With Chttemp
            ' The series are cleared and rebuilt on each call, so a repeated run does not append
            ' to the old curves.
            If .Series.Count > 0 Then .Series.Clear()
            For k = 0 To 3
                .Series.Add(k)
                .Series(k).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            Next
            .Series(0).Name = "Max Temp in x-section"
            .Series(1).Name = "Min Temp in x-section"
            .Series(2).Name = "Max Temp Difference in x-section"
            .Series(3).Name = "Ambient Temp"
            ' Slot 0 plots node (2, 1), the first concrete row and column, as both the maximum and
            ' the minimum, so the difference curve starts at 0.
            .Series(0).Points.AddXY(0, T(2, 1, 0) * tconv + toffset)
            .Series(1).Points.AddXY(0, T(2, 1, 0) * tconv + toffset)
            .Series(2).Points.AddXY(0, 0)
            .Series(3).Points.AddXY(0, Tinf(0) * tconv + toffset)
        End With

        ' There is one slot per 300 s, giving totaltime × 24 × 3600 / 300 slots (7 days gives
        ' 2016). Because 12 slots make an hour, k / 12 is the time in hours.
        For k = 1 To totaltime * 24 * 3600 / 300
            localtemp = -1000
            localtemp2 = 1000
            ' Only rows 2 to concbottom and columns 1 to concside are scanned. The strict
            ' comparisons keep the first node met on a tie, in row-major order.
            For i = 2 To concbottom
                For j = 1 To concside
                    If T(i, j, k) < localtemp2 Then
                        localtemp2 = T(i, j, k)
                        tempminloc(0) = i
                        tempminloc(1) = j
                    End If
                    If T(i, j, k) > localtemp Then
                        localtemp = T(i, j, k)
                        tempmaxloc(0) = i
                        tempmaxloc(1) = j
                    End If
                Next
            Next
            ' Grid indices become distances through xlocation and ylocation only when a slot sets
            ' a new overall peak.
            If localtemp > maximum Then
                maximum = localtemp
                maxtemplocx = xlocation(tempmaxloc(0), tempmaxloc(1))
                maxtemplocy = ylocation(tempmaxloc(0), tempmaxloc(1))
            End If
            If localtemp2 < minimum Then minimum = localtemp2
            With Chttemp
                .Series(0).Points.AddXY(k / 12, localtemp * tconv + toffset)
                .Series(1).Points.AddXY(k / 12, localtemp2 * tconv + toffset)
                .Series(2).Points.AddXY(k / 12, (localtemp - localtemp2) * tconv)
                .Series(3).Points.AddXY(k / 12, Tinf(k) * tconv + toffset)
            End With
            ' Gradient keeps each slot's max-min difference so the exports can write it beside the
            ' node temperatures.
            Gradient(k) = localtemp - localtemp2
            ' maximumtime, maxloc and minloc all come from the slot with the largest difference.
            ' They pair the hottest and coldest node of that one slot, not the place of the
            ' overall peak.
            If localtemp - localtemp2 > maxdiff Then
                maxdiff = localtemp - localtemp2
                maximumtime = k / 12
                maxloc(0) = xlocation(tempmaxloc(0), tempmaxloc(1))
                maxloc(1) = ylocation(tempmaxloc(0), tempmaxloc(1))
                minloc(0) = xlocation(tempminloc(0), tempminloc(1))
                minloc(1) = ylocation(tempminloc(0), tempminloc(1))
            End If
        Next

        With Chttemp
            ' For the one specification tested here, an eight-point limit curve from the table on
            ' frmGeneral is overlaid. Its y-values are differences, so only tconv is applied.
            If formtoc.frmGeneral.specificationtouse = "Iowa DOT 2018" Then
                .Series.Add(4)
                .Series(4).ChartType = DataVisualization.Charting.SeriesChartType.Line
                .Series(4).Name = "Iowa Temp. Diff. Limits"
                .Series(4).Color = Drawing.Color.Red
                For k = 0 To 7
                    .Series(4).Points.AddXY(formtoc.frmGeneral.IowaTempDiffLimits(k, 0), formtoc.frmGeneral.IowaTempDiffLimits(k, 1) * tconv)
                Next
            End If
            .Series(0).Color = Drawing.Color.Orange
            .Series(1).Color = Drawing.Color.Blue
            .Series(2).Color = Drawing.Color.Purple
            .Series(3).Color = Drawing.Color.Green
            .ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
            .ChartAreas(0).AxisX.Minimum = 0
            .ChartAreas(0).AxisX.Maximum = totaltime * 24
            .ChartAreas(0).AxisX.MajorTickMark.Interval = 12
            .ChartAreas(0).AxisY.Minimum = 0
            .ChartAreas(0).AxisY.Title = If(formtoc.frmGeneral.unittype = 1, "°F", "°C")
            ' The y-axis top is the converted peak truncated to tens plus 10, e.g. 67.4 gives 60 +
            ' 10 = 70, while a peak of exactly 70 gives 80.
            .ChartAreas(0).AxisY.Maximum = Decimal.Truncate((maximum * tconv + toffset) / 10) * 10 + 10
        End With

        ' The result list is filled by the 3-D or the 2-D routine according to is3d.
        If is3d() Then
            Call listshowresults3d()
        Else
            Call listshowresults2d()
        End If
    End Sub

    ''' <summary>
    ''' Max, min and max-min maturity of the section every 900 s, as in formrectfootsoilfinite.
    ''' maxmaturity ends as the rounded axis top.
    ''' </summary>
    Public Sub showmaturity()
        Dim maxmat, minmat As Double
        ' roundto sets the step of the axis top: 1000 degree-hours for the time-temperature
        ' factor, and 100 hours when equivalent age is selected.
        Dim roundto As Double = 1000
        maxmaturity = 0
        If chtmature.Series.Count > 0 Then chtmature.Series.Clear()
        For k As Integer = 0 To 2
            chtmature.Series.Add(k)
            chtmature.Series(k).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            chtmature.Series(k).Points.AddXY(0.0, 0.0)
        Next
        chtmature.Series(0).Name = "Max Maturity in member"
        chtmature.Series(1).Name = "Min Maturity in member"
        chtmature.Series(2).Name = "Max Maturity Difference"
        ' A point every 900 s spans three 300 s slots, so maturity is read at index dj × 3. dj / 4
        ' is the time in hours, e.g. dj = 8 gives index 24 at 2 h.
        For dj As Integer = 1 To totaltime * 24 * 3600 / 900
            maxmat = -1000.0
            ' The sentinels -1000 and 1e7 are replaced by the first node read in each step.
            minmat = 10000000.0
            For dn As Integer = 2 To concbottom
                For dm As Integer = 1 To concside
                    minmat = Math.Min(minmat, maturity(dn, dm, dj * 3))
                    maxmat = Math.Max(maxmat, maturity(dn, dm, dj * 3))
                Next
            Next
            chtmature.Series(0).Points.AddXY(dj / 4.0, maxmat)
            chtmature.Series(1).Points.AddXY(dj / 4.0, minmat)
            chtmature.Series(2).Points.AddXY(dj / 4.0, maxmat - minmat)
            ' maxmaturity follows the largest per-step maximum until it is rounded below.
            maxmaturity = Math.Max(maxmaturity, maxmat)
        Next
        With chtmature.ChartAreas(0)
            .AxisX.Title = "Time from Concrete Placement (Hrs)"
            .AxisX.Minimum = 0
            .AxisX.Maximum = totaltime * 24
            .AxisX.MajorTickMark.Interval = 24
            .AxisY.Minimum = 0
            If formtoc.frmmechanicalproperties.radequivalentage.Checked Then
                roundto = 100
                .AxisY.Title = "Equivalent Age (hrs)"
            ElseIf formtoc.frmGeneral.unittype = 1 Then
                .AxisY.Title = "Time-Temp. Factor (°F-hrs)"
            Else
                .AxisY.Title = "Time-Temp. Factor (°C-hrs)"
            End If
            ' The axis top rounds the maximum down to a multiple of roundto and adds one step,
            ' e.g. 2345 with roundto 1000 gives 2 × 1000 + 1000 = 3000.
            maxmaturity = Math.Truncate(CDec(maxmaturity / roundto)) * roundto + roundto
            .AxisY.Maximum = maxmaturity
        End With
    End Sub

    ''' <summary>
    ''' Max, min and area-weighted mean strength of the half section every 900 s, in psi or MPa.
    ''' </summary>
    Public Sub showcompstrength()
        Dim maxfc, minfc, avefc, area As Double
        Dim siconvert As Double = 1
        ' 145.038 is psi per MPa, so compressstrength holds MPa and only the English display is
        ' converted.
        If formtoc.frmGeneral.unittype = 1 Then siconvert = 145.038
        maxcompstrength = 0
        If chtfc.Series.Count > 0 Then chtfc.Series.Clear()
        For k As Integer = 0 To 2
            chtfc.Series.Add(k)
            chtfc.Series(k).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            chtfc.Series(k).Points.AddXY(0.0, 0.0)
        Next
        chtfc.Series(0).Name = "Max Comp. Strength in member"
        chtfc.Series(1).Name = "Min Comp. Strength in member"
        chtfc.Series(2).Name = "Ave. Comp. Strength in member"
        ' The same 900 s stepping as showmaturity is used: compressstrength is read at index dj ×
        ' 3 and plotted at dj / 4 hours.
        For dj As Integer = 1 To totaltime * 24 * 3600 / 900
            maxfc = -1000.0
            minfc = 1000000.0
            avefc = 0
            area = 0
            For dn As Integer = 2 To concbottom
                For dm As Integer = 1 To concside
                    minfc = Math.Min(minfc, compressstrength(dn, dm, dj * 3) * siconvert)
                    maxfc = Math.Max(maxfc, compressstrength(dn, dm, dj * 3) * siconvert)
                    ' Each node's strength is weighted by its cell area deltax × deltay, so
                    ' smaller boundary cells count less. The sum is divided by the total area once
                    ' the step's nodes are all added.
                    avefc = avefc + compressstrength(dn, dm, dj * 3) * deltax(dn, dm) * deltay(dn, dm) * siconvert
                    area = area + deltax(dn, dm) * deltay(dn, dm)
                Next
            Next
            chtfc.Series(0).Points.AddXY(dj / 4.0, maxfc)
            chtfc.Series(1).Points.AddXY(dj / 4.0, minfc)
            chtfc.Series(2).Points.AddXY(dj / 4.0, avefc / area)
            maxcompstrength = Math.Max(maxcompstrength, maxfc)
        Next
        With chtfc.ChartAreas(0)
            .AxisX.Title = "Time from Concrete Placement (Hrs)"
            .AxisX.Minimum = 0
            .AxisX.Maximum = totaltime * 24
            .AxisX.MajorTickMark.Interval = 24
            .AxisY.Minimum = 0
            If formtoc.frmGeneral.unittype = 1 Then
                ' In psi the axis top goes to the next 1000 with 1000-psi ticks, e.g. 4380 gives
                ' 5000. In MPa it goes to the next 10, e.g. 31.2 gives 40.
                maxcompstrength = Math.Truncate(CDec(maxcompstrength / 1000.0)) * 1000 + 1000
                .AxisY.Title = "Compressive Strength (psi)"
                .AxisY.MajorTickMark.Interval = 1000
            Else
                maxcompstrength = Math.Truncate(CDec(maxcompstrength / 10.0)) * 10 + 10
                .AxisY.Title = "Compressive Strength (MPa)"
            End If
            .AxisY.Maximum = maxcompstrength
        End With
    End Sub

    ''' <summary>
    ''' Sets up the point picker for the footing and replays the stored core and edge points, as
    ''' formRectangularCapfinite does.
    ''' </summary>
    Public Sub loadthermocouplepoints()
        ' unittype 0 selects metric units in the picker; every other value selects English.
        If formtoc.frmGeneral.unittype = 0 Then
            PointSelectionControl1.selectunits("Metric")
        Else
            PointSelectionControl1.selectunits("English")
        End If
        ' The footing's x and y dimensions set the picker's drawing size.
        PointSelectionControl1.Coeff_columnWidthLarge = x
        PointSelectionControl1.Coeff_columnHeightLarge = y
        ' The picker is one-dimensional only for shape Choice 2 with the 1-D option checked.
        ' Choice 2 also picks the plain footing layout, and any other choice picks the partially
        ' submerged one.
        PointSelectionControl1.onedimensional = formtoc.frmshape.Choice = 2 And formtoc.frmrectangularfooting.rad1danalysis.Checked
        If formtoc.frmshape.Choice = 2 Then
            PointSelectionControl1.selectComboBox("Rectangular Footing")
        Else
            PointSelectionControl1.selectComboBox("Partially Submerged Rectangular Footing")
        End If
        ' Each history gets one element more than the slot count, so the indices 1 to the slot
        ' count written by UpdatePoint fit. ReDim without Preserve also clears earlier histories
        ' before the stored corepoint and edgepoint are passed to reloadanalysis.
        ReDim coreTemps(totaltime * 24 * 3600 / 300 + 1)
        ReDim edgeTemps(totaltime * 24 * 3600 / 300 + 1)
        ReDim selectedTempDiff(totaltime * 24 * 3600 / 300 + 1)
        PointSelectionControl1.reloadanalysis(corepoint, edgepoint)
    End Sub

    ''' <summary>
    ''' The picked point is measured from the middle and down from the top; GetTempFunction reads
    ''' its temperature history from T for every 300 s slot.
    ''' </summary>
    Private Sub PointSelectionControl1_UpdatePoint(xPoint As Double, yPoint As Double, selectmycore As Boolean, Metric As Boolean) Handles PointSelectionControl1.UpdatePoint
        ' GetTempFunction is given the whole T array and the location tables; updateTime then
        ' moves it through the 300 s slots.
        Dim gt As New UserControls.GetTempFunction(xPoint, yPoint, 0, T, xlocation, ylocation, True)
        Dim temps() As Double
        ' temps refers to the same array as coreTemps or edgeTemps, so filling temps fills that
        ' point's history in place.
        If selectmycore Then
            corepoint.X = PointSelectionControl1.core.X
            corepoint.Y = PointSelectionControl1.core.Y
            temps = coreTemps
        Else
            edgepoint.X = PointSelectionControl1.edge.X
            edgepoint.Y = PointSelectionControl1.edge.Y
            temps = edgeTemps
        End If
        For i As Integer = 1 To totaltime * 24 * 3600 / 300
            gt.updateTime(i)
            temps(i) = gt.GetTemperatureRectCap
        Next
        ' The difference is recomputed for every slot after either point changes. A point never
        ' picked since the last ReDim still reads as zeros.
        For i As Integer = 1 To totaltime * 24 * 3600 / 300
            selectedTempDiff(i) = Math.Abs(coreTemps(i) - edgeTemps(i))
        Next
        Call updatethermocouplegraph()
    End Sub

    Public Sub updatethermocouplegraph()
        Dim tconv As Single = 1
        Dim toffset As Double = 0
        If chtthermocouple.Series.Count > 0 Then chtthermocouple.Series.Clear()
        For k As Integer = 0 To 2
            chtthermocouple.Series.Add(k)
            chtthermocouple.Series(k).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        Next
        chtthermocouple.Series(0).Name = "Core"
        chtthermocouple.Series(1).Name = "Edge"
        chtthermocouple.Series(2).Name = "Temp. Diff."
        ' Only absolute temperatures get the 32 offset; the difference series uses tconv alone.
        If formtoc.frmGeneral.unittype = 1 Then
            tconv = 1.8
            toffset = 32
            chtthermocouple.ChartAreas(0).AxisY.Title = "Temperature °F"
        Else
            chtthermocouple.ChartAreas(0).AxisY.Title = "Temperature °C"
        End If
        ' Each slot is 5 minutes, so i × 5 / 60 is the time in hours, e.g. slot 36 plots at 3 h.
        For i As Integer = 1 To totaltime * 24 * 3600 / 300
            chtthermocouple.Series(0).Points.AddXY(i * 5 / 60, coreTemps(i) * tconv + toffset)
            chtthermocouple.Series(1).Points.AddXY(i * 5 / 60, edgeTemps(i) * tconv + toffset)
            chtthermocouple.Series(2).Points.AddXY(i * 5 / 60, selectedTempDiff(i) * tconv)
        Next
        ' Series colors are set only inside this branch; otherwise the chart's default palette
        ' applies.
        If formtoc.frmGeneral.specificationtouse = "Iowa DOT 2018" Then
            chtthermocouple.Series.Add(3)
            chtthermocouple.Series(3).ChartType = DataVisualization.Charting.SeriesChartType.Line
            chtthermocouple.Series(3).Name = "Iowa Temp. Diff. Limits"
            For i As Integer = 0 To 7
                chtthermocouple.Series(3).Points.AddXY(formtoc.frmGeneral.IowaTempDiffLimits(i, 0), formtoc.frmGeneral.IowaTempDiffLimits(i, 1) * tconv)
            Next
            chtthermocouple.Series(0).Color = Drawing.Color.Orange
            chtthermocouple.Series(1).Color = Drawing.Color.Blue
            chtthermocouple.Series(2).Color = Drawing.Color.Purple
            chtthermocouple.Series(3).Color = Drawing.Color.Red
        End If
        chtthermocouple.ChartAreas(0).AxisX.Maximum = totaltime * 24
        chtthermocouple.ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
        chtthermocouple.ChartAreas(0).AxisX.Minimum = 0
    End Sub

    ''' <summary>
    ''' Only a finished 3-D run has cross sections to choose from, on the mix checks tab.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        If is3d() And cmdxsection.Enabled Then
            fraxsection2.Visible = True
            fraxsection2.BringToFront()
        Else
            Call hidexsection()
        End If
    End Sub

    Private Sub cmdcomparison_Click(sender As Object, e As EventArgs) Handles cmdcomparison.Click
        Call showcomparisontempdata()
    End Sub

    ''' <summary>
    ''' Peak section temperature per 300 s slot under the comparison title, as in
    ''' formRectangularCapfinite.
    ''' </summary>
    Public Sub showcomparisontempdata()
        Dim postprocess As New postprocessor
        Dim title As String = postprocess.getcomparisoncharttitle(formtoc.frmshape.Choice)
        ' stepmaxima is given the same row and column bounds and slot count as showdata, so the
        ' comparison covers the same concrete nodes.
        postprocess.showcomparisonchart(title, postprocess.stepmaxima(T, concbottom, concside, totaltime * 24 * 3600 / 300))
    End Sub

    Private Sub cmdexportexcel_Click(sender As Object, e As EventArgs) Handles cmdexportexcel.Click
        Dim dlgsave As New SaveFileDialog
        dlgsave.AddExtension = True
        dlgsave.DefaultExt = ".xls"
        dlgsave.Filter = "Excel files (*.xls)|*.xls|text files (*.txt)|*.txt"
        dlgsave.FilterIndex = 1
        dlgsave.RestoreDirectory = True
        If dlgsave.ShowDialog() = DialogResult.OK Then
            Try
                ' FilterIndex 1, the first filter entry, writes through Excel automation; any
                ' other index writes the text file. Exceptions from either export are shown in a
                ' message box instead of propagating.
                If dlgsave.FilterIndex = 1 Then
                    Call exportrectcolexcel(dlgsave.FileName)
                Else
                    Call exportrectcoltext(dlgsave.FileName)
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub cmdexportthermocouple_Click(sender As Object, e As EventArgs) Handles cmdexportthermocouple.Click
        Dim dlgsave As New SaveFileDialog
        dlgsave.AddExtension = True
        dlgsave.DefaultExt = ".xls"
        dlgsave.Filter = "Excel files (*.xls)|*.xls|text files (*.txt)|*.txt"
        dlgsave.FilterIndex = 1
        dlgsave.RestoreDirectory = True
        If dlgsave.ShowDialog() = DialogResult.OK Then
            Try
                If dlgsave.FilterIndex = 1 Then
                    ' The core and edge histories filled by UpdatePoint are handed to the picker's
                    ' own exporters.
                    Call PointSelectionControl1.exportthermocoupleexcel(coreTemps, edgeTemps, dlgsave.FileName)
                Else
                    Call PointSelectionControl1.exportthermocoupletext(coreTemps, edgeTemps, dlgsave.FileName)
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' One header line of node positions (width/depth in metres), then one line per 300 s slot
    ''' with the section's temperatures, Gradient and the ambient air, as in formrectprecastfinite.
    ''' </summary>
    Public Sub exportrectcoltext(ByVal filenamerectcol As String)
        Dim linedata As String = "Time"
        Try
            ' The file number 4 is fixed. Only an IOException is handled here, while other
            ' exceptions reach the Try in cmdexportexcel_Click.
            FileOpen(4, filenamerectcol, OpenMode.Output)
            PrintLine(4, "Distance is from the side face in the width direction/ from the top in the depth direction")
            For i As Integer = 2 To concbottom
                For j As Integer = 1 To concside
                    ' Each header entry is x/y rounded to 2 decimals, in the same row-major order
                    ' as the temperature columns written below.
                    linedata = linedata & " " & CStr(Math.Round(xlocation(i, j), 2)) & "/" & CStr(Math.Round(ylocation(i, j), 2))
                Next
            Next
            PrintLine(4, linedata & " Gradient Ambient")
            For slot As Integer = 1 To totaltime * 24 * 3600 / 300
                ' slot × 300 / 3600 is the time in hours, e.g. slot 6 gives 0.5.
                linedata = CStr(slot * 300 / 3600)
                For i As Integer = 2 To concbottom
                    For j As Integer = 1 To concside
                        linedata = linedata & " " & CStr(Math.Round(T(i, j, slot), 2))
                    Next
                Next
                PrintLine(4, linedata & " " & Gradient(slot) & " " & CStr(Math.Round(Tinf(slot), 2)))
            Next
            FileClose(4)
        Catch ex As System.IO.IOException
            MsgBox("Error 6. You have the file already open.  You must close the file in order to write over it.")
        End Try
    End Sub

    ''' <summary>
    ''' The same table written in one block through late-bound Excel automation.
    ''' </summary>
    Public Sub exportrectcolexcel(ByVal filenamerectcol As String)
        Dim objExcel, objBook, xlsheet As Object
        Dim col As Integer
        ' rows 2 to concbottom make concbottom - 1 rows, so cols is the number of concrete nodes
        ' written per slot.
        Dim rows As Integer = totaltime * 24 * 3600 / 300
        Dim cols As Integer = (concbottom - 1) * concside
        ' The bounds given are upper bounds, so the array has rows + 1 by cols + 4 elements. Data
        ' fill rows 0 to rows - 1: time, cols temperatures, then Gradient and Ambient.
        Dim arrData(rows, cols + 3) As Object
        For slot As Integer = 1 To rows
            ' The time is in hours, rounded to 3 decimals.
            arrData(slot - 1, 0) = Math.Round(slot * 300 / 3600, 3)
            col = 1
            For i As Integer = 2 To concbottom
                For j As Integer = 1 To concside
                    arrData(slot - 1, col) = Math.Round(T(i, j, slot), 2)
                    col = col + 1
                Next
            Next
            arrData(slot - 1, col) = Math.Round(Gradient(slot), 2)
            arrData(slot - 1, col + 1) = Math.Round(Tinf(slot), 2)
        Next
        ' CreateObject starts Excel through COM, and every call on objExcel, objBook and xlsheet
        ' is resolved at run time.
        objExcel = CreateObject("Excel.application")
        objBook = objExcel.workbooks.add
        xlsheet = objBook.worksheets(1)
        ' Rows 1 and 2 hold the note and the column headers, so the data block starts at A3.
        xlsheet.Cells(1, 1).value = "Distance is from the side face in the width direction/ from the top in the depth direction"
        xlsheet.Cells(2, 1).value = "Time"
        col = 2
        For i As Integer = 2 To concbottom
            For j As Integer = 1 To concside
                xlsheet.Cells(2, col).value = Math.Round(xlocation(i, j), 2) & "/" & Math.Round(ylocation(i, j), 2)
                col = col + 1
            Next
        Next
        xlsheet.Cells(2, col).value = "Gradient"
        xlsheet.Cells(2, col + 1).value = "Ambient"
        ' The whole array is assigned to one resized range in a single call rather than cell by
        ' cell.
        xlsheet.range("A3").resize(rows, cols + 3).value = arrData
        objBook.saveas(filenamerectcol)
        objExcel.quit()
    End Sub

    ''' <summary>
    ''' listtemps2d plus the distance of the shown cross section from the end of the footing.
    ''' </summary>
    Public Sub listtemps3d()
        Dim lengthfactor As Double = 1
        Call listtemps2d()
        ' With any unittype other than 0, lengths in metres are divided by 0.3048 to give feet.
        If formtoc.frmGeneral.unittype <> 0 Then lengthfactor = 1 / 0.3048
        Listresults.Items.Add("Cross Section Location: length", c)
        ' zlocation3d at node (2, 1) of the section chosen in nudxsection gives its distance along
        ' the footing.
        Listresults.Items(c - 1).SubItems.Add(Math.Round(zlocation3d(2, 1, CInt(nudxsection.Value)) * lengthfactor, 2))
        Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
        ' The new row is addressed as item c - 1, and c is advanced so later additions land after
        ' it.
        c += 1
    End Sub

End Class
