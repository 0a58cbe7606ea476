''' <summary>
''' The mass-concrete members (rectangular column, footing on soil, rectangular and T-shaped bent
''' caps, circular column) analysed from the input check as a user starts them, and the 2-D
''' chloride model behind the footing and the T-shaped cap. The forms are the program's shared
''' instances.
''' </summary>
Public Class MassConcreteTests
    Private Shared ReadOnly toc As New HeatGeneration.formtoc
    Private Shared ReadOnly general As HeatGeneration.formGeneral = HeatGeneration.formtoc.frmGeneral
    Private Shared ReadOnly corrosion As HeatGeneration.formcorrosioninputs = HeatGeneration.formtoc.frmcorrosioninputs

    Private Const members As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance

    ' The controls are Friend members of the program, so they are found by name.
    Private Shared Function control(ByVal form As Object, ByVal name As String) As Object
        Return form.GetType().GetProperty(name, members).GetValue(form)
    End Function

    ''' <summary>A new mass-concrete analysis of shape choice, two days at a Houston station.</summary>
    Private Shared Sub newanalysis(ByVal choice As Integer, Optional ByVal stresses As Boolean = False)
        general.appstartuppath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)
        general.resetdefaults()
        toc.loadpicturefilesfromresources()
        HeatGeneration.formtoc.frmmembertype.Show()
        control(HeatGeneration.formtoc.frmmembertype, "radmassconcrete").Checked = True
        CType(control(HeatGeneration.formtoc.frmmembertype, "cmdok"), Button).PerformClick()
        HeatGeneration.formtoc.frmshape.optshape(choice)
        control(general, "cboprojectlocation").Text = "TX, Houston"
        control(general, "MonthCalendar1").SelectionStart = New Date(2023, 7, 1)
        control(general, "nudtempduration").Value = 2
        control(HeatGeneration.formtoc.frmmechanicalproperties, "chkcalculatethermalstresses").Checked = stresses
        HeatGeneration.formtoc.frmenvironment.calcweather()
    End Sub

    ''' <summary>Starts the calculation from the input check and waits for the result form.</summary>
    Private Shared Function analyse(Of F As Form)(ByVal results As F) As F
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

    Private Shared Function field(Of V)(ByVal form As Object, ByVal name As String) As V
        Return CType(form.GetType().GetField(name, members).GetValue(form), V)
    End Function

    Private Shared Function series(ByVal chart As System.Windows.Forms.DataVisualization.Charting.Chart, ByVal index As Integer) As Double()
        Return chart.Series(index).Points.Select(Function(p) p.YValues(0)).ToArray()
    End Function

    ''' <summary>
    ''' What every member shows: the core heats above the placement temperature and cools towards
    ''' the air, maturity and strength grow, the exported table holds the charted temperatures,
    ''' and a core point reads hotter than an edge point at the peak.
    ''' </summary>
    Private Shared Sub checkresults(ByVal results As Object, ByVal temperaturechart As String)
        Dim placement = HeatGeneration.formtoc.frmconstructioninputs.placementtemp
        Dim maxima = series(control(results, temperaturechart), 0)
        Assert.True(maxima.Max() > placement + 3, "no heat of hydration")
        Assert.True(results.maxdiff > 0)

        Dim maturity = series(control(results, "Chtmature"), 0)
        Assert.True(maturity.Zip(maturity.Skip(1), Function(a, b) b >= a).All(Function(t) t))
        Dim strength = series(control(results, "Chtfc"), 0)
        Assert.True(strength.Last() > strength(strength.Length \ 4))

        Dim steel As Double() = field(Of Double())(results, "steelCl")
        Assert.True(steel.Zip(steel.Skip(1), Function(a, b) b >= a - 0.000001).All(Function(t) t))
        Assert.True(control(results, "Listresults").Items.Cast(Of ListViewItem)().Any(Function(i) i.Text = "Time to steel Corrosion"))

        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "masscon_export.txt")
        results.exportrectcoltext(file)
        Dim lines = IO.File.ReadAllLines(file)
        Assert.Equal(CInt(results.totaltime * 24 * 12) + 2, lines.Length)
        Dim peak = lines.Skip(2).Select(Function(l) l.Split(" "c)).Max(Function(v) v.Skip(1).Take(v.Length - 3).Max(Function(t) Val(t)))
        If general.unittype = 1 Then peak = peak * 1.8 + 32
        Assert.Equal(maxima.Max(), peak, 0)
    End Sub

    <Fact>
    Public Sub RectangularColumnHeatsItsCoreAndGivesCrackingRisk()
        newanalysis(1, True)
        Dim col = analyse(HeatGeneration.formtoc.frmrectcolfinite)
        checkresults(col, "Chtmaxmin")
        ' The centre node (row 1, column N) is the hottest at the peak; the face (M - 1, 2) cooler.
        Dim T As Double(,,) = col.T
        Dim peak = Enumerable.Range(1, T.GetUpperBound(2)).OrderBy(Function(k) -T(1, col.N, k)).First()
        Assert.True(T(1, col.N, peak) > T(col.M - 1, 2, peak) + 1)
        ' Thermocouples at the centre and at a face give the same difference sign.
        Dim core = field(Of Double())(col, "coreTemps"), edge = field(Of Double())(col, "edgeTemps")
        Assert.True(core(peak) >= edge(peak))
        Dim risk = field(Of Double())(col, "crackingrisk")
        Assert.True(risk.Any(Function(r) r <> 0), "no stresses")
        Assert.Equal(series(control(col, "Chtcrack"), 1).Length, series(control(col, "Chtcrack"), 0).Length)
    End Sub

    <Theory>
    <InlineData(2)>
    <InlineData(3)>
    Public Sub FootingOnSoilHeatsAndShowsAllResults(ByVal choice As Integer)
        newanalysis(choice)
        control(If(choice = 2, CObj(HeatGeneration.formtoc.frmrectangularfooting), HeatGeneration.formtoc.frmpartiallysubmerged), "chksoil").Checked = True
        Dim footing = analyse(HeatGeneration.formtoc.frmrectfootsoilfinite)
        checkresults(footing, "Chttemp")
    End Sub

    <Fact>
    Public Sub RectangularBentCapHeatsAndGivesCrackingRisk()
        newanalysis(4, True)
        Dim cap = analyse(HeatGeneration.formtoc.frmrectcapfinite)
        checkresults(cap, "Chtmaxmin")
        Assert.True(field(Of Double())(cap, "crackingrisk").Any(Function(r) r <> 0), "no stresses")
    End Sub

    <Fact>
    Public Sub TShapedCapHeatsAndShowsAllResults()
        newanalysis(5)
        checkresults(analyse(HeatGeneration.formtoc.frmtshapedfinite), "Chttemp")
    End Sub

    <Fact>
    Public Sub CircularColumnHeatsItsCore()
        newanalysis(6)
        Dim circ = analyse(HeatGeneration.formtoc.frmcircularfinite)
        Dim maxima = series(control(circ, "Chtmaxmin"), 0)
        Assert.True(maxima.Max() > HeatGeneration.formtoc.frmconstructioninputs.placementtemp + 3)
        Assert.True(series(control(circ, "Chtmature"), 0).Last() > 0)
        Assert.True(control(circ, "Chtsteel").Series(0).Points.Count > 1)
    End Sub

    ''' <summary>Chloride into a 200 mm corner at a constant temperature, surface at 5 from day 28.</summary>
    Private Shared Function chloride(ByVal temperature As Double, ByVal years As Double) As HeatGeneration.diffusion2D
        control(corrosion, "cboexposureclass").Text = "Splash Zone"
        control(corrosion, "nudmaxCs").Value = 5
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
        Assert.True(d.Conc(last, 2, 2) > d.Conc(last, 2, 10))
        Assert.True(d.Conc(last, 2, 10) > d.Conc(last, 10, 10))
        Assert.True(d.Conc(last, 10, 10) > d.Conc(last, 30, 30))
        ' Later years hold more chloride at depth.
        Assert.True(d.Conc(last, 10, 10) > d.Conc(last \ 2, 10, 10))
        d.calcmaxchloride(d.Conc)
        Assert.Equal(5.0, d.maxcl)
    End Sub

    <Fact>
    Public Sub CorrosionStartsSoonerAtSmallerCoverAndInWarmerConcrete()
        Dim cool = chloride(10, 10), warm = chloride(35, 10)
        Dim times = Function(d As HeatGeneration.diffusion2D, cover As Integer)
                        d.concatsteel(d.Conc, cover, 5, d.depthnodex, d.depthnodey, 1.0)
                        Return d.timetocorrosioninitiation
                    End Function
        Assert.True(times(cool, 25) < times(cool, 50))
        Assert.True(times(warm, 50) < times(cool, 50))
        ' A bar between nodes reads between them.
        Dim final = Function(cover As Integer)
                        cool.concatsteel(cool.Conc, cover, 5, cool.depthnodex, cool.depthnodey, 1.0)
                        Return cool.steelCl(100)
                    End Function
        Assert.InRange(final(52), final(55), final(50))
        ' A threshold never reached leaves the steel sound beyond the life cycle.
        cool.concatsteel(cool.Conc, 150, 5, cool.depthnodex, cool.depthnodey, 4.0)
        Assert.True(cool.timetocorrosioninitiation > control(general, "nudlifecycletime").Value)
    End Sub
End Class
