''' <summary>
''' Open, Save As, Change Defaults and Import Hydration Parameters through the program's own menu
''' handlers on a formtoc and its shared input forms. The file dialogs are answered by pressing
''' their Open or Save button with the path already in them.
''' </summary>
Public Class FilesTests
    ' The program's main window: member type OK shows the toolbars on this instance.
    Private Shared ReadOnly toc As HeatGeneration.formtoc = HeatGeneration.My.MyProject.Forms.formtoc
    Private Shared ReadOnly general As HeatGeneration.formGeneral = HeatGeneration.formtoc.frmGeneral
    Private Const flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    ' A fresh folder for this run's files.
    Private Shared ReadOnly folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName

    ''' <summary>
    ''' Runs once, before the first test touches any shared member. The forms held here are shared
    ''' program-wide, so every test below works on the same windows and must set whatever it later
    ''' asserts.
    ''' </summary>
    Shared Sub New()
        ' What the main window's start-up sets up for New and Open: the workflow toolbars and the
        ' shape pictures.
        toc.initializeuserinputs()
        toc.loadpicturefilesfromresources()
    End Sub

    ''' <summary>
    ''' IO.File.Delete does nothing when the file is missing. Each test therefore starts with no
    ''' file of that name, and a read after Save As can only see what that save wrote.
    ''' </summary>
    Private Shared Function tempfile(ByVal name As String) As String
        Dim path = IO.Path.Combine(folder, name)
        IO.File.Delete(path)
        Return path
    End Function

    ''' <summary>Presses the button with this text on the next modal window that opens.</summary>
    Private Shared Sub answer(ByVal text As String)
        ' The test thread blocks while a modal window is up. This timer keeps ticking through that
        ' window's own message loop, every 200 ms, until it finds a modal form to answer. It must
        ' be started before the call that opens the window.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   ' ToList takes a snapshot, because pressing a button can close
                                   ' a form and change Application.OpenForms during the loop. The
                                   ' timer is stopped on the first match, so one call to answer
                                   ' handles one window. While no modal form is open, it keeps
                                   ' polling.
                                   For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                       timer.Stop()
                                       press(f, text)
                                   Next
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Searches the control tree depth first for a Button whose text matches once the "&amp;"
    ''' mnemonic markers are removed, so "&amp;Open" matches "Open". It then clicks that button.
    ''' </summary>
    Private Shared Sub press(ByVal parent As Control, ByVal text As String)
        For Each c As Control In parent.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = text Then CType(c, Button).PerformClick() : Return
            press(c, text)
        Next
    End Sub

    ''' <summary>Runs a formtoc menu handler whose file dialog (open1 or save1) is answered with path.</summary>
    Private Shared Sub menu(ByVal handler As String, ByVal dialog As String, ByVal path As String)
        ' Reads the handler's private dialog field by reflection and fills in FileName before the
        ' handler runs. Pressing Open or Save then accepts this path without any typing.
        Dim filedialog = CType(GetType(HeatGeneration.formtoc).GetField(dialog, flags).GetValue(toc), FileDialog)
        filedialog.FileName = path
        ' The press has to be scheduled before Invoke, since Invoke does not return until the
        ' dialog closes.
        answer(If(TypeOf filedialog Is SaveFileDialog, "Save", "Open"))
        ' The handler is invoked with toc as sender and empty EventArgs, as a menu click would
        ' call it.
        GetType(HeatGeneration.formtoc).GetMethod(handler, flags).Invoke(toc, New Object() {toc, EventArgs.Empty})
    End Sub

    ''' <summary>File > New, bridge deck (or mass concrete), OK, from the built-in defaults.</summary>
    Private Shared Sub newanalysis(Optional ByVal massconcrete As Boolean = False)
        ' The trailing separator is trimmed because the program appends paths to this value with a
        ' leading backslash (see appstartuppath & "\Weather Files" below). Without the trim, a
        ' doubled separator would result.
        general.appstartuppath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)
        ' Clears any defaults an earlier test saved, so New starts from the built-in values.
        general.resetdefaults()
        GetType(HeatGeneration.formtoc).GetMethod("mnunew_Click", flags).Invoke(toc, New Object() {toc, EventArgs.Empty})
        ' Both radio buttons are set explicitly, because the shared member-type form may still
        ' hold the choice from a previous test.
        HeatGeneration.formtoc.frmmembertype.radbridgedeck.Checked = Not massconcrete
        HeatGeneration.formtoc.frmmembertype.radmassconcrete.Checked = massconcrete
        HeatGeneration.formtoc.frmmembertype.cmdok.PerformClick()
    End Sub

    <Fact>
    Public Sub SavedAnalysisOpensWithEveryInputAndSavesTheSameFile()
        newanalysis()
        Dim mix = HeatGeneration.formtoc.frmprecastpanelmixproportions
        ' Every value below differs from the New defaults, and each lives on a different input
        ' form. The round trip therefore shows that each form's section is written and read back.
        general.cboreliability.Text = "95%"
        HeatGeneration.formtoc.frmmixtureproportioninputs.chksra.Checked = True
        mix.chkdci.Checked = True
        HeatGeneration.formtoc.frmprecastpanelaci211.nudslump.Value = 3.5D
        HeatGeneration.formtoc.frmconstructioninputs.nudsealslabage.Value = 36
        HeatGeneration.formtoc.frmtempinputs.iceamount = 12
        HeatGeneration.formtoc.frmcorrosioninputs.radmembrane.Checked = True
        HeatGeneration.formtoc.frmconstructioninputs.chkblackbridgeplastic.Checked = True
        Dim first = tempfile("first.dat"), second = tempfile("second.dat")
        menu("mnusaveas_Click", "save1", first)
        Dim header = IO.File.ReadLines(first).First()
        Assert.StartsWith("This is a ", header)
        Assert.EndsWith(" File Version 2.2.1", header)

        ' Every input is moved to another value before Open, so each assert after Open can only
        ' pass if the value came from the file.
        general.cboreliability.Text = "50%"
        HeatGeneration.formtoc.frmmixtureproportioninputs.chksra.Checked = False
        mix.chkdci.Checked = False
        HeatGeneration.formtoc.frmprecastpanelaci211.nudslump.Value = 6
        HeatGeneration.formtoc.frmconstructioninputs.nudsealslabage.Value = 30
        HeatGeneration.formtoc.frmtempinputs.iceamount = 0
        HeatGeneration.formtoc.frmcorrosioninputs.radnobarrier.Checked = True
        HeatGeneration.formtoc.frmconstructioninputs.chkblackbridgeplastic.Checked = False
        menu("mnuopen_Click", "open1", first)
        Assert.Equal("95%", general.cboreliability.Text)
        Assert.True(HeatGeneration.formtoc.frmmixtureproportioninputs.chksra.Checked)
        Assert.True(mix.chkdci.Checked)
        Assert.Equal(3.5D, HeatGeneration.formtoc.frmprecastpanelaci211.nudslump.Value)
        Assert.Equal(36D, HeatGeneration.formtoc.frmconstructioninputs.nudsealslabage.Value)
        Assert.Equal(12.0, HeatGeneration.formtoc.frmtempinputs.iceamount)
        Assert.True(HeatGeneration.formtoc.frmcorrosioninputs.radmembrane.Checked)
        Assert.True(HeatGeneration.formtoc.frmconstructioninputs.chkblackbridgeplastic.Checked)
        ' The bridge deck chosen by newanalysis is read back as member type 2.
        Assert.Equal(2, HeatGeneration.formtoc.frmmembertype.membertypeid)

        ' Every section read back in place: saving again gives the same file, line for line.
        menu("mnusaveas_Click", "save1", second)
        ' Any field written in a different place or format on the second save would make these
        ' line arrays differ.
        Assert.Equal(IO.File.ReadAllLines(first), IO.File.ReadAllLines(second))
    End Sub

    <Fact>
    Public Sub MetricDeckOpensOverItselfAndOverAnEnglishAnalysisAndConvertsBack()
        ' General Inputs > Metric ("Convert To Metric?" OK) on a 10-day wood-formed deck.
        newanalysis()
        HeatGeneration.formtoc.frmshape.raddeckwoodforms.Checked = True
        general.nudtempduration.Value = 10
        ' Clicking Metric raises the "Convert To Metric?" prompt, so the OK press is queued before
        ' the click.
        answer("OK")
        general.optmetric.PerformClick()
        Dim corrosion = HeatGeneration.formtoc.frmcorrosioninputs
        Dim metric = tempfile("metric.dat")
        menu("mnusaveas_Click", "save1", metric)
        ' Opening the metric file while the analysis is already metric must not convert the values
        ' a second time.
        menu("mnuopen_Click", "open1", metric)
        ' A new English analysis, units not yet switchable as before any New, stands for a fresh program.
        newanalysis()
        ' changeunits is put back to False, the state it has before any New.
        general.changeunits = False
        menu("mnuopen_Click", "open1", metric)
        ' unittype 0 is the metric state here; the English state is 1, as the mass-concrete test
        ' shows.
        Assert.Equal(0, general.unittype)
        Assert.Equal(10D, general.nudtempduration.Value)
        ' 6.35 mm and 50.8 mm are 0.25 in and 2 in times 25.4, with no second conversion on top.
        Assert.Equal(6.35D, corrosion.nudintervaldepth.Value)
        Assert.Equal(50.8D, corrosion.nudsteelcover.Value)
        ' The CTE bounds are the metric ones however often a metric file is opened.
        Assert.Equal(1.8D, HeatGeneration.formtoc.frmmaterialinputs.nudCTE.Minimum)
        Assert.Equal(27D, HeatGeneration.formtoc.frmmaterialinputs.nudCTE.Maximum)
        answer("OK")
        general.optenglish.PerformClick()
        ' Switching back to English divides by 25.4 again: 6.35 becomes 0.25 and 50.8 becomes 2.
        Assert.Equal(0.25D, corrosion.nudintervaldepth.Value)
        Assert.Equal(2D, corrosion.nudsteelcover.Value)
    End Sub

    <Fact>
    Public Sub EnglishMassConcreteOpensOverADeckSwitchedToMetricAndSavesTheSameFile()
        ' Two files of one analysis are made here: the English one, and the same analysis after
        ' conversion to metric.
        newanalysis(massconcrete:=True)
        Dim english = tempfile("english.dat"), again = tempfile("again.dat"), metric = tempfile("metricmass.dat")
        menu("mnusaveas_Click", "save1", english)
        answer("OK")
        general.optmetric.PerformClick()
        menu("mnusaveas_Click", "save1", metric)
        ' A new deck, General Inputs > Metric ("Convert To Metric?" OK), then Open of the English file.
        newanalysis()
        answer("OK")
        general.optmetric.PerformClick()
        ' The analysis is metric before Open. The asserts then show that the file's English units
        ' replace the current ones rather than being converted.
        menu("mnuopen_Click", "open1", english)
        Assert.Equal(1, general.unittype)
        Dim corrosion = HeatGeneration.formtoc.frmcorrosioninputs
        Assert.Equal(0.25D, corrosion.nudintervaldepth.Value)
        ' The corrosion unit labels follow the opened file's units, both ways.
        Assert.Equal({"in", "in", "gal/yd³", "Amines and Esters (1 gal/yd³)"}, {corrosion.lblsteelcoverunits.Text, corrosion.lblintervaldepth.Text, corrosion.lblCNIdoseunits.Text, corrosion.radaminesandesters.Text})
        menu("mnusaveas_Click", "save1", again)
        ' After conversion back to English, the reopened file saves byte-for-byte the same lines
        ' as the original English save.
        Assert.Equal(IO.File.ReadAllLines(english), IO.File.ReadAllLines(again))
        ' Opening the metric file now switches the labels the other way.
        menu("mnuopen_Click", "open1", metric)
        Assert.Equal({"mm", "mm", "L/m³", "Amines and Esters (5 L/m³)"}, {corrosion.lblsteelcoverunits.Text, corrosion.lblintervaldepth.Text, corrosion.lblCNIdoseunits.Text, corrosion.radaminesandesters.Text})
    End Sub

    <Fact>
    Public Sub NewAfterAMetricAnalysisWorksOutConductivityAndHeatCapacityInEnglishUnits()
        newanalysis(massconcrete:=True)
        Dim material = HeatGeneration.formtoc.frmmaterialinputs
        ' These English values are captured before the switch to metric.
        Dim english = {material.nudconcretek.Value, material.nudaggregateCp.Value}
        answer("OK")
        general.optmetric.PerformClick()
        ' A New after the metric switch must restore the English values, not metric numbers shown
        ' under English units.
        newanalysis(massconcrete:=True)
        Assert.Equal(english, {material.nudconcretek.Value, material.nudaggregateCp.Value})
    End Sub

    <Fact>
    Public Sub RValuesAtTheirLimitsSwitchUnitsBothWays()
        newanalysis(massconcrete:=True)
        Dim construction = HeatGeneration.formtoc.frmconstructioninputs
        ' 0.25 hr-ft²-°F/BTU is 0.0441 m²-°C/W, and 2 m²-°C/W is 11.3489 hr-ft²-°F/BTU.
        construction.nudrvalue.Value = 0.25D
        answer("OK")
        general.optmetric.PerformClick()
        ' Per the conversion noted above, the smallest English R-value converts to exactly the
        ' metric Minimum.
        Assert.Equal(0, general.unittype)
        Assert.Equal(construction.nudrvalue.Minimum, construction.nudrvalue.Value)
        ' 2 m²-°C/W converts to the English Maximum (11.3489), which this assert checks.
        construction.nudformRvalue.Value = 2
        answer("OK")
        general.optenglish.PerformClick()
        Assert.Equal(construction.nudformRvalue.Maximum, construction.nudformRvalue.Value)
    End Sub

    <Fact>
    Public Sub OpenedFootingKeepsTheSurroundingOfItsShape()
        newanalysis(massconcrete:=True)
        ' Shape 2 is chosen here, the footing named in the assertion below.
        HeatGeneration.formtoc.frmshape.optshape(2)
        Dim saved = tempfile("footing.dat")
        menu("mnusaveas_Click", "save1", saved)
        menu("mnuopen_Click", "open1", saved)
        ' A footing with neither soil nor water boxes checked is surrounded by air (7).
        Assert.Equal(7, HeatGeneration.formtoc.frmshape.surrounded)
    End Sub

    <Fact>
    Public Sub DeckOfAnotherThicknessOpensPastItsChlorideProfile()
        newanalysis()
        ' The thickness is changed from the New default, and the steel cover moves with it. The
        ' file's chloride profile then belongs to a non-default deck, and the steel cover after it
        ' must still read back.
        HeatGeneration.formtoc.frmdeckdimensions.nuddeckthickness.Value = 10
        HeatGeneration.formtoc.frmcorrosioninputs.nudsteelcover.Value = 2.5D
        Dim saved = tempfile("thick.dat")
        menu("mnusaveas_Click", "save1", saved)
        menu("mnuopen_Click", "open1", saved)
        Assert.Equal(2.5D, HeatGeneration.formtoc.frmcorrosioninputs.nudsteelcover.Value)
    End Sub

    <Fact>
    Public Sub OlderHeaderIsReadByItsOwnVersion()
        newanalysis()
        Dim construction = HeatGeneration.formtoc.frmconstructioninputs
        ' The form colour "Yellow" followed directly by the form type "Steel" marks where the
        ' construction section sits in the saved file.
        construction.cboformtype.Text = "Steel"
        construction.cboformcolor.Text = "Yellow"
        construction.nudrvalue.Value = 0.5D
        construction.cbocuremethodcolor.Text = "Yellow"
        Dim saved = tempfile("saved.dat"), older = tempfile("older.dat")
        menu("mnusaveas_Click", "save1", saved)

        ' The 2.2.0 layout differs only in construction: one R-value (stored x12 in English units)
        ' and no sealed-slab age.
        Dim lines = IO.File.ReadAllLines(saved).ToList()
        lines(0) = lines(0).Replace("2.2.1", "2.2.0")
        ' The range stops one short of the end so that i + 1 stays in bounds. c is the index of
        ' the "Yellow" line.
        Dim c = Enumerable.Range(0, lines.Count - 1).First(Function(i) lines(i) = "Yellow" And lines(i + 1) = "Steel")
        ' The single 2.2.0 R-value is stored times 12: 0.5 × 12 = 6.
        lines(c + 3) = "6"
        ' The later line (c + 25) is removed first. Removing c + 4 first would shift it down, and
        ' the wrong line would then be deleted.
        lines.RemoveAt(c + 25)
        lines.RemoveAt(c + 4)
        IO.File.WriteAllLines(older, lines)

        ' These values are changed before Open so the asserts prove they were read from the older
        ' file.
        construction.nudrvalue.Value = 1
        construction.cbocuremethodcolor.Text = "Black"
        menu("mnuopen_Click", "open1", older)
        ' 6 read with the 2.2.0 layout is divided back by 12, giving 0.5. The same value also
        ' fills the form R-value box.
        Assert.Equal(0.5D, construction.nudrvalue.Value)
        Assert.Equal(0.5D, construction.nudformRvalue.Value)
        Assert.Equal("Yellow", construction.cbocuremethodcolor.Text)
    End Sub

    <Fact>
    Public Sub ChangedDefaultsAreWrittenAndReadBackAndResetRestoresThem()
        ' The real start-up path is kept so it can be restored at the end.
        Dim startup = general.appstartuppath
        ' Pointing appstartuppath at the temp folder makes Change Defaults write its file there,
        ' away from the build output.
        general.appstartuppath = folder
        ' The defaults dialog lists weather stations from this folder on load. The folder must
        ' therefore exist, even if it is empty.
        IO.Directory.CreateDirectory(general.appstartuppath & "\Weather Files")
        general.resetdefaults()
        Dim defaults As New HeatGeneration.formDefaultValues
        ' Show runs the dialog's Load, which fills every box from the current defaults.
        defaults.Show()
        defaults.nudcement.Value = 600
        defaults.cbolrwr.Text = "True"
        defaults.nudplacementtemp.Value = 82
        defaults.nudrectcolwidth.Value = 5
        defaults.cbotemppointsperyear.Text = "24"
        defaults.nudsteelcover.Value = 2.5D
        defaults.nudlifecycletime.Value = 40
        ' The panel mix, panel ACI 211, Type II cement and rectangular footing boxes keep their own
        ' defaults, apart from their main-mix, Type I and part-submerged siblings.
        defaults.nudpanelair.Value = 3
        defaults.nudpanelcashCaO.Value = 25
        defaults.nudpanelfashCaO.Value = 15
        defaults.nudpanelslump.Value = 3.5D
        defaults.nudpanelaircontent.Value = 4
        defaults.nudtypeIIc4af.Value = 8
        defaults.nudrectfootlength.Value = 9
        defaults.cborectfootdimensions.Text = "3"
        defaults.cmdok.PerformClick()

        ' Resetting before loading clears the in-memory values. Each assert below can then only
        ' pass if loaddefaultvalues read the saved file.
        general.resetdefaults()
        general.loaddefaultvalues()
        Assert.Equal(600.0, general.deffrmmixtureproportioninputscementcontent)
        Assert.True(general.deffrmmixtureproportioninputschklowrangeChecked)
        Assert.Equal(82.0, general.deffrmconstructioninputsplacementtemp)
        Assert.Equal(5.0, general.deffrmrectangularcolumnrectcolwidth)
        Assert.Equal(24, general.deffrmenvironmentcbotemppointsperyeartext)
        Assert.Equal(2.5, general.deffrmcorrosioninputssteelcover)
        Assert.Equal(40.0, general.defnudlifecycletime)
        Assert.Equal({3.0, 25.0, 15.0}, {general.deffrmprecastpanelmixproportionsaircontent, general.deffrmprecastpanelmixproportionsclasscCaO, general.deffrmprecastpanelmixproportionsclassfCaO})
        ' The panel ACI 211 slump and air are 3.5 and 4, while the main-mix ACI 211 pair keeps 5
        ' and 6. Each group is stored separately.
        Assert.Equal({3.5, 4.0, 5.0, 6.0}, {general.deffrmprecastpanelaci211nudslump, general.deffrmprecastpanelaci211nudair, general.deffrmaci211nudslump, general.deffrmaci211nudair})
        ' Type I C4AF keeps 6.1 while Type II took the 8 that was set.
        Assert.Equal({6.1, 8.0}, {general.deffrmmaterialinputsnudtypeIc4afText, general.deffrmmaterialinputsnudtypeIIc4afText})
        Assert.Equal(9.0, general.deffrmrectangularfootingrectfootlength)
        Assert.Equal("3", general.deffrmrectangularfootingnumberdimensions)

        ' The dialog shows the saved defaults; Reset puts the built-in ones back.
        Dim again As New HeatGeneration.formDefaultValues
        again.Show()
        Assert.Equal(600D, again.nudcement.Value)
        Assert.Equal(82D, again.nudplacementtemp.Value)
        Assert.Equal("True", again.cbolrwr.Text)
        Assert.Equal(3D, again.nudpanelair.Value)
        Assert.Equal(8D, again.nudtypeIIc4af.Value)
        Assert.Equal(40D, again.nudlifecycletime.Value)
        ' Reset restores the built-in defaults shown in the asserts, such as 75 for the placement
        ' temperature and "False" for the LRWR box.
        again.cmdresetdefaults.PerformClick()
        Assert.Equal(75D, again.nudplacementtemp.Value)
        Assert.Equal("False", again.cbolrwr.Text)
        ' Every tab is reloaded, so OK writes the built-in values back, not the stale boxes.
        Assert.Equal({75D, 5D, 2D}, {again.nudlifecycletime.Value, again.nudpanelslump.Value, again.nudsteelcover.Value})
        ' The box's Text is checked as well as its Value, so the shown text must be refreshed too.
        Assert.Equal("5", again.nudpanelair.Text)
        again.cmdok.PerformClick()
        ' OK after Reset writes the built-in values, as the restored steel cover and life-cycle
        ' time show.
        Assert.Equal({2.0, 75.0}, {general.deffrmcorrosioninputssteelcover, general.defnudlifecycletime})
        ' Saved as metric, the defaults show the fly-ash CaO percentages as stored, not scaled as a weight.
        general.resetdefaults()
        Dim metric As New HeatGeneration.formDefaultValues
        metric.Show()
        metric.cbounitsystem.Text = "Metric"
        metric.cmdok.PerformClick()
        Dim shown As New HeatGeneration.formDefaultValues
        shown.Show()
        ' The main and panel boxes both show the same stored percentages, 29 and 19.
        Assert.Equal({29D, 19D, 29D, 19D}, {shown.nudcashCaO.Value, shown.nudfashCaO.Value, shown.nudpanelcashCaO.Value, shown.nudpanelfashCaO.Value})
        shown.Close()
        ' Resets the defaults and restores the start-up path, so later tests see built-in defaults
        ' from the real folder.
        general.resetdefaults()
        general.appstartuppath = startup
    End Sub

    <Fact>
    Public Sub EmptyOrLockedWeatherFileIsSkippedAndTheOtherStationsStillLoad()
        ' Every "already open" message is answered OK.
        Dim ok As New Timer With {.Interval = 200, .Enabled = True}
        AddHandler ok.Tick, Sub() Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList().ForEach(Sub(f) press(f, "OK"))
        Dim startup = general.appstartuppath, state = general.cbostate.Text, location = general.cboprojectlocation.Text
        general.appstartuppath = IO.Directory.CreateDirectory(IO.Path.Combine(folder, "stations")).FullName
        Dim weather = IO.Directory.CreateDirectory(general.appstartuppath & "\Weather Files").FullName
        ' Only one real station file is copied. With the empty file beside it, the listing must
        ' skip a bad file and still find Austin.
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Weather Files", "TX, Austin.dat"), IO.Path.Combine(weather, "TX, Austin.dat"))
        Dim empty = IO.Path.Combine(weather, "TX, Empty.dat")
        IO.File.WriteAllText(empty, "")
        ' Counts exact "TX, Austin" entries, so a repeated listing shows up as a count above one.
        Dim austin = Function(box As ComboBox) box.Items.Cast(Of Object)().Count(Function(x) x = "TX, Austin")
        ' The project-location list is shared and may already hold Austin from earlier runs, so
        ' only the increase is checked.
        Dim before = austin(general.cboprojectlocation)

        ' The empty file's failed read leaves no file open, so Austin is listed at each of two starts.
        toc.weatherfilenames()
        toc.weatherfilenames()
        Assert.Equal(before + 2, austin(general.cboprojectlocation))
        ' Change Defaults loads past the empty file, and past it when another program holds it locked.
        Dim defaults As New HeatGeneration.formDefaultValues
        defaults.Show()
        ' A new dialog lists Austin exactly once.
        Assert.Equal(1, austin(defaults.cboprojectlocation))
        ' FileShare.None keeps the empty file locked against other opens until the Using block
        ' ends.
        Using locked As New IO.FileStream(empty, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.None)
            Dim again As New HeatGeneration.formDefaultValues
            again.Show()
            Assert.Equal(1, austin(again.cboprojectlocation))
        End Using
        ' Disposing the timer stops the auto-answer, and the global selections are put back for
        ' the other tests.
        ok.Dispose()
        general.appstartuppath = startup
        general.cbostate.Text = state
        general.cboprojectlocation.Text = location
    End Sub

    <Fact>
    Public Sub TrueOrFalseTakesOnlyTheExactTextTrue()
        Dim defaults As New HeatGeneration.formDefaultValues
        ' Only the exact text "True" returns True: "true" and an empty string both return False.
        Assert.True(defaults.trueorfalse("True"))
        Assert.False(defaults.trueorfalse("False"))
        Assert.False(defaults.trueorfalse("true"))
        Assert.False(defaults.trueorfalse(""))
        ' Converting True to text and back gives "True", the same text the combo boxes hold.
        Assert.Equal("True", defaults.trueorfalse2(defaults.trueorfalse("True")))
    End Sub

    <Fact>
    Public Sub HydrationParameterFileSetsTheFiveParameters()
        Dim materials = HeatGeneration.formtoc.frmmaterialinputs
        Dim path = tempfile("hydration.txt")
        ' After the header line, the file holds the activation energy and tau on one
        ' comma-separated line, then beta, alpha and hu, one per line, in the order the asserts
        ' check.
        IO.File.WriteAllText(path, "Heat of Hydration Parameters V. 1.0" & vbCrLf & "40000, 15.5" & vbCrLf & "0.9" & vbCrLf & "0.75" & vbCrLf & "480" & vbCrLf)
        general.filebeenopened = True
        ' Unchecked first, so the final assert shows the import is what checked the
        ' manual-hydration box.
        materials.cbomanualhydration.Checked = False
        menu("mnuHydrationParameters_Click", "open1", path)
        Assert.Equal(40000.0, materials.actenergy)
        Assert.Equal(15.5, materials.tau)
        Assert.Equal(0.9, materials.beta)
        Assert.Equal(0.75, materials.alpha)
        Assert.Equal(480.0, materials.hu)
        Assert.True(materials.cbomanualhydration.Checked)
    End Sub

    <Fact>
    Public Sub OpenedDeckKeepsItsCorrosionInputsWhenTheCorrosionFormIsFirstShown()
        newanalysis()
        Dim corrosion = HeatGeneration.formtoc.frmcorrosioninputs
        corrosion.chkexistingstructure.Checked = True
        corrosion.nudexistingstructureage.Value = 20
        corrosion.radmembrane.Checked = True
        corrosion.chkmanualClthresshold.Checked = True
        corrosion.nudtopClthresshold.Value = 2.5D
        corrosion.chkmanualinitialCl.Checked = True
        ' The grid value is set directly, then reloadinitialCldata is called so the form holds the
        ' new entry before it is saved.
        corrosion.initialCl(1, 1) = 0.5
        corrosion.reloadinitialCldata()
        Dim saved = tempfile("existingdeck.dat")
        menu("mnusaveas_Click", "save1", saved)
        ' A restarted program: the file is opened before the corrosion form was ever shown.
        HeatGeneration.formtoc.frmcorrosioninputs = New HeatGeneration.formcorrosioninputs
        general.filebeenopened = False
        Dim shown = HeatGeneration.formtoc.frmcorrosioninputs
        ' Finally hides the temporary form and puts back the original instance, so later tests use
        ' the shared form again.
        Try
            menu("mnuopen_Click", "open1", saved)
            shown.Show()
            Assert.Equal({True, True, True, True}, {shown.chkexistingstructure.Checked, shown.radmembrane.Checked, shown.chkmanualClthresshold.Checked, shown.chkmanualinitialCl.Checked})
            Assert.Equal({20.0, 2.5, 0.5}, {shown.nudexistingstructureage.Value, shown.nudtopClthresshold.Value, shown.initialCl(1, 1)})
            ' Once the form is shown, the warranty box is visible and the sealer-degradation box
            ' is hidden. This is the state that follows the opened inputs.
            Assert.Equal({True, False}, {shown.nudwarrantyperiod.Visible, shown.nudsealerdegradation.Visible})
        Finally
            shown.Hide()
            HeatGeneration.formtoc.frmcorrosioninputs = corrosion
        End Try
    End Sub
End Class
