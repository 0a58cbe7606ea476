Partial Class formaci211
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formaci211))
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend4 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend5 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.tabaci211 = New System.Windows.Forms.TabControl()
        Me.tabgeneral = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.frabasicspecifications = New System.Windows.Forms.GroupBox()
        Me.chkfixwtocm = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nudwtob = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblair = New System.Windows.Forms.Label()
        Me.lblairpercent = New System.Windows.Forms.Label()
        Me.nudair = New System.Windows.Forms.NumericUpDown()
        Me.lblslump = New System.Windows.Forms.Label()
        Me.lblslumpunit = New System.Windows.Forms.Label()
        Me.nudslump = New System.Windows.Forms.NumericUpDown()
        Me.frastrength = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cbonumberstddevtests = New System.Windows.Forms.ComboBox()
        Me.txtminstrength = New System.Windows.Forms.TextBox()
        Me.lblminstrength = New System.Windows.Forms.Label()
        Me.lblminstrengthunit = New System.Windows.Forms.Label()
        Me.txttargetstrength = New System.Windows.Forms.TextBox()
        Me.lbltargetstrength = New System.Windows.Forms.Label()
        Me.lbltargetunit = New System.Windows.Forms.Label()
        Me.lblstandarddeviation = New System.Windows.Forms.Label()
        Me.lblstandard = New System.Windows.Forms.Label()
        Me.lblspecified = New System.Windows.Forms.Label()
        Me.nudstandarddeviation = New System.Windows.Forms.NumericUpDown()
        Me.lblspecifiedstrength = New System.Windows.Forms.Label()
        Me.nudspecifiedstrength = New System.Windows.Forms.NumericUpDown()
        Me.frasulfate = New System.Windows.Forms.GroupBox()
        Me.radverysevere = New System.Windows.Forms.RadioButton()
        Me.radsevere = New System.Windows.Forms.RadioButton()
        Me.radmoderate = New System.Windows.Forms.RadioButton()
        Me.radnegligible = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.frachloride = New System.Windows.Forms.GroupBox()
        Me.chkdeicing = New System.Windows.Forms.CheckBox()
        Me.chkfreezingthawing = New System.Windows.Forms.CheckBox()
        Me.chklowpermeability = New System.Windows.Forms.CheckBox()
        Me.lblsevere = New System.Windows.Forms.Label()
        Me.lblwtocmwarning = New System.Windows.Forms.Label()
        Me.tabsieve = New System.Windows.Forms.TabPage()
        Me.fragradingclassification = New System.Windows.Forms.GroupBox()
        Me.radpoint5 = New System.Windows.Forms.RadioButton()
        Me.radpoint75 = New System.Windows.Forms.RadioButton()
        Me.radone = New System.Windows.Forms.RadioButton()
        Me.radonepointfive = New System.Windows.Forms.RadioButton()
        Me.radtwo = New System.Windows.Forms.RadioButton()
        Me.radpoint375 = New System.Windows.Forms.RadioButton()
        Me.lblmaxsizeagg = New System.Windows.Forms.Label()
        Me.rad89 = New System.Windows.Forms.RadioButton()
        Me.rad8 = New System.Windows.Forms.RadioButton()
        Me.rad7 = New System.Windows.Forms.RadioButton()
        Me.rad67 = New System.Windows.Forms.RadioButton()
        Me.rad6 = New System.Windows.Forms.RadioButton()
        Me.rad57 = New System.Windows.Forms.RadioButton()
        Me.rad56 = New System.Windows.Forms.RadioButton()
        Me.rad5 = New System.Windows.Forms.RadioButton()
        Me.rad467 = New System.Windows.Forms.RadioButton()
        Me.rad4 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rad357 = New System.Windows.Forms.RadioButton()
        Me.fraaggregateproperties = New System.Windows.Forms.GroupBox()
        Me.nudsgfine = New System.Windows.Forms.NumericUpDown()
        Me.lblsgfine = New System.Windows.Forms.Label()
        Me.nudfineness = New System.Windows.Forms.NumericUpDown()
        Me.lblfineness = New System.Windows.Forms.Label()
        Me.lbldryroddedunit = New System.Windows.Forms.Label()
        Me.nuddryrodded = New System.Windows.Forms.NumericUpDown()
        Me.lblcoarsedryrodded = New System.Windows.Forms.Label()
        Me.nudsgcoarse = New System.Windows.Forms.NumericUpDown()
        Me.lblsgcoarse = New System.Windows.Forms.Label()
        Me.frasieveanalysis = New System.Windows.Forms.GroupBox()
        Me.radoptimizepercentretained = New System.Windows.Forms.RadioButton()
        Me.radoptimizecoarseness = New System.Windows.Forms.RadioButton()
        Me.radoptimizepower45 = New System.Windows.Forms.RadioButton()
        Me.chkoptimizeaggregates = New System.Windows.Forms.CheckBox()
        Me.cmdupdateaggregates = New System.Windows.Forms.Button()
        Me.dgsievefine2 = New System.Windows.Forms.DataGridView()
        Me.dgsievecoarse2 = New System.Windows.Forms.DataGridView()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tabwateradjustment = New System.Windows.Forms.TabPage()
        Me.frapaste = New System.Windows.Forms.GroupBox()
        Me.txtwater = New System.Windows.Forms.TextBox()
        Me.txtcement = New System.Windows.Forms.TextBox()
        Me.lblcementunit = New System.Windows.Forms.Label()
        Me.lblwaterunit = New System.Windows.Forms.Label()
        Me.lblcement = New System.Windows.Forms.Label()
        Me.lblwater = New System.Windows.Forms.Label()
        Me.lblcitation = New System.Windows.Forms.Label()
        Me.lblnote = New System.Windows.Forms.Label()
        Me.fraotherwater = New System.Windows.Forms.GroupBox()
        Me.lblflyash = New System.Windows.Forms.Label()
        Me.lblwellgraded = New System.Windows.Forms.Label()
        Me.lblround = New System.Windows.Forms.Label()
        Me.lblflat = New System.Windows.Forms.Label()
        Me.lblgapgraded = New System.Windows.Forms.Label()
        Me.lblsilicafume = New System.Windows.Forms.Label()
        Me.lblotherscale = New System.Windows.Forms.Label()
        Me.lblmineralscale = New System.Windows.Forms.Label()
        Me.lblgradingscale = New System.Windows.Forms.Label()
        Me.lblaggshapescale = New System.Windows.Forms.Label()
        Me.trkother = New System.Windows.Forms.TrackBar()
        Me.lblother = New System.Windows.Forms.Label()
        Me.lblmineral = New System.Windows.Forms.Label()
        Me.trkmineral = New System.Windows.Forms.TrackBar()
        Me.lblgrading = New System.Windows.Forms.Label()
        Me.trkgrading = New System.Windows.Forms.TrackBar()
        Me.lblaggshape = New System.Windows.Forms.Label()
        Me.trkaggshape = New System.Windows.Forms.TrackBar()
        Me.frachemicalwater = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblairscale = New System.Windows.Forms.Label()
        Me.lbltypeF = New System.Windows.Forms.Label()
        Me.lblmidrangescale = New System.Windows.Forms.Label()
        Me.lbltypeAscale = New System.Windows.Forms.Label()
        Me.trkair = New System.Windows.Forms.TrackBar()
        Me.lblairwaterreduction = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chktypeF = New System.Windows.Forms.CheckBox()
        Me.trktypeF = New System.Windows.Forms.TrackBar()
        Me.chkmidrange = New System.Windows.Forms.CheckBox()
        Me.chktypeA = New System.Windows.Forms.CheckBox()
        Me.trkmidrange = New System.Windows.Forms.TrackBar()
        Me.trktypeA = New System.Windows.Forms.TrackBar()
        Me.tabvolume = New System.Windows.Forms.TabPage()
        Me.chtvolume = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.chtpastevolume = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.lblhighshrinkage = New System.Windows.Forms.Label()
        Me.fraweight = New System.Windows.Forms.GroupBox()
        Me.lblfineweight3 = New System.Windows.Forms.Label()
        Me.lblfineweight2 = New System.Windows.Forms.Label()
        Me.lblfineweight1 = New System.Windows.Forms.Label()
        Me.lblcoarse3 = New System.Windows.Forms.Label()
        Me.lblcoarseweight2 = New System.Windows.Forms.Label()
        Me.lblcoarseweight1 = New System.Windows.Forms.Label()
        Me.lbluffaweight3 = New System.Windows.Forms.Label()
        Me.lbluffaweight2 = New System.Windows.Forms.Label()
        Me.lbluffaweight1 = New System.Windows.Forms.Label()
        Me.lblsilicaweight3 = New System.Windows.Forms.Label()
        Me.lblsilicaweight2 = New System.Windows.Forms.Label()
        Me.lblsilicaweight1 = New System.Windows.Forms.Label()
        Me.lblslagweight3 = New System.Windows.Forms.Label()
        Me.lblslagweight2 = New System.Windows.Forms.Label()
        Me.lblslagweight1 = New System.Windows.Forms.Label()
        Me.lblfashweight3 = New System.Windows.Forms.Label()
        Me.lblfashweight2 = New System.Windows.Forms.Label()
        Me.lblfashweight1 = New System.Windows.Forms.Label()
        Me.lblcashweight3 = New System.Windows.Forms.Label()
        Me.lblcashweight2 = New System.Windows.Forms.Label()
        Me.lblcashweight1 = New System.Windows.Forms.Label()
        Me.lblcementweight3 = New System.Windows.Forms.Label()
        Me.lblcementweight2 = New System.Windows.Forms.Label()
        Me.lblcementweight1 = New System.Windows.Forms.Label()
        Me.lblwaterweight3 = New System.Windows.Forms.Label()
        Me.lblwaterweight2 = New System.Windows.Forms.Label()
        Me.lblwaterweight1 = New System.Windows.Forms.Label()
        Me.fracementitious = New System.Windows.Forms.GroupBox()
        Me.nudsgcement = New System.Windows.Forms.NumericUpDown()
        Me.lblsgcement = New System.Windows.Forms.Label()
        Me.nudsguffa = New System.Windows.Forms.NumericUpDown()
        Me.nudsgsilica = New System.Windows.Forms.NumericUpDown()
        Me.nudsgslag = New System.Windows.Forms.NumericUpDown()
        Me.nudsgffa = New System.Windows.Forms.NumericUpDown()
        Me.nudsgcfa = New System.Windows.Forms.NumericUpDown()
        Me.nuduffa = New System.Windows.Forms.NumericUpDown()
        Me.nudsilica = New System.Windows.Forms.NumericUpDown()
        Me.nudslag = New System.Windows.Forms.NumericUpDown()
        Me.nudffa = New System.Windows.Forms.NumericUpDown()
        Me.nudcfa = New System.Windows.Forms.NumericUpDown()
        Me.lblultrafine = New System.Windows.Forms.Label()
        Me.lblsilica = New System.Windows.Forms.Label()
        Me.lbl120slag = New System.Windows.Forms.Label()
        Me.lblffa = New System.Windows.Forms.Label()
        Me.lblcfa = New System.Windows.Forms.Label()
        Me.lblspecificgravity = New System.Windows.Forms.Label()
        Me.lblreplace = New System.Windows.Forms.Label()
        Me.lblpozzolan = New System.Windows.Forms.Label()
        Me.lblcementitious = New System.Windows.Forms.Label()
        Me.tabpower45 = New System.Windows.Forms.TabPage()
        Me.chtpower45 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabcoarseness = New System.Windows.Forms.TabPage()
        Me.chtcoarseness = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabpercentretained = New System.Windows.Forms.TabPage()
        Me.chtpercentretained = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.cmdcancel = New System.Windows.Forms.Button()
        Me.cmdok = New System.Windows.Forms.Button()
        Me.cmdexportsitemanager = New System.Windows.Forms.Button()
        Me.cmdexportreporttoexcel = New System.Windows.Forms.Button()
        Me.tabaci211.SuspendLayout()
        Me.tabgeneral.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.frabasicspecifications.SuspendLayout()
        CType(Me.nudwtob, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudair, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudslump, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frastrength.SuspendLayout()
        CType(Me.nudstandarddeviation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudspecifiedstrength, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frasulfate.SuspendLayout()
        Me.frachloride.SuspendLayout()
        Me.tabsieve.SuspendLayout()
        Me.fragradingclassification.SuspendLayout()
        Me.fraaggregateproperties.SuspendLayout()
        CType(Me.nudsgfine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudfineness, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nuddryrodded, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudsgcoarse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frasieveanalysis.SuspendLayout()
        CType(Me.dgsievefine2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgsievecoarse2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabwateradjustment.SuspendLayout()
        Me.frapaste.SuspendLayout()
        Me.fraotherwater.SuspendLayout()
        CType(Me.trkother, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkmineral, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkgrading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkaggshape, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frachemicalwater.SuspendLayout()
        CType(Me.trkair, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trktypeF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkmidrange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trktypeA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabvolume.SuspendLayout()
        CType(Me.chtvolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chtpastevolume, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraweight.SuspendLayout()
        Me.fracementitious.SuspendLayout()
        CType(Me.nudsgcement, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudsguffa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudsgsilica, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudsgslag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudsgffa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudsgcfa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nuduffa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudsilica, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudslag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudffa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudcfa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpower45.SuspendLayout()
        CType(Me.chtpower45, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabcoarseness.SuspendLayout()
        CType(Me.chtcoarseness, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpercentretained.SuspendLayout()
        CType(Me.chtpercentretained, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabaci211
        '
        Me.tabaci211.Controls.Add(Me.tabgeneral)
        Me.tabaci211.Controls.Add(Me.tabsieve)
        Me.tabaci211.Controls.Add(Me.tabwateradjustment)
        Me.tabaci211.Controls.Add(Me.tabvolume)
        Me.tabaci211.Controls.Add(Me.tabpower45)
        Me.tabaci211.Controls.Add(Me.tabcoarseness)
        Me.tabaci211.Controls.Add(Me.tabpercentretained)
        Me.tabaci211.Location = New System.Drawing.Point(8, 8)
        Me.tabaci211.Name = "tabaci211"
        Me.tabaci211.SelectedIndex = 0
        Me.tabaci211.Size = New System.Drawing.Size(746, 618)
        Me.tabaci211.TabIndex = 0
        '
        'tabgeneral
        '
        Me.tabgeneral.Controls.Add(Me.FlowLayoutPanel1)
        Me.tabgeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabgeneral.Name = "tabgeneral"
        Me.tabgeneral.Size = New System.Drawing.Size(738, 592)
        Me.tabgeneral.TabIndex = 0
        Me.tabgeneral.Text = "General Mix Information"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.frabasicspecifications)
        Me.FlowLayoutPanel1.Controls.Add(Me.frastrength)
        Me.FlowLayoutPanel1.Controls.Add(Me.frasulfate)
        Me.FlowLayoutPanel1.Controls.Add(Me.frachloride)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblwtocmwarning)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(8, 7)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(717, 495)
        Me.FlowLayoutPanel1.TabIndex = 5
        '
        'frabasicspecifications
        '
        Me.frabasicspecifications.Controls.Add(Me.chkfixwtocm)
        Me.frabasicspecifications.Controls.Add(Me.Label12)
        Me.frabasicspecifications.Controls.Add(Me.nudwtob)
        Me.frabasicspecifications.Controls.Add(Me.Label11)
        Me.frabasicspecifications.Controls.Add(Me.lblair)
        Me.frabasicspecifications.Controls.Add(Me.lblairpercent)
        Me.frabasicspecifications.Controls.Add(Me.nudair)
        Me.frabasicspecifications.Controls.Add(Me.lblslump)
        Me.frabasicspecifications.Controls.Add(Me.lblslumpunit)
        Me.frabasicspecifications.Controls.Add(Me.nudslump)
        Me.frabasicspecifications.Location = New System.Drawing.Point(3, 3)
        Me.frabasicspecifications.Name = "frabasicspecifications"
        Me.frabasicspecifications.Size = New System.Drawing.Size(168, 224)
        Me.frabasicspecifications.TabIndex = 0
        Me.frabasicspecifications.TabStop = False
        Me.frabasicspecifications.Text = "Basic Specifications"
        '
        'chkfixwtocm
        '
        Me.chkfixwtocm.Location = New System.Drawing.Point(6, 84)
        Me.chkfixwtocm.Name = "chkfixwtocm"
        Me.chkfixwtocm.Size = New System.Drawing.Size(154, 34)
        Me.chkfixwtocm.TabIndex = 9
        Me.chkfixwtocm.Text = "Fix w/cm to user specified value"
        Me.chkfixwtocm.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 144)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(152, 48)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "*max w/cm ratio determined using ACI 211 Table 6.3.4(a), Table 4.2.2, and Table 4." & _
    "3.1"
        '
        'nudwtob
        '
        Me.nudwtob.DecimalPlaces = 2
        Me.nudwtob.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudwtob.Location = New System.Drawing.Point(88, 121)
        Me.nudwtob.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudwtob.Minimum = New Decimal(New Integer() {15, 0, 0, 131072})
        Me.nudwtob.Name = "nudwtob"
        Me.nudwtob.Size = New System.Drawing.Size(48, 20)
        Me.nudwtob.TabIndex = 7
        Me.nudwtob.Value = New Decimal(New Integer() {15, 0, 0, 131072})
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(16, 121)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 16)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "w/cm"
        '
        'lblair
        '
        Me.lblair.Location = New System.Drawing.Point(16, 56)
        Me.lblair.Name = "lblair"
        Me.lblair.Size = New System.Drawing.Size(72, 16)
        Me.lblair.TabIndex = 3
        Me.lblair.Text = "Air Content"
        '
        'lblairpercent
        '
        Me.lblairpercent.Location = New System.Drawing.Point(144, 56)
        Me.lblairpercent.Name = "lblairpercent"
        Me.lblairpercent.Size = New System.Drawing.Size(16, 24)
        Me.lblairpercent.TabIndex = 5
        Me.lblairpercent.Text = "%"
        '
        'nudair
        '
        Me.nudair.DecimalPlaces = 2
        Me.nudair.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudair.Location = New System.Drawing.Point(88, 56)
        Me.nudair.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudair.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudair.Name = "nudair"
        Me.nudair.Size = New System.Drawing.Size(48, 20)
        Me.nudair.TabIndex = 4
        Me.nudair.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'lblslump
        '
        Me.lblslump.Location = New System.Drawing.Point(16, 24)
        Me.lblslump.Name = "lblslump"
        Me.lblslump.Size = New System.Drawing.Size(72, 16)
        Me.lblslump.TabIndex = 0
        Me.lblslump.Text = "Slump"
        '
        'lblslumpunit
        '
        Me.lblslumpunit.Location = New System.Drawing.Point(144, 24)
        Me.lblslumpunit.Name = "lblslumpunit"
        Me.lblslumpunit.Size = New System.Drawing.Size(16, 24)
        Me.lblslumpunit.TabIndex = 2
        Me.lblslumpunit.Text = "in"
        '
        'nudslump
        '
        Me.nudslump.DecimalPlaces = 2
        Me.nudslump.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudslump.Location = New System.Drawing.Point(88, 24)
        Me.nudslump.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.nudslump.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudslump.Name = "nudslump"
        Me.nudslump.Size = New System.Drawing.Size(48, 20)
        Me.nudslump.TabIndex = 1
        Me.nudslump.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'frastrength
        '
        Me.frastrength.Controls.Add(Me.Label13)
        Me.frastrength.Controls.Add(Me.cbonumberstddevtests)
        Me.frastrength.Controls.Add(Me.txtminstrength)
        Me.frastrength.Controls.Add(Me.lblminstrength)
        Me.frastrength.Controls.Add(Me.lblminstrengthunit)
        Me.frastrength.Controls.Add(Me.txttargetstrength)
        Me.frastrength.Controls.Add(Me.lbltargetstrength)
        Me.frastrength.Controls.Add(Me.lbltargetunit)
        Me.frastrength.Controls.Add(Me.lblstandarddeviation)
        Me.frastrength.Controls.Add(Me.lblstandard)
        Me.frastrength.Controls.Add(Me.lblspecified)
        Me.frastrength.Controls.Add(Me.nudstandarddeviation)
        Me.frastrength.Controls.Add(Me.lblspecifiedstrength)
        Me.frastrength.Controls.Add(Me.nudspecifiedstrength)
        Me.frastrength.Location = New System.Drawing.Point(177, 3)
        Me.frastrength.Name = "frastrength"
        Me.frastrength.Size = New System.Drawing.Size(234, 224)
        Me.frastrength.TabIndex = 1
        Me.frastrength.TabStop = False
        Me.frastrength.Text = "Strength Requirement"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 123)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(206, 32)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "Number of Tests Used to Determine Standard Deviation"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbonumberstddevtests
        '
        Me.cbonumberstddevtests.FormattingEnabled = True
        Me.cbonumberstddevtests.Items.AddRange(New Object() {"Less than 15", "15-19", "20-24", "25-29", "30 or more"})
        Me.cbonumberstddevtests.Location = New System.Drawing.Point(11, 157)
        Me.cbonumberstddevtests.Name = "cbonumberstddevtests"
        Me.cbonumberstddevtests.Size = New System.Drawing.Size(193, 21)
        Me.cbonumberstddevtests.TabIndex = 15
        '
        'txtminstrength
        '
        Me.txtminstrength.Enabled = False
        Me.txtminstrength.Location = New System.Drawing.Point(120, 56)
        Me.txtminstrength.Name = "txtminstrength"
        Me.txtminstrength.Size = New System.Drawing.Size(48, 20)
        Me.txtminstrength.TabIndex = 6
        '
        'lblminstrength
        '
        Me.lblminstrength.Location = New System.Drawing.Point(8, 56)
        Me.lblminstrength.Name = "lblminstrength"
        Me.lblminstrength.Size = New System.Drawing.Size(104, 16)
        Me.lblminstrength.TabIndex = 5
        Me.lblminstrength.Text = "Minimum f'c"
        '
        'lblminstrengthunit
        '
        Me.lblminstrengthunit.AutoSize = True
        Me.lblminstrengthunit.Location = New System.Drawing.Point(184, 56)
        Me.lblminstrengthunit.Name = "lblminstrengthunit"
        Me.lblminstrengthunit.Size = New System.Drawing.Size(20, 13)
        Me.lblminstrengthunit.TabIndex = 7
        Me.lblminstrengthunit.Text = "psi"
        Me.lblminstrengthunit.Visible = False
        '
        'txttargetstrength
        '
        Me.txttargetstrength.Enabled = False
        Me.txttargetstrength.Location = New System.Drawing.Point(120, 88)
        Me.txttargetstrength.Name = "txttargetstrength"
        Me.txttargetstrength.Size = New System.Drawing.Size(48, 20)
        Me.txttargetstrength.TabIndex = 9
        '
        'lbltargetstrength
        '
        Me.lbltargetstrength.Location = New System.Drawing.Point(8, 88)
        Me.lbltargetstrength.Name = "lbltargetstrength"
        Me.lbltargetstrength.Size = New System.Drawing.Size(104, 16)
        Me.lbltargetstrength.TabIndex = 8
        Me.lbltargetstrength.Text = "Target Strength"
        '
        'lbltargetunit
        '
        Me.lbltargetunit.AutoSize = True
        Me.lbltargetunit.Location = New System.Drawing.Point(184, 88)
        Me.lbltargetunit.Name = "lbltargetunit"
        Me.lbltargetunit.Size = New System.Drawing.Size(20, 13)
        Me.lbltargetunit.TabIndex = 10
        Me.lbltargetunit.Text = "psi"
        '
        'lblstandarddeviation
        '
        Me.lblstandarddeviation.AutoSize = True
        Me.lblstandarddeviation.Location = New System.Drawing.Point(184, 193)
        Me.lblstandarddeviation.Name = "lblstandarddeviation"
        Me.lblstandarddeviation.Size = New System.Drawing.Size(20, 13)
        Me.lblstandarddeviation.TabIndex = 14
        Me.lblstandarddeviation.Text = "psi"
        '
        'lblstandard
        '
        Me.lblstandard.Location = New System.Drawing.Point(8, 193)
        Me.lblstandard.Name = "lblstandard"
        Me.lblstandard.Size = New System.Drawing.Size(104, 16)
        Me.lblstandard.TabIndex = 12
        Me.lblstandard.Text = "Standard Deviation"
        '
        'lblspecified
        '
        Me.lblspecified.Location = New System.Drawing.Point(8, 24)
        Me.lblspecified.Name = "lblspecified"
        Me.lblspecified.Size = New System.Drawing.Size(104, 16)
        Me.lblspecified.TabIndex = 0
        Me.lblspecified.Text = "Specified f'c"
        '
        'nudstandarddeviation
        '
        Me.nudstandarddeviation.Location = New System.Drawing.Point(120, 193)
        Me.nudstandarddeviation.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudstandarddeviation.Name = "nudstandarddeviation"
        Me.nudstandarddeviation.Size = New System.Drawing.Size(56, 20)
        Me.nudstandarddeviation.TabIndex = 13
        Me.nudstandarddeviation.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'lblspecifiedstrength
        '
        Me.lblspecifiedstrength.AutoSize = True
        Me.lblspecifiedstrength.Location = New System.Drawing.Point(184, 24)
        Me.lblspecifiedstrength.Name = "lblspecifiedstrength"
        Me.lblspecifiedstrength.Size = New System.Drawing.Size(20, 13)
        Me.lblspecifiedstrength.TabIndex = 2
        Me.lblspecifiedstrength.Text = "psi"
        '
        'nudspecifiedstrength
        '
        Me.nudspecifiedstrength.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudspecifiedstrength.Location = New System.Drawing.Point(120, 24)
        Me.nudspecifiedstrength.Maximum = New Decimal(New Integer() {6000, 0, 0, 0})
        Me.nudspecifiedstrength.Minimum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudspecifiedstrength.Name = "nudspecifiedstrength"
        Me.nudspecifiedstrength.Size = New System.Drawing.Size(56, 20)
        Me.nudspecifiedstrength.TabIndex = 1
        Me.nudspecifiedstrength.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'frasulfate
        '
        Me.frasulfate.Controls.Add(Me.radverysevere)
        Me.frasulfate.Controls.Add(Me.radsevere)
        Me.frasulfate.Controls.Add(Me.radmoderate)
        Me.frasulfate.Controls.Add(Me.radnegligible)
        Me.frasulfate.Controls.Add(Me.Label2)
        Me.frasulfate.Location = New System.Drawing.Point(417, 3)
        Me.frasulfate.Name = "frasulfate"
        Me.frasulfate.Size = New System.Drawing.Size(288, 224)
        Me.frasulfate.TabIndex = 4
        Me.frasulfate.TabStop = False
        Me.frasulfate.Text = "ACI 318-02 Sulfate Exposure Conditions (Table 4.3.1)"
        '
        'radverysevere
        '
        Me.radverysevere.Location = New System.Drawing.Point(13, 173)
        Me.radverysevere.Name = "radverysevere"
        Me.radverysevere.Size = New System.Drawing.Size(104, 25)
        Me.radverysevere.TabIndex = 4
        Me.radverysevere.Text = "Very Severe"
        '
        'radsevere
        '
        Me.radsevere.Location = New System.Drawing.Point(13, 132)
        Me.radsevere.Name = "radsevere"
        Me.radsevere.Size = New System.Drawing.Size(104, 24)
        Me.radsevere.TabIndex = 3
        Me.radsevere.Text = "Severe"
        '
        'radmoderate
        '
        Me.radmoderate.Location = New System.Drawing.Point(16, 90)
        Me.radmoderate.Name = "radmoderate"
        Me.radmoderate.Size = New System.Drawing.Size(104, 24)
        Me.radmoderate.TabIndex = 2
        Me.radmoderate.Text = "Moderate"
        '
        'radnegligible
        '
        Me.radnegligible.Location = New System.Drawing.Point(16, 48)
        Me.radnegligible.Name = "radnegligible"
        Me.radnegligible.Size = New System.Drawing.Size(104, 24)
        Me.radnegligible.TabIndex = 1
        Me.radnegligible.Text = "Negligible"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(20, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(233, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Check the sulfate exposure conditions"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frachloride
        '
        Me.frachloride.Controls.Add(Me.chkdeicing)
        Me.frachloride.Controls.Add(Me.chkfreezingthawing)
        Me.frachloride.Controls.Add(Me.chklowpermeability)
        Me.frachloride.Controls.Add(Me.lblsevere)
        Me.frachloride.Location = New System.Drawing.Point(3, 233)
        Me.frachloride.Name = "frachloride"
        Me.frachloride.Size = New System.Drawing.Size(325, 238)
        Me.frachloride.TabIndex = 3
        Me.frachloride.TabStop = False
        Me.frachloride.Text = "ACI 318-02 Special Exposure Conditions (Table 4.2.2)"
        '
        'chkdeicing
        '
        Me.chkdeicing.Location = New System.Drawing.Point(13, 153)
        Me.chkdeicing.Name = "chkdeicing"
        Me.chkdeicing.Size = New System.Drawing.Size(296, 56)
        Me.chkdeicing.TabIndex = 3
        Me.chkdeicing.Text = "Corrosion protection of reinforcement in concrete exposed to chlorides from deicin" & _
    "g chemicals, salt, salt water, brackish water, seawater, or spray from these sou" & _
    "rces"
        '
        'chkfreezingthawing
        '
        Me.chkfreezingthawing.Location = New System.Drawing.Point(13, 104)
        Me.chkfreezingthawing.Name = "chkfreezingthawing"
        Me.chkfreezingthawing.Size = New System.Drawing.Size(296, 43)
        Me.chkfreezingthawing.TabIndex = 2
        Me.chkfreezingthawing.Text = "Exposed to freezing and thawing in a moist condition or to deicing chemicals"
        '
        'chklowpermeability
        '
        Me.chklowpermeability.Location = New System.Drawing.Point(16, 48)
        Me.chklowpermeability.Name = "chklowpermeability"
        Me.chklowpermeability.Size = New System.Drawing.Size(304, 51)
        Me.chklowpermeability.TabIndex = 1
        Me.chklowpermeability.Text = "Intended to have low permeability when exposed to water"
        '
        'lblsevere
        '
        Me.lblsevere.Location = New System.Drawing.Point(16, 24)
        Me.lblsevere.Name = "lblsevere"
        Me.lblsevere.Size = New System.Drawing.Size(296, 16)
        Me.lblsevere.TabIndex = 0
        Me.lblsevere.Text = "Check any severe exposure conditions that apply"
        Me.lblsevere.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblwtocmwarning
        '
        Me.lblwtocmwarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblwtocmwarning.ForeColor = System.Drawing.Color.Red
        Me.lblwtocmwarning.Location = New System.Drawing.Point(334, 230)
        Me.lblwtocmwarning.Name = "lblwtocmwarning"
        Me.lblwtocmwarning.Size = New System.Drawing.Size(336, 159)
        Me.lblwtocmwarning.TabIndex = 5
        Me.lblwtocmwarning.Text = resources.GetString("lblwtocmwarning.Text")
        Me.lblwtocmwarning.Visible = False
        '
        'tabsieve
        '
        Me.tabsieve.Controls.Add(Me.fragradingclassification)
        Me.tabsieve.Controls.Add(Me.fraaggregateproperties)
        Me.tabsieve.Controls.Add(Me.frasieveanalysis)
        Me.tabsieve.Location = New System.Drawing.Point(4, 22)
        Me.tabsieve.Name = "tabsieve"
        Me.tabsieve.Size = New System.Drawing.Size(738, 592)
        Me.tabsieve.TabIndex = 3
        Me.tabsieve.Text = "Aggregate Properties"
        '
        'fragradingclassification
        '
        Me.fragradingclassification.Controls.Add(Me.radpoint5)
        Me.fragradingclassification.Controls.Add(Me.radpoint75)
        Me.fragradingclassification.Controls.Add(Me.radone)
        Me.fragradingclassification.Controls.Add(Me.radonepointfive)
        Me.fragradingclassification.Controls.Add(Me.radtwo)
        Me.fragradingclassification.Controls.Add(Me.radpoint375)
        Me.fragradingclassification.Controls.Add(Me.lblmaxsizeagg)
        Me.fragradingclassification.Controls.Add(Me.rad89)
        Me.fragradingclassification.Controls.Add(Me.rad8)
        Me.fragradingclassification.Controls.Add(Me.rad7)
        Me.fragradingclassification.Controls.Add(Me.rad67)
        Me.fragradingclassification.Controls.Add(Me.rad6)
        Me.fragradingclassification.Controls.Add(Me.rad57)
        Me.fragradingclassification.Controls.Add(Me.rad56)
        Me.fragradingclassification.Controls.Add(Me.rad5)
        Me.fragradingclassification.Controls.Add(Me.rad467)
        Me.fragradingclassification.Controls.Add(Me.rad4)
        Me.fragradingclassification.Controls.Add(Me.Label1)
        Me.fragradingclassification.Controls.Add(Me.rad357)
        Me.fragradingclassification.Location = New System.Drawing.Point(339, 437)
        Me.fragradingclassification.Name = "fragradingclassification"
        Me.fragradingclassification.Size = New System.Drawing.Size(360, 139)
        Me.fragradingclassification.TabIndex = 9
        Me.fragradingclassification.TabStop = False
        Me.fragradingclassification.Text = "Coarse Aggregate Grading Classification "
        '
        'radpoint5
        '
        Me.radpoint5.AutoSize = True
        Me.radpoint5.Location = New System.Drawing.Point(207, 107)
        Me.radpoint5.Name = "radpoint5"
        Me.radpoint5.Size = New System.Drawing.Size(54, 20)
        Me.radpoint5.TabIndex = 18
        Me.radpoint5.Text = "1/2"""
        '
        'radpoint75
        '
        Me.radpoint75.AutoSize = True
        Me.radpoint75.Location = New System.Drawing.Point(279, 75)
        Me.radpoint75.Name = "radpoint75"
        Me.radpoint75.Size = New System.Drawing.Size(54, 20)
        Me.radpoint75.TabIndex = 17
        Me.radpoint75.Text = "3/4"""
        '
        'radone
        '
        Me.radone.AutoSize = True
        Me.radone.Location = New System.Drawing.Point(207, 75)
        Me.radone.Name = "radone"
        Me.radone.Size = New System.Drawing.Size(43, 20)
        Me.radone.TabIndex = 16
        Me.radone.Text = "1"""
        '
        'radonepointfive
        '
        Me.radonepointfive.AutoSize = True
        Me.radonepointfive.Location = New System.Drawing.Point(279, 49)
        Me.radonepointfive.Name = "radonepointfive"
        Me.radonepointfive.Size = New System.Drawing.Size(63, 20)
        Me.radonepointfive.TabIndex = 15
        Me.radonepointfive.Text = "1 1/2"""
        '
        'radtwo
        '
        Me.radtwo.AutoSize = True
        Me.radtwo.Location = New System.Drawing.Point(207, 49)
        Me.radtwo.Name = "radtwo"
        Me.radtwo.Size = New System.Drawing.Size(43, 20)
        Me.radtwo.TabIndex = 14
        Me.radtwo.Text = "2"""
        '
        'radpoint375
        '
        Me.radpoint375.AutoSize = True
        Me.radpoint375.Location = New System.Drawing.Point(279, 106)
        Me.radpoint375.Name = "radpoint375"
        Me.radpoint375.Size = New System.Drawing.Size(54, 20)
        Me.radpoint375.TabIndex = 13
        Me.radpoint375.Text = "3/8"""
        '
        'lblmaxsizeagg
        '
        Me.lblmaxsizeagg.Location = New System.Drawing.Point(180, 21)
        Me.lblmaxsizeagg.Name = "lblmaxsizeagg"
        Me.lblmaxsizeagg.Size = New System.Drawing.Size(173, 20)
        Me.lblmaxsizeagg.TabIndex = 12
        Me.lblmaxsizeagg.Text = "- or the maximum size aggregate - "
        '
        'rad89
        '
        Me.rad89.Location = New System.Drawing.Point(67, 111)
        Me.rad89.Name = "rad89"
        Me.rad89.Size = New System.Drawing.Size(31, 16)
        Me.rad89.TabIndex = 11
        Me.rad89.Text = "89"
        '
        'rad8
        '
        Me.rad8.Location = New System.Drawing.Point(7, 111)
        Me.rad8.Name = "rad8"
        Me.rad8.Size = New System.Drawing.Size(30, 16)
        Me.rad8.TabIndex = 10
        Me.rad8.Text = "8"
        '
        'rad7
        '
        Me.rad7.Location = New System.Drawing.Point(120, 90)
        Me.rad7.Name = "rad7"
        Me.rad7.Size = New System.Drawing.Size(31, 16)
        Me.rad7.TabIndex = 9
        Me.rad7.Text = "7"
        '
        'rad67
        '
        Me.rad67.Location = New System.Drawing.Point(67, 90)
        Me.rad67.Name = "rad67"
        Me.rad67.Size = New System.Drawing.Size(37, 17)
        Me.rad67.TabIndex = 8
        Me.rad67.Text = "67"
        '
        'rad6
        '
        Me.rad6.Location = New System.Drawing.Point(7, 90)
        Me.rad6.Name = "rad6"
        Me.rad6.Size = New System.Drawing.Size(30, 16)
        Me.rad6.TabIndex = 7
        Me.rad6.Text = "6"
        '
        'rad57
        '
        Me.rad57.Location = New System.Drawing.Point(120, 69)
        Me.rad57.Name = "rad57"
        Me.rad57.Size = New System.Drawing.Size(37, 16)
        Me.rad57.TabIndex = 6
        Me.rad57.Text = "57"
        '
        'rad56
        '
        Me.rad56.Location = New System.Drawing.Point(67, 69)
        Me.rad56.Name = "rad56"
        Me.rad56.Size = New System.Drawing.Size(37, 16)
        Me.rad56.TabIndex = 5
        Me.rad56.Text = "56"
        '
        'rad5
        '
        Me.rad5.Location = New System.Drawing.Point(7, 69)
        Me.rad5.Name = "rad5"
        Me.rad5.Size = New System.Drawing.Size(30, 16)
        Me.rad5.TabIndex = 4
        Me.rad5.Text = "5"
        '
        'rad467
        '
        Me.rad467.Location = New System.Drawing.Point(120, 49)
        Me.rad467.Name = "rad467"
        Me.rad467.Size = New System.Drawing.Size(37, 16)
        Me.rad467.TabIndex = 3
        Me.rad467.Text = "467"
        '
        'rad4
        '
        Me.rad4.Location = New System.Drawing.Point(67, 49)
        Me.rad4.Name = "rad4"
        Me.rad4.Size = New System.Drawing.Size(30, 15)
        Me.rad4.TabIndex = 2
        Me.rad4.Text = "4"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(7, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 32)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Click on the ASTM C33 Coarse Agg. Grading "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rad357
        '
        Me.rad357.Location = New System.Drawing.Point(7, 49)
        Me.rad357.Name = "rad357"
        Me.rad357.Size = New System.Drawing.Size(37, 15)
        Me.rad357.TabIndex = 1
        Me.rad357.Text = "357"
        '
        'fraaggregateproperties
        '
        Me.fraaggregateproperties.Controls.Add(Me.nudsgfine)
        Me.fraaggregateproperties.Controls.Add(Me.lblsgfine)
        Me.fraaggregateproperties.Controls.Add(Me.nudfineness)
        Me.fraaggregateproperties.Controls.Add(Me.lblfineness)
        Me.fraaggregateproperties.Controls.Add(Me.lbldryroddedunit)
        Me.fraaggregateproperties.Controls.Add(Me.nuddryrodded)
        Me.fraaggregateproperties.Controls.Add(Me.lblcoarsedryrodded)
        Me.fraaggregateproperties.Controls.Add(Me.nudsgcoarse)
        Me.fraaggregateproperties.Controls.Add(Me.lblsgcoarse)
        Me.fraaggregateproperties.Location = New System.Drawing.Point(13, 437)
        Me.fraaggregateproperties.Name = "fraaggregateproperties"
        Me.fraaggregateproperties.Size = New System.Drawing.Size(320, 139)
        Me.fraaggregateproperties.TabIndex = 7
        Me.fraaggregateproperties.TabStop = False
        Me.fraaggregateproperties.Text = "Aggregate Properties"
        '
        'nudsgfine
        '
        Me.nudsgfine.DecimalPlaces = 2
        Me.nudsgfine.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsgfine.Location = New System.Drawing.Point(220, 111)
        Me.nudsgfine.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudsgfine.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsgfine.Name = "nudsgfine"
        Me.nudsgfine.Size = New System.Drawing.Size(56, 20)
        Me.nudsgfine.TabIndex = 19
        Me.nudsgfine.Value = New Decimal(New Integer() {265, 0, 0, 131072})
        '
        'lblsgfine
        '
        Me.lblsgfine.Location = New System.Drawing.Point(13, 111)
        Me.lblsgfine.Name = "lblsgfine"
        Me.lblsgfine.Size = New System.Drawing.Size(209, 16)
        Me.lblsgfine.TabIndex = 18
        Me.lblsgfine.Text = "Fine Aggregate Specific Gravity (SSD)"
        '
        'nudfineness
        '
        Me.nudfineness.DecimalPlaces = 2
        Me.nudfineness.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudfineness.Location = New System.Drawing.Point(220, 83)
        Me.nudfineness.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudfineness.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudfineness.Name = "nudfineness"
        Me.nudfineness.Size = New System.Drawing.Size(56, 20)
        Me.nudfineness.TabIndex = 17
        Me.nudfineness.Value = New Decimal(New Integer() {261, 0, 0, 131072})
        '
        'lblfineness
        '
        Me.lblfineness.Location = New System.Drawing.Point(13, 83)
        Me.lblfineness.Name = "lblfineness"
        Me.lblfineness.Size = New System.Drawing.Size(209, 17)
        Me.lblfineness.TabIndex = 16
        Me.lblfineness.Text = "Fineness Modulus of Fine Aggregate"
        '
        'lbldryroddedunit
        '
        Me.lbldryroddedunit.AutoSize = True
        Me.lbldryroddedunit.Location = New System.Drawing.Point(287, 49)
        Me.lbldryroddedunit.Name = "lbldryroddedunit"
        Me.lbldryroddedunit.Size = New System.Drawing.Size(29, 13)
        Me.lbldryroddedunit.TabIndex = 15
        Me.lbldryroddedunit.Text = "lb/ft³"
        '
        'nuddryrodded
        '
        Me.nuddryrodded.DecimalPlaces = 2
        Me.nuddryrodded.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nuddryrodded.Location = New System.Drawing.Point(220, 49)
        Me.nuddryrodded.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.nuddryrodded.Minimum = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nuddryrodded.Name = "nuddryrodded"
        Me.nuddryrodded.Size = New System.Drawing.Size(56, 20)
        Me.nuddryrodded.TabIndex = 14
        Me.nuddryrodded.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'lblcoarsedryrodded
        '
        Me.lblcoarsedryrodded.Location = New System.Drawing.Point(13, 49)
        Me.lblcoarsedryrodded.Name = "lblcoarsedryrodded"
        Me.lblcoarsedryrodded.Size = New System.Drawing.Size(184, 31)
        Me.lblcoarsedryrodded.TabIndex = 13
        Me.lblcoarsedryrodded.Text = "Coarse Aggregate Oven-Dry-Rodded Unit Weight"
        '
        'nudsgcoarse
        '
        Me.nudsgcoarse.DecimalPlaces = 2
        Me.nudsgcoarse.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsgcoarse.Location = New System.Drawing.Point(220, 21)
        Me.nudsgcoarse.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudsgcoarse.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsgcoarse.Name = "nudsgcoarse"
        Me.nudsgcoarse.Size = New System.Drawing.Size(56, 20)
        Me.nudsgcoarse.TabIndex = 12
        Me.nudsgcoarse.Value = New Decimal(New Integer() {266, 0, 0, 131072})
        '
        'lblsgcoarse
        '
        Me.lblsgcoarse.Location = New System.Drawing.Point(13, 21)
        Me.lblsgcoarse.Name = "lblsgcoarse"
        Me.lblsgcoarse.Size = New System.Drawing.Size(216, 15)
        Me.lblsgcoarse.TabIndex = 11
        Me.lblsgcoarse.Text = "Coarse Aggregate Specific Gravity (SSD)"
        '
        'frasieveanalysis
        '
        Me.frasieveanalysis.Controls.Add(Me.radoptimizepercentretained)
        Me.frasieveanalysis.Controls.Add(Me.radoptimizecoarseness)
        Me.frasieveanalysis.Controls.Add(Me.radoptimizepower45)
        Me.frasieveanalysis.Controls.Add(Me.chkoptimizeaggregates)
        Me.frasieveanalysis.Controls.Add(Me.cmdupdateaggregates)
        Me.frasieveanalysis.Controls.Add(Me.dgsievefine2)
        Me.frasieveanalysis.Controls.Add(Me.dgsievecoarse2)
        Me.frasieveanalysis.Controls.Add(Me.Label14)
        Me.frasieveanalysis.Location = New System.Drawing.Point(13, 7)
        Me.frasieveanalysis.Name = "frasieveanalysis"
        Me.frasieveanalysis.Size = New System.Drawing.Size(722, 424)
        Me.frasieveanalysis.TabIndex = 8
        Me.frasieveanalysis.TabStop = False
        Me.frasieveanalysis.Text = "Sieve Analysis Data"
        '
        'radoptimizepercentretained
        '
        Me.radoptimizepercentretained.AutoSize = True
        Me.radoptimizepercentretained.Location = New System.Drawing.Point(419, 391)
        Me.radoptimizepercentretained.Name = "radoptimizepercentretained"
        Me.radoptimizepercentretained.Size = New System.Drawing.Size(86, 20)
        Me.radoptimizepercentretained.TabIndex = 14
        Me.radoptimizepercentretained.TabStop = True
        Me.radoptimizepercentretained.Text = "% Retained"
        Me.radoptimizepercentretained.UseVisualStyleBackColor = True
        '
        'radoptimizecoarseness
        '
        Me.radoptimizecoarseness.AutoSize = True
        Me.radoptimizecoarseness.Location = New System.Drawing.Point(419, 368)
        Me.radoptimizecoarseness.Name = "radoptimizecoarseness"
        Me.radoptimizecoarseness.Size = New System.Drawing.Size(183, 20)
        Me.radoptimizecoarseness.TabIndex = 13
        Me.radoptimizecoarseness.TabStop = True
        Me.radoptimizecoarseness.Text = "Coarseness / Workability Factor"
        Me.radoptimizecoarseness.UseVisualStyleBackColor = True
        '
        'radoptimizepower45
        '
        Me.radoptimizepower45.AutoSize = True
        Me.radoptimizepower45.Location = New System.Drawing.Point(419, 345)
        Me.radoptimizepower45.Name = "radoptimizepower45"
        Me.radoptimizepower45.Size = New System.Drawing.Size(107, 20)
        Me.radoptimizepower45.TabIndex = 12
        Me.radoptimizepower45.TabStop = True
        Me.radoptimizepower45.Text = "Power 45 curve"
        Me.radoptimizepower45.UseVisualStyleBackColor = True
        '
        'chkoptimizeaggregates
        '
        Me.chkoptimizeaggregates.AutoSize = True
        Me.chkoptimizeaggregates.Location = New System.Drawing.Point(421, 318)
        Me.chkoptimizeaggregates.Name = "chkoptimizeaggregates"
        Me.chkoptimizeaggregates.Size = New System.Drawing.Size(272, 21)
        Me.chkoptimizeaggregates.TabIndex = 11
        Me.chkoptimizeaggregates.Text = "Instead of ACI 211, optimize aggregate weights by:"
        Me.chkoptimizeaggregates.UseVisualStyleBackColor = True
        '
        'cmdupdateaggregates
        '
        Me.cmdupdateaggregates.Location = New System.Drawing.Point(248, 390)
        Me.cmdupdateaggregates.Name = "cmdupdateaggregates"
        Me.cmdupdateaggregates.Size = New System.Drawing.Size(144, 26)
        Me.cmdupdateaggregates.TabIndex = 6
        Me.cmdupdateaggregates.Text = "Update Agg. Properties"
        '
        'dgsievefine2
        '
        Me.dgsievefine2.AllowUserToAddRows = False
        Me.dgsievefine2.AllowUserToDeleteRows = False
        Me.dgsievefine2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgsievefine2.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgsievefine2.ColumnHeadersHeight = 20
        Me.dgsievefine2.Location = New System.Drawing.Point(407, 16)
        Me.dgsievefine2.Name = "dgsievefine2"
        Me.dgsievefine2.RowTemplate.Height = 14
        Me.dgsievefine2.Size = New System.Drawing.Size(309, 279)
        Me.dgsievefine2.TabIndex = 10
        '
        'dgsievecoarse2
        '
        Me.dgsievecoarse2.AllowUserToAddRows = False
        Me.dgsievecoarse2.AllowUserToDeleteRows = False
        Me.dgsievecoarse2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgsievecoarse2.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgsievecoarse2.ColumnHeadersHeight = 20
        Me.dgsievecoarse2.Location = New System.Drawing.Point(12, 16)
        Me.dgsievecoarse2.Name = "dgsievecoarse2"
        Me.dgsievecoarse2.RowTemplate.Height = 14
        Me.dgsievecoarse2.Size = New System.Drawing.Size(389, 370)
        Me.dgsievecoarse2.TabIndex = 9
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(7, 395)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(213, 21)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "Sieve analysis data is in percent passing"
        '
        'tabwateradjustment
        '
        Me.tabwateradjustment.Controls.Add(Me.frapaste)
        Me.tabwateradjustment.Controls.Add(Me.lblcitation)
        Me.tabwateradjustment.Controls.Add(Me.lblnote)
        Me.tabwateradjustment.Controls.Add(Me.fraotherwater)
        Me.tabwateradjustment.Controls.Add(Me.frachemicalwater)
        Me.tabwateradjustment.Location = New System.Drawing.Point(4, 22)
        Me.tabwateradjustment.Name = "tabwateradjustment"
        Me.tabwateradjustment.Size = New System.Drawing.Size(738, 592)
        Me.tabwateradjustment.TabIndex = 1
        Me.tabwateradjustment.Text = "Water Adjustment"
        '
        'frapaste
        '
        Me.frapaste.Controls.Add(Me.txtwater)
        Me.frapaste.Controls.Add(Me.txtcement)
        Me.frapaste.Controls.Add(Me.lblcementunit)
        Me.frapaste.Controls.Add(Me.lblwaterunit)
        Me.frapaste.Controls.Add(Me.lblcement)
        Me.frapaste.Controls.Add(Me.lblwater)
        Me.frapaste.Location = New System.Drawing.Point(13, 471)
        Me.frapaste.Name = "frapaste"
        Me.frapaste.Size = New System.Drawing.Size(687, 42)
        Me.frapaste.TabIndex = 8
        Me.frapaste.TabStop = False
        Me.frapaste.Text = "Paste Content"
        '
        'txtwater
        '
        Me.txtwater.Enabled = False
        Me.txtwater.Location = New System.Drawing.Point(167, 14)
        Me.txtwater.Name = "txtwater"
        Me.txtwater.Size = New System.Drawing.Size(64, 20)
        Me.txtwater.TabIndex = 1
        '
        'txtcement
        '
        Me.txtcement.Enabled = False
        Me.txtcement.Location = New System.Drawing.Point(520, 14)
        Me.txtcement.Name = "txtcement"
        Me.txtcement.Size = New System.Drawing.Size(64, 20)
        Me.txtcement.TabIndex = 4
        '
        'lblcementunit
        '
        Me.lblcementunit.AutoSize = True
        Me.lblcementunit.Location = New System.Drawing.Point(593, 14)
        Me.lblcementunit.Name = "lblcementunit"
        Me.lblcementunit.Size = New System.Drawing.Size(0, 13)
        Me.lblcementunit.TabIndex = 5
        '
        'lblwaterunit
        '
        Me.lblwaterunit.AutoSize = True
        Me.lblwaterunit.Location = New System.Drawing.Point(240, 14)
        Me.lblwaterunit.Name = "lblwaterunit"
        Me.lblwaterunit.Size = New System.Drawing.Size(0, 13)
        Me.lblwaterunit.TabIndex = 2
        '
        'lblcement
        '
        Me.lblcement.Location = New System.Drawing.Point(367, 14)
        Me.lblcement.Name = "lblcement"
        Me.lblcement.Size = New System.Drawing.Size(160, 15)
        Me.lblcement.TabIndex = 3
        Me.lblcement.Text = "Cementitious Material Content"
        '
        'lblwater
        '
        Me.lblwater.Location = New System.Drawing.Point(13, 21)
        Me.lblwater.Name = "lblwater"
        Me.lblwater.Size = New System.Drawing.Size(136, 15)
        Me.lblwater.TabIndex = 0
        Me.lblwater.Text = "Adjusted Water Content"
        '
        'lblcitation
        '
        Me.lblcitation.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcitation.Location = New System.Drawing.Point(13, 458)
        Me.lblcitation.Name = "lblcitation"
        Me.lblcitation.Size = New System.Drawing.Size(607, 14)
        Me.lblcitation.TabIndex = 3
        Me.lblcitation.Text = "**These adjustments are from the NHI Course 15123 Participant Workbook - Graphic " & _
    "presentation of water adjustment factors"
        '
        'lblnote
        '
        Me.lblnote.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnote.Location = New System.Drawing.Point(13, 444)
        Me.lblnote.Name = "lblnote"
        Me.lblnote.Size = New System.Drawing.Size(607, 24)
        Me.lblnote.TabIndex = 2
        Me.lblnote.Text = "*Negative Values indicate a decrease in water demand, positive values indicate an" & _
    " increase in water demand (in percent)"
        '
        'fraotherwater
        '
        Me.fraotherwater.Controls.Add(Me.lblflyash)
        Me.fraotherwater.Controls.Add(Me.lblwellgraded)
        Me.fraotherwater.Controls.Add(Me.lblround)
        Me.fraotherwater.Controls.Add(Me.lblflat)
        Me.fraotherwater.Controls.Add(Me.lblgapgraded)
        Me.fraotherwater.Controls.Add(Me.lblsilicafume)
        Me.fraotherwater.Controls.Add(Me.lblotherscale)
        Me.fraotherwater.Controls.Add(Me.lblmineralscale)
        Me.fraotherwater.Controls.Add(Me.lblgradingscale)
        Me.fraotherwater.Controls.Add(Me.lblaggshapescale)
        Me.fraotherwater.Controls.Add(Me.trkother)
        Me.fraotherwater.Controls.Add(Me.lblother)
        Me.fraotherwater.Controls.Add(Me.lblmineral)
        Me.fraotherwater.Controls.Add(Me.trkmineral)
        Me.fraotherwater.Controls.Add(Me.lblgrading)
        Me.fraotherwater.Controls.Add(Me.trkgrading)
        Me.fraotherwater.Controls.Add(Me.lblaggshape)
        Me.fraotherwater.Controls.Add(Me.trkaggshape)
        Me.fraotherwater.Location = New System.Drawing.Point(353, 7)
        Me.fraotherwater.Name = "fraotherwater"
        Me.fraotherwater.Size = New System.Drawing.Size(347, 432)
        Me.fraotherwater.TabIndex = 1
        Me.fraotherwater.TabStop = False
        Me.fraotherwater.Text = "Other Causes of Water Demand Change"
        '
        'lblflyash
        '
        Me.lblflyash.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblflyash.Location = New System.Drawing.Point(33, 305)
        Me.lblflyash.Name = "lblflyash"
        Me.lblflyash.Size = New System.Drawing.Size(64, 16)
        Me.lblflyash.TabIndex = 13
        Me.lblflyash.Text = "fly ash"
        '
        'lblwellgraded
        '
        Me.lblwellgraded.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblwellgraded.Location = New System.Drawing.Point(33, 201)
        Me.lblwellgraded.Name = "lblwellgraded"
        Me.lblwellgraded.Size = New System.Drawing.Size(64, 16)
        Me.lblwellgraded.TabIndex = 8
        Me.lblwellgraded.Text = "well-graded"
        '
        'lblround
        '
        Me.lblround.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblround.Location = New System.Drawing.Point(33, 97)
        Me.lblround.Name = "lblround"
        Me.lblround.Size = New System.Drawing.Size(80, 21)
        Me.lblround.TabIndex = 3
        Me.lblround.Text = "round, smooth"
        '
        'lblflat
        '
        Me.lblflat.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblflat.Location = New System.Drawing.Point(247, 97)
        Me.lblflat.Name = "lblflat"
        Me.lblflat.Size = New System.Drawing.Size(80, 28)
        Me.lblflat.TabIndex = 4
        Me.lblflat.Text = "flat, elongated, rough"
        '
        'lblgapgraded
        '
        Me.lblgapgraded.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblgapgraded.Location = New System.Drawing.Point(267, 201)
        Me.lblgapgraded.Name = "lblgapgraded"
        Me.lblgapgraded.Size = New System.Drawing.Size(63, 16)
        Me.lblgapgraded.TabIndex = 9
        Me.lblgapgraded.Text = "gap-graded"
        '
        'lblsilicafume
        '
        Me.lblsilicafume.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsilicafume.Location = New System.Drawing.Point(267, 305)
        Me.lblsilicafume.Name = "lblsilicafume"
        Me.lblsilicafume.Size = New System.Drawing.Size(63, 16)
        Me.lblsilicafume.TabIndex = 14
        Me.lblsilicafume.Text = "silica fume"
        '
        'lblotherscale
        '
        Me.lblotherscale.Location = New System.Drawing.Point(40, 388)
        Me.lblotherscale.Name = "lblotherscale"
        Me.lblotherscale.Size = New System.Drawing.Size(276, 17)
        Me.lblotherscale.TabIndex = 17
        Me.lblotherscale.Text = "-10                                       0                                     10"
        '
        'lblmineralscale
        '
        Me.lblmineralscale.Location = New System.Drawing.Point(40, 291)
        Me.lblmineralscale.Name = "lblmineralscale"
        Me.lblmineralscale.Size = New System.Drawing.Size(280, 17)
        Me.lblmineralscale.TabIndex = 12
        Me.lblmineralscale.Text = "-10             -5              0               5              10            15"
        '
        'lblgradingscale
        '
        Me.lblgradingscale.Location = New System.Drawing.Point(47, 187)
        Me.lblgradingscale.Name = "lblgradingscale"
        Me.lblgradingscale.Size = New System.Drawing.Size(280, 17)
        Me.lblgradingscale.TabIndex = 7
        Me.lblgradingscale.Text = "-10                                    0                                       10"
        '
        'lblaggshapescale
        '
        Me.lblaggshapescale.Location = New System.Drawing.Point(47, 83)
        Me.lblaggshapescale.Name = "lblaggshapescale"
        Me.lblaggshapescale.Size = New System.Drawing.Size(273, 17)
        Me.lblaggshapescale.TabIndex = 2
        Me.lblaggshapescale.Text = " -5                                     0                                         5"
        '
        'trkother
        '
        Me.trkother.Location = New System.Drawing.Point(40, 347)
        Me.trkother.Minimum = -10
        Me.trkother.Name = "trkother"
        Me.trkother.Size = New System.Drawing.Size(272, 69)
        Me.trkother.TabIndex = 16
        Me.trkother.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'lblother
        '
        Me.lblother.Location = New System.Drawing.Point(40, 326)
        Me.lblother.Name = "lblother"
        Me.lblother.Size = New System.Drawing.Size(272, 16)
        Me.lblother.TabIndex = 15
        Me.lblother.Text = "Other Factors"
        Me.lblother.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblmineral
        '
        Me.lblmineral.Location = New System.Drawing.Point(40, 229)
        Me.lblmineral.Name = "lblmineral"
        Me.lblmineral.Size = New System.Drawing.Size(272, 15)
        Me.lblmineral.TabIndex = 10
        Me.lblmineral.Text = "Mineral Admixtures"
        Me.lblmineral.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'trkmineral
        '
        Me.trkmineral.Location = New System.Drawing.Point(40, 250)
        Me.trkmineral.Maximum = 15
        Me.trkmineral.Minimum = -10
        Me.trkmineral.Name = "trkmineral"
        Me.trkmineral.Size = New System.Drawing.Size(272, 69)
        Me.trkmineral.TabIndex = 11
        Me.trkmineral.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'lblgrading
        '
        Me.lblgrading.Location = New System.Drawing.Point(40, 125)
        Me.lblgrading.Name = "lblgrading"
        Me.lblgrading.Size = New System.Drawing.Size(272, 15)
        Me.lblgrading.TabIndex = 5
        Me.lblgrading.Text = "Combined Aggregate Grading"
        Me.lblgrading.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'trkgrading
        '
        Me.trkgrading.Location = New System.Drawing.Point(40, 146)
        Me.trkgrading.Minimum = -10
        Me.trkgrading.Name = "trkgrading"
        Me.trkgrading.Size = New System.Drawing.Size(272, 69)
        Me.trkgrading.TabIndex = 6
        Me.trkgrading.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'lblaggshape
        '
        Me.lblaggshape.Location = New System.Drawing.Point(40, 21)
        Me.lblaggshape.Name = "lblaggshape"
        Me.lblaggshape.Size = New System.Drawing.Size(272, 15)
        Me.lblaggshape.TabIndex = 0
        Me.lblaggshape.Text = "Aggregate Shape and Texture"
        Me.lblaggshape.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'trkaggshape
        '
        Me.trkaggshape.Location = New System.Drawing.Point(40, 42)
        Me.trkaggshape.Maximum = 5
        Me.trkaggshape.Minimum = -5
        Me.trkaggshape.Name = "trkaggshape"
        Me.trkaggshape.Size = New System.Drawing.Size(272, 69)
        Me.trkaggshape.TabIndex = 1
        Me.trkaggshape.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'frachemicalwater
        '
        Me.frachemicalwater.Controls.Add(Me.Label3)
        Me.frachemicalwater.Controls.Add(Me.Label4)
        Me.frachemicalwater.Controls.Add(Me.Label10)
        Me.frachemicalwater.Controls.Add(Me.Label9)
        Me.frachemicalwater.Controls.Add(Me.lblairscale)
        Me.frachemicalwater.Controls.Add(Me.lbltypeF)
        Me.frachemicalwater.Controls.Add(Me.lblmidrangescale)
        Me.frachemicalwater.Controls.Add(Me.lbltypeAscale)
        Me.frachemicalwater.Controls.Add(Me.trkair)
        Me.frachemicalwater.Controls.Add(Me.lblairwaterreduction)
        Me.frachemicalwater.Controls.Add(Me.Label8)
        Me.frachemicalwater.Controls.Add(Me.Label7)
        Me.frachemicalwater.Controls.Add(Me.Label6)
        Me.frachemicalwater.Controls.Add(Me.Label5)
        Me.frachemicalwater.Controls.Add(Me.chktypeF)
        Me.frachemicalwater.Controls.Add(Me.trktypeF)
        Me.frachemicalwater.Controls.Add(Me.chkmidrange)
        Me.frachemicalwater.Controls.Add(Me.chktypeA)
        Me.frachemicalwater.Controls.Add(Me.trkmidrange)
        Me.frachemicalwater.Controls.Add(Me.trktypeA)
        Me.frachemicalwater.Location = New System.Drawing.Point(7, 7)
        Me.frachemicalwater.Name = "frachemicalwater"
        Me.frachemicalwater.Size = New System.Drawing.Size(333, 432)
        Me.frachemicalwater.TabIndex = 0
        Me.frachemicalwater.TabStop = False
        Me.frachemicalwater.Text = "Water Demand Change from Chemicals"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(267, 305)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 16)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "low dose"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(267, 201)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "low dose"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(247, 402)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(75, 18)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Entrapped"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(27, 402)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(71, 24)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "6-10% entrained"
        '
        'lblairscale
        '
        Me.lblairscale.Location = New System.Drawing.Point(33, 388)
        Me.lblairscale.Name = "lblairscale"
        Me.lblairscale.Size = New System.Drawing.Size(283, 17)
        Me.lblairscale.TabIndex = 17
        Me.lblairscale.Text = "-10                                     -5                                       0"
        '
        'lbltypeF
        '
        Me.lbltypeF.Location = New System.Drawing.Point(33, 291)
        Me.lbltypeF.Name = "lbltypeF"
        Me.lbltypeF.Size = New System.Drawing.Size(280, 17)
        Me.lbltypeF.TabIndex = 12
        Me.lbltypeF.Text = "-30                   -25                 -20                  -15         -12"
        '
        'lblmidrangescale
        '
        Me.lblmidrangescale.Location = New System.Drawing.Point(33, 187)
        Me.lblmidrangescale.Name = "lblmidrangescale"
        Me.lblmidrangescale.Size = New System.Drawing.Size(283, 17)
        Me.lblmidrangescale.TabIndex = 7
        Me.lblmidrangescale.Text = "-15                                                                               -8"
        '
        'lbltypeAscale
        '
        Me.lbltypeAscale.Location = New System.Drawing.Point(33, 83)
        Me.lbltypeAscale.Name = "lbltypeAscale"
        Me.lbltypeAscale.Size = New System.Drawing.Size(274, 17)
        Me.lbltypeAscale.TabIndex = 2
        Me.lbltypeAscale.Text = "-10                                     -5                                       0"
        '
        'trkair
        '
        Me.trkair.Location = New System.Drawing.Point(33, 347)
        Me.trkair.Maximum = 0
        Me.trkair.Minimum = -10
        Me.trkair.Name = "trkair"
        Me.trkair.Size = New System.Drawing.Size(272, 69)
        Me.trkair.TabIndex = 16
        Me.trkair.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'lblairwaterreduction
        '
        Me.lblairwaterreduction.Location = New System.Drawing.Point(27, 326)
        Me.lblairwaterreduction.Name = "lblairwaterreduction"
        Me.lblairwaterreduction.Size = New System.Drawing.Size(272, 16)
        Me.lblairwaterreduction.TabIndex = 15
        Me.lblairwaterreduction.Text = "Air Entrainment Effect"
        Me.lblairwaterreduction.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(27, 305)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 16)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "high dose"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(27, 201)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 16)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "high dose"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(27, 97)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 16)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "high dose"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(267, 97)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "low dose"
        '
        'chktypeF
        '
        Me.chktypeF.Location = New System.Drawing.Point(40, 229)
        Me.chktypeF.Name = "chktypeF"
        Me.chktypeF.Size = New System.Drawing.Size(248, 15)
        Me.chktypeF.TabIndex = 10
        Me.chktypeF.Text = "High-Range Water Reducer (Type F)"
        '
        'trktypeF
        '
        Me.trktypeF.Location = New System.Drawing.Point(33, 250)
        Me.trktypeF.Maximum = -12
        Me.trktypeF.Minimum = -30
        Me.trktypeF.Name = "trktypeF"
        Me.trktypeF.Size = New System.Drawing.Size(272, 69)
        Me.trktypeF.TabIndex = 11
        Me.trktypeF.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.trktypeF.Value = -12
        '
        'chkmidrange
        '
        Me.chkmidrange.Location = New System.Drawing.Point(40, 125)
        Me.chkmidrange.Name = "chkmidrange"
        Me.chkmidrange.Size = New System.Drawing.Size(248, 15)
        Me.chkmidrange.TabIndex = 5
        Me.chkmidrange.Text = "Mid-Range Water Reducer "
        '
        'chktypeA
        '
        Me.chktypeA.Location = New System.Drawing.Point(40, 21)
        Me.chktypeA.Name = "chktypeA"
        Me.chktypeA.Size = New System.Drawing.Size(248, 22)
        Me.chktypeA.TabIndex = 0
        Me.chktypeA.Text = "Normal Range Water Reducer (Type A)"
        '
        'trkmidrange
        '
        Me.trkmidrange.Location = New System.Drawing.Point(33, 146)
        Me.trkmidrange.Maximum = -8
        Me.trkmidrange.Minimum = -15
        Me.trkmidrange.Name = "trkmidrange"
        Me.trkmidrange.Size = New System.Drawing.Size(272, 69)
        Me.trkmidrange.TabIndex = 6
        Me.trkmidrange.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.trkmidrange.Value = -8
        '
        'trktypeA
        '
        Me.trktypeA.Location = New System.Drawing.Point(33, 49)
        Me.trktypeA.Maximum = 0
        Me.trktypeA.Minimum = -10
        Me.trktypeA.Name = "trktypeA"
        Me.trktypeA.Size = New System.Drawing.Size(272, 69)
        Me.trktypeA.TabIndex = 1
        Me.trktypeA.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'tabvolume
        '
        Me.tabvolume.Controls.Add(Me.chtvolume)
        Me.tabvolume.Controls.Add(Me.chtpastevolume)
        Me.tabvolume.Controls.Add(Me.lblhighshrinkage)
        Me.tabvolume.Controls.Add(Me.fraweight)
        Me.tabvolume.Controls.Add(Me.fracementitious)
        Me.tabvolume.Location = New System.Drawing.Point(4, 22)
        Me.tabvolume.Name = "tabvolume"
        Me.tabvolume.Size = New System.Drawing.Size(738, 592)
        Me.tabvolume.TabIndex = 2
        Me.tabvolume.Text = "Final Volumes"
        '
        'chtvolume
        '
        Legend1.Name = "Legend1"
        Me.chtvolume.Legends.Add(Legend1)
        Me.chtvolume.Location = New System.Drawing.Point(309, 8)
        Me.chtvolume.Name = "chtvolume"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Pie
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.chtvolume.Series.Add(Series1)
        Me.chtvolume.Size = New System.Drawing.Size(417, 261)
        Me.chtvolume.TabIndex = 8
        Me.chtvolume.Text = "Chart2"
        '
        'chtpastevolume
        '
        ChartArea1.Name = "ChartArea10"
        Me.chtpastevolume.ChartAreas.Add(ChartArea1)
        Legend2.Name = "Legend1"
        Me.chtpastevolume.Legends.Add(Legend2)
        Me.chtpastevolume.Location = New System.Drawing.Point(309, 296)
        Me.chtpastevolume.Name = "chtpastevolume"
        Series2.ChartArea = "ChartArea10"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Pie
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Me.chtpastevolume.Series.Add(Series2)
        Me.chtpastevolume.Size = New System.Drawing.Size(417, 261)
        Me.chtpastevolume.TabIndex = 7
        Me.chtpastevolume.Text = "Chart2"
        '
        'lblhighshrinkage
        '
        Me.lblhighshrinkage.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhighshrinkage.ForeColor = System.Drawing.Color.Red
        Me.lblhighshrinkage.Location = New System.Drawing.Point(13, 491)
        Me.lblhighshrinkage.Name = "lblhighshrinkage"
        Me.lblhighshrinkage.Size = New System.Drawing.Size(287, 98)
        Me.lblhighshrinkage.TabIndex = 5
        Me.lblhighshrinkage.Text = "Caution: The Mixture Designed May be a High Shrinkage Mixture!"
        Me.lblhighshrinkage.Visible = False
        '
        'fraweight
        '
        Me.fraweight.Controls.Add(Me.lblfineweight3)
        Me.fraweight.Controls.Add(Me.lblfineweight2)
        Me.fraweight.Controls.Add(Me.lblfineweight1)
        Me.fraweight.Controls.Add(Me.lblcoarse3)
        Me.fraweight.Controls.Add(Me.lblcoarseweight2)
        Me.fraweight.Controls.Add(Me.lblcoarseweight1)
        Me.fraweight.Controls.Add(Me.lbluffaweight3)
        Me.fraweight.Controls.Add(Me.lbluffaweight2)
        Me.fraweight.Controls.Add(Me.lbluffaweight1)
        Me.fraweight.Controls.Add(Me.lblsilicaweight3)
        Me.fraweight.Controls.Add(Me.lblsilicaweight2)
        Me.fraweight.Controls.Add(Me.lblsilicaweight1)
        Me.fraweight.Controls.Add(Me.lblslagweight3)
        Me.fraweight.Controls.Add(Me.lblslagweight2)
        Me.fraweight.Controls.Add(Me.lblslagweight1)
        Me.fraweight.Controls.Add(Me.lblfashweight3)
        Me.fraweight.Controls.Add(Me.lblfashweight2)
        Me.fraweight.Controls.Add(Me.lblfashweight1)
        Me.fraweight.Controls.Add(Me.lblcashweight3)
        Me.fraweight.Controls.Add(Me.lblcashweight2)
        Me.fraweight.Controls.Add(Me.lblcashweight1)
        Me.fraweight.Controls.Add(Me.lblcementweight3)
        Me.fraweight.Controls.Add(Me.lblcementweight2)
        Me.fraweight.Controls.Add(Me.lblcementweight1)
        Me.fraweight.Controls.Add(Me.lblwaterweight3)
        Me.fraweight.Controls.Add(Me.lblwaterweight2)
        Me.fraweight.Controls.Add(Me.lblwaterweight1)
        Me.fraweight.Location = New System.Drawing.Point(8, 248)
        Me.fraweight.Name = "fraweight"
        Me.fraweight.Size = New System.Drawing.Size(292, 240)
        Me.fraweight.TabIndex = 2
        Me.fraweight.TabStop = False
        Me.fraweight.Text = "Final Weights"
        '
        'lblfineweight3
        '
        Me.lblfineweight3.AutoSize = True
        Me.lblfineweight3.Location = New System.Drawing.Point(192, 216)
        Me.lblfineweight3.Name = "lblfineweight3"
        Me.lblfineweight3.Size = New System.Drawing.Size(31, 13)
        Me.lblfineweight3.TabIndex = 26
        Me.lblfineweight3.Text = "lb/yd"
        '
        'lblfineweight2
        '
        Me.lblfineweight2.AutoSize = True
        Me.lblfineweight2.Location = New System.Drawing.Point(136, 216)
        Me.lblfineweight2.Name = "lblfineweight2"
        Me.lblfineweight2.Size = New System.Drawing.Size(10, 13)
        Me.lblfineweight2.TabIndex = 25
        Me.lblfineweight2.Text = "f"
        '
        'lblfineweight1
        '
        Me.lblfineweight1.Location = New System.Drawing.Point(16, 216)
        Me.lblfineweight1.Name = "lblfineweight1"
        Me.lblfineweight1.Size = New System.Drawing.Size(96, 16)
        Me.lblfineweight1.TabIndex = 24
        Me.lblfineweight1.Text = "Fine Agg. Weight"
        '
        'lblcoarse3
        '
        Me.lblcoarse3.AutoSize = True
        Me.lblcoarse3.Location = New System.Drawing.Point(192, 192)
        Me.lblcoarse3.Name = "lblcoarse3"
        Me.lblcoarse3.Size = New System.Drawing.Size(31, 13)
        Me.lblcoarse3.TabIndex = 23
        Me.lblcoarse3.Text = "lb/yd"
        '
        'lblcoarseweight2
        '
        Me.lblcoarseweight2.AutoSize = True
        Me.lblcoarseweight2.Location = New System.Drawing.Point(136, 192)
        Me.lblcoarseweight2.Name = "lblcoarseweight2"
        Me.lblcoarseweight2.Size = New System.Drawing.Size(13, 13)
        Me.lblcoarseweight2.TabIndex = 22
        Me.lblcoarseweight2.Text = "c"
        '
        'lblcoarseweight1
        '
        Me.lblcoarseweight1.Location = New System.Drawing.Point(16, 192)
        Me.lblcoarseweight1.Name = "lblcoarseweight1"
        Me.lblcoarseweight1.Size = New System.Drawing.Size(112, 16)
        Me.lblcoarseweight1.TabIndex = 21
        Me.lblcoarseweight1.Text = "Coarse Agg. Weight"
        '
        'lbluffaweight3
        '
        Me.lbluffaweight3.AutoSize = True
        Me.lbluffaweight3.Location = New System.Drawing.Point(192, 168)
        Me.lbluffaweight3.Name = "lbluffaweight3"
        Me.lbluffaweight3.Size = New System.Drawing.Size(31, 13)
        Me.lbluffaweight3.TabIndex = 20
        Me.lbluffaweight3.Text = "lb/yd"
        '
        'lbluffaweight2
        '
        Me.lbluffaweight2.AutoSize = True
        Me.lbluffaweight2.Location = New System.Drawing.Point(136, 168)
        Me.lbluffaweight2.Name = "lbluffaweight2"
        Me.lbluffaweight2.Size = New System.Drawing.Size(13, 13)
        Me.lbluffaweight2.TabIndex = 19
        Me.lbluffaweight2.Text = "u"
        '
        'lbluffaweight1
        '
        Me.lbluffaweight1.Location = New System.Drawing.Point(16, 168)
        Me.lbluffaweight1.Name = "lbluffaweight1"
        Me.lbluffaweight1.Size = New System.Drawing.Size(80, 16)
        Me.lbluffaweight1.TabIndex = 18
        Me.lbluffaweight1.Text = "UFFA Weight"
        '
        'lblsilicaweight3
        '
        Me.lblsilicaweight3.AutoSize = True
        Me.lblsilicaweight3.Location = New System.Drawing.Point(192, 144)
        Me.lblsilicaweight3.Name = "lblsilicaweight3"
        Me.lblsilicaweight3.Size = New System.Drawing.Size(31, 13)
        Me.lblsilicaweight3.TabIndex = 17
        Me.lblsilicaweight3.Text = "lb/yd"
        '
        'lblsilicaweight2
        '
        Me.lblsilicaweight2.AutoSize = True
        Me.lblsilicaweight2.Location = New System.Drawing.Point(136, 144)
        Me.lblsilicaweight2.Name = "lblsilicaweight2"
        Me.lblsilicaweight2.Size = New System.Drawing.Size(12, 13)
        Me.lblsilicaweight2.TabIndex = 16
        Me.lblsilicaweight2.Text = "s"
        '
        'lblsilicaweight1
        '
        Me.lblsilicaweight1.Location = New System.Drawing.Point(16, 144)
        Me.lblsilicaweight1.Name = "lblsilicaweight1"
        Me.lblsilicaweight1.Size = New System.Drawing.Size(112, 16)
        Me.lblsilicaweight1.TabIndex = 15
        Me.lblsilicaweight1.Text = "Silica Fume Weight"
        '
        'lblslagweight3
        '
        Me.lblslagweight3.AutoSize = True
        Me.lblslagweight3.Location = New System.Drawing.Point(192, 120)
        Me.lblslagweight3.Name = "lblslagweight3"
        Me.lblslagweight3.Size = New System.Drawing.Size(31, 13)
        Me.lblslagweight3.TabIndex = 14
        Me.lblslagweight3.Text = "lb/yd"
        '
        'lblslagweight2
        '
        Me.lblslagweight2.AutoSize = True
        Me.lblslagweight2.Location = New System.Drawing.Point(136, 120)
        Me.lblslagweight2.Name = "lblslagweight2"
        Me.lblslagweight2.Size = New System.Drawing.Size(12, 13)
        Me.lblslagweight2.TabIndex = 13
        Me.lblslagweight2.Text = "s"
        '
        'lblslagweight1
        '
        Me.lblslagweight1.Location = New System.Drawing.Point(16, 120)
        Me.lblslagweight1.Name = "lblslagweight1"
        Me.lblslagweight1.Size = New System.Drawing.Size(80, 16)
        Me.lblslagweight1.TabIndex = 12
        Me.lblslagweight1.Text = "Slag Weight"
        '
        'lblfashweight3
        '
        Me.lblfashweight3.AutoSize = True
        Me.lblfashweight3.Location = New System.Drawing.Point(192, 96)
        Me.lblfashweight3.Name = "lblfashweight3"
        Me.lblfashweight3.Size = New System.Drawing.Size(31, 13)
        Me.lblfashweight3.TabIndex = 11
        Me.lblfashweight3.Text = "lb/yd"
        '
        'lblfashweight2
        '
        Me.lblfashweight2.AutoSize = True
        Me.lblfashweight2.Location = New System.Drawing.Point(136, 96)
        Me.lblfashweight2.Name = "lblfashweight2"
        Me.lblfashweight2.Size = New System.Drawing.Size(10, 13)
        Me.lblfashweight2.TabIndex = 10
        Me.lblfashweight2.Text = "f"
        '
        'lblfashweight1
        '
        Me.lblfashweight1.Location = New System.Drawing.Point(16, 96)
        Me.lblfashweight1.Name = "lblfashweight1"
        Me.lblfashweight1.Size = New System.Drawing.Size(80, 16)
        Me.lblfashweight1.TabIndex = 9
        Me.lblfashweight1.Text = "F Ash Weight"
        '
        'lblcashweight3
        '
        Me.lblcashweight3.AutoSize = True
        Me.lblcashweight3.Location = New System.Drawing.Point(192, 72)
        Me.lblcashweight3.Name = "lblcashweight3"
        Me.lblcashweight3.Size = New System.Drawing.Size(31, 13)
        Me.lblcashweight3.TabIndex = 8
        Me.lblcashweight3.Text = "lb/yd"
        '
        'lblcashweight2
        '
        Me.lblcashweight2.AutoSize = True
        Me.lblcashweight2.Location = New System.Drawing.Point(136, 72)
        Me.lblcashweight2.Name = "lblcashweight2"
        Me.lblcashweight2.Size = New System.Drawing.Size(13, 13)
        Me.lblcashweight2.TabIndex = 7
        Me.lblcashweight2.Text = "c"
        '
        'lblcashweight1
        '
        Me.lblcashweight1.Location = New System.Drawing.Point(16, 72)
        Me.lblcashweight1.Name = "lblcashweight1"
        Me.lblcashweight1.Size = New System.Drawing.Size(80, 16)
        Me.lblcashweight1.TabIndex = 6
        Me.lblcashweight1.Text = "C Ash Weight"
        '
        'lblcementweight3
        '
        Me.lblcementweight3.AutoSize = True
        Me.lblcementweight3.Location = New System.Drawing.Point(192, 48)
        Me.lblcementweight3.Name = "lblcementweight3"
        Me.lblcementweight3.Size = New System.Drawing.Size(31, 13)
        Me.lblcementweight3.TabIndex = 5
        Me.lblcementweight3.Text = "lb/yd"
        '
        'lblcementweight2
        '
        Me.lblcementweight2.AutoSize = True
        Me.lblcementweight2.Location = New System.Drawing.Point(136, 48)
        Me.lblcementweight2.Name = "lblcementweight2"
        Me.lblcementweight2.Size = New System.Drawing.Size(13, 13)
        Me.lblcementweight2.TabIndex = 4
        Me.lblcementweight2.Text = "c"
        '
        'lblcementweight1
        '
        Me.lblcementweight1.Location = New System.Drawing.Point(16, 48)
        Me.lblcementweight1.Name = "lblcementweight1"
        Me.lblcementweight1.Size = New System.Drawing.Size(88, 16)
        Me.lblcementweight1.TabIndex = 3
        Me.lblcementweight1.Text = "Cement Weight"
        '
        'lblwaterweight3
        '
        Me.lblwaterweight3.AutoSize = True
        Me.lblwaterweight3.Location = New System.Drawing.Point(192, 24)
        Me.lblwaterweight3.Name = "lblwaterweight3"
        Me.lblwaterweight3.Size = New System.Drawing.Size(31, 13)
        Me.lblwaterweight3.TabIndex = 2
        Me.lblwaterweight3.Text = "lb/yd"
        '
        'lblwaterweight2
        '
        Me.lblwaterweight2.AutoSize = True
        Me.lblwaterweight2.Location = New System.Drawing.Point(136, 24)
        Me.lblwaterweight2.Name = "lblwaterweight2"
        Me.lblwaterweight2.Size = New System.Drawing.Size(15, 13)
        Me.lblwaterweight2.TabIndex = 1
        Me.lblwaterweight2.Text = "w"
        '
        'lblwaterweight1
        '
        Me.lblwaterweight1.Location = New System.Drawing.Point(16, 24)
        Me.lblwaterweight1.Name = "lblwaterweight1"
        Me.lblwaterweight1.Size = New System.Drawing.Size(88, 16)
        Me.lblwaterweight1.TabIndex = 0
        Me.lblwaterweight1.Text = "Water Weight"
        '
        'fracementitious
        '
        Me.fracementitious.Controls.Add(Me.nudsgcement)
        Me.fracementitious.Controls.Add(Me.lblsgcement)
        Me.fracementitious.Controls.Add(Me.nudsguffa)
        Me.fracementitious.Controls.Add(Me.nudsgsilica)
        Me.fracementitious.Controls.Add(Me.nudsgslag)
        Me.fracementitious.Controls.Add(Me.nudsgffa)
        Me.fracementitious.Controls.Add(Me.nudsgcfa)
        Me.fracementitious.Controls.Add(Me.nuduffa)
        Me.fracementitious.Controls.Add(Me.nudsilica)
        Me.fracementitious.Controls.Add(Me.nudslag)
        Me.fracementitious.Controls.Add(Me.nudffa)
        Me.fracementitious.Controls.Add(Me.nudcfa)
        Me.fracementitious.Controls.Add(Me.lblultrafine)
        Me.fracementitious.Controls.Add(Me.lblsilica)
        Me.fracementitious.Controls.Add(Me.lbl120slag)
        Me.fracementitious.Controls.Add(Me.lblffa)
        Me.fracementitious.Controls.Add(Me.lblcfa)
        Me.fracementitious.Controls.Add(Me.lblspecificgravity)
        Me.fracementitious.Controls.Add(Me.lblreplace)
        Me.fracementitious.Controls.Add(Me.lblpozzolan)
        Me.fracementitious.Controls.Add(Me.lblcementitious)
        Me.fracementitious.Location = New System.Drawing.Point(8, 8)
        Me.fracementitious.Name = "fracementitious"
        Me.fracementitious.Size = New System.Drawing.Size(292, 232)
        Me.fracementitious.TabIndex = 0
        Me.fracementitious.TabStop = False
        Me.fracementitious.Text = "Cementitious Materials"
        '
        'nudsgcement
        '
        Me.nudsgcement.DecimalPlaces = 2
        Me.nudsgcement.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsgcement.Location = New System.Drawing.Point(213, 49)
        Me.nudsgcement.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudsgcement.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsgcement.Name = "nudsgcement"
        Me.nudsgcement.Size = New System.Drawing.Size(56, 20)
        Me.nudsgcement.TabIndex = 20
        Me.nudsgcement.Value = New Decimal(New Integer() {315, 0, 0, 131072})
        '
        'lblsgcement
        '
        Me.lblsgcement.Location = New System.Drawing.Point(7, 49)
        Me.lblsgcement.Name = "lblsgcement"
        Me.lblsgcement.Size = New System.Drawing.Size(60, 15)
        Me.lblsgcement.TabIndex = 19
        Me.lblsgcement.Text = "Cement"
        '
        'nudsguffa
        '
        Me.nudsguffa.DecimalPlaces = 2
        Me.nudsguffa.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsguffa.Location = New System.Drawing.Point(213, 187)
        Me.nudsguffa.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudsguffa.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsguffa.Name = "nudsguffa"
        Me.nudsguffa.Size = New System.Drawing.Size(57, 20)
        Me.nudsguffa.TabIndex = 18
        Me.nudsguffa.Value = New Decimal(New Integer() {257, 0, 0, 131072})
        '
        'nudsgsilica
        '
        Me.nudsgsilica.DecimalPlaces = 2
        Me.nudsgsilica.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsgsilica.Location = New System.Drawing.Point(213, 159)
        Me.nudsgsilica.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudsgsilica.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsgsilica.Name = "nudsgsilica"
        Me.nudsgsilica.Size = New System.Drawing.Size(57, 20)
        Me.nudsgsilica.TabIndex = 15
        Me.nudsgsilica.Value = New Decimal(New Integer() {22, 0, 0, 65536})
        '
        'nudsgslag
        '
        Me.nudsgslag.DecimalPlaces = 2
        Me.nudsgslag.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsgslag.Location = New System.Drawing.Point(213, 132)
        Me.nudsgslag.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsgslag.Name = "nudsgslag"
        Me.nudsgslag.Size = New System.Drawing.Size(57, 20)
        Me.nudsgslag.TabIndex = 12
        Me.nudsgslag.Value = New Decimal(New Integer() {287, 0, 0, 131072})
        '
        'nudsgffa
        '
        Me.nudsgffa.DecimalPlaces = 2
        Me.nudsgffa.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsgffa.Location = New System.Drawing.Point(213, 104)
        Me.nudsgffa.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudsgffa.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsgffa.Name = "nudsgffa"
        Me.nudsgffa.Size = New System.Drawing.Size(57, 20)
        Me.nudsgffa.TabIndex = 9
        Me.nudsgffa.Value = New Decimal(New Integer() {24, 0, 0, 65536})
        '
        'nudsgcfa
        '
        Me.nudsgcfa.DecimalPlaces = 2
        Me.nudsgcfa.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsgcfa.Location = New System.Drawing.Point(213, 76)
        Me.nudsgcfa.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudsgcfa.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsgcfa.Name = "nudsgcfa"
        Me.nudsgcfa.Size = New System.Drawing.Size(57, 20)
        Me.nudsgcfa.TabIndex = 6
        Me.nudsgcfa.Value = New Decimal(New Integer() {27, 0, 0, 65536})
        '
        'nuduffa
        '
        Me.nuduffa.DecimalPlaces = 1
        Me.nuduffa.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nuduffa.Location = New System.Drawing.Point(113, 187)
        Me.nuduffa.Name = "nuduffa"
        Me.nuduffa.Size = New System.Drawing.Size(56, 20)
        Me.nuduffa.TabIndex = 17
        '
        'nudsilica
        '
        Me.nudsilica.DecimalPlaces = 1
        Me.nudsilica.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudsilica.Location = New System.Drawing.Point(113, 159)
        Me.nudsilica.Name = "nudsilica"
        Me.nudsilica.Size = New System.Drawing.Size(56, 20)
        Me.nudsilica.TabIndex = 14
        '
        'nudslag
        '
        Me.nudslag.DecimalPlaces = 1
        Me.nudslag.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudslag.Location = New System.Drawing.Point(113, 132)
        Me.nudslag.Name = "nudslag"
        Me.nudslag.Size = New System.Drawing.Size(56, 20)
        Me.nudslag.TabIndex = 11
        '
        'nudffa
        '
        Me.nudffa.DecimalPlaces = 1
        Me.nudffa.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudffa.Location = New System.Drawing.Point(113, 104)
        Me.nudffa.Name = "nudffa"
        Me.nudffa.Size = New System.Drawing.Size(56, 20)
        Me.nudffa.TabIndex = 8
        '
        'nudcfa
        '
        Me.nudcfa.DecimalPlaces = 1
        Me.nudcfa.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudcfa.Location = New System.Drawing.Point(113, 76)
        Me.nudcfa.Name = "nudcfa"
        Me.nudcfa.Size = New System.Drawing.Size(56, 20)
        Me.nudcfa.TabIndex = 5
        '
        'lblultrafine
        '
        Me.lblultrafine.Location = New System.Drawing.Point(7, 187)
        Me.lblultrafine.Name = "lblultrafine"
        Me.lblultrafine.Size = New System.Drawing.Size(95, 16)
        Me.lblultrafine.TabIndex = 16
        Me.lblultrafine.Text = "Ultra Fine Fly Ash"
        '
        'lblsilica
        '
        Me.lblsilica.Location = New System.Drawing.Point(7, 159)
        Me.lblsilica.Name = "lblsilica"
        Me.lblsilica.Size = New System.Drawing.Size(95, 16)
        Me.lblsilica.TabIndex = 13
        Me.lblsilica.Text = "Silica Fume"
        '
        'lbl120slag
        '
        Me.lbl120slag.Location = New System.Drawing.Point(7, 132)
        Me.lbl120slag.Name = "lbl120slag"
        Me.lbl120slag.Size = New System.Drawing.Size(95, 15)
        Me.lbl120slag.TabIndex = 10
        Me.lbl120slag.Text = "Grade 120 Slag"
        '
        'lblffa
        '
        Me.lblffa.Location = New System.Drawing.Point(7, 104)
        Me.lblffa.Name = "lblffa"
        Me.lblffa.Size = New System.Drawing.Size(95, 16)
        Me.lblffa.TabIndex = 7
        Me.lblffa.Text = "Class F Fly Ash"
        '
        'lblcfa
        '
        Me.lblcfa.Location = New System.Drawing.Point(7, 76)
        Me.lblcfa.Name = "lblcfa"
        Me.lblcfa.Size = New System.Drawing.Size(95, 17)
        Me.lblcfa.TabIndex = 4
        Me.lblcfa.Text = "Class C Fly Ash"
        '
        'lblspecificgravity
        '
        Me.lblspecificgravity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblspecificgravity.Location = New System.Drawing.Point(193, 21)
        Me.lblspecificgravity.Name = "lblspecificgravity"
        Me.lblspecificgravity.Size = New System.Drawing.Size(89, 16)
        Me.lblspecificgravity.TabIndex = 3
        Me.lblspecificgravity.Text = "Specific Gravity"
        '
        'lblreplace
        '
        Me.lblreplace.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblreplace.Location = New System.Drawing.Point(93, 21)
        Me.lblreplace.Name = "lblreplace"
        Me.lblreplace.Size = New System.Drawing.Size(97, 16)
        Me.lblreplace.TabIndex = 2
        Me.lblreplace.Text = "% Replacement"
        '
        'lblpozzolan
        '
        Me.lblpozzolan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpozzolan.Location = New System.Drawing.Point(7, 21)
        Me.lblpozzolan.Name = "lblpozzolan"
        Me.lblpozzolan.Size = New System.Drawing.Size(55, 16)
        Me.lblpozzolan.TabIndex = 1
        Me.lblpozzolan.Text = "Material"
        '
        'lblcementitious
        '
        Me.lblcementitious.Location = New System.Drawing.Point(33, 215)
        Me.lblcementitious.Name = "lblcementitious"
        Me.lblcementitious.Size = New System.Drawing.Size(227, 14)
        Me.lblcementitious.TabIndex = 0
        Me.lblcementitious.Text = "Percent replacement of cement is by weight"
        Me.lblcementitious.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tabpower45
        '
        Me.tabpower45.Controls.Add(Me.chtpower45)
        Me.tabpower45.Location = New System.Drawing.Point(4, 22)
        Me.tabpower45.Name = "tabpower45"
        Me.tabpower45.Size = New System.Drawing.Size(738, 592)
        Me.tabpower45.TabIndex = 4
        Me.tabpower45.Text = "Power 45 Chart"
        '
        'chtpower45
        '
        ChartArea2.Name = "ChartArea1"
        Me.chtpower45.ChartAreas.Add(ChartArea2)
        Legend3.Name = "Legend1"
        Me.chtpower45.Legends.Add(Legend3)
        Me.chtpower45.Location = New System.Drawing.Point(13, 3)
        Me.chtpower45.Name = "chtpower45"
        Series3.ChartArea = "ChartArea1"
        Series3.Legend = "Legend1"
        Series3.Name = "Series1"
        Me.chtpower45.Series.Add(Series3)
        Me.chtpower45.Size = New System.Drawing.Size(722, 586)
        Me.chtpower45.TabIndex = 0
        Me.chtpower45.Text = "Chart1"
        '
        'tabcoarseness
        '
        Me.tabcoarseness.Controls.Add(Me.chtcoarseness)
        Me.tabcoarseness.Location = New System.Drawing.Point(4, 22)
        Me.tabcoarseness.Name = "tabcoarseness"
        Me.tabcoarseness.Size = New System.Drawing.Size(738, 592)
        Me.tabcoarseness.TabIndex = 5
        Me.tabcoarseness.Text = "Agg. Coarseness"
        '
        'chtcoarseness
        '
        ChartArea3.Name = "ChartArea1"
        Me.chtcoarseness.ChartAreas.Add(ChartArea3)
        Legend4.Name = "Legend1"
        Me.chtcoarseness.Legends.Add(Legend4)
        Me.chtcoarseness.Location = New System.Drawing.Point(8, 3)
        Me.chtcoarseness.Name = "chtcoarseness"
        Series4.ChartArea = "ChartArea1"
        Series4.Legend = "Legend1"
        Series4.Name = "Series1"
        Me.chtcoarseness.Series.Add(Series4)
        Me.chtcoarseness.Size = New System.Drawing.Size(722, 586)
        Me.chtcoarseness.TabIndex = 2
        Me.chtcoarseness.Text = "Chart1"
        '
        'tabpercentretained
        '
        Me.tabpercentretained.Controls.Add(Me.chtpercentretained)
        Me.tabpercentretained.Location = New System.Drawing.Point(4, 22)
        Me.tabpercentretained.Name = "tabpercentretained"
        Me.tabpercentretained.Size = New System.Drawing.Size(738, 592)
        Me.tabpercentretained.TabIndex = 6
        Me.tabpercentretained.Text = "% Retained"
        '
        'chtpercentretained
        '
        ChartArea4.Name = "ChartArea1"
        Me.chtpercentretained.ChartAreas.Add(ChartArea4)
        Legend5.Name = "Legend1"
        Me.chtpercentretained.Legends.Add(Legend5)
        Me.chtpercentretained.Location = New System.Drawing.Point(8, 3)
        Me.chtpercentretained.Name = "chtpercentretained"
        Series5.ChartArea = "ChartArea1"
        Series5.Legend = "Legend1"
        Series5.Name = "Series1"
        Me.chtpercentretained.Series.Add(Series5)
        Me.chtpercentretained.Size = New System.Drawing.Size(722, 586)
        Me.chtpercentretained.TabIndex = 1
        Me.chtpercentretained.Text = "Chart1"
        '
        'cmdcancel
        '
        Me.cmdcancel.Location = New System.Drawing.Point(509, 632)
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Size = New System.Drawing.Size(112, 40)
        Me.cmdcancel.TabIndex = 1
        Me.cmdcancel.Text = "Cancel"
        '
        'cmdok
        '
        Me.cmdok.Location = New System.Drawing.Point(642, 632)
        Me.cmdok.Name = "cmdok"
        Me.cmdok.Size = New System.Drawing.Size(112, 40)
        Me.cmdok.TabIndex = 2
        Me.cmdok.Text = "OK"
        '
        'cmdexportsitemanager
        '
        Me.cmdexportsitemanager.Location = New System.Drawing.Point(25, 632)
        Me.cmdexportsitemanager.Name = "cmdexportsitemanager"
        Me.cmdexportsitemanager.Size = New System.Drawing.Size(123, 23)
        Me.cmdexportsitemanager.TabIndex = 3
        Me.cmdexportsitemanager.Text = "Export for SiteManager"
        Me.cmdexportsitemanager.UseVisualStyleBackColor = True
        '
        'cmdexportreporttoexcel
        '
        Me.cmdexportreporttoexcel.Location = New System.Drawing.Point(163, 632)
        Me.cmdexportreporttoexcel.Name = "cmdexportreporttoexcel"
        Me.cmdexportreporttoexcel.Size = New System.Drawing.Size(123, 23)
        Me.cmdexportreporttoexcel.TabIndex = 4
        Me.cmdexportreporttoexcel.Text = "Export Report to Excel"
        Me.cmdexportreporttoexcel.UseVisualStyleBackColor = True
        '
        'formaci211
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(766, 675)
        Me.Controls.Add(Me.cmdexportreporttoexcel)
        Me.Controls.Add(Me.cmdexportsitemanager)
        Me.Controls.Add(Me.cmdcancel)
        Me.Controls.Add(Me.cmdok)
        Me.Controls.Add(Me.tabaci211)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formaci211"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Design of Mixture Proportion"
        Me.tabaci211.ResumeLayout(False)
        Me.tabgeneral.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.frabasicspecifications.ResumeLayout(False)
        CType(Me.nudwtob, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudair, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudslump, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frastrength.ResumeLayout(False)
        Me.frastrength.PerformLayout()
        CType(Me.nudstandarddeviation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudspecifiedstrength, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frasulfate.ResumeLayout(False)
        Me.frachloride.ResumeLayout(False)
        Me.tabsieve.ResumeLayout(False)
        Me.fragradingclassification.ResumeLayout(False)
        Me.fragradingclassification.PerformLayout()
        Me.fraaggregateproperties.ResumeLayout(False)
        Me.fraaggregateproperties.PerformLayout()
        CType(Me.nudsgfine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudfineness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nuddryrodded, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudsgcoarse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frasieveanalysis.ResumeLayout(False)
        Me.frasieveanalysis.PerformLayout()
        CType(Me.dgsievefine2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgsievecoarse2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabwateradjustment.ResumeLayout(False)
        Me.frapaste.ResumeLayout(False)
        Me.frapaste.PerformLayout()
        Me.fraotherwater.ResumeLayout(False)
        Me.fraotherwater.PerformLayout()
        CType(Me.trkother, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkmineral, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkgrading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkaggshape, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frachemicalwater.ResumeLayout(False)
        Me.frachemicalwater.PerformLayout()
        CType(Me.trkair, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trktypeF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkmidrange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trktypeA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabvolume.ResumeLayout(False)
        CType(Me.chtvolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chtpastevolume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraweight.ResumeLayout(False)
        Me.fraweight.PerformLayout()
        Me.fracementitious.ResumeLayout(False)
        CType(Me.nudsgcement, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudsguffa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudsgsilica, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudsgslag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudsgffa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudsgcfa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nuduffa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudsilica, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudslag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudffa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudcfa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpower45.ResumeLayout(False)
        CType(Me.chtpower45, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabcoarseness.ResumeLayout(False)
        CType(Me.chtcoarseness, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpercentretained.ResumeLayout(False)
        CType(Me.chtpercentretained, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
