<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formconstructioninputs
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

    Friend WithEvents fraconcreteplacementtemp As System.Windows.Forms.GroupBox
    Friend WithEvents cmdcalc As System.Windows.Forms.Button
    Friend WithEvents lblplacementtemp As System.Windows.Forms.Label
    Friend WithEvents txtplacementtemp As System.Windows.Forms.TextBox
    Friend WithEvents lbltempunits As System.Windows.Forms.Label
    Friend WithEvents frastage1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblremovalage As System.Windows.Forms.Label
    Friend WithEvents lblremovalunits As System.Windows.Forms.Label
    Friend WithEvents lblformtype As System.Windows.Forms.Label
    Friend WithEvents cboformtype As System.Windows.Forms.ComboBox
    Friend WithEvents lblformcolor As System.Windows.Forms.Label
    Friend WithEvents cboformcolor As System.Windows.Forms.ComboBox
    Friend WithEvents cmdback As System.Windows.Forms.Button
    Friend WithEvents cmdnext As System.Windows.Forms.Button
    Friend WithEvents frablanketrvalue As System.Windows.Forms.GroupBox
    Friend WithEvents lblrvalueunits As System.Windows.Forms.Label
    Friend WithEvents nudrvalue As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblrvaluedescription As System.Windows.Forms.Label
    Friend WithEvents frafootinginputs As System.Windows.Forms.GroupBox
    Friend WithEvents cbosubbase As System.Windows.Forms.ComboBox
    Friend WithEvents chkfootingsidesshaded As System.Windows.Forms.CheckBox
    Friend WithEvents lblprecastformthicknessunits As System.Windows.Forms.Label
    Friend WithEvents lblprecastformthickness As System.Windows.Forms.Label
    Friend WithEvents txtprecastformthickness As System.Windows.Forms.TextBox
    Friend WithEvents lblcapbottom As System.Windows.Forms.Label
    Friend WithEvents cbocapbottom As System.Windows.Forms.ComboBox
    Friend WithEvents chkfootblackplastic As System.Windows.Forms.CheckBox
    Friend WithEvents lblblankettimeunits As System.Windows.Forms.Label
    Friend WithEvents lblblankettime As System.Windows.Forms.Label
    Friend WithEvents lblsubbase As System.Windows.Forms.Label
    Friend WithEvents chkfootclear As System.Windows.Forms.CheckBox
    Friend WithEvents lbltopcure As System.Windows.Forms.Label
    Friend WithEvents fraformliner As System.Windows.Forms.GroupBox
    Friend WithEvents chkdepthformliner As System.Windows.Forms.CheckBox
    Friend WithEvents chkwidthformliner As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents fraafterstripped As System.Windows.Forms.GroupBox
    Friend WithEvents lblhrs As System.Windows.Forms.Label
    Friend WithEvents txtdelay As System.Windows.Forms.TextBox
    Friend WithEvents lblafterdelay As System.Windows.Forms.Label
    Friend WithEvents chkclearplastic As System.Windows.Forms.CheckBox
    Friend WithEvents chkblackplastic As System.Windows.Forms.CheckBox
    Friend WithEvents chkwetblanket As System.Windows.Forms.CheckBox
    Friend WithEvents chkcure As System.Windows.Forms.CheckBox
    Friend WithEvents lblafterforms As System.Windows.Forms.Label
    Friend WithEvents frasurrounding As System.Windows.Forms.GroupBox
    Friend WithEvents lbltempunits3 As System.Windows.Forms.Label
    Friend WithEvents lbltempunits2 As System.Windows.Forms.Label
    Friend WithEvents txtwatertemp As System.Windows.Forms.TextBox
    Friend WithEvents txtsoiltemp As System.Windows.Forms.TextBox
    Friend WithEvents lblwatertemp As System.Windows.Forms.Label
    Friend WithEvents lblsoiltemp As System.Windows.Forms.Label
    Friend WithEvents frabridgedeckinputs As System.Windows.Forms.GroupBox
    Friend WithEvents lblbridgecure As System.Windows.Forms.Label
    Friend WithEvents chkblackbridgeplastic As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkwhitebridgeplastic As System.Windows.Forms.CheckBox
    Friend WithEvents nudbridgeblankettime As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudconcremovalage As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblformremovalageunits As System.Windows.Forms.Label
    Friend WithEvents lblformremovalage As System.Windows.Forms.Label
    Friend WithEvents nudblanketremovalage As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents flpmemberspecific As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents flpgenericconstruction As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents radconstituenttemperatures As System.Windows.Forms.RadioButton
    Friend WithEvents radambienttemperature As System.Windows.Forms.RadioButton
    Friend WithEvents radmanualplacement As System.Windows.Forms.RadioButton
    Friend WithEvents fraprecast As System.Windows.Forms.GroupBox
    Friend WithEvents nudprecastcuretime As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkprecastblanket As System.Windows.Forms.CheckBox
    Friend WithEvents cboprecastsubbase As System.Windows.Forms.ComboBox
    Friend WithEvents chkcureonsides As System.Windows.Forms.CheckBox
    Friend WithEvents chkprecastblackplastic As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents chkprecastwhiteplastic As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents frapavementcure As System.Windows.Forms.GroupBox
    Friend WithEvents lblcuremethodcolor As System.Windows.Forms.Label
    Friend WithEvents cbocuremethodcolor As System.Windows.Forms.ComboBox
    Friend WithEvents lblcureremovalunits As System.Windows.Forms.Label
    Friend WithEvents nudcureremoval As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblcureremoval As System.Windows.Forms.Label
    Friend WithEvents lbltimedelayunits As System.Windows.Forms.Label
    Friend WithEvents nudtimedelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbltimedelay As System.Windows.Forms.Label
    Friend WithEvents lblapplicationrateunits As System.Windows.Forms.Label
    Friend WithEvents nudapplicationrate As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblapplicationrate As System.Windows.Forms.Label
    Friend WithEvents lblpavementcure As System.Windows.Forms.Label
    Friend WithEvents cbopavementcure As System.Windows.Forms.ComboBox
    Friend WithEvents lblformRvalueunits As System.Windows.Forms.Label
    Friend WithEvents nudformRvalue As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblforminsulation As System.Windows.Forms.Label
    Friend WithEvents lblsealslabage As System.Windows.Forms.Label
    Friend WithEvents lblsealslabageunits As System.Windows.Forms.Label
    Friend WithEvents nudsealslabage As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudremovalage As NumericUpDown
    Friend WithEvents nudblankettime As NumericUpDown

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formconstructioninputs))
        Me.fraconcreteplacementtemp = New System.Windows.Forms.GroupBox()
        Me.radambienttemperature = New System.Windows.Forms.RadioButton()
        Me.radmanualplacement = New System.Windows.Forms.RadioButton()
        Me.cmdcalc = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.radconstituenttemperatures = New System.Windows.Forms.RadioButton()
        Me.lbltempunits = New System.Windows.Forms.Label()
        Me.txtplacementtemp = New System.Windows.Forms.TextBox()
        Me.lblplacementtemp = New System.Windows.Forms.Label()
        Me.frastage1 = New System.Windows.Forms.GroupBox()
        Me.nudremovalage = New System.Windows.Forms.NumericUpDown()
        Me.cboformcolor = New System.Windows.Forms.ComboBox()
        Me.lblformcolor = New System.Windows.Forms.Label()
        Me.cboformtype = New System.Windows.Forms.ComboBox()
        Me.lblformtype = New System.Windows.Forms.Label()
        Me.lblremovalunits = New System.Windows.Forms.Label()
        Me.lblremovalage = New System.Windows.Forms.Label()
        Me.cmdback = New System.Windows.Forms.Button()
        Me.cmdnext = New System.Windows.Forms.Button()
        Me.frablanketrvalue = New System.Windows.Forms.GroupBox()
        Me.lblformRvalueunits = New System.Windows.Forms.Label()
        Me.nudformRvalue = New System.Windows.Forms.NumericUpDown()
        Me.lblforminsulation = New System.Windows.Forms.Label()
        Me.lblrvalueunits = New System.Windows.Forms.Label()
        Me.nudrvalue = New System.Windows.Forms.NumericUpDown()
        Me.lblrvaluedescription = New System.Windows.Forms.Label()
        Me.frafootinginputs = New System.Windows.Forms.GroupBox()
        Me.nudblankettime = New System.Windows.Forms.NumericUpDown()
        Me.nudsealslabage = New System.Windows.Forms.NumericUpDown()
        Me.lblsealslabageunits = New System.Windows.Forms.Label()
        Me.lblsealslabage = New System.Windows.Forms.Label()
        Me.cbosubbase = New System.Windows.Forms.ComboBox()
        Me.chkfootingsidesshaded = New System.Windows.Forms.CheckBox()
        Me.lblprecastformthicknessunits = New System.Windows.Forms.Label()
        Me.lblprecastformthickness = New System.Windows.Forms.Label()
        Me.txtprecastformthickness = New System.Windows.Forms.TextBox()
        Me.lblcapbottom = New System.Windows.Forms.Label()
        Me.cbocapbottom = New System.Windows.Forms.ComboBox()
        Me.chkfootblackplastic = New System.Windows.Forms.CheckBox()
        Me.lblblankettimeunits = New System.Windows.Forms.Label()
        Me.lblblankettime = New System.Windows.Forms.Label()
        Me.lblsubbase = New System.Windows.Forms.Label()
        Me.chkfootclear = New System.Windows.Forms.CheckBox()
        Me.lbltopcure = New System.Windows.Forms.Label()
        Me.fraformliner = New System.Windows.Forms.GroupBox()
        Me.chkdepthformliner = New System.Windows.Forms.CheckBox()
        Me.chkwidthformliner = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.fraafterstripped = New System.Windows.Forms.GroupBox()
        Me.lblhrs = New System.Windows.Forms.Label()
        Me.txtdelay = New System.Windows.Forms.TextBox()
        Me.lblafterdelay = New System.Windows.Forms.Label()
        Me.chkclearplastic = New System.Windows.Forms.CheckBox()
        Me.chkblackplastic = New System.Windows.Forms.CheckBox()
        Me.chkwetblanket = New System.Windows.Forms.CheckBox()
        Me.chkcure = New System.Windows.Forms.CheckBox()
        Me.lblafterforms = New System.Windows.Forms.Label()
        Me.frasurrounding = New System.Windows.Forms.GroupBox()
        Me.lbltempunits3 = New System.Windows.Forms.Label()
        Me.lbltempunits2 = New System.Windows.Forms.Label()
        Me.txtwatertemp = New System.Windows.Forms.TextBox()
        Me.txtsoiltemp = New System.Windows.Forms.TextBox()
        Me.lblwatertemp = New System.Windows.Forms.Label()
        Me.lblsoiltemp = New System.Windows.Forms.Label()
        Me.frabridgedeckinputs = New System.Windows.Forms.GroupBox()
        Me.nudblanketremovalage = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nudconcremovalage = New System.Windows.Forms.NumericUpDown()
        Me.lblformremovalageunits = New System.Windows.Forms.Label()
        Me.lblformremovalage = New System.Windows.Forms.Label()
        Me.nudbridgeblankettime = New System.Windows.Forms.NumericUpDown()
        Me.lblbridgecure = New System.Windows.Forms.Label()
        Me.chkblackbridgeplastic = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkwhitebridgeplastic = New System.Windows.Forms.CheckBox()
        Me.flpmemberspecific = New System.Windows.Forms.FlowLayoutPanel()
        Me.fraprecast = New System.Windows.Forms.GroupBox()
        Me.nudprecastcuretime = New System.Windows.Forms.NumericUpDown()
        Me.chkprecastblanket = New System.Windows.Forms.CheckBox()
        Me.cboprecastsubbase = New System.Windows.Forms.ComboBox()
        Me.chkcureonsides = New System.Windows.Forms.CheckBox()
        Me.chkprecastblackplastic = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.chkprecastwhiteplastic = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.frapavementcure = New System.Windows.Forms.GroupBox()
        Me.lblcuremethodcolor = New System.Windows.Forms.Label()
        Me.cbocuremethodcolor = New System.Windows.Forms.ComboBox()
        Me.lblcureremovalunits = New System.Windows.Forms.Label()
        Me.nudcureremoval = New System.Windows.Forms.NumericUpDown()
        Me.lblcureremoval = New System.Windows.Forms.Label()
        Me.lbltimedelayunits = New System.Windows.Forms.Label()
        Me.nudtimedelay = New System.Windows.Forms.NumericUpDown()
        Me.lbltimedelay = New System.Windows.Forms.Label()
        Me.lblapplicationrateunits = New System.Windows.Forms.Label()
        Me.nudapplicationrate = New System.Windows.Forms.NumericUpDown()
        Me.lblapplicationrate = New System.Windows.Forms.Label()
        Me.lblpavementcure = New System.Windows.Forms.Label()
        Me.cbopavementcure = New System.Windows.Forms.ComboBox()
        Me.flpgenericconstruction = New System.Windows.Forms.FlowLayoutPanel()
        Me.fraconcreteplacementtemp.SuspendLayout()
        Me.frastage1.SuspendLayout()
        CType(Me.nudremovalage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frablanketrvalue.SuspendLayout()
        CType(Me.nudformRvalue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudrvalue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frafootinginputs.SuspendLayout()
        CType(Me.nudblankettime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudsealslabage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraformliner.SuspendLayout()
        Me.fraafterstripped.SuspendLayout()
        Me.frasurrounding.SuspendLayout()
        Me.frabridgedeckinputs.SuspendLayout()
        CType(Me.nudblanketremovalage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudconcremovalage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudbridgeblankettime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpmemberspecific.SuspendLayout()
        Me.fraprecast.SuspendLayout()
        CType(Me.nudprecastcuretime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frapavementcure.SuspendLayout()
        CType(Me.nudcureremoval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudtimedelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudapplicationrate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpgenericconstruction.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraconcreteplacementtemp
        '
        Me.fraconcreteplacementtemp.Controls.Add(Me.radambienttemperature)
        Me.fraconcreteplacementtemp.Controls.Add(Me.radmanualplacement)
        Me.fraconcreteplacementtemp.Controls.Add(Me.cmdcalc)
        Me.fraconcreteplacementtemp.Controls.Add(Me.Label3)
        Me.fraconcreteplacementtemp.Controls.Add(Me.radconstituenttemperatures)
        Me.fraconcreteplacementtemp.Controls.Add(Me.lbltempunits)
        Me.fraconcreteplacementtemp.Controls.Add(Me.txtplacementtemp)
        Me.fraconcreteplacementtemp.Controls.Add(Me.lblplacementtemp)
        Me.fraconcreteplacementtemp.Location = New System.Drawing.Point(3, 3)
        Me.fraconcreteplacementtemp.Name = "fraconcreteplacementtemp"
        Me.fraconcreteplacementtemp.Size = New System.Drawing.Size(337, 235)
        Me.fraconcreteplacementtemp.TabIndex = 0
        Me.fraconcreteplacementtemp.TabStop = False
        Me.fraconcreteplacementtemp.Text = "Concrete Placement Temperature"
        '
        'radambienttemperature
        '
        Me.radambienttemperature.Location = New System.Drawing.Point(12, 101)
        Me.radambienttemperature.Name = "radambienttemperature"
        Me.radambienttemperature.Size = New System.Drawing.Size(320, 43)
        Me.radambienttemperature.TabIndex = 11
        Me.radambienttemperature.TabStop = True
        Me.radambienttemperature.Text = "Concrete fresh temperature is equal to ambient temperature at time of placement"
        Me.radambienttemperature.UseVisualStyleBackColor = True
        '
        'radmanualplacement
        '
        Me.radmanualplacement.AutoSize = True
        Me.radmanualplacement.Location = New System.Drawing.Point(12, 161)
        Me.radmanualplacement.Name = "radmanualplacement"
        Me.radmanualplacement.Size = New System.Drawing.Size(224, 17)
        Me.radmanualplacement.TabIndex = 10
        Me.radmanualplacement.TabStop = True
        Me.radmanualplacement.Text = "Manually enter concrete fresh temperature"
        Me.radmanualplacement.UseVisualStyleBackColor = True
        '
        'cmdcalc
        '
        Me.cmdcalc.Location = New System.Drawing.Point(203, 42)
        Me.cmdcalc.Name = "cmdcalc"
        Me.cmdcalc.Size = New System.Drawing.Size(110, 48)
        Me.cmdcalc.TabIndex = 1
        Me.cmdcalc.Text = "Change Constituent Material Temperatures"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(13, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(334, 32)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Click the method of calculating the concrete fresh temperature"
        '
        'radconstituenttemperatures
        '
        Me.radconstituenttemperatures.Location = New System.Drawing.Point(7, 40)
        Me.radconstituenttemperatures.Name = "radconstituenttemperatures"
        Me.radconstituenttemperatures.Size = New System.Drawing.Size(190, 39)
        Me.radconstituenttemperatures.TabIndex = 8
        Me.radconstituenttemperatures.TabStop = True
        Me.radconstituenttemperatures.Text = "Calculated from indivual constituent material temperatures"
        Me.radconstituenttemperatures.UseVisualStyleBackColor = True
        '
        'lbltempunits
        '
        Me.lbltempunits.AutoSize = True
        Me.lbltempunits.Location = New System.Drawing.Point(283, 200)
        Me.lbltempunits.Name = "lbltempunits"
        Me.lbltempunits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbltempunits.Size = New System.Drawing.Size(0, 13)
        Me.lbltempunits.TabIndex = 6
        '
        'txtplacementtemp
        '
        Me.txtplacementtemp.Location = New System.Drawing.Point(230, 196)
        Me.txtplacementtemp.Name = "txtplacementtemp"
        Me.txtplacementtemp.Size = New System.Drawing.Size(48, 20)
        Me.txtplacementtemp.TabIndex = 5
        '
        'lblplacementtemp
        '
        Me.lblplacementtemp.AutoSize = True
        Me.lblplacementtemp.Location = New System.Drawing.Point(27, 199)
        Me.lblplacementtemp.Name = "lblplacementtemp"
        Me.lblplacementtemp.Size = New System.Drawing.Size(169, 13)
        Me.lblplacementtemp.TabIndex = 4
        Me.lblplacementtemp.Text = "Estimated Placement Temperature"
        '
        'frastage1
        '
        Me.frastage1.Controls.Add(Me.nudremovalage)
        Me.frastage1.Controls.Add(Me.cboformcolor)
        Me.frastage1.Controls.Add(Me.lblformcolor)
        Me.frastage1.Controls.Add(Me.cboformtype)
        Me.frastage1.Controls.Add(Me.lblformtype)
        Me.frastage1.Controls.Add(Me.lblremovalunits)
        Me.frastage1.Controls.Add(Me.lblremovalage)
        Me.frastage1.Location = New System.Drawing.Point(3, 244)
        Me.frastage1.Name = "frastage1"
        Me.frastage1.Size = New System.Drawing.Size(337, 123)
        Me.frastage1.TabIndex = 2
        Me.frastage1.TabStop = False
        Me.frastage1.Text = " Formwork"
        '
        'nudremovalage
        '
        Me.nudremovalage.DecimalPlaces = 1
        Me.nudremovalage.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudremovalage.Location = New System.Drawing.Point(233, 22)
        Me.nudremovalage.Maximum = New Decimal(New Integer() {672, 0, 0, 0})
        Me.nudremovalage.Minimum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudremovalage.Name = "nudremovalage"
        Me.nudremovalage.Size = New System.Drawing.Size(45, 20)
        Me.nudremovalage.TabIndex = 6
        Me.nudremovalage.Value = New Decimal(New Integer() {96, 0, 0, 0})
        '
        'cboformcolor
        '
        Me.cboformcolor.Location = New System.Drawing.Point(120, 88)
        Me.cboformcolor.Name = "cboformcolor"
        Me.cboformcolor.Size = New System.Drawing.Size(103, 21)
        Me.cboformcolor.TabIndex = 6
        '
        'lblformcolor
        '
        Me.lblformcolor.AutoSize = True
        Me.lblformcolor.Location = New System.Drawing.Point(17, 88)
        Me.lblformcolor.Name = "lblformcolor"
        Me.lblformcolor.Size = New System.Drawing.Size(57, 13)
        Me.lblformcolor.TabIndex = 5
        Me.lblformcolor.Text = "Form Color"
        '
        'cboformtype
        '
        Me.cboformtype.Location = New System.Drawing.Point(120, 56)
        Me.cboformtype.Name = "cboformtype"
        Me.cboformtype.Size = New System.Drawing.Size(103, 21)
        Me.cboformtype.TabIndex = 4
        '
        'lblformtype
        '
        Me.lblformtype.AutoSize = True
        Me.lblformtype.Location = New System.Drawing.Point(17, 56)
        Me.lblformtype.Name = "lblformtype"
        Me.lblformtype.Size = New System.Drawing.Size(57, 13)
        Me.lblformtype.TabIndex = 3
        Me.lblformtype.Text = "Form Type"
        '
        'lblremovalunits
        '
        Me.lblremovalunits.AutoSize = True
        Me.lblremovalunits.Location = New System.Drawing.Point(283, 23)
        Me.lblremovalunits.Name = "lblremovalunits"
        Me.lblremovalunits.Size = New System.Drawing.Size(21, 13)
        Me.lblremovalunits.TabIndex = 2
        Me.lblremovalunits.Text = "hrs"
        '
        'lblremovalage
        '
        Me.lblremovalage.AutoSize = True
        Me.lblremovalage.Location = New System.Drawing.Point(17, 24)
        Me.lblremovalage.Name = "lblremovalage"
        Me.lblremovalage.Size = New System.Drawing.Size(194, 13)
        Me.lblremovalage.TabIndex = 0
        Me.lblremovalage.Text = "Concrete member age at Form Removal"
        '
        'cmdback
        '
        Me.cmdback.Location = New System.Drawing.Point(440, 635)
        Me.cmdback.Name = "cmdback"
        Me.cmdback.Size = New System.Drawing.Size(112, 40)
        Me.cmdback.TabIndex = 7
        Me.cmdback.Text = "Back"
        '
        'cmdnext
        '
        Me.cmdnext.Location = New System.Drawing.Point(558, 635)
        Me.cmdnext.Name = "cmdnext"
        Me.cmdnext.Size = New System.Drawing.Size(112, 40)
        Me.cmdnext.TabIndex = 8
        Me.cmdnext.Text = "Next"
        '
        'frablanketrvalue
        '
        Me.frablanketrvalue.Controls.Add(Me.lblformRvalueunits)
        Me.frablanketrvalue.Controls.Add(Me.nudformRvalue)
        Me.frablanketrvalue.Controls.Add(Me.lblforminsulation)
        Me.frablanketrvalue.Controls.Add(Me.lblrvalueunits)
        Me.frablanketrvalue.Controls.Add(Me.nudrvalue)
        Me.frablanketrvalue.Controls.Add(Me.lblrvaluedescription)
        Me.frablanketrvalue.Location = New System.Drawing.Point(3, 373)
        Me.frablanketrvalue.Name = "frablanketrvalue"
        Me.frablanketrvalue.Size = New System.Drawing.Size(337, 146)
        Me.frablanketrvalue.TabIndex = 5
        Me.frablanketrvalue.TabStop = False
        Me.frablanketrvalue.Text = "Insulation R-Value"
        '
        'lblformRvalueunits
        '
        Me.lblformRvalueunits.AutoSize = True
        Me.lblformRvalueunits.Location = New System.Drawing.Point(197, 85)
        Me.lblformRvalueunits.Name = "lblformRvalueunits"
        Me.lblformRvalueunits.Size = New System.Drawing.Size(48, 13)
        Me.lblformRvalueunits.TabIndex = 5
        Me.lblformRvalueunits.Text = "m²-°C/W"
        '
        'nudformRvalue
        '
        Me.nudformRvalue.DecimalPlaces = 2
        Me.nudformRvalue.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudformRvalue.Location = New System.Drawing.Point(147, 83)
        Me.nudformRvalue.Maximum = New Decimal(New Integer() {70, 0, 0, 0})
        Me.nudformRvalue.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudformRvalue.Name = "nudformRvalue"
        Me.nudformRvalue.Size = New System.Drawing.Size(45, 20)
        Me.nudformRvalue.TabIndex = 4
        Me.nudformRvalue.Value = New Decimal(New Integer() {346, 0, 0, 65536})
        '
        'lblforminsulation
        '
        Me.lblforminsulation.Location = New System.Drawing.Point(17, 78)
        Me.lblforminsulation.Name = "lblforminsulation"
        Me.lblforminsulation.Size = New System.Drawing.Size(131, 41)
        Me.lblforminsulation.TabIndex = 3
        Me.lblforminsulation.Text = "Form Insulation R-Value (Thickness / Thermal Conductivity)"
        '
        'lblrvalueunits
        '
        Me.lblrvalueunits.AutoSize = True
        Me.lblrvalueunits.Location = New System.Drawing.Point(198, 28)
        Me.lblrvalueunits.Name = "lblrvalueunits"
        Me.lblrvalueunits.Size = New System.Drawing.Size(48, 13)
        Me.lblrvalueunits.TabIndex = 2
        Me.lblrvalueunits.Text = "m²-°C/W"
        '
        'nudrvalue
        '
        Me.nudrvalue.DecimalPlaces = 2
        Me.nudrvalue.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudrvalue.Location = New System.Drawing.Point(147, 28)
        Me.nudrvalue.Maximum = New Decimal(New Integer() {70, 0, 0, 0})
        Me.nudrvalue.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudrvalue.Name = "nudrvalue"
        Me.nudrvalue.Size = New System.Drawing.Size(45, 20)
        Me.nudrvalue.TabIndex = 1
        Me.nudrvalue.Value = New Decimal(New Integer() {349, 0, 0, 65536})
        '
        'lblrvaluedescription
        '
        Me.lblrvaluedescription.Location = New System.Drawing.Point(18, 21)
        Me.lblrvaluedescription.Name = "lblrvaluedescription"
        Me.lblrvaluedescription.Size = New System.Drawing.Size(134, 41)
        Me.lblrvaluedescription.TabIndex = 0
        Me.lblrvaluedescription.Text = "Blanket R-Value (Thickness / Thermal Conductivity)"
        '
        'frafootinginputs
        '
        Me.frafootinginputs.Controls.Add(Me.nudblankettime)
        Me.frafootinginputs.Controls.Add(Me.nudsealslabage)
        Me.frafootinginputs.Controls.Add(Me.lblsealslabageunits)
        Me.frafootinginputs.Controls.Add(Me.lblsealslabage)
        Me.frafootinginputs.Controls.Add(Me.cbosubbase)
        Me.frafootinginputs.Controls.Add(Me.chkfootingsidesshaded)
        Me.frafootinginputs.Controls.Add(Me.lblprecastformthicknessunits)
        Me.frafootinginputs.Controls.Add(Me.lblprecastformthickness)
        Me.frafootinginputs.Controls.Add(Me.txtprecastformthickness)
        Me.frafootinginputs.Controls.Add(Me.lblcapbottom)
        Me.frafootinginputs.Controls.Add(Me.cbocapbottom)
        Me.frafootinginputs.Controls.Add(Me.chkfootblackplastic)
        Me.frafootinginputs.Controls.Add(Me.lblblankettimeunits)
        Me.frafootinginputs.Controls.Add(Me.lblblankettime)
        Me.frafootinginputs.Controls.Add(Me.lblsubbase)
        Me.frafootinginputs.Controls.Add(Me.chkfootclear)
        Me.frafootinginputs.Controls.Add(Me.lbltopcure)
        Me.frafootinginputs.Location = New System.Drawing.Point(3, 1020)
        Me.frafootinginputs.Name = "frafootinginputs"
        Me.frafootinginputs.Size = New System.Drawing.Size(305, 303)
        Me.frafootinginputs.TabIndex = 10
        Me.frafootinginputs.TabStop = False
        Me.frafootinginputs.Text = "Footing Inputs"
        '
        'nudblankettime
        '
        Me.nudblankettime.Location = New System.Drawing.Point(173, 184)
        Me.nudblankettime.Maximum = New Decimal(New Integer() {22, 0, 0, 0})
        Me.nudblankettime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudblankettime.Name = "nudblankettime"
        Me.nudblankettime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.nudblankettime.Size = New System.Drawing.Size(50, 20)
        Me.nudblankettime.TabIndex = 23
        Me.nudblankettime.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'nudsealslabage
        '
        Me.nudsealslabage.Location = New System.Drawing.Point(192, 266)
        Me.nudsealslabage.Maximum = New Decimal(New Integer() {336, 0, 0, 0})
        Me.nudsealslabage.Minimum = New Decimal(New Integer() {22, 0, 0, 0})
        Me.nudsealslabage.Name = "nudsealslabage"
        Me.nudsealslabage.Size = New System.Drawing.Size(45, 20)
        Me.nudsealslabage.TabIndex = 22
        Me.nudsealslabage.Value = New Decimal(New Integer() {48, 0, 0, 0})
        '
        'lblsealslabageunits
        '
        Me.lblsealslabageunits.AutoSize = True
        Me.lblsealslabageunits.Location = New System.Drawing.Point(240, 266)
        Me.lblsealslabageunits.Name = "lblsealslabageunits"
        Me.lblsealslabageunits.Size = New System.Drawing.Size(21, 13)
        Me.lblsealslabageunits.TabIndex = 21
        Me.lblsealslabageunits.Text = "hrs"
        '
        'lblsealslabage
        '
        Me.lblsealslabage.AutoSize = True
        Me.lblsealslabage.Location = New System.Drawing.Point(8, 266)
        Me.lblsealslabage.Name = "lblsealslabage"
        Me.lblsealslabage.Size = New System.Drawing.Size(177, 13)
        Me.lblsealslabage.TabIndex = 19
        Me.lblsealslabage.Text = "Seal Slab Age when Footing Placed"
        '
        'cbosubbase
        '
        Me.cbosubbase.Location = New System.Drawing.Point(63, 48)
        Me.cbosubbase.Name = "cbosubbase"
        Me.cbosubbase.Size = New System.Drawing.Size(160, 21)
        Me.cbosubbase.TabIndex = 2
        '
        'chkfootingsidesshaded
        '
        Me.chkfootingsidesshaded.Location = New System.Drawing.Point(13, 229)
        Me.chkfootingsidesshaded.Name = "chkfootingsidesshaded"
        Me.chkfootingsidesshaded.Size = New System.Drawing.Size(234, 21)
        Me.chkfootingsidesshaded.TabIndex = 13
        Me.chkfootingsidesshaded.Text = "Footing Sides Shaded"
        '
        'lblprecastformthicknessunits
        '
        Me.lblprecastformthicknessunits.AutoSize = True
        Me.lblprecastformthicknessunits.Location = New System.Drawing.Point(257, 88)
        Me.lblprecastformthicknessunits.Name = "lblprecastformthicknessunits"
        Me.lblprecastformthicknessunits.Size = New System.Drawing.Size(13, 13)
        Me.lblprecastformthicknessunits.TabIndex = 6
        Me.lblprecastformthicknessunits.Text = "ft"
        Me.lblprecastformthicknessunits.Visible = False
        '
        'lblprecastformthickness
        '
        Me.lblprecastformthickness.AutoSize = True
        Me.lblprecastformthickness.Location = New System.Drawing.Point(17, 88)
        Me.lblprecastformthickness.Name = "lblprecastformthickness"
        Me.lblprecastformthickness.Size = New System.Drawing.Size(180, 13)
        Me.lblprecastformthickness.TabIndex = 4
        Me.lblprecastformthickness.Text = "Precast Concrete Section Thickness"
        Me.lblprecastformthickness.Visible = False
        '
        'txtprecastformthickness
        '
        Me.txtprecastformthickness.Location = New System.Drawing.Point(208, 88)
        Me.txtprecastformthickness.Name = "txtprecastformthickness"
        Me.txtprecastformthickness.Size = New System.Drawing.Size(40, 20)
        Me.txtprecastformthickness.TabIndex = 5
        Me.txtprecastformthickness.Visible = False
        '
        'lblcapbottom
        '
        Me.lblcapbottom.Location = New System.Drawing.Point(32, 24)
        Me.lblcapbottom.Name = "lblcapbottom"
        Me.lblcapbottom.Size = New System.Drawing.Size(225, 31)
        Me.lblcapbottom.TabIndex = 0
        Me.lblcapbottom.Text = "What type of material is used for the form bottom?"
        Me.lblcapbottom.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblcapbottom.Visible = False
        '
        'cbocapbottom
        '
        Me.cbocapbottom.Location = New System.Drawing.Point(63, 62)
        Me.cbocapbottom.Name = "cbocapbottom"
        Me.cbocapbottom.Size = New System.Drawing.Size(160, 21)
        Me.cbocapbottom.TabIndex = 3
        Me.cbocapbottom.Visible = False
        '
        'chkfootblackplastic
        '
        Me.chkfootblackplastic.Location = New System.Drawing.Point(182, 141)
        Me.chkfootblackplastic.Name = "chkfootblackplastic"
        Me.chkfootblackplastic.Size = New System.Drawing.Size(105, 24)
        Me.chkfootblackplastic.TabIndex = 9
        Me.chkfootblackplastic.Text = "Black Plastic"
        '
        'lblblankettimeunits
        '
        Me.lblblankettimeunits.Location = New System.Drawing.Point(223, 184)
        Me.lblblankettimeunits.Name = "lblblankettimeunits"
        Me.lblblankettimeunits.Size = New System.Drawing.Size(25, 24)
        Me.lblblankettimeunits.TabIndex = 12
        Me.lblblankettimeunits.Text = "hrs"
        '
        'lblblankettime
        '
        Me.lblblankettime.Location = New System.Drawing.Point(8, 184)
        Me.lblblankettime.Name = "lblblankettime"
        Me.lblblankettime.Size = New System.Drawing.Size(160, 32)
        Me.lblblankettime.TabIndex = 10
        Me.lblblankettime.Text = "Concrete age when cure blanket is placed"
        '
        'lblsubbase
        '
        Me.lblsubbase.Location = New System.Drawing.Point(72, 24)
        Me.lblsubbase.Name = "lblsubbase"
        Me.lblsubbase.Size = New System.Drawing.Size(128, 24)
        Me.lblsubbase.TabIndex = 1
        Me.lblsubbase.Text = "Type of footing subbase"
        '
        'chkfootclear
        '
        Me.chkfootclear.Location = New System.Drawing.Point(7, 141)
        Me.chkfootclear.Name = "chkfootclear"
        Me.chkfootclear.Size = New System.Drawing.Size(183, 24)
        Me.chkfootclear.TabIndex = 8
        Me.chkfootclear.Text = "White or Clear Plastic"
        '
        'lbltopcure
        '
        Me.lbltopcure.Location = New System.Drawing.Point(23, 112)
        Me.lbltopcure.Name = "lbltopcure"
        Me.lbltopcure.Size = New System.Drawing.Size(265, 40)
        Me.lbltopcure.TabIndex = 7
        Me.lbltopcure.Text = "Select the correct items to be used along with the cure blanket"
        '
        'fraformliner
        '
        Me.fraformliner.Controls.Add(Me.chkdepthformliner)
        Me.fraformliner.Controls.Add(Me.chkwidthformliner)
        Me.fraformliner.Controls.Add(Me.Label1)
        Me.fraformliner.Location = New System.Drawing.Point(3, 511)
        Me.fraformliner.Name = "fraformliner"
        Me.fraformliner.Size = New System.Drawing.Size(305, 111)
        Me.fraformliner.TabIndex = 11
        Me.fraformliner.TabStop = False
        Me.fraformliner.Text = "Form Liners"
        '
        'chkdepthformliner
        '
        Me.chkdepthformliner.Location = New System.Drawing.Point(160, 56)
        Me.chkdepthformliner.Name = "chkdepthformliner"
        Me.chkdepthformliner.Size = New System.Drawing.Size(103, 24)
        Me.chkdepthformliner.TabIndex = 2
        Me.chkdepthformliner.Text = "Depth"
        '
        'chkwidthformliner
        '
        Me.chkwidthformliner.Location = New System.Drawing.Point(17, 56)
        Me.chkwidthformliner.Name = "chkwidthformliner"
        Me.chkwidthformliner.Size = New System.Drawing.Size(103, 24)
        Me.chkwidthformliner.TabIndex = 1
        Me.chkwidthformliner.Text = "Width"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(17, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(263, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Check which sides have form liners"
        '
        'fraafterstripped
        '
        Me.fraafterstripped.Controls.Add(Me.lblhrs)
        Me.fraafterstripped.Controls.Add(Me.txtdelay)
        Me.fraafterstripped.Controls.Add(Me.lblafterdelay)
        Me.fraafterstripped.Controls.Add(Me.chkclearplastic)
        Me.fraafterstripped.Controls.Add(Me.chkblackplastic)
        Me.fraafterstripped.Controls.Add(Me.chkwetblanket)
        Me.fraafterstripped.Controls.Add(Me.chkcure)
        Me.fraafterstripped.Controls.Add(Me.lblafterforms)
        Me.fraafterstripped.Location = New System.Drawing.Point(3, 628)
        Me.fraafterstripped.Name = "fraafterstripped"
        Me.fraafterstripped.Size = New System.Drawing.Size(305, 169)
        Me.fraafterstripped.TabIndex = 9
        Me.fraafterstripped.TabStop = False
        Me.fraafterstripped.Text = "After Forms Are Stripped"
        '
        'lblhrs
        '
        Me.lblhrs.Location = New System.Drawing.Point(263, 128)
        Me.lblhrs.Name = "lblhrs"
        Me.lblhrs.Size = New System.Drawing.Size(25, 24)
        Me.lblhrs.TabIndex = 7
        Me.lblhrs.Text = "hrs"
        '
        'txtdelay
        '
        Me.txtdelay.Location = New System.Drawing.Point(210, 128)
        Me.txtdelay.Name = "txtdelay"
        Me.txtdelay.Size = New System.Drawing.Size(48, 20)
        Me.txtdelay.TabIndex = 6
        '
        'lblafterdelay
        '
        Me.lblafterdelay.Location = New System.Drawing.Point(8, 128)
        Me.lblafterdelay.Name = "lblafterdelay"
        Me.lblafterdelay.Size = New System.Drawing.Size(175, 32)
        Me.lblafterdelay.TabIndex = 5
        Me.lblafterdelay.Text = "Time between form removal and curing method applied"
        '
        'chkclearplastic
        '
        Me.chkclearplastic.Location = New System.Drawing.Point(160, 96)
        Me.chkclearplastic.Name = "chkclearplastic"
        Me.chkclearplastic.Size = New System.Drawing.Size(137, 24)
        Me.chkclearplastic.TabIndex = 4
        Me.chkclearplastic.Text = "White or Clear Plastic"
        '
        'chkblackplastic
        '
        Me.chkblackplastic.Location = New System.Drawing.Point(192, 64)
        Me.chkblackplastic.Name = "chkblackplastic"
        Me.chkblackplastic.Size = New System.Drawing.Size(105, 24)
        Me.chkblackplastic.TabIndex = 2
        Me.chkblackplastic.Text = "Black Plastic"
        '
        'chkwetblanket
        '
        Me.chkwetblanket.Location = New System.Drawing.Point(17, 96)
        Me.chkwetblanket.Name = "chkwetblanket"
        Me.chkwetblanket.Size = New System.Drawing.Size(175, 24)
        Me.chkwetblanket.TabIndex = 3
        Me.chkwetblanket.Text = "Wet Curing Blanket"
        '
        'chkcure
        '
        Me.chkcure.Location = New System.Drawing.Point(17, 64)
        Me.chkcure.Name = "chkcure"
        Me.chkcure.Size = New System.Drawing.Size(166, 24)
        Me.chkcure.TabIndex = 1
        Me.chkcure.Text = "White Curing Compound"
        '
        'lblafterforms
        '
        Me.lblafterforms.Location = New System.Drawing.Point(23, 24)
        Me.lblafterforms.Name = "lblafterforms"
        Me.lblafterforms.Size = New System.Drawing.Size(265, 40)
        Me.lblafterforms.TabIndex = 0
        Me.lblafterforms.Text = "Select the correct combination of curing methods on concrete exposed after forms are stripped"
        '
        'frasurrounding
        '
        Me.frasurrounding.Controls.Add(Me.lbltempunits3)
        Me.frasurrounding.Controls.Add(Me.lbltempunits2)
        Me.frasurrounding.Controls.Add(Me.txtwatertemp)
        Me.frasurrounding.Controls.Add(Me.txtsoiltemp)
        Me.frasurrounding.Controls.Add(Me.lblwatertemp)
        Me.frasurrounding.Controls.Add(Me.lblsoiltemp)
        Me.frasurrounding.Location = New System.Drawing.Point(3, 525)
        Me.frasurrounding.Name = "frasurrounding"
        Me.frasurrounding.Size = New System.Drawing.Size(337, 104)
        Me.frasurrounding.TabIndex = 12
        Me.frasurrounding.TabStop = False
        Me.frasurrounding.Text = "Surrounding Temperature"
        '
        'lbltempunits3
        '
        Me.lbltempunits3.AutoSize = True
        Me.lbltempunits3.Location = New System.Drawing.Point(177, 64)
        Me.lbltempunits3.Name = "lbltempunits3"
        Me.lbltempunits3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbltempunits3.Size = New System.Drawing.Size(0, 13)
        Me.lbltempunits3.TabIndex = 5
        '
        'lbltempunits2
        '
        Me.lbltempunits2.AutoSize = True
        Me.lbltempunits2.Location = New System.Drawing.Point(177, 32)
        Me.lbltempunits2.Name = "lbltempunits2"
        Me.lbltempunits2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbltempunits2.Size = New System.Drawing.Size(0, 13)
        Me.lbltempunits2.TabIndex = 2
        '
        'txtwatertemp
        '
        Me.txtwatertemp.Location = New System.Drawing.Point(128, 64)
        Me.txtwatertemp.Name = "txtwatertemp"
        Me.txtwatertemp.Size = New System.Drawing.Size(40, 20)
        Me.txtwatertemp.TabIndex = 4
        '
        'txtsoiltemp
        '
        Me.txtsoiltemp.Location = New System.Drawing.Point(128, 32)
        Me.txtsoiltemp.Name = "txtsoiltemp"
        Me.txtsoiltemp.Size = New System.Drawing.Size(40, 20)
        Me.txtsoiltemp.TabIndex = 1
        '
        'lblwatertemp
        '
        Me.lblwatertemp.AutoSize = True
        Me.lblwatertemp.Location = New System.Drawing.Point(17, 64)
        Me.lblwatertemp.Name = "lblwatertemp"
        Me.lblwatertemp.Size = New System.Drawing.Size(99, 13)
        Me.lblwatertemp.TabIndex = 3
        Me.lblwatertemp.Text = "Water Temperature"
        '
        'lblsoiltemp
        '
        Me.lblsoiltemp.AutoSize = True
        Me.lblsoiltemp.Location = New System.Drawing.Point(17, 32)
        Me.lblsoiltemp.Name = "lblsoiltemp"
        Me.lblsoiltemp.Size = New System.Drawing.Size(87, 13)
        Me.lblsoiltemp.TabIndex = 0
        Me.lblsoiltemp.Text = "Soil Temperature"
        '
        'frabridgedeckinputs
        '
        Me.frabridgedeckinputs.Controls.Add(Me.nudblanketremovalage)
        Me.frabridgedeckinputs.Controls.Add(Me.Label5)
        Me.frabridgedeckinputs.Controls.Add(Me.Label8)
        Me.frabridgedeckinputs.Controls.Add(Me.nudconcremovalage)
        Me.frabridgedeckinputs.Controls.Add(Me.lblformremovalageunits)
        Me.frabridgedeckinputs.Controls.Add(Me.lblformremovalage)
        Me.frabridgedeckinputs.Controls.Add(Me.nudbridgeblankettime)
        Me.frabridgedeckinputs.Controls.Add(Me.lblbridgecure)
        Me.frabridgedeckinputs.Controls.Add(Me.chkblackbridgeplastic)
        Me.frabridgedeckinputs.Controls.Add(Me.Label6)
        Me.frabridgedeckinputs.Controls.Add(Me.Label7)
        Me.frabridgedeckinputs.Controls.Add(Me.chkwhitebridgeplastic)
        Me.frabridgedeckinputs.Location = New System.Drawing.Point(3, 803)
        Me.frabridgedeckinputs.Name = "frabridgedeckinputs"
        Me.frabridgedeckinputs.Size = New System.Drawing.Size(305, 211)
        Me.frabridgedeckinputs.TabIndex = 14
        Me.frabridgedeckinputs.TabStop = False
        Me.frabridgedeckinputs.Text = "Bridge Deck Inputs"
        '
        'nudblanketremovalage
        '
        Me.nudblanketremovalage.Location = New System.Drawing.Point(172, 142)
        Me.nudblanketremovalage.Maximum = New Decimal(New Integer() {337, 0, 0, 0})
        Me.nudblanketremovalage.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudblanketremovalage.Name = "nudblanketremovalage"
        Me.nudblanketremovalage.Size = New System.Drawing.Size(55, 20)
        Me.nudblanketremovalage.TabIndex = 21
        Me.nudblanketremovalage.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(232, 139)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(25, 24)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "hrs"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 139)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(160, 32)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Concrete age when cure blanket is removed"
        '
        'nudconcremovalage
        '
        Me.nudconcremovalage.Location = New System.Drawing.Point(172, 174)
        Me.nudconcremovalage.Maximum = New Decimal(New Integer() {337, 0, 0, 0})
        Me.nudconcremovalage.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudconcremovalage.Name = "nudconcremovalage"
        Me.nudconcremovalage.Size = New System.Drawing.Size(55, 20)
        Me.nudconcremovalage.TabIndex = 18
        Me.nudconcremovalage.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'lblformremovalageunits
        '
        Me.lblformremovalageunits.AutoSize = True
        Me.lblformremovalageunits.Location = New System.Drawing.Point(232, 179)
        Me.lblformremovalageunits.Name = "lblformremovalageunits"
        Me.lblformremovalageunits.Size = New System.Drawing.Size(21, 13)
        Me.lblformremovalageunits.TabIndex = 17
        Me.lblformremovalageunits.Text = "hrs"
        '
        'lblformremovalage
        '
        Me.lblformremovalage.AutoSize = True
        Me.lblformremovalage.Location = New System.Drawing.Point(8, 179)
        Me.lblformremovalage.Name = "lblformremovalage"
        Me.lblformremovalage.Size = New System.Drawing.Size(154, 13)
        Me.lblformremovalage.TabIndex = 15
        Me.lblformremovalage.Text = "Concrete age at Form Removal"
        '
        'nudbridgeblankettime
        '
        Me.nudbridgeblankettime.Location = New System.Drawing.Point(168, 102)
        Me.nudbridgeblankettime.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nudbridgeblankettime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudbridgeblankettime.Name = "nudbridgeblankettime"
        Me.nudbridgeblankettime.Size = New System.Drawing.Size(55, 20)
        Me.nudbridgeblankettime.TabIndex = 14
        Me.nudbridgeblankettime.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblbridgecure
        '
        Me.lblbridgecure.Location = New System.Drawing.Point(8, 20)
        Me.lblbridgecure.Name = "lblbridgecure"
        Me.lblbridgecure.Size = New System.Drawing.Size(279, 44)
        Me.lblbridgecure.TabIndex = 13
        Me.lblbridgecure.Text = "If a plastic layer is placed on top of the blanket, please check the type"
        '
        'chkblackbridgeplastic
        '
        Me.chkblackbridgeplastic.Location = New System.Drawing.Point(182, 67)
        Me.chkblackbridgeplastic.Name = "chkblackbridgeplastic"
        Me.chkblackbridgeplastic.Size = New System.Drawing.Size(105, 24)
        Me.chkblackbridgeplastic.TabIndex = 9
        Me.chkblackbridgeplastic.Text = "Black Plastic"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(228, 99)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 24)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "hrs"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(7, 99)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(160, 32)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Concrete age when cure blanket is placed"
        '
        'chkwhitebridgeplastic
        '
        Me.chkwhitebridgeplastic.Location = New System.Drawing.Point(7, 67)
        Me.chkwhitebridgeplastic.Name = "chkwhitebridgeplastic"
        Me.chkwhitebridgeplastic.Size = New System.Drawing.Size(183, 24)
        Me.chkwhitebridgeplastic.TabIndex = 8
        Me.chkwhitebridgeplastic.Text = "White or Clear Plastic"
        '
        'flpmemberspecific
        '
        Me.flpmemberspecific.Controls.Add(Me.fraprecast)
        Me.flpmemberspecific.Controls.Add(Me.frapavementcure)
        Me.flpmemberspecific.Controls.Add(Me.fraformliner)
        Me.flpmemberspecific.Controls.Add(Me.fraafterstripped)
        Me.flpmemberspecific.Controls.Add(Me.frabridgedeckinputs)
        Me.flpmemberspecific.Controls.Add(Me.frafootinginputs)
        Me.flpmemberspecific.Location = New System.Drawing.Point(358, 12)
        Me.flpmemberspecific.Name = "flpmemberspecific"
        Me.flpmemberspecific.Size = New System.Drawing.Size(404, 598)
        Me.flpmemberspecific.TabIndex = 16
        '
        'fraprecast
        '
        Me.fraprecast.Controls.Add(Me.nudprecastcuretime)
        Me.fraprecast.Controls.Add(Me.chkprecastblanket)
        Me.fraprecast.Controls.Add(Me.cboprecastsubbase)
        Me.fraprecast.Controls.Add(Me.chkcureonsides)
        Me.fraprecast.Controls.Add(Me.chkprecastblackplastic)
        Me.fraprecast.Controls.Add(Me.Label10)
        Me.fraprecast.Controls.Add(Me.Label11)
        Me.fraprecast.Controls.Add(Me.Label12)
        Me.fraprecast.Controls.Add(Me.chkprecastwhiteplastic)
        Me.fraprecast.Controls.Add(Me.Label13)
        Me.fraprecast.Location = New System.Drawing.Point(3, 3)
        Me.fraprecast.Name = "fraprecast"
        Me.fraprecast.Size = New System.Drawing.Size(305, 223)
        Me.fraprecast.TabIndex = 15
        Me.fraprecast.TabStop = False
        Me.fraprecast.Text = "Precast Concrete Inputs"
        '
        'nudprecastcuretime
        '
        Me.nudprecastcuretime.Location = New System.Drawing.Point(163, 182)
        Me.nudprecastcuretime.Maximum = New Decimal(New Integer() {336, 0, 0, 0})
        Me.nudprecastcuretime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudprecastcuretime.Name = "nudprecastcuretime"
        Me.nudprecastcuretime.Size = New System.Drawing.Size(55, 20)
        Me.nudprecastcuretime.TabIndex = 15
        Me.nudprecastcuretime.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chkprecastblanket
        '
        Me.chkprecastblanket.Location = New System.Drawing.Point(7, 141)
        Me.chkprecastblanket.Name = "chkprecastblanket"
        Me.chkprecastblanket.Size = New System.Drawing.Size(120, 24)
        Me.chkprecastblanket.TabIndex = 14
        Me.chkprecastblanket.Text = "Wet Curing Blanket"
        Me.chkprecastblanket.Visible = False
        '
        'cboprecastsubbase
        '
        Me.cboprecastsubbase.Location = New System.Drawing.Point(63, 45)
        Me.cboprecastsubbase.Name = "cboprecastsubbase"
        Me.cboprecastsubbase.Size = New System.Drawing.Size(160, 21)
        Me.cboprecastsubbase.TabIndex = 2
        Me.cboprecastsubbase.Visible = False
        '
        'chkcureonsides
        '
        Me.chkcureonsides.Location = New System.Drawing.Point(147, 140)
        Me.chkcureonsides.Name = "chkcureonsides"
        Me.chkcureonsides.Size = New System.Drawing.Size(156, 21)
        Me.chkcureonsides.TabIndex = 13
        Me.chkcureonsides.Text = "Blanket/ tarp used on sides"
        '
        'chkprecastblackplastic
        '
        Me.chkprecastblackplastic.Location = New System.Drawing.Point(182, 107)
        Me.chkprecastblackplastic.Name = "chkprecastblackplastic"
        Me.chkprecastblackplastic.Size = New System.Drawing.Size(105, 24)
        Me.chkprecastblackplastic.TabIndex = 9
        Me.chkprecastblackplastic.Text = "Black Plastic"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(223, 184)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(25, 24)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "hrs"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 184)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(160, 32)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Concrete age when cure method is started"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(72, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(128, 24)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Type of subbase"
        Me.Label12.Visible = False
        '
        'chkprecastwhiteplastic
        '
        Me.chkprecastwhiteplastic.Location = New System.Drawing.Point(7, 111)
        Me.chkprecastwhiteplastic.Name = "chkprecastwhiteplastic"
        Me.chkprecastwhiteplastic.Size = New System.Drawing.Size(183, 24)
        Me.chkprecastwhiteplastic.TabIndex = 8
        Me.chkprecastwhiteplastic.Text = "White or Clear Plastic"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(22, 82)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(265, 40)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "Select the combination of curing procedures used"
        '
        'frapavementcure
        '
        Me.frapavementcure.Controls.Add(Me.lblcuremethodcolor)
        Me.frapavementcure.Controls.Add(Me.cbocuremethodcolor)
        Me.frapavementcure.Controls.Add(Me.lblcureremovalunits)
        Me.frapavementcure.Controls.Add(Me.nudcureremoval)
        Me.frapavementcure.Controls.Add(Me.lblcureremoval)
        Me.frapavementcure.Controls.Add(Me.lbltimedelayunits)
        Me.frapavementcure.Controls.Add(Me.nudtimedelay)
        Me.frapavementcure.Controls.Add(Me.lbltimedelay)
        Me.frapavementcure.Controls.Add(Me.lblapplicationrateunits)
        Me.frapavementcure.Controls.Add(Me.nudapplicationrate)
        Me.frapavementcure.Controls.Add(Me.lblapplicationrate)
        Me.frapavementcure.Controls.Add(Me.lblpavementcure)
        Me.frapavementcure.Controls.Add(Me.cbopavementcure)
        Me.frapavementcure.Location = New System.Drawing.Point(3, 232)
        Me.frapavementcure.Name = "frapavementcure"
        Me.frapavementcure.Size = New System.Drawing.Size(305, 273)
        Me.frapavementcure.TabIndex = 13
        Me.frapavementcure.TabStop = False
        Me.frapavementcure.Text = "Pavement Curing"
        '
        'lblcuremethodcolor
        '
        Me.lblcuremethodcolor.AutoSize = True
        Me.lblcuremethodcolor.Location = New System.Drawing.Point(12, 237)
        Me.lblcuremethodcolor.Name = "lblcuremethodcolor"
        Me.lblcuremethodcolor.Size = New System.Drawing.Size(95, 13)
        Me.lblcuremethodcolor.TabIndex = 23
        Me.lblcuremethodcolor.Text = "Cure Method Color"
        '
        'cbocuremethodcolor
        '
        Me.cbocuremethodcolor.Items.AddRange(New Object() {"Light Gray", "Dark Gray", "White", "Yellow", "Silver", "Black"})
        Me.cbocuremethodcolor.Location = New System.Drawing.Point(120, 231)
        Me.cbocuremethodcolor.Name = "cbocuremethodcolor"
        Me.cbocuremethodcolor.Size = New System.Drawing.Size(160, 21)
        Me.cbocuremethodcolor.TabIndex = 22
        '
        'lblcureremovalunits
        '
        Me.lblcureremovalunits.AutoSize = True
        Me.lblcureremovalunits.Location = New System.Drawing.Point(222, 192)
        Me.lblcureremovalunits.Name = "lblcureremovalunits"
        Me.lblcureremovalunits.Size = New System.Drawing.Size(21, 13)
        Me.lblcureremovalunits.TabIndex = 10
        Me.lblcureremovalunits.Text = "hrs"
        '
        'nudcureremoval
        '
        Me.nudcureremoval.Location = New System.Drawing.Point(168, 192)
        Me.nudcureremoval.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudcureremoval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudcureremoval.Name = "nudcureremoval"
        Me.nudcureremoval.Size = New System.Drawing.Size(49, 20)
        Me.nudcureremoval.TabIndex = 9
        Me.nudcureremoval.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblcureremoval
        '
        Me.lblcureremoval.Location = New System.Drawing.Point(8, 192)
        Me.lblcureremoval.Name = "lblcureremoval"
        Me.lblcureremoval.Size = New System.Drawing.Size(144, 35)
        Me.lblcureremoval.TabIndex = 8
        Me.lblcureremoval.Text = "Time from paving to cure method removal"
        '
        'lbltimedelayunits
        '
        Me.lbltimedelayunits.AutoSize = True
        Me.lbltimedelayunits.Location = New System.Drawing.Point(222, 148)
        Me.lbltimedelayunits.Name = "lbltimedelayunits"
        Me.lbltimedelayunits.Size = New System.Drawing.Size(21, 13)
        Me.lbltimedelayunits.TabIndex = 7
        Me.lbltimedelayunits.Text = "hrs"
        '
        'nudtimedelay
        '
        Me.nudtimedelay.Location = New System.Drawing.Point(168, 148)
        Me.nudtimedelay.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudtimedelay.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudtimedelay.Name = "nudtimedelay"
        Me.nudtimedelay.Size = New System.Drawing.Size(49, 20)
        Me.nudtimedelay.TabIndex = 6
        Me.nudtimedelay.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lbltimedelay
        '
        Me.lbltimedelay.Location = New System.Drawing.Point(7, 148)
        Me.lbltimedelay.Name = "lbltimedelay"
        Me.lbltimedelay.Size = New System.Drawing.Size(143, 36)
        Me.lbltimedelay.TabIndex = 5
        Me.lbltimedelay.Text = "Time from paving to cure method application"
        '
        'lblapplicationrateunits
        '
        Me.lblapplicationrateunits.AutoSize = True
        Me.lblapplicationrateunits.Location = New System.Drawing.Point(222, 111)
        Me.lblapplicationrateunits.Name = "lblapplicationrateunits"
        Me.lblapplicationrateunits.Size = New System.Drawing.Size(52, 13)
        Me.lblapplicationrateunits.TabIndex = 4
        Me.lblapplicationrateunits.Text = "ft²/ gallon"
        Me.lblapplicationrateunits.Visible = False
        '
        'nudapplicationrate
        '
        Me.nudapplicationrate.Location = New System.Drawing.Point(168, 111)
        Me.nudapplicationrate.Name = "nudapplicationrate"
        Me.nudapplicationrate.Size = New System.Drawing.Size(49, 20)
        Me.nudapplicationrate.TabIndex = 3
        Me.nudapplicationrate.Visible = False
        '
        'lblapplicationrate
        '
        Me.lblapplicationrate.AutoSize = True
        Me.lblapplicationrate.Location = New System.Drawing.Point(8, 113)
        Me.lblapplicationrate.Name = "lblapplicationrate"
        Me.lblapplicationrate.Size = New System.Drawing.Size(85, 13)
        Me.lblapplicationrate.TabIndex = 2
        Me.lblapplicationrate.Text = "Application Rate"
        Me.lblapplicationrate.Visible = False
        '
        'lblpavementcure
        '
        Me.lblpavementcure.AutoSize = True
        Me.lblpavementcure.Location = New System.Drawing.Point(8, 32)
        Me.lblpavementcure.Name = "lblpavementcure"
        Me.lblpavementcure.Size = New System.Drawing.Size(254, 13)
        Me.lblpavementcure.TabIndex = 1
        Me.lblpavementcure.Text = "Please select the cure method used for the concrete"
        '
        'cbopavementcure
        '
        Me.cbopavementcure.FormattingEnabled = True
        Me.cbopavementcure.Items.AddRange(New Object() {"None", "Monomolecular Compound", "Single Coat Curing Compound", "Double Coat Curing Compound", "Clear Plastic Sheeting", "Black Plastic Sheeting", "Blanket"})
        Me.cbopavementcure.Location = New System.Drawing.Point(48, 66)
        Me.cbopavementcure.Name = "cbopavementcure"
        Me.cbopavementcure.Size = New System.Drawing.Size(209, 21)
        Me.cbopavementcure.TabIndex = 0
        '
        'flpgenericconstruction
        '
        Me.flpgenericconstruction.Controls.Add(Me.fraconcreteplacementtemp)
        Me.flpgenericconstruction.Controls.Add(Me.frastage1)
        Me.flpgenericconstruction.Controls.Add(Me.frablanketrvalue)
        Me.flpgenericconstruction.Controls.Add(Me.frasurrounding)
        Me.flpgenericconstruction.Location = New System.Drawing.Point(3, 12)
        Me.flpgenericconstruction.Name = "flpgenericconstruction"
        Me.flpgenericconstruction.Size = New System.Drawing.Size(350, 663)
        Me.flpgenericconstruction.TabIndex = 17
        '
        'formconstructioninputs
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1146, 1041)
        Me.Controls.Add(Me.flpgenericconstruction)
        Me.Controls.Add(Me.flpmemberspecific)
        Me.Controls.Add(Me.cmdback)
        Me.Controls.Add(Me.cmdnext)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formconstructioninputs"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Construction Inputs"
        Me.fraconcreteplacementtemp.ResumeLayout(False)
        Me.fraconcreteplacementtemp.PerformLayout()
        Me.frastage1.ResumeLayout(False)
        Me.frastage1.PerformLayout()
        CType(Me.nudremovalage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frablanketrvalue.ResumeLayout(False)
        Me.frablanketrvalue.PerformLayout()
        CType(Me.nudformRvalue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudrvalue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frafootinginputs.ResumeLayout(False)
        Me.frafootinginputs.PerformLayout()
        CType(Me.nudblankettime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudsealslabage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraformliner.ResumeLayout(False)
        Me.fraafterstripped.ResumeLayout(False)
        Me.fraafterstripped.PerformLayout()
        Me.frasurrounding.ResumeLayout(False)
        Me.frasurrounding.PerformLayout()
        Me.frabridgedeckinputs.ResumeLayout(False)
        Me.frabridgedeckinputs.PerformLayout()
        CType(Me.nudblanketremovalage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudconcremovalage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudbridgeblankettime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpmemberspecific.ResumeLayout(False)
        Me.fraprecast.ResumeLayout(False)
        CType(Me.nudprecastcuretime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frapavementcure.ResumeLayout(False)
        Me.frapavementcure.PerformLayout()
        CType(Me.nudcureremoval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtimedelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudapplicationrate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpgenericconstruction.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
