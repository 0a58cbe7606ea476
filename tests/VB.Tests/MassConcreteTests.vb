''' <summary>
''' The mass-concrete members (rectangular column, footing on soil, rectangular and T-shaped bent
''' caps, circular column) analysed from the input check as a user starts them, and the 2-D
''' chloride model behind the footing and the caps. The forms are the program's shared instances.
''' </summary>
Public Class MassConcreteTests
    Private Shared ReadOnly toc As HeatGeneration.formtoc = HeatGeneration.My.MyProject.Forms.formtoc
    Private Shared ReadOnly general As HeatGeneration.formGeneral = HeatGeneration.formtoc.frmGeneral
    Private Const members As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance
    ' Exceptions the UI thread reports while the tests pump its messages (Mono ends the
    ' application on one no handler takes, as no message loop runs here).
    Private Shared ReadOnly uierrors As New List(Of Exception)
    ' A fresh folder for this run's files.
    Private Shared ReadOnly folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName

    Shared Sub New()
        AddHandler Application.ThreadException, Sub(sender, e) uierrors.Add(e.Exception)
        ' What the main window's start-up sets up for New: its workflow toolbars, and forms that
        ' hide rather than close.
        toc.InitializeMyToolBar()
        general.programclose = True
    End Sub

    ' Controls and result arrays are Friend or Private members of the program, so they are found by name.
    Private Shared Function control(ByVal form As Object, ByVal name As String) As Object
        Return form.GetType().GetProperty(name, members).GetValue(form)
    End Function

    Private Shared Function field(Of V)(ByVal form As Object, ByVal name As String) As V
        Return CType(form.GetType().GetField(name, members).GetValue(form), V)
    End Function

    Private Shared Function series(ByVal chart As Object, ByVal index As Integer) As Double()
        Dim points = chart.Series(index).Points
        Return Enumerable.Range(0, points.Count).Select(Function(p) CDbl(points(p).YValues(0))).ToArray()
    End Function

    ''' <summary>
    ''' A new mass-concrete analysis of shape choice, as the member-type OK loads it: two days from
    ''' July 1st at a Houston station, placed at 75 °F, strength by equivalent age.
    ''' </summary>
    Private Shared Sub newanalysis(ByVal choice As Integer, ByVal stresses As Boolean)
        general.appstartuppath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)
        general.resetdefaults()
        ' The seal-slab age limit follows the duration, so the default duration is put back first,
        ' as far as a precast analysis before (3 days at most) allows.
        control(general, "nudtempduration").Value = Math.Min(4, control(general, "nudtempduration").Maximum)
        toc.loadpicturefilesfromresources()
        toc.GetType().GetMethod("mnunew_Click", members).Invoke(toc, New Object() {toc, EventArgs.Empty})
        HeatGeneration.formtoc.frmmembertype.radmassconcrete.Checked = True
        HeatGeneration.formtoc.frmmembertype.cmdok.PerformClick()
        HeatGeneration.formtoc.frmshape.optshape(choice)
        control(general, "cboprojectlocation").Text = "TX, Houston"
        control(general, "MonthCalendar1").SelectionStart = New Date(2023, 7, 1)
        control(general, "nudtempduration").Value = 2
        control(HeatGeneration.formtoc.frmconstructioninputs, "radmanualplacement").Checked = True
        control(HeatGeneration.formtoc.frmconstructioninputs, "txtplacementtemp").Text = If(general.unittype = 1, "75", "24")
        control(HeatGeneration.formtoc.frmmechanicalproperties, "radequivalentage").Checked = True
        control(HeatGeneration.formtoc.frmmechanicalproperties, "chkcalculatethermalstresses").Checked = stresses
        HeatGeneration.formtoc.frmenvironment.calcweather()
    End Sub

    ''' <summary>Starts the calculation from the input check and waits for the result form.</summary>
    Private Shared Function analyse(Of F As Form)(ByVal results As F) As F
        ' The worker reports back through the context it starts in, which must be the window one.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        HeatGeneration.formtoc.frminputcheck.Show()
        CType(control(HeatGeneration.formtoc.frminputcheck, "cmdnext"), Button).PerformClick()
        Dim label As Label = control(results, "lblcalculating")
        Dim watch = Diagnostics.Stopwatch.StartNew()
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop Until Not label.Visible Or watch.Elapsed.TotalMinutes > 2 Or uierrors.Any(Function(x) x.Source <> "System.Drawing")
        ' Only Mono's double-buffer repaint failures (GDI+ InvalidParameter) are let through.
        Assert.All(uierrors, Sub(x) Assert.True(x.Source = "System.Drawing", x.ToString()))
        Assert.False(label.Visible, "the analysis did not finish")
        Return results
    End Function

    ''' <summary>
    ''' What every member shows: the core heats above the placement temperature, maturity and
    ''' strength grow, the chloride at the steel only rises, the exported table holds the charted
    ''' temperatures, and a thermocouple in the core reads hotter than one at the face.
    ''' </summary>
    Private Shared Sub checkresults(ByVal results As Object, ByVal temperaturechart As String, ByVal core As Point, ByVal edge As Point)
        Dim placement = HeatGeneration.formtoc.frmconstructioninputs.placementtemp
        Dim maxima = series(control(results, temperaturechart), 0)
        Assert.True(maxima.Max() > placement + 5, "no heat of hydration")
        Assert.True(results.maxdiff > 0)

        Dim maturity = series(control(results, "Chtmature"), 0)
        Assert.True(maturity.Zip(maturity.Skip(1), Function(a, b) b >= a).All(Function(t) t))
        Dim strength = series(control(results, "Chtfc"), 0)
        Assert.True(strength.Last() > strength(strength.Length \ 4))
        Assert.True(series(control(results, "Chtfc"), 1).Last() <= strength.Last())

        Dim steel = field(Of Double())(results, "steelCl")
        Assert.True(steel.Zip(steel.Skip(1), Function(a, b) b >= a - 0.000001).All(Function(t) t))
        ' After the point at time 0, each steel point is orange above the threshold and black below it.
        Dim threshold = field(Of Double)(results, "Clthreshhold")
        Dim points = CType(control(results, "Chtsteel"), DataVisualization.Charting.Chart).Series(0).Points
        Assert.All(points.Skip(1), Sub(p) Assert.Equal(If(p.YValues(0) > threshold, Color.Orange, Color.Black), p.Color))
        Dim rows = CType(control(results, "Listresults"), ListView).Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
        Assert.Contains("Time to steel Corrosion", rows)

        Dim file = IO.Path.Combine(folder, "masscon_export.txt")
        results.exportrectcoltext(file)
        Dim lines = IO.File.ReadAllLines(file)
        Assert.Equal(2 * 24 * 12 + 2, lines.Length)
        Dim peak = lines.Skip(2).Select(Function(l) l.Split(" "c)).Max(Function(v) v.Skip(1).Take(v.Length - 3).Max(Function(t) Val(t)))
        If general.unittype = 1 Then peak = peak * 1.8 + 32
        Assert.Equal(maxima.Max(), peak, 0)

        control(results, "PointSelectionControl1").reloadanalysis(core, edge)
        Dim coretemps = field(Of Double())(results, "coreTemps")
        Assert.True(coretemps.Max() > field(Of Double())(results, "edgeTemps").Max() + 1)
        ' The thermocouple text export holds the core and edge curves, a row per step under three header lines.
        Dim couples = IO.Path.Combine(folder, "masscon_thermocouple.txt")
        control(results, "PointSelectionControl1").exportthermocoupletext(coretemps, field(Of Double())(results, "edgeTemps"), couples)
        Dim tc = IO.File.ReadAllLines(couples)
        Assert.Equal(coretemps.Length + 1, tc.Length)
        Assert.Equal(Math.Round(coretemps(1), 2), Val(tc(3).Split(ControlChars.Tab)(1)))
    End Sub

    <Fact>
    Public Sub RectangularColumnHeatsItsCoreAndGivesCrackingRisk()
        newanalysis(1, True)
        Dim col = analyse(HeatGeneration.formtoc.frmrectcolfinite)
        checkresults(col, "Chtmaxmin", New Point(285, 180), New Point(160, 180))
        ' The centre node (row 1, column N) is hotter at the peak than the corner at the faces.
        Dim T = field(Of Double(,,))(col, "T")
        Dim peak = Enumerable.Range(1, T.GetUpperBound(2)).OrderBy(Function(k) -T(1, col.N, k)).First()
        Assert.True(T(1, col.N, peak) > T(col.M - 1, 2, peak) + 5)
        Assert.True(field(Of Double())(col, "crackingrisk").Max() > 0, "no stresses")
        Assert.Contains(CType(control(col, "Listresults"), ListView).Items.Cast(Of ListViewItem)(), Function(i) i.Text = "Cracking Probability Index")
        Dim file = IO.Path.Combine(folder, "masscon_stress.txt")
        col.exportrectcolstressexcel(file)
        Assert.Contains(IO.File.ReadAllLines(file).Skip(2), Function(l) l.Split(ControlChars.Tab).Skip(1).Any(Function(v) Val(v) <> 0))
        ' Fixed sides without a fixed bottom still pin the plane as a free one: 3 of 162 unknowns.
        Dim plane As New HeatGeneration.Rectcolstresses
        plane.AssignVariables(0.8, 0.8, 0.1, 0.1, 0.00001, Nothing)
        plane.SetBoundaryConditions(6, 6, False, True, 1)
        Assert.Equal(159, field(Of Integer)(plane, "ReducedMATDIM"))
    End Sub

    <Theory>
    <InlineData(2, True)>
    <InlineData(3, False)>
    Public Sub FootingOnSoilHeatsAndShowsAllResults(ByVal choice As Integer, ByVal stresses As Boolean)
        newanalysis(choice, stresses)
        control(If(choice = 2, CObj(HeatGeneration.formtoc.frmrectangularfooting), HeatGeneration.formtoc.frmpartiallysubmerged), "chksoil").Checked = True
        Dim footing = analyse(HeatGeneration.formtoc.frmrectfootsoilfinite)
        checkresults(footing, "Chttemp", New Point(274, 197), New Point(155, 140))
        ' The soil starts from the ground profile at each node's depth, not all at the surface value.
        Assert.NotEqual(footing.T(CInt(footing.M), 1, 0), footing.T(CInt(footing.concbottom) + 1, 1, 0))
        ' Without the stress analysis there is no cracking risk to list.
        Dim rows = CType(control(footing, "Listresults"), ListView).Items.Cast(Of ListViewItem)()
        Assert.Equal(stresses, rows.Any(Function(i) i.Text = "Cracking Probability Index"))
        ' Humidity is a fraction of the station's relative humidity, as in the other members.
        Assert.InRange(field(Of Double)(footing, "humidity"), 0.05, 1.0)
        If stresses Then
            ' The stresses lie on the concrete rows, from the top face (row 2) to the bottom
            ' (concbottom), and none on the row above the concrete.
            Dim E = field(Of Double(,,,))(footing, "ElasticStress")
            Dim stressed = Function(r As Integer) Enumerable.Range(0, E.GetUpperBound(2) + 1).Any(Function(k) E(r, 1, k, 0) <> 0)
            Assert.False(stressed(1))
            Assert.True(stressed(CInt(footing.concbottom)))
        End If
        ' New loads the footing's black plastic with blanket default into the footing's own box.
        general.deffrmconstructioninputschkblackplasticwithtopblanket = True
        toc.GetType().GetMethod("mnunew_Click", members).Invoke(toc, New Object() {toc, EventArgs.Empty})
        HeatGeneration.formtoc.frmmembertype.radmassconcrete.Checked = True
        HeatGeneration.formtoc.frmmembertype.cmdok.PerformClick()
        general.deffrmconstructioninputschkblackplasticwithtopblanket = False
        Dim construction = HeatGeneration.formtoc.frmconstructioninputs
        Assert.Equal({False, True}, {CBool(control(construction, "chkblackplastic").Checked), CBool(control(construction, "chkfootblackplastic").Checked)})
    End Sub

    <Fact>
    Public Sub RectangularBentCapHeatsAndGivesCrackingRisk()
        newanalysis(4, True)
        Dim cap = analyse(HeatGeneration.formtoc.frmrectcapfinite)
        checkresults(cap, "Chtmaxmin", New Point(285, 180), New Point(160, 180))
        Assert.True(field(Of Double())(cap, "crackingrisk").Max() > 0, "no stresses")
        Assert.True(CType(control(cap, "cmdanimate"), Button).Enabled)
    End Sub

    ''' <summary>
    ''' After the forms come off at 24 h under the top blanket, each exposed node's air film follows
    ''' its own temperature, whatever film the blanket stage left, and the top concrete row keeps its
    ''' heat of hydration.
    ''' </summary>
    <Fact>
    Public Sub RectangularBentCapAfterFormRemovalTakesEachNodesAirFilm()
        newanalysis(4, False)
        control(HeatGeneration.formtoc.frmconstructioninputs, "nudremovalage").Value = 24
        Dim cap = analyse(HeatGeneration.formtoc.frmrectcapfinite)
        Dim flux = Function(h As Double)
                       cap.htop = h : cap.hside = h : cap.hbottom = h
                       cap.calcqafterformremoval()
                       Return cap.q.Cast(Of Double)().ToArray()
                   End Function
        Assert.Equal(flux(0), flux(50))
        ' Without its generated heat, the top row's flux falls by just that heat.
        Dim generated = cap.s(2, 1) * cap.deltax(2, 1) * cap.deltay(2, 1), withheat = cap.q(2, 1)
        Assert.True(generated > 0)
        cap.s(2, 1) = 0
        cap.calcqafterformremoval()
        Assert.Equal(generated, withheat - cap.q(2, 1), 9)
        ' The blanket (row 1) takes the air film, so the top concrete row under it has none.
        Assert.Equal(0.0, cap.q(2, 1), 9)
        ' At sunset solar falls on from the last sunny hour's value, without a jump.
        Dim sky = field(Of Double(,))(cap, "newweatherdata"), hour = Enumerable.Range(2, 40).First(Function(h) sky(h + cap.starttime - 1, 0) > 0 And sky(h + cap.starttime, 0) = 0)
        cap.formbeenremoved = False : cap.blanketon = False : cap.numtimes = Double.MaxValue : cap.deltat = 36
        Dim sunlight = Function(t As Integer)
                           cap.time = t : cap.singlevariables()
                           Return cap.solar
                       End Function
        Assert.InRange(sunlight(hour * 100 + 1), 0.9 * sunlight(hour * 100 - 1), sunlight(hour * 100 - 1))
        ' Under the top blanket with steel side forms (no side form cells), a side concrete node keeps its generated heat.
        cap.GetType().GetField("usewidthform", members).SetValue(cap, False)
        Dim sideflux = Function()
                           cap.calcqafterblanket()
                           Return cap.q(3, cap.N - 1)
                       End Function
        Dim sideheat = cap.s(3, cap.N - 1) * cap.deltax(3, cap.N - 1) * cap.deltay(3, cap.N - 1), withsideheat = sideflux()
        Assert.True(sideheat > 0)
        cap.s(3, cap.N - 1) = 0
        Assert.Equal(sideheat, withsideheat - sideflux(), 9)
    End Sub

    ''' <summary>
    ''' Show Comparison Chart opens a window titled for the member that charts the highest
    ''' concrete temperature of each step, as the form's own temperature chart draws it.
    ''' </summary>
    <Fact>
    Public Sub ComparisonChartShowsTheMaximumTemperatureOfTheRun()
        newanalysis(4, False)
        Dim cap = analyse(HeatGeneration.formtoc.frmrectcapfinite)
        CType(control(cap, "cmdcomparison"), Button).PerformClick()
        Dim window = Application.OpenForms.Cast(Of Form)().Last()
        Assert.Equal("Rectangular Bent Cap Comparison", window.Text)
        Dim curve = series(window.Controls(0), 0), maxima = series(control(cap, "Chtmaxmin"), 0).Skip(1).ToArray()
        window.Close()
        Assert.Equal(2 * 24 * 12, curve.Length)
        Assert.All(curve.Zip(maxima, Function(a, b) a - b), Sub(d) Assert.Equal(0.0, d, 3))
    End Sub

    <Fact>
    Public Sub TShapedCapHeatsAndShowsAllResults()
        newanalysis(5, False)
        ' Steel side forms (the default) on a timber bottom form.
        Dim construction = HeatGeneration.formtoc.frmconstructioninputs
        control(construction, "cbocapbottom").Text = "Wood"
        Dim cap = analyse(HeatGeneration.formtoc.frmtshapedfinite)
        checkresults(cap, "Chttemp", New Point(275, 260), New Point(160, 250))
        ' The bottom form's cells are timber, not the side forms' steel.
        Dim M = CInt(cap.M)
        Assert.Equal({construction.kbottomform, construction.cpbottomform, construction.rowbottomform}, {cap.k(M, 1), cap.Cp(M, 1), cap.row(M, 1)})
        Assert.NotEqual(construction.kform, cap.k(M, 1))
        ' A timber side form, still on, conducts heat from the last concrete column.
        cap.GetType().GetField("steelformsonside", members).SetValue(cap, False)
        cap.formbeenremoved = False
        cap.calca0()
        Assert.True(cap.a0(2, cap.N - 1) > 0)
        ' Log-linear strength at each step reads that step's maturity, so the first is finite.
        cap.GetType().GetField("a", members).SetValue(cap, -2000.0)
        cap.GetType().GetField("b", members).SetValue(cap, 2000.0)
        cap.compressivestrength()
        Dim strength = field(Of Double(,,))(cap, "compressstrength"), maturity = field(Of Double(,,))(cap, "maturity")
        Assert.Equal((Math.Log10(maturity(2, 1, 1)) * 2000 - 2000) * If(general.unittype = 1, 145.038, 1), strength(2, 1, 1), 6)
        ' With steel side forms, the side concrete nodes of the web and of the ledge (row, column) keep
        ' their generated heat before the blanket and under it.
        cap.GetType().GetField("usewidthform", members).SetValue(cap, False)
        cap.GetType().GetField("steelformsonside", members).SetValue(cap, True)
        cap.calca0()
        For Each node In {New Point(3, cap.topcorner - 1), New Point(cap.M - 2, cap.N - 1)}
            Dim generation = cap.s(node.X, node.Y), heat = generation * cap.deltax(node.X, node.Y) * cap.deltay(node.X, node.Y)
            Assert.True(heat > 0)
            For Each stage In {New Action(AddressOf cap.calcqbeforeblanket), New Action(AddressOf cap.calcqafterblanket)}
                Dim flux = Function(g As Double)
                               cap.s(node.X, node.Y) = g
                               stage()
                               Return cap.q(node.X, node.Y)
                           End Function
                Assert.Equal(heat, flux(generation) - flux(0), 9)
            Next
        Next
    End Sub

    <Fact>
    Public Sub CircularColumnHeatsItsCoreAndAgesByItsTemperature()
        newanalysis(6, False)
        Dim circ = analyse(HeatGeneration.formtoc.frmcircularfinite)
        Dim maxima = series(control(circ, "Chtmaxmin"), 0)
        Assert.True(maxima.Max() > HeatGeneration.formtoc.frmconstructioninputs.placementtemp + 5)
        ' Equivalent age after 48 h lies between 48 h at the reference temperature and 48 h at the
        ' hottest temperature reached.
        Dim mech = HeatGeneration.formtoc.frmmechanicalproperties
        Dim hottest = If(general.unittype = 1, (maxima.Max() - 32) / 1.8, maxima.Max()) + 273.15
        Dim Q = mech.equivageQ / If(general.unittype = 1, 1.8, 1), Tr = mech.equivageTr / If(general.unittype = 1, 1.8, 1)
        Dim age = series(control(circ, "Chtmature"), 0).Last()
        Assert.InRange(age, 40, 48 * Math.Exp(Math.Abs(Q) * (1 / Tr - 1 / hottest)))
        Assert.True(CType(control(circ, "Chtsteel"), Object).Series(0).Points.Count > 1)
        ' The chloride run takes each step's concrete temperature from the yearly table as the
        ' 1-D chloride model does, between the table's entries.
        Dim table = HeatGeneration.formtoc.frmenvironment.Tyearconc, start = general.MonthCalendar1.SelectionStart.DayOfYear
        Dim deck As New HeatGeneration.diffusion1D
        deck.calc1Ddiffusion(1, 100, 50, 0.3, 70 * 0.0000000000001, 28, 0, table, 20, start, New ComponentModel.BackgroundWorker With {.WorkerReportsProgress = True})
        Assert.All(Enumerable.Range(1, 500), Sub(i) Assert.Equal(deck.calculatetemperature(i, start, table), circ.calculatetemperature(i, start, table), 9))
        ' Day 196.6 (step 20 from July 1st) lies between the July and August entries, and day 0.23
        ' (step 251) between December's and the next January's.
        Dim between = Function(a As Integer, b As Integer, k As Double) table(1, a) + (table(1, b) - table(1, a)) * k
        Assert.Equal(between(6, 7, 14.6 / 31), deck.calculatetemperature(20, start, table), 9)
        Assert.Equal(between(11, 0, 30.23 / 31), deck.calculatetemperature(251, start, table), 9)
        control(circ, "PointSelectionControl1").reloadanalysis(New Point(303, 211), New Point(205, 211))
        Assert.True(field(Of Double())(circ, "coreTemps").Max() > field(Of Double())(circ, "edgeTemps").Max() + 1)
    End Sub

    ''' <summary>
    ''' In the hour the sun sets the radiation falls on along the slope of the hour before: 400 then
    ''' 100 W/m2 reach zero a third of an hour on, so a quarter hour on it is 25.
    ''' </summary>
    <Fact>
    Public Sub CircularColumnSolarFallsAlongTheSlopeInTheSunsetHour()
        Dim f As New HeatGeneration.formcircularfinite
        Dim weather = field(Of Double(,))(f, "newweatherdata")
        weather(16, 0) = 400 : weather(17, 0) = 100 : weather(18, 0) = 0
        f.GetType().GetField("starttime", members).SetValue(f, 10)
        f.GetType().GetField("time", members).SetValue(f, 33)
        f.GetType().GetField("deltat", members).SetValue(f, 900.0)
        f.GetType().GetField("numtimes", members).SetValue(f, 1000.0)
        f.singlevariables()
        Assert.Equal(25.0, field(Of Double)(f, "solar"), 9)
    End Sub

    ''' <summary>Chloride into a 200 mm corner at a constant temperature, surface at 5 from day 28.</summary>
    Private Shared Function chloride(ByVal temperature As Double, ByVal years As Integer) As HeatGeneration.diffusion2D
        control(HeatGeneration.formtoc.frmcorrosioninputs, "cboexposureclass").Text = "Splash Zone"
        control(HeatGeneration.formtoc.frmcorrosioninputs, "nudmaxCs").Value = 5
        control(general, "nudlifecycletime").Value = years
        Dim Tconc(,) As Double = {{0, 182, 365}, {temperature, temperature, temperature}}
        Dim d As New HeatGeneration.diffusion2D
        d.calc2Ddiffusion(years, 200, 50, 0.3, 70 * 0.0000000000001, 28, 0, Tconc, 20, 180, New ComponentModel.BackgroundWorker With {.WorkerReportsProgress = True})
        Return d
    End Function

    <Fact>
    Public Sub ChlorideSpreadsSymmetricallyFromBothFaces()
        Dim d = chloride(20, 10)
        Dim last = d.Conc.GetUpperBound(0)
        Assert.Equal(100, last)
        For i = 0 To 40
            For j = 0 To 40
                Assert.Equal(d.Conc(last, i, j), d.Conc(last, j, i), 9)
            Next
        Next
        Assert.Equal(5.0, d.Conc(last, 0, 20))
        ' The corner is reached from both faces, so it holds more than the same depth from one face.
        Assert.True(d.Conc(last, 2, 2) > d.Conc(last, 2, 40))
        Assert.True(d.Conc(last, 2, 40) > d.Conc(last, 10, 40))
        Assert.True(d.Conc(last, 10, 10) > d.Conc(last \ 2, 10, 10))
        d.calcmaxchloride(d.Conc)
        Assert.Equal(5.0, d.maxcl)
        ' Day 194.6 (step 20 from day 180) lies 0.46 of the way from the entry at day 190 to the one at 200.
        Assert.Equal(24.6, d.calculatetemperature(20, 180, {{1, 190, 200, 366}, {10, 20, 30, 10}}), 9)
    End Sub

    <Fact>
    Public Sub CorrosionStartsSoonerAtSmallerCoverAndInWarmerConcrete()
        Dim cool = chloride(10, 10), warm = chloride(35, 10)
        Dim initiation = Function(d As HeatGeneration.diffusion2D, cover As Integer)
                             d.concatsteel(d.Conc, cover, 5, d.depthnodex, d.depthnodey, 1.0)
                             Return d.timetocorrosioninitiation
                         End Function
        Assert.True(initiation(cool, 25) < initiation(cool, 50))
        Assert.True(initiation(warm, 50) < initiation(cool, 50))
        ' A bar between two nodes reads between them.
        Dim final = Function(cover As Integer)
                        cool.concatsteel(cool.Conc, cover, 5, cool.depthnodex, cool.depthnodey, 1.0)
                        Return cool.steelCl(100)
                    End Function
        Assert.InRange(final(52), final(55), final(50))
        ' A threshold never reached leaves the steel sound beyond the life cycle.
        Assert.True(initiation(cool, 150) > 10)
    End Sub
End Class
