''' <summary>
''' The rectangular footing (formrectfootingfinite) analysed in 1-D, 2-D, 3-D and on a seal slab
''' from the input check as a user starts it, and the rules of its finite-difference grid.
''' </summary>
Public Class RectFootingTests
    Private Shared ReadOnly general As HeatGeneration.formGeneral = HeatGeneration.formtoc.frmGeneral
    Private Shared ReadOnly footing As HeatGeneration.formrectfootingfinite = HeatGeneration.formtoc.frmrectfootfinite
    Private Shared ReadOnly toc As HeatGeneration.formtoc = startup()
    ' A fresh folder for this run's files.
    Private Shared ReadOnly folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName

    Private Const members As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance

    ''' <summary>
    ''' What the main window's start-up prepares: the member pictures, the workflow toolbars of the
    ''' program's own main window, and forms that hide rather than close while it runs.
    ''' </summary>
    Private Shared Function startup() As HeatGeneration.formtoc
        Dim myproject = GetType(HeatGeneration.formtoc).Assembly.GetType("HeatGeneration.My.MyProject")
        Dim forms = myproject.GetProperty("Forms", members Or Reflection.BindingFlags.Static).GetValue(Nothing)
        Dim main As HeatGeneration.formtoc = forms.GetType().GetProperty("formtoc", members).GetValue(forms)
        main.loadpicturefilesfromresources()
        main.InitializeMyToolBar()
        general.programclose = True
        Return main
    End Function

    Private Shared Function control(ByVal form As Object, ByVal name As String) As Object
        Return form.GetType().GetProperty(name, members).GetValue(form)
    End Function

    Private Shared Function field(Of V)(ByVal form As Object, ByVal name As String) As V
        Return CType(form.GetType().GetField(name, members).GetValue(form), V)
    End Function

    Private Shared Function series(ByVal chart As DataVisualization.Charting.Chart, ByVal index As Integer) As Double()
        Return chart.Series(index).Points.Select(Function(p) p.YValues(0)).ToArray()
    End Function

    ''' <summary>
    ''' A new footing 2.4 x 1.5 x 3 m (8 x 5 x 10 ft) in timber forms, with a 3.6 x 0.6 m seal slab
    ''' cast 24 h before it, placed at 21 °C for three days at Houston, strength by equivalent age,
    ''' black plastic under the top blanket if asked, analysed from the input check.
    ''' </summary>
    Private Shared Sub analyse(ByVal model As String, Optional ByVal plastic As Boolean = False)
        general.appstartuppath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)
        Assert.NotNull(toc)
        general.resetdefaults()
        toc.GetType().GetMethod("mnunew_Click", members).Invoke(toc, New Object() {toc, EventArgs.Empty})
        control(HeatGeneration.formtoc.frmmembertype, "radmassconcrete").Checked = True
        control(HeatGeneration.formtoc.frmmembertype, "cmdok").PerformClick()
        HeatGeneration.formtoc.frmshape.optshape(2)
        control(general, "cboprojectlocation").Text = "TX, Houston"
        control(general, "MonthCalendar1").SelectionStart = New Date(2023, 7, 1)
        control(general, "nudtempduration").Value = 3
        HeatGeneration.formtoc.frmenvironment.calcweather()
        Dim shape = HeatGeneration.formtoc.frmrectangularfooting
        Dim scale As Double = If(general.unittype = 1, 1, 0.3)
        shape.rectfootwidth = 8 * scale
        shape.rectfootdepth = 5 * scale
        shape.rectfootlength = 10 * scale
        shape.rectsealfootwidth = 12 * scale
        shape.rectsealfootdepth = 2 * scale
        control(shape, "chksoil").Checked = False
        control(shape, "chksealslab").Checked = model = "seal"
        control(shape, "rad1danalysis").Checked = model = "1d"
        control(shape, "rad3danalysis").Checked = model = "3d"
        control(shape, "rad2danalysis").Checked = model = "2d" Or model = "seal"
        Dim construction = HeatGeneration.formtoc.frmconstructioninputs
        construction.nudsealslabage.Value = 24
        construction.cboformtype.Text = "Wood"
        control(construction, "chkfootblackplastic").Checked = plastic
        control(construction, "txtplacementtemp").Text = If(general.unittype = 1, "70", "21")
        control(HeatGeneration.formtoc.frmmechanicalproperties, "radequivalentage").Checked = True

        ' The worker's progress and completion come back through the window message loop, as
        ' under Application.Run, and not through the test runner's own context.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        HeatGeneration.formtoc.frminputcheck.Show()
        control(HeatGeneration.formtoc.frminputcheck, "cmdnext").PerformClick()
        Dim label As Label = control(footing, "lblcalculating")
        Dim watch = Diagnostics.Stopwatch.StartNew()
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop Until (Not label.Visible And Not HeatGeneration.formtoc.frminputcheck.Visible) Or watch.Elapsed.TotalMinutes > 15
        Assert.False(label.Visible, "the analysis did not finish")
    End Sub

    ''' <summary>
    ''' Every model shows a hydration rise above the placement temperature that cools again towards
    ''' the air, growing maturity and strength, a core thermocouple at least as hot as an edge one,
    ''' and an export holding the charted temperatures. Returns the slot of the peak.
    ''' </summary>
    Private Shared Function checkresults(Optional ByVal cools As Boolean = True) As Integer
        Dim placement = HeatGeneration.formtoc.frmconstructioninputs.placementtemp
        Dim maxima = series(control(footing, "Chttemp"), 0)
        Assert.True(maxima.Max() > placement + 3, "no heat of hydration")
        If cools Then Assert.True(maxima.Last() < maxima.Max() - 0.5, "no cooling after the peak")
        Assert.True(footing.maxdiff > 0)
        Dim maturity = series(control(footing, "chtmature"), 0)
        Assert.True(maturity.Zip(maturity.Skip(1), Function(a, b) b >= a).All(Function(t) t))
        Assert.True(maturity.Last() > 0)
        Dim strength = series(control(footing, "chtfc"), 0)
        Assert.True(strength.Last() > strength(strength.Length \ 4))
        ' After the point at time 0, each steel point is orange above the threshold and black below it.
        Dim threshold = field(Of Double)(footing, "Clthreshhold")
        Assert.All(CType(control(footing, "chtsteel"), DataVisualization.Charting.Chart).Series(0).Points.Skip(1), Sub(p) Assert.Equal(If(p.YValues(0) > threshold, Drawing.Color.Orange, Drawing.Color.Black), p.Color))

        ' Thermocouples picked on the footing picture: the middle, and near the top of the side.
        CType(control(footing, "PointSelectionControl1"), UserControls.PointSelectionControl).reloadanalysis(New Point(274, 200), New Point(153, 140))
        Dim core = field(Of Double())(footing, "coreTemps"), edge = field(Of Double())(footing, "edgeTemps")
        Dim peak = Enumerable.Range(1, core.Length - 2).OrderBy(Function(k) -core(k)).First()
        Assert.True(core(peak) > footing.freshtemp + 3, "no thermocouple history")
        Assert.True(core(peak) >= edge(peak))

        Dim file = IO.Path.Combine(folder, "rectfooting_export.txt")
        footing.exportrectcoltext(file)
        Dim lines = IO.File.ReadAllLines(file)
        Assert.Equal(CInt(footing.totaltime * 24 * 12) + 2, lines.Length)
        Dim exported = lines.Skip(2).Select(Function(l) l.Split(" "c)).Max(Function(v) v.Skip(1).Take(v.Length - 3).Max(Function(t) Val(t)))
        Assert.Equal(maxima.Max(), If(general.unittype = 1, exported * 1.8 + 32, exported), 0)
        Return Enumerable.Range(1, footing.T.GetUpperBound(2)).OrderBy(Function(k) -footing.T(CInt(footing.concbottom) \ 2 + 1, 1, k)).First()
    End Function

    <Fact>
    Public Sub OneDimensionalFootingHeatsInsideAndCoolsAtTheTop()
        analyse("1d")
        Dim peak = checkresults()
        Dim T = footing.T, middle = CInt(footing.concbottom) \ 2 + 1
        Assert.True(T(middle, 1, peak) > T(2, 1, peak) + 1, "the top is not cooler than the middle")
        ' One dimension: the centre and the side read the same.
        Assert.Equal(T(middle, 1, peak), T(middle, 2, peak))
    End Sub

    <Fact>
    Public Sub TwoDimensionalFootingIsHotterInTheCoreThanAtTheFaces()
        analyse("2d")
        Dim peak = checkresults()
        Dim T = footing.T, middle = CInt(footing.concbottom) \ 2 + 1
        Assert.True(T(middle, 1, peak) > T(middle, CInt(footing.concside), peak) + 1, "the side is not cooler than the core")
        Assert.True(T(middle, 1, peak) > T(2, 1, peak) + 1, "the top is not cooler than the core")
        ' Black plastic under the top blanket smooths the top, in timber forms as in steel.
        Dim rough = T(2, 1, 144)
        analyse("2d", True)
        Assert.True(Math.Abs(footing.T(2, 1, 144) - rough) > 0.01, "the plastic leaves the top as it was")
    End Sub

    <Fact>
    Public Sub ThreeDimensionalFootingIsCoolerAtItsEnds()
        analyse("3d")
        checkresults()
        Dim middlemax = footing.maximum
        ' The cross section next to the end face, picked as the user does.
        Dim section As NumericUpDown = control(footing, "nudxsection")
        section.Value = section.Maximum
        control(footing, "cmdxsection").PerformClick()
        Assert.True(footing.maximum < middlemax - 0.5, "the end section is not cooler")
    End Sub

    ''' <summary>
    ''' A 3-D run after 2-D and 1-D ones first shows its section 1, whatever the section box holds
    ''' while it runs; before any 3-D run the box still allows 1 to 100.
    ''' </summary>
    <Fact>
    Public Sub ThreeDimensionalRunAfterTwoAndOneDimensionalRunsShowsItsResults()
        analyse("2d")
        analyse("1d")
        Dim section As NumericUpDown = control(footing, "nudxsection")
        section.Value = section.Maximum
        analyse("3d")
        checkresults()
        Dim shown = footing.maximum
        section.Value = 1
        control(footing, "cmdxsection").PerformClick()
        Assert.Equal(shown, footing.maximum)
    End Sub

    <Fact>
    Public Sub FootingOnASealSlabHeatsAfterItIsPlaced()
        analyse("seal")
        Dim peak = checkresults(False)
        Dim T = footing.T, bottomcorner = CInt(footing.bottomcorner), placed = 24 * 12
        ' The slab hydrates from time 0; the footing keeps its placement temperature until it is cast.
        Assert.True(T(bottomcorner + 2, 1, placed - 12) > footing.freshtemp + 5, "the slab does not hydrate")
        Assert.Equal(footing.freshtemp, T(bottomcorner \ 2 + 1, 1, placed - 12), 9)
        Assert.True(T(bottomcorner \ 2 + 1, 1, T.GetUpperBound(2)) > T(2, 1, T.GetUpperBound(2)), "the footing core is not hotter than its top")
        Assert.True(peak > placed)
        ' Before its blanket, in steel and in timber forms, a corner of the footing's top or of the
        ' slab's top takes the sun on its side face too.
        Dim shading = footing.GetType().GetField("solarshadedornot", members)
        Dim sidesun = Function(calcq As Action, i As Integer, j As Integer)
                          shading.SetValue(footing, 0.0) : calcq()
                          Dim shaded = footing.q(i, j)
                          shading.SetValue(footing, 1.0) : calcq()
                          Return footing.q(i, j) - shaded
                      End Function
        Dim steel As Action = AddressOf footing.calcqsteelforms2dsealslabafterfootingbeforeblanket, timber As Action = AddressOf footing.calcq2dsealslabafterfootingbeforeblanket
        ' The forms' absorptivity, as while they are on.
        footing.alphaform = HeatGeneration.formtoc.frmconstructioninputs.formabs : footing.solar = 500
        Assert.True(sidesun(steel, 2, CInt(footing.topcorner) - 1) > 0, "the footing's corner takes no sun on its side")
        Assert.True(sidesun(steel, bottomcorner + 1, CInt(footing.N) - 1) > 0, "the slab's corner takes no sun on its side")
        Assert.True(sidesun(timber, bottomcorner + 1, CInt(footing.N) - 1) > 0, "the slab's corner takes no sun on its side")
        ' Under the slab's blanket in timber forms, the corner's top is the form's, for its sun as for its sky.
        Dim cornersun = Function(absorptivity As Double)
                            footing.topblanketabs = absorptivity : footing.calcq2dbeforefootingafterblanket()
                            Return footing.q(bottomcorner, CInt(footing.N))
                        End Function
        Assert.Equal(cornersun(0.1), cornersun(0.9), 9)
        ' Black plastic under the slab's blanket smooths its top, in timber forms as in steel.
        Dim rough = T(bottomcorner + 1, 1, placed - 12)
        analyse("seal", True)
        Assert.True(Math.Abs(footing.T(bottomcorner + 1, 1, placed - 12) - rough) > 0.01, "the plastic leaves the slab as it was")
    End Sub

    ''' <summary>A small 2-D grid of this form's own layout, everything at 20 °C.</summary>
    Private Shared Function grid() As HeatGeneration.formrectfootingfinite
        Dim f As New HeatGeneration.formrectfootingfinite
        f.M = 8 : f.N = 5 : f.concbottom = 5 : f.concside = 4
        f.nodesizex = 0.2 : f.nodesizey = 0.2 : f.formthick = 0.02 : f.topblanketthick = 0.02
        f.totaltime = 1 : f.deltatconc = 60 : f.numtimes = 5 : f.time = 1
        f.kconc = 2 : f.rowconc = 2400 : f.Wc = 400 : f.Wa = 1800 : f.Ww = 180 : f.Ca = 800
        f.kform = 0.12 : f.cpform = 1215 : f.rowform = 545
        f.topblanketk = 0.04 : f.topblanketcp = 2000 : f.topblanketrow = 320
        f.ksoil = 1.5 : f.cpsoil = 800 : f.rowsoil = 1800
        f.redimarrays2d()
        f.constantarrays2d()
        For i = 0 To 9
            For j = 0 To 6
                f.oldT(i, j) = 20
            Next
        Next
        Return f
    End Function

    Private Shared Function energy(ByVal f As HeatGeneration.formrectfootingfinite) As Double
        Dim sum As Double
        For i = 1 To CInt(f.M) - 1
            For j = 1 To CInt(f.N)
                sum += f.ap1(i, j) * f.oldT(i, j)
            Next
        Next
        Return sum
    End Function

    <Fact>
    Public Sub GridStepConservesHeatAndKeepsAUniformFieldUniform()
        Dim f = grid()
        f.cureblanketontop = True
        f.oldT(3, 2) = 60
        f.calckandCp2d() : f.initializeap12d() : f.calca02d() : f.calca12d() : f.calcap2d()
        Dim before = energy(f)
        f.calctempaftercureblanket2d()
        Assert.Equal(1.0, energy(f) / before, 12)
        ' The hot node cools into its four neighbours only, across the centreline column too.
        Assert.True(f.oldT(3, 2) < 60 And f.oldT(3, 1) > 20 And f.oldT(2, 2) > 20 And f.oldT(4, 2) > 20 And f.oldT(3, 3) > 20)
        Assert.Equal(20.0, f.oldT(4, 3), 9)

        Dim still = grid()
        still.cureblanketontop = True
        still.calckandCp2d() : still.initializeap12d() : still.calca02d() : still.calca12d() : still.calcap2d()
        still.calctempaftercureblanket2d()
        For i = 1 To 7
            For j = 1 To 5
                Assert.Equal(20.0, still.oldT(i, j), 9)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Under the top blanket, the top face of a footing in steel forms takes the same air film as in
    ''' timber forms, in 2-D and 3-D: the weaker one when the air is warmer than the surface, the
    ''' stronger one when it is colder.
    ''' </summary>
    <Fact>
    Public Sub SteelFormedTopUnderTheBlanketTakesTheAirFilmOfTheTimberFormedTop()
        Dim f = grid()
        f.cureblanketontop = True
        f.GetType().GetField("toproughness", members).SetValue(f, 1.52)
        f.wind = 2 : f.airemmisivity = 0.8 : f.topblanketabs = 0.65 : f.topblanketemm = 0.95
        f.calckandCp2d() : f.initializeap12d() : f.calca02d() : f.calca12d() : f.calcap2d()
        For Each air In {10.0, 30.0}
            f.Ts = air : f.Tsapp = air
            f.calcqaftercureblanket2d()
            Dim timber = f.q(1, 1)
            f.calcqaftercureblanketsteelforms2d()
            Assert.Equal(timber, f.q(1, 1), 9)
        Next
        ' The same in 3-D.
        For Each setting In {("O", 4.0), ("nodesizez", 0.2), ("z", 0.6)}
            f.GetType().GetField(setting.Item1, members).SetValue(f, setting.Item2)
        Next
        f.redimarrays3d() : f.constantarrays3d()
        Dim oldT3d = field(Of Double(,,))(f, "oldT3d")
        For i = 0 To 9
            For j = 0 To 6
                For k = 0 To 5
                    oldT3d(i, j, k) = 20
                Next
            Next
        Next
        f.calckandCp3d() : f.initializeap13d() : f.calca03d() : f.calca13d() : f.calca23d() : f.calcap3d()
        For Each air In {10.0, 30.0}
            f.Ts = air : f.Tsapp = air
            f.calcqaftercureblanket3d()
            Dim timber = field(Of Double(,,))(f, "q3d")(1, 1, 1)
            f.calcqaftercureblanketsteelforms3d()
            Assert.Equal(timber, field(Of Double(,,))(f, "q3d")(1, 1, 1), 9)
        Next
        ' In every 3-D stage the top nodes along the side face and along the end face lose heat
        ' to colder air, as the top corner between them does.
        f.Ts = 10 : f.Tsapp = 10
        Dim q3d = field(Of Double(,,))(f, "q3d")
        Dim stages As Action() = {AddressOf f.calcqbeforeblanket3d, AddressOf f.calcqbeforeblanketsteelforms3d, AddressOf f.calcqaftercureblanket3d, AddressOf f.calcqaftercureblanketsteelforms3d, AddressOf f.calcqafterformremoval3d}
        Dim tops = {2, 2, 1, 1, 2}, steelforms = {0, 1, 0, 1, 1}
        For s = 0 To 4
            Array.Clear(q3d, 0, q3d.Length)
            stages(s)()
            Assert.True(q3d(tops(s), 5 - steelforms(s), 1) < 0 And q3d(tops(s), 1, 4 - steelforms(s)) < 0, "stage " & s & ": a top edge node exchanges nothing")
        Next
    End Sub

    <Fact>
    Public Sub SideFormAndTopBlanketAreLinkedOnlyWhileTheyAreOn()
        Dim f = grid()
        Dim steel = f.GetType().GetField("steelformsused", members)
        f.calckandCp2d()
        Dim links = Function() New Boolean() {f.a0(3, 4) > 0, f.a1(1, 2) > 0, f.a0(7, 4) > 0}
        ' Timber forms, no top blanket yet: the form column is linked, the blanket row is not.
        f.calca02d() : f.calca12d()
        Assert.Equal({True, False, True}, links())
        ' Top blanket on under timber forms.
        f.cureblanketontop = True
        f.calca02d() : f.calca12d()
        Assert.Equal({True, True, True}, links())
        ' Steel forms: their column is left out from the start, the blanket still takes part.
        steel.SetValue(f, True)
        f.formbeenremoved = True
        f.calca02d() : f.calca12d()
        Assert.Equal({False, True, True}, links())
        ' Forms off: bare sides and top; the soil beside stays linked.
        steel.SetValue(f, False)
        f.calca02d() : f.calca12d()
        Assert.Equal({False, False, True}, links())
        ' Wet blanket on the sides and the top.
        f.formbeenremoved = False
        f.blanketon = True
        f.calca02d() : f.calca12d()
        Assert.Equal({True, True, True}, links())
    End Sub

    <Fact>
    Public Sub StageHoursFollowRemovalCureAndSealSlabAge()
        Dim f As New HeatGeneration.formrectfootingfinite
        Dim stages = Function() New String() {"beforeblanket", "beforeremoval", "afterremoval", "afterblanket"}.Select(Function(n) field(Of Double)(f, n)).ToArray()
        f.totaltime = 3 : f.timeform = 24 : f.blanketcuretime = 2 : f.timedelay = 12
        f.assignruntimesforconstructionstages()
        Assert.Equal({2.0, 22, 48, 0}, stages())
        f.specialcure = True
        f.assignruntimesforconstructionstages()
        Assert.Equal({2.0, 22, 12, 36}, stages())
        f.timeform = 100
        f.assignruntimesforconstructionstages()
        Assert.Equal({2.0, 70, 0, 0}, stages())
        ' Seal slab cast at 0 and the footing at 30 h: the footing's stages share the remaining 42 h.
        f.specialcure = False : f.timeform = 24 : f.footingonsealslabtime = 30
        f.assignruntimesforconstructionstagessealslab()
        Assert.Equal(2.0, f.timecureblanketonsealslab)
        Assert.Equal(28.0, f.footingonsealslabtime)
        Assert.Equal({2.0, 22, 18, 0}, stages())
    End Sub
End Class
