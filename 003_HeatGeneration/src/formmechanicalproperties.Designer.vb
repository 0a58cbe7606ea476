<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formmechanicalproperties
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formmechanicalproperties))
        Me.fraequivalentage = New System.Windows.Forms.GroupBox()
        Me.nudfult = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lbls = New System.Windows.Forms.Label()
        Me.lbls2 = New System.Windows.Forms.Label()
        Me.lblbetas = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.nudbetas = New System.Windows.Forms.NumericUpDown()
        Me.imgstrengthequation = New System.Windows.Forms.PictureBox()
        Me.lblfult = New System.Windows.Forms.Label()
        Me.lbltausunits = New System.Windows.Forms.Label()
        Me.nudtaus = New System.Windows.Forms.NumericUpDown()
        Me.lblfultunits = New System.Windows.Forms.Label()
        Me.chkcalculatethermalstresses = New System.Windows.Forms.CheckBox()
        Me.fraLLM = New System.Windows.Forms.GroupBox()
        Me.chkmanualLLM = New System.Windows.Forms.CheckBox()
        Me.lbldeltat0 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbldeltat1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudtempadjfactor = New System.Windows.Forms.NumericUpDown()
        Me.lbltempadj = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.nudna2 = New System.Windows.Forms.NumericUpDown()
        Me.lblna2 = New System.Windows.Forms.Label()
        Me.nudta2 = New System.Windows.Forms.NumericUpDown()
        Me.lblta2 = New System.Windows.Forms.Label()
        Me.nuda2max = New System.Windows.Forms.NumericUpDown()
        Me.lbla2max = New System.Windows.Forms.Label()
        Me.nuda2min = New System.Windows.Forms.NumericUpDown()
        Me.nudna1 = New System.Windows.Forms.NumericUpDown()
        Me.nudta1 = New System.Windows.Forms.NumericUpDown()
        Me.nuda1max = New System.Windows.Forms.NumericUpDown()
        Me.nuda1min = New System.Windows.Forms.NumericUpDown()
        Me.nuddeltat1 = New System.Windows.Forms.NumericUpDown()
        Me.nuddeltat0 = New System.Windows.Forms.NumericUpDown()
        Me.lbla2min = New System.Windows.Forms.Label()
        Me.lblna1 = New System.Windows.Forms.Label()
        Me.lblta1 = New System.Windows.Forms.Label()
        Me.lbla1max = New System.Windows.Forms.Label()
        Me.lbla1min = New System.Windows.Forms.Label()
        Me.framaturity = New System.Windows.Forms.GroupBox()
        Me.lblunitTr = New System.Windows.Forms.Label()
        Me.lblunitQ = New System.Windows.Forms.Label()
        Me.txtTr = New System.Windows.Forms.TextBox()
        Me.lblTr = New System.Windows.Forms.Label()
        Me.txtQ = New System.Windows.Forms.TextBox()
        Me.lblQ = New System.Windows.Forms.Label()
        Me.radequivalentage = New System.Windows.Forms.RadioButton()
        Me.lblmaturity = New System.Windows.Forms.Label()
        Me.radnursesaul = New System.Windows.Forms.RadioButton()
        Me.franursesaul = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txta = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbla = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblb = New System.Windows.Forms.Label()
        Me.lblbunit = New System.Windows.Forms.Label()
        Me.txtb = New System.Windows.Forms.TextBox()
        Me.lblaunit = New System.Windows.Forms.Label()
        Me.cmdback = New System.Windows.Forms.Button()
        Me.cmdnext = New System.Windows.Forms.Button()
        Me.fraelasticmodulus = New System.Windows.Forms.GroupBox()
        Me.chkmanualEmod = New System.Windows.Forms.CheckBox()
        Me.lblelasticmodulusexplanation = New System.Windows.Forms.Label()
        Me.nudEmodexp = New System.Windows.Forms.NumericUpDown()
        Me.lblEmodexp = New System.Windows.Forms.Label()
        Me.nudEmodcoeff = New System.Windows.Forms.NumericUpDown()
        Me.lblEmod = New System.Windows.Forms.Label()
        Me.imgelasticmodulus = New System.Windows.Forms.PictureBox()
        Me.frasplittingtensile = New System.Windows.Forms.GroupBox()
        Me.chkmanualsplittingtensile = New System.Windows.Forms.CheckBox()
        Me.nudftexp = New System.Windows.Forms.NumericUpDown()
        Me.lblftexponent = New System.Windows.Forms.Label()
        Me.nudftcoeff = New System.Windows.Forms.NumericUpDown()
        Me.lblftensilecoeff = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdmaturityhelp = New System.Windows.Forms.Button()
        Me.fraequivalentage.SuspendLayout()
        CType(Me.nudfult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudbetas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgstrengthequation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudtaus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraLLM.SuspendLayout()
        CType(Me.nudtempadjfactor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudna2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudta2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nuda2max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nuda2min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudna1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudta1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nuda1max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nuda1min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nuddeltat1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nuddeltat0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.framaturity.SuspendLayout()
        Me.franursesaul.SuspendLayout()
        Me.fraelasticmodulus.SuspendLayout()
        CType(Me.nudEmodexp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudEmodcoeff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgelasticmodulus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frasplittingtensile.SuspendLayout()
        CType(Me.nudftexp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudftcoeff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraequivalentage
        '
        Me.fraequivalentage.Controls.Add(Me.nudfult)
        Me.fraequivalentage.Controls.Add(Me.Label9)
        Me.fraequivalentage.Controls.Add(Me.lbls)
        Me.fraequivalentage.Controls.Add(Me.lbls2)
        Me.fraequivalentage.Controls.Add(Me.lblbetas)
        Me.fraequivalentage.Controls.Add(Me.Label10)
        Me.fraequivalentage.Controls.Add(Me.nudbetas)
        Me.fraequivalentage.Controls.Add(Me.imgstrengthequation)
        Me.fraequivalentage.Controls.Add(Me.lblfult)
        Me.fraequivalentage.Controls.Add(Me.lbltausunits)
        Me.fraequivalentage.Controls.Add(Me.nudtaus)
        Me.fraequivalentage.Controls.Add(Me.lblfultunits)
        Me.fraequivalentage.Location = New System.Drawing.Point(15, 183)
        Me.fraequivalentage.Name = "fraequivalentage"
        Me.fraequivalentage.Size = New System.Drawing.Size(276, 293)
        Me.fraequivalentage.TabIndex = 32
        Me.fraequivalentage.TabStop = False
        Me.fraequivalentage.Text = "Equivalent Age Compressive Strength Inputs"
        '
        'nudfult
        '
        Me.nudfult.DecimalPlaces = 3
        Me.nudfult.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudfult.Location = New System.Drawing.Point(136, 150)
        Me.nudfult.Maximum = New Decimal(New Integer() {15000, 0, 0, 0})
        Me.nudfult.Name = "nudfult"
        Me.nudfult.Size = New System.Drawing.Size(60, 20)
        Me.nudfult.TabIndex = 21
        Me.nudfult.Value = New Decimal(New Integer() {5886, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Symbol", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label9.Location = New System.Drawing.Point(52, 163)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(20, 21)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "t"
        '
        'lbls
        '
        Me.lbls.Location = New System.Drawing.Point(60, 179)
        Me.lbls.Name = "lbls"
        Me.lbls.Size = New System.Drawing.Size(20, 21)
        Me.lbls.TabIndex = 26
        Me.lbls.Text = "s"
        '
        'lbls2
        '
        Me.lbls2.Location = New System.Drawing.Point(66, 212)
        Me.lbls2.Name = "lbls2"
        Me.lbls2.Size = New System.Drawing.Size(20, 21)
        Me.lbls2.TabIndex = 29
        Me.lbls2.Text = "s"
        '
        'lblbetas
        '
        Me.lblbetas.Font = New System.Drawing.Font("Symbol", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lblbetas.Location = New System.Drawing.Point(53, 199)
        Me.lblbetas.Name = "lblbetas"
        Me.lblbetas.Size = New System.Drawing.Size(20, 27)
        Me.lblbetas.TabIndex = 28
        Me.lblbetas.Text = "b"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(13, 119)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(257, 28)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "Where, fc is compressive strength, fcult, τs, and  βs are fit parameters"
        '
        'nudbetas
        '
        Me.nudbetas.DecimalPlaces = 3
        Me.nudbetas.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudbetas.Location = New System.Drawing.Point(136, 206)
        Me.nudbetas.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudbetas.Name = "nudbetas"
        Me.nudbetas.Size = New System.Drawing.Size(60, 20)
        Me.nudbetas.TabIndex = 27
        Me.nudbetas.Value = New Decimal(New Integer() {721, 0, 0, 196608})
        '
        'imgstrengthequation
        '
        Me.imgstrengthequation.Image = CType(resources.GetObject("imgstrengthequation.Image"), System.Drawing.Image)
        Me.imgstrengthequation.InitialImage = CType(resources.GetObject("imgstrengthequation.InitialImage"), System.Drawing.Image)
        Me.imgstrengthequation.Location = New System.Drawing.Point(9, 19)
        Me.imgstrengthequation.Name = "imgstrengthequation"
        Me.imgstrengthequation.Size = New System.Drawing.Size(258, 92)
        Me.imgstrengthequation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgstrengthequation.TabIndex = 6
        Me.imgstrengthequation.TabStop = False
        '
        'lblfult
        '
        Me.lblfult.Location = New System.Drawing.Point(54, 150)
        Me.lblfult.Name = "lblfult"
        Me.lblfult.Size = New System.Drawing.Size(56, 21)
        Me.lblfult.TabIndex = 20
        Me.lblfult.Text = "fcult"
        '
        'lbltausunits
        '
        Me.lbltausunits.Location = New System.Drawing.Point(203, 178)
        Me.lbltausunits.Name = "lbltausunits"
        Me.lbltausunits.Size = New System.Drawing.Size(40, 21)
        Me.lbltausunits.TabIndex = 25
        Me.lbltausunits.Text = "hrs"
        '
        'nudtaus
        '
        Me.nudtaus.DecimalPlaces = 3
        Me.nudtaus.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudtaus.Location = New System.Drawing.Point(136, 178)
        Me.nudtaus.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudtaus.Name = "nudtaus"
        Me.nudtaus.Size = New System.Drawing.Size(60, 20)
        Me.nudtaus.TabIndex = 24
        Me.nudtaus.Value = New Decimal(New Integer() {278, 0, 0, 65536})
        '
        'lblfultunits
        '
        Me.lblfultunits.Location = New System.Drawing.Point(203, 150)
        Me.lblfultunits.Name = "lblfultunits"
        Me.lblfultunits.Size = New System.Drawing.Size(40, 21)
        Me.lblfultunits.TabIndex = 22
        Me.lblfultunits.Text = "psi"
        '
        'chkcalculatethermalstresses
        '
        Me.chkcalculatethermalstresses.Location = New System.Drawing.Point(13, 21)
        Me.chkcalculatethermalstresses.Name = "chkcalculatethermalstresses"
        Me.chkcalculatethermalstresses.Size = New System.Drawing.Size(226, 30)
        Me.chkcalculatethermalstresses.TabIndex = 30
        Me.chkcalculatethermalstresses.Text = "Check to calculate thermal stresses when temperatures are calculated "
        Me.chkcalculatethermalstresses.UseVisualStyleBackColor = True
        '
        'fraLLM
        '
        Me.fraLLM.Controls.Add(Me.chkmanualLLM)
        Me.fraLLM.Controls.Add(Me.lbldeltat0)
        Me.fraLLM.Controls.Add(Me.Label2)
        Me.fraLLM.Controls.Add(Me.lbldeltat1)
        Me.fraLLM.Controls.Add(Me.Label3)
        Me.fraLLM.Controls.Add(Me.nudtempadjfactor)
        Me.fraLLM.Controls.Add(Me.lbltempadj)
        Me.fraLLM.Controls.Add(Me.Label14)
        Me.fraLLM.Controls.Add(Me.Label15)
        Me.fraLLM.Controls.Add(Me.Label16)
        Me.fraLLM.Controls.Add(Me.Label17)
        Me.fraLLM.Controls.Add(Me.Label18)
        Me.fraLLM.Controls.Add(Me.Label19)
        Me.fraLLM.Controls.Add(Me.Label20)
        Me.fraLLM.Controls.Add(Me.Label21)
        Me.fraLLM.Controls.Add(Me.nudna2)
        Me.fraLLM.Controls.Add(Me.lblna2)
        Me.fraLLM.Controls.Add(Me.nudta2)
        Me.fraLLM.Controls.Add(Me.lblta2)
        Me.fraLLM.Controls.Add(Me.nuda2max)
        Me.fraLLM.Controls.Add(Me.lbla2max)
        Me.fraLLM.Controls.Add(Me.nuda2min)
        Me.fraLLM.Controls.Add(Me.nudna1)
        Me.fraLLM.Controls.Add(Me.nudta1)
        Me.fraLLM.Controls.Add(Me.nuda1max)
        Me.fraLLM.Controls.Add(Me.nuda1min)
        Me.fraLLM.Controls.Add(Me.nuddeltat1)
        Me.fraLLM.Controls.Add(Me.nuddeltat0)
        Me.fraLLM.Controls.Add(Me.lbla2min)
        Me.fraLLM.Controls.Add(Me.lblna1)
        Me.fraLLM.Controls.Add(Me.lblta1)
        Me.fraLLM.Controls.Add(Me.lbla1max)
        Me.fraLLM.Controls.Add(Me.lbla1min)
        Me.fraLLM.Location = New System.Drawing.Point(597, 10)
        Me.fraLLM.Name = "fraLLM"
        Me.fraLLM.Size = New System.Drawing.Size(255, 368)
        Me.fraLLM.TabIndex = 34
        Me.fraLLM.TabStop = False
        Me.fraLLM.Text = "Early Age Creep Parameters"
        '
        'chkmanualLLM
        '
        Me.chkmanualLLM.Location = New System.Drawing.Point(6, 21)
        Me.chkmanualLLM.Name = "chkmanualLLM"
        Me.chkmanualLLM.Size = New System.Drawing.Size(243, 37)
        Me.chkmanualLLM.TabIndex = 52
        Me.chkmanualLLM.Text = "Check to manually input the Modified Linear Logarithmic Model Inputs"
        Me.chkmanualLLM.UseVisualStyleBackColor = True
        '
        'lbldeltat0
        '
        Me.lbldeltat0.Location = New System.Drawing.Point(40, 76)
        Me.lbldeltat0.Name = "lbldeltat0"
        Me.lbldeltat0.Size = New System.Drawing.Size(40, 21)
        Me.lbldeltat0.TabIndex = 0
        Me.lbldeltat0.Text = "0"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Symbol", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label2.Location = New System.Drawing.Point(27, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 21)
        Me.Label2.TabIndex = 50
        Me.Label2.Text = "D"
        '
        'lbldeltat1
        '
        Me.lbldeltat1.Location = New System.Drawing.Point(40, 97)
        Me.lbldeltat1.Name = "lbldeltat1"
        Me.lbldeltat1.Size = New System.Drawing.Size(35, 16)
        Me.lbldeltat1.TabIndex = 26
        Me.lbldeltat1.Text = "1"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Symbol", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label3.Location = New System.Drawing.Point(27, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 21)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "D"
        '
        'nudtempadjfactor
        '
        Me.nudtempadjfactor.DecimalPlaces = 2
        Me.nudtempadjfactor.Enabled = False
        Me.nudtempadjfactor.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudtempadjfactor.Location = New System.Drawing.Point(87, 337)
        Me.nudtempadjfactor.Name = "nudtempadjfactor"
        Me.nudtempadjfactor.Size = New System.Drawing.Size(100, 20)
        Me.nudtempadjfactor.TabIndex = 49
        Me.nudtempadjfactor.Value = New Decimal(New Integer() {25, 0, 0, 65536})
        '
        'lbltempadj
        '
        Me.lbltempadj.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltempadj.Location = New System.Drawing.Point(11, 343)
        Me.lbltempadj.Name = "lbltempadj"
        Me.lbltempadj.Size = New System.Drawing.Size(76, 14)
        Me.lbltempadj.TabIndex = 48
        Me.lbltempadj.Text = "Tadjfactor"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(187, 284)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 20)
        Me.Label14.TabIndex = 47
        Me.Label14.Text = "days"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(187, 173)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 21)
        Me.Label15.TabIndex = 46
        Me.Label15.Text = "days"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(187, 256)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(46, 21)
        Me.Label16.TabIndex = 45
        Me.Label16.Text = "1/Pa log"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(187, 228)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(46, 21)
        Me.Label17.TabIndex = 44
        Me.Label17.Text = "1/Pa log"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(187, 145)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(46, 21)
        Me.Label18.TabIndex = 43
        Me.Label18.Text = "1/Pa log"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(187, 117)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(46, 21)
        Me.Label19.TabIndex = 42
        Me.Label19.Text = "1/Pa log"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(187, 90)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(40, 20)
        Me.Label20.TabIndex = 41
        Me.Label20.Text = "days"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(187, 62)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(40, 21)
        Me.Label21.TabIndex = 40
        Me.Label21.Text = "days"
        '
        'nudna2
        '
        Me.nudna2.DecimalPlaces = 2
        Me.nudna2.Enabled = False
        Me.nudna2.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudna2.Location = New System.Drawing.Point(87, 311)
        Me.nudna2.Name = "nudna2"
        Me.nudna2.Size = New System.Drawing.Size(100, 20)
        Me.nudna2.TabIndex = 39
        Me.nudna2.Value = New Decimal(New Integer() {37, 0, 0, 131072})
        '
        'lblna2
        '
        Me.lblna2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblna2.Location = New System.Drawing.Point(20, 318)
        Me.lblna2.Name = "lblna2"
        Me.lblna2.Size = New System.Drawing.Size(47, 14)
        Me.lblna2.TabIndex = 38
        Me.lblna2.Text = "na2"
        '
        'nudta2
        '
        Me.nudta2.DecimalPlaces = 2
        Me.nudta2.Enabled = False
        Me.nudta2.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudta2.Location = New System.Drawing.Point(87, 284)
        Me.nudta2.Name = "nudta2"
        Me.nudta2.Size = New System.Drawing.Size(100, 20)
        Me.nudta2.TabIndex = 37
        Me.nudta2.Value = New Decimal(New Integer() {30, 0, 0, 131072})
        '
        'lblta2
        '
        Me.lblta2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblta2.Location = New System.Drawing.Point(20, 291)
        Me.lblta2.Name = "lblta2"
        Me.lblta2.Size = New System.Drawing.Size(47, 13)
        Me.lblta2.TabIndex = 36
        Me.lblta2.Text = "ta2"
        '
        'nuda2max
        '
        Me.nuda2max.DecimalPlaces = 2
        Me.nuda2max.Enabled = False
        Me.nuda2max.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nuda2max.Location = New System.Drawing.Point(87, 256)
        Me.nuda2max.Name = "nuda2max"
        Me.nuda2max.Size = New System.Drawing.Size(100, 20)
        Me.nuda2max.TabIndex = 35
        Me.nuda2max.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'lbla2max
        '
        Me.lbla2max.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbla2max.Location = New System.Drawing.Point(7, 263)
        Me.lbla2max.Name = "lbla2max"
        Me.lbla2max.Size = New System.Drawing.Size(80, 14)
        Me.lbla2max.TabIndex = 34
        Me.lbla2max.Text = "a2max*10^-12"
        '
        'nuda2min
        '
        Me.nuda2min.DecimalPlaces = 2
        Me.nuda2min.Enabled = False
        Me.nuda2min.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nuda2min.Location = New System.Drawing.Point(87, 228)
        Me.nuda2min.Name = "nuda2min"
        Me.nuda2min.Size = New System.Drawing.Size(100, 20)
        Me.nuda2min.TabIndex = 33
        Me.nuda2min.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'nudna1
        '
        Me.nudna1.DecimalPlaces = 2
        Me.nudna1.Enabled = False
        Me.nudna1.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudna1.Location = New System.Drawing.Point(87, 200)
        Me.nudna1.Name = "nudna1"
        Me.nudna1.Size = New System.Drawing.Size(100, 20)
        Me.nudna1.TabIndex = 32
        Me.nudna1.Value = New Decimal(New Integer() {119, 0, 0, 131072})
        '
        'nudta1
        '
        Me.nudta1.DecimalPlaces = 2
        Me.nudta1.Enabled = False
        Me.nudta1.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudta1.Location = New System.Drawing.Point(87, 173)
        Me.nudta1.Name = "nudta1"
        Me.nudta1.Size = New System.Drawing.Size(100, 20)
        Me.nudta1.TabIndex = 31
        Me.nudta1.Value = New Decimal(New Integer() {28, 0, 0, 131072})
        '
        'nuda1max
        '
        Me.nuda1max.DecimalPlaces = 1
        Me.nuda1max.Enabled = False
        Me.nuda1max.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nuda1max.Location = New System.Drawing.Point(87, 145)
        Me.nuda1max.Name = "nuda1max"
        Me.nuda1max.Size = New System.Drawing.Size(100, 20)
        Me.nuda1max.TabIndex = 30
        Me.nuda1max.Value = New Decimal(New Integer() {600, 0, 0, 65536})
        '
        'nuda1min
        '
        Me.nuda1min.DecimalPlaces = 1
        Me.nuda1min.Enabled = False
        Me.nuda1min.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nuda1min.Location = New System.Drawing.Point(87, 117)
        Me.nuda1min.Name = "nuda1min"
        Me.nuda1min.Size = New System.Drawing.Size(100, 20)
        Me.nuda1min.TabIndex = 29
        Me.nuda1min.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'nuddeltat1
        '
        Me.nuddeltat1.DecimalPlaces = 1
        Me.nuddeltat1.Enabled = False
        Me.nuddeltat1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nuddeltat1.Location = New System.Drawing.Point(87, 90)
        Me.nuddeltat1.Name = "nuddeltat1"
        Me.nuddeltat1.Size = New System.Drawing.Size(100, 20)
        Me.nuddeltat1.TabIndex = 28
        Me.nuddeltat1.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'nuddeltat0
        '
        Me.nuddeltat0.DecimalPlaces = 3
        Me.nuddeltat0.Enabled = False
        Me.nuddeltat0.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nuddeltat0.Location = New System.Drawing.Point(87, 62)
        Me.nuddeltat0.Name = "nuddeltat0"
        Me.nuddeltat0.Size = New System.Drawing.Size(100, 20)
        Me.nuddeltat0.TabIndex = 27
        Me.nuddeltat0.Value = New Decimal(New Integer() {1, 0, 0, 196608})
        '
        'lbla2min
        '
        Me.lbla2min.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbla2min.Location = New System.Drawing.Point(7, 235)
        Me.lbla2min.Name = "lbla2min"
        Me.lbla2min.Size = New System.Drawing.Size(80, 14)
        Me.lbla2min.TabIndex = 18
        Me.lbla2min.Text = "a2min*10^-12"
        '
        'lblna1
        '
        Me.lblna1.Location = New System.Drawing.Point(20, 207)
        Me.lblna1.Name = "lblna1"
        Me.lblna1.Size = New System.Drawing.Size(27, 21)
        Me.lblna1.TabIndex = 15
        Me.lblna1.Text = "na1"
        '
        'lblta1
        '
        Me.lblta1.Location = New System.Drawing.Point(20, 173)
        Me.lblta1.Name = "lblta1"
        Me.lblta1.Size = New System.Drawing.Size(27, 21)
        Me.lblta1.TabIndex = 12
        Me.lblta1.Text = "ta1"
        '
        'lbla1max
        '
        Me.lbla1max.Location = New System.Drawing.Point(7, 145)
        Me.lbla1max.Name = "lbla1max"
        Me.lbla1max.Size = New System.Drawing.Size(80, 21)
        Me.lbla1max.TabIndex = 9
        Me.lbla1max.Text = "a1max*10^-12"
        '
        'lbla1min
        '
        Me.lbla1min.Location = New System.Drawing.Point(7, 117)
        Me.lbla1min.Name = "lbla1min"
        Me.lbla1min.Size = New System.Drawing.Size(73, 21)
        Me.lbla1min.TabIndex = 6
        Me.lbla1min.Text = "a1min*10^-12"
        '
        'framaturity
        '
        Me.framaturity.Controls.Add(Me.chkcalculatethermalstresses)
        Me.framaturity.Controls.Add(Me.lblunitTr)
        Me.framaturity.Controls.Add(Me.lblunitQ)
        Me.framaturity.Controls.Add(Me.txtTr)
        Me.framaturity.Controls.Add(Me.lblTr)
        Me.framaturity.Controls.Add(Me.txtQ)
        Me.framaturity.Controls.Add(Me.lblQ)
        Me.framaturity.Controls.Add(Me.radequivalentage)
        Me.framaturity.Controls.Add(Me.lblmaturity)
        Me.framaturity.Controls.Add(Me.radnursesaul)
        Me.framaturity.Location = New System.Drawing.Point(15, 10)
        Me.framaturity.Name = "framaturity"
        Me.framaturity.Size = New System.Drawing.Size(276, 165)
        Me.framaturity.TabIndex = 31
        Me.framaturity.TabStop = False
        Me.framaturity.Text = "Maturity Functions"
        '
        'lblunitTr
        '
        Me.lblunitTr.AutoSize = True
        Me.lblunitTr.Location = New System.Drawing.Point(219, 131)
        Me.lblunitTr.Name = "lblunitTr"
        Me.lblunitTr.Size = New System.Drawing.Size(18, 13)
        Me.lblunitTr.TabIndex = 8
        Me.lblunitTr.Text = "°K"
        Me.lblunitTr.Visible = False
        '
        'lblunitQ
        '
        Me.lblunitQ.AutoSize = True
        Me.lblunitQ.Location = New System.Drawing.Point(219, 103)
        Me.lblunitQ.Name = "lblunitQ"
        Me.lblunitQ.Size = New System.Drawing.Size(18, 13)
        Me.lblunitQ.TabIndex = 5
        Me.lblunitQ.Text = "°K"
        Me.lblunitQ.Visible = False
        '
        'txtTr
        '
        Me.txtTr.Location = New System.Drawing.Point(172, 131)
        Me.txtTr.Name = "txtTr"
        Me.txtTr.Size = New System.Drawing.Size(40, 20)
        Me.txtTr.TabIndex = 7
        Me.txtTr.Visible = False
        '
        'lblTr
        '
        Me.lblTr.Location = New System.Drawing.Point(146, 131)
        Me.lblTr.Name = "lblTr"
        Me.lblTr.Size = New System.Drawing.Size(24, 24)
        Me.lblTr.TabIndex = 6
        Me.lblTr.Text = "Tr"
        Me.lblTr.Visible = False
        '
        'txtQ
        '
        Me.txtQ.Location = New System.Drawing.Point(172, 103)
        Me.txtQ.Name = "txtQ"
        Me.txtQ.Size = New System.Drawing.Size(40, 20)
        Me.txtQ.TabIndex = 4
        Me.txtQ.Visible = False
        '
        'lblQ
        '
        Me.lblQ.Location = New System.Drawing.Point(146, 103)
        Me.lblQ.Name = "lblQ"
        Me.lblQ.Size = New System.Drawing.Size(24, 24)
        Me.lblQ.TabIndex = 3
        Me.lblQ.Text = "Q"
        Me.lblQ.Visible = False
        '
        'radequivalentage
        '
        Me.radequivalentage.Location = New System.Drawing.Point(6, 103)
        Me.radequivalentage.Name = "radequivalentage"
        Me.radequivalentage.Size = New System.Drawing.Size(152, 24)
        Me.radequivalentage.TabIndex = 2
        Me.radequivalentage.Text = "Equivalent Age Method"
        '
        'lblmaturity
        '
        Me.lblmaturity.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmaturity.Location = New System.Drawing.Point(6, 55)
        Me.lblmaturity.Name = "lblmaturity"
        Me.lblmaturity.Size = New System.Drawing.Size(240, 23)
        Me.lblmaturity.TabIndex = 0
        Me.lblmaturity.Text = "Select the type of maturity function to use"
        '
        'radnursesaul
        '
        Me.radnursesaul.Checked = True
        Me.radnursesaul.Location = New System.Drawing.Point(6, 83)
        Me.radnursesaul.Name = "radnursesaul"
        Me.radnursesaul.Size = New System.Drawing.Size(152, 23)
        Me.radnursesaul.TabIndex = 1
        Me.radnursesaul.TabStop = True
        Me.radnursesaul.Text = "Nurse-Saul Method"
        '
        'franursesaul
        '
        Me.franursesaul.Controls.Add(Me.cmdmaturityhelp)
        Me.franursesaul.Controls.Add(Me.Label13)
        Me.franursesaul.Controls.Add(Me.txta)
        Me.franursesaul.Controls.Add(Me.Label11)
        Me.franursesaul.Controls.Add(Me.lbla)
        Me.franursesaul.Controls.Add(Me.Label12)
        Me.franursesaul.Controls.Add(Me.lblb)
        Me.franursesaul.Controls.Add(Me.lblbunit)
        Me.franursesaul.Controls.Add(Me.txtb)
        Me.franursesaul.Controls.Add(Me.lblaunit)
        Me.franursesaul.Location = New System.Drawing.Point(15, 181)
        Me.franursesaul.Name = "franursesaul"
        Me.franursesaul.Size = New System.Drawing.Size(276, 255)
        Me.franursesaul.TabIndex = 35
        Me.franursesaul.TabStop = False
        Me.franursesaul.Text = "Nurse-Saul Strength Inputs"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(26, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(240, 32)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "To calculate strength data from maturity, enter in the appropriate parameters"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txta
        '
        Me.txta.Location = New System.Drawing.Point(119, 103)
        Me.txta.Name = "txta"
        Me.txta.Size = New System.Drawing.Size(40, 20)
        Me.txta.TabIndex = 22
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(32, 68)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(234, 28)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Where, Sm is Strength, a and b are constants, and M is Maturity"
        '
        'lbla
        '
        Me.lbla.Location = New System.Drawing.Point(92, 103)
        Me.lbla.Name = "lbla"
        Me.lbla.Size = New System.Drawing.Size(16, 14)
        Me.lbla.TabIndex = 21
        Me.lbla.Text = "a"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(39, 54)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(227, 21)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "Sm = a + b log10(M) "
        '
        'lblb
        '
        Me.lblb.Location = New System.Drawing.Point(92, 131)
        Me.lblb.Name = "lblb"
        Me.lblb.Size = New System.Drawing.Size(16, 14)
        Me.lblb.TabIndex = 24
        Me.lblb.Text = "b"
        '
        'lblbunit
        '
        Me.lblbunit.Location = New System.Drawing.Point(166, 131)
        Me.lblbunit.Name = "lblbunit"
        Me.lblbunit.Size = New System.Drawing.Size(66, 23)
        Me.lblbunit.TabIndex = 26
        Me.lblbunit.Text = "psi / °F / Hr"
        '
        'txtb
        '
        Me.txtb.Location = New System.Drawing.Point(119, 131)
        Me.txtb.Name = "txtb"
        Me.txtb.Size = New System.Drawing.Size(40, 20)
        Me.txtb.TabIndex = 25
        '
        'lblaunit
        '
        Me.lblaunit.Location = New System.Drawing.Point(166, 103)
        Me.lblaunit.Name = "lblaunit"
        Me.lblaunit.Size = New System.Drawing.Size(40, 23)
        Me.lblaunit.TabIndex = 23
        Me.lblaunit.Text = "psi"
        '
        'cmdback
        '
        Me.cmdback.Location = New System.Drawing.Point(611, 436)
        Me.cmdback.Name = "cmdback"
        Me.cmdback.Size = New System.Drawing.Size(112, 40)
        Me.cmdback.TabIndex = 36
        Me.cmdback.Text = "Back"
        '
        'cmdnext
        '
        Me.cmdnext.Location = New System.Drawing.Point(739, 436)
        Me.cmdnext.Name = "cmdnext"
        Me.cmdnext.Size = New System.Drawing.Size(112, 40)
        Me.cmdnext.TabIndex = 37
        Me.cmdnext.Text = "Next"
        '
        'fraelasticmodulus
        '
        Me.fraelasticmodulus.Controls.Add(Me.chkmanualEmod)
        Me.fraelasticmodulus.Controls.Add(Me.lblelasticmodulusexplanation)
        Me.fraelasticmodulus.Controls.Add(Me.nudEmodexp)
        Me.fraelasticmodulus.Controls.Add(Me.lblEmodexp)
        Me.fraelasticmodulus.Controls.Add(Me.nudEmodcoeff)
        Me.fraelasticmodulus.Controls.Add(Me.lblEmod)
        Me.fraelasticmodulus.Controls.Add(Me.imgelasticmodulus)
        Me.fraelasticmodulus.Location = New System.Drawing.Point(298, 10)
        Me.fraelasticmodulus.Name = "fraelasticmodulus"
        Me.fraelasticmodulus.Size = New System.Drawing.Size(293, 228)
        Me.fraelasticmodulus.TabIndex = 38
        Me.fraelasticmodulus.TabStop = False
        Me.fraelasticmodulus.Text = "Equivalent Age Elastic Modulus Inputs"
        '
        'chkmanualEmod
        '
        Me.chkmanualEmod.Location = New System.Drawing.Point(6, 135)
        Me.chkmanualEmod.Name = "chkmanualEmod"
        Me.chkmanualEmod.Size = New System.Drawing.Size(280, 34)
        Me.chkmanualEmod.TabIndex = 29
        Me.chkmanualEmod.Text = "Check to manually input the relationship between compressive and Elastic Modulus"
        Me.chkmanualEmod.UseVisualStyleBackColor = True
        '
        'lblelasticmodulusexplanation
        '
        Me.lblelasticmodulusexplanation.Location = New System.Drawing.Point(14, 92)
        Me.lblelasticmodulusexplanation.Name = "lblelasticmodulusexplanation"
        Me.lblelasticmodulusexplanation.Size = New System.Drawing.Size(273, 56)
        Me.lblelasticmodulusexplanation.TabIndex = 28
        Me.lblelasticmodulusexplanation.Text = "Where, w is the unit weight (calculated from the mixture proportions), fc is the " & _
            "compressive strength, E is the elastic modulus, and Ec and Ee are fit parameters"
        '
        'nudEmodexp
        '
        Me.nudEmodexp.DecimalPlaces = 3
        Me.nudEmodexp.Enabled = False
        Me.nudEmodexp.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudEmodexp.Location = New System.Drawing.Point(98, 199)
        Me.nudEmodexp.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudEmodexp.Name = "nudEmodexp"
        Me.nudEmodexp.Size = New System.Drawing.Size(60, 20)
        Me.nudEmodexp.TabIndex = 27
        Me.nudEmodexp.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'lblEmodexp
        '
        Me.lblEmodexp.Location = New System.Drawing.Point(53, 199)
        Me.lblEmodexp.Name = "lblEmodexp"
        Me.lblEmodexp.Size = New System.Drawing.Size(106, 28)
        Me.lblEmodexp.TabIndex = 26
        Me.lblEmodexp.Text = "Ee"
        '
        'nudEmodcoeff
        '
        Me.nudEmodcoeff.DecimalPlaces = 3
        Me.nudEmodcoeff.Enabled = False
        Me.nudEmodcoeff.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudEmodcoeff.Location = New System.Drawing.Point(98, 171)
        Me.nudEmodcoeff.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudEmodcoeff.Name = "nudEmodcoeff"
        Me.nudEmodcoeff.Size = New System.Drawing.Size(60, 20)
        Me.nudEmodcoeff.TabIndex = 25
        Me.nudEmodcoeff.Value = New Decimal(New Integer() {33, 0, 0, 0})
        '
        'lblEmod
        '
        Me.lblEmod.Location = New System.Drawing.Point(52, 171)
        Me.lblEmod.Name = "lblEmod"
        Me.lblEmod.Size = New System.Drawing.Size(106, 28)
        Me.lblEmod.TabIndex = 24
        Me.lblEmod.Text = "Ec"
        '
        'imgelasticmodulus
        '
        Me.imgelasticmodulus.Image = CType(resources.GetObject("imgelasticmodulus.Image"), System.Drawing.Image)
        Me.imgelasticmodulus.InitialImage = CType(resources.GetObject("imgelasticmodulus.InitialImage"), System.Drawing.Image)
        Me.imgelasticmodulus.Location = New System.Drawing.Point(17, 21)
        Me.imgelasticmodulus.Name = "imgelasticmodulus"
        Me.imgelasticmodulus.Size = New System.Drawing.Size(270, 61)
        Me.imgelasticmodulus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgelasticmodulus.TabIndex = 7
        Me.imgelasticmodulus.TabStop = False
        '
        'frasplittingtensile
        '
        Me.frasplittingtensile.Controls.Add(Me.chkmanualsplittingtensile)
        Me.frasplittingtensile.Controls.Add(Me.nudftexp)
        Me.frasplittingtensile.Controls.Add(Me.lblftexponent)
        Me.frasplittingtensile.Controls.Add(Me.nudftcoeff)
        Me.frasplittingtensile.Controls.Add(Me.lblftensilecoeff)
        Me.frasplittingtensile.Controls.Add(Me.Label1)
        Me.frasplittingtensile.Controls.Add(Me.PictureBox1)
        Me.frasplittingtensile.Location = New System.Drawing.Point(298, 245)
        Me.frasplittingtensile.Name = "frasplittingtensile"
        Me.frasplittingtensile.Size = New System.Drawing.Size(293, 231)
        Me.frasplittingtensile.TabIndex = 39
        Me.frasplittingtensile.TabStop = False
        Me.frasplittingtensile.Text = "Equivalent Age Splitting Tensile Strength Inputs"
        '
        'chkmanualsplittingtensile
        '
        Me.chkmanualsplittingtensile.Location = New System.Drawing.Point(6, 136)
        Me.chkmanualsplittingtensile.Name = "chkmanualsplittingtensile"
        Me.chkmanualsplittingtensile.Size = New System.Drawing.Size(280, 34)
        Me.chkmanualsplittingtensile.TabIndex = 33
        Me.chkmanualsplittingtensile.Text = "Check to manually input the relationship between compressive and splitting tensil" & _
            "e strengths"
        Me.chkmanualsplittingtensile.UseVisualStyleBackColor = True
        '
        'nudftexp
        '
        Me.nudftexp.DecimalPlaces = 3
        Me.nudftexp.Enabled = False
        Me.nudftexp.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudftexp.Location = New System.Drawing.Point(98, 204)
        Me.nudftexp.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudftexp.Name = "nudftexp"
        Me.nudftexp.Size = New System.Drawing.Size(60, 20)
        Me.nudftexp.TabIndex = 32
        Me.nudftexp.Value = New Decimal(New Integer() {666, 0, 0, 196608})
        '
        'lblftexponent
        '
        Me.lblftexponent.Location = New System.Drawing.Point(52, 209)
        Me.lblftexponent.Name = "lblftexponent"
        Me.lblftexponent.Size = New System.Drawing.Size(106, 19)
        Me.lblftexponent.TabIndex = 31
        Me.lblftexponent.Text = "fte"
        '
        'nudftcoeff
        '
        Me.nudftcoeff.DecimalPlaces = 3
        Me.nudftcoeff.Enabled = False
        Me.nudftcoeff.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudftcoeff.Location = New System.Drawing.Point(97, 171)
        Me.nudftcoeff.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudftcoeff.Name = "nudftcoeff"
        Me.nudftcoeff.Size = New System.Drawing.Size(60, 20)
        Me.nudftcoeff.TabIndex = 30
        Me.nudftcoeff.Value = New Decimal(New Integer() {17, 0, 0, 65536})
        '
        'lblftensilecoeff
        '
        Me.lblftensilecoeff.Location = New System.Drawing.Point(52, 173)
        Me.lblftensilecoeff.Name = "lblftensilecoeff"
        Me.lblftensilecoeff.Size = New System.Drawing.Size(106, 28)
        Me.lblftensilecoeff.TabIndex = 29
        Me.lblftensilecoeff.Text = "ftc"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(14, 108)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(273, 31)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Where, fc is the compressive strength, ft is the splitting tensile strength, and " & _
            "ftc and fte are fit parameters"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = CType(resources.GetObject("PictureBox1.InitialImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(17, 21)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(269, 84)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'cmdmaturityhelp
        '
        Me.cmdmaturityhelp.Location = New System.Drawing.Point(42, 200)
        Me.cmdmaturityhelp.Name = "cmdmaturityhelp"
        Me.cmdmaturityhelp.Size = New System.Drawing.Size(190, 23)
        Me.cmdmaturityhelp.TabIndex = 27
        Me.cmdmaturityhelp.Text = "Calculate Maturity Parameters"
        Me.cmdmaturityhelp.UseVisualStyleBackColor = True
        '
        'formmechanicalproperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(864, 488)
        Me.Controls.Add(Me.frasplittingtensile)
        Me.Controls.Add(Me.fraelasticmodulus)
        Me.Controls.Add(Me.cmdback)
        Me.Controls.Add(Me.cmdnext)
        Me.Controls.Add(Me.franursesaul)
        Me.Controls.Add(Me.fraLLM)
        Me.Controls.Add(Me.framaturity)
        Me.Controls.Add(Me.fraequivalentage)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formmechanicalproperties"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mechanical Properties"
        Me.fraequivalentage.ResumeLayout(False)
        CType(Me.nudfult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudbetas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgstrengthequation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtaus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraLLM.ResumeLayout(False)
        CType(Me.nudtempadjfactor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudna2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudta2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nuda2max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nuda2min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudna1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudta1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nuda1max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nuda1min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nuddeltat1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nuddeltat0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.framaturity.ResumeLayout(False)
        Me.framaturity.PerformLayout()
        Me.franursesaul.ResumeLayout(False)
        Me.franursesaul.PerformLayout()
        Me.fraelasticmodulus.ResumeLayout(False)
        CType(Me.nudEmodexp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudEmodcoeff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgelasticmodulus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frasplittingtensile.ResumeLayout(False)
        CType(Me.nudftexp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudftcoeff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents fraequivalentage As System.Windows.Forms.GroupBox
    Friend WithEvents nudfult As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lbls As System.Windows.Forms.Label
    Friend WithEvents lbls2 As System.Windows.Forms.Label
    Friend WithEvents lblbetas As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudbetas As System.Windows.Forms.NumericUpDown
    Friend WithEvents imgstrengthequation As System.Windows.Forms.PictureBox
    Friend WithEvents lblfult As System.Windows.Forms.Label
    Friend WithEvents lbltausunits As System.Windows.Forms.Label
    Friend WithEvents nudtaus As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblfultunits As System.Windows.Forms.Label
    Friend WithEvents fraLLM As System.Windows.Forms.GroupBox
    Friend WithEvents nudtempadjfactor As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbltempadj As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents nudna2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblna2 As System.Windows.Forms.Label
    Friend WithEvents nudta2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblta2 As System.Windows.Forms.Label
    Friend WithEvents nuda2max As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbla2max As System.Windows.Forms.Label
    Friend WithEvents nuda2min As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudna1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudta1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nuda1max As System.Windows.Forms.NumericUpDown
    Friend WithEvents nuda1min As System.Windows.Forms.NumericUpDown
    Friend WithEvents nuddeltat1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nuddeltat0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbldeltat1 As System.Windows.Forms.Label
    Friend WithEvents lbla2min As System.Windows.Forms.Label
    Friend WithEvents lblna1 As System.Windows.Forms.Label
    Friend WithEvents lblta1 As System.Windows.Forms.Label
    Friend WithEvents lbla1max As System.Windows.Forms.Label
    Friend WithEvents lbla1min As System.Windows.Forms.Label
    Friend WithEvents lbldeltat0 As System.Windows.Forms.Label
    Friend WithEvents framaturity As System.Windows.Forms.GroupBox
    Friend WithEvents lblunitTr As System.Windows.Forms.Label
    Friend WithEvents lblunitQ As System.Windows.Forms.Label
    Friend WithEvents txtTr As System.Windows.Forms.TextBox
    Friend WithEvents lblTr As System.Windows.Forms.Label
    Friend WithEvents txtQ As System.Windows.Forms.TextBox
    Friend WithEvents lblQ As System.Windows.Forms.Label
    Friend WithEvents radequivalentage As System.Windows.Forms.RadioButton
    Friend WithEvents lblmaturity As System.Windows.Forms.Label
    Friend WithEvents radnursesaul As System.Windows.Forms.RadioButton
    Friend WithEvents franursesaul As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txta As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lbla As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblb As System.Windows.Forms.Label
    Friend WithEvents lblbunit As System.Windows.Forms.Label
    Friend WithEvents txtb As System.Windows.Forms.TextBox
    Friend WithEvents lblaunit As System.Windows.Forms.Label
    Friend WithEvents cmdback As System.Windows.Forms.Button
    Friend WithEvents cmdnext As System.Windows.Forms.Button
    Friend WithEvents fraelasticmodulus As System.Windows.Forms.GroupBox
    Friend WithEvents lblelasticmodulusexplanation As System.Windows.Forms.Label
    Friend WithEvents nudEmodexp As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblEmodexp As System.Windows.Forms.Label
    Friend WithEvents nudEmodcoeff As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblEmod As System.Windows.Forms.Label
    Friend WithEvents imgelasticmodulus As System.Windows.Forms.PictureBox
    Friend WithEvents frasplittingtensile As System.Windows.Forms.GroupBox
    Friend WithEvents nudftexp As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblftexponent As System.Windows.Forms.Label
    Friend WithEvents nudftcoeff As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblftensilecoeff As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents chkmanualLLM As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkcalculatethermalstresses As System.Windows.Forms.CheckBox
    Friend WithEvents chkmanualEmod As System.Windows.Forms.CheckBox
    Friend WithEvents chkmanualsplittingtensile As System.Windows.Forms.CheckBox
    Friend WithEvents cmdmaturityhelp As System.Windows.Forms.Button
End Class
