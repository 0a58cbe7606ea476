''' <summary>
''' The bridge deck, the Type IV girder, the box beam and the pavement analysed from the input check
''' as a user starts them, and the deck's chloride service life. The forms are the program's shared
''' instances.
''' </summary>
Public Class DeckPrecastPavementTests
    Private Shared ReadOnly general As HeatGeneration.formGeneral = HeatGeneration.formtoc.frmGeneral
    ' The main window is the program's default formtoc instance, which the member type OK uses.
    Private Shared ReadOnly toc As HeatGeneration.formtoc = maintoc()
    Private Shared ReadOnly deck As HeatGeneration.form1Dresults = HeatGeneration.formtoc.frm1Dresults

    Private Const members As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance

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

    ''' <summary>The main window with the pictures and toolbars it loads when it starts.</summary>
    Private Shared Function maintoc() As HeatGeneration.formtoc
        Dim my = GetType(HeatGeneration.formtoc).Assembly.GetType("HeatGeneration.My.MyProject")
        Dim forms = my.GetProperty("Forms", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        Dim main As HeatGeneration.formtoc = forms.GetType().GetProperty("formtoc").GetValue(forms)
        main.loadpicturefilesfromresources()
        main.InitializeMyToolBar()
        Return main
    End Function

    ''' <summary>A new analysis of the member type and shape choice, two July days at a Houston station.</summary>
    Private Shared Sub newanalysis(ByVal membertype As String, ByVal choice As Integer)
        general.appstartuppath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)
        general.resetdefaults()
        weather()
        HeatGeneration.formtoc.frmmembertype.Show()
        control(HeatGeneration.formtoc.frmmembertype, membertype).Checked = True
        control(HeatGeneration.formtoc.frmmembertype, "cmdok").PerformClick()
        HeatGeneration.formtoc.frmshape.optshape(choice)
        weather()
    End Sub

    Private Shared Sub weather()
        control(general, "cboprojectlocation").Text = "TX, Houston"
        control(general, "MonthCalendar1").SelectionStart = New Date(2023, 7, 1)
        control(general, "nudtempduration").Value = 2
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

    ''' <summary>Hydration heats the member above its placement temperature; maturity and strength grow.</summary>
    Private Shared Sub heatsandgains(ByVal results As Object, ByVal temperaturechart As String, ByVal maturitychart As String, ByVal strengthchart As String)
        Assert.True(series(control(results, temperaturechart), 0).Max() > HeatGeneration.formtoc.frmconstructioninputs.placementtemp + 3, "no heat of hydration")
        Dim maturity = series(control(results, maturitychart), 0)
        Assert.True(maturity.Zip(maturity.Skip(1), Function(a, b) b >= a).All(Function(t) t))
        Dim strength = series(control(results, strengthchart), 0)
        Assert.True(strength.Last() > strength(strength.Length \ 4))
    End Sub

    <Fact>
    Public Sub DeckHeatsMoreWhenThickerAndShowsAllResults()
        newanalysis("radbridgedeck", 8)
        control(HeatGeneration.formtoc.frmdeckdimensions, "nuddeckthickness").Value = 6
        Dim thin = series(control(analyse(deck), "Chtmaxmin"), 0).Max()
        newanalysis("radbridgedeck", 8)
        control(HeatGeneration.formtoc.frmdeckdimensions, "nuddeckthickness").Value = 12
        analyse(deck)
        heatsandgains(deck, "Chtmaxmin", "Chtmature", "Chtfc")
        Assert.True(series(control(deck, "Chtmaxmin"), 0).Max() > thin)
        Assert.True(series(control(deck, "Chart1"), 0).Length > 0)
        Assert.True(series(control(deck, "Chtsteel"), 0).Last() > 0)
        Dim items = control(deck, "Listresults").Items.Cast(Of ListViewItem)()
        Assert.Contains(items, Function(i) i.Text = "Time to Top steel Corrosion")
        Assert.Contains(items, Function(i) i.Text = "Time to Bottom Steel Corrosion")
    End Sub

    <Fact>
    Public Sub TypeIVGirderHeatsAndGainsStrength()
        newanalysis("radprecastconcretebeam", 12)
        heatsandgains(analyse(HeatGeneration.formtoc.frmprecasttypeIV), "chttemp", "chtmature", "chtcompstrength")
    End Sub

    <Fact>
    Public Sub BoxBeamHeatsAndGainsStrength()
        newanalysis("radprecastconcretebeam", 11)
        heatsandgains(analyse(HeatGeneration.formtoc.frmrectprecastfinite), "Chttemp", "chtmature", "chtfc")
    End Sub

    <Fact>
    Public Sub PavementHeatsAndListsEvaporation()
        newanalysis("radpavement", 15)
        Dim pavement = analyse(HeatGeneration.formtoc.frmpavementfinite)
        heatsandgains(pavement, "chttemp", "chtmaturity", "chtcompressivestrength")
        Dim evaporation = control(pavement, "Listresults").Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "Maximum Evaporation Rate")
        Assert.True(Val(evaporation.SubItems(1).Text) > 0)
    End Sub
End Class
