' General Inputs and Environment Inputs: checktext, unit conversion, the weather built from a
' shipped station file and manual edits. The forms are the program's shared instances.
Public Class GeneralEnvironmentTests

    Private Shared ReadOnly general As HeatGeneration.formGeneral = HeatGeneration.formtoc.frmGeneral
    Private Shared ReadOnly environment As HeatGeneration.formenvironment = HeatGeneration.formtoc.frmenvironment

    ' The input controls are Friend members of the program, so they are found by name.
    Private Shared Function control(ByVal form As Form, ByVal name As String) As Object
        Return form.Controls.Find(name, True)(0)
    End Function

    ' The hourly rows of a shipped station file: month, day, hour, solar, wind, temperature, RH, RH, cloud.
    Private Shared Function stationrows(ByVal station As String) As Double()()
        Return IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Weather Files", station & ".dat")).Skip(3).
            Select(Function(line) line.Split(" "c).Select(Function(field) Val(field)).ToArray()).ToArray()
    End Function

    Private Shared Sub choose(ByVal station As String, ByVal start As Date, ByVal duration As Integer, ByVal units As Integer)
        general.appstartuppath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)
        control(general, "cboprojectlocation").Text = station
        control(general, "MonthCalendar1").SelectionStart = start
        control(general, "nudtempduration").Value = duration
        general.newunittype = units
        control(environment, "chkmanualtemp").Checked = False
        environment.calcweather()
        environment.changeweather = False
    End Sub

    <Fact>
    Public Sub CheckTextRejectsWhatIsNoPositiveNumber()
        Assert.False(general.checktext("12.5"))
        Assert.True(general.checktext("-3"))
        Assert.False(general.checktextallownegative("-3"))
        ' A minus sign is valid only in first place, and not before a lone point.
        Assert.False(general.checktextallownegative("-.5"))
        Assert.True(general.checktextallownegative("5-3"))
        Assert.True(general.checktextallownegative("-."))
        Assert.True(general.checktext(""))
        Assert.True(general.checktext("1.2.3"))
        Assert.True(general.checktext("12a"))
    End Sub

    <Fact>
    Public Sub ConstructionTemperaturesConvertBothWays()
        control(HeatGeneration.formtoc.frmconstructioninputs, "txtplacementtemp").Text = "20"
        HeatGeneration.formtoc.frmtempinputs.cementtemp = 30
        general.converttoenglish(1)
        Assert.Equal("68", control(HeatGeneration.formtoc.frmconstructioninputs, "txtplacementtemp").Text)
        Assert.Equal(86.0, HeatGeneration.formtoc.frmtempinputs.cementtemp)
        general.converttometric(1)
        Assert.Equal(20.0, HeatGeneration.formtoc.frmconstructioninputs.placementtemp)
        Assert.Equal(30.0, HeatGeneration.formtoc.frmtempinputs.cementtemp)
        general.changeunitlabelstoenglish()
        Assert.Equal(1, general.unittype)
        Assert.Equal("°F", general.unitdegree)
        general.changeunitlabelstometric()
        Assert.Equal("°C", general.unitdegree)
    End Sub

    <Fact>
    Public Sub PlacementTemperatureBelowZeroIsKept()
        control(HeatGeneration.formtoc.frmconstructioninputs, "txtplacementtemp").Text = "-6.4"
        Assert.Equal(-6.4, HeatGeneration.formtoc.frmconstructioninputs.placementtemp)
    End Sub

    <Fact>
    Public Sub CalcweatherTakesTheStationFileForTheDates()
        Dim rows = stationrows("TX, Houston")
        choose("TX, Houston", New Date(2023, 7, 1), 3, 0)
        Dim july1 = rows.Where(Function(r) r(0) = 7 And r(1) = 1).ToArray()
        Assert.Equal(4, environment.days)
        Assert.Equal(29.98, environment.latitude)
        Assert.Equal(95.36, environment.longitude)
        Assert.Equal(90.0, environment.LSM)
        Assert.Equal(july1.Max(Function(r) r(5)), environment.newminandmaxes(1, 0, 0))
        Assert.Equal(july1.Min(Function(r) r(5)), environment.newminandmaxes(1, 0, 1))
        Assert.Equal(july1.Max(Function(r) r(3)), environment.newminandmaxes(0, 0, 0))
        Assert.Equal(Math.Round(july1.Average(Function(r) r(8)) * 10, 1), environment.clouddata(0), 6)
        For hour As Integer = 0 To 23
            Assert.Equal(july1(hour)(5), environment.newweatherdata(hour, 1), 6)
            Assert.Equal(july1(hour)(3), environment.newweatherdata(hour, 0), 6)
        Next
        ' 12 points a year: the 1st of each month, and the year closed by the first point again.
        Assert.Equal(12, environment.Tconc.GetUpperBound(1))
        Assert.Equal(32.0, environment.Tconc(0, 1))
        Assert.Equal(Math.Round(rows.Take(24).Average(Function(r) r(5)), 1), environment.Tconc(1, 0), 6)
        Assert.Same(environment.Tconc, environment.Tyearconc)
        Assert.True(environment.tempdataok And environment.humiditydataok And environment.winddataok And environment.clouddataok)
        ' A station changed on General Inputs is built before the tables are read.
        control(general, "cboprojectlocation").Text = "IA, Ames"
        environment.changeweather = True
        environment.gettempdatafromdatatable()
        Assert.Equal(42.03, environment.latitude)
        Assert.False(environment.changeweather)
        control(general, "cboprojectlocation").Text = "TX, Houston"
        ' The chloride data file has a row for the same "ST, City" entry.
        HeatGeneration.formtoc.frmcorrosioninputs.getcorrosioninputsfromfile()
        Assert.True(HeatGeneration.formcorrosioninputs.marineexposure)
        Assert.Equal(0.001, HeatGeneration.formcorrosioninputs.ruralroadCs, 6)
    End Sub

    <Fact>
    Public Sub EnglishUnitsShowFahrenheitButKeepHourlySI()
        choose("IA, Des Moines", New Date(2023, 1, 10), 2, 0)
        Dim maxC As Double = environment.newminandmaxes(1, 0, 0)
        Dim hourly As Double = environment.newweatherdata(5, 1)
        general.newunittype = 1
        environment.reloadtempdata()
        Assert.Equal(Math.Round(maxC * 1.8 + 32, 1), environment.newminandmaxes(1, 0, 0))
        environment.gettempdatafromdatatable()
        environment.recalcweatherdata(1, 1.8, 32)
        Assert.True(Math.Abs(hourly - environment.newweatherdata(5, 1)) < 0.1)
        general.newunittype = 0
        environment.reloadtempdata()
        Assert.Equal(maxC, environment.newminandmaxes(1, 0, 0))
    End Sub

    <Fact>
    Public Sub ManualTemperaturesAreWhatTheAnalysisUses()
        choose("TX, Austin", New Date(2023, 3, 5), 2, 0)
        Dim stationmax As Double = environment.newminandmaxes(1, 1, 0)
        control(environment, "chkmanualtemp").Checked = True
        Dim table As System.Data.DataTable = control(environment, "dgtemp").DataSource
        table.Rows(1)(1) = "40"
        environment.gettempdatafromdatatable()
        environment.recalcweatherdata(1, 1, 0)
        Assert.Equal(40.0, environment.newminandmaxes(1, 1, 0))
        Assert.Equal(40.0, Enumerable.Range(24, 24).Max(Function(h) environment.newweatherdata(h, 1)), 6)
        ' A new weather build keeps the typed value while the box is checked.
        environment.calcweather()
        Assert.Equal(40.0, environment.newminandmaxes(1, 1, 0))
        ' A cell left unchanged is not read back over the arrays.
        environment.newminandmaxes(1, 0, 0) = 12.3
        environment.gettempdatafromdatatable()
        Assert.Equal(12.3, environment.newminandmaxes(1, 0, 0))
        ' Unchecking puts the station values back.
        control(environment, "chkmanualtemp").Checked = False
        Assert.Equal(stationmax, environment.newminandmaxes(1, 1, 0))
    End Sub

    Private Shared ReadOnly nonpublic As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    ' File > New on the main window, mass concrete, OK, from the built-in defaults.
    Private Shared Sub newmassconcrete()
        Dim toc As HeatGeneration.formtoc = HeatGeneration.My.MyProject.Forms.formtoc
        general.appstartuppath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)
        general.resetdefaults()
        toc.loadpicturefilesfromresources()
        toc.InitializeMyToolBar()
        GetType(HeatGeneration.formtoc).GetMethod("mnunew_Click", nonpublic).Invoke(toc, New Object() {toc, EventArgs.Empty})
        HeatGeneration.formtoc.frmmembertype.radmassconcrete.Checked = True
        HeatGeneration.formtoc.frmmembertype.cmdok.PerformClick()
    End Sub

    <Fact>
    Public Sub InputCheckRowsFollowTheirOwnInputs()
        ' File > New, mass concrete, OK: a submerged rectangular footing, strength by equivalent
        ' age with no βs, and a life cycle other than its default.
        newmassconcrete()
        HeatGeneration.formtoc.frmshape.optshape(2)
        choose("TX, Houston", New Date(2023, 7, 1), 2, general.unittype)
        control(HeatGeneration.formtoc.frmrectangularfooting, "chksubmerged").Checked = True
        control(HeatGeneration.formtoc.frmmechanicalproperties, "radequivalentage").Checked = True
        control(HeatGeneration.formtoc.frmmechanicalproperties, "nudbetas").Value = 0
        control(general, "nudlifecycletime").Value = general.defnudlifecycletime + 5
        ' Soil ticked and unticked again leaves the footing submerged only.
        control(HeatGeneration.formtoc.frmrectangularfooting, "chksoil").Checked = True
        control(HeatGeneration.formtoc.frmrectangularfooting, "chksoil").Checked = False
        Assert.Equal(4, HeatGeneration.formtoc.frmshape.surrounded)

        ' The main window raises Enter for the input check when it becomes the active child.
        Dim check = HeatGeneration.formtoc.frminputcheck
        GetType(Control).GetMethod("OnEnter", nonpublic).Invoke(check, New Object() {EventArgs.Empty})
        Dim inputs = CType(control(check, "ListView1"), ListView).Items.Cast(Of ListViewItem)()
        Dim construction = CType(control(check, "ListView2"), ListView).Items.Cast(Of ListViewItem)()
        Assert.Contains(construction, Function(row) row.Text = "Submerged water temperature")
        Assert.DoesNotContain(inputs, Function(row) row.Text = "fcult" Or row.Text = "βs")
        Assert.NotEqual(Color.MediumSeaGreen, inputs.First(Function(row) row.Text = "Life Cycle Analysis Duration").BackColor)
        Assert.Single(inputs, Function(row) row.Text = "Coarse Agg. type")
        Assert.Single(inputs, Function(row) row.Text = "Fine Agg. type")

        ' Tools > Rietveld and phases entered by hand: each phase row is flagged by its own
        ' content, whatever C3S.
        Dim toc As HeatGeneration.formtoc = HeatGeneration.My.MyProject.Forms.formtoc
        GetType(HeatGeneration.formtoc).GetMethod("mnuRietveld_Click", nonpublic).Invoke(toc, New Object() {toc, EventArgs.Empty})
        control(HeatGeneration.formtoc.frmmaterialinputs, "cbomanualcement").Checked = True
        Try
            HeatGeneration.formtoc.frmmaterialinputs.C3S = 0
            HeatGeneration.formtoc.frmmaterialinputs.bassanite = 0
            GetType(Control).GetMethod("OnEnter", nonpublic).Invoke(check, New Object() {EventArgs.Empty})
            Assert.NotEqual(Color.Red, inputs.First(Function(row) row.Text = "Alite content").BackColor)
            Assert.Equal(Color.Red, inputs.First(Function(row) row.Text = "Bassanite content").BackColor)
        Finally
            control(HeatGeneration.formtoc.frmmaterialinputs, "cbomanualcement").Checked = False
            GetType(HeatGeneration.formtoc).GetMethod("mnuBogue_Click", nonpublic).Invoke(toc, New Object() {toc, EventArgs.Empty})
        End Try
    End Sub

    <Fact>
    Public Sub ManualChlorideThresholdsStayWhenTheSteelOrTheDeckChanges()
        ' File > New, mass concrete; thresholds typed by hand, then other steel, amines and esters,
        ' a pan deck and a precast panel ticked and unticked.
        newmassconcrete()
        Dim corrosion = HeatGeneration.formtoc.frmcorrosioninputs
        control(corrosion, "chkmanualClthresshold").Checked = True
        control(corrosion, "nudtopClthresshold").Value = 0.5D
        control(corrosion, "nudbottomClthresshold").Value = 0.6D
        control(corrosion, "cbotypetopmatsteel").SelectedItem = "316 Stainless Steel"
        control(corrosion, "cbotypebottommatsteel").SelectedItem = "316 Stainless Steel"
        control(corrosion, "radaminesandesters").Checked = True
        HeatGeneration.formtoc.frmshape.optshape(8)
        control(HeatGeneration.formtoc.frmdeckdimensions, "chkprecastpanel").Checked = True
        control(HeatGeneration.formtoc.frmdeckdimensions, "chkprecastpanel").Checked = False
        Assert.Equal(0.5D, control(corrosion, "nudtopClthresshold").Value)
        Assert.Equal(0.6D, control(corrosion, "nudbottomClthresshold").Value)
        ' Unticked, the thresholds follow the steel again.
        control(corrosion, "chkmanualClthresshold").Checked = False
        Assert.Equal(CDec(corrosion.getsteelClthresshold("316 Stainless Steel", 0, True)), control(corrosion, "nudtopClthresshold").Value)
    End Sub

    <Fact>
    Public Sub PanelHydrationParametersComeFromThePanelMix()
        ' File > New, mass concrete; the panel mix alone gets class F ash at 25 % CaO, a low range
        ' water reducer and an accelerator. The same mix as the main mix gives the same parameters.
        newmassconcrete()
        Dim material = HeatGeneration.formtoc.frmmaterialinputs
        Dim panel As Double() = Nothing
        For Each mix In {HeatGeneration.formtoc.frmprecastpanelmixproportions, HeatGeneration.formtoc.frmmixtureproportioninputs}
            control(mix, "cboclassf").Checked = True
            control(mix, "txtclassf").Text = "150"
            control(mix, "txtclassfCaO").Text = "25"
            control(mix, "chklowrange").Checked = True
            control(mix, "chkaccelerator").Checked = True
            material.assignsealalphabetatau()
            If panel Is Nothing Then panel = {material.sealalpha, material.sealbeta, material.sealtau}
        Next
        material.assignalphabetatau()
        Assert.Equal(panel, {material.alpha, material.beta, material.tau})
    End Sub

    <Fact>
    Public Sub InputCheckMarksCapSizesAndPrecastBottomsByTheirOwnValues()
        ' File > New, mass concrete, in metres: a T-shaped cap whose web is 2.997 - 2.5398 m, the
        ' 0.4572 m limit, on a 0.1 m precast bottom form; then a rectangular cap on a 3 m one.
        newmassconcrete()
        choose("TX, Houston", New Date(2023, 7, 1), 2, general.unittype)
        general.changeunitlabelstometric()
        Try
            HeatGeneration.formtoc.frmshape.optshape(5)
            Dim cap = HeatGeneration.formtoc.frmTshapedcap
            cap.Tshapewidth = 2.997 : cap.Tshapetopwidth = 2.5398 : cap.Tshapeheight = 2 : cap.Tshapeseatheight = 1
            control(HeatGeneration.formtoc.frmconstructioninputs, "cbocapbottom").Text = "Precast Concrete"
            control(HeatGeneration.formtoc.frmconstructioninputs, "txtprecastformthickness").Text = "0.1"
            Dim check = HeatGeneration.formtoc.frminputcheck
            Dim row = Function(list As String, text As String) CType(control(check, list), ListView).Items.Cast(Of ListViewItem)().First(Function(i) i.Text = text)
            GetType(Control).GetMethod("OnEnter", nonpublic).Invoke(check, New Object() {EventArgs.Empty})
            Assert.NotEqual(Color.Red, row("ListView1", "Member top width").BackColor)
            Assert.NotEqual(Color.Red, row("ListView2", "Precast Concrete Thickness").BackColor)
            HeatGeneration.formtoc.frmshape.optshape(4)
            control(HeatGeneration.formtoc.frmconstructioninputs, "txtprecastformthickness").Text = "3"
            GetType(Control).GetMethod("OnEnter", nonpublic).Invoke(check, New Object() {EventArgs.Empty})
            Assert.Equal(Color.Red, row("ListView2", "Precast Concrete Thickness").BackColor)
        Finally
            general.changeunitlabelstoenglish()
        End Try
    End Sub

    <Fact>
    Public Sub CircularColumnChlorideDiffusionAgesAnExistingStructure()
        ' A circular column that is an existing 10-year-old structure, one year at 20 °C: the
        ' diffusion coefficient at the year's end is that of 11-year-old concrete.
        Dim corrosion = HeatGeneration.formtoc.frmcorrosioninputs
        control(corrosion, "chkexistingstructure").Checked = True
        control(corrosion, "nudexistingstructureage").Value = 10
        Try
            Dim circ As New HeatGeneration.formcircularfinite
            GetType(HeatGeneration.formcircularfinite).GetProperty("backgroundCalculator", nonpublic).SetValue(circ, New ComponentModel.BackgroundWorker With {.WorkerReportsProgress = True})
            Dim Tconc(,) As Double = {{0, 182, 365}, {20, 20, 20}}
            circ.calc1Ddiffusion(1, 0.3, 0.05, 0.3, 70 * 0.0000000000001, 28, 0.001, Tconc, 20, 180, False, 0, 0, 28, 28, Nothing)
            Dim D As Double() = GetType(HeatGeneration.formcircularfinite).GetField("D1D", nonpublic).GetValue(circ)
            Dim expected = New HeatGeneration.generalcalcs().getDiffusion(70 * 0.0000000000001, 0.3, 11 * 365, 20, 20)
            Assert.Equal(1.0, D(1) / expected, 9)
        Finally
            control(corrosion, "chkexistingstructure").Checked = False
        End Try
    End Sub

    <Fact>
    Public Sub MarineDistanceClassesBuildUpAlikeInMilesAndKilometres()
        ' File > New, mass concrete at Houston, a marine station: 0.8 km and 1.5 km from the ocean
        ' are the 0.5 and 1 mile classes.
        newmassconcrete()
        control(general, "cboprojectlocation").Text = "TX, Houston"
        Dim corrosion = HeatGeneration.formtoc.frmcorrosioninputs
        corrosion.getcorrosioninputsfromfile()
        control(corrosion, "chkmanualchloridesurface").Checked = False
        Dim units As Integer = general.unittype
        Dim rate = Function(unit As Integer, exposure As String) As Decimal
                       general.unittype = unit
                       corrosion.addmarineinputs()
                       control(corrosion, "cboexposureclass").Text = exposure
                       Return control(corrosion, "nudbuildupconstant").Value
                   End Function
        Try
            Assert.Equal(rate(1, "Within 0.5 miles of Ocean"), rate(0, "Within 0.8km of Ocean"))
            Assert.Equal(rate(1, "Within 1 mile of Ocean"), rate(0, "Within 1.5km  of Ocean"))
        Finally
            general.unittype = units
        End Try
    End Sub

    <Fact>
    Public Sub PanelDeckBottomMatTakesNoInhibitorThreshold()
        ' File > New, mass concrete, a deck on precast panels with calcium nitrite; the dose
        ' changed, the bottom steel changed and back, amines with manual thresholds unticked.
        newmassconcrete()
        HeatGeneration.formtoc.frmshape.optshape(7)
        Dim corrosion = HeatGeneration.formtoc.frmcorrosioninputs
        control(corrosion, "chkmanualClthresshold").Checked = False
        control(corrosion, "cbotypebottommatsteel").SelectedItem = "Black Steel"
        Dim plain As Decimal = CDec(corrosion.getsteelClthresshold("Black Steel", 0, False))
        control(corrosion, "radCNI").Checked = True
        control(corrosion, "nudCNIdose").Value = If(control(corrosion, "nudCNIdose").Value = 4, 5, 4)
        Assert.Equal(plain, control(corrosion, "nudbottomClthresshold").Value)
        control(corrosion, "cbotypebottommatsteel").SelectedItem = "316 Stainless Steel"
        control(corrosion, "cbotypebottommatsteel").SelectedItem = "Black Steel"
        Assert.Equal(plain, control(corrosion, "nudbottomClthresshold").Value)
        control(corrosion, "radaminesandesters").Checked = True
        control(corrosion, "chkmanualClthresshold").Checked = True
        control(corrosion, "chkmanualClthresshold").Checked = False
        Assert.Equal(plain, control(corrosion, "nudbottomClthresshold").Value)
    End Sub

    <Fact>
    Public Sub ManualInitialChlorideProfileTakesTypedConcentrations()
        ' File > New, bridge deck; the corrosion inputs entered for the first time and the initial
        ' profile ticked to be typed: depths are fixed, concentrations are typed.
        newmassconcrete()
        GetType(HeatGeneration.formtoc).GetMethod("mnunew_Click", nonpublic).Invoke(HeatGeneration.My.MyProject.Forms.formtoc, New Object() {HeatGeneration.My.MyProject.Forms.formtoc, EventArgs.Empty})
        HeatGeneration.formtoc.frmmembertype.radbridgedeck.Checked = True
        HeatGeneration.formtoc.frmmembertype.cmdok.PerformClick()
        Dim corrosion = HeatGeneration.formtoc.frmcorrosioninputs
        corrosion.dataloaded = False
        GetType(Control).GetMethod("OnEnter", nonpublic).Invoke(corrosion, New Object() {EventArgs.Empty})
        control(corrosion, "chkmanualinitialCl").Checked = True
        Dim grid As DataGridView = control(corrosion, "dginitialCl")
        Assert.False(grid.Columns(1).ReadOnly)
        Assert.True(grid.Columns(0).ReadOnly)
        control(corrosion, "chkmanualinitialCl").Checked = False
    End Sub
End Class
