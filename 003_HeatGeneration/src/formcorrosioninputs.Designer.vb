<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formcorrosioninputs
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents cmdback As System.Windows.Forms.Button
    Friend WithEvents cmdnext As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend5 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title5 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formcorrosioninputs))
        Me.cmdback = New System.Windows.Forms.Button()
        Me.cmdnext = New System.Windows.Forms.Button()
        Me.tabchlorideexposure = New System.Windows.Forms.TabPage()
        Me.frainitialClprofile = New System.Windows.Forms.GroupBox()
        Me.chtgraphs = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.cmdinitialCl = New System.Windows.Forms.Button()
        Me.lblinitialClunits = New System.Windows.Forms.Label()
        Me.dginitialCl = New System.Windows.Forms.DataGridView()
        Me.lblexistingstructureageunits = New System.Windows.Forms.Label()
        Me.nudexistingstructureage = New System.Windows.Forms.NumericUpDown()
        Me.lblexistingstructureage = New System.Windows.Forms.Label()
        Me.chkexistingstructure = New System.Windows.Forms.CheckBox()
        Me.lblintervaldepth = New System.Windows.Forms.Label()
        Me.nudintervaldepth = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkmanualinitialCl = New System.Windows.Forms.CheckBox()
        Me.frachlorideexposure = New System.Windows.Forms.GroupBox()
        Me.chkmanualchloridesurface = New System.Windows.Forms.CheckBox()
        Me.lblmaxCsunits = New System.Windows.Forms.Label()
        Me.nudmaxCs = New System.Windows.Forms.NumericUpDown()
        Me.lblmaxCs = New System.Windows.Forms.Label()
        Me.nudbuildupconstant = New System.Windows.Forms.NumericUpDown()
        Me.lblbuildupconstant = New System.Windows.Forms.Label()
        Me.cboexposureclass = New System.Windows.Forms.ComboBox()
        Me.lblexposureclass = New System.Windows.Forms.Label()
        Me.lblagefirstexposureunits = New System.Windows.Forms.Label()
        Me.nudagefirstexposure = New System.Windows.Forms.NumericUpDown()
        Me.lblagefirstexposure = New System.Windows.Forms.Label()
        Me.tabmaterialproperties = New System.Windows.Forms.TabPage()
        Me.frabarrier = New System.Windows.Forms.GroupBox()
        Me.radsealer = New System.Windows.Forms.RadioButton()
        Me.radmembrane = New System.Windows.Forms.RadioButton()
        Me.radnobarrier = New System.Windows.Forms.RadioButton()
        Me.lblsealerreapplicationunits = New System.Windows.Forms.Label()
        Me.nudsealerreapplication = New System.Windows.Forms.NumericUpDown()
        Me.lblsealerreapplication = New System.Windows.Forms.Label()
        Me.lblsealerdegradationunits = New System.Windows.Forms.Label()
        Me.nudsealerdegradation = New System.Windows.Forms.NumericUpDown()
        Me.lblsealerdegradation = New System.Windows.Forms.Label()
        Me.lblmembranedegradationunits = New System.Windows.Forms.Label()
        Me.nudmembranedegradation = New System.Windows.Forms.NumericUpDown()
        Me.lblmembranedegradation = New System.Windows.Forms.Label()
        Me.lblwarrantyperiodunits = New System.Windows.Forms.Label()
        Me.nudwarrantyperiod = New System.Windows.Forms.NumericUpDown()
        Me.lblwarrantyperiod = New System.Windows.Forms.Label()
        Me.frapaneldiffusion = New System.Windows.Forms.GroupBox()
        Me.lblprecastageunits = New System.Windows.Forms.Label()
        Me.nudprecastage = New System.Windows.Forms.NumericUpDown()
        Me.lblprecastage = New System.Windows.Forms.Label()
        Me.chkmanualprecastpaneldiffusion = New System.Windows.Forms.CheckBox()
        Me.lblbottomDunits = New System.Windows.Forms.Label()
        Me.lblbottomD = New System.Windows.Forms.Label()
        Me.nudbottomD = New System.Windows.Forms.NumericUpDown()
        Me.lblbottomm = New System.Windows.Forms.Label()
        Me.nudbottomm = New System.Windows.Forms.NumericUpDown()
        Me.frareinforcement = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblCNIdoseunits = New System.Windows.Forms.Label()
        Me.nudCNIdose = New System.Windows.Forms.NumericUpDown()
        Me.radaminesandesters = New System.Windows.Forms.RadioButton()
        Me.radCNI = New System.Windows.Forms.RadioButton()
        Me.radnocorrosioninhibitor = New System.Windows.Forms.RadioButton()
        Me.lbldose = New System.Windows.Forms.Label()
        Me.lblsteelcoverunits = New System.Windows.Forms.Label()
        Me.lblsteelcover = New System.Windows.Forms.Label()
        Me.nudsteelcover = New System.Windows.Forms.NumericUpDown()
        Me.lblbottomClthressholdunits = New System.Windows.Forms.Label()
        Me.nudbottomClthresshold = New System.Windows.Forms.NumericUpDown()
        Me.lblbottomClthresshold = New System.Windows.Forms.Label()
        Me.lbltopClthressholdunits = New System.Windows.Forms.Label()
        Me.nudtopClthresshold = New System.Windows.Forms.NumericUpDown()
        Me.lbltopClthresshold = New System.Windows.Forms.Label()
        Me.chkmanualClthresshold = New System.Windows.Forms.CheckBox()
        Me.lbltypebottommatsteel = New System.Windows.Forms.Label()
        Me.cbotypebottommatsteel = New System.Windows.Forms.ComboBox()
        Me.lbltypetopmatsteel = New System.Windows.Forms.Label()
        Me.cbotypetopmatsteel = New System.Windows.Forms.ComboBox()
        Me.fraconcreteprops = New System.Windows.Forms.GroupBox()
        Me.chkmanualcastinplaceDiffusion = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblD = New System.Windows.Forms.Label()
        Me.nudtopD = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nudtopm = New System.Windows.Forms.NumericUpDown()
        Me.tabcorrosioninputs = New System.Windows.Forms.TabControl()
        Me.tabchlorideexposure.SuspendLayout()
        Me.frainitialClprofile.SuspendLayout()
        CType(Me.chtgraphs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dginitialCl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudexistingstructureage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudintervaldepth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frachlorideexposure.SuspendLayout()
        CType(Me.nudmaxCs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudbuildupconstant, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudagefirstexposure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabmaterialproperties.SuspendLayout()
        Me.frabarrier.SuspendLayout()
        CType(Me.nudsealerreapplication, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudsealerdegradation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudmembranedegradation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudwarrantyperiod, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frapaneldiffusion.SuspendLayout()
        CType(Me.nudprecastage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudbottomD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudbottomm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frareinforcement.SuspendLayout()
        CType(Me.nudCNIdose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudsteelcover, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudbottomClthresshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudtopClthresshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraconcreteprops.SuspendLayout()
        CType(Me.nudtopD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudtopm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabcorrosioninputs.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdback
        '
        Me.cmdback.Location = New System.Drawing.Point(690, 874)
        Me.cmdback.Name = "cmdback"
        Me.cmdback.Size = New System.Drawing.Size(179, 58)
        Me.cmdback.TabIndex = 8
        Me.cmdback.Text = "Back"
        '
        'cmdnext
        '
        Me.cmdnext.Location = New System.Drawing.Point(878, 874)
        Me.cmdnext.Name = "cmdnext"
        Me.cmdnext.Size = New System.Drawing.Size(178, 58)
        Me.cmdnext.TabIndex = 9
        Me.cmdnext.Text = "Next"
        '
        'tabchlorideexposure
        '
        Me.tabchlorideexposure.Controls.Add(Me.frainitialClprofile)
        Me.tabchlorideexposure.Controls.Add(Me.frachlorideexposure)
        Me.tabchlorideexposure.Location = New System.Drawing.Point(4, 29)
        Me.tabchlorideexposure.Name = "tabchlorideexposure"
        Me.tabchlorideexposure.Size = New System.Drawing.Size(1061, 822)
        Me.tabchlorideexposure.TabIndex = 1
        Me.tabchlorideexposure.Text = "Chloride Exposure"
        Me.tabchlorideexposure.UseVisualStyleBackColor = True
        '
        'frainitialClprofile
        '
        Me.frainitialClprofile.Controls.Add(Me.chtgraphs)
        Me.frainitialClprofile.Controls.Add(Me.cmdinitialCl)
        Me.frainitialClprofile.Controls.Add(Me.lblinitialClunits)
        Me.frainitialClprofile.Controls.Add(Me.dginitialCl)
        Me.frainitialClprofile.Controls.Add(Me.lblexistingstructureageunits)
        Me.frainitialClprofile.Controls.Add(Me.nudexistingstructureage)
        Me.frainitialClprofile.Controls.Add(Me.lblexistingstructureage)
        Me.frainitialClprofile.Controls.Add(Me.chkexistingstructure)
        Me.frainitialClprofile.Controls.Add(Me.lblintervaldepth)
        Me.frainitialClprofile.Controls.Add(Me.nudintervaldepth)
        Me.frainitialClprofile.Controls.Add(Me.Label7)
        Me.frainitialClprofile.Controls.Add(Me.chkmanualinitialCl)
        Me.frainitialClprofile.Location = New System.Drawing.Point(10, 282)
        Me.frainitialClprofile.Name = "frainitialClprofile"
        Me.frainitialClprofile.Size = New System.Drawing.Size(1041, 531)
        Me.frainitialClprofile.TabIndex = 9
        Me.frainitialClprofile.TabStop = False
        Me.frainitialClprofile.Text = "Initial Chloride Profile %"
        '
        'chtgraphs
        '
        ChartArea5.Name = "ChartArea1"
        Me.chtgraphs.ChartAreas.Add(ChartArea5)
        Legend5.Name = "Legend1"
        Me.chtgraphs.Legends.Add(Legend5)
        Me.chtgraphs.Location = New System.Drawing.Point(10, 231)
        Me.chtgraphs.Name = "chtgraphs"
        Series5.ChartArea = "ChartArea1"
        Series5.Legend = "Legend1"
        Series5.Name = "Series1"
        Me.chtgraphs.Series.Add(Series5)
        Me.chtgraphs.Size = New System.Drawing.Size(518, 267)
        Me.chtgraphs.TabIndex = 20
        Me.chtgraphs.Text = "Chart1"
        Title5.Name = "Title1"
        Me.chtgraphs.Titles.Add(Title5)
        '
        'cmdinitialCl
        '
        Me.cmdinitialCl.Location = New System.Drawing.Point(538, 450)
        Me.cmdinitialCl.Name = "cmdinitialCl"
        Me.cmdinitialCl.Size = New System.Drawing.Size(118, 62)
        Me.cmdinitialCl.TabIndex = 19
        Me.cmdinitialCl.Text = "Initial Cl Profile"
        '
        'lblinitialClunits
        '
        Me.lblinitialClunits.AutoSize = True
        Me.lblinitialClunits.Location = New System.Drawing.Point(675, 19)
        Me.lblinitialClunits.Name = "lblinitialClunits"
        Me.lblinitialClunits.Size = New System.Drawing.Size(301, 20)
        Me.lblinitialClunits.TabIndex = 17
        Me.lblinitialClunits.Text = "Initial Chloride Profile Conentration is in %"
        '
        'dginitialCl
        '
        Me.dginitialCl.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dginitialCl.Location = New System.Drawing.Point(662, 50)
        Me.dginitialCl.Name = "dginitialCl"
        Me.dginitialCl.Size = New System.Drawing.Size(370, 391)
        Me.dginitialCl.TabIndex = 16
        '
        'lblexistingstructureageunits
        '
        Me.lblexistingstructureageunits.Location = New System.Drawing.Point(427, 177)
        Me.lblexistingstructureageunits.Name = "lblexistingstructureageunits"
        Me.lblexistingstructureageunits.Size = New System.Drawing.Size(53, 31)
        Me.lblexistingstructureageunits.TabIndex = 15
        Me.lblexistingstructureageunits.Text = "years"
        '
        'nudexistingstructureage
        '
        Me.nudexistingstructureage.DecimalPlaces = 1
        Me.nudexistingstructureage.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudexistingstructureage.Location = New System.Drawing.Point(352, 177)
        Me.nudexistingstructureage.Name = "nudexistingstructureage"
        Me.nudexistingstructureage.Size = New System.Drawing.Size(64, 26)
        Me.nudexistingstructureage.TabIndex = 14
        '
        'lblexistingstructureage
        '
        Me.lblexistingstructureage.Location = New System.Drawing.Point(16, 177)
        Me.lblexistingstructureage.Name = "lblexistingstructureage"
        Me.lblexistingstructureage.Size = New System.Drawing.Size(224, 50)
        Me.lblexistingstructureage.TabIndex = 13
        Me.lblexistingstructureage.Text = "Current age of structure"
        '
        'chkexistingstructure
        '
        Me.chkexistingstructure.Location = New System.Drawing.Point(16, 136)
        Me.chkexistingstructure.Name = "chkexistingstructure"
        Me.chkexistingstructure.Size = New System.Drawing.Size(384, 31)
        Me.chkexistingstructure.TabIndex = 12
        Me.chkexistingstructure.Text = "Check if the structure is an existing structure"
        '
        'lblintervaldepth
        '
        Me.lblintervaldepth.Location = New System.Drawing.Point(427, 80)
        Me.lblintervaldepth.Name = "lblintervaldepth"
        Me.lblintervaldepth.Size = New System.Drawing.Size(43, 31)
        Me.lblintervaldepth.TabIndex = 11
        Me.lblintervaldepth.Text = "in"
        '
        'nudintervaldepth
        '
        Me.nudintervaldepth.DecimalPlaces = 2
        Me.nudintervaldepth.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudintervaldepth.Location = New System.Drawing.Point(347, 80)
        Me.nudintervaldepth.Maximum = New Decimal(New Integer() {255, 0, 0, 65536})
        Me.nudintervaldepth.Minimum = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudintervaldepth.Name = "nudintervaldepth"
        Me.nudintervaldepth.Size = New System.Drawing.Size(66, 26)
        Me.nudintervaldepth.TabIndex = 10
        Me.nudintervaldepth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(11, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(373, 52)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Interval of depths for initial chloride profile "
        '
        'chkmanualinitialCl
        '
        Me.chkmanualinitialCl.Location = New System.Drawing.Point(11, 31)
        Me.chkmanualinitialCl.Name = "chkmanualinitialCl"
        Me.chkmanualinitialCl.Size = New System.Drawing.Size(224, 41)
        Me.chkmanualinitialCl.TabIndex = 7
        Me.chkmanualinitialCl.Text = "Check to manually enter the initial chloride profile"
        '
        'frachlorideexposure
        '
        Me.frachlorideexposure.Controls.Add(Me.chkmanualchloridesurface)
        Me.frachlorideexposure.Controls.Add(Me.lblmaxCsunits)
        Me.frachlorideexposure.Controls.Add(Me.nudmaxCs)
        Me.frachlorideexposure.Controls.Add(Me.lblmaxCs)
        Me.frachlorideexposure.Controls.Add(Me.nudbuildupconstant)
        Me.frachlorideexposure.Controls.Add(Me.lblbuildupconstant)
        Me.frachlorideexposure.Controls.Add(Me.cboexposureclass)
        Me.frachlorideexposure.Controls.Add(Me.lblexposureclass)
        Me.frachlorideexposure.Controls.Add(Me.lblagefirstexposureunits)
        Me.frachlorideexposure.Controls.Add(Me.nudagefirstexposure)
        Me.frachlorideexposure.Controls.Add(Me.lblagefirstexposure)
        Me.frachlorideexposure.Location = New System.Drawing.Point(11, 10)
        Me.frachlorideexposure.Name = "frachlorideexposure"
        Me.frachlorideexposure.Size = New System.Drawing.Size(1040, 263)
        Me.frachlorideexposure.TabIndex = 0
        Me.frachlorideexposure.TabStop = False
        Me.frachlorideexposure.Text = "Chloride Exposure"
        '
        'chkmanualchloridesurface
        '
        Me.chkmanualchloridesurface.AutoSize = True
        Me.chkmanualchloridesurface.Location = New System.Drawing.Point(14, 92)
        Me.chkmanualchloridesurface.Name = "chkmanualchloridesurface"
        Me.chkmanualchloridesurface.Size = New System.Drawing.Size(420, 24)
        Me.chkmanualchloridesurface.TabIndex = 34
        Me.chkmanualchloridesurface.Text = "Check to manually enter Chloride Concentration values"
        Me.chkmanualchloridesurface.UseVisualStyleBackColor = True
        '
        'lblmaxCsunits
        '
        Me.lblmaxCsunits.Location = New System.Drawing.Point(573, 178)
        Me.lblmaxCsunits.Name = "lblmaxCsunits"
        Me.lblmaxCsunits.Size = New System.Drawing.Size(73, 21)
        Me.lblmaxCsunits.TabIndex = 31
        Me.lblmaxCsunits.Text = "kg/m³"
        '
        'nudmaxCs
        '
        Me.nudmaxCs.DecimalPlaces = 2
        Me.nudmaxCs.Enabled = False
        Me.nudmaxCs.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudmaxCs.Location = New System.Drawing.Point(459, 178)
        Me.nudmaxCs.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudmaxCs.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudmaxCs.Name = "nudmaxCs"
        Me.nudmaxCs.Size = New System.Drawing.Size(104, 26)
        Me.nudmaxCs.TabIndex = 40
        Me.nudmaxCs.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'lblmaxCs
        '
        Me.lblmaxCs.Location = New System.Drawing.Point(10, 178)
        Me.lblmaxCs.Name = "lblmaxCs"
        Me.lblmaxCs.Size = New System.Drawing.Size(384, 27)
        Me.lblmaxCs.TabIndex = 29
        Me.lblmaxCs.Text = "Maximum Surface Chloride Concentration, Csmax"
        '
        'nudbuildupconstant
        '
        Me.nudbuildupconstant.DecimalPlaces = 3
        Me.nudbuildupconstant.Enabled = False
        Me.nudbuildupconstant.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudbuildupconstant.Location = New System.Drawing.Point(459, 137)
        Me.nudbuildupconstant.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudbuildupconstant.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudbuildupconstant.Name = "nudbuildupconstant"
        Me.nudbuildupconstant.Size = New System.Drawing.Size(104, 26)
        Me.nudbuildupconstant.TabIndex = 27
        Me.nudbuildupconstant.Value = New Decimal(New Integer() {1, 0, 0, 196608})
        '
        'lblbuildupconstant
        '
        Me.lblbuildupconstant.Location = New System.Drawing.Point(10, 140)
        Me.lblbuildupconstant.Name = "lblbuildupconstant"
        Me.lblbuildupconstant.Size = New System.Drawing.Size(342, 30)
        Me.lblbuildupconstant.TabIndex = 26
        Me.lblbuildupconstant.Text = "Surface Chloride Build Up Rate Constant, b"
        '
        'cboexposureclass
        '
        Me.cboexposureclass.Items.AddRange(New Object() {"Rural Bridge", "Urban Bridge", "Parking Garage"})
        Me.cboexposureclass.Location = New System.Drawing.Point(146, 35)
        Me.cboexposureclass.Name = "cboexposureclass"
        Me.cboexposureclass.Size = New System.Drawing.Size(350, 28)
        Me.cboexposureclass.TabIndex = 12
        '
        'lblexposureclass
        '
        Me.lblexposureclass.AutoSize = True
        Me.lblexposureclass.Location = New System.Drawing.Point(10, 39)
        Me.lblexposureclass.Name = "lblexposureclass"
        Me.lblexposureclass.Size = New System.Drawing.Size(119, 20)
        Me.lblexposureclass.TabIndex = 11
        Me.lblexposureclass.Text = "Exposure Class"
        '
        'lblagefirstexposureunits
        '
        Me.lblagefirstexposureunits.Location = New System.Drawing.Point(573, 216)
        Me.lblagefirstexposureunits.Name = "lblagefirstexposureunits"
        Me.lblagefirstexposureunits.Size = New System.Drawing.Size(46, 22)
        Me.lblagefirstexposureunits.TabIndex = 3
        Me.lblagefirstexposureunits.Text = "days"
        '
        'nudagefirstexposure
        '
        Me.nudagefirstexposure.Location = New System.Drawing.Point(459, 216)
        Me.nudagefirstexposure.Maximum = New Decimal(New Integer() {730, 0, 0, 0})
        Me.nudagefirstexposure.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudagefirstexposure.Name = "nudagefirstexposure"
        Me.nudagefirstexposure.Size = New System.Drawing.Size(104, 26)
        Me.nudagefirstexposure.TabIndex = 2
        Me.nudagefirstexposure.Value = New Decimal(New Integer() {28, 0, 0, 0})
        '
        'lblagefirstexposure
        '
        Me.lblagefirstexposure.Location = New System.Drawing.Point(10, 210)
        Me.lblagefirstexposure.Name = "lblagefirstexposure"
        Me.lblagefirstexposure.Size = New System.Drawing.Size(464, 52)
        Me.lblagefirstexposure.TabIndex = 0
        Me.lblagefirstexposure.Text = "Cast-in-Place Concrete Age at Start of Chloride Exposure"
        '
        'tabmaterialproperties
        '
        Me.tabmaterialproperties.Controls.Add(Me.frabarrier)
        Me.tabmaterialproperties.Controls.Add(Me.frapaneldiffusion)
        Me.tabmaterialproperties.Controls.Add(Me.frareinforcement)
        Me.tabmaterialproperties.Controls.Add(Me.fraconcreteprops)
        Me.tabmaterialproperties.Location = New System.Drawing.Point(4, 29)
        Me.tabmaterialproperties.Name = "tabmaterialproperties"
        Me.tabmaterialproperties.Size = New System.Drawing.Size(1061, 822)
        Me.tabmaterialproperties.TabIndex = 0
        Me.tabmaterialproperties.Text = "Concrete Properties"
        Me.tabmaterialproperties.UseVisualStyleBackColor = True
        '
        'frabarrier
        '
        Me.frabarrier.Controls.Add(Me.radsealer)
        Me.frabarrier.Controls.Add(Me.radmembrane)
        Me.frabarrier.Controls.Add(Me.radnobarrier)
        Me.frabarrier.Controls.Add(Me.lblsealerreapplicationunits)
        Me.frabarrier.Controls.Add(Me.nudsealerreapplication)
        Me.frabarrier.Controls.Add(Me.lblsealerreapplication)
        Me.frabarrier.Controls.Add(Me.lblsealerdegradationunits)
        Me.frabarrier.Controls.Add(Me.nudsealerdegradation)
        Me.frabarrier.Controls.Add(Me.lblsealerdegradation)
        Me.frabarrier.Controls.Add(Me.lblmembranedegradationunits)
        Me.frabarrier.Controls.Add(Me.nudmembranedegradation)
        Me.frabarrier.Controls.Add(Me.lblmembranedegradation)
        Me.frabarrier.Controls.Add(Me.lblwarrantyperiodunits)
        Me.frabarrier.Controls.Add(Me.nudwarrantyperiod)
        Me.frabarrier.Controls.Add(Me.lblwarrantyperiod)
        Me.frabarrier.Location = New System.Drawing.Point(526, 10)
        Me.frabarrier.Name = "frabarrier"
        Me.frabarrier.Size = New System.Drawing.Size(512, 385)
        Me.frabarrier.TabIndex = 22
        Me.frabarrier.TabStop = False
        Me.frabarrier.Text = "Barrier Protection Methods"
        '
        'radsealer
        '
        Me.radsealer.AutoSize = True
        Me.radsealer.Location = New System.Drawing.Point(19, 254)
        Me.radsealer.Name = "radsealer"
        Me.radsealer.Size = New System.Drawing.Size(80, 24)
        Me.radsealer.TabIndex = 37
        Me.radsealer.TabStop = True
        Me.radsealer.Text = "Sealer"
        Me.radsealer.UseVisualStyleBackColor = True
        '
        'radmembrane
        '
        Me.radmembrane.AutoSize = True
        Me.radmembrane.Location = New System.Drawing.Point(19, 82)
        Me.radmembrane.Name = "radmembrane"
        Me.radmembrane.Size = New System.Drawing.Size(110, 24)
        Me.radmembrane.TabIndex = 36
        Me.radmembrane.TabStop = True
        Me.radmembrane.Text = "Membrane"
        Me.radmembrane.UseVisualStyleBackColor = True
        '
        'radnobarrier
        '
        Me.radnobarrier.AutoSize = True
        Me.radnobarrier.Location = New System.Drawing.Point(19, 28)
        Me.radnobarrier.Name = "radnobarrier"
        Me.radnobarrier.Size = New System.Drawing.Size(230, 24)
        Me.radnobarrier.TabIndex = 35
        Me.radnobarrier.TabStop = True
        Me.radnobarrier.Text = "No Barrier Method Selected"
        Me.radnobarrier.UseVisualStyleBackColor = True
        '
        'lblsealerreapplicationunits
        '
        Me.lblsealerreapplicationunits.Location = New System.Drawing.Point(373, 342)
        Me.lblsealerreapplicationunits.Name = "lblsealerreapplicationunits"
        Me.lblsealerreapplicationunits.Size = New System.Drawing.Size(73, 20)
        Me.lblsealerreapplicationunits.TabIndex = 34
        Me.lblsealerreapplicationunits.Text = "years"
        '
        'nudsealerreapplication
        '
        Me.nudsealerreapplication.Location = New System.Drawing.Point(277, 342)
        Me.nudsealerreapplication.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudsealerreapplication.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudsealerreapplication.Name = "nudsealerreapplication"
        Me.nudsealerreapplication.Size = New System.Drawing.Size(85, 26)
        Me.nudsealerreapplication.TabIndex = 33
        Me.nudsealerreapplication.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'lblsealerreapplication
        '
        Me.lblsealerreapplication.Location = New System.Drawing.Point(21, 345)
        Me.lblsealerreapplication.Name = "lblsealerreapplication"
        Me.lblsealerreapplication.Size = New System.Drawing.Size(248, 29)
        Me.lblsealerreapplication.TabIndex = 32
        Me.lblsealerreapplication.Text = "Sealer Reapplication Period"
        '
        'lblsealerdegradationunits
        '
        Me.lblsealerdegradationunits.Location = New System.Drawing.Point(373, 295)
        Me.lblsealerdegradationunits.Name = "lblsealerdegradationunits"
        Me.lblsealerdegradationunits.Size = New System.Drawing.Size(73, 21)
        Me.lblsealerdegradationunits.TabIndex = 31
        Me.lblsealerdegradationunits.Text = "years"
        '
        'nudsealerdegradation
        '
        Me.nudsealerdegradation.Location = New System.Drawing.Point(277, 295)
        Me.nudsealerdegradation.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudsealerdegradation.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudsealerdegradation.Name = "nudsealerdegradation"
        Me.nudsealerdegradation.Size = New System.Drawing.Size(85, 26)
        Me.nudsealerdegradation.TabIndex = 30
        Me.nudsealerdegradation.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'lblsealerdegradation
        '
        Me.lblsealerdegradation.Location = New System.Drawing.Point(21, 298)
        Me.lblsealerdegradation.Name = "lblsealerdegradation"
        Me.lblsealerdegradation.Size = New System.Drawing.Size(233, 29)
        Me.lblsealerdegradation.TabIndex = 29
        Me.lblsealerdegradation.Text = "Sealer Degradation Period"
        '
        'lblmembranedegradationunits
        '
        Me.lblmembranedegradationunits.Location = New System.Drawing.Point(374, 162)
        Me.lblmembranedegradationunits.Name = "lblmembranedegradationunits"
        Me.lblmembranedegradationunits.Size = New System.Drawing.Size(74, 21)
        Me.lblmembranedegradationunits.TabIndex = 28
        Me.lblmembranedegradationunits.Text = "years"
        '
        'nudmembranedegradation
        '
        Me.nudmembranedegradation.Location = New System.Drawing.Point(278, 170)
        Me.nudmembranedegradation.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudmembranedegradation.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudmembranedegradation.Name = "nudmembranedegradation"
        Me.nudmembranedegradation.Size = New System.Drawing.Size(85, 26)
        Me.nudmembranedegradation.TabIndex = 27
        Me.nudmembranedegradation.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'lblmembranedegradation
        '
        Me.lblmembranedegradation.Location = New System.Drawing.Point(21, 161)
        Me.lblmembranedegradation.Name = "lblmembranedegradation"
        Me.lblmembranedegradation.Size = New System.Drawing.Size(248, 64)
        Me.lblmembranedegradation.TabIndex = 26
        Me.lblmembranedegradation.Text = "Time from End of Warranty to Complete Degradation of Membrane"
        '
        'lblwarrantyperiodunits
        '
        Me.lblwarrantyperiodunits.Location = New System.Drawing.Point(374, 115)
        Me.lblwarrantyperiodunits.Name = "lblwarrantyperiodunits"
        Me.lblwarrantyperiodunits.Size = New System.Drawing.Size(74, 21)
        Me.lblwarrantyperiodunits.TabIndex = 25
        Me.lblwarrantyperiodunits.Text = "years"
        '
        'nudwarrantyperiod
        '
        Me.nudwarrantyperiod.Location = New System.Drawing.Point(278, 123)
        Me.nudwarrantyperiod.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudwarrantyperiod.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudwarrantyperiod.Name = "nudwarrantyperiod"
        Me.nudwarrantyperiod.Size = New System.Drawing.Size(85, 26)
        Me.nudwarrantyperiod.TabIndex = 24
        Me.nudwarrantyperiod.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'lblwarrantyperiod
        '
        Me.lblwarrantyperiod.Location = New System.Drawing.Point(21, 126)
        Me.lblwarrantyperiod.Name = "lblwarrantyperiod"
        Me.lblwarrantyperiod.Size = New System.Drawing.Size(233, 29)
        Me.lblwarrantyperiod.TabIndex = 23
        Me.lblwarrantyperiod.Text = "Membrane Warranty Period"
        '
        'frapaneldiffusion
        '
        Me.frapaneldiffusion.Controls.Add(Me.lblprecastageunits)
        Me.frapaneldiffusion.Controls.Add(Me.nudprecastage)
        Me.frapaneldiffusion.Controls.Add(Me.lblprecastage)
        Me.frapaneldiffusion.Controls.Add(Me.chkmanualprecastpaneldiffusion)
        Me.frapaneldiffusion.Controls.Add(Me.lblbottomDunits)
        Me.frapaneldiffusion.Controls.Add(Me.lblbottomD)
        Me.frapaneldiffusion.Controls.Add(Me.nudbottomD)
        Me.frapaneldiffusion.Controls.Add(Me.lblbottomm)
        Me.frapaneldiffusion.Controls.Add(Me.nudbottomm)
        Me.frapaneldiffusion.Location = New System.Drawing.Point(526, 403)
        Me.frapaneldiffusion.Name = "frapaneldiffusion"
        Me.frapaneldiffusion.Size = New System.Drawing.Size(512, 247)
        Me.frapaneldiffusion.TabIndex = 21
        Me.frapaneldiffusion.TabStop = False
        Me.frapaneldiffusion.Text = "Precast Panel Concrete Material Properties"
        '
        'lblprecastageunits
        '
        Me.lblprecastageunits.Location = New System.Drawing.Point(365, 197)
        Me.lblprecastageunits.Name = "lblprecastageunits"
        Me.lblprecastageunits.Size = New System.Drawing.Size(53, 19)
        Me.lblprecastageunits.TabIndex = 41
        Me.lblprecastageunits.Text = "days"
        '
        'nudprecastage
        '
        Me.nudprecastage.Location = New System.Drawing.Point(270, 197)
        Me.nudprecastage.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.nudprecastage.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudprecastage.Name = "nudprecastage"
        Me.nudprecastage.Size = New System.Drawing.Size(85, 26)
        Me.nudprecastage.TabIndex = 40
        Me.nudprecastage.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblprecastage
        '
        Me.lblprecastage.Location = New System.Drawing.Point(11, 197)
        Me.lblprecastage.Name = "lblprecastage"
        Me.lblprecastage.Size = New System.Drawing.Size(266, 50)
        Me.lblprecastage.TabIndex = 39
        Me.lblprecastage.Text = "Age of Precast Panel When Cast-in-Place Concrete is Placed"
        '
        'chkmanualprecastpaneldiffusion
        '
        Me.chkmanualprecastpaneldiffusion.Location = New System.Drawing.Point(11, 28)
        Me.chkmanualprecastpaneldiffusion.Name = "chkmanualprecastpaneldiffusion"
        Me.chkmanualprecastpaneldiffusion.Size = New System.Drawing.Size(399, 61)
        Me.chkmanualprecastpaneldiffusion.TabIndex = 38
        Me.chkmanualprecastpaneldiffusion.Text = "Check to manually change the Precast Panel Concrete Diffusion Parameters"
        '
        'lblbottomDunits
        '
        Me.lblbottomDunits.Location = New System.Drawing.Point(235, 105)
        Me.lblbottomDunits.Name = "lblbottomDunits"
        Me.lblbottomDunits.Size = New System.Drawing.Size(183, 29)
        Me.lblbottomDunits.TabIndex = 34
        Me.lblbottomDunits.Text = "x 10^-13 (m^2/s)"
        Me.lblbottomDunits.Visible = False
        '
        'lblbottomD
        '
        Me.lblbottomD.Location = New System.Drawing.Point(21, 105)
        Me.lblbottomD.Name = "lblbottomD"
        Me.lblbottomD.Size = New System.Drawing.Size(43, 31)
        Me.lblbottomD.TabIndex = 33
        Me.lblbottomD.Text = "Dref"
        Me.lblbottomD.Visible = False
        '
        'nudbottomD
        '
        Me.nudbottomD.DecimalPlaces = 1
        Me.nudbottomD.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudbottomD.Location = New System.Drawing.Point(85, 105)
        Me.nudbottomD.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudbottomD.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudbottomD.Name = "nudbottomD"
        Me.nudbottomD.Size = New System.Drawing.Size(128, 26)
        Me.nudbottomD.TabIndex = 37
        Me.nudbottomD.Value = New Decimal(New Integer() {70, 0, 0, 0})
        Me.nudbottomD.Visible = False
        '
        'lblbottomm
        '
        Me.lblbottomm.Location = New System.Drawing.Point(21, 146)
        Me.lblbottomm.Name = "lblbottomm"
        Me.lblbottomm.Size = New System.Drawing.Size(32, 31)
        Me.lblbottomm.TabIndex = 36
        Me.lblbottomm.Text = "m"
        Me.lblbottomm.Visible = False
        '
        'nudbottomm
        '
        Me.nudbottomm.DecimalPlaces = 3
        Me.nudbottomm.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudbottomm.Location = New System.Drawing.Point(85, 146)
        Me.nudbottomm.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudbottomm.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudbottomm.Name = "nudbottomm"
        Me.nudbottomm.Size = New System.Drawing.Size(128, 26)
        Me.nudbottomm.TabIndex = 35
        Me.nudbottomm.Value = New Decimal(New Integer() {100, 0, 0, 196608})
        Me.nudbottomm.Visible = False
        '
        'frareinforcement
        '
        Me.frareinforcement.Controls.Add(Me.Label1)
        Me.frareinforcement.Controls.Add(Me.lblCNIdoseunits)
        Me.frareinforcement.Controls.Add(Me.nudCNIdose)
        Me.frareinforcement.Controls.Add(Me.radaminesandesters)
        Me.frareinforcement.Controls.Add(Me.radCNI)
        Me.frareinforcement.Controls.Add(Me.radnocorrosioninhibitor)
        Me.frareinforcement.Controls.Add(Me.lbldose)
        Me.frareinforcement.Controls.Add(Me.lblsteelcoverunits)
        Me.frareinforcement.Controls.Add(Me.lblsteelcover)
        Me.frareinforcement.Controls.Add(Me.nudsteelcover)
        Me.frareinforcement.Controls.Add(Me.lblbottomClthressholdunits)
        Me.frareinforcement.Controls.Add(Me.nudbottomClthresshold)
        Me.frareinforcement.Controls.Add(Me.lblbottomClthresshold)
        Me.frareinforcement.Controls.Add(Me.lbltopClthressholdunits)
        Me.frareinforcement.Controls.Add(Me.nudtopClthresshold)
        Me.frareinforcement.Controls.Add(Me.lbltopClthresshold)
        Me.frareinforcement.Controls.Add(Me.chkmanualClthresshold)
        Me.frareinforcement.Controls.Add(Me.lbltypebottommatsteel)
        Me.frareinforcement.Controls.Add(Me.cbotypebottommatsteel)
        Me.frareinforcement.Controls.Add(Me.lbltypetopmatsteel)
        Me.frareinforcement.Controls.Add(Me.cbotypetopmatsteel)
        Me.frareinforcement.Location = New System.Drawing.Point(5, 10)
        Me.frareinforcement.Name = "frareinforcement"
        Me.frareinforcement.Size = New System.Drawing.Size(491, 561)
        Me.frareinforcement.TabIndex = 20
        Me.frareinforcement.TabStop = False
        Me.frareinforcement.Text = "Reinforcement Properties"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(0, 241)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(404, 20)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Type of corrosion inhibitor used in cast-in-place concrete"
        '
        'lblCNIdoseunits
        '
        Me.lblCNIdoseunits.Location = New System.Drawing.Point(360, 298)
        Me.lblCNIdoseunits.Name = "lblCNIdoseunits"
        Me.lblCNIdoseunits.Size = New System.Drawing.Size(77, 31)
        Me.lblCNIdoseunits.TabIndex = 34
        Me.lblCNIdoseunits.Text = "gal/yd³"
        Me.lblCNIdoseunits.Visible = False
        '
        'nudCNIdose
        '
        Me.nudCNIdose.Location = New System.Drawing.Point(299, 297)
        Me.nudCNIdose.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nudCNIdose.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudCNIdose.Name = "nudCNIdose"
        Me.nudCNIdose.Size = New System.Drawing.Size(58, 26)
        Me.nudCNIdose.TabIndex = 33
        Me.nudCNIdose.Value = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudCNIdose.Visible = False
        '
        'radaminesandesters
        '
        Me.radaminesandesters.AutoSize = True
        Me.radaminesandesters.Location = New System.Drawing.Point(29, 339)
        Me.radaminesandesters.Name = "radaminesandesters"
        Me.radaminesandesters.Size = New System.Drawing.Size(249, 24)
        Me.radaminesandesters.TabIndex = 32
        Me.radaminesandesters.TabStop = True
        Me.radaminesandesters.Text = "Amines and Esters at 1 gal/yd³"
        Me.radaminesandesters.UseVisualStyleBackColor = True
        '
        'radCNI
        '
        Me.radCNI.AutoSize = True
        Me.radCNI.Location = New System.Drawing.Point(29, 298)
        Me.radCNI.Name = "radCNI"
        Me.radCNI.Size = New System.Drawing.Size(196, 24)
        Me.radCNI.TabIndex = 31
        Me.radCNI.TabStop = True
        Me.radCNI.Text = "Calcium Nitrite Inhibitor"
        Me.radCNI.UseVisualStyleBackColor = True
        '
        'radnocorrosioninhibitor
        '
        Me.radnocorrosioninhibitor.AutoSize = True
        Me.radnocorrosioninhibitor.Location = New System.Drawing.Point(29, 265)
        Me.radnocorrosioninhibitor.Name = "radnocorrosioninhibitor"
        Me.radnocorrosioninhibitor.Size = New System.Drawing.Size(229, 24)
        Me.radnocorrosioninhibitor.TabIndex = 30
        Me.radnocorrosioninhibitor.TabStop = True
        Me.radnocorrosioninhibitor.Text = "No Corrosion Inhibitor Used"
        Me.radnocorrosioninhibitor.UseVisualStyleBackColor = True
        '
        'lbldose
        '
        Me.lbldose.Location = New System.Drawing.Point(250, 301)
        Me.lbldose.Name = "lbldose"
        Me.lbldose.Size = New System.Drawing.Size(80, 25)
        Me.lbldose.TabIndex = 29
        Me.lbldose.Text = "Dose"
        Me.lbldose.Visible = False
        '
        'lblsteelcoverunits
        '
        Me.lblsteelcoverunits.Location = New System.Drawing.Point(368, 162)
        Me.lblsteelcoverunits.Name = "lblsteelcoverunits"
        Me.lblsteelcoverunits.Size = New System.Drawing.Size(53, 31)
        Me.lblsteelcoverunits.TabIndex = 28
        Me.lblsteelcoverunits.Text = "mm"
        '
        'lblsteelcover
        '
        Me.lblsteelcover.Location = New System.Drawing.Point(27, 162)
        Me.lblsteelcover.Name = "lblsteelcover"
        Me.lblsteelcover.Size = New System.Drawing.Size(224, 41)
        Me.lblsteelcover.TabIndex = 27
        Me.lblsteelcover.Text = "Steel Clear Cover "
        '
        'nudsteelcover
        '
        Me.nudsteelcover.DecimalPlaces = 1
        Me.nudsteelcover.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudsteelcover.Location = New System.Drawing.Point(272, 162)
        Me.nudsteelcover.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudsteelcover.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudsteelcover.Name = "nudsteelcover"
        Me.nudsteelcover.Size = New System.Drawing.Size(85, 26)
        Me.nudsteelcover.TabIndex = 26
        Me.nudsteelcover.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'lblbottomClthressholdunits
        '
        Me.lblbottomClthressholdunits.Location = New System.Drawing.Point(362, 516)
        Me.lblbottomClthressholdunits.Name = "lblbottomClthressholdunits"
        Me.lblbottomClthressholdunits.Size = New System.Drawing.Size(73, 20)
        Me.lblbottomClthressholdunits.TabIndex = 25
        Me.lblbottomClthressholdunits.Text = "kg/m³"
        '
        'nudbottomClthresshold
        '
        Me.nudbottomClthresshold.DecimalPlaces = 2
        Me.nudbottomClthresshold.Enabled = False
        Me.nudbottomClthresshold.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudbottomClthresshold.Location = New System.Drawing.Point(266, 516)
        Me.nudbottomClthresshold.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudbottomClthresshold.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudbottomClthresshold.Name = "nudbottomClthresshold"
        Me.nudbottomClthresshold.Size = New System.Drawing.Size(84, 26)
        Me.nudbottomClthresshold.TabIndex = 24
        Me.nudbottomClthresshold.Value = New Decimal(New Integer() {4, 0, 0, 131072})
        '
        'lblbottomClthresshold
        '
        Me.lblbottomClthresshold.Location = New System.Drawing.Point(27, 516)
        Me.lblbottomClthresshold.Name = "lblbottomClthresshold"
        Me.lblbottomClthresshold.Size = New System.Drawing.Size(215, 39)
        Me.lblbottomClthresshold.TabIndex = 23
        Me.lblbottomClthresshold.Text = "Bottom Steel Cl Thresshold"
        '
        'lbltopClthressholdunits
        '
        Me.lbltopClthressholdunits.Location = New System.Drawing.Point(362, 465)
        Me.lbltopClthressholdunits.Name = "lbltopClthressholdunits"
        Me.lbltopClthressholdunits.Size = New System.Drawing.Size(73, 20)
        Me.lbltopClthressholdunits.TabIndex = 22
        Me.lbltopClthressholdunits.Text = "kg/m³"
        '
        'nudtopClthresshold
        '
        Me.nudtopClthresshold.DecimalPlaces = 2
        Me.nudtopClthresshold.Enabled = False
        Me.nudtopClthresshold.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudtopClthresshold.Location = New System.Drawing.Point(266, 465)
        Me.nudtopClthresshold.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudtopClthresshold.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudtopClthresshold.Name = "nudtopClthresshold"
        Me.nudtopClthresshold.Size = New System.Drawing.Size(84, 26)
        Me.nudtopClthresshold.TabIndex = 21
        Me.nudtopClthresshold.Value = New Decimal(New Integer() {4, 0, 0, 131072})
        '
        'lbltopClthresshold
        '
        Me.lbltopClthresshold.Location = New System.Drawing.Point(27, 465)
        Me.lbltopClthresshold.Name = "lbltopClthresshold"
        Me.lbltopClthresshold.Size = New System.Drawing.Size(215, 29)
        Me.lbltopClthresshold.TabIndex = 20
        Me.lbltopClthresshold.Text = "Top Steel Cl Thresshold"
        '
        'chkmanualClthresshold
        '
        Me.chkmanualClthresshold.Location = New System.Drawing.Point(26, 406)
        Me.chkmanualClthresshold.Name = "chkmanualClthresshold"
        Me.chkmanualClthresshold.Size = New System.Drawing.Size(384, 50)
        Me.chkmanualClthresshold.TabIndex = 19
        Me.chkmanualClthresshold.Text = "Check to manually change Chloride Thresshold Values"
        '
        'lbltypebottommatsteel
        '
        Me.lbltypebottommatsteel.Location = New System.Drawing.Point(21, 101)
        Me.lbltypebottommatsteel.Name = "lbltypebottommatsteel"
        Me.lbltypebottommatsteel.Size = New System.Drawing.Size(211, 61)
        Me.lbltypebottommatsteel.TabIndex = 18
        Me.lbltypebottommatsteel.Text = "Type of Steel Used in Bottom Mat of Steel"
        '
        'cbotypebottommatsteel
        '
        Me.cbotypebottommatsteel.Items.AddRange(New Object() {"Black Steel", "Epoxy Coated Steel", "316 Stainless Steel"})
        Me.cbotypebottommatsteel.Location = New System.Drawing.Point(242, 104)
        Me.cbotypebottommatsteel.Name = "cbotypebottommatsteel"
        Me.cbotypebottommatsteel.Size = New System.Drawing.Size(192, 28)
        Me.cbotypebottommatsteel.TabIndex = 17
        '
        'lbltypetopmatsteel
        '
        Me.lbltypetopmatsteel.Location = New System.Drawing.Point(21, 41)
        Me.lbltypetopmatsteel.Name = "lbltypetopmatsteel"
        Me.lbltypetopmatsteel.Size = New System.Drawing.Size(211, 39)
        Me.lbltypetopmatsteel.TabIndex = 16
        Me.lbltypetopmatsteel.Text = "Type of Steel Used in Top Mat of Steel"
        '
        'cbotypetopmatsteel
        '
        Me.cbotypetopmatsteel.Items.AddRange(New Object() {"Black Steel", "Epoxy Coated Steel", "316 Stainless Steel"})
        Me.cbotypetopmatsteel.Location = New System.Drawing.Point(242, 41)
        Me.cbotypetopmatsteel.Name = "cbotypetopmatsteel"
        Me.cbotypetopmatsteel.Size = New System.Drawing.Size(192, 28)
        Me.cbotypetopmatsteel.TabIndex = 15
        '
        'fraconcreteprops
        '
        Me.fraconcreteprops.Controls.Add(Me.chkmanualcastinplaceDiffusion)
        Me.fraconcreteprops.Controls.Add(Me.Label3)
        Me.fraconcreteprops.Controls.Add(Me.lblD)
        Me.fraconcreteprops.Controls.Add(Me.nudtopD)
        Me.fraconcreteprops.Controls.Add(Me.Label5)
        Me.fraconcreteprops.Controls.Add(Me.nudtopm)
        Me.fraconcreteprops.Location = New System.Drawing.Point(5, 580)
        Me.fraconcreteprops.Name = "fraconcreteprops"
        Me.fraconcreteprops.Size = New System.Drawing.Size(491, 183)
        Me.fraconcreteprops.TabIndex = 19
        Me.fraconcreteprops.TabStop = False
        Me.fraconcreteprops.Text = "Cast-In-Place Material Parameters"
        '
        'chkmanualcastinplaceDiffusion
        '
        Me.chkmanualcastinplaceDiffusion.Location = New System.Drawing.Point(11, 32)
        Me.chkmanualcastinplaceDiffusion.Name = "chkmanualcastinplaceDiffusion"
        Me.chkmanualcastinplaceDiffusion.Size = New System.Drawing.Size(384, 45)
        Me.chkmanualcastinplaceDiffusion.TabIndex = 29
        Me.chkmanualcastinplaceDiffusion.Text = "Check to manually change the Cast-in-Place Concrete Diffusion Parameters"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(235, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(183, 29)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "x 10^-13 (m^2/s)"
        '
        'lblD
        '
        Me.lblD.Location = New System.Drawing.Point(21, 82)
        Me.lblD.Name = "lblD"
        Me.lblD.Size = New System.Drawing.Size(43, 31)
        Me.lblD.TabIndex = 14
        Me.lblD.Text = "Dref"
        '
        'nudtopD
        '
        Me.nudtopD.DecimalPlaces = 1
        Me.nudtopD.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtopD.Location = New System.Drawing.Point(85, 82)
        Me.nudtopD.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudtopD.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtopD.Name = "nudtopD"
        Me.nudtopD.Size = New System.Drawing.Size(128, 26)
        Me.nudtopD.TabIndex = 18
        Me.nudtopD.Value = New Decimal(New Integer() {700, 0, 0, 65536})
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(21, 123)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 30)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "m"
        '
        'nudtopm
        '
        Me.nudtopm.DecimalPlaces = 3
        Me.nudtopm.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudtopm.Location = New System.Drawing.Point(85, 123)
        Me.nudtopm.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudtopm.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudtopm.Name = "nudtopm"
        Me.nudtopm.Size = New System.Drawing.Size(128, 26)
        Me.nudtopm.TabIndex = 16
        Me.nudtopm.Value = New Decimal(New Integer() {100, 0, 0, 196608})
        '
        'tabcorrosioninputs
        '
        Me.tabcorrosioninputs.Controls.Add(Me.tabmaterialproperties)
        Me.tabcorrosioninputs.Controls.Add(Me.tabchlorideexposure)
        Me.tabcorrosioninputs.Location = New System.Drawing.Point(11, 10)
        Me.tabcorrosioninputs.Name = "tabcorrosioninputs"
        Me.tabcorrosioninputs.SelectedIndex = 0
        Me.tabcorrosioninputs.Size = New System.Drawing.Size(1069, 855)
        Me.tabcorrosioninputs.TabIndex = 20
        '
        'formcorrosioninputs
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(8, 19)
        Me.ClientSize = New System.Drawing.Size(1137, 949)
        Me.Controls.Add(Me.tabcorrosioninputs)
        Me.Controls.Add(Me.cmdback)
        Me.Controls.Add(Me.cmdnext)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formcorrosioninputs"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Corrosion Modeling Inputs"
        Me.tabchlorideexposure.ResumeLayout(False)
        Me.frainitialClprofile.ResumeLayout(False)
        Me.frainitialClprofile.PerformLayout()
        CType(Me.chtgraphs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dginitialCl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudexistingstructureage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudintervaldepth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frachlorideexposure.ResumeLayout(False)
        Me.frachlorideexposure.PerformLayout()
        CType(Me.nudmaxCs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudbuildupconstant, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudagefirstexposure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabmaterialproperties.ResumeLayout(False)
        Me.frabarrier.ResumeLayout(False)
        Me.frabarrier.PerformLayout()
        CType(Me.nudsealerreapplication, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudsealerdegradation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudmembranedegradation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudwarrantyperiod, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frapaneldiffusion.ResumeLayout(False)
        CType(Me.nudprecastage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudbottomD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudbottomm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frareinforcement.ResumeLayout(False)
        Me.frareinforcement.PerformLayout()
        CType(Me.nudCNIdose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudsteelcover, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudbottomClthresshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtopClthresshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraconcreteprops.ResumeLayout(False)
        CType(Me.nudtopD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtopm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabcorrosioninputs.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabchlorideexposure As System.Windows.Forms.TabPage
    Friend WithEvents frainitialClprofile As System.Windows.Forms.GroupBox
    Friend WithEvents dginitialCl As System.Windows.Forms.DataGridView
    Friend WithEvents lblexistingstructureageunits As System.Windows.Forms.Label
    Friend WithEvents nudexistingstructureage As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblexistingstructureage As System.Windows.Forms.Label
    Friend WithEvents chkexistingstructure As System.Windows.Forms.CheckBox
    Friend WithEvents lblintervaldepth As System.Windows.Forms.Label
    Friend WithEvents nudintervaldepth As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkmanualinitialCl As System.Windows.Forms.CheckBox
    Friend WithEvents frachlorideexposure As System.Windows.Forms.GroupBox
    Friend WithEvents lblagefirstexposureunits As System.Windows.Forms.Label
    Friend WithEvents nudagefirstexposure As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblagefirstexposure As System.Windows.Forms.Label
    Friend WithEvents tabmaterialproperties As System.Windows.Forms.TabPage
    Friend WithEvents frapaneldiffusion As System.Windows.Forms.GroupBox
    Friend WithEvents lblprecastageunits As System.Windows.Forms.Label
    Friend WithEvents nudprecastage As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblprecastage As System.Windows.Forms.Label
    Friend WithEvents chkmanualprecastpaneldiffusion As System.Windows.Forms.CheckBox
    Friend WithEvents lblbottomDunits As System.Windows.Forms.Label
    Friend WithEvents lblbottomD As System.Windows.Forms.Label
    Friend WithEvents nudbottomD As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblbottomm As System.Windows.Forms.Label
    Friend WithEvents nudbottomm As System.Windows.Forms.NumericUpDown
    Friend WithEvents frareinforcement As System.Windows.Forms.GroupBox
    Friend WithEvents lblbottomClthressholdunits As System.Windows.Forms.Label
    Friend WithEvents nudbottomClthresshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblbottomClthresshold As System.Windows.Forms.Label
    Friend WithEvents lbltopClthressholdunits As System.Windows.Forms.Label
    Friend WithEvents nudtopClthresshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbltopClthresshold As System.Windows.Forms.Label
    Friend WithEvents chkmanualClthresshold As System.Windows.Forms.CheckBox
    Friend WithEvents lbltypebottommatsteel As System.Windows.Forms.Label
    Friend WithEvents cbotypebottommatsteel As System.Windows.Forms.ComboBox
    Friend WithEvents lbltypetopmatsteel As System.Windows.Forms.Label
    Friend WithEvents cbotypetopmatsteel As System.Windows.Forms.ComboBox
    Friend WithEvents fraconcreteprops As System.Windows.Forms.GroupBox
    Friend WithEvents chkmanualcastinplaceDiffusion As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblD As System.Windows.Forms.Label
    Friend WithEvents nudtopD As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudtopm As System.Windows.Forms.NumericUpDown
    Friend WithEvents tabcorrosioninputs As System.Windows.Forms.TabControl
    Friend WithEvents cboexposureclass As System.Windows.Forms.ComboBox
    Friend WithEvents lblexposureclass As System.Windows.Forms.Label
    Friend WithEvents frabarrier As System.Windows.Forms.GroupBox
    Friend WithEvents lblwarrantyperiodunits As System.Windows.Forms.Label
    Friend WithEvents nudwarrantyperiod As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblwarrantyperiod As System.Windows.Forms.Label
    Friend WithEvents lblmembranedegradationunits As System.Windows.Forms.Label
    Friend WithEvents nudmembranedegradation As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblmembranedegradation As System.Windows.Forms.Label
    Friend WithEvents lblsealerreapplicationunits As System.Windows.Forms.Label
    Friend WithEvents nudsealerreapplication As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblsealerreapplication As System.Windows.Forms.Label
    Friend WithEvents lblsealerdegradationunits As System.Windows.Forms.Label
    Friend WithEvents nudsealerdegradation As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblsealerdegradation As System.Windows.Forms.Label
    Friend WithEvents lblmaxCsunits As System.Windows.Forms.Label
    Friend WithEvents nudmaxCs As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblmaxCs As System.Windows.Forms.Label
    Friend WithEvents nudbuildupconstant As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblbuildupconstant As System.Windows.Forms.Label
    Friend WithEvents chkmanualchloridesurface As System.Windows.Forms.CheckBox
    Friend WithEvents radmembrane As System.Windows.Forms.RadioButton
    Friend WithEvents radnobarrier As System.Windows.Forms.RadioButton
    Friend WithEvents radsealer As System.Windows.Forms.RadioButton
    Friend WithEvents lblsteelcoverunits As System.Windows.Forms.Label
    Friend WithEvents lblsteelcover As System.Windows.Forms.Label
    Friend WithEvents nudsteelcover As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbldose As System.Windows.Forms.Label
    Friend WithEvents radnocorrosioninhibitor As System.Windows.Forms.RadioButton
    Friend WithEvents radCNI As System.Windows.Forms.RadioButton
    Friend WithEvents radaminesandesters As System.Windows.Forms.RadioButton
    Friend WithEvents lblCNIdoseunits As System.Windows.Forms.Label
    Friend WithEvents nudCNIdose As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblinitialClunits As System.Windows.Forms.Label
    Friend WithEvents cmdinitialCl As System.Windows.Forms.Button
    Friend WithEvents chtgraphs As System.Windows.Forms.DataVisualization.Charting.Chart

End Class
