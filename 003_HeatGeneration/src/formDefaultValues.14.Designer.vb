Partial Class formDefaultValues
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        CType(Me.nudpanelsgfine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudpanelfineness, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudpaneldryrodded, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudpanelsgcoarse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudpanelsgcement, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        CType(Me.nudpanelsguffa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudpanelsgsilica, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudpanelsgslag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudpanelsgffa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudpanelsgcfa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudpaneluffa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudpanelsilica, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudpanelslag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudpanelffa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudpanelcfa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox15.SuspendLayout()
        CType(Me.nudpanelstandarddeviation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudpanelspecifiedstrength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudpanelaircontent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudpanelslump, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabtemperature.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudfineabsorption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudcoarseabsorption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudfinemoisture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudcoarsemoisture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudfinetemp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudcoarsetemp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudwatertemperature, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudcementtemp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabenvironment.SuspendLayout()
        Me.tabbridgedecks.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.tabcorrosion.SuspendLayout()
        Me.frachlorideexposure.SuspendLayout()
        CType(Me.nudagefirstexposure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frabarrier.SuspendLayout()
        CType(Me.nudsealerreapplication, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudsealerdegradation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudmembranedegradation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudwarrantyperiod, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frapaneldiffusion.SuspendLayout()
        CType(Me.nudprecastage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frareinforcement.SuspendLayout()
        CType(Me.nudsteelcover, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.i, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudslagalkali, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudslagmgo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudslagaluminacontent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudpanelslagalumina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudpanelslagmgo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudpanelslagalkali, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frageneral
        '
        Me.frageneral.Controls.Add(Me.Label141)
        Me.frageneral.Controls.Add(Me.nudlifecycletime)
        Me.frageneral.Controls.Add(Me.lblservicelifeduration)
        Me.frageneral.Controls.Add(Me.cbochlorideunits)
        Me.frageneral.Controls.Add(Me.lblchlorideunits)
        Me.frageneral.Controls.Add(Me.lblprojectlocation)
        Me.frageneral.Controls.Add(Me.cboprojectlocation)
        Me.frageneral.Controls.Add(Me.lblanalysisduration)
        Me.frageneral.Controls.Add(Me.cboanalysisduration)
        Me.frageneral.Controls.Add(Me.cboplacementtime)
        Me.frageneral.Controls.Add(Me.lblplacementtime)
        Me.frageneral.Controls.Add(Me.cbounitsystem)
        Me.frageneral.Controls.Add(Me.lblunitsystem)
        Me.frageneral.Location = New System.Drawing.Point(8, 8)
        Me.frageneral.Name = "frageneral"
        Me.frageneral.Size = New System.Drawing.Size(353, 207)
        Me.frageneral.TabIndex = 0
        Me.frageneral.TabStop = False
        Me.frageneral.Text = "General Inputs"
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.Location = New System.Drawing.Point(308, 134)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(34, 13)
        Me.Label141.TabIndex = 12
        Me.Label141.Text = "Years"
        '
        'nudlifecycletime
        '
        Me.nudlifecycletime.Location = New System.Drawing.Point(226, 129)
        Me.nudlifecycletime.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudlifecycletime.Name = "nudlifecycletime"
        Me.nudlifecycletime.Size = New System.Drawing.Size(67, 20)
        Me.nudlifecycletime.TabIndex = 11
        Me.nudlifecycletime.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'lblservicelifeduration
        '
        Me.lblservicelifeduration.AutoSize = True
        Me.lblservicelifeduration.Location = New System.Drawing.Point(8, 134)
        Me.lblservicelifeduration.Name = "lblservicelifeduration"
        Me.lblservicelifeduration.Size = New System.Drawing.Size(137, 13)
        Me.lblservicelifeduration.TabIndex = 10
        Me.lblservicelifeduration.Text = "Life Cycle Analysis Duration"
        '
        'cbochlorideunits
        '
        Me.cbochlorideunits.Location = New System.Drawing.Point(165, 40)
        Me.cbochlorideunits.Name = "cbochlorideunits"
        Me.cbochlorideunits.Size = New System.Drawing.Size(128, 21)
        Me.cbochlorideunits.TabIndex = 9
        '
        'lblchlorideunits
        '
        Me.lblchlorideunits.Location = New System.Drawing.Point(8, 43)
        Me.lblchlorideunits.Name = "lblchlorideunits"
        Me.lblchlorideunits.Size = New System.Drawing.Size(100, 23)
        Me.lblchlorideunits.TabIndex = 8
        Me.lblchlorideunits.Text = "Chloride Units"
        '
        'lblprojectlocation
        '
        Me.lblprojectlocation.AutoSize = True
        Me.lblprojectlocation.Location = New System.Drawing.Point(8, 165)
        Me.lblprojectlocation.Name = "lblprojectlocation"
        Me.lblprojectlocation.Size = New System.Drawing.Size(84, 13)
        Me.lblprojectlocation.TabIndex = 6
        Me.lblprojectlocation.Text = "Project Location"
        '
        'cboprojectlocation
        '
        Me.cboprojectlocation.Location = New System.Drawing.Point(165, 162)
        Me.cboprojectlocation.Name = "cboprojectlocation"
        Me.cboprojectlocation.Size = New System.Drawing.Size(128, 21)
        Me.cboprojectlocation.TabIndex = 7
        '
        'lblanalysisduration
        '
        Me.lblanalysisduration.AutoSize = True
        Me.lblanalysisduration.Location = New System.Drawing.Point(8, 107)
        Me.lblanalysisduration.Name = "lblanalysisduration"
        Me.lblanalysisduration.Size = New System.Drawing.Size(151, 13)
        Me.lblanalysisduration.TabIndex = 4
        Me.lblanalysisduration.Text = "Temperature Analysis Duration"
        '
        'cboanalysisduration
        '
        Me.cboanalysisduration.Location = New System.Drawing.Point(165, 104)
        Me.cboanalysisduration.Name = "cboanalysisduration"
        Me.cboanalysisduration.Size = New System.Drawing.Size(128, 21)
        Me.cboanalysisduration.TabIndex = 5
        '
        'cboplacementtime
        '
        Me.cboplacementtime.Location = New System.Drawing.Point(165, 72)
        Me.cboplacementtime.Name = "cboplacementtime"
        Me.cboplacementtime.Size = New System.Drawing.Size(128, 21)
        Me.cboplacementtime.TabIndex = 3
        '
        'lblplacementtime
        '
        Me.lblplacementtime.Location = New System.Drawing.Point(8, 75)
        Me.lblplacementtime.Name = "lblplacementtime"
        Me.lblplacementtime.Size = New System.Drawing.Size(100, 23)
        Me.lblplacementtime.TabIndex = 2
        Me.lblplacementtime.Text = "Placement Time"
        '
        'cbounitsystem
        '
        Me.cbounitsystem.Location = New System.Drawing.Point(165, 13)
        Me.cbounitsystem.Name = "cbounitsystem"
        Me.cbounitsystem.Size = New System.Drawing.Size(128, 21)
        Me.cbounitsystem.TabIndex = 1
        '
        'lblunitsystem
        '
        Me.lblunitsystem.Location = New System.Drawing.Point(8, 16)
        Me.lblunitsystem.Name = "lblunitsystem"
        Me.lblunitsystem.Size = New System.Drawing.Size(100, 23)
        Me.lblunitsystem.TabIndex = 0
        Me.lblunitsystem.Text = "Unit System"
        '
        'cmdok
        '
        Me.cmdok.Location = New System.Drawing.Point(397, 515)
        Me.cmdok.Name = "cmdok"
        Me.cmdok.Size = New System.Drawing.Size(48, 23)
        Me.cmdok.TabIndex = 3
        Me.cmdok.Text = "OK"
        '
        'cmdcancel
        '
        Me.cmdcancel.Location = New System.Drawing.Point(332, 515)
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Size = New System.Drawing.Size(59, 23)
        Me.cmdcancel.TabIndex = 2
        Me.cmdcancel.Text = "Cancel"
        '
        'tabdefault
        '
        Me.tabdefault.Controls.Add(Me.tabgeneral)
        Me.tabdefault.Controls.Add(Me.tabmaterials)
        Me.tabdefault.Controls.Add(Me.tabmechanical)
        Me.tabdefault.Controls.Add(Me.tabmixture)
        Me.tabdefault.Controls.Add(Me.tabprecastmixture)
        Me.tabdefault.Controls.Add(Me.tabmember)
        Me.tabdefault.Controls.Add(Me.tabconstruction)
        Me.tabdefault.Controls.Add(Me.tabaci211)
        Me.tabdefault.Controls.Add(Me.tabpanelACI211)
        Me.tabdefault.Controls.Add(Me.tabtemperature)
        Me.tabdefault.Controls.Add(Me.tabenvironment)
        Me.tabdefault.Controls.Add(Me.tabbridgedecks)
        Me.tabdefault.Controls.Add(Me.tabcorrosion)
        Me.tabdefault.Location = New System.Drawing.Point(11, 8)
        Me.tabdefault.Multiline = True
        Me.tabdefault.Name = "tabdefault"
        Me.tabdefault.SelectedIndex = 0
        Me.tabdefault.Size = New System.Drawing.Size(932, 501)
        Me.tabdefault.TabIndex = 0
        '
        'tabgeneral
        '
        Me.tabgeneral.Controls.Add(Me.frageneral)
        Me.tabgeneral.Location = New System.Drawing.Point(4, 40)
        Me.tabgeneral.Name = "tabgeneral"
        Me.tabgeneral.Size = New System.Drawing.Size(924, 457)
        Me.tabgeneral.TabIndex = 0
        Me.tabgeneral.Text = "General Inputs"
        Me.tabgeneral.UseVisualStyleBackColor = True
        '
        'tabmaterials
        '
        Me.tabmaterials.Controls.Add(Me.GroupBox10)
        Me.tabmaterials.Controls.Add(Me.GroupBox11)
        Me.tabmaterials.Controls.Add(Me.fratypeV)
        Me.tabmaterials.Controls.Add(Me.fratypeIII)
        Me.tabmaterials.Controls.Add(Me.fratypeI_II)
        Me.tabmaterials.Controls.Add(Me.fratypeII)
        Me.tabmaterials.Controls.Add(Me.fratypeI)
        Me.tabmaterials.Location = New System.Drawing.Point(4, 40)
        Me.tabmaterials.Name = "tabmaterials"
        Me.tabmaterials.Size = New System.Drawing.Size(924, 457)
        Me.tabmaterials.TabIndex = 13
        Me.tabmaterials.Text = "Material Inputs"
        Me.tabmaterials.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.nudCO2)
        Me.GroupBox10.Controls.Add(Me.lblCO2)
        Me.GroupBox10.Controls.Add(Me.Label179)
        Me.GroupBox10.Controls.Add(Me.ComboBox5)
        Me.GroupBox10.Location = New System.Drawing.Point(8, 274)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(207, 93)
        Me.GroupBox10.TabIndex = 11
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Cement "
        '
        'nudCO2
        '
        Me.nudCO2.DecimalPlaces = 2
        Me.nudCO2.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudCO2.Location = New System.Drawing.Point(139, 54)
        Me.nudCO2.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudCO2.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudCO2.Name = "nudCO2"
        Me.nudCO2.Size = New System.Drawing.Size(48, 20)
        Me.nudCO2.TabIndex = 33
        Me.nudCO2.Value = New Decimal(New Integer() {1, 0, 0, 131072})
        '
        'lblCO2
        '
        Me.lblCO2.AutoSize = True
        Me.lblCO2.Location = New System.Drawing.Point(6, 56)
        Me.lblCO2.Name = "lblCO2"
        Me.lblCO2.Size = New System.Drawing.Size(119, 13)
        Me.lblCO2.TabIndex = 32
        Me.lblCO2.Text = "Tons CO2/Tons Clinker"
        '
        'Label179
        '
        Me.Label179.AutoSize = True
        Me.Label179.Location = New System.Drawing.Point(20, 24)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(70, 13)
        Me.Label179.TabIndex = 0
        Me.Label179.Text = "Cement Type"
        '
        'ComboBox5
        '
        Me.ComboBox5.Items.AddRange(New Object() {"Type I/II", "Type I", "Type II"})
        Me.ComboBox5.Location = New System.Drawing.Point(123, 16)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(64, 21)
        Me.ComboBox5.TabIndex = 1
        Me.ComboBox5.Text = "Type I/II"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label181)
        Me.GroupBox11.Controls.Add(Me.cbocoarse3aggtype)
        Me.GroupBox11.Controls.Add(Me.Label180)
        Me.GroupBox11.Controls.Add(Me.cbocoarse2aggtype)
        Me.GroupBox11.Controls.Add(Me.lblfineagg2type)
        Me.GroupBox11.Controls.Add(Me.cbofine2aggtype)
        Me.GroupBox11.Controls.Add(Me.lblfineagg)
        Me.GroupBox11.Controls.Add(Me.lblcoarseagg)
        Me.GroupBox11.Controls.Add(Me.cbofineaggtype)
        Me.GroupBox11.Controls.Add(Me.cbocoarseaggtype)
        Me.GroupBox11.Location = New System.Drawing.Point(225, 274)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(435, 147)
        Me.GroupBox11.TabIndex = 10
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Aggregate Factors"
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.Location = New System.Drawing.Point(24, 96)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(128, 13)
        Me.Label181.TabIndex = 8
        Me.Label181.Text = "Coarse Aggregate 3 Type"
        '
        'cbocoarse3aggtype
        '
        Me.cbocoarse3aggtype.Location = New System.Drawing.Point(8, 112)
        Me.cbocoarse3aggtype.Name = "cbocoarse3aggtype"
        Me.cbocoarse3aggtype.Size = New System.Drawing.Size(192, 21)
        Me.cbocoarse3aggtype.TabIndex = 9
        '
        'Label180
        '
        Me.Label180.AutoSize = True
        Me.Label180.Location = New System.Drawing.Point(20, 56)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(128, 13)
        Me.Label180.TabIndex = 6
        Me.Label180.Text = "Coarse Aggregate 2 Type"
        '
        'cbocoarse2aggtype
        '
        Me.cbocoarse2aggtype.Location = New System.Drawing.Point(4, 72)
        Me.cbocoarse2aggtype.Name = "cbocoarse2aggtype"
        Me.cbocoarse2aggtype.Size = New System.Drawing.Size(192, 21)
        Me.cbocoarse2aggtype.TabIndex = 7
        '
        'lblfineagg2type
        '
        Me.lblfineagg2type.AutoSize = True
        Me.lblfineagg2type.Location = New System.Drawing.Point(241, 63)
        Me.lblfineagg2type.Name = "lblfineagg2type"
        Me.lblfineagg2type.Size = New System.Drawing.Size(115, 13)
        Me.lblfineagg2type.TabIndex = 4
        Me.lblfineagg2type.Text = "Fine Aggregate 2 Type"
        '
        'cbofine2aggtype
        '
        Me.cbofine2aggtype.Location = New System.Drawing.Point(225, 79)
        Me.cbofine2aggtype.Name = "cbofine2aggtype"
        Me.cbofine2aggtype.Size = New System.Drawing.Size(192, 21)
        Me.cbofine2aggtype.TabIndex = 5
        '
        'lblfineagg
        '
        Me.lblfineagg.AutoSize = True
        Me.lblfineagg.Location = New System.Drawing.Point(241, 16)
        Me.lblfineagg.Name = "lblfineagg"
        Me.lblfineagg.Size = New System.Drawing.Size(106, 13)
        Me.lblfineagg.TabIndex = 2
        Me.lblfineagg.Text = "Fine Aggregate Type"
        '
        'lblcoarseagg
        '
        Me.lblcoarseagg.AutoSize = True
        Me.lblcoarseagg.Location = New System.Drawing.Point(24, 16)
        Me.lblcoarseagg.Name = "lblcoarseagg"
        Me.lblcoarseagg.Size = New System.Drawing.Size(119, 13)
        Me.lblcoarseagg.TabIndex = 0
        Me.lblcoarseagg.Text = "Coarse Aggregate Type"
        '
        'cbofineaggtype
        '
        Me.cbofineaggtype.Location = New System.Drawing.Point(225, 32)
        Me.cbofineaggtype.Name = "cbofineaggtype"
        Me.cbofineaggtype.Size = New System.Drawing.Size(192, 21)
        Me.cbofineaggtype.TabIndex = 3
        '
        'cbocoarseaggtype
        '
        Me.cbocoarseaggtype.Location = New System.Drawing.Point(8, 32)
        Me.cbocoarseaggtype.Name = "cbocoarseaggtype"
        Me.cbocoarseaggtype.Size = New System.Drawing.Size(192, 21)
        Me.cbocoarseaggtype.TabIndex = 1
        '
        'fratypeV
        '
        Me.fratypeV.Controls.Add(Me.nudtypeVK2O)
        Me.fratypeV.Controls.Add(Me.Label17)
        Me.fratypeV.Controls.Add(Me.lbltypeVK2O)
        Me.fratypeV.Controls.Add(Me.nudtypeVfreecao)
        Me.fratypeV.Controls.Add(Me.nudtypeVNa2O)
        Me.fratypeV.Controls.Add(Me.nudtypeVblaine)
        Me.fratypeV.Controls.Add(Me.nudtypeVmgo)
        Me.fratypeV.Controls.Add(Me.nudtypeVso3)
        Me.fratypeV.Controls.Add(Me.nudtypeVc3s)
        Me.fratypeV.Controls.Add(Me.nudtypeVc4af)
        Me.fratypeV.Controls.Add(Me.nudtypeVc3a)
        Me.fratypeV.Controls.Add(Me.nudtypeVc2s)
        Me.fratypeV.Controls.Add(Me.Label88)
        Me.fratypeV.Controls.Add(Me.Label89)
        Me.fratypeV.Controls.Add(Me.Label90)
        Me.fratypeV.Controls.Add(Me.lbltypeVNa2O)
        Me.fratypeV.Controls.Add(Me.Label92)
        Me.fratypeV.Controls.Add(Me.Label93)
        Me.fratypeV.Controls.Add(Me.Label94)
        Me.fratypeV.Controls.Add(Me.Label95)
        Me.fratypeV.Controls.Add(Me.Label96)
        Me.fratypeV.Controls.Add(Me.Label97)
        Me.fratypeV.Controls.Add(Me.Label98)
        Me.fratypeV.Controls.Add(Me.Label99)
        Me.fratypeV.Controls.Add(Me.Label100)
        Me.fratypeV.Controls.Add(Me.Label101)
        Me.fratypeV.Controls.Add(Me.Label102)
        Me.fratypeV.Controls.Add(Me.Label103)
        Me.fratypeV.Controls.Add(Me.Label104)
        Me.fratypeV.Controls.Add(Me.Label105)
        Me.fratypeV.Controls.Add(Me.Label106)
        Me.fratypeV.Controls.Add(Me.Label107)
        Me.fratypeV.Controls.Add(Me.Label108)
        Me.fratypeV.Controls.Add(Me.Label109)
        Me.fratypeV.Controls.Add(Me.Label110)
        Me.fratypeV.Location = New System.Drawing.Point(739, 8)
        Me.fratypeV.Name = "fratypeV"
        Me.fratypeV.Size = New System.Drawing.Size(170, 260)
        Me.fratypeV.TabIndex = 9
        Me.fratypeV.TabStop = False
        Me.fratypeV.Text = "Cement Type V Properties"
        '
        'nudtypeVK2O
        '
        Me.nudtypeVK2O.DecimalPlaces = 1
        Me.nudtypeVK2O.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeVK2O.Location = New System.Drawing.Point(62, 230)
        Me.nudtypeVK2O.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudtypeVK2O.Name = "nudtypeVK2O"
        Me.nudtypeVK2O.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeVK2O.TabIndex = 33
        Me.nudtypeVK2O.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(126, 230)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(24, 16)
        Me.Label17.TabIndex = 34
        Me.Label17.Text = "%"
        '
        'lbltypeVK2O
        '
        Me.lbltypeVK2O.AutoSize = True
        Me.lbltypeVK2O.Location = New System.Drawing.Point(4, 230)
        Me.lbltypeVK2O.Name = "lbltypeVK2O"
        Me.lbltypeVK2O.Size = New System.Drawing.Size(28, 13)
        Me.lbltypeVK2O.TabIndex = 32
        Me.lbltypeVK2O.Text = "K2O"
        '
        'nudtypeVfreecao
        '
        Me.nudtypeVfreecao.DecimalPlaces = 1
        Me.nudtypeVfreecao.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeVfreecao.Location = New System.Drawing.Point(62, 109)
        Me.nudtypeVfreecao.Name = "nudtypeVfreecao"
        Me.nudtypeVfreecao.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeVfreecao.TabIndex = 17
        Me.nudtypeVfreecao.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'nudtypeVNa2O
        '
        Me.nudtypeVNa2O.DecimalPlaces = 1
        Me.nudtypeVNa2O.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeVNa2O.Location = New System.Drawing.Point(62, 205)
        Me.nudtypeVNa2O.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudtypeVNa2O.Name = "nudtypeVNa2O"
        Me.nudtypeVNa2O.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeVNa2O.TabIndex = 30
        Me.nudtypeVNa2O.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'nudtypeVblaine
        '
        Me.nudtypeVblaine.DecimalPlaces = 1
        Me.nudtypeVblaine.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeVblaine.Location = New System.Drawing.Point(62, 181)
        Me.nudtypeVblaine.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudtypeVblaine.Minimum = New Decimal(New Integer() {280, 0, 0, 0})
        Me.nudtypeVblaine.Name = "nudtypeVblaine"
        Me.nudtypeVblaine.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeVblaine.TabIndex = 27
        Me.nudtypeVblaine.Value = New Decimal(New Integer() {280, 0, 0, 0})
        '
        'nudtypeVmgo
        '
        Me.nudtypeVmgo.DecimalPlaces = 1
        Me.nudtypeVmgo.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeVmgo.Location = New System.Drawing.Point(62, 157)
        Me.nudtypeVmgo.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nudtypeVmgo.Name = "nudtypeVmgo"
        Me.nudtypeVmgo.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeVmgo.TabIndex = 24
        Me.nudtypeVmgo.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'nudtypeVso3
        '
        Me.nudtypeVso3.DecimalPlaces = 1
        Me.nudtypeVso3.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeVso3.Location = New System.Drawing.Point(62, 133)
        Me.nudtypeVso3.Name = "nudtypeVso3"
        Me.nudtypeVso3.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeVso3.TabIndex = 21
        Me.nudtypeVso3.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'nudtypeVc3s
        '
        Me.nudtypeVc3s.DecimalPlaces = 1
        Me.nudtypeVc3s.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeVc3s.Location = New System.Drawing.Point(62, 16)
        Me.nudtypeVc3s.Name = "nudtypeVc3s"
        Me.nudtypeVc3s.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeVc3s.TabIndex = 2
        Me.nudtypeVc3s.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'nudtypeVc4af
        '
        Me.nudtypeVc4af.DecimalPlaces = 1
        Me.nudtypeVc4af.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeVc4af.Location = New System.Drawing.Point(62, 88)
        Me.nudtypeVc4af.Name = "nudtypeVc4af"
        Me.nudtypeVc4af.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeVc4af.TabIndex = 14
        Me.nudtypeVc4af.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'nudtypeVc3a
        '
        Me.nudtypeVc3a.DecimalPlaces = 1
        Me.nudtypeVc3a.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeVc3a.Location = New System.Drawing.Point(62, 64)
        Me.nudtypeVc3a.Name = "nudtypeVc3a"
        Me.nudtypeVc3a.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeVc3a.TabIndex = 10
        Me.nudtypeVc3a.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'nudtypeVc2s
        '
        Me.nudtypeVc2s.DecimalPlaces = 1
        Me.nudtypeVc2s.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeVc2s.Location = New System.Drawing.Point(62, 40)
        Me.nudtypeVc2s.Name = "nudtypeVc2s"
        Me.nudtypeVc2s.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeVc2s.TabIndex = 6
        Me.nudtypeVc2s.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label88
        '
        Me.Label88.Location = New System.Drawing.Point(126, 157)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(24, 16)
        Me.Label88.TabIndex = 25
        Me.Label88.Text = "%"
        '
        'Label89
        '
        Me.Label89.Location = New System.Drawing.Point(126, 205)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(24, 16)
        Me.Label89.TabIndex = 31
        Me.Label89.Text = "%"
        '
        'Label90
        '
        Me.Label90.Location = New System.Drawing.Point(118, 181)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(32, 16)
        Me.Label90.TabIndex = 28
        Me.Label90.Text = "m²/kg"
        '
        'lbltypeVNa2O
        '
        Me.lbltypeVNa2O.AutoSize = True
        Me.lbltypeVNa2O.Location = New System.Drawing.Point(4, 205)
        Me.lbltypeVNa2O.Name = "lbltypeVNa2O"
        Me.lbltypeVNa2O.Size = New System.Drawing.Size(35, 13)
        Me.lbltypeVNa2O.TabIndex = 29
        Me.lbltypeVNa2O.Text = "Na2O"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(4, 181)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(36, 13)
        Me.Label92.TabIndex = 26
        Me.Label92.Text = "Blaine"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(4, 157)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(30, 13)
        Me.Label93.TabIndex = 23
        Me.Label93.Text = "MgO"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(126, 17)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(15, 13)
        Me.Label94.TabIndex = 3
        Me.Label94.Text = "%"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(126, 65)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(15, 13)
        Me.Label95.TabIndex = 11
        Me.Label95.Text = "%"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(126, 41)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(15, 13)
        Me.Label96.TabIndex = 7
        Me.Label96.Text = "%"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(126, 89)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(15, 13)
        Me.Label97.TabIndex = 15
        Me.Label97.Text = "%"
        '
        'Label98
        '
        Me.Label98.Location = New System.Drawing.Point(126, 133)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(24, 16)
        Me.Label98.TabIndex = 22
        Me.Label98.Text = "%"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.Location = New System.Drawing.Point(20, 141)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(13, 13)
        Me.Label99.TabIndex = 20
        Me.Label99.Text = "3"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(4, 133)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(31, 13)
        Me.Label100.TabIndex = 19
        Me.Label100.Text = "SO   "
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(4, 109)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(52, 13)
        Me.Label101.TabIndex = 16
        Me.Label101.Text = "Free CaO"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.Location = New System.Drawing.Point(14, 96)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(13, 13)
        Me.Label102.TabIndex = 13
        Me.Label102.Text = "4"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(6, 88)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(36, 13)
        Me.Label103.TabIndex = 12
        Me.Label103.Text = "C   AF"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.BackColor = System.Drawing.SystemColors.Control
        Me.Label104.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.Location = New System.Drawing.Point(14, 72)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(13, 13)
        Me.Label104.TabIndex = 9
        Me.Label104.Text = "3"
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(6, 64)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(30, 13)
        Me.Label105.TabIndex = 8
        Me.Label105.Text = "C   A"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.BackColor = System.Drawing.Color.Transparent
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.Location = New System.Drawing.Point(12, 48)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(13, 13)
        Me.Label106.TabIndex = 5
        Me.Label106.Text = "2"
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(4, 40)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(30, 13)
        Me.Label107.TabIndex = 4
        Me.Label107.Text = "C   S"
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.BackColor = System.Drawing.Color.Transparent
        Me.Label108.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.Location = New System.Drawing.Point(12, 24)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(13, 13)
        Me.Label108.TabIndex = 1
        Me.Label108.Text = "3"
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(4, 16)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(30, 13)
        Me.Label109.TabIndex = 0
        Me.Label109.Text = "C   S"
        '
        'Label110
        '
        Me.Label110.Location = New System.Drawing.Point(126, 109)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(24, 16)
        Me.Label110.TabIndex = 18
        Me.Label110.Text = "%"
        '
        'fratypeIII
        '
        Me.fratypeIII.Controls.Add(Me.nudtypeIIIK2O)
        Me.fratypeIII.Controls.Add(Me.lbltypeIIIK2Ounits)
        Me.fratypeIII.Controls.Add(Me.lbltypeIIIK2O)
        Me.fratypeIII.Controls.Add(Me.nudtypeIIIc3s)
        Me.fratypeIII.Controls.Add(Me.nudtypeIIIc4af)
        Me.fratypeIII.Controls.Add(Me.nudtypeIIIc3a)
        Me.fratypeIII.Controls.Add(Me.nudtypeIIIc2s)
        Me.fratypeIII.Controls.Add(Me.nudtypeIIIfreecao)
        Me.fratypeIII.Controls.Add(Me.nudtypeIIINa2O)
        Me.fratypeIII.Controls.Add(Me.nudtypeIIIblaine)
        Me.fratypeIII.Controls.Add(Me.nudtypeIIImgo)
        Me.fratypeIII.Controls.Add(Me.nudtypeIIIso3)
        Me.fratypeIII.Controls.Add(Me.Label65)
        Me.fratypeIII.Controls.Add(Me.lbltypeIIINa2Ounits)
        Me.fratypeIII.Controls.Add(Me.Label67)
        Me.fratypeIII.Controls.Add(Me.lbltypeIIINa2O)
        Me.fratypeIII.Controls.Add(Me.Label69)
        Me.fratypeIII.Controls.Add(Me.Label70)
        Me.fratypeIII.Controls.Add(Me.Label71)
        Me.fratypeIII.Controls.Add(Me.Label72)
        Me.fratypeIII.Controls.Add(Me.Label73)
        Me.fratypeIII.Controls.Add(Me.Label74)
        Me.fratypeIII.Controls.Add(Me.Label75)
        Me.fratypeIII.Controls.Add(Me.Label76)
        Me.fratypeIII.Controls.Add(Me.Label77)
        Me.fratypeIII.Controls.Add(Me.Label78)
        Me.fratypeIII.Controls.Add(Me.Label79)
        Me.fratypeIII.Controls.Add(Me.Label80)
        Me.fratypeIII.Controls.Add(Me.Label81)
        Me.fratypeIII.Controls.Add(Me.Label82)
        Me.fratypeIII.Controls.Add(Me.Label83)
        Me.fratypeIII.Controls.Add(Me.Label84)
        Me.fratypeIII.Controls.Add(Me.Label85)
        Me.fratypeIII.Controls.Add(Me.Label86)
        Me.fratypeIII.Controls.Add(Me.Label87)
        Me.fratypeIII.Location = New System.Drawing.Point(573, 8)
        Me.fratypeIII.Name = "fratypeIII"
        Me.fratypeIII.Size = New System.Drawing.Size(160, 260)
        Me.fratypeIII.TabIndex = 8
        Me.fratypeIII.TabStop = False
        Me.fratypeIII.Text = "Cement Type III Properties"
        '
        'nudtypeIIIK2O
        '
        Me.nudtypeIIIK2O.DecimalPlaces = 1
        Me.nudtypeIIIK2O.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeIIIK2O.Location = New System.Drawing.Point(64, 234)
        Me.nudtypeIIIK2O.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudtypeIIIK2O.Name = "nudtypeIIIK2O"
        Me.nudtypeIIIK2O.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeIIIK2O.TabIndex = 33
        Me.nudtypeIIIK2O.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'lbltypeIIIK2Ounits
        '
        Me.lbltypeIIIK2Ounits.Location = New System.Drawing.Point(128, 234)
        Me.lbltypeIIIK2Ounits.Name = "lbltypeIIIK2Ounits"
        Me.lbltypeIIIK2Ounits.Size = New System.Drawing.Size(24, 16)
        Me.lbltypeIIIK2Ounits.TabIndex = 34
        Me.lbltypeIIIK2Ounits.Text = "%"
        '
        'lbltypeIIIK2O
        '
        Me.lbltypeIIIK2O.AutoSize = True
        Me.lbltypeIIIK2O.Location = New System.Drawing.Point(8, 234)
        Me.lbltypeIIIK2O.Name = "lbltypeIIIK2O"
        Me.lbltypeIIIK2O.Size = New System.Drawing.Size(28, 13)
        Me.lbltypeIIIK2O.TabIndex = 32
        Me.lbltypeIIIK2O.Text = "K2O"
        '
        'nudtypeIIIc3s
        '
        Me.nudtypeIIIc3s.DecimalPlaces = 1
        Me.nudtypeIIIc3s.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeIIIc3s.Location = New System.Drawing.Point(64, 17)
        Me.nudtypeIIIc3s.Name = "nudtypeIIIc3s"
        Me.nudtypeIIIc3s.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeIIIc3s.TabIndex = 2
        Me.nudtypeIIIc3s.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'nudtypeIIIc4af
        '
        Me.nudtypeIIIc4af.DecimalPlaces = 1
        Me.nudtypeIIIc4af.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeIIIc4af.Location = New System.Drawing.Point(64, 89)
        Me.nudtypeIIIc4af.Name = "nudtypeIIIc4af"
        Me.nudtypeIIIc4af.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeIIIc4af.TabIndex = 14
        Me.nudtypeIIIc4af.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'nudtypeIIIc3a
        '
        Me.nudtypeIIIc3a.DecimalPlaces = 1
        Me.nudtypeIIIc3a.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeIIIc3a.Location = New System.Drawing.Point(64, 65)
        Me.nudtypeIIIc3a.Name = "nudtypeIIIc3a"
        Me.nudtypeIIIc3a.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeIIIc3a.TabIndex = 10
        Me.nudtypeIIIc3a.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'nudtypeIIIc2s
        '
        Me.nudtypeIIIc2s.DecimalPlaces = 1
        Me.nudtypeIIIc2s.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeIIIc2s.Location = New System.Drawing.Point(64, 41)
        Me.nudtypeIIIc2s.Name = "nudtypeIIIc2s"
        Me.nudtypeIIIc2s.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeIIIc2s.TabIndex = 6
        Me.nudtypeIIIc2s.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'nudtypeIIIfreecao
        '
        Me.nudtypeIIIfreecao.DecimalPlaces = 1
        Me.nudtypeIIIfreecao.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeIIIfreecao.Location = New System.Drawing.Point(64, 114)
        Me.nudtypeIIIfreecao.Name = "nudtypeIIIfreecao"
        Me.nudtypeIIIfreecao.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeIIIfreecao.TabIndex = 17
        Me.nudtypeIIIfreecao.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'nudtypeIIINa2O
        '
        Me.nudtypeIIINa2O.DecimalPlaces = 1
        Me.nudtypeIIINa2O.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeIIINa2O.Location = New System.Drawing.Point(64, 210)
        Me.nudtypeIIINa2O.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudtypeIIINa2O.Name = "nudtypeIIINa2O"
        Me.nudtypeIIINa2O.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeIIINa2O.TabIndex = 30
        Me.nudtypeIIINa2O.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'nudtypeIIIblaine
        '
        Me.nudtypeIIIblaine.DecimalPlaces = 1
        Me.nudtypeIIIblaine.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeIIIblaine.Location = New System.Drawing.Point(64, 186)
        Me.nudtypeIIIblaine.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudtypeIIIblaine.Minimum = New Decimal(New Integer() {280, 0, 0, 0})
        Me.nudtypeIIIblaine.Name = "nudtypeIIIblaine"
        Me.nudtypeIIIblaine.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeIIIblaine.TabIndex = 27
        Me.nudtypeIIIblaine.Value = New Decimal(New Integer() {280, 0, 0, 0})
        '
        'nudtypeIIImgo
        '
        Me.nudtypeIIImgo.DecimalPlaces = 1
        Me.nudtypeIIImgo.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeIIImgo.Location = New System.Drawing.Point(64, 162)
        Me.nudtypeIIImgo.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nudtypeIIImgo.Name = "nudtypeIIImgo"
        Me.nudtypeIIImgo.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeIIImgo.TabIndex = 24
        Me.nudtypeIIImgo.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'nudtypeIIIso3
        '
        Me.nudtypeIIIso3.DecimalPlaces = 1
        Me.nudtypeIIIso3.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeIIIso3.Location = New System.Drawing.Point(64, 138)
        Me.nudtypeIIIso3.Name = "nudtypeIIIso3"
        Me.nudtypeIIIso3.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeIIIso3.TabIndex = 21
        Me.nudtypeIIIso3.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label65
        '
        Me.Label65.Location = New System.Drawing.Point(128, 162)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(24, 16)
        Me.Label65.TabIndex = 25
        Me.Label65.Text = "%"
        '
        'lbltypeIIINa2Ounits
        '
        Me.lbltypeIIINa2Ounits.Location = New System.Drawing.Point(128, 210)
        Me.lbltypeIIINa2Ounits.Name = "lbltypeIIINa2Ounits"
        Me.lbltypeIIINa2Ounits.Size = New System.Drawing.Size(24, 16)
        Me.lbltypeIIINa2Ounits.TabIndex = 31
        Me.lbltypeIIINa2Ounits.Text = "%"
        '
        'Label67
        '
        Me.Label67.Location = New System.Drawing.Point(120, 186)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(32, 16)
        Me.Label67.TabIndex = 28
        Me.Label67.Text = "m²/kg"
        '
        'lbltypeIIINa2O
        '
        Me.lbltypeIIINa2O.AutoSize = True
        Me.lbltypeIIINa2O.Location = New System.Drawing.Point(8, 210)
        Me.lbltypeIIINa2O.Name = "lbltypeIIINa2O"
        Me.lbltypeIIINa2O.Size = New System.Drawing.Size(35, 13)
        Me.lbltypeIIINa2O.TabIndex = 29
        Me.lbltypeIIINa2O.Text = "Na2O"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(8, 186)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(36, 13)
        Me.Label69.TabIndex = 26
        Me.Label69.Text = "Blaine"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(8, 162)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(30, 13)
        Me.Label70.TabIndex = 23
        Me.Label70.Text = "MgO"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(128, 18)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(15, 13)
        Me.Label71.TabIndex = 3
        Me.Label71.Text = "%"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(128, 66)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(15, 13)
        Me.Label72.TabIndex = 11
        Me.Label72.Text = "%"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(128, 42)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(15, 13)
        Me.Label73.TabIndex = 7
        Me.Label73.Text = "%"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(128, 90)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(15, 13)
        Me.Label74.TabIndex = 15
        Me.Label74.Text = "%"
        '
        'Label75
        '
        Me.Label75.Location = New System.Drawing.Point(128, 138)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(24, 16)
        Me.Label75.TabIndex = 22
        Me.Label75.Text = "%"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(27, 146)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(13, 13)
        Me.Label76.TabIndex = 20
        Me.Label76.Text = "3"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(8, 138)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(31, 13)
        Me.Label77.TabIndex = 19
        Me.Label77.Text = "SO   "
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(8, 114)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(52, 13)
        Me.Label78.TabIndex = 16
        Me.Label78.Text = "Free CaO"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.Location = New System.Drawing.Point(16, 96)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(13, 13)
        Me.Label79.TabIndex = 13
        Me.Label79.Text = "4"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(8, 88)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(36, 13)
        Me.Label80.TabIndex = 12
        Me.Label80.Text = "C   AF"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.BackColor = System.Drawing.SystemColors.Control
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.Location = New System.Drawing.Point(16, 72)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(13, 13)
        Me.Label81.TabIndex = 9
        Me.Label81.Text = "3"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(8, 64)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(30, 13)
        Me.Label82.TabIndex = 8
        Me.Label82.Text = "C   A"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.BackColor = System.Drawing.Color.Transparent
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.Location = New System.Drawing.Point(16, 48)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(13, 13)
        Me.Label83.TabIndex = 5
        Me.Label83.Text = "2"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(8, 40)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(30, 13)
        Me.Label84.TabIndex = 4
        Me.Label84.Text = "C   S"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.BackColor = System.Drawing.Color.Transparent
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.Location = New System.Drawing.Point(16, 24)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(13, 13)
        Me.Label85.TabIndex = 1
        Me.Label85.Text = "3"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(8, 16)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(30, 13)
        Me.Label86.TabIndex = 0
        Me.Label86.Text = "C   S"
        '
        'Label87
        '
        Me.Label87.Location = New System.Drawing.Point(128, 114)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(24, 16)
        Me.Label87.TabIndex = 18
        Me.Label87.Text = "%"
        '
        'fratypeI_II
        '
        Me.fratypeI_II.Controls.Add(Me.nudtypeI_IIK2O)
        Me.fratypeI_II.Controls.Add(Me.lbltypeI_IIK2Ounits)
        Me.fratypeI_II.Controls.Add(Me.lbltypeI_IIK2O)
        Me.fratypeI_II.Controls.Add(Me.nudtypeI_IIc3s)
        Me.fratypeI_II.Controls.Add(Me.nudtypeI_IIfreecao)
        Me.fratypeI_II.Controls.Add(Me.nudtypeI_IIc4af)
        Me.fratypeI_II.Controls.Add(Me.nudtypeI_IIc3a)
        Me.fratypeI_II.Controls.Add(Me.nudtypeI_IIc2s)
        Me.fratypeI_II.Controls.Add(Me.nudtypeI_IINa2O)
        Me.fratypeI_II.Controls.Add(Me.nudtypeI_IIblaine)
        Me.fratypeI_II.Controls.Add(Me.nudtypeI_IImgo)
        Me.fratypeI_II.Controls.Add(Me.nudtypeI_IIso3)
        Me.fratypeI_II.Controls.Add(Me.Label42)
        Me.fratypeI_II.Controls.Add(Me.Label43)
        Me.fratypeI_II.Controls.Add(Me.Label44)
        Me.fratypeI_II.Controls.Add(Me.lbltypeI_IINa2O)
        Me.fratypeI_II.Controls.Add(Me.Label46)
        Me.fratypeI_II.Controls.Add(Me.Label47)
        Me.fratypeI_II.Controls.Add(Me.Label48)
        Me.fratypeI_II.Controls.Add(Me.Label49)
        Me.fratypeI_II.Controls.Add(Me.Label50)
        Me.fratypeI_II.Controls.Add(Me.Label51)
        Me.fratypeI_II.Controls.Add(Me.Label52)
        Me.fratypeI_II.Controls.Add(Me.Label53)
        Me.fratypeI_II.Controls.Add(Me.Label54)
        Me.fratypeI_II.Controls.Add(Me.Label55)
        Me.fratypeI_II.Controls.Add(Me.Label56)
        Me.fratypeI_II.Controls.Add(Me.Label57)
        Me.fratypeI_II.Controls.Add(Me.Label58)
        Me.fratypeI_II.Controls.Add(Me.Label59)
        Me.fratypeI_II.Controls.Add(Me.Label60)
        Me.fratypeI_II.Controls.Add(Me.Label61)
        Me.fratypeI_II.Controls.Add(Me.Label62)
        Me.fratypeI_II.Controls.Add(Me.Label63)
        Me.fratypeI_II.Controls.Add(Me.Label64)
        Me.fratypeI_II.Location = New System.Drawing.Point(379, 8)
        Me.fratypeI_II.Name = "fratypeI_II"
        Me.fratypeI_II.Size = New System.Drawing.Size(187, 260)
        Me.fratypeI_II.TabIndex = 7
        Me.fratypeI_II.TabStop = False
        Me.fratypeI_II.Text = "Cement Type I/II Properties"
        '
        'nudtypeI_IIK2O
        '
        Me.nudtypeI_IIK2O.DecimalPlaces = 1
        Me.nudtypeI_IIK2O.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeI_IIK2O.Location = New System.Drawing.Point(80, 232)
        Me.nudtypeI_IIK2O.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudtypeI_IIK2O.Name = "nudtypeI_IIK2O"
        Me.nudtypeI_IIK2O.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeI_IIK2O.TabIndex = 33
        Me.nudtypeI_IIK2O.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'lbltypeI_IIK2Ounits
        '
        Me.lbltypeI_IIK2Ounits.Location = New System.Drawing.Point(144, 232)
        Me.lbltypeI_IIK2Ounits.Name = "lbltypeI_IIK2Ounits"
        Me.lbltypeI_IIK2Ounits.Size = New System.Drawing.Size(24, 16)
        Me.lbltypeI_IIK2Ounits.TabIndex = 34
        Me.lbltypeI_IIK2Ounits.Text = "%"
        '
        'lbltypeI_IIK2O
        '
        Me.lbltypeI_IIK2O.AutoSize = True
        Me.lbltypeI_IIK2O.Location = New System.Drawing.Point(16, 232)
        Me.lbltypeI_IIK2O.Name = "lbltypeI_IIK2O"
        Me.lbltypeI_IIK2O.Size = New System.Drawing.Size(28, 13)
        Me.lbltypeI_IIK2O.TabIndex = 32
        Me.lbltypeI_IIK2O.Text = "K2O"
        '
        'nudtypeI_IIc3s
        '
        Me.nudtypeI_IIc3s.DecimalPlaces = 1
        Me.nudtypeI_IIc3s.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeI_IIc3s.Location = New System.Drawing.Point(80, 16)
        Me.nudtypeI_IIc3s.Name = "nudtypeI_IIc3s"
        Me.nudtypeI_IIc3s.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeI_IIc3s.TabIndex = 2
        Me.nudtypeI_IIc3s.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'nudtypeI_IIfreecao
        '
        Me.nudtypeI_IIfreecao.DecimalPlaces = 1
        Me.nudtypeI_IIfreecao.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeI_IIfreecao.Location = New System.Drawing.Point(80, 112)
        Me.nudtypeI_IIfreecao.Name = "nudtypeI_IIfreecao"
        Me.nudtypeI_IIfreecao.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeI_IIfreecao.TabIndex = 17
        Me.nudtypeI_IIfreecao.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'nudtypeI_IIc4af
        '
        Me.nudtypeI_IIc4af.DecimalPlaces = 1
        Me.nudtypeI_IIc4af.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeI_IIc4af.Location = New System.Drawing.Point(80, 88)
        Me.nudtypeI_IIc4af.Name = "nudtypeI_IIc4af"
        Me.nudtypeI_IIc4af.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeI_IIc4af.TabIndex = 14
        Me.nudtypeI_IIc4af.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'nudtypeI_IIc3a
        '
        Me.nudtypeI_IIc3a.DecimalPlaces = 1
        Me.nudtypeI_IIc3a.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeI_IIc3a.Location = New System.Drawing.Point(80, 64)
        Me.nudtypeI_IIc3a.Name = "nudtypeI_IIc3a"
        Me.nudtypeI_IIc3a.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeI_IIc3a.TabIndex = 10
        Me.nudtypeI_IIc3a.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'nudtypeI_IIc2s
        '
        Me.nudtypeI_IIc2s.DecimalPlaces = 1
        Me.nudtypeI_IIc2s.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeI_IIc2s.Location = New System.Drawing.Point(80, 40)
        Me.nudtypeI_IIc2s.Name = "nudtypeI_IIc2s"
        Me.nudtypeI_IIc2s.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeI_IIc2s.TabIndex = 6
        Me.nudtypeI_IIc2s.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'nudtypeI_IINa2O
        '
        Me.nudtypeI_IINa2O.DecimalPlaces = 1
        Me.nudtypeI_IINa2O.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeI_IINa2O.Location = New System.Drawing.Point(80, 208)
        Me.nudtypeI_IINa2O.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudtypeI_IINa2O.Name = "nudtypeI_IINa2O"
        Me.nudtypeI_IINa2O.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeI_IINa2O.TabIndex = 30
        Me.nudtypeI_IINa2O.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'nudtypeI_IIblaine
        '
        Me.nudtypeI_IIblaine.DecimalPlaces = 1
        Me.nudtypeI_IIblaine.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeI_IIblaine.Location = New System.Drawing.Point(80, 184)
        Me.nudtypeI_IIblaine.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudtypeI_IIblaine.Minimum = New Decimal(New Integer() {280, 0, 0, 0})
        Me.nudtypeI_IIblaine.Name = "nudtypeI_IIblaine"
        Me.nudtypeI_IIblaine.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeI_IIblaine.TabIndex = 27
        Me.nudtypeI_IIblaine.Value = New Decimal(New Integer() {280, 0, 0, 0})
        '
        'nudtypeI_IImgo
        '
        Me.nudtypeI_IImgo.DecimalPlaces = 1
        Me.nudtypeI_IImgo.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeI_IImgo.Location = New System.Drawing.Point(80, 160)
        Me.nudtypeI_IImgo.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nudtypeI_IImgo.Name = "nudtypeI_IImgo"
        Me.nudtypeI_IImgo.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeI_IImgo.TabIndex = 24
        Me.nudtypeI_IImgo.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'nudtypeI_IIso3
        '
        Me.nudtypeI_IIso3.DecimalPlaces = 1
        Me.nudtypeI_IIso3.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeI_IIso3.Location = New System.Drawing.Point(80, 136)
        Me.nudtypeI_IIso3.Name = "nudtypeI_IIso3"
        Me.nudtypeI_IIso3.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeI_IIso3.TabIndex = 21
        Me.nudtypeI_IIso3.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(144, 160)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(24, 16)
        Me.Label42.TabIndex = 25
        Me.Label42.Text = "%"
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(144, 208)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(24, 16)
        Me.Label43.TabIndex = 31
        Me.Label43.Text = "%"
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(136, 184)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(32, 16)
        Me.Label44.TabIndex = 28
        Me.Label44.Text = "m²/kg"
        '
        'lbltypeI_IINa2O
        '
        Me.lbltypeI_IINa2O.AutoSize = True
        Me.lbltypeI_IINa2O.Location = New System.Drawing.Point(16, 208)
        Me.lbltypeI_IINa2O.Name = "lbltypeI_IINa2O"
        Me.lbltypeI_IINa2O.Size = New System.Drawing.Size(35, 13)
        Me.lbltypeI_IINa2O.TabIndex = 29
        Me.lbltypeI_IINa2O.Text = "Na2O"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(16, 184)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(36, 13)
        Me.Label46.TabIndex = 26
        Me.Label46.Text = "Blaine"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(16, 160)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(30, 13)
        Me.Label47.TabIndex = 23
        Me.Label47.Text = "MgO"
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(144, 16)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(24, 16)
        Me.Label48.TabIndex = 3
        Me.Label48.Text = "%"
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(144, 64)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(24, 16)
        Me.Label49.TabIndex = 11
        Me.Label49.Text = "%"
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(144, 40)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(24, 16)
        Me.Label50.TabIndex = 7
        Me.Label50.Text = "%"
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(144, 88)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(24, 16)
        Me.Label51.TabIndex = 15
        Me.Label51.Text = "%"
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(144, 136)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(24, 16)
        Me.Label52.TabIndex = 22
        Me.Label52.Text = "%"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(32, 144)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(13, 13)
        Me.Label53.TabIndex = 20
        Me.Label53.Text = "3"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(16, 136)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(31, 13)
        Me.Label54.TabIndex = 19
        Me.Label54.Text = "SO   "
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(16, 112)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(52, 13)
        Me.Label55.TabIndex = 16
        Me.Label55.Text = "Free CaO"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(24, 96)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(13, 13)
        Me.Label56.TabIndex = 13
        Me.Label56.Text = "4"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(16, 88)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(36, 13)
        Me.Label57.TabIndex = 12
        Me.Label57.Text = "C   AF"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.SystemColors.Control
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(24, 72)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(13, 13)
        Me.Label58.TabIndex = 9
        Me.Label58.Text = "3"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(16, 64)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(30, 13)
        Me.Label59.TabIndex = 8
        Me.Label59.Text = "C   A"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(24, 48)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(13, 13)
        Me.Label60.TabIndex = 5
        Me.Label60.Text = "2"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(16, 40)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(30, 13)
        Me.Label61.TabIndex = 4
        Me.Label61.Text = "C   S"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(24, 24)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(13, 13)
        Me.Label62.TabIndex = 1
        Me.Label62.Text = "3"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(16, 16)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(30, 13)
        Me.Label63.TabIndex = 0
        Me.Label63.Text = "C   S"
        '
        'Label64
        '
        Me.Label64.Location = New System.Drawing.Point(144, 112)
        Me.Label64.Name = "Label64"
    End Sub
End Class
