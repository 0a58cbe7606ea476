Partial Public Class formaci211
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' What the columns of aggregatesieve hold: percent passing the sieves 0 to 13, then the
    ''' aggregate's percent of its coarse or fine blend (14) and its specific gravity (15).
    ''' </summary>
    Private ReadOnly sievenames() As String = {"2 1/2 in.", "2 in.", "1 1/2 in.", "1 in.", "3/4 in.", "1/2 in.", "3/8 in.", "No. 4", "No. 8", "No. 16", "No. 30", "No. 50", "No. 100", "No. 200", "% of Blend", "Specific Gravity"}
    ''' <summary>
    ''' Openings of the sieves 0 to 13, in mm.
    ''' </summary>
    Private ReadOnly sievesizes() As Double = {63, 50, 37.5, 25, 19, 12.5, 9.5, 4.75, 2.36, 1.18, 0.6, 0.3, 0.15, 0.075}

#Region "Events"
    Private Sub formaci211_Load(sender As Object, e As EventArgs) Handles Me.Load
        nudwtob.Enabled = chkfixwtocm.Checked
        reloadsievecoarsedata()
        reloadsievefinedata()
        newFileSelected()
    End Sub

    Private Sub cbonumberstddevtests_TextChanged(sender As Object, e As EventArgs) Handles cbonumberstddevtests.TextChanged
        calctargetstrength()
        calcwatertocement()
        calccementitiousweights()
    End Sub

    ''' <summary>
    ''' A fixed w/cm is typed into nudwtob; otherwise it is chosen again from strength and air.
    ''' </summary>
    Private Sub chkfixwtocm_CheckedChanged(sender As Object, e As EventArgs) Handles chkfixwtocm.CheckedChanged
        nudwtob.Enabled = chkfixwtocm.Checked
        calcwatertocement()
        calccementitiousweights()
    End Sub

    Private Sub chkoptimizeaggregates_CheckedChanged(sender As Object, e As EventArgs) Handles chkoptimizeaggregates.CheckedChanged
        optimizegradation = True
        calccoarseagg()
    End Sub

    ''' <summary>
    ''' Reads the sieve grids back into aggregatesieve and blends the aggregates again.
    ''' </summary>
    Private Sub cmdupdateaggregates_Click(sender As Object, e As EventArgs) Handles cmdupdateaggregates.Click
        dgsievecoarse2.EndEdit()
        cmsievecoarse.EndCurrentEdit()
        dgsievefine2.EndEdit()
        cmsievefine.EndCurrentEdit()
        For gradingselector As Integer = 0 To 15
            For sieveselector As Integer = 1 To 3
                aggregatesieve(sieveselector, gradingselector) = CDbl(dtsievecoarse.Rows(gradingselector)(sieveselector))
            Next
            For sieveselector As Integer = 4 To 5
                aggregatesieve(sieveselector, gradingselector) = CDbl(dtsievefine.Rows(gradingselector)(sieveselector - 3))
            Next
        Next
        optimizegradation = True
        calccoarseagg()
    End Sub

    ''' <summary>
    ''' The mixture proportions report (buildmixtureproportionsreport) on the first sheet of an
    ''' Excel workbook, from row 1 and column 1.
    ''' </summary>
    Private Sub cmdexportreporttoexcel_Click(sender As Object, e As EventArgs) Handles cmdexportreporttoexcel.Click
        Dim SaveFile As New SaveFileDialog
        SaveFile.DefaultExt = ".xls"
        SaveFile.Filter = "Excel files (*.xls)|*.xls"
        If SaveFile.ShowDialog() = DialogResult.OK Then
            Dim outputtable(,) As String = buildmixtureproportionsreport()
            Dim xlApp = CreateObject("Excel.application")
            Dim xlWorkBook = xlApp.workbooks.add()
            Dim xlWorkSheet = xlWorkBook.worksheets(1)
            For rowcount As Integer = 1 To outputtable.GetUpperBound(0)
                For columncount As Integer = 1 To 3
                    xlWorkSheet.Cells(rowcount, columncount).value = outputtable(rowcount, columncount)
                Next
            Next
            xlWorkBook.saveas(SaveFile.FileName)
            xlApp.quit()
        End If
    End Sub

    ''' <summary>
    ''' This form's part of the SiteManager XML, under the same root as the full export.
    ''' </summary>
    Private Sub cmdexportsitemanager_Click(sender As Object, e As EventArgs) Handles cmdexportsitemanager.Click
        Dim SaveFile As New SaveFileDialog
        SaveFile.DefaultExt = ".xml"
        SaveFile.Filter = "xml files (*.xml)|*.xml"
        If SaveFile.ShowDialog() = DialogResult.OK Then
            Dim xmlsettings As New System.Xml.XmlWriterSettings
            xmlsettings.Indent = True
            Using sitemanagerwriter As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(SaveFile.FileName, xmlsettings)
                sitemanagerwriter.WriteStartElement("ConcreteWorks")
                If Me.Text = "Design of Mixture Proportion" Then
                    formtoc.sitemanageraci211form(sitemanagerwriter, "ACI211_Inputs", "frmaci211", Me)
                Else
                    formtoc.sitemanageraci211form(sitemanagerwriter, "Precast_Panel_ACI211_Inputs", "frmprecastpanelaci211", Me)
                End If
                sitemanagerwriter.WriteEndElement()
            End Using
        End If
    End Sub
#End Region

#Region "ACI 211.1 proportioning"
    ''' <summary>
    ''' After new defaults or a newly shown form: every step again, the aggregate blend included.
    ''' calcminfc gives the strengths, w/cm and cementitious weights; calcbasicwater the water and,
    ''' through it, the weights again and the aggregates.
    ''' </summary>
    Public Sub newFileSelected()
        dataloaded = True
        optimizegradation = True
        calcminfc()
        calcbasicwater()
    End Sub

    ''' <summary>
    ''' The nominal maximum aggregate size from the grading buttons, grouped as in calcbasicwater:
    ''' 0 to 5 for 2, 1 1/2, 1, 3/4, 1/2 and 3/8 in. It is also kept in maxsizearrayvalue, the
    ''' column of aggregatesieve of the sieve one size larger (the maximum size of the 0.45 power
    ''' curve); the nominal size is the column after it.
    ''' </summary>
    Private Function nominalmaxsizeindex() As Integer
        If radtwo.Checked Or rad357.Checked Then
            maxsizearrayvalue = 0
        ElseIf radonepointfive.Checked Or rad4.Checked Or rad467.Checked Then
            maxsizearrayvalue = 1
        ElseIf radone.Checked Or rad5.Checked Or rad56.Checked Or rad57.Checked Then
            maxsizearrayvalue = 2
        ElseIf radpoint75.Checked Or rad6.Checked Or rad67.Checked Then
            maxsizearrayvalue = 3
        ElseIf radpoint5.Checked Or rad7.Checked Then
            maxsizearrayvalue = 4
        Else
            maxsizearrayvalue = 5
        End If
        Return maxsizearrayvalue
    End Function

    ''' <summary>
    ''' ACI 211.1 Table 6.3.4(a): the w/cm for the target strength (psi, 2000 to 7000), in straight
    ''' lines between the tabled strengths and beyond the ends. The air-entrained column is used
    ''' when the air content is above the entrapped air of the aggregate size (Table 6.3.3). The
    ''' durability limit found by calcminfc (Tables 4.2.2 and 4.3.1) caps it. Nothing is changed
    ''' while the user fixes the w/cm.
    ''' </summary>
    Public Sub calcwatertocement()
        If chkfixwtocm.Checked = True Then Exit Sub

        Dim strengths() As Double = {2000, 3000, 4000, 5000, 6000, 7000}
        Dim entrappedair() As Double = {0.5, 1, 1.5, 2, 2.5, 3}
        Dim ratios() As Double
        If CDbl(nudair.Value) > entrappedair(nominalmaxsizeindex()) Then
            ratios = {0.74, 0.59, 0.48, 0.4, 0.32}
        Else
            ratios = {0.82, 0.68, 0.57, 0.48, 0.41, 0.33}
        End If
        Dim i As Integer = 0
        Do While i < ratios.Length - 2 AndAlso targetstrength > strengths(i + 1)
            i = i + 1
        Loop
        Dim wtocm As Double = ratios(i) + (ratios(i + 1) - ratios(i)) * (targetstrength - strengths(i)) / (strengths(i + 1) - strengths(i))
        If wtocm > minwbtemp Then
            wtocm = minwbtemp
        End If
        ' nudwtob shows two decimals and takes 0.15 to 1.
        wtocm = Math.Min(Math.Max(Math.Round(wtocm, 2), CDbl(nudwtob.Minimum)), CDbl(nudwtob.Maximum))
        minwb = wtocm
        nudwtob.Value = CDec(wtocm)
    End Sub

    ''' <summary>
    ''' The percent changes in water demand of the checked chemical admixtures and of the other
    ''' causes (air, aggregate shape, grading, mineral admixtures, other), added up and applied to
    ''' the basic water of calcbasicwater. The cementitious weights follow the new water.
    ''' </summary>
    Public Sub calcwateradjustment()
        wateradjustment = trkair.Value + trkaggshape.Value + trkgrading.Value + trkmineral.Value + trkother.Value
        If chktypeA.Checked Then
            wateradjustment = wateradjustment + trktypeA.Value
        End If
        If chkmidrange.Checked Then
            wateradjustment = wateradjustment + trkmidrange.Value
        End If
        If chktypeF.Checked Then
            wateradjustment = wateradjustment + trktypeF.Value
        End If
        adjustedwater = Math.Round(basicwater * (1 + wateradjustment / 100), 1)
        txtwater.Text = CStr(adjustedwater)

        calccementitiousweights()
    End Sub

    ''' <summary>
    ''' Cementitious material is the water over the w/cm, rounded as in nudwtob_ValueChanged. The
    ''' pozzolans and slag replace cement by weight, in the percents given; cement is the rest.
    ''' </summary>
    Public Sub calccementitiousweights()
        cement = Math.Round(adjustedwater / minwb)
        txtcement.Text = CStr(cement)

        cfashweight = cement * CDbl(nudcfa.Value) / 100
        ffashweight = cement * CDbl(nudffa.Value) / 100
        slagweight = cement * CDbl(nudslag.Value) / 100
        silicaweight = cement * CDbl(nudsilica.Value) / 100
        uffaweight = cement * CDbl(nuduffa.Value) / 100
        cementweight = cement - cfashweight - ffashweight - slagweight - silicaweight - uffaweight

        calccoarseagg()
    End Sub

    ''' <summary>
    ''' Absolute volumes in ft³ per cubic yard, as in calccoarseagg: water, cement, class C and F
    ''' fly ash, slag, silica fume and ultra fine fly ash (weight over specific gravity times 62.4
    ''' lb/ft³), then air (its percent of 27 ft³).
    ''' </summary>
    Private Function pastevolumes() As Double()
        Return {adjustedwater / (1 * 62.4), cementweight / (CDbl(nudsgcement.Value) * 62.4), cfashweight / (CDbl(nudsgcfa.Value) * 62.4),
            ffashweight / (CDbl(nudsgffa.Value) * 62.4), slagweight / (CDbl(nudsgslag.Value) * 62.4), silicaweight / (CDbl(nudsgsilica.Value) * 62.4),
            uffaweight / (CDbl(nudsguffa.Value) * 62.4), CDbl((nudair.Value / 100) * 27)}
    End Function

    ''' <summary>
    ''' ACI 211.1 without optimisation. Table 6.3.6 gives the dry-rodded volume of coarse aggregate
    ''' per unit volume of concrete for the nominal maximum size at a fineness modulus of the sand
    ''' of 2.40, less 0.01 for each 0.10 of fineness modulus above it; times 27 ft³ and the
    ''' dry-rodded unit weight it is the coarse weight per cubic yard. The fine aggregate fills the
    ''' rest of the cubic yard by absolute volume.
    ''' </summary>
    Public Sub calccoarseaggACI211()
        Dim coarsevolumefraction() As Double = {0.78, 0.75, 0.71, 0.66, 0.59, 0.5}

        coarseweight = (coarsevolumefraction(nominalmaxsizeindex()) - 0.1 * (CDbl(nudfineness.Value) - 2.4)) * 27 * CDbl(nuddryrodded.Value)
        coarsevol = coarseweight / (CDbl(nudsgcoarse.Value) * 62.4)
        finevol = 27 - pastevolumes().Sum() - coarsevol
        fineweight = finevol * CDbl(nudsgfine.Value) * 62.4

        lblcementweight2.Text = CStr(Math.Round(cementweight, 1))
        lblwaterweight2.Text = CStr(Math.Round(adjustedwater, 1))
        lblcashweight2.Text = CStr(Math.Round(cfashweight, 1))
        lblfashweight2.Text = CStr(Math.Round(ffashweight, 1))
        lblslagweight2.Text = CStr(Math.Round(slagweight, 1))
        lblsilicaweight2.Text = CStr(Math.Round(silicaweight, 1))
        lbluffaweight2.Text = CStr(Math.Round(uffaweight, 1))
        lblcoarseweight2.Text = CStr(Math.Round(coarseweight, 1))
        lblfineweight2.Text = CStr(Math.Round(fineweight, 1))

        calcpiechartbyvolume()
        calcpastepiechartbyvolume()
    End Sub

    ''' <summary>
    ''' The cubic yard by absolute volume: the paste parts and the two aggregates.
    ''' </summary>
    Public Sub calcpiechartbyvolume()
        Dim volumes As New List(Of Double)(pastevolumes())
        volumes.Add(coarsevol)
        volumes.Add(finevol)
        fillpiechart(chtvolume, volumes.ToArray(), {"water", "cement", "c ash", "f ash", "slag", "silica fume", "ultra fine", "air", "coarse agg", "fine agg"})
    End Sub

    ''' <summary>
    ''' The paste (water, cementitious materials and air) by absolute volume.
    ''' </summary>
    Public Sub calcpastepiechartbyvolume()
        fillpiechart(chtpastevolume, pastevolumes(), {"water", "cement", "c ash", "f ash", "slag", "silica fume", "ultra fine", "air"})
    End Sub

    ''' <summary>
    ''' Percent shares in the chart's pie series, labelled as in the mixture proportions pie;
    ''' zero shares get no label. Nothing is drawn until the form's data are loaded
    ''' (newFileSelected): the value changes of InitializeComponent come before the designer has
    ''' added the series.
    ''' </summary>
    Private Sub fillpiechart(cht As System.Windows.Forms.DataVisualization.Charting.Chart, volumes() As Double, names() As String)
        If dataloaded = False Then Exit Sub
        Dim sum As Double = volumes.Sum()
        cht.Series(0).Points.Clear()
        cht.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pie
        For i As Integer = 0 To volumes.Length - 1
            cht.Series(0).Points.AddY(volumes(i) / sum * 100)
            cht.Series(0).Points(i).LegendText = names(i)
            cht.Series(0).Points(i).IsValueShownAsLabel = (volumes(i) <> 0)
        Next
        cht.Series(0).LabelFormat = "{#'%'}"
    End Sub

    ''' <summary>
    ''' After an optimised blend: each aggregate's share of its coarse or fine blend goes to column
    ''' 14 of aggregatesieve (the report splits the weights by it), and the blended specific
    ''' gravities and the fineness modulus of the blended sand go to the Aggregate Properties
    ''' frame.
    ''' </summary>
    Public Sub updateaggregateproperties()
        Dim coarsepercent As Integer = optimizedgradation(0) + optimizedgradation(1) + optimizedgradation(2)
        Dim finepercent As Integer = optimizedgradation(3) + optimizedgradation(4)
        Dim specificgravity As Double
        Dim fineness As Double

        If coarsepercent > 0 Then
            specificgravity = 0
            For sieveselector As Integer = 1 To 3
                aggregatesieve(sieveselector, 14) = 100 * optimizedgradation(sieveselector - 1) / coarsepercent
                specificgravity = specificgravity + aggregatesieve(sieveselector, 14) * aggregatesieve(sieveselector, 15) / 100
            Next
            nudsgcoarse.Value = CDec(Math.Min(Math.Max(Math.Round(specificgravity, 2), CDbl(nudsgcoarse.Minimum)), CDbl(nudsgcoarse.Maximum)))
        End If

        If finepercent > 0 Then
            specificgravity = 0
            fineness = 0
            For sieveselector As Integer = 4 To 5
                aggregatesieve(sieveselector, 14) = 100 * optimizedgradation(sieveselector - 1) / finepercent
                specificgravity = specificgravity + aggregatesieve(sieveselector, 14) * aggregatesieve(sieveselector, 15) / 100
                ' Fineness modulus: cumulative percents retained on the 1 1/2 in., 3/4 in., 3/8 in.,
                ' No. 4, 8, 16, 30, 50 and 100 sieves, over 100.
                For Each gradingselector As Integer In {2, 4, 6, 7, 8, 9, 10, 11, 12}
                    fineness = fineness + (100 - aggregatesieve(sieveselector, gradingselector)) * aggregatesieve(sieveselector, 14) / 10000
                Next
            Next
            nudsgfine.Value = CDec(Math.Min(Math.Max(Math.Round(specificgravity, 2), CDbl(nudsgfine.Minimum)), CDbl(nudsgfine.Maximum)))
            nudfineness.Value = CDec(Math.Min(Math.Max(Math.Round(fineness, 2), CDbl(nudfineness.Minimum)), CDbl(nudfineness.Maximum)))
        End If

        reloadsievecoarsedata()
        reloadsievefinedata()
    End Sub
#End Region

#Region "Optimised gradation"
    ''' <summary>
    ''' Percent passing each sieve (0 to 13) of the blend; items 0-2 of the blend are coarse
    ''' aggregates 1-3 (rows 1-3 of aggregatesieve), items 3-4 fine aggregates 1-2 (rows 4-5).
    ''' </summary>
    Private Function combinedgradation(blend() As Integer) As Double()
        Dim passing(13) As Double
        For gradingselector As Integer = 0 To 13
            For sieveselector As Integer = 1 To 5
                passing(gradingselector) = passing(gradingselector) + blend(sieveselector - 1) * aggregatesieve(sieveselector, gradingselector) / 100
            Next
        Next
        Return passing
    End Function

    ''' <summary>
    ''' Tries every split of 100 percent, in whole percents, among the aggregates in use (those
    ''' with a specific gravity in column 15) and keeps the split whose combined gradation scores
    ''' lowest.
    ''' </summary>
    Private Function searchgradation(score As Func(Of Double(), Double)) As Integer()
        Dim inuse As New List(Of Integer)
        Dim best(5) As Integer
        Dim trial(5) As Integer
        Dim bestscore As Double = Double.MaxValue
        For sieveselector As Integer = 1 To 5
            If aggregatesieve(sieveselector, 15) > 0 Then inuse.Add(sieveselector - 1)
        Next
        If inuse.Count > 0 Then searchsplit(inuse, 0, 100, trial, best, bestscore, score)
        Return best
    End Function

    Private Sub searchsplit(inuse As List(Of Integer), position As Integer, remaining As Integer, trial() As Integer, best() As Integer, ByRef bestscore As Double, score As Func(Of Double(), Double))
        If position = inuse.Count - 1 Then
            trial(inuse(position)) = remaining
            Dim trialscore As Double = score(combinedgradation(trial))
            If trialscore < bestscore Then
                bestscore = trialscore
                trial.CopyTo(best, 0)
            End If
        Else
            For percent As Integer = 0 To remaining
                trial(inuse(position)) = percent
                searchsplit(inuse, position + 1, remaining - percent, trial, best, bestscore, score)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Percent of the aggregate retained on the No. 8 sieve that is also retained on the 3/8 in.
    ''' sieve (Shilstone's coarseness factor).
    ''' </summary>
    Private Function coarsenessfactor(passing() As Double) As Double
        Return 100 * (100 - passing(6)) / (100 - passing(8))
    End Function

    ''' <summary>
    ''' Percent passing the No. 8 sieve, plus 2.5 for every 94 lb of cementitious material above
    ''' 564 lb/yd³ (Shilstone's workability factor).
    ''' </summary>
    Private Function workabilityfactor(passing() As Double) As Double
        Return passing(8) + 2.5 * (cement - 564) / 94
    End Function

    ''' <summary>
    ''' 100 (d / D) ^ 0.45 for sieve gradingselector, D being the maximum size maxsizearrayvalue.
    ''' </summary>
    Private Function power45line(gradingselector As Integer) As Double
        Return 100 * (sievesizes(gradingselector) / sievesizes(maxsizearrayvalue)) ^ 0.45
    End Function

    Private Function percentretained(passing() As Double, gradingselector As Integer) As Double
        If gradingselector = 0 Then Return 100 - passing(0)
        Return passing(gradingselector - 1) - passing(gradingselector)
    End Function

    ''' <summary>
    ''' Coarseness factor chart (Shilstone): the blend nearest the middle of Zone II, coarseness
    ''' factor 60 and workability factor 35.
    ''' </summary>
    Public Function calcoptimizecoarseness() As Integer()
        Dim blend() As Integer = searchgradation(Function(passing) (coarsenessfactor(passing) - 60) ^ 2 + (workabilityfactor(passing) - 35) ^ 2)
        Dim passingblend() As Double = combinedgradation(blend)

        chtcoarseness.Series.Clear()
        plotseries(chtcoarseness, "Combined Aggregate", DataVisualization.Charting.SeriesChartType.Point, {coarsenessfactor(passingblend)}, {workabilityfactor(passingblend)})
        plotseries(chtcoarseness, "Zone II Middle", DataVisualization.Charting.SeriesChartType.Point, {60}, {35})
        chtcoarseness.ChartAreas(0).AxisX.Title = "Coarseness Factor"
        chtcoarseness.ChartAreas(0).AxisX.Minimum = 0
        chtcoarseness.ChartAreas(0).AxisX.Maximum = 100
        chtcoarseness.ChartAreas(0).AxisY.Title = "Workability Factor"
        chtcoarseness.Visible = True
        Return blend
    End Function

    ''' <summary>
    ''' Percent retained on each sieve (Shilstone): from the first sieve below the nominal maximum
    ''' size down to the No. 30 sieve every sieve should hold 8 to 18 percent. Percents outside
    ''' that band weigh 100 times more than the distance from its middle (13).
    ''' </summary>
    Public Function calcoptimizepercentretained() As Integer()
        Dim firstsieve As Integer = nominalmaxsizeindex() + 2
        Dim blend() As Integer = searchgradation(
            Function(passing)
                Dim trialscore As Double = 0
                For gradingselector As Integer = firstsieve To 10
                    Dim retained As Double = percentretained(passing, gradingselector)
                    trialscore = trialscore + 100 * (Math.Max(0, 8 - retained) ^ 2 + Math.Max(0, retained - 18) ^ 2) + (retained - 13) ^ 2
                Next
                Return trialscore
            End Function)
        Dim passingblend() As Double = combinedgradation(blend)
        Dim sievenumbers(13) As Double
        Dim retainedblend(13) As Double
        For gradingselector As Integer = 0 To 13
            sievenumbers(gradingselector) = gradingselector + 1
            retainedblend(gradingselector) = percentretained(passingblend, gradingselector)
        Next

        chtpercentretained.Series.Clear()
        plotseries(chtpercentretained, "Percent Retained", DataVisualization.Charting.SeriesChartType.Column, sievenumbers, retainedblend)
        plotseries(chtpercentretained, "8 %", DataVisualization.Charting.SeriesChartType.Line, {1, 14}, {8, 8})
        plotseries(chtpercentretained, "18 %", DataVisualization.Charting.SeriesChartType.Line, {1, 14}, {18, 18})
        chtpercentretained.ChartAreas(0).AxisX.Title = "Sieve (1 = 2 1/2 in. ... 7 = 3/8 in., 8 = No. 4 ... 14 = No. 200)"
        chtpercentretained.ChartAreas(0).AxisY.Title = "Percent Retained"
        chtpercentretained.Visible = True
        Return blend
    End Function

    ''' <summary>
    ''' 0.45 power chart: the blend nearest (least squares) to the straight line from 0 to 100
    ''' percent passing the maximum size, on the sieves up to it.
    ''' </summary>
    Public Function calcoptimizepower45() As Integer()
        Dim maxsieve As Integer = nominalmaxsizeindex()
        Dim blend() As Integer = searchgradation(
            Function(passing)
                Dim trialscore As Double = 0
                For gradingselector As Integer = maxsieve To 13
                    trialscore = trialscore + (passing(gradingselector) - power45line(gradingselector)) ^ 2
                Next
                Return trialscore
            End Function)
        Dim passingblend() As Double = combinedgradation(blend)
        Dim sizes As New List(Of Double)
        Dim blendline As New List(Of Double)
        Dim maximumline As New List(Of Double)
        For gradingselector As Integer = maxsieve To 13
            sizes.Add(sievesizes(gradingselector) ^ 0.45)
            blendline.Add(passingblend(gradingselector))
            maximumline.Add(power45line(gradingselector))
        Next

        chtpower45.Series.Clear()
        plotseries(chtpower45, "Combined Gradation", DataVisualization.Charting.SeriesChartType.Line, sizes.ToArray(), blendline.ToArray())
        plotseries(chtpower45, "0.45 Power Line", DataVisualization.Charting.SeriesChartType.Line, sizes.ToArray(), maximumline.ToArray())
        chtpower45.ChartAreas(0).AxisX.Title = "Sieve Size (mm) ^ 0.45"
        chtpower45.ChartAreas(0).AxisY.Title = "Percent Passing"
        chtpower45.Visible = True
        Return blend
    End Function

    Private Sub plotseries(cht As System.Windows.Forms.DataVisualization.Charting.Chart, name As String, charttype As DataVisualization.Charting.SeriesChartType, xvalues() As Double, yvalues() As Double)
        Dim newseries As DataVisualization.Charting.Series = cht.Series.Add(name)
        newseries.ChartType = charttype
        newseries.ChartArea = cht.ChartAreas(0).Name
        For i As Integer = 0 To xvalues.Length - 1
            newseries.Points.AddXY(xvalues(i), yvalues(i))
        Next
    End Sub
#End Region

#Region "Sieve grids"
    ''' <summary>
    ''' Refills the coarse aggregate grid from rows 1 to 3 of aggregatesieve: a grid row per
    ''' column of the table (the sieves, % of blend, specific gravity), a grid column per
    ''' aggregate.
    ''' </summary>
    Public Sub reloadsievecoarsedata()
        dtsievecoarse = sievetable(1, 3, "Coarse Agg. ")
        dgsievecoarse2.DataSource = dtsievecoarse
        cmsievecoarse = CType(BindingContext(dtsievecoarse), CurrencyManager)
    End Sub

    ''' <summary>
    ''' The same for the fine aggregate grid and rows 4 and 5.
    ''' </summary>
    Public Sub reloadsievefinedata()
        dtsievefine = sievetable(4, 5, "Fine Agg. ")
        dgsievefine2.DataSource = dtsievefine
        cmsievefine = CType(BindingContext(dtsievefine), CurrencyManager)
    End Sub

    Private Function sievetable(firstrow As Integer, lastrow As Integer, aggregatename As String) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("Sieve", GetType(String))
        For sieveselector As Integer = firstrow To lastrow
            dt.Columns.Add(aggregatename & (sieveselector - firstrow + 1), GetType(Double)).AllowDBNull = False
        Next
        For gradingselector As Integer = 0 To 15
            Dim row As DataRow = dt.NewRow()
            row(0) = sievenames(gradingselector)
            For sieveselector As Integer = firstrow To lastrow
                row(sieveselector - firstrow + 1) = aggregatesieve(sieveselector, gradingselector)
            Next
            dt.Rows.Add(row)
        Next
        dt.Columns(0).ReadOnly = True
        Return dt
    End Function
#End Region

End Class
