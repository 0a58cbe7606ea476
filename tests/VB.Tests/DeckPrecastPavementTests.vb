''' <summary>
''' The bridge deck, the Type IV girder, the box and U beams and the pavement analysed from the
''' input check as a user starts them, and the deck's chloride service life through diffusion1D.
''' The forms are the program's shared instances.
''' </summary>
Public Class DeckPrecastPavementTests
    Private Shared ReadOnly general As HeatGeneration.formGeneral = HeatGeneration.formtoc.frmGeneral
    ' The main window is the program's default formtoc instance, which the member type OK uses.
    Private Shared ReadOnly toc As HeatGeneration.formtoc = maintoc()
    Private Shared ReadOnly deck As HeatGeneration.form1Dresults = HeatGeneration.formtoc.frm1Dresults
    ' A fresh folder for this run's files.
    Private Shared ReadOnly folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName

    Private Const members As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance

    ''' <summary>The main window with the stations, pictures and toolbars it loads when it starts.</summary>
    Private Shared Function maintoc() As HeatGeneration.formtoc
        Dim my = GetType(HeatGeneration.formtoc).Assembly.GetType("HeatGeneration.My.MyProject")
        Dim forms = my.GetProperty("Forms", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        Dim main As HeatGeneration.formtoc = forms.GetType().GetProperty("formtoc").GetValue(forms)
        HeatGeneration.formtoc.frmGeneral.appstartuppath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)
        ' While the program runs, closing an input or result window only hides it.
        HeatGeneration.formtoc.frmGeneral.programclose = True
        main.weatherfilenames()
        main.loadpicturefilesfromresources()
        main.InitializeMyToolBar()
        Return main
    End Function

    ' The controls are Friend members of the program, so they are found by name.
    Private Shared Function control(ByVal form As Object, ByVal name As String) As Object
        Return form.GetType().GetProperty(name, members).GetValue(form)
    End Function

    Private Shared Function field(Of V)(ByVal form As Object, ByVal name As String) As V
        Return CType(form.GetType().GetField(name, members).GetValue(form), V)
    End Function

    Private Shared Function series(ByVal chart As Object, ByVal index As Integer) As Double()
        Return CType(chart, DataVisualization.Charting.Chart).Series(index).Points.Select(Function(p) p.YValues(0)).ToArray()
    End Function

    ''' <summary>
    ''' A new analysis of the member type and shape choice: three December days at the Houston
    ''' station, concrete placed at 70 °F, Nurse-Saul strength fc = 3500 log10(M) - 8000 psi.
    ''' </summary>
    Private Shared Sub newanalysis(ByVal membertype As String, ByVal choice As Integer)
        general.appstartuppath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)
        general.resetdefaults()
        weather()
        toc.GetType().GetMethod("mnunew_Click", members).Invoke(toc, New Object() {toc, EventArgs.Empty})
        control(HeatGeneration.formtoc.frmmembertype, membertype).Checked = True
        control(HeatGeneration.formtoc.frmmembertype, "cmdok").PerformClick()
        HeatGeneration.formtoc.frmshape.optshape(choice)
        weather()
        general.specificationtouse = "basicspecs"
        control(HeatGeneration.formtoc.frmconstructioninputs, "radmanualplacement").Checked = True
        control(HeatGeneration.formtoc.frmconstructioninputs, "txtplacementtemp").Text = "70"
        HeatGeneration.formtoc.frmmechanicalproperties.a = -8000
        HeatGeneration.formtoc.frmmechanicalproperties.b = 3500
    End Sub

    Private Shared Sub weather()
        control(general, "cboprojectlocation").Text = "TX, Houston"
        control(general, "MonthCalendar1").SelectionStart = New Date(2023, 12, 1)
        control(general, "nudtempduration").Value = 3
        HeatGeneration.formtoc.frmenvironment.calcweather()
    End Sub

    ''' <summary>Starts the calculation from the input check and waits for the result form.</summary>
    Private Shared Function analyse(Of F As Form)(ByVal results As F) As F
        ' The worker reports back through the thread's context, which on the program's UI thread is
        ' the Windows Forms one.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        HeatGeneration.formtoc.frminputcheck.Show()
        control(HeatGeneration.formtoc.frminputcheck, "cmdnext").PerformClick()
        Dim label As Label = control(results, "lblcalculating")
        Dim watch = Diagnostics.Stopwatch.StartNew()
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop Until (Not label.Visible And Not HeatGeneration.formtoc.frminputcheck.Visible) Or watch.Elapsed.TotalMinutes > 10
        Assert.False(label.Visible, "the analysis did not finish")
        Return results
    End Function

    ''' <summary>Hydration heats the member above its placement temperature; maturity and strength grow.</summary>
    Private Shared Sub heatsandgains(ByVal results As Object, ByVal temperaturechart As String, ByVal maturitychart As String, ByVal strengthchart As String)
        Assert.True(series(control(results, temperaturechart), 0).Max() > 73, "no heat of hydration")
        ' Some forms start the maturity series with the placement temperature, so the first point is left out.
        Dim maturity = series(control(results, maturitychart), 0).Skip(1).ToArray()
        Assert.True(maturity.Zip(maturity.Skip(1), Function(a, b) b >= a).All(Function(t) t))
        Assert.True(maturity.Last() > 0)
        Dim strength = series(control(results, strengthchart), 0)
        Assert.True(strength.Last() > strength(strength.Length \ 4))
    End Sub

    ''' <summary>Runs the temperature animation for a second; its ticks come on the thread that owns the form.</summary>
    Private Shared Sub animatesonitsthread(ByVal results As Object)
        Dim timer = field(Of Timers.Timer)(results, "conctemptimer"), threads As New List(Of Integer)
        Dim record As Timers.ElapsedEventHandler = Sub()
                                                       SyncLock threads
                                                           threads.Add(Threading.Thread.CurrentThread.ManagedThreadId)
                                                       End SyncLock
                                                   End Sub
        AddHandler timer.Elapsed, record
        results.GetType().GetMethod("cmdanimatetemp_Click", members).Invoke(results, New Object() {results, EventArgs.Empty})
        Dim watch = Diagnostics.Stopwatch.StartNew()
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop Until watch.Elapsed.TotalSeconds > 1.5
        results.GetType().GetMethod("cmdstopanimatetemp_Click", members).Invoke(results, New Object() {results, EventArgs.Empty})
        RemoveHandler timer.Elapsed, record
        Assert.NotEmpty(threads)
        Assert.All(threads, Sub(t) Assert.Equal(Threading.Thread.CurrentThread.ManagedThreadId, t))
    End Sub

    Private Shared Function allcontrols(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(allcontrols(c)))
    End Function

    ''' <summary>Clicks an export button and answers its save dialog with path as a text file.</summary>
    Private Shared Function export(ByVal button As Object, ByVal name As String) As String()
        Dim path = IO.Path.Combine(folder, name)
        IO.File.Delete(path)
        Dim answer As New Timer With {.Interval = 200}
        AddHandler answer.Tick, Sub()
                                    For Each dialog In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                        answer.Stop()
                                        Dim boxes = allcontrols(dialog).OfType(Of ComboBox)().ToList()
                                        Dim types = boxes.First(Function(b) b.Items.Cast(Of Object)().Any(Function(i) i.ToString().StartsWith("text files")))
                                        types.SelectedIndex = 1
                                        boxes.Last(Function(b) b IsNot types AndAlso b.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                                        allcontrols(dialog).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
                                    Next
                                End Sub
        answer.Start()
        CType(button, Button).PerformClick()
        Return IO.File.ReadAllLines(path)
    End Function

    <Fact>
    Public Sub DeckHeatsMoreWhenThickerAndShowsAllResults()
        newanalysis("radbridgedeck", 8)
        control(HeatGeneration.formtoc.frmdeckdimensions, "nuddeckthickness").Value = 5
        Dim thin = series(control(analyse(deck), "Chtmaxmin"), 0).Max()
        newanalysis("radbridgedeck", 8)
        control(HeatGeneration.formtoc.frmdeckdimensions, "nuddeckthickness").Value = 12
        analyse(deck)
        heatsandgains(deck, "Chtmaxmin", "Chtmature", "Chtfc")
        Dim peak = series(control(deck, "Chtmaxmin"), 0).Max()
        Assert.True(peak > thin + 2)
        ' Stresses from the temperature changes, against the tensile strength.
        Assert.True(field(Of Double())(deck, "crackingrisk").Any(Function(r) r > 0))
        Assert.Equal(series(control(deck, "Chart1"), 1).Length, series(control(deck, "Chart1"), 0).Length)
        Dim items = CType(control(deck, "Listresults"), ListView).Items.Cast(Of ListViewItem)()
        Assert.Contains(items, Function(i) i.Text = "Time to Top steel Corrosion")
        Assert.Contains(items, Function(i) i.Text = "Time to Bottom Steel Corrosion")
        ' Chloride reaches the top mat before the deeper bottom mat.
        Dim top = series(control(deck, "Chtsteel"), 0), bottom = series(control(deck, "chtbottomsteel"), 0)
        Assert.True(top.Last() > bottom.Last() And bottom.Last() > 0)

        Dim temperatures = export(control(deck, "cmdexporttemperature"), "deck_temperatures.txt")
        Assert.Equal(2 + 3 * 288, temperatures.Length)
        Assert.Equal(peak, temperatures.Skip(2).Max(Function(l) l.Split(vbTab(0)).Skip(1).Take(l.Split(vbTab(0)).Length - 3).Max(Function(v) Val(v))), 1)
        Dim chloride = export(control(deck, "cmdexport"), "deck_chloride.txt")
        Assert.Equal(top.Last(), Val(chloride.Last().Split(vbTab(0))(1)), 6)
    End Sub

    <Fact>
    Public Sub PrecastPanelStaysCoolerThanTheToppingCastOnIt()
        newanalysis("radbridgedeck", 7)
        analyse(deck)
        Dim T As Double(,) = field(Of Double(,))(deck, "T")
        Dim castbottom = field(Of Integer)(deck, "castbottom"), bottom = field(Of Integer)(deck, "deckbottomnode")
        Assert.InRange(castbottom, 3, bottom - 2)
        Dim peak = Enumerable.Range(1, T.GetUpperBound(1)).OrderBy(Function(k) -T(castbottom \ 2 + 1, k)).First()
        Assert.True(T(castbottom \ 2 + 1, peak) > T(bottom, peak) + 1)
        ' The panel is hardened and gains no maturity; the topping does.
        Assert.Equal(0.0, field(Of Double(,))(deck, "maturity")(bottom, T.GetUpperBound(1)))
    End Sub

    <Fact>
    Public Sub WoodFormedDeckBottomCoolsOnceTheFormsAreStripped()
        Dim bottomat = Function(strip As Integer)
                           newanalysis("radbridgedeck", 9)
                           control(HeatGeneration.formtoc.frmconstructioninputs, "nudconcremovalage").Value = strip
                           analyse(deck)
                           ' Sample 360 is 30 hours after placement.
                           Return field(Of Double(,))(deck, "T")(field(Of Integer)(deck, "deckbottomnode"), 360)
                       End Function
        Assert.True(bottomat(24) < bottomat(200) - 1)
    End Sub

    <Fact>
    Public Sub TypeIVGirderHeatsAndGainsStrength()
        newanalysis("radprecastconcretebeam", 12)
        Dim girder = analyse(HeatGeneration.formtoc.frmprecasttypeIV)
        heatsandgains(girder, "chttemp", "chtmature", "chtcompstrength")
        animatesonitsthread(girder)
        ' The text export writes one value under each heading.
        Dim file = IO.Path.Combine(folder, "typeIV_temperatures.txt")
        girder.exportrectcoltext(file)
        Dim lines = IO.File.ReadAllLines(file)
        Assert.All(lines.Skip(2), Sub(l) Assert.Equal(lines(1).Split(" "c).Length, l.Split(" "c).Length))
        ' Maturity is charted at every stored sample, as the temperature is, so the hottest spot
        ' has gathered between 72 h times the coldest and the hottest temperature by the end.
        Dim temperature = series(control(girder, "chttemp"), 0), maturity = series(control(girder, "chtmature"), 0)
        Assert.Equal(temperature.Length, maturity.Length)
        ' Each maturity series has its own name, as a chart requires.
        Assert.Equal(3, CType(control(girder, "chtmature"), DataVisualization.Charting.Chart).Series.Select(Function(s) s.Name).Distinct().Count())
        Assert.InRange(maturity.Last(), 72 * series(control(girder, "chttemp"), 1).Min(), 72 * temperature.Max())
        ' The strength is in psi: a + b log10(M) of the maturity one sample earlier.
        Assert.Equal(-8000 + 3500 * Math.Log10(maturity(maturity.Length - 2)), series(control(girder, "chtcompstrength"), 0).Last(), 3)
        ' The average strength weighs each node of the section once, by its area.
        Dim strength = girder.compressstrength, last = strength.GetUpperBound(2)
        Dim nodes = From v In Enumerable.Range(2, CInt(girder.concbottom) - 1) From h In Enumerable.Range(2, CInt(girder.N) - 3)
                    Where v >= 12 Or ((h = 3 Or h = 9) And (v < 6 Or v > 10)) Or ((h = 4 Or h = 8) And (v < 7 Or v > 9)) Or (h >= 5 And h <= 7)
                    Select area = girder.deltax(v, h) * girder.deltay(v, h), fc = strength(v, h, last)
        Assert.Equal(nodes.Sum(Function(n) n.area * n.fc) / nodes.Sum(Function(n) n.area), series(control(girder, "chtcompstrength"), 2).Last(), 6)
    End Sub

    <Fact>
    Public Sub PlasticOverTheTypeIVGirderChangesItsTemperaturesOnceTheFormsAreOff()
        Dim coldest = Function(plastic As Boolean)
                          newanalysis("radprecastconcretebeam", 12)
                          control(HeatGeneration.formtoc.frmconstructioninputs, "nudremovalage").Value = 24
                          control(HeatGeneration.formtoc.frmconstructioninputs, "chkprecastblackplastic").Checked = plastic
                          Return series(control(analyse(HeatGeneration.formtoc.frmprecasttypeIV), "chttemp"), 1)
                      End Function
        ' The plastic makes the top smoother for the air flowing over it once the forms are off.
        Dim bare = coldest(False), covered = coldest(True)
        Assert.True(bare.Zip(covered, Function(x, y) Math.Abs(x - y)).Skip(12 * 24).Max() > 1)
        ' The second run keeps one title on each chart.
        For Each chart In {"chttemp", "chtmature", "chtcompstrength"}
            Assert.Single(CType(control(HeatGeneration.formtoc.frmprecasttypeIV, chart), DataVisualization.Charting.Chart).Titles.Where(Function(t) t.Text <> ""))
        Next
    End Sub

    <Fact>
    Public Sub TypeIVFlangesConductPastTheWebColumnsOnceTheFormsAreOff()
        newanalysis("radprecastconcretebeam", 12)
        control(HeatGeneration.formtoc.frmconstructioninputs, "nudremovalage").Value = 24
        Dim a0 = field(Of Double(,))(analyse(HeatGeneration.formtoc.frmprecasttypeIV), "a0")
        ' Columns 3 and 9 are outside the section only beside the web, rows 6 to 10.
        Assert.True(a0(3, 3) > 0 And a0(13, 8) > 0 And a0(8, 3) = 0 And a0(8, 8) = 0)
    End Sub

    <Fact>
    Public Sub BoxBeamHeatsAndGainsStrength()
        newanalysis("radprecastconcretebeam", 11)
        Dim beam = analyse(HeatGeneration.formtoc.frmrectprecastfinite)
        heatsandgains(beam, "Chttemp", "chtmature", "chtfc")
        animatesonitsthread(beam)
        ' Nurse-Saul maturity over the 72 hours lies between 72 hours at the coldest and at the
        ' hottest concrete temperature charted.
        Dim hottest = series(control(beam, "Chttemp"), 0).Max(), coldest = series(control(beam, "Chttemp"), 1).Min()
        Assert.InRange(series(control(beam, "chtmature"), 1).Last(), 72 * coldest, 72 * hottest)
        Assert.InRange(series(control(beam, "chtmature"), 0).Last(), 72 * coldest, 72 * hottest)
        ' The average strength of the cross-section lies between its minimum and maximum.
        Dim most = series(control(beam, "chtfc"), 0), least = series(control(beam, "chtfc"), 1), average = series(control(beam, "chtfc"), 2)
        Assert.All(Enumerable.Range(2, average.Length - 2), Sub(i) Assert.InRange(average(i), least(i), most(i)))
        ' The strength is in psi: a + b log10(M) of the maturity one step earlier.
        Dim maturity = series(control(beam, "chtmature"), 0)
        Assert.Equal(-8000 + 3500 * Math.Log10(maturity(maturity.Length - 2)), most.Last(), 3)
        ' The text export writes one value under each heading and holds the charted peak.
        Dim file = IO.Path.Combine(folder, "boxbeam_temperatures.txt")
        beam.exportrectcoltext(file)
        Dim lines = IO.File.ReadAllLines(file)
        Assert.All(lines.Skip(2), Sub(l) Assert.Equal(lines(1).Split(" "c).Length, l.Split(" "c).Length))
        Assert.Equal(hottest, lines.Skip(2).Max(Function(l) l.Split(" "c).Skip(1).Take(l.Split(" "c).Length - 3).Max(Function(v) Val(v))) * 1.8 + 32, 0)
    End Sub

    <Fact>
    Public Sub WoodSideFormsOfAUBeamAreAnalysedAsTheLumber()
        newanalysis("radprecastconcretebeam", 13)
        Dim construction = HeatGeneration.formtoc.frmconstructioninputs
        control(construction, "cboformtype").Text = "Wood"
        Dim beam = analyse(HeatGeneration.formtoc.frmrectprecastfinite)
        ' Column 3 of the concrete rows is the side form.
        Assert.Equal(construction.kform, field(Of Double(,))(beam, "k2d")(2, 3), 9)
        Assert.Equal(construction.cpform, field(Of Double(,))(beam, "Cp")(2, 3), 9)
        Assert.Equal(construction.rowform, field(Of Double(,))(beam, "row")(2, 3), 9)
    End Sub

    <Fact>
    Public Sub PlasticOverWoodSideFormsOfAUBeamAddsATenthOfAMillimetre()
        newanalysis("radprecastconcretebeam", 13)
        Dim construction = HeatGeneration.formtoc.frmconstructioninputs
        control(construction, "cboformtype").Text = "Wood"
        control(construction, "chkcureonsides").Checked = True
        control(construction, "chkprecastblackplastic").Checked = True
        Dim beam = analyse(HeatGeneration.formtoc.frmrectprecastfinite)
        Assert.Equal(construction.formthick + 0.0001, field(Of Double(,))(beam, "dx")(2, 3), 9)
    End Sub

    <Fact>
    Public Sub BoxBeamInSteelFormsUnderAWetBlanketHeatsFromThePlacing()
        newanalysis("radprecastconcretebeam", 11)
        control(HeatGeneration.formtoc.frmconstructioninputs, "cboformtype").Text = "Steel"
        control(HeatGeneration.formtoc.frmconstructioninputs, "chkprecastblanket").Checked = True
        ' 48 samples are the 4 hours before the blanket goes on.
        Assert.True(series(control(analyse(HeatGeneration.formtoc.frmrectprecastfinite), "Chttemp"), 0).Take(48).Max() > 90)
    End Sub

    <Fact>
    Public Sub CuringCompoundOnTheBoxBeamIsSimulatedToTheEnd()
        Dim hottest = Function(compound As Boolean)
                          newanalysis("radprecastconcretebeam", 11)
                          control(HeatGeneration.formtoc.frmconstructioninputs, "nudremovalage").Value = 24
                          control(HeatGeneration.formtoc.frmconstructioninputs, "chkcure").Checked = compound
                          Return series(control(analyse(HeatGeneration.formtoc.frmrectprecastfinite), "Chttemp"), 0)
                      End Function
        ' The compound changes only the surface of the exposed faces once the forms are off.
        Dim bare = hottest(False), cured = hottest(True)
        Assert.InRange(cured.Last(), bare.Last() - 5, bare.Last() + 5)
    End Sub

    <Fact>
    Public Sub PrecastSolarFallsAlongTheLastHoursSlopeInTheHourOfSunset()
        For Each member In {11, 12}
            newanalysis("radprecastconcretebeam", member)
            Dim beam As Object = analyse(If(member = 11, CType(HeatGeneration.formtoc.frmrectprecastfinite, Form), HeatGeneration.formtoc.frmprecasttypeIV))
            Dim w = field(Of Double(,))(beam, "newweatherdata"), st As Integer = beam.starttime
            Dim r = Enumerable.Range(st + 2, 48).First(Function(x) w(x, 0) > 0 And w(x + 1, 0) = 0)
            ' A quarter hour into the hour that ends on the first zero row, forms on, 30 s steps.
            For Each flag In {"formbeenremoved", "blanketon", "steelformsused"}
                beam.GetType().GetField(flag, members).SetValue(beam, False)
            Next
            beam.deltatconc = 30
            beam.time = CInt((r + 1 - st + 0.25) * 120)
            beam.singlevariables()
            Assert.Equal(Math.Max(0, w(r, 0) - 0.25 * (w(r - 1, 0) - w(r, 0))), beam.solar, 6)
        Next
    End Sub

    <Fact>
    Public Sub PavementHeatsAndListsEvaporation()
        newanalysis("radpavement", 15)
        Dim pavement = analyse(HeatGeneration.formtoc.frmpavementfinite)
        heatsandgains(pavement, "chttemp", "chtmaturity", "chtcompressivestrength")
        ' The largest difference of the concrete temperatures is kept, in °C.
        Assert.Equal(series(control(pavement, "chttemp"), 2).Max(), pavement.maxdiff * 1.8, 3)
        animatesonitsthread(pavement)
        ' The animation's depth axis is in inches, as titled: the bottom concrete node is at the slab thickness.
        Dim depth = CType(control(pavement, "chtanimatetemp"), DataVisualization.Charting.Chart)
        Assert.Equal(CDbl(control(HeatGeneration.formtoc.frmpavementdimensions, "nudpavementthickness").Value), depth.Series(0).Points.Last().XValue, 6)
        Dim evaporation = CType(control(pavement, "Listresults"), ListView).Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "Maximum Evaporation Rate")
        Assert.True(Val(evaporation.SubItems(1).Text) > 0)
        ' The strongest and the weakest strengths are in psi: a + b log10(M) of the strongest and
        ' the weakest maturity one sample earlier.
        For extreme = 0 To 1
            Dim maturity = series(control(pavement, "chtmaturity"), extreme)
            Assert.Equal(-8000 + 3500 * Math.Log10(maturity(maturity.Length - 2)), series(control(pavement, "chtcompressivestrength"), extreme).Last(), 3)
        Next
        ' The Iowa DOT 2018 limits are on the temperature difference (here below 20 °F), not on the
        ' temperature (here above 73 °F).
        toc.GetType().GetMethod("mnuIDOT2018_Click", members).Invoke(toc, New Object() {toc, EventArgs.Empty})
        pavement.listshowresults()
        Assert.Equal("not exceeded", CType(control(pavement, "Listresults"), ListView).Items.Cast(Of ListViewItem)().First(Function(i) i.Text.StartsWith("Iowa DOT temperature limits")).SubItems(1).Text)
        ' A blanket laid at 4 h and taken off at 24 h no longer links the concrete surface to its node.
        newanalysis("radpavement", 15)
        control(HeatGeneration.formtoc.frmconstructioninputs, "cbopavementcure").Text = "Blanket"
        control(HeatGeneration.formtoc.frmconstructioninputs, "nudtimedelay").Value = 4
        control(HeatGeneration.formtoc.frmconstructioninputs, "nudcureremoval").Value = 24
        Assert.Equal(0.0, field(Of Double())(analyse(pavement), "a0")(1))
        ' A one-day run holds its base spin-up and is drawn. Placed at 11 pm, the spin-up reads past
        ' the weather record: the run says it stopped and draws nothing.
        For Each placement In {"8 am", "11 pm"}
            newanalysis("radpavement", 15)
            control(general, "nudtempduration").Value = 1
            control(general, "cboplacementtime").Text = placement
            HeatGeneration.formtoc.frmenvironment.calcweather()
            Dim shown As Boolean = False
            Dim answer As New Timer With {.Interval = 200}
            AddHandler answer.Tick, Sub()
                                        For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                            shown = True
                                            box.Close()
                                        Next
                                    End Sub
            answer.Start()
            analyse(pavement)
            answer.Stop()
            Assert.Equal(placement = "11 pm", shown)
            If Not shown Then heatsandgains(pavement, "chttemp", "chtmaturity", "chtcompressivestrength")
            Assert.Equal(Not shown, CType(control(pavement, "cmdanimatetemp"), Button).Enabled)
        Next
    End Sub

    <Fact>
    Public Sub InputCheckListsNurseSaulAAndBOnTheirOwnRows()
        newanalysis("radbridgedeck", 8)
        Dim check = HeatGeneration.formtoc.frminputcheck, mechanical = HeatGeneration.formtoc.frmmechanicalproperties
        ' The main window raises Enter for the input check when it becomes the active child.
        GetType(Control).GetMethod("OnEnter", members).Invoke(check, New Object() {EventArgs.Empty})
        Dim rows = CType(control(check, "ListView1"), ListView).Items.Cast(Of ListViewItem)().
            Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToList()
        Assert.Equal({"Maturity Method|Nurse-Saul", "a|-8000|" & control(mechanical, "lblaunit").Text, "b|3500|" & control(mechanical, "lblbunit").Text},
                     rows.Skip(rows.FindIndex(Function(r) r.StartsWith("Maturity Method"))).Take(3))
    End Sub

    <Fact>
    Public Sub MaturityFitOfPointsAtOneMaturityGivesNoAOrB()
        Dim calculator = HeatGeneration.formtoc.frmmaturitycalculator
        control(calculator, "nudmaturity").Value = 500
        For Each strength In {2000, 3000}
            control(calculator, "nudstrength").Value = strength
            calculator.GetType().GetMethod("cmdadd_Click", members).Invoke(calculator, New Object() {calculator, EventArgs.Empty})
        Next
        Assert.Equal("a= ", control(calculator, "lbla").Text)
        Assert.Equal("Strength " & If(general.unittype = 1, "(psi)", "(MPa)"), control(calculator, "chtmaturity").ChartAreas(0).AxisY.Title)
    End Sub

    ''' <summary>Chloride into a 200 mm deck over 20 years at a constant 20 °C, surface at most maxCs.</summary>
    Private Shared Function chloride(ByVal maxCs As Decimal, ByVal exposure As String) As HeatGeneration.diffusion1D
        control(HeatGeneration.formtoc.frmcorrosioninputs, "cboexposureclass").Text = exposure
        control(HeatGeneration.formtoc.frmcorrosioninputs, "nudmaxCs").Value = maxCs
        control(HeatGeneration.formtoc.frmcorrosioninputs, "nudbuildupconstant").Value = 0.5D
        control(general, "nudlifecycletime").Value = 20
        Dim Tconc(,) As Double = {{0, 182, 365}, {20, 20, 20}}
        Dim d As New HeatGeneration.diffusion1D
        d.calc1Ddiffusion(20, 200, 50, 0.3, 70 * 0.0000000000001, 28, 0, Tconc, 20, 180, New ComponentModel.BackgroundWorker With {.WorkerReportsProgress = True})
        Return d
    End Function

    Private Shared Function corrosiontime(ByVal d As HeatGeneration.diffusion1D, ByVal cover As Integer, ByVal threshold As Double) As Double
        d.concatsteel(d.Conc1D, cover, 2, d.depthnode, threshold)
        Return d.timetocorrosioninitiation
    End Function

    <Fact>
    Public Sub CorrosionStartsSoonerAtSmallerCoverAndHigherSurfaceChloride()
        Dim low = chloride(3, "Urban Road"), high = chloride(6, "Urban Road")
        Assert.True(corrosiontime(low, 25, 0.5) < corrosiontime(low, 50, 0.5))
        Assert.True(corrosiontime(high, 50, 0.5) < corrosiontime(low, 50, 0.5))
        ' Chloride falls off with depth and builds up at the steel over the years.
        Dim last = low.Conc1D.GetUpperBound(0)
        Assert.True(low.Conc1D(last, 10) > low.Conc1D(last, 25) And low.Conc1D(last, 25) > low.Conc1D(last \ 2, 25))
        ' A threshold never reached leaves the steel sound beyond the life cycle.
        Assert.True(corrosiontime(low, 150, 2.0) > 20)
    End Sub

    <Fact>
    Public Sub SplashZoneSurfaceTakesTheMaximumAtOnceOtherwiseItBuildsUp()
        Dim splash = chloride(4, "Splash Zone"), road = chloride(4, "Urban Road")
        Assert.Equal(4.0, splash.Conc1D(1, 0), 9)
        ' With a build-up of 0.5 per year the road surface is at 0.5 / 1.5 of the maximum after two
        ' years of exposure (28 days in).
        Assert.InRange(road.Conc1D(1, 0), 0.0, 0.5)
        Assert.True(road.Conc1D(road.Conc1D.GetUpperBound(0), 0) > 3.5)
        Assert.True(splash.Conc1D(20, 20) > road.Conc1D(20, 20))
    End Sub
End Class
