Partial Class formmaterialinputs
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formmaterialinputs))
        Me.fracementchemistry = New System.Windows.Forms.GroupBox()
        Me.nudCO2 = New System.Windows.Forms.NumericUpDown()
        Me.lblCO2 = New System.Windows.Forms.Label()
        Me.frabogue = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtK2O = New System.Windows.Forms.TextBox()
        Me.txtC3S = New System.Windows.Forms.TextBox()
        Me.txtC2S = New System.Windows.Forms.TextBox()
        Me.txtC3A = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtC4AF = New System.Windows.Forms.TextBox()
        Me.lblC3S = New System.Windows.Forms.Label()
        Me.txtCaO = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSO3 = New System.Windows.Forms.TextBox()
        Me.lblC2S = New System.Windows.Forms.Label()
        Me.txtMgO = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblC3A = New System.Windows.Forms.Label()
        Me.lblC4AF = New System.Windows.Forms.Label()
        Me.lblNa2O = New System.Windows.Forms.Label()
        Me.lblCaO = New System.Windows.Forms.Label()
        Me.txtNa2O = New System.Windows.Forms.TextBox()
        Me.lblSO3 = New System.Windows.Forms.Label()
        Me.lblMgO = New System.Windows.Forms.Label()
        Me.cbomanualcement = New System.Windows.Forms.CheckBox()
        Me.lblcementtype = New System.Windows.Forms.Label()
        Me.cbocementtype = New System.Windows.Forms.ComboBox()
        Me.lblblaine = New System.Windows.Forms.Label()
        Me.txtblaine = New System.Windows.Forms.TextBox()
        Me.fraRietveld = New System.Windows.Forms.GroupBox()
        Me.nudAnhydrite = New System.Windows.Forms.NumericUpDown()
        Me.lblAnhydrite = New System.Windows.Forms.Label()
        Me.nudBassanite = New System.Windows.Forms.NumericUpDown()
        Me.lblbassanite = New System.Windows.Forms.Label()
        Me.nudcalcite = New System.Windows.Forms.NumericUpDown()
        Me.nudarcanite = New System.Windows.Forms.NumericUpDown()
        Me.nudpericlase = New System.Windows.Forms.NumericUpDown()
        Me.nudgypsum = New System.Windows.Forms.NumericUpDown()
        Me.nudferrite = New System.Windows.Forms.NumericUpDown()
        Me.nudaluminate = New System.Windows.Forms.NumericUpDown()
        Me.nudbelite = New System.Windows.Forms.NumericUpDown()
        Me.nudalite = New System.Windows.Forms.NumericUpDown()
        Me.lblalite = New System.Windows.Forms.Label()
        Me.lblbelite = New System.Windows.Forms.Label()
        Me.lblaluminate = New System.Windows.Forms.Label()
        Me.lblferrite = New System.Windows.Forms.Label()
        Me.lblcalcite = New System.Windows.Forms.Label()
        Me.lblgypsum = New System.Windows.Forms.Label()
        Me.lblpericlase = New System.Windows.Forms.Label()
        Me.lblarcanite = New System.Windows.Forms.Label()
        Me.frahydrationproperties = New System.Windows.Forms.GroupBox()
        Me.nudHu = New System.Windows.Forms.NumericUpDown()
        Me.nudalpha = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nudbeta = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudtau = New System.Windows.Forms.NumericUpDown()
        Me.lblalphauunits = New System.Windows.Forms.Label()
        Me.nudactivationenergy = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblactunits = New System.Windows.Forms.Label()
        Me.lblbeta = New System.Windows.Forms.Label()
        Me.lbltau = New System.Windows.Forms.Label()
        Me.lblactivationenergy = New System.Windows.Forms.Label()
        Me.lblalphau = New System.Windows.Forms.Label()
        Me.cbomanualhydration = New System.Windows.Forms.CheckBox()
        Me.fraaggregate = New System.Windows.Forms.GroupBox()
        Me.lblCp = New System.Windows.Forms.Label()
        Me.lblCpunits = New System.Windows.Forms.Label()
        Me.nudaggregateCp = New System.Windows.Forms.NumericUpDown()
        Me.lblk = New System.Windows.Forms.Label()
        Me.lblkunits = New System.Windows.Forms.Label()
        Me.nudconcretek = New System.Windows.Forms.NumericUpDown()
        Me.lblCTE = New System.Windows.Forms.Label()
        Me.lblCTEunits = New System.Windows.Forms.Label()
        Me.nudCTE = New System.Windows.Forms.NumericUpDown()
        Me.chkmanualCTE = New System.Windows.Forms.CheckBox()
        Me.lblpercentfineagg = New System.Windows.Forms.Label()
        Me.nudsecondfinepercent = New System.Windows.Forms.NumericUpDown()
        Me.nudfirstfinepercent = New System.Windows.Forms.NumericUpDown()
        Me.nudthirdcoarsepercent = New System.Windows.Forms.NumericUpDown()
        Me.nudsecondcoarsepercent = New System.Windows.Forms.NumericUpDown()
        Me.lblpercentcoarse = New System.Windows.Forms.Label()
        Me.nudfirstcoarsepercent = New System.Windows.Forms.NumericUpDown()
        Me.lblsecondfineagg = New System.Windows.Forms.Label()
        Me.cbosecondfineagg = New System.Windows.Forms.ComboBox()
        Me.lblnumfineagg = New System.Windows.Forms.Label()
        Me.cbonumfineagg = New System.Windows.Forms.ComboBox()
        Me.lblthirdcoarseagg = New System.Windows.Forms.Label()
        Me.cbothirdcoarseagg = New System.Windows.Forms.ComboBox()
        Me.lblsecondcoarseagg = New System.Windows.Forms.Label()
        Me.cbosecondcoarseagg = New System.Windows.Forms.ComboBox()
        Me.lblnumcoarseagg = New System.Windows.Forms.Label()
        Me.cbonumcoarseagg = New System.Windows.Forms.ComboBox()
        Me.lblfineagg = New System.Windows.Forms.Label()
        Me.lblcoarseagg = New System.Windows.Forms.Label()
        Me.cbofineaggtype = New System.Windows.Forms.ComboBox()
        Me.cbocoarseaggtype = New System.Windows.Forms.ComboBox()
        Me.cmdback = New System.Windows.Forms.Button()
        Me.cmdnext = New System.Windows.Forms.Button()
        Me.frasealhydrationparameters = New System.Windows.Forms.GroupBox()
        Me.nudsealactenergy = New System.Windows.Forms.NumericUpDown()
        Me.lblsealactenergyunits = New System.Windows.Forms.Label()
        Me.lblsealactenergy = New System.Windows.Forms.Label()
        Me.nudsealHu = New System.Windows.Forms.NumericUpDown()
        Me.nudsealalphau = New System.Windows.Forms.NumericUpDown()
        Me.nudsealbeta = New System.Windows.Forms.NumericUpDown()
        Me.nudsealtau = New System.Windows.Forms.NumericUpDown()
        Me.lblsealHuunits = New System.Windows.Forms.Label()
        Me.lblsealHu = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblsealtauunits = New System.Windows.Forms.Label()
        Me.lblsealbeta = New System.Windows.Forms.Label()
        Me.lblsealtau = New System.Windows.Forms.Label()
        Me.lblsealalphau = New System.Windows.Forms.Label()
        Me.chksealmanualhydration = New System.Windows.Forms.CheckBox()
        Me.fracementchemistry.SuspendLayout()
        CType(Me.nudCO2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frabogue.SuspendLayout()
        Me.fraRietveld.SuspendLayout()
        CType(Me.nudAnhydrite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBassanite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudcalcite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudarcanite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudpericlase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudgypsum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudferrite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudaluminate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudbelite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudalite, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frahydrationproperties.SuspendLayout()
        CType(Me.nudHu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudalpha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudbeta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudtau, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudactivationenergy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraaggregate.SuspendLayout()
        CType(Me.nudaggregateCp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudconcretek, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCTE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudsecondfinepercent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudfirstfinepercent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudthirdcoarsepercent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudsecondcoarsepercent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudfirstcoarsepercent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frasealhydrationparameters.SuspendLayout()
        CType(Me.nudsealactenergy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudsealHu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudsealalphau, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudsealbeta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudsealtau, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fracementchemistry
        '
        Me.fracementchemistry.Controls.Add(Me.nudCO2)
        Me.fracementchemistry.Controls.Add(Me.lblCO2)
        Me.fracementchemistry.Controls.Add(Me.frabogue)
        Me.fracementchemistry.Controls.Add(Me.cbomanualcement)
        Me.fracementchemistry.Controls.Add(Me.lblcementtype)
        Me.fracementchemistry.Controls.Add(Me.cbocementtype)
        Me.fracementchemistry.Controls.Add(Me.lblblaine)
        Me.fracementchemistry.Controls.Add(Me.txtblaine)
        Me.fracementchemistry.Controls.Add(Me.fraRietveld)
        Me.fracementchemistry.Location = New System.Drawing.Point(13, 23)
        Me.fracementchemistry.Name = "fracementchemistry"
        Me.fracementchemistry.Size = New System.Drawing.Size(1048, 237)
        Me.fracementchemistry.TabIndex = 0
        Me.fracementchemistry.TabStop = False
        Me.fracementchemistry.Text = "Cement Chemical/Physical Properties"
        '
        'nudCO2
        '
        Me.nudCO2.DecimalPlaces = 2
        Me.nudCO2.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudCO2.Location = New System.Drawing.Point(803, 82)
        Me.nudCO2.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudCO2.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudCO2.Name = "nudCO2"
        Me.nudCO2.Size = New System.Drawing.Size(77, 26)
        Me.nudCO2.TabIndex = 31
        Me.nudCO2.Value = New Decimal(New Integer() {1, 0, 0, 131072})
        '
        'lblCO2
        '
        Me.lblCO2.AutoSize = True
        Me.lblCO2.Location = New System.Drawing.Point(749, 47)
        Me.lblCO2.Name = "lblCO2"
        Me.lblCO2.Size = New System.Drawing.Size(171, 20)
        Me.lblCO2.TabIndex = 30
        Me.lblCO2.Text = "Tons CO2/Tons Clinker"
        '
        'frabogue
        '
        Me.frabogue.Controls.Add(Me.Label3)
        Me.frabogue.Controls.Add(Me.Label9)
        Me.frabogue.Controls.Add(Me.txtK2O)
        Me.frabogue.Controls.Add(Me.txtC3S)
        Me.frabogue.Controls.Add(Me.txtC2S)
        Me.frabogue.Controls.Add(Me.txtC3A)
        Me.frabogue.Controls.Add(Me.Label2)
        Me.frabogue.Controls.Add(Me.txtC4AF)
        Me.frabogue.Controls.Add(Me.lblC3S)
        Me.frabogue.Controls.Add(Me.txtCaO)
        Me.frabogue.Controls.Add(Me.Label4)
        Me.frabogue.Controls.Add(Me.txtSO3)
        Me.frabogue.Controls.Add(Me.lblC2S)
        Me.frabogue.Controls.Add(Me.txtMgO)
        Me.frabogue.Controls.Add(Me.Label6)
        Me.frabogue.Controls.Add(Me.Label5)
        Me.frabogue.Controls.Add(Me.lblC3A)
        Me.frabogue.Controls.Add(Me.lblC4AF)
        Me.frabogue.Controls.Add(Me.lblNa2O)
        Me.frabogue.Controls.Add(Me.lblCaO)
        Me.frabogue.Controls.Add(Me.txtNa2O)
        Me.frabogue.Controls.Add(Me.lblSO3)
        Me.frabogue.Controls.Add(Me.lblMgO)
        Me.frabogue.Location = New System.Drawing.Point(10, 114)
        Me.frabogue.Name = "frabogue"
        Me.frabogue.Size = New System.Drawing.Size(774, 114)
        Me.frabogue.TabIndex = 28
        Me.frabogue.TabStop = False
        Me.frabogue.Text = "Bogue Calculated Values (%)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(38, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 17)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "3"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(696, 31)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 20)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "K2O"
        '
        'txtK2O
        '
        Me.txtK2O.Location = New System.Drawing.Point(696, 66)
        Me.txtK2O.Name = "txtK2O"
        Me.txtK2O.Size = New System.Drawing.Size(64, 26)
        Me.txtK2O.TabIndex = 27
        '
        'txtC3S
        '
        Me.txtC3S.Location = New System.Drawing.Point(13, 66)
        Me.txtC3S.Name = "txtC3S"
        Me.txtC3S.Size = New System.Drawing.Size(64, 26)
        Me.txtC3S.TabIndex = 5
        '
        'txtC2S
        '
        Me.txtC2S.Location = New System.Drawing.Point(102, 66)
        Me.txtC2S.Name = "txtC2S"
        Me.txtC2S.Size = New System.Drawing.Size(64, 26)
        Me.txtC2S.TabIndex = 8
        '
        'txtC3A
        '
        Me.txtC3A.Location = New System.Drawing.Point(192, 66)
        Me.txtC3A.Name = "txtC3A"
        Me.txtC3A.Size = New System.Drawing.Size(64, 26)
        Me.txtC3A.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(499, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 17)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "3"
        '
        'txtC4AF
        '
        Me.txtC4AF.Location = New System.Drawing.Point(282, 66)
        Me.txtC4AF.Name = "txtC4AF"
        Me.txtC4AF.Size = New System.Drawing.Size(64, 26)
        Me.txtC4AF.TabIndex = 14
        '
        'lblC3S
        '
        Me.lblC3S.AutoSize = True
        Me.lblC3S.BackColor = System.Drawing.Color.Transparent
        Me.lblC3S.Location = New System.Drawing.Point(19, 31)
        Me.lblC3S.Name = "lblC3S"
        Me.lblC3S.Size = New System.Drawing.Size(51, 20)
        Me.lblC3S.TabIndex = 3
        Me.lblC3S.Text = "C     S"
        '
        'txtCaO
        '
        Me.txtCaO.Location = New System.Drawing.Point(371, 66)
        Me.txtCaO.Name = "txtCaO"
        Me.txtCaO.Size = New System.Drawing.Size(64, 26)
        Me.txtCaO.TabIndex = 16
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(128, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 17)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "2"
        '
        'txtSO3
        '
        Me.txtSO3.Location = New System.Drawing.Point(461, 66)
        Me.txtSO3.Name = "txtSO3"
        Me.txtSO3.Size = New System.Drawing.Size(64, 26)
        Me.txtSO3.TabIndex = 19
        '
        'lblC2S
        '
        Me.lblC2S.AutoSize = True
        Me.lblC2S.BackColor = System.Drawing.Color.Transparent
        Me.lblC2S.Location = New System.Drawing.Point(104, 31)
        Me.lblC2S.Name = "lblC2S"
        Me.lblC2S.Size = New System.Drawing.Size(55, 20)
        Me.lblC2S.TabIndex = 6
        Me.lblC2S.Text = "C      S"
        '
        'txtMgO
        '
        Me.txtMgO.Location = New System.Drawing.Point(550, 66)
        Me.txtMgO.Name = "txtMgO"
        Me.txtMgO.Size = New System.Drawing.Size(64, 26)
        Me.txtMgO.TabIndex = 21
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(296, 42)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(16, 17)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "4"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(218, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 17)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "3"
        '
        'lblC3A
        '
        Me.lblC3A.AutoSize = True
        Me.lblC3A.BackColor = System.Drawing.Color.Transparent
        Me.lblC3A.Location = New System.Drawing.Point(200, 31)
        Me.lblC3A.Name = "lblC3A"
        Me.lblC3A.Size = New System.Drawing.Size(51, 20)
        Me.lblC3A.TabIndex = 9
        Me.lblC3A.Text = "C     A"
        '
        'lblC4AF
        '
        Me.lblC4AF.AutoSize = True
        Me.lblC4AF.BackColor = System.Drawing.Color.Transparent
        Me.lblC4AF.Location = New System.Drawing.Point(275, 31)
        Me.lblC4AF.Name = "lblC4AF"
        Me.lblC4AF.Size = New System.Drawing.Size(65, 20)
        Me.lblC4AF.TabIndex = 12
        Me.lblC4AF.Text = "C      AF"
        '
        'lblNa2O
        '
        Me.lblNa2O.AutoSize = True
        Me.lblNa2O.Location = New System.Drawing.Point(621, 31)
        Me.lblNa2O.Name = "lblNa2O"
        Me.lblNa2O.Size = New System.Drawing.Size(50, 20)
        Me.lblNa2O.TabIndex = 24
        Me.lblNa2O.Text = "Na2O"
        '
        'lblCaO
        '
        Me.lblCaO.AutoSize = True
        Me.lblCaO.BackColor = System.Drawing.Color.Transparent
        Me.lblCaO.Location = New System.Drawing.Point(358, 31)
        Me.lblCaO.Name = "lblCaO"
        Me.lblCaO.Size = New System.Drawing.Size(78, 20)
        Me.lblCaO.TabIndex = 15
        Me.lblCaO.Text = "Free CaO"
        '
        'txtNa2O
        '
        Me.txtNa2O.Location = New System.Drawing.Point(621, 66)
        Me.txtNa2O.Name = "txtNa2O"
        Me.txtNa2O.Size = New System.Drawing.Size(64, 26)
        Me.txtNa2O.TabIndex = 25
        '
        'lblSO3
        '
        Me.lblSO3.AutoSize = True
        Me.lblSO3.BackColor = System.Drawing.Color.Transparent
        Me.lblSO3.Location = New System.Drawing.Point(467, 31)
        Me.lblSO3.Name = "lblSO3"
        Me.lblSO3.Size = New System.Drawing.Size(48, 20)
        Me.lblSO3.TabIndex = 17
        Me.lblSO3.Text = "SO    "
        '
        'lblMgO
        '
        Me.lblMgO.AutoSize = True
        Me.lblMgO.Location = New System.Drawing.Point(550, 31)
        Me.lblMgO.Name = "lblMgO"
        Me.lblMgO.Size = New System.Drawing.Size(43, 20)
        Me.lblMgO.TabIndex = 20
        Me.lblMgO.Text = "MgO"
        '
        'cbomanualcement
        '
        Me.cbomanualcement.Location = New System.Drawing.Point(283, 47)
        Me.cbomanualcement.Name = "cbomanualcement"
        Me.cbomanualcement.Size = New System.Drawing.Size(320, 47)
        Me.cbomanualcement.TabIndex = 2
        Me.cbomanualcement.Text = "Check to manually enter cement chemical/physical properties"
        '
        'lblcementtype
        '
        Me.lblcementtype.AutoSize = True
        Me.lblcementtype.Location = New System.Drawing.Point(27, 60)
        Me.lblcementtype.Name = "lblcementtype"
        Me.lblcementtype.Size = New System.Drawing.Size(103, 20)
        Me.lblcementtype.TabIndex = 0
        Me.lblcementtype.Text = "Cement Type"
        '
        'cbocementtype
        '
        Me.cbocementtype.Location = New System.Drawing.Point(155, 48)
        Me.cbocementtype.Name = "cbocementtype"
        Me.cbocementtype.Size = New System.Drawing.Size(103, 28)
        Me.cbocementtype.TabIndex = 1
        '
        'lblblaine
        '
        Me.lblblaine.AutoSize = True
        Me.lblblaine.Location = New System.Drawing.Point(597, 47)
        Me.lblblaine.Name = "lblblaine"
        Me.lblblaine.Size = New System.Drawing.Size(102, 20)
        Me.lblblaine.TabIndex = 22
        Me.lblblaine.Text = "Blaine(m²/kg)"
        '
        'txtblaine
        '
        Me.txtblaine.Location = New System.Drawing.Point(622, 82)
        Me.txtblaine.Name = "txtblaine"
        Me.txtblaine.Size = New System.Drawing.Size(64, 26)
        Me.txtblaine.TabIndex = 23
        '
        'fraRietveld
        '
        Me.fraRietveld.Controls.Add(Me.nudAnhydrite)
        Me.fraRietveld.Controls.Add(Me.lblAnhydrite)
        Me.fraRietveld.Controls.Add(Me.nudBassanite)
        Me.fraRietveld.Controls.Add(Me.lblbassanite)
        Me.fraRietveld.Controls.Add(Me.nudcalcite)
        Me.fraRietveld.Controls.Add(Me.nudarcanite)
        Me.fraRietveld.Controls.Add(Me.nudpericlase)
        Me.fraRietveld.Controls.Add(Me.nudgypsum)
        Me.fraRietveld.Controls.Add(Me.nudferrite)
        Me.fraRietveld.Controls.Add(Me.nudaluminate)
        Me.fraRietveld.Controls.Add(Me.nudbelite)
        Me.fraRietveld.Controls.Add(Me.nudalite)
        Me.fraRietveld.Controls.Add(Me.lblalite)
        Me.fraRietveld.Controls.Add(Me.lblbelite)
        Me.fraRietveld.Controls.Add(Me.lblaluminate)
        Me.fraRietveld.Controls.Add(Me.lblferrite)
        Me.fraRietveld.Controls.Add(Me.lblcalcite)
        Me.fraRietveld.Controls.Add(Me.lblgypsum)
        Me.fraRietveld.Controls.Add(Me.lblpericlase)
        Me.fraRietveld.Controls.Add(Me.lblarcanite)
        Me.fraRietveld.Location = New System.Drawing.Point(10, 114)
        Me.fraRietveld.Name = "fraRietveld"
        Me.fraRietveld.Size = New System.Drawing.Size(947, 114)
        Me.fraRietveld.TabIndex = 29
        Me.fraRietveld.TabStop = False
        Me.fraRietveld.Text = "Rietveld Calculated Values (%)"
        '
        'nudAnhydrite
        '
        Me.nudAnhydrite.DecimalPlaces = 1
        Me.nudAnhydrite.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudAnhydrite.Location = New System.Drawing.Point(565, 67)
        Me.nudAnhydrite.Name = "nudAnhydrite"
        Me.nudAnhydrite.Size = New System.Drawing.Size(83, 26)
        Me.nudAnhydrite.TabIndex = 38
        Me.nudAnhydrite.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'lblAnhydrite
        '
        Me.lblAnhydrite.AutoSize = True
        Me.lblAnhydrite.BackColor = System.Drawing.Color.Transparent
        Me.lblAnhydrite.Location = New System.Drawing.Point(563, 31)
        Me.lblAnhydrite.Name = "lblAnhydrite"
        Me.lblAnhydrite.Size = New System.Drawing.Size(76, 20)
        Me.lblAnhydrite.TabIndex = 37
        Me.lblAnhydrite.Text = "Anhydrite"
        '
        'nudBassanite
        '
        Me.nudBassanite.DecimalPlaces = 1
        Me.nudBassanite.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudBassanite.Location = New System.Drawing.Point(474, 67)
        Me.nudBassanite.Name = "nudBassanite"
        Me.nudBassanite.Size = New System.Drawing.Size(83, 26)
        Me.nudBassanite.TabIndex = 36
        Me.nudBassanite.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'lblbassanite
        '
        Me.lblbassanite.AutoSize = True
        Me.lblbassanite.BackColor = System.Drawing.Color.Transparent
        Me.lblbassanite.Location = New System.Drawing.Point(469, 28)
        Me.lblbassanite.Name = "lblbassanite"
        Me.lblbassanite.Size = New System.Drawing.Size(80, 20)
        Me.lblbassanite.TabIndex = 35
        Me.lblbassanite.Text = "Bassanite"
        '
        'nudcalcite
        '
        Me.nudcalcite.DecimalPlaces = 1
        Me.nudcalcite.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudcalcite.Location = New System.Drawing.Point(851, 66)
        Me.nudcalcite.Name = "nudcalcite"
        Me.nudcalcite.Size = New System.Drawing.Size(83, 26)
        Me.nudcalcite.TabIndex = 34
        Me.nudcalcite.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'nudarcanite
        '
        Me.nudarcanite.DecimalPlaces = 1
        Me.nudarcanite.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudarcanite.Location = New System.Drawing.Point(758, 66)
        Me.nudarcanite.Name = "nudarcanite"
        Me.nudarcanite.Size = New System.Drawing.Size(84, 26)
        Me.nudarcanite.TabIndex = 33
        Me.nudarcanite.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'nudpericlase
        '
        Me.nudpericlase.DecimalPlaces = 1
        Me.nudpericlase.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudpericlase.Location = New System.Drawing.Point(658, 66)
        Me.nudpericlase.Name = "nudpericlase"
        Me.nudpericlase.Size = New System.Drawing.Size(83, 26)
        Me.nudpericlase.TabIndex = 32
        Me.nudpericlase.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'nudgypsum
        '
        Me.nudgypsum.DecimalPlaces = 1
        Me.nudgypsum.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudgypsum.Location = New System.Drawing.Point(381, 69)
        Me.nudgypsum.Name = "nudgypsum"
        Me.nudgypsum.Size = New System.Drawing.Size(83, 26)
        Me.nudgypsum.TabIndex = 31
        Me.nudgypsum.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'nudferrite
        '
        Me.nudferrite.DecimalPlaces = 1
        Me.nudferrite.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudferrite.Location = New System.Drawing.Point(288, 69)
        Me.nudferrite.Name = "nudferrite"
        Me.nudferrite.Size = New System.Drawing.Size(83, 26)
        Me.nudferrite.TabIndex = 30
        Me.nudferrite.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'nudaluminate
        '
        Me.nudaluminate.DecimalPlaces = 1
        Me.nudaluminate.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudaluminate.Location = New System.Drawing.Point(195, 69)
        Me.nudaluminate.Name = "nudaluminate"
        Me.nudaluminate.Size = New System.Drawing.Size(83, 26)
        Me.nudaluminate.TabIndex = 29
        Me.nudaluminate.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'nudbelite
        '
        Me.nudbelite.DecimalPlaces = 1
        Me.nudbelite.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudbelite.Location = New System.Drawing.Point(102, 69)
        Me.nudbelite.Name = "nudbelite"
        Me.nudbelite.Size = New System.Drawing.Size(80, 26)
        Me.nudbelite.TabIndex = 28
        Me.nudbelite.Value = New Decimal(New Integer() {311, 0, 0, 65536})
        '
        'nudalite
        '
        Me.nudalite.DecimalPlaces = 1
        Me.nudalite.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudalite.Location = New System.Drawing.Point(10, 69)
        Me.nudalite.Name = "nudalite"
        Me.nudalite.Size = New System.Drawing.Size(83, 26)
        Me.nudalite.TabIndex = 27
        Me.nudalite.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'lblalite
        '
        Me.lblalite.AutoSize = True
        Me.lblalite.BackColor = System.Drawing.Color.Transparent
        Me.lblalite.Location = New System.Drawing.Point(19, 31)
        Me.lblalite.Name = "lblalite"
        Me.lblalite.Size = New System.Drawing.Size(40, 20)
        Me.lblalite.TabIndex = 3
        Me.lblalite.Text = "Alite"
        '
        'lblbelite
        '
        Me.lblbelite.AutoSize = True
        Me.lblbelite.BackColor = System.Drawing.Color.Transparent
        Me.lblbelite.Location = New System.Drawing.Point(104, 31)
        Me.lblbelite.Name = "lblbelite"
        Me.lblbelite.Size = New System.Drawing.Size(49, 20)
        Me.lblbelite.TabIndex = 6
        Me.lblbelite.Text = "Belite"
        '
        'lblaluminate
        '
        Me.lblaluminate.AutoSize = True
        Me.lblaluminate.BackColor = System.Drawing.Color.Transparent
        Me.lblaluminate.Location = New System.Drawing.Point(181, 31)
        Me.lblaluminate.Name = "lblaluminate"
        Me.lblaluminate.Size = New System.Drawing.Size(80, 20)
        Me.lblaluminate.TabIndex = 9
        Me.lblaluminate.Text = "Aluminate"
        '
        'lblferrite
        '
        Me.lblferrite.AutoSize = True
        Me.lblferrite.BackColor = System.Drawing.Color.Transparent
        Me.lblferrite.Location = New System.Drawing.Point(285, 31)
        Me.lblferrite.Name = "lblferrite"
        Me.lblferrite.Size = New System.Drawing.Size(55, 20)
        Me.lblferrite.TabIndex = 12
        Me.lblferrite.Text = "Ferrite"
        '
        'lblcalcite
        '
        Me.lblcalcite.AutoSize = True
        Me.lblcalcite.Location = New System.Drawing.Point(846, 28)
        Me.lblcalcite.Name = "lblcalcite"
        Me.lblcalcite.Size = New System.Drawing.Size(57, 20)
        Me.lblcalcite.TabIndex = 24
        Me.lblcalcite.Text = "Calcite"
        '
        'lblgypsum
        '
        Me.lblgypsum.AutoSize = True
        Me.lblgypsum.BackColor = System.Drawing.Color.Transparent
        Me.lblgypsum.Location = New System.Drawing.Point(386, 31)
        Me.lblgypsum.Name = "lblgypsum"
        Me.lblgypsum.Size = New System.Drawing.Size(68, 20)
        Me.lblgypsum.TabIndex = 15
        Me.lblgypsum.Text = "Gypsum"
        '
        'lblpericlase
        '
        Me.lblpericlase.AutoSize = True
        Me.lblpericlase.BackColor = System.Drawing.Color.Transparent
        Me.lblpericlase.Location = New System.Drawing.Point(656, 28)
        Me.lblpericlase.Name = "lblpericlase"
        Me.lblpericlase.Size = New System.Drawing.Size(73, 20)
        Me.lblpericlase.TabIndex = 17
        Me.lblpericlase.Text = "Periclase"
        '
        'lblarcanite
        '
        Me.lblarcanite.AutoSize = True
        Me.lblarcanite.Location = New System.Drawing.Point(763, 28)
        Me.lblarcanite.Name = "lblarcanite"
        Me.lblarcanite.Size = New System.Drawing.Size(68, 20)
        Me.lblarcanite.TabIndex = 20
        Me.lblarcanite.Text = "Arcanite"
        '
        'frahydrationproperties
        '
        Me.frahydrationproperties.Controls.Add(Me.nudHu)
        Me.frahydrationproperties.Controls.Add(Me.nudalpha)
        Me.frahydrationproperties.Controls.Add(Me.Label8)
        Me.frahydrationproperties.Controls.Add(Me.nudbeta)
        Me.frahydrationproperties.Controls.Add(Me.Label7)
        Me.frahydrationproperties.Controls.Add(Me.nudtau)
        Me.frahydrationproperties.Controls.Add(Me.lblalphauunits)
        Me.frahydrationproperties.Controls.Add(Me.nudactivationenergy)
        Me.frahydrationproperties.Controls.Add(Me.Label1)
        Me.frahydrationproperties.Controls.Add(Me.lblactunits)
        Me.frahydrationproperties.Controls.Add(Me.lblbeta)
        Me.frahydrationproperties.Controls.Add(Me.lbltau)
        Me.frahydrationproperties.Controls.Add(Me.lblactivationenergy)
        Me.frahydrationproperties.Controls.Add(Me.lblalphau)
        Me.frahydrationproperties.Controls.Add(Me.cbomanualhydration)
        Me.frahydrationproperties.Location = New System.Drawing.Point(542, 269)
        Me.frahydrationproperties.Name = "frahydrationproperties"
        Me.frahydrationproperties.Size = New System.Drawing.Size(519, 307)
        Me.frahydrationproperties.TabIndex = 2
        Me.frahydrationproperties.TabStop = False
        Me.frahydrationproperties.Text = "Hydration Calculation Properties"
        '
        'nudHu
        '
        Me.nudHu.Location = New System.Drawing.Point(219, 257)
        Me.nudHu.Maximum = New Decimal(New Integer() {2000000, 0, 0, 0})
        Me.nudHu.Name = "nudHu"
        Me.nudHu.Size = New System.Drawing.Size(160, 26)
        Me.nudHu.TabIndex = 23
        '
        'nudalpha
        '
        Me.nudalpha.DecimalPlaces = 3
        Me.nudalpha.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudalpha.Location = New System.Drawing.Point(219, 215)
        Me.nudalpha.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudalpha.Name = "nudalpha"
        Me.nudalpha.Size = New System.Drawing.Size(160, 26)
        Me.nudalpha.TabIndex = 22
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(384, 251)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 20)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "J/kg"
        '
        'nudbeta
        '
        Me.nudbeta.DecimalPlaces = 3
        Me.nudbeta.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudbeta.Location = New System.Drawing.Point(219, 175)
        Me.nudbeta.Name = "nudbeta"
        Me.nudbeta.Size = New System.Drawing.Size(160, 26)
        Me.nudbeta.TabIndex = 21
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(40, 257)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 20)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Hu"
        '
        'nudtau
        '
        Me.nudtau.DecimalPlaces = 3
        Me.nudtau.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudtau.Location = New System.Drawing.Point(219, 136)
        Me.nudtau.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudtau.Name = "nudtau"
        Me.nudtau.Size = New System.Drawing.Size(160, 26)
        Me.nudtau.TabIndex = 20
        '
        'lblalphauunits
        '
        Me.lblalphauunits.AutoSize = True
        Me.lblalphauunits.Location = New System.Drawing.Point(304, 253)
        Me.lblalphauunits.Name = "lblalphauunits"
        Me.lblalphauunits.Size = New System.Drawing.Size(0, 20)
        Me.lblalphauunits.TabIndex = 11
        '
        'nudactivationenergy
        '
        Me.nudactivationenergy.Location = New System.Drawing.Point(219, 94)
        Me.nudactivationenergy.Maximum = New Decimal(New Integer() {200000, 0, 0, 0})
        Me.nudactivationenergy.Name = "nudactivationenergy"
        Me.nudactivationenergy.Size = New System.Drawing.Size(160, 26)
        Me.nudactivationenergy.TabIndex = 19
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(389, 139)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 20)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Hrs"
        '
        'lblactunits
        '
        Me.lblactunits.AutoSize = True
        Me.lblactunits.Location = New System.Drawing.Point(389, 91)
        Me.lblactunits.Name = "lblactunits"
        Me.lblactunits.Size = New System.Drawing.Size(46, 20)
        Me.lblactunits.TabIndex = 3
        Me.lblactunits.Text = "J/mol"
        '
        'lblbeta
        '
        Me.lblbeta.AutoSize = True
        Me.lblbeta.Location = New System.Drawing.Point(35, 178)
        Me.lblbeta.Name = "lblbeta"
        Me.lblbeta.Size = New System.Drawing.Size(43, 20)
        Me.lblbeta.TabIndex = 7
        Me.lblbeta.Text = "Beta"
        '
        'lbltau
        '
        Me.lbltau.AutoSize = True
        Me.lbltau.Location = New System.Drawing.Point(35, 139)
        Me.lbltau.Name = "lbltau"
        Me.lbltau.Size = New System.Drawing.Size(40, 20)
        Me.lbltau.TabIndex = 4
        Me.lbltau.Text = "Tau "
        '
        'lblactivationenergy
        '
        Me.lblactivationenergy.AutoSize = True
        Me.lblactivationenergy.Location = New System.Drawing.Point(35, 96)
        Me.lblactivationenergy.Name = "lblactivationenergy"
        Me.lblactivationenergy.Size = New System.Drawing.Size(132, 20)
        Me.lblactivationenergy.TabIndex = 1
        Me.lblactivationenergy.Text = "Activation Energy"
        '
        'lblalphau
        '
        Me.lblalphau.AutoSize = True
        Me.lblalphau.Location = New System.Drawing.Point(40, 219)
        Me.lblalphau.Name = "lblalphau"
        Me.lblalphau.Size = New System.Drawing.Size(124, 20)
        Me.lblalphau.TabIndex = 9
        Me.lblalphau.Text = "Alpha (ultimate):"
        '
        'cbomanualhydration
        '
        Me.cbomanualhydration.Location = New System.Drawing.Point(45, 31)
        Me.cbomanualhydration.Name = "cbomanualhydration"
        Me.cbomanualhydration.Size = New System.Drawing.Size(352, 71)
        Me.cbomanualhydration.TabIndex = 0
        Me.cbomanualhydration.Text = "Check to manually enter hydration properties"
        '
        'fraaggregate
        '
        Me.fraaggregate.Controls.Add(Me.lblCp)
        Me.fraaggregate.Controls.Add(Me.lblCpunits)
        Me.fraaggregate.Controls.Add(Me.nudaggregateCp)
        Me.fraaggregate.Controls.Add(Me.lblk)
        Me.fraaggregate.Controls.Add(Me.lblkunits)
        Me.fraaggregate.Controls.Add(Me.nudconcretek)
        Me.fraaggregate.Controls.Add(Me.lblCTE)
        Me.fraaggregate.Controls.Add(Me.lblCTEunits)
        Me.fraaggregate.Controls.Add(Me.nudCTE)
        Me.fraaggregate.Controls.Add(Me.chkmanualCTE)
        Me.fraaggregate.Controls.Add(Me.lblpercentfineagg)
        Me.fraaggregate.Controls.Add(Me.nudsecondfinepercent)
        Me.fraaggregate.Controls.Add(Me.nudfirstfinepercent)
        Me.fraaggregate.Controls.Add(Me.nudthirdcoarsepercent)
        Me.fraaggregate.Controls.Add(Me.nudsecondcoarsepercent)
        Me.fraaggregate.Controls.Add(Me.lblpercentcoarse)
        Me.fraaggregate.Controls.Add(Me.nudfirstcoarsepercent)
        Me.fraaggregate.Controls.Add(Me.lblsecondfineagg)
        Me.fraaggregate.Controls.Add(Me.cbosecondfineagg)
        Me.fraaggregate.Controls.Add(Me.lblnumfineagg)
        Me.fraaggregate.Controls.Add(Me.cbonumfineagg)
        Me.fraaggregate.Controls.Add(Me.lblthirdcoarseagg)
        Me.fraaggregate.Controls.Add(Me.cbothirdcoarseagg)
        Me.fraaggregate.Controls.Add(Me.lblsecondcoarseagg)
        Me.fraaggregate.Controls.Add(Me.cbosecondcoarseagg)
        Me.fraaggregate.Controls.Add(Me.lblnumcoarseagg)
        Me.fraaggregate.Controls.Add(Me.cbonumcoarseagg)
        Me.fraaggregate.Controls.Add(Me.lblfineagg)
        Me.fraaggregate.Controls.Add(Me.lblcoarseagg)
        Me.fraaggregate.Controls.Add(Me.cbofineaggtype)
        Me.fraaggregate.Controls.Add(Me.cbocoarseaggtype)
        Me.fraaggregate.Location = New System.Drawing.Point(19, 269)
        Me.fraaggregate.Name = "fraaggregate"
        Me.fraaggregate.Size = New System.Drawing.Size(496, 661)
        Me.fraaggregate.TabIndex = 1
        Me.fraaggregate.TabStop = False
        Me.fraaggregate.Text = "Aggregate Factors"
        '
        'lblCp
        '
        Me.lblCp.AutoSize = True
        Me.lblCp.Location = New System.Drawing.Point(13, 615)
        Me.lblCp.Name = "lblCp"
        Me.lblCp.Size = New System.Drawing.Size(184, 20)
        Me.lblCp.TabIndex = 30
        Me.lblCp.Text = "Combined Aggregate Cp"
        '
        'lblCpunits
        '
        Me.lblCpunits.AutoSize = True
        Me.lblCpunits.Location = New System.Drawing.Point(320, 620)
        Me.lblCpunits.Name = "lblCpunits"
        Me.lblCpunits.Size = New System.Drawing.Size(106, 20)
        Me.lblCpunits.TabIndex = 29
        Me.lblCpunits.Text = "BTU/(ft*hr*°F)"
        '
        'nudaggregateCp
        '
        Me.nudaggregateCp.DecimalPlaces = 2
        Me.nudaggregateCp.Enabled = False
        Me.nudaggregateCp.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudaggregateCp.Location = New System.Drawing.Point(226, 612)
        Me.nudaggregateCp.Maximum = New Decimal(New Integer() {1300, 0, 0, 0})
        Me.nudaggregateCp.Minimum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.nudaggregateCp.Name = "nudaggregateCp"
        Me.nudaggregateCp.Size = New System.Drawing.Size(84, 26)
        Me.nudaggregateCp.TabIndex = 28
        Me.nudaggregateCp.Value = New Decimal(New Integer() {600, 0, 0, 0})
        '
        'lblk
        '
        Me.lblk.AutoSize = True
        Me.lblk.Location = New System.Drawing.Point(107, 583)
        Me.lblk.Name = "lblk"
        Me.lblk.Size = New System.Drawing.Size(86, 20)
        Me.lblk.TabIndex = 27
        Me.lblk.Text = "Concrete k"
        '
        'lblkunits
        '
        Me.lblkunits.AutoSize = True
        Me.lblkunits.Location = New System.Drawing.Point(320, 583)
        Me.lblkunits.Name = "lblkunits"
        Me.lblkunits.Size = New System.Drawing.Size(106, 20)
        Me.lblkunits.TabIndex = 26
        Me.lblkunits.Text = "BTU/(ft*hr*°F)"
        '
        'nudconcretek
        '
        Me.nudconcretek.DecimalPlaces = 2
        Me.nudconcretek.Enabled = False
        Me.nudconcretek.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudconcretek.Location = New System.Drawing.Point(226, 576)
        Me.nudconcretek.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudconcretek.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudconcretek.Name = "nudconcretek"
        Me.nudconcretek.Size = New System.Drawing.Size(84, 26)
        Me.nudconcretek.TabIndex = 25
        Me.nudconcretek.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblCTE
        '
        Me.lblCTE.AutoSize = True
        Me.lblCTE.Location = New System.Drawing.Point(157, 548)
        Me.lblCTE.Name = "lblCTE"
        Me.lblCTE.Size = New System.Drawing.Size(40, 20)
        Me.lblCTE.TabIndex = 24
        Me.lblCTE.Text = "CTE"
        '
        'lblCTEunits
        '
        Me.lblCTEunits.AutoSize = True
        Me.lblCTEunits.Location = New System.Drawing.Point(318, 545)
        Me.lblCTEunits.Name = "lblCTEunits"
        Me.lblCTEunits.Size = New System.Drawing.Size(67, 20)
        Me.lblCTEunits.TabIndex = 23
        Me.lblCTEunits.Text = "10^-6/°F"
        '
        'nudCTE
        '
        Me.nudCTE.DecimalPlaces = 1
        Me.nudCTE.Enabled = False
        Me.nudCTE.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudCTE.Location = New System.Drawing.Point(224, 538)
        Me.nudCTE.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudCTE.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudCTE.Name = "nudCTE"
        Me.nudCTE.Size = New System.Drawing.Size(85, 26)
        Me.nudCTE.TabIndex = 22
        Me.nudCTE.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chkmanualCTE
        '
        Me.chkmanualCTE.Location = New System.Drawing.Point(14, 482)
        Me.chkmanualCTE.Name = "chkmanualCTE"
        Me.chkmanualCTE.Size = New System.Drawing.Size(453, 59)
        Me.chkmanualCTE.TabIndex = 21
        Me.chkmanualCTE.Text = "Check to Manually Enter the Concrete Coefficient of Thermal Expansion and Therma" &
    "l Properties"
        Me.chkmanualCTE.UseVisualStyleBackColor = True
        '
        'lblpercentfineagg
        '
        Me.lblpercentfineagg.Location = New System.Drawing.Point(245, 335)
        Me.lblpercentfineagg.Name = "lblpercentfineagg"
        Me.lblpercentfineagg.Size = New System.Drawing.Size(192, 20)
        Me.lblpercentfineagg.TabIndex = 20
        Me.lblpercentfineagg.Text = "% of Fine Aggregate"
        '
        'nudsecondfinepercent
        '
        Me.nudsecondfinepercent.Location = New System.Drawing.Point(298, 431)
        Me.nudsecondfinepercent.Name = "nudsecondfinepercent"
        Me.nudsecondfinepercent.Size = New System.Drawing.Size(73, 26)
        Me.nudsecondfinepercent.TabIndex = 19
        '
        'nudfirstfinepercent
        '
        Me.nudfirstfinepercent.Enabled = False
        Me.nudfirstfinepercent.Location = New System.Drawing.Point(299, 365)
        Me.nudfirstfinepercent.Name = "nudfirstfinepercent"
        Me.nudfirstfinepercent.Size = New System.Drawing.Size(74, 26)
        Me.nudfirstfinepercent.TabIndex = 18
        Me.nudfirstfinepercent.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'nudthirdcoarsepercent
        '
        Me.nudthirdcoarsepercent.Location = New System.Drawing.Point(299, 232)
        Me.nudthirdcoarsepercent.Name = "nudthirdcoarsepercent"
        Me.nudthirdcoarsepercent.Size = New System.Drawing.Size(74, 26)
        Me.nudthirdcoarsepercent.TabIndex = 17
        '
        'nudsecondcoarsepercent
        '
        Me.nudsecondcoarsepercent.Location = New System.Drawing.Point(299, 172)
        Me.nudsecondcoarsepercent.Name = "nudsecondcoarsepercent"
        Me.nudsecondcoarsepercent.Size = New System.Drawing.Size(74, 26)
        Me.nudsecondcoarsepercent.TabIndex = 16
        '
        'lblpercentcoarse
        '
        Me.lblpercentcoarse.Location = New System.Drawing.Point(245, 80)
        Me.lblpercentcoarse.Name = "lblpercentcoarse"
        Me.lblpercentcoarse.Size = New System.Drawing.Size(192, 21)
        Me.lblpercentcoarse.TabIndex = 15
        Me.lblpercentcoarse.Text = "% of Coarse Aggregate"
        '
        'nudfirstcoarsepercent
        '
        Me.nudfirstcoarsepercent.Enabled = False
        Me.nudfirstcoarsepercent.Location = New System.Drawing.Point(299, 111)
        Me.nudfirstcoarsepercent.Name = "nudfirstcoarsepercent"
        Me.nudfirstcoarsepercent.Size = New System.Drawing.Size(74, 26)
        Me.nudfirstcoarsepercent.TabIndex = 14
        Me.nudfirstcoarsepercent.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'lblsecondfineagg
        '
        Me.lblsecondfineagg.AutoSize = True
        Me.lblsecondfineagg.Location = New System.Drawing.Point(10, 400)
        Me.lblsecondfineagg.Name = "lblsecondfineagg"
        Me.lblsecondfineagg.Size = New System.Drawing.Size(216, 20)
        Me.lblsecondfineagg.TabIndex = 12
        Me.lblsecondfineagg.Text = "Second Fine Aggregate Type"
        '
        'cbosecondfineagg
        '
        Me.cbosecondfineagg.Location = New System.Drawing.Point(10, 431)
        Me.cbosecondfineagg.Name = "cbosecondfineagg"
        Me.cbosecondfineagg.Size = New System.Drawing.Size(224, 28)
        Me.cbosecondfineagg.TabIndex = 13
        '
        'lblnumfineagg
        '
        Me.lblnumfineagg.Location = New System.Drawing.Point(21, 294)
        Me.lblnumfineagg.Name = "lblnumfineagg"
        Me.lblnumfineagg.Size = New System.Drawing.Size(246, 29)
        Me.lblnumfineagg.TabIndex = 11
        Me.lblnumfineagg.Text = "# of Fine Aggregate Types"
        '
        'cbonumfineagg
        '
        Me.cbonumfineagg.Items.AddRange(New Object() {"1", "2"})
        Me.cbonumfineagg.Location = New System.Drawing.Point(277, 294)
        Me.cbonumfineagg.Name = "cbonumfineagg"
        Me.cbonumfineagg.Size = New System.Drawing.Size(64, 28)
        Me.cbonumfineagg.TabIndex = 10
        Me.cbonumfineagg.Text = "1"
        '
        'lblthirdcoarseagg
        '
        Me.lblthirdcoarseagg.AutoSize = True
        Me.lblthirdcoarseagg.Location = New System.Drawing.Point(11, 203)
        Me.lblthirdcoarseagg.Name = "lblthirdcoarseagg"
        Me.lblthirdcoarseagg.Size = New System.Drawing.Size(216, 20)
        Me.lblthirdcoarseagg.TabIndex = 8
        Me.lblthirdcoarseagg.Text = "Third Coarse Aggregate Type"
        '
        'cbothirdcoarseagg
        '
        Me.cbothirdcoarseagg.Location = New System.Drawing.Point(11, 232)
        Me.cbothirdcoarseagg.Name = "cbothirdcoarseagg"
        Me.cbothirdcoarseagg.Size = New System.Drawing.Size(224, 28)
        Me.cbothirdcoarseagg.TabIndex = 9
        '
        'lblsecondcoarseagg
        '
        Me.lblsecondcoarseagg.AutoSize = True
        Me.lblsecondcoarseagg.Location = New System.Drawing.Point(11, 142)
        Me.lblsecondcoarseagg.Name = "lblsecondcoarseagg"
        Me.lblsecondcoarseagg.Size = New System.Drawing.Size(236, 20)
        Me.lblsecondcoarseagg.TabIndex = 6
        Me.lblsecondcoarseagg.Text = "Second Coarse Aggregate Type"
        '
        'cbosecondcoarseagg
        '
        Me.cbosecondcoarseagg.Location = New System.Drawing.Point(11, 172)
        Me.cbosecondcoarseagg.Name = "cbosecondcoarseagg"
        Me.cbosecondcoarseagg.Size = New System.Drawing.Size(224, 28)
        Me.cbosecondcoarseagg.TabIndex = 7
        '
        'lblnumcoarseagg
        '
        Me.lblnumcoarseagg.Location = New System.Drawing.Point(21, 31)
        Me.lblnumcoarseagg.Name = "lblnumcoarseagg"
        Me.lblnumcoarseagg.Size = New System.Drawing.Size(246, 29)
        Me.lblnumcoarseagg.TabIndex = 5
        Me.lblnumcoarseagg.Text = "# of Coarse Aggregate Types"
        '
        'cbonumcoarseagg
        '
        Me.cbonumcoarseagg.Items.AddRange(New Object() {"1", "2", "3"})
        Me.cbonumcoarseagg.Location = New System.Drawing.Point(277, 31)
        Me.cbonumcoarseagg.Name = "cbonumcoarseagg"
        Me.cbonumcoarseagg.Size = New System.Drawing.Size(64, 28)
        Me.cbonumcoarseagg.TabIndex = 4
        Me.cbonumcoarseagg.Text = "1"
        '
        'lblfineagg
        '
        Me.lblfineagg.AutoSize = True
        Me.lblfineagg.Location = New System.Drawing.Point(11, 335)
        Me.lblfineagg.Name = "lblfineagg"
        Me.lblfineagg.Size = New System.Drawing.Size(192, 20)
        Me.lblfineagg.TabIndex = 2
        Me.lblfineagg.Text = "First Fine Aggregate Type"
        '
        'lblcoarseagg
        '
        Me.lblcoarseagg.AutoSize = True
        Me.lblcoarseagg.Location = New System.Drawing.Point(11, 80)
        Me.lblcoarseagg.Name = "lblcoarseagg"
        Me.lblcoarseagg.Size = New System.Drawing.Size(212, 20)
        Me.lblcoarseagg.TabIndex = 0
        Me.lblcoarseagg.Text = "First Coarse Aggregate Type"
        '
        'cbofineaggtype
        '
        Me.cbofineaggtype.Location = New System.Drawing.Point(11, 365)
        Me.cbofineaggtype.Name = "cbofineaggtype"
        Me.cbofineaggtype.Size = New System.Drawing.Size(224, 28)
        Me.cbofineaggtype.TabIndex = 3
        '
        'cbocoarseaggtype
        '
        Me.cbocoarseaggtype.Location = New System.Drawing.Point(11, 111)
        Me.cbocoarseaggtype.Name = "cbocoarseaggtype"
        Me.cbocoarseaggtype.Size = New System.Drawing.Size(224, 28)
        Me.cbocoarseaggtype.TabIndex = 1
        '
        'cmdback
        '
        Me.cmdback.Location = New System.Drawing.Point(643, 889)
        Me.cmdback.Name = "cmdback"
        Me.cmdback.Size = New System.Drawing.Size(179, 58)
        Me.cmdback.TabIndex = 4
        Me.cmdback.Text = "Back"
        '
        'cmdnext
        '
        Me.cmdnext.Location = New System.Drawing.Point(851, 889)
        Me.cmdnext.Name = "cmdnext"
        Me.cmdnext.Size = New System.Drawing.Size(179, 58)
        Me.cmdnext.TabIndex = 5
        Me.cmdnext.Text = "Next"
        '
        'frasealhydrationparameters
        '
        Me.frasealhydrationparameters.Controls.Add(Me.nudsealactenergy)
        Me.frasealhydrationparameters.Controls.Add(Me.lblsealactenergyunits)
        Me.frasealhydrationparameters.Controls.Add(Me.lblsealactenergy)
        Me.frasealhydrationparameters.Controls.Add(Me.nudsealHu)
        Me.frasealhydrationparameters.Controls.Add(Me.nudsealalphau)
        Me.frasealhydrationparameters.Controls.Add(Me.nudsealbeta)
        Me.frasealhydrationparameters.Controls.Add(Me.nudsealtau)
        Me.frasealhydrationparameters.Controls.Add(Me.lblsealHuunits)
        Me.frasealhydrationparameters.Controls.Add(Me.lblsealHu)
        Me.frasealhydrationparameters.Controls.Add(Me.Label12)
        Me.frasealhydrationparameters.Controls.Add(Me.lblsealtauunits)
        Me.frasealhydrationparameters.Controls.Add(Me.lblsealbeta)
        Me.frasealhydrationparameters.Controls.Add(Me.lblsealtau)
        Me.frasealhydrationparameters.Controls.Add(Me.lblsealalphau)
        Me.frasealhydrationparameters.Controls.Add(Me.chksealmanualhydration)
        Me.frasealhydrationparameters.Location = New System.Drawing.Point(542, 585)
        Me.frasealhydrationparameters.Name = "frasealhydrationparameters"
        Me.frasealhydrationparameters.Size = New System.Drawing.Size(519, 295)
        Me.frasealhydrationparameters.TabIndex = 15
        Me.frasealhydrationparameters.TabStop = False
        Me.frasealhydrationparameters.Text = "Seal Slab Hydration Calculation Properties"
        Me.frasealhydrationparameters.Visible = False
        '
        'nudsealactenergy
        '
        Me.nudsealactenergy.Location = New System.Drawing.Point(219, 98)
        Me.nudsealactenergy.Maximum = New Decimal(New Integer() {200000, 0, 0, 0})
        Me.nudsealactenergy.Name = "nudsealactenergy"
        Me.nudsealactenergy.Size = New System.Drawing.Size(160, 26)
        Me.nudsealactenergy.TabIndex = 22
        '
        'lblsealactenergyunits
        '
        Me.lblsealactenergyunits.AutoSize = True
        Me.lblsealactenergyunits.Location = New System.Drawing.Point(389, 95)
        Me.lblsealactenergyunits.Name = "lblsealactenergyunits"
        Me.lblsealactenergyunits.Size = New System.Drawing.Size(46, 20)
        Me.lblsealactenergyunits.TabIndex = 21
        Me.lblsealactenergyunits.Text = "J/mol"
        '
        'lblsealactenergy
        '
        Me.lblsealactenergy.AutoSize = True
        Me.lblsealactenergy.Location = New System.Drawing.Point(35, 101)
        Me.lblsealactenergy.Name = "lblsealactenergy"
        Me.lblsealactenergy.Size = New System.Drawing.Size(132, 20)
        Me.lblsealactenergy.TabIndex = 20
        Me.lblsealactenergy.Text = "Activation Energy"
        '
        'nudsealHu
        '
        Me.nudsealHu.Location = New System.Drawing.Point(219, 257)
        Me.nudsealHu.Maximum = New Decimal(New Integer() {2000000, 0, 0, 0})
        Me.nudsealHu.Name = "nudsealHu"
        Me.nudsealHu.Size = New System.Drawing.Size(160, 26)
        Me.nudsealHu.TabIndex = 18
        '
        'nudsealalphau
        '
        Me.nudsealalphau.DecimalPlaces = 3
        Me.nudsealalphau.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudsealalphau.Location = New System.Drawing.Point(219, 218)
        Me.nudsealalphau.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudsealalphau.Name = "nudsealalphau"
        Me.nudsealalphau.Size = New System.Drawing.Size(160, 26)
        Me.nudsealalphau.TabIndex = 17
        '
        'nudsealbeta
        '
        Me.nudsealbeta.DecimalPlaces = 3
        Me.nudsealbeta.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudsealbeta.Location = New System.Drawing.Point(219, 178)
        Me.nudsealbeta.Name = "nudsealbeta"
        Me.nudsealbeta.Size = New System.Drawing.Size(160, 26)
        Me.nudsealbeta.TabIndex = 16
        '
        'nudsealtau
        '
        Me.nudsealtau.DecimalPlaces = 3
        Me.nudsealtau.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudsealtau.Location = New System.Drawing.Point(219, 136)
        Me.nudsealtau.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudsealtau.Name = "nudsealtau"
        Me.nudsealtau.Size = New System.Drawing.Size(160, 26)
        Me.nudsealtau.TabIndex = 15
        '
        'lblsealHuunits
        '
        Me.lblsealHuunits.AutoSize = True
        Me.lblsealHuunits.Location = New System.Drawing.Point(389, 257)
        Me.lblsealHuunits.Name = "lblsealHuunits"
        Me.lblsealHuunits.Size = New System.Drawing.Size(38, 20)
        Me.lblsealHuunits.TabIndex = 14
        Me.lblsealHuunits.Text = "J/kg"
        '
        'lblsealHu
        '
        Me.lblsealHu.AutoSize = True
        Me.lblsealHu.Location = New System.Drawing.Point(40, 257)
        Me.lblsealHu.Name = "lblsealHu"
        Me.lblsealHu.Size = New System.Drawing.Size(30, 20)
        Me.lblsealHu.TabIndex = 12
        Me.lblsealHu.Text = "Hu"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(304, 253)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(0, 20)
        Me.Label12.TabIndex = 11
        '
        'lblsealtauunits
        '
        Me.lblsealtauunits.AutoSize = True
        Me.lblsealtauunits.Location = New System.Drawing.Point(389, 145)
        Me.lblsealtauunits.Name = "lblsealtauunits"
        Me.lblsealtauunits.Size = New System.Drawing.Size(34, 20)
        Me.lblsealtauunits.TabIndex = 6
        Me.lblsealtauunits.Text = "Hrs"
        '
        'lblsealbeta
        '
        Me.lblsealbeta.AutoSize = True
        Me.lblsealbeta.Location = New System.Drawing.Point(35, 178)
        Me.lblsealbeta.Name = "lblsealbeta"
        Me.lblsealbeta.Size = New System.Drawing.Size(43, 20)
        Me.lblsealbeta.TabIndex = 7
        Me.lblsealbeta.Text = "Beta"
        '
        'lblsealtau
        '
        Me.lblsealtau.AutoSize = True
        Me.lblsealtau.Location = New System.Drawing.Point(35, 139)
        Me.lblsealtau.Name = "lblsealtau"
        Me.lblsealtau.Size = New System.Drawing.Size(40, 20)
        Me.lblsealtau.TabIndex = 4
        Me.lblsealtau.Text = "Tau "
        '
        'lblsealalphau
        '
        Me.lblsealalphau.AutoSize = True
        Me.lblsealalphau.Location = New System.Drawing.Point(40, 219)
        Me.lblsealalphau.Name = "lblsealalphau"
        Me.lblsealalphau.Size = New System.Drawing.Size(124, 20)
        Me.lblsealalphau.TabIndex = 9
        Me.lblsealalphau.Text = "Alpha (ultimate):"
        '
        'chksealmanualhydration
        '
        Me.chksealmanualhydration.Location = New System.Drawing.Point(45, 31)
        Me.chksealmanualhydration.Name = "chksealmanualhydration"
        Me.chksealmanualhydration.Size = New System.Drawing.Size(352, 58)
        Me.chksealmanualhydration.TabIndex = 0
        Me.chksealmanualhydration.Text = "Check to manually enter hydration properties"
        '
        'formmaterialinputs
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(8, 19)
        Me.ClientSize = New System.Drawing.Size(1085, 981)
        Me.Controls.Add(Me.frasealhydrationparameters)
        Me.Controls.Add(Me.cmdback)
        Me.Controls.Add(Me.cmdnext)
        Me.Controls.Add(Me.fraaggregate)
        Me.Controls.Add(Me.frahydrationproperties)
        Me.Controls.Add(Me.fracementchemistry)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formmaterialinputs"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Material Properties"
        Me.fracementchemistry.ResumeLayout(False)
        Me.fracementchemistry.PerformLayout()
        CType(Me.nudCO2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frabogue.ResumeLayout(False)
        Me.frabogue.PerformLayout()
        Me.fraRietveld.ResumeLayout(False)
        Me.fraRietveld.PerformLayout()
        CType(Me.nudAnhydrite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBassanite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudcalcite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudarcanite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpericlase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudgypsum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudferrite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudaluminate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudbelite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudalite, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frahydrationproperties.ResumeLayout(False)
        Me.frahydrationproperties.PerformLayout()
        CType(Me.nudHu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudalpha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudbeta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtau, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudactivationenergy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraaggregate.ResumeLayout(False)
        Me.fraaggregate.PerformLayout()
        CType(Me.nudaggregateCp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudconcretek, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCTE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudsecondfinepercent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudfirstfinepercent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudthirdcoarsepercent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudsecondcoarsepercent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudfirstcoarsepercent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frasealhydrationparameters.ResumeLayout(False)
        Me.frasealhydrationparameters.PerformLayout()
        CType(Me.nudsealactenergy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudsealHu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudsealalphau, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudsealbeta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudsealtau, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
