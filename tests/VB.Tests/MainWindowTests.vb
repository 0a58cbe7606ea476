''' <summary>
''' The main window's start-up resources, member type toolbars, File/Tools/Help menus, and the
''' stand-alone thermal stress window Main, through the program's own handlers.
''' </summary>
Public Class MainWindowTests
    ''' <summary>
    ''' A separate formtoc instance owns the menus and toolbars these tests click. The child forms
    ''' reached through the type name (frmGeneral, frmmaterialinputs and so on) are shared, so
    ''' whatever one test sets on them is still there for the next test unless it is restored in a
    ''' Finally block.
    ''' </summary>
    Private Shared ReadOnly toc As New HeatGeneration.formtoc
    Private Shared ReadOnly general As HeatGeneration.formGeneral = HeatGeneration.formtoc.frmGeneral
    ''' <summary>
    ''' The handlers and fields reached by reflection are non-public instance members, so both flags
    ''' are needed. With either flag missing, GetMethod and GetField return Nothing and the Invoke
    ''' or GetValue that follows throws.
    ''' </summary>
    Private Const flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    ''' <summary>
    ''' The search is depth first and checks each item's own text before its submenu, so the first
    ''' match in menu order wins. A miss returns Nothing, and the PerformClick that follows then
    ''' throws instead of failing an assertion.
    ''' </summary>
    Private Shared Function item(ByVal items As Menu.MenuItemCollection, ByVal text As String) As MenuItem
        For Each m As MenuItem In items
            If m.Text = text Then Return m
            Dim found = item(m.MenuItems, text)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The True argument searches nested containers as well, and the first hit is taken. An unknown
    ''' name yields an empty array, so indexing it throws IndexOutOfRangeException rather than
    ''' returning Nothing.
    ''' </summary>
    Private Shared Function control(ByVal form As Form, ByVal name As String) As Control
        Return form.Controls.Find(name, True)(0)
    End Function

    <Fact>
    Public Sub StartupFindsTheLicenceAndThePicturesByName()
        Dim eula As New HeatGeneration.EULADialog
        ' The Load handler is invoked directly and the dialog is never shown, so the licence text
        ' has to be filled by Load alone.
        GetType(HeatGeneration.EULADialog).GetMethod("EULADialog_Load", flags).Invoke(eula, New Object() {eula, EventArgs.Empty})
        Assert.StartsWith("LICENSE AGREEMENT", control(eula, "rtxtEULA").Text)
        ' Each resource stream is decoded and compared by pixel size, so a stream loaded under the
        ' wrong resource name fails here as a size mismatch.
        toc.loadpicturefilesfromresources()
        Assert.Equal(New Size(326, 314), Image.FromStream(general.rectangularcolumn).Size)
        Assert.Equal(New Size(500, 75), Image.FromStream(general.printheader).Size)
        Assert.Equal(New Size(779, 631), Image.FromStream(general.texasmap).Size)
        Assert.NotNull(general.ubeam)
        Assert.NotNull(HeatGeneration.formtoc.frmtitle.BackgroundImage)
    End Sub

    <Fact>
    Public Sub ShowmembertypesShowsOnlyTheBarOfTheChosenTypeFromAnyThread()
        ' The toolbars must exist before they are fetched by field name. The array order matches
        ' membertypeid 1 to 4, so bar index id - 1 belongs to member type id.
        toc.InitializeMyToolBar()
        Dim bars = {"toolBar1", "toolBarbridgedeck", "toolbarprecastbeams", "toolbarpavements"}.
            Select(Function(n) CType(GetType(HeatGeneration.formtoc).GetField(n, flags).GetValue(toc), ToolBar)).ToArray()
        ' Off the unshown main window, Visible reads each bar's own setting.
        For Each bar In bars
            toc.Controls.Remove(bar)
        Next
        ' Reading Handle creates the window on this thread. InvokeRequired only reports a
        ' cross-thread call once a handle exists, so the worker's call would otherwise not be
        ' recognised as cross-thread.
        Dim handle = toc.Handle
        For id = 1 To 4
            HeatGeneration.formtoc.frmmembertype.membertypeid = id
            Dim worker As New Threading.Thread(AddressOf toc.showmembertypes)
            worker.Start()
            ' Pumping messages while the worker is alive lets any call it marshals onto this
            ' thread complete. A plain Join could wait forever on a worker that is itself waiting
            ' for the UI thread.
            While worker.IsAlive
                Application.DoEvents()
            End While
            ' The expected array is built from comparisons. For id 2 it is {False, True, False,
            ' False}, meaning exactly one bar is visible.
            Assert.Equal({id = 1, id = 2, id = 3, id = 4}, bars.Select(Function(b) b.Visible).ToArray())
            ' The shown bar holds all its buttons, also where a button sits in one bar only.
            Assert.Equal({10, 10, 8, 8}(id - 1), bars(id - 1).Buttons.Count)
        Next
    End Sub

    <Fact>
    Public Sub ToolsItemsSetTheMethodAndSpecificationTheReadersUse()
        ' The specification menu items overwrite specificationtouse on the shared general form, so
        ' the value is saved here and put back in Finally.
        Dim spec = general.specificationtouse
        Try
            ' Rietveld and Bogue behave as a pair: clicking one clears the other's check mark and
            ' sets usebogueequations to match.
            item(toc.Menu.MenuItems, "Rietveld").PerformClick()
            Assert.False(HeatGeneration.formtoc.frmmaterialinputs.usebogueequations)
            Assert.False(item(toc.Menu.MenuItems, "Bogue (ASTM C 150)").Checked)
            item(toc.Menu.MenuItems, "Bogue (ASTM C 150)").PerformClick()
            Assert.True(HeatGeneration.formtoc.frmmaterialinputs.usebogueequations)
            Assert.False(item(toc.Menu.MenuItems, "Rietveld").Checked)

            Dim post As New HeatGeneration.postprocessor
            item(toc.Menu.MenuItems, "TxDOT 2004").PerformClick()
            ' specname is read back after each click, so it reports what the clicked item stored
            ' and not the menu's check state.
            Assert.Equal("TxDOT 2004", post.specname())
            item(toc.Menu.MenuItems, "Basic ASR & DEF prescriptive specifications").PerformClick()
            Assert.Equal("basic spec.", post.specname())
            item(toc.Menu.MenuItems, "Iowa 2018").PerformClick()
            Assert.Equal("Iowa 2018", post.specname())
            ' The three specification items exclude one another, so only the one clicked last
            ' stays checked.
            Assert.Equal({False, False, True}, {"Basic ASR & DEF prescriptive specifications", "TxDOT 2004", "Iowa 2018"}.Select(Function(t) item(toc.Menu.MenuItems, t).Checked).ToArray())

            ' The Iowa limits: 20 °F (11.1 °C) in the first day, 30 °F by the second day.
            Dim limits As Double(,) = general.iowatempdifflimits
            Assert.Equal(8, limits.GetLength(0))
            ' history(12 * 40) has 481 entries. Putting 12, which is above the 11.1 °C first-day
            ' figure, at index 120 makes the check return True. Putting 11 there and 16 (below 30
            ' °F, which is 16.7 °C) at index 360 makes it return False. So True here marks a limit
            ' that was exceeded.
            Dim history(12 * 40) As Double
            history(12 * 10) = 12
            Assert.True(New HeatGeneration.IowaSpecs().IowaTempLimits(limits, history))
            history(12 * 10) = 11
            history(12 * 30) = 16
            Assert.False(New HeatGeneration.IowaSpecs().IowaTempLimits(limits, history))
        Finally
            general.specificationtouse = spec
        End Try
    End Sub

    <Fact>
    Public Sub CementMethodSwitchLoadsThatMethodsChemistryAndHydration()
        ' File > New, mass concrete, OK.
        general.appstartuppath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)
        ' Resetting the defaults first makes the new file start from the built-in values, whatever
        ' earlier tests left on the shared forms.
        general.resetdefaults()
        ' The member type OK shows the toolbar of the program's main window.
        HeatGeneration.My.MyProject.Forms.formtoc.InitializeMyToolBar()
        item(toc.Menu.MenuItems, "New").PerformClick()
        CType(control(HeatGeneration.formtoc.frmmembertype, "radmassconcrete"), RadioButton).Checked = True
        CType(control(HeatGeneration.formtoc.frmmembertype, "cmdok"), Button).PerformClick()
        Dim material = HeatGeneration.formtoc.frmmaterialinputs
        Dim cement = control(material, "cbocementtype")
        ' This value is captured under Bogue so the end of the test can check that switching back
        ' restores it exactly.
        Dim bogue = material.hu
        item(toc.Menu.MenuItems, "Rietveld").PerformClick()
        Dim switched = {material.hu, material.actenergy, CDbl(CType(control(material, "nudalite"), NumericUpDown).Value)}
        ' The values are those choosing the cement type gives under Rietveld.
        Dim type = cement.Text
        ' Setting the text to empty and then back changes it twice, so the cement type change
        ' handlers run again under Rietveld even though the type itself is unchanged.
        cement.Text = ""
        cement.Text = type
        Assert.Equal({material.hu, material.actenergy, CDbl(CType(control(material, "nudalite"), NumericUpDown).Value)}, switched)
        ' This guard makes sure Rietveld actually changes the value; without it, the equality
        ' check above would prove nothing.
        Assert.NotEqual(bogue, material.hu)
        item(toc.Menu.MenuItems, "Bogue (ASTM C 150)").PerformClick()
        Assert.Equal(bogue, material.hu)
    End Sub

    ''' <summary>File > New, mass concrete, OK, then the mix's cement and water contents.</summary>
    Private Shared Function newmix(ByVal cement As String, ByVal water As String) As HeatGeneration.formmixtureproportioninputs
        general.appstartuppath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)
        general.resetdefaults()
        toc.loadpicturefilesfromresources()
        HeatGeneration.My.MyProject.Forms.formtoc.InitializeMyToolBar()
        ' The mix inputs are then written through the text boxes, so their change handlers run and
        ' update derived values such as the water to cementitious ratio and the top Dref box.
        item(toc.Menu.MenuItems, "New").PerformClick()
        CType(control(HeatGeneration.formtoc.frmmembertype, "radmassconcrete"), RadioButton).Checked = True
        CType(control(HeatGeneration.formtoc.frmmembertype, "cmdok"), Button).PerformClick()
        Dim mix = HeatGeneration.formtoc.frmmixtureproportioninputs
        control(mix, "txtcement").Text = cement
        control(mix, "txtwater").Text = water
        Return mix
    End Function

    <Fact>
    Public Sub CementTypeAndMethodKeepTheMixDref()
        ' w/cm 0.40: 2.17e-12 x exp(0.40 / 0.279) = 91.0 x 10^-13 m²/s.
        newmix("600", "240")
        Dim dref = CType(control(HeatGeneration.formtoc.frmcorrosioninputs, "nudtopD"), NumericUpDown)
        Assert.Equal(91D, dref.Value)
        ' Dref follows the mix alone. Neither a cement type change nor a method switch may move it
        ' away from the 91 that w/cm 240 / 600 = 0.40 gives.
        control(HeatGeneration.formtoc.frmmaterialinputs, "cbocementtype").Text = "Type I"
        Assert.Equal(91D, dref.Value)
        Try
            item(toc.Menu.MenuItems, "Rietveld").PerformClick()
            Assert.Equal(91D, dref.Value)
        Finally
            ' The calculation method is shared state, so Bogue is restored for the tests that
            ' follow.
            item(toc.Menu.MenuItems, "Bogue (ASTM C 150)").PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub ManualSurfaceChloridesConvertToMassPerVolume()
        ' The default mix weighs 564 + 220 + 1800 + 1100 = 3684 lb/yd³, so 1 % is 36.84 lb/yd³.
        newmix("564", "220")
        Dim corrosion = HeatGeneration.formtoc.frmcorrosioninputs
        Dim units = control(general, "cbochlorideunits")
        Dim csmax = CType(control(corrosion, "nudmaxCs"), NumericUpDown)
        Dim threshold = CType(control(corrosion, "nudtopClthresshold"), NumericUpDown)
        ' With manual surface chlorides ticked, nudmaxCs holds the typed value and can be
        ' converted when the units change.
        CType(control(corrosion, "chkmanualchloridesurface"), CheckBox).Checked = True
        Dim percent = threshold.Value
        Try
            ' Each pass converts from percent. For example, 0.5 % becomes 0.5 x 36.84 = 18.42
            ' lb/yd³, and the threshold captured above scales by the same factor.
            For Each cs In {0.1D, 0.5D}
                csmax.Value = cs
                units.Text = "Mass/Volume"
                Assert.Equal(CDbl(cs) * 36.84, CDbl(csmax.Value), 2)
                Assert.Equal(CDbl(percent) * 36.84, CDbl(threshold.Value), 2)
                ' Switching back to percent inside the loop makes the next pass's Mass/Volume
                ' choice a real text change, so the conversion runs again.
                units.Text = "Percent of Concrete"
            Next
        Finally
            units.Text = "Percent of Concrete"
        End Try
    End Sub

    <Fact>
    Public Sub UltraFineAshCountsInTheRatioAndLowersDref()
        Dim mix = newmix("500", "240")
        CType(control(mix, "chkultrafine"), CheckBox).Checked = True
        control(mix, "txtultrafine").Text = "100"
        ' 240 / (500 + 100) = 0.40, the ash counted as in the sack total.
        Assert.Equal(0.4, mix.watertocementitious)
        ' 16.7 % ash: 91.0 x (0.17 + 0.829 x exp(-16.7 / 6.07)) = 20.3.
        ' The box's text, as Mono's NumericUpDown can leave Value at an earlier text.
        Assert.Equal("20.3", control(HeatGeneration.formtoc.frmcorrosioninputs, "nudtopD").Text)
    End Sub

    <Fact>
    Public Sub CementContentUpdatesTheConstituentPlacementTemperature()
        Dim mix = newmix("564", "220")
        Dim construction = HeatGeneration.formtoc.frmconstructioninputs
        ' With constituent temperatures chosen, the placement temperature is computed from the
        ' mix. Changing the cement amount to 1200 therefore has to recompute it.
        CType(control(construction, "radconstituenttemperatures"), RadioButton).Checked = True
        control(mix, "txtcement").Text = "1200"
        Dim shown = construction.placementtemp
        ' Running freshtempcalc by hand must give the value already shown, which proves the
        ' txtcement handler had already updated placementtemp.
        HeatGeneration.formtoc.frmtempinputs.freshtempcalc()
        Assert.Equal(construction.placementtemp, shown)
    End Sub

    <Fact>
    Public Sub SealMixHydrationUsesTheSealMixAmounts()
        Dim mix = newmix("600", "220")
        Dim material = HeatGeneration.formtoc.frmmaterialinputs
        Try
            item(toc.Menu.MenuItems, "Rietveld").PerformClick()
            control(HeatGeneration.formtoc.frmprecastpanelmixproportions, "txtcement").Text = "500"
            ' The panel mix form's own cement box drives the seal values. The main mix is then
            ' given the same 500 so the two calculations can be compared directly.
            Dim seal = {material.sealalpha, material.sealactenergy}
            ' The main mix with the seal mix's amounts gets the same values.
            control(mix, "txtcement").Text = "500"
            Assert.Equal(seal, {material.alpha, material.actenergy})
        Finally
            item(toc.Menu.MenuItems, "Bogue (ASTM C 150)").PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub CoarseAggregateSharesPastAHundredLeaveTheFirstAtZero()
        newmix("600", "240")
        Dim material = HeatGeneration.formtoc.frmmaterialinputs
        ' The shares 60 + 60 add up to 120 %. The first share is held at 0 instead of going to
        ' -20.
        CType(control(material, "nudsecondcoarsepercent"), NumericUpDown).Value = 60
        CType(control(material, "nudthirdcoarsepercent"), NumericUpDown).Value = 60
        Assert.Equal(0D, CType(control(material, "nudfirstcoarsepercent"), NumericUpDown).Value)
        CType(control(material, "nudthirdcoarsepercent"), NumericUpDown).Value = 0
        ' With both other shares cleared, the first share takes the whole 100 %.
        CType(control(material, "nudsecondcoarsepercent"), NumericUpDown).Value = 0
        Assert.Equal(100D, CType(control(material, "nudfirstcoarsepercent"), NumericUpDown).Value)
    End Sub

    <Fact>
    Public Sub BlanketTimeBoxSetsTheBlanketCureTime()
        newmix("564", "220")
        Dim construction = HeatGeneration.formtoc.frmconstructioninputs
        CType(control(construction, "nudblankettime"), NumericUpDown).Value = 8
        Assert.Equal(8.0, construction.blanketcuretime)
    End Sub

    <Fact>
    Public Sub FileMenuOffersSaveAndPrintOnlyWithAnAnalysis()
        Dim opened = general.filebeenopened
        Dim menufile = item(toc.Menu.MenuItems, "File")
        ' The File menu's Select handler is invoked directly, with the File item as sender, in the
        ' way opening the menu would call it.
        Dim select_ = GetType(HeatGeneration.formtoc).GetMethod("mnufile_Select", flags)
        Try
            For Each state In {True, False}
                general.filebeenopened = state
                select_.Invoke(toc, New Object() {menufile, EventArgs.Empty})
                ' Save, Save As... and Print must all be enabled exactly when filebeenopened is
                ' True, and all be disabled when it is False.
                Assert.Equal({state, state, state}, {"Save", "Save As...", "Print"}.Select(Function(t) item(toc.Menu.MenuItems, t).Enabled).ToArray())
            Next
        Finally
            general.filebeenopened = opened
        End Try
    End Sub

    <Fact>
    Public Sub UserManualShipsBesideTheProgramAndOpens()
        general.appstartuppath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)
        Assert.True(IO.File.Exists(IO.Path.Combine(general.appstartuppath, "User Manual.txt")))
        item(toc.Menu.MenuItems, "View User Manual").PerformClick()
        ' Without a system viewer (Mono without xdg-open) the program shows the text itself.
        Dim viewer = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Text = "User Manual")
        ' When a system viewer opens the manual instead, no form with that caption exists and
        ' nothing more is checked.
        If viewer IsNot Nothing Then
            Assert.StartsWith("USER MANUAL", viewer.Controls(0).Text)
            viewer.Close()
        End If
    End Sub

    <Fact>
    Public Sub StressWindowGivesNoStressAtTheReferenceTemperatureAndStressForAGradient()
        Dim stress As New HeatGeneration.Main
        CType(control(stress, "lstNU"), ListBox).Items.Add("1")
        CType(control(stress, "lstNV"), ListBox).Items.AddRange({"1", "41"})
        ' fileloc is set by reflection in place of a file dialog, so the loading is read from the
        ' sample file copied beside the tests.
        GetType(HeatGeneration.Main).GetField("fileloc", flags).SetValue(stress, New IO.FileInfo(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Sample Thermal Loading.txt")))
        ' The OK handler runs the whole analysis before returning and writes ResultStress.txt
        ' under Application.StartupPath.
        GetType(HeatGeneration.Main).GetMethod("btnOK_Click", flags).Invoke(stress, New Object() {stress, EventArgs.Empty})
        Assert.Equal("Analysis Complete!", control(stress, "lblInfo").Text)
        ' Per step: "set,<step>", then "dnsol,<node>,s,<x|y|xy>,<stress>" for every node.
        Dim largest As New Dictionary(Of String, Double)
        Dim current = ""
        For Each line In IO.File.ReadLines(IO.Path.Combine(Application.StartupPath, "ResultStress.txt"))
            Dim fields = line.Split(","c)
            ' A set line opens a new step at 0, and each later line raises that step's largest
            ' absolute stress. The file must therefore begin with a set line, or the lookup by the
            ' empty key throws.
            If fields(0) = "set" Then current = fields(1) : largest(current) = 0 Else largest(current) = Math.Max(largest(current), Math.Abs(Val(fields(4))))
        Next
        ' Step 1 must be exactly 0, while the gradient step must exceed 1,000,000 in the file's
        ' stress units.
        Assert.Equal(0.0, largest("1"))
        Assert.True(largest("2") > 1000000.0)
    End Sub

    <Fact>
    Public Sub StressWindowTakesANodeFixedTwiceAndGivesEqualShearsAtOppositeCorners()
        Dim stress As New HeatGeneration.Main
        ' Node 1 is listed twice, and the analysis must still finish.
        CType(control(stress, "lstNU"), ListBox).Items.AddRange({"1", "1"})
        CType(control(stress, "lstNV"), ListBox).Items.AddRange({"1", "41"})
        GetType(HeatGeneration.Main).GetField("fileloc", flags).SetValue(stress, New IO.FileInfo(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Sample Thermal Loading.txt")))
        GetType(HeatGeneration.Main).GetMethod("btnOK_Click", flags).Invoke(stress, New Object() {stress, EventArgs.Empty})
        Assert.Equal("Analysis Complete!", control(stress, "lblInfo").Text)
        ' The step 2 loading is the same turned half a turn about the centre, so the top left
        ' (node 1) and bottom right (node 1681) corners take the same shear.
        Dim xy = IO.File.ReadLines(IO.Path.Combine(Application.StartupPath, "ResultStress.txt")).
            Where(Function(l) l.StartsWith("dnsol,1,s,xy,") Or l.StartsWith("dnsol,1681,s,xy,")).Select(Function(l) Val(l.Split(","c)(4))).ToArray()
        Assert.True(Math.Abs(xy(2)) > 100000.0)
        ' The two shears must agree within 0.1 % of the first. The failure message shows both
        ' values.
        Assert.True(Math.Abs(xy(2) - xy(3)) < 0.001 * Math.Abs(xy(2)), xy(2) & " " & xy(3))
    End Sub
End Class
