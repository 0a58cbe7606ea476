''' <summary>
''' ACI 211 mixture design (formaci211), the SiteManager XML export and the pdf export of the
''' report (formtoc).
''' </summary>
Public Class PrintExportAci211Tests

    Private Shared Function Ctl(Of T As Control)(parent As Control, name As String) As T
        Return DirectCast(parent.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>
    ''' A No. 57 (1 in.) mix with a 3 in. slump, no water adjustments and the plain ACI 211
    ''' aggregate path (sand fineness modulus 2.60, dry-rodded unit weight 100 lb/ft³).
    ''' </summary>
    Private Shared Function NewMix(specified As Decimal, air As Decimal) As HeatGeneration.formaci211
        Dim frm As New HeatGeneration.formaci211
        Ctl(Of RadioButton)(frm, "rad57").Checked = True
        Ctl(Of ComboBox)(frm, "cbonumberstddevtests").Text = "Less than 15"
        Ctl(Of NumericUpDown)(frm, "nudspecifiedstrength").Value = specified
        Ctl(Of NumericUpDown)(frm, "nudair").Value = air
        Ctl(Of NumericUpDown)(frm, "nudslump").Value = 3
        Ctl(Of NumericUpDown)(frm, "nudfineness").Value = 2.6D
        Ctl(Of NumericUpDown)(frm, "nuddryrodded").Value = 100
        frm.newFileSelected()
        Return frm
    End Function

    ' 4000 psi needs 5200 psi (ACI 211.1 6.2.2.1); Table 6.3.4(a) between 5000 and 6000 psi.
    ' 6 % air is above the 1.5 % entrapped in 1 in. aggregate, 1 % is not.
    <Theory>
    <InlineData(4000, 6, 0.38)>
    <InlineData(4000, 1, 0.47)>
    <InlineData(3000, 6, 0.46)>
    Public Sub WaterCementRatioFollowsStrengthAndAirEntrainment(specified As Integer, air As Integer, expected As Double)
        Dim frm = NewMix(specified, air)
        Assert.Equal(expected, CDbl(Ctl(Of NumericUpDown)(frm, "nudwtob").Value), 2)
    End Sub

    <Fact>
    Public Sub DurabilityLimitCapsTheWaterCementRatio()
        ' 30 tests with no deviation: target = minimum f'c 4000 psi (low permeability) -> 0.57 from
        ' the table, capped at 0.50; a fixed w/cm is left alone.
        Dim frm As New HeatGeneration.formaci211
        Ctl(Of CheckBox)(frm, "chklowpermeability").Checked = True
        Ctl(Of NumericUpDown)(frm, "nudstandarddeviation").Value = 0
        Ctl(Of ComboBox)(frm, "cbonumberstddevtests").Text = "30 or more"
        Ctl(Of RadioButton)(frm, "rad57").Checked = True
        Ctl(Of NumericUpDown)(frm, "nudair").Value = 1
        frm.newFileSelected()
        Assert.Equal(0.5, CDbl(Ctl(Of NumericUpDown)(frm, "nudwtob").Value), 2)

        Ctl(Of CheckBox)(frm, "chkfixwtocm").Checked = True
        Ctl(Of NumericUpDown)(frm, "nudwtob").Value = 0.6D
        Ctl(Of CheckBox)(frm, "chkdeicing").Checked = True
        Assert.Equal(0.6, CDbl(Ctl(Of NumericUpDown)(frm, "nudwtob").Value), 2)
    End Sub

    <Fact>
    Public Sub MixingWaterFollowsSlumpSizeAndAdmixtures()
        Dim frm = NewMix(4000, 6)
        Dim water = Ctl(Of TextBox)(frm, "txtwater")
        Assert.Equal("319.5", water.Text)                       ' 1 in., 3 in. slump
        Ctl(Of CheckBox)(frm, "chktypeF").Checked = True        ' high-range reducer at -12 %
        Assert.Equal("281.2", water.Text)
        Ctl(Of CheckBox)(frm, "chktypeF").Checked = False
        Ctl(Of RadioButton)(frm, "radpoint375").Checked = True  ' 3/8 in. needs more water
        Assert.Equal("378.5", water.Text)
        ' Cementitious material = water / (w/cm)
        Assert.Equal(Math.Round(378.5 / CDbl(Ctl(Of NumericUpDown)(frm, "nudwtob").Value)), CDbl(Ctl(Of TextBox)(frm, "txtcement").Text))
    End Sub

    <Fact>
    Public Sub CoarseAggregateFollowsFinenessModulusAndFineFillsTheCubicYard()
        Dim frm = NewMix(4000, 6)
        Dim coarse = Ctl(Of Label)(frm, "lblcoarseweight2")
        Assert.Equal(0.69 * 27 * 100, CDbl(coarse.Text), 1)    ' Table 6.3.6, 1 in., FM 2.60
        Ctl(Of NumericUpDown)(frm, "nudfineness").Value = 2.8D
        Assert.Equal(0.67 * 27 * 100, CDbl(coarse.Text), 1)

        ' Absolute volumes add up to 27 ft³ (weights shown to 0.1 lb).
        Dim w = Function(name As String) CDbl(Ctl(Of Label)(frm, name).Text)
        Dim sg = Function(name As String) CDbl(Ctl(Of NumericUpDown)(frm, name).Value) * 62.4
        Dim volume = w("lblwaterweight2") / 62.4 + w("lblcementweight2") / sg("nudsgcement") + 6 * 0.27 +
            w("lblcoarseweight2") / sg("nudsgcoarse") + w("lblfineweight2") / sg("nudsgfine")
        Assert.Equal(27, volume, 1)

        Dim pie = Ctl(Of System.Windows.Forms.DataVisualization.Charting.Chart)(frm, "chtvolume").Series(0).Points
        Assert.Equal(10, pie.Count)
        Assert.Equal(100, pie.Sum(Function(p) p.YValues(0)), 6)
        Assert.Equal(8, Ctl(Of System.Windows.Forms.DataVisualization.Charting.Chart)(frm, "chtpastevolume").Series(0).Points.Count)
    End Sub

    <Fact>
    Public Sub OptimisedBlendFollowsThePower45Line()
        ' One coarse and one fine aggregate: the whole-percent split closest to the 0.45 power
        ' line is found, and the shares go to the aggregate properties.
        Dim frm = NewMix(4000, 6)
        Dim coarse() As Double = {100, 100, 100, 100, 70, 35, 15, 3, 1, 0, 0, 0, 0, 0}
        Dim fine() As Double = {100, 100, 100, 100, 100, 100, 100, 97, 82, 65, 40, 15, 3, 1}
        For i = 0 To 13
            frm.aggregatesieve(1, i) = coarse(i)
            frm.aggregatesieve(4, i) = fine(i)
        Next
        frm.aggregatesieve(1, 15) = 2.7
        frm.aggregatesieve(4, 15) = 2.6
        frm.reloadsievecoarsedata()
        frm.reloadsievefinedata()
        Ctl(Of RadioButton)(frm, "radoptimizepower45").Checked = True
        Ctl(Of CheckBox)(frm, "chkoptimizeaggregates").Checked = True

        Dim blend = frm.calcoptimizepower45()
        Assert.Equal(100, blend(0) + blend(3))
        Dim score = Function(c As Integer)
                        Dim s As Double = 0
                        For i = 2 To 13
                            Dim target = 100 * ({63, 50, 37.5, 25, 19, 12.5, 9.5, 4.75, 2.36, 1.18, 0.6, 0.3, 0.15, 0.075}(i) / 37.5) ^ 0.45
                            s += ((c * coarse(i) + (100 - c) * fine(i)) / 100 - target) ^ 2
                        Next
                        Return s
                    End Function
        For c = 0 To 100
            Assert.True(score(blend(0)) <= score(c))
        Next
        Assert.Equal(100, frm.aggregatesieve(1, 14))
        Assert.Equal(2.7, CDbl(Ctl(Of NumericUpDown)(frm, "nudsgcoarse").Value), 2)
        Assert.True(CDbl(Ctl(Of Label)(frm, "lblfineweight2").Text) > 0)
    End Sub

    <Fact>
    Public Sub SiteManagerExportWritesEverySectionToTheChosenFile()
        ' The main window's start-up, then a new mass concrete analysis with the default inputs.
        Dim toc = HeatGeneration.My.MyProject.Forms.formtoc
        HeatGeneration.formtoc.frmGeneral.appstartuppath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)
        toc.initializeuserinputs()
        toc.loadpicturefilesfromresources()
        HeatGeneration.formtoc.frmGeneral.resetdefaults()
        HeatGeneration.formtoc.frmmembertype.Show()
        Ctl(Of RadioButton)(HeatGeneration.formtoc.frmmembertype, "radmassconcrete").Checked = True
        Ctl(Of Button)(HeatGeneration.formtoc.frmmembertype, "cmdok").PerformClick()
        Dim xmlfile = IO.Path.GetTempFileName()
        toc.exportforsitemanager(xmlfile)
        Dim root = System.Xml.Linq.XDocument.Load(xmlfile).Root
        Assert.Equal({"General_Inputs", "Shape_Inputs", "Deck_Dimension_Inputs", "Mixture_Proportion_Inputs",
                      "Precast_Panel_Mixture_Proportion_Inputs", "ACI211_Inputs", "Precast_Panel_ACI211_Inputs",
                      "Material_Inputs", "Construction_Inputs", "Temperature_Inputs", "Environment_Inputs", "Corrosion_Inputs"},
                     root.Elements().Select(Function(x) x.Name.LocalName).ToArray())
        Assert.Equal(96, root.Element("ACI211_Inputs").Element("aggregate_sieve_values").Elements().Count())
        Assert.Equal(CStr(Ctl(Of NumericUpDown)(HeatGeneration.formtoc.frmaci211, "nudslump").Value), root.Element("ACI211_Inputs").Element("frmaci211.nudslump.Value").Value)

        ' Over a file another program holds open, the export says so in a message box instead of failing.
        Dim shown As Boolean = False
        Dim answer As New Timer With {.Interval = 200}
        AddHandler answer.Tick, Sub()
                                    For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                        answer.Stop()
                                        shown = True
                                        box.Close()
                                    Next
                                End Sub
        Using locked As New IO.FileStream(xmlfile, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.None)
            answer.Start()
            toc.exportforsitemanager(xmlfile)
        End Using
        Assert.True(shown)
        IO.File.Delete(xmlfile)
    End Sub

    <Fact>
    Public Sub SecondMixCancelGoesBackToTheMainMixture()
        ' The precast panel (or seal slab) mix, opened from the main mixture screen, has Cancel for Back.
        HeatGeneration.My.MyProject.Forms.formtoc.initializeuserinputs()
        Dim main = HeatGeneration.formtoc.frmmixtureproportioninputs
        Dim panel = HeatGeneration.formtoc.frmprecastpanelmixproportions
        main.Hide()
        panel.Show()
        Ctl(Of Button)(panel, "cmdback").PerformClick()
        Assert.True(main.Visible)
        Assert.False(panel.Visible)
    End Sub

    <Fact>
    Public Sub PdfExportWritesTheReportPages()
        ' Page settings, as for printing, need an installed printer.
        If Drawing.Printing.PrinterSettings.InstalledPrinters.Count = 0 Then Return
        Dim toc = HeatGeneration.My.MyProject.Forms.formtoc
        Dim header As New Bitmap(500, 75)
        Dim headerstream As New IO.MemoryStream
        header.Save(headerstream, Drawing.Imaging.ImageFormat.Png)
        HeatGeneration.formtoc.frmGeneral.printheader = headerstream
        HeatGeneration.formtoc.frmshape.Choice = 1
        Dim inputs = Ctl(Of ListView)(HeatGeneration.formtoc.frminputcheck, "ListView1")
        inputs.Items.Clear()
        For i = 1 To 80
            inputs.Items.Add(New ListViewItem({"input " & i, CStr(i), "unit"}))
        Next
        HeatGeneration.formtoc.frmGeneral.printtemp = True

        Dim pdffile = IO.Path.GetTempFileName()
        toc.exportpdf(pdffile)
        Dim pdftext = IO.File.ReadAllText(pdffile, Text.Encoding.GetEncoding(28591))
        Assert.StartsWith("%PDF", pdftext)
        ' 80 table rows need at least two pages, and the temperature graph one more.
        Assert.True(Text.RegularExpressions.Regex.Matches(pdftext, "/Type\s*/Page\b").Count >= 3)
        IO.File.Delete(pdffile)
    End Sub

End Class
