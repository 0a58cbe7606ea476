Partial Class formDefaultValues
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.Label64.Size = New System.Drawing.Size(24, 16)
        Me.Label64.TabIndex = 18
        Me.Label64.Text = "%"
        Me.fratypeII.Controls.Add(Me.lbltypeIIK2Ounits)
        Me.fratypeII.Controls.Add(Me.nudtypeIIK2O)
        Me.fratypeII.Controls.Add(Me.lbltypeIIK2O)
        Me.fratypeII.Controls.Add(Me.Label37)
        Me.fratypeII.Controls.Add(Me.Label39)
        Me.fratypeII.Controls.Add(Me.Label38)
        Me.fratypeII.Controls.Add(Me.Label34)
        Me.fratypeII.Controls.Add(Me.nudtypeIIc3s)
        Me.fratypeII.Controls.Add(Me.nudtypeIIfreecao)
        Me.fratypeII.Controls.Add(Me.nudtypeIIc4af)
        Me.fratypeII.Controls.Add(Me.nudtypeIIc3a)
        Me.fratypeII.Controls.Add(Me.nudtypeIIc2s)
        Me.fratypeII.Controls.Add(Me.Label19)
        Me.fratypeII.Controls.Add(Me.lbltypeIINa2Ounits)
        Me.fratypeII.Controls.Add(Me.nudtypeIINa2O)
        Me.fratypeII.Controls.Add(Me.Label21)
        Me.fratypeII.Controls.Add(Me.nudtypeIIblaine)
        Me.fratypeII.Controls.Add(Me.nudtypeIImgo)
        Me.fratypeII.Controls.Add(Me.lbltypeIINa2O)
        Me.fratypeII.Controls.Add(Me.Label23)
        Me.fratypeII.Controls.Add(Me.Label24)
        Me.fratypeII.Controls.Add(Me.Label25)
        Me.fratypeII.Controls.Add(Me.Label26)
        Me.fratypeII.Controls.Add(Me.Label27)
        Me.fratypeII.Controls.Add(Me.Label28)
        Me.fratypeII.Controls.Add(Me.Label29)
        Me.fratypeII.Controls.Add(Me.nudtypeIIso3)
        Me.fratypeII.Controls.Add(Me.Label30)
        Me.fratypeII.Controls.Add(Me.Label31)
        Me.fratypeII.Controls.Add(Me.Label32)
        Me.fratypeII.Controls.Add(Me.Label33)
        Me.fratypeII.Controls.Add(Me.Label35)
        Me.fratypeII.Controls.Add(Me.Label36)
        Me.fratypeII.Controls.Add(Me.Label40)
        Me.fratypeII.Controls.Add(Me.Label41)
        Me.fratypeII.Location = New System.Drawing.Point(190, 8)
        Me.fratypeII.Name = "fratypeII"
        Me.fratypeII.Size = New System.Drawing.Size(183, 260)
        Me.fratypeII.TabIndex = 6
        Me.fratypeII.TabStop = False
        Me.fratypeII.Text = "Cement Type II Properties"
        '
        'lbltypeIIK2Ounits
        '
        Me.lbltypeIIK2Ounits.Location = New System.Drawing.Point(144, 232)
        Me.lbltypeIIK2Ounits.Name = "lbltypeIIK2Ounits"
        Me.lbltypeIIK2Ounits.Size = New System.Drawing.Size(24, 16)
        Me.lbltypeIIK2Ounits.TabIndex = 34
        Me.lbltypeIIK2Ounits.Text = "%"
        '
        'nudtypeIIK2O
        '
        Me.nudtypeIIK2O.DecimalPlaces = 1
        Me.nudtypeIIK2O.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeIIK2O.Location = New System.Drawing.Point(80, 232)
        Me.nudtypeIIK2O.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudtypeIIK2O.Name = "nudtypeIIK2O"
        Me.nudtypeIIK2O.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeIIK2O.TabIndex = 33
        Me.nudtypeIIK2O.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'lbltypeIIK2O
        '
        Me.lbltypeIIK2O.AutoSize = True
        Me.lbltypeIIK2O.Location = New System.Drawing.Point(16, 232)
        Me.lbltypeIIK2O.Name = "lbltypeIIK2O"
        Me.lbltypeIIK2O.Size = New System.Drawing.Size(28, 13)
        Me.lbltypeIIK2O.TabIndex = 32
        Me.lbltypeIIK2O.Text = "K2O"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(24, 48)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(13, 13)
        Me.Label37.TabIndex = 5
        Me.Label37.Text = "2"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(24, 24)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(13, 13)
        Me.Label39.TabIndex = 1
        Me.Label39.Text = "3"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(16, 40)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(30, 13)
        Me.Label38.TabIndex = 4
        Me.Label38.Text = "C   S"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(16, 88)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(36, 13)
        Me.Label34.TabIndex = 12
        Me.Label34.Text = "C   AF"
        '
        'nudtypeIIc3s
        '
        Me.nudtypeIIc3s.DecimalPlaces = 1
        Me.nudtypeIIc3s.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeIIc3s.Location = New System.Drawing.Point(80, 16)
        Me.nudtypeIIc3s.Name = "nudtypeIIc3s"
        Me.nudtypeIIc3s.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeIIc3s.TabIndex = 2
        Me.nudtypeIIc3s.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'nudtypeIIfreecao
        '
        Me.nudtypeIIfreecao.DecimalPlaces = 1
        Me.nudtypeIIfreecao.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeIIfreecao.Location = New System.Drawing.Point(80, 112)
        Me.nudtypeIIfreecao.Name = "nudtypeIIfreecao"
        Me.nudtypeIIfreecao.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeIIfreecao.TabIndex = 17
        Me.nudtypeIIfreecao.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'nudtypeIIc4af
        '
        Me.nudtypeIIc4af.DecimalPlaces = 1
        Me.nudtypeIIc4af.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeIIc4af.Location = New System.Drawing.Point(80, 88)
        Me.nudtypeIIc4af.Name = "nudtypeIIc4af"
        Me.nudtypeIIc4af.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeIIc4af.TabIndex = 14
        Me.nudtypeIIc4af.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'nudtypeIIc3a
        '
        Me.nudtypeIIc3a.DecimalPlaces = 1
        Me.nudtypeIIc3a.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeIIc3a.Location = New System.Drawing.Point(80, 64)
        Me.nudtypeIIc3a.Name = "nudtypeIIc3a"
        Me.nudtypeIIc3a.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeIIc3a.TabIndex = 10
        Me.nudtypeIIc3a.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'nudtypeIIc2s
        '
        Me.nudtypeIIc2s.DecimalPlaces = 1
        Me.nudtypeIIc2s.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeIIc2s.Location = New System.Drawing.Point(80, 40)
        Me.nudtypeIIc2s.Name = "nudtypeIIc2s"
        Me.nudtypeIIc2s.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeIIc2s.TabIndex = 6
        Me.nudtypeIIc2s.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(144, 160)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(24, 16)
        Me.Label19.TabIndex = 25
        Me.Label19.Text = "%"
        '
        'lbltypeIINa2Ounits
        '
        Me.lbltypeIINa2Ounits.Location = New System.Drawing.Point(144, 208)
        Me.lbltypeIINa2Ounits.Name = "lbltypeIINa2Ounits"
        Me.lbltypeIINa2Ounits.Size = New System.Drawing.Size(24, 16)
        Me.lbltypeIINa2Ounits.TabIndex = 31
        Me.lbltypeIINa2Ounits.Text = "%"
        '
        'nudtypeIINa2O
        '
        Me.nudtypeIINa2O.DecimalPlaces = 1
        Me.nudtypeIINa2O.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeIINa2O.Location = New System.Drawing.Point(80, 208)
        Me.nudtypeIINa2O.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudtypeIINa2O.Name = "nudtypeIINa2O"
        Me.nudtypeIINa2O.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeIINa2O.TabIndex = 30
        Me.nudtypeIINa2O.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(136, 184)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(32, 16)
        Me.Label21.TabIndex = 28
        Me.Label21.Text = "m²/kg"
        '
        'nudtypeIIblaine
        '
        Me.nudtypeIIblaine.DecimalPlaces = 1
        Me.nudtypeIIblaine.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeIIblaine.Location = New System.Drawing.Point(80, 184)
        Me.nudtypeIIblaine.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudtypeIIblaine.Minimum = New Decimal(New Integer() {280, 0, 0, 0})
        Me.nudtypeIIblaine.Name = "nudtypeIIblaine"
        Me.nudtypeIIblaine.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeIIblaine.TabIndex = 27
        Me.nudtypeIIblaine.Value = New Decimal(New Integer() {280, 0, 0, 0})
        '
        'nudtypeIImgo
        '
        Me.nudtypeIImgo.DecimalPlaces = 1
        Me.nudtypeIImgo.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeIImgo.Location = New System.Drawing.Point(80, 160)
        Me.nudtypeIImgo.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nudtypeIImgo.Name = "nudtypeIImgo"
        Me.nudtypeIImgo.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeIImgo.TabIndex = 24
        Me.nudtypeIImgo.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'lbltypeIINa2O
        '
        Me.lbltypeIINa2O.AutoSize = True
        Me.lbltypeIINa2O.Location = New System.Drawing.Point(16, 208)
        Me.lbltypeIINa2O.Name = "lbltypeIINa2O"
        Me.lbltypeIINa2O.Size = New System.Drawing.Size(35, 13)
        Me.lbltypeIINa2O.TabIndex = 29
        Me.lbltypeIINa2O.Text = "Na2O"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(16, 184)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(36, 13)
        Me.Label23.TabIndex = 26
        Me.Label23.Text = "Blaine"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(16, 160)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(30, 13)
        Me.Label24.TabIndex = 23
        Me.Label24.Text = "MgO"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(144, 16)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(24, 16)
        Me.Label25.TabIndex = 3
        Me.Label25.Text = "%"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(144, 64)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(24, 16)
        Me.Label26.TabIndex = 11
        Me.Label26.Text = "%"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(144, 40)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(24, 16)
        Me.Label27.TabIndex = 7
        Me.Label27.Text = "%"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(144, 88)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(24, 16)
        Me.Label28.TabIndex = 15
        Me.Label28.Text = "%"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(144, 136)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(24, 16)
        Me.Label29.TabIndex = 22
        Me.Label29.Text = "%"
        '
        'nudtypeIIso3
        '
        Me.nudtypeIIso3.DecimalPlaces = 1
        Me.nudtypeIIso3.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeIIso3.Location = New System.Drawing.Point(80, 136)
        Me.nudtypeIIso3.Name = "nudtypeIIso3"
        Me.nudtypeIIso3.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeIIso3.TabIndex = 21
        Me.nudtypeIIso3.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(32, 144)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(13, 13)
        Me.Label30.TabIndex = 20
        Me.Label30.Text = "3"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(16, 136)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(31, 13)
        Me.Label31.TabIndex = 19
        Me.Label31.Text = "SO   "
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(16, 112)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(52, 13)
        Me.Label32.TabIndex = 16
        Me.Label32.Text = "Free CaO"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(24, 96)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(13, 13)
        Me.Label33.TabIndex = 13
        Me.Label33.Text = "4"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.SystemColors.Control
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(24, 72)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(13, 13)
        Me.Label35.TabIndex = 9
        Me.Label35.Text = "3"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(16, 64)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(30, 13)
        Me.Label36.TabIndex = 8
        Me.Label36.Text = "C   A"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(16, 16)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(30, 13)
        Me.Label40.TabIndex = 0
        Me.Label40.Text = "C   S"
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(144, 112)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(24, 16)
        Me.Label41.TabIndex = 18
        Me.Label41.Text = "%"
        '
        'fratypeI
        '
        Me.fratypeI.Controls.Add(Me.lblTypeIpercentK2Ounits)
        Me.fratypeI.Controls.Add(Me.nudTypeIK2O)
        Me.fratypeI.Controls.Add(Me.lblTypeIpercentK2O)
        Me.fratypeI.Controls.Add(Me.nudtypeIc3s)
        Me.fratypeI.Controls.Add(Me.nudtypeIfreecao)
        Me.fratypeI.Controls.Add(Me.nudtypeIc4af)
        Me.fratypeI.Controls.Add(Me.nudtypeIc3a)
        Me.fratypeI.Controls.Add(Me.nudtypeIc2s)
        Me.fratypeI.Controls.Add(Me.Label16)
        Me.fratypeI.Controls.Add(Me.lblTypeIpercentNa2Ounits)
        Me.fratypeI.Controls.Add(Me.nudTypeINa2O)
        Me.fratypeI.Controls.Add(Me.Label18)
        Me.fratypeI.Controls.Add(Me.nudtypeIblaine)
        Me.fratypeI.Controls.Add(Me.nudtypeImgo)
        Me.fratypeI.Controls.Add(Me.lblTypeIpercentNa2O)
        Me.fratypeI.Controls.Add(Me.lblblaine)
        Me.fratypeI.Controls.Add(Me.lblMgO)
        Me.fratypeI.Controls.Add(Me.Label9)
        Me.fratypeI.Controls.Add(Me.Label11)
        Me.fratypeI.Controls.Add(Me.Label13)
        Me.fratypeI.Controls.Add(Me.Label7)
        Me.fratypeI.Controls.Add(Me.Label15)
        Me.fratypeI.Controls.Add(Me.nudtypeIso3)
        Me.fratypeI.Controls.Add(Me.Label12)
        Me.fratypeI.Controls.Add(Me.lblSO3)
        Me.fratypeI.Controls.Add(Me.lblCaO)
        Me.fratypeI.Controls.Add(Me.Label10)
        Me.fratypeI.Controls.Add(Me.lblC4AF)
        Me.fratypeI.Controls.Add(Me.Label8)
        Me.fratypeI.Controls.Add(Me.lblC3A)
        Me.fratypeI.Controls.Add(Me.Label6)
        Me.fratypeI.Controls.Add(Me.lblC2S)
        Me.fratypeI.Controls.Add(Me.Label14)
        Me.fratypeI.Controls.Add(Me.lblC3S)
        Me.fratypeI.Controls.Add(Me.Label1)
        Me.fratypeI.Location = New System.Drawing.Point(8, 8)
        Me.fratypeI.Name = "fratypeI"
        Me.fratypeI.Size = New System.Drawing.Size(176, 260)
        Me.fratypeI.TabIndex = 5
        Me.fratypeI.TabStop = False
        Me.fratypeI.Text = "Cement Type I Properties"
        '
        'lblTypeIpercentK2Ounits
        '
        Me.lblTypeIpercentK2Ounits.Location = New System.Drawing.Point(144, 234)
        Me.lblTypeIpercentK2Ounits.Name = "lblTypeIpercentK2Ounits"
        Me.lblTypeIpercentK2Ounits.Size = New System.Drawing.Size(24, 16)
        Me.lblTypeIpercentK2Ounits.TabIndex = 34
        Me.lblTypeIpercentK2Ounits.Text = "%"
        '
        'nudTypeIK2O
        '
        Me.nudTypeIK2O.DecimalPlaces = 1
        Me.nudTypeIK2O.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudTypeIK2O.Location = New System.Drawing.Point(80, 234)
        Me.nudTypeIK2O.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudTypeIK2O.Name = "nudTypeIK2O"
        Me.nudTypeIK2O.Size = New System.Drawing.Size(56, 20)
        Me.nudTypeIK2O.TabIndex = 33
        Me.nudTypeIK2O.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'lblTypeIpercentK2O
        '
        Me.lblTypeIpercentK2O.AutoSize = True
        Me.lblTypeIpercentK2O.Location = New System.Drawing.Point(16, 234)
        Me.lblTypeIpercentK2O.Name = "lblTypeIpercentK2O"
        Me.lblTypeIpercentK2O.Size = New System.Drawing.Size(28, 13)
        Me.lblTypeIpercentK2O.TabIndex = 32
        Me.lblTypeIpercentK2O.Text = "K2O"
        '
        'nudtypeIc3s
        '
        Me.nudtypeIc3s.DecimalPlaces = 1
        Me.nudtypeIc3s.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeIc3s.Location = New System.Drawing.Point(80, 16)
        Me.nudtypeIc3s.Name = "nudtypeIc3s"
        Me.nudtypeIc3s.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeIc3s.TabIndex = 2
        Me.nudtypeIc3s.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'nudtypeIfreecao
        '
        Me.nudtypeIfreecao.DecimalPlaces = 1
        Me.nudtypeIfreecao.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeIfreecao.Location = New System.Drawing.Point(80, 112)
        Me.nudtypeIfreecao.Name = "nudtypeIfreecao"
        Me.nudtypeIfreecao.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeIfreecao.TabIndex = 17
        Me.nudtypeIfreecao.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'nudtypeIc4af
        '
        Me.nudtypeIc4af.DecimalPlaces = 1
        Me.nudtypeIc4af.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeIc4af.Location = New System.Drawing.Point(80, 88)
        Me.nudtypeIc4af.Name = "nudtypeIc4af"
        Me.nudtypeIc4af.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeIc4af.TabIndex = 14
        Me.nudtypeIc4af.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'nudtypeIc3a
        '
        Me.nudtypeIc3a.DecimalPlaces = 1
        Me.nudtypeIc3a.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeIc3a.Location = New System.Drawing.Point(80, 64)
        Me.nudtypeIc3a.Name = "nudtypeIc3a"
        Me.nudtypeIc3a.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeIc3a.TabIndex = 10
        Me.nudtypeIc3a.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'nudtypeIc2s
        '
        Me.nudtypeIc2s.DecimalPlaces = 1
        Me.nudtypeIc2s.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeIc2s.Location = New System.Drawing.Point(80, 40)
        Me.nudtypeIc2s.Name = "nudtypeIc2s"
        Me.nudtypeIc2s.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeIc2s.TabIndex = 6
        Me.nudtypeIc2s.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(144, 160)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(24, 16)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "%"
        '
        'lblTypeIpercentNa2Ounits
        '
        Me.lblTypeIpercentNa2Ounits.Location = New System.Drawing.Point(144, 208)
        Me.lblTypeIpercentNa2Ounits.Name = "lblTypeIpercentNa2Ounits"
        Me.lblTypeIpercentNa2Ounits.Size = New System.Drawing.Size(24, 16)
        Me.lblTypeIpercentNa2Ounits.TabIndex = 31
        Me.lblTypeIpercentNa2Ounits.Text = "%"
        '
        'nudTypeINa2O
        '
        Me.nudTypeINa2O.DecimalPlaces = 1
        Me.nudTypeINa2O.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudTypeINa2O.Location = New System.Drawing.Point(80, 208)
        Me.nudTypeINa2O.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudTypeINa2O.Name = "nudTypeINa2O"
        Me.nudTypeINa2O.Size = New System.Drawing.Size(56, 20)
        Me.nudTypeINa2O.TabIndex = 30
        Me.nudTypeINa2O.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(136, 184)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(32, 16)
        Me.Label18.TabIndex = 28
        Me.Label18.Text = "m²/kg"
        '
        'nudtypeIblaine
        '
        Me.nudtypeIblaine.DecimalPlaces = 1
        Me.nudtypeIblaine.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeIblaine.Location = New System.Drawing.Point(80, 184)
        Me.nudtypeIblaine.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudtypeIblaine.Minimum = New Decimal(New Integer() {280, 0, 0, 0})
        Me.nudtypeIblaine.Name = "nudtypeIblaine"
        Me.nudtypeIblaine.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeIblaine.TabIndex = 27
        Me.nudtypeIblaine.Value = New Decimal(New Integer() {280, 0, 0, 0})
        '
        'nudtypeImgo
        '
        Me.nudtypeImgo.DecimalPlaces = 1
        Me.nudtypeImgo.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeImgo.Location = New System.Drawing.Point(80, 160)
        Me.nudtypeImgo.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nudtypeImgo.Name = "nudtypeImgo"
        Me.nudtypeImgo.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeImgo.TabIndex = 24
        Me.nudtypeImgo.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'lblTypeIpercentNa2O
        '
        Me.lblTypeIpercentNa2O.AutoSize = True
        Me.lblTypeIpercentNa2O.Location = New System.Drawing.Point(16, 208)
        Me.lblTypeIpercentNa2O.Name = "lblTypeIpercentNa2O"
        Me.lblTypeIpercentNa2O.Size = New System.Drawing.Size(35, 13)
        Me.lblTypeIpercentNa2O.TabIndex = 29
        Me.lblTypeIpercentNa2O.Text = "Na2O"
        '
        'lblblaine
        '
        Me.lblblaine.AutoSize = True
        Me.lblblaine.Location = New System.Drawing.Point(16, 184)
        Me.lblblaine.Name = "lblblaine"
        Me.lblblaine.Size = New System.Drawing.Size(36, 13)
        Me.lblblaine.TabIndex = 26
        Me.lblblaine.Text = "Blaine"
        '
        'lblMgO
        '
        Me.lblMgO.AutoSize = True
        Me.lblMgO.Location = New System.Drawing.Point(16, 160)
        Me.lblMgO.Name = "lblMgO"
        Me.lblMgO.Size = New System.Drawing.Size(30, 13)
        Me.lblMgO.TabIndex = 23
        Me.lblMgO.Text = "MgO"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(144, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(24, 16)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "%"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(144, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 16)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "%"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(144, 40)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 16)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "%"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(144, 88)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 16)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "%"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(144, 136)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(24, 16)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "%"
        '
        'nudtypeIso3
        '
        Me.nudtypeIso3.DecimalPlaces = 1
        Me.nudtypeIso3.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtypeIso3.Location = New System.Drawing.Point(80, 136)
        Me.nudtypeIso3.Name = "nudtypeIso3"
        Me.nudtypeIso3.Size = New System.Drawing.Size(56, 20)
        Me.nudtypeIso3.TabIndex = 21
        Me.nudtypeIso3.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(32, 144)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(13, 13)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "3"
        '
        'lblSO3
        '
        Me.lblSO3.AutoSize = True
        Me.lblSO3.Location = New System.Drawing.Point(16, 136)
        Me.lblSO3.Name = "lblSO3"
        Me.lblSO3.Size = New System.Drawing.Size(31, 13)
        Me.lblSO3.TabIndex = 19
        Me.lblSO3.Text = "SO   "
        '
        'lblCaO
        '
        Me.lblCaO.AutoSize = True
        Me.lblCaO.Location = New System.Drawing.Point(16, 112)
        Me.lblCaO.Name = "lblCaO"
        Me.lblCaO.Size = New System.Drawing.Size(52, 13)
        Me.lblCaO.TabIndex = 16
        Me.lblCaO.Text = "Free CaO"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(24, 96)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(13, 13)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "4"
        '
        'lblC4AF
        '
        Me.lblC4AF.AutoSize = True
        Me.lblC4AF.Location = New System.Drawing.Point(16, 88)
        Me.lblC4AF.Name = "lblC4AF"
        Me.lblC4AF.Size = New System.Drawing.Size(36, 13)
        Me.lblC4AF.TabIndex = 12
        Me.lblC4AF.Text = "C   AF"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(24, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(13, 13)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "3"
        '
        'lblC3A
        '
        Me.lblC3A.AutoSize = True
        Me.lblC3A.Location = New System.Drawing.Point(16, 64)
        Me.lblC3A.Name = "lblC3A"
        Me.lblC3A.Size = New System.Drawing.Size(30, 13)
        Me.lblC3A.TabIndex = 8
        Me.lblC3A.Text = "C   A"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(24, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "2"
        '
        'lblC2S
        '
        Me.lblC2S.AutoSize = True
        Me.lblC2S.Location = New System.Drawing.Point(16, 40)
        Me.lblC2S.Name = "lblC2S"
        Me.lblC2S.Size = New System.Drawing.Size(30, 13)
        Me.lblC2S.TabIndex = 4
        Me.lblC2S.Text = "C   S"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(24, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(13, 13)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "3"
        '
        'lblC3S
        '
        Me.lblC3S.AutoSize = True
        Me.lblC3S.Location = New System.Drawing.Point(16, 16)
        Me.lblC3S.Name = "lblC3S"
        Me.lblC3S.Size = New System.Drawing.Size(30, 13)
        Me.lblC3S.TabIndex = 0
        Me.lblC3S.Text = "C   S"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(144, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 16)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "%"
        '
        'tabmechanical
        '
        Me.tabmechanical.Controls.Add(Me.framaturity)
        Me.tabmechanical.Location = New System.Drawing.Point(4, 40)
        Me.tabmechanical.Name = "tabmechanical"
        Me.tabmechanical.Size = New System.Drawing.Size(924, 457)
        Me.tabmechanical.TabIndex = 11
        Me.tabmechanical.Text = "Mechanical Properties"
        Me.tabmechanical.UseVisualStyleBackColor = True
        '
        'framaturity
        '
        Me.framaturity.Controls.Add(Me.nudftexp)
        Me.framaturity.Controls.Add(Me.lblftexponent)
        Me.framaturity.Controls.Add(Me.nudftcoeff)
        Me.framaturity.Controls.Add(Me.lblftensilecoeff)
        Me.framaturity.Controls.Add(Me.nudEmodexp)
        Me.framaturity.Controls.Add(Me.lblEmodexp)
        Me.framaturity.Controls.Add(Me.nudEmodcoeff)
        Me.framaturity.Controls.Add(Me.lblEmod)
        Me.framaturity.Controls.Add(Me.nudfult)
        Me.framaturity.Controls.Add(Me.Label182)
        Me.framaturity.Controls.Add(Me.lbls)
        Me.framaturity.Controls.Add(Me.lbls2)
        Me.framaturity.Controls.Add(Me.lblbetas)
        Me.framaturity.Controls.Add(Me.nudbetas)
        Me.framaturity.Controls.Add(Me.lblfult)
        Me.framaturity.Controls.Add(Me.lbltausunits)
        Me.framaturity.Controls.Add(Me.nudtaus)
        Me.framaturity.Controls.Add(Me.lblfultunits)
        Me.framaturity.Controls.Add(Me.cbomaturity)
        Me.framaturity.Controls.Add(Me.lblbunit)
        Me.framaturity.Controls.Add(Me.lblaunit)
        Me.framaturity.Controls.Add(Me.nudb)
        Me.framaturity.Controls.Add(Me.nuda)
        Me.framaturity.Controls.Add(Me.nudTr)
        Me.framaturity.Controls.Add(Me.nudQ)
        Me.framaturity.Controls.Add(Me.lblunitTr)
        Me.framaturity.Controls.Add(Me.lblunitQ)
        Me.framaturity.Controls.Add(Me.lblTr)
        Me.framaturity.Controls.Add(Me.lblQ)
        Me.framaturity.Controls.Add(Me.lblb)
        Me.framaturity.Controls.Add(Me.lbla)
        Me.framaturity.Controls.Add(Me.lblmaturity)
        Me.framaturity.Location = New System.Drawing.Point(8, 13)
        Me.framaturity.Name = "framaturity"
        Me.framaturity.Size = New System.Drawing.Size(345, 407)
        Me.framaturity.TabIndex = 1
        Me.framaturity.TabStop = False
        Me.framaturity.Text = "Maturity Functions"
        '
        'nudftexp
        '
        Me.nudftexp.DecimalPlaces = 3
        Me.nudftexp.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudftexp.Location = New System.Drawing.Point(97, 359)
        Me.nudftexp.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudftexp.Name = "nudftexp"
        Me.nudftexp.Size = New System.Drawing.Size(60, 20)
        Me.nudftexp.TabIndex = 47
        Me.nudftexp.Value = New Decimal(New Integer() {9, 0, 0, 65536})
        '
        'lblftexponent
        '
        Me.lblftexponent.Location = New System.Drawing.Point(17, 364)
        Me.lblftexponent.Name = "lblftexponent"
        Me.lblftexponent.Size = New System.Drawing.Size(106, 28)
        Me.lblftexponent.TabIndex = 46
        Me.lblftexponent.Text = "fte"
        '
        'nudftcoeff
        '
        Me.nudftcoeff.DecimalPlaces = 3
        Me.nudftcoeff.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudftcoeff.Location = New System.Drawing.Point(97, 328)
        Me.nudftcoeff.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudftcoeff.Name = "nudftcoeff"
        Me.nudftcoeff.Size = New System.Drawing.Size(60, 20)
        Me.nudftcoeff.TabIndex = 45
        Me.nudftcoeff.Value = New Decimal(New Integer() {28, 0, 0, 131072})
        '
        'lblftensilecoeff
        '
        Me.lblftensilecoeff.Location = New System.Drawing.Point(17, 328)
        Me.lblftensilecoeff.Name = "lblftensilecoeff"
        Me.lblftensilecoeff.Size = New System.Drawing.Size(106, 28)
        Me.lblftensilecoeff.TabIndex = 44
        Me.lblftensilecoeff.Text = "ftc"
        '
        'nudEmodexp
        '
        Me.nudEmodexp.DecimalPlaces = 3
        Me.nudEmodexp.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudEmodexp.Location = New System.Drawing.Point(97, 300)
        Me.nudEmodexp.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudEmodexp.Name = "nudEmodexp"
        Me.nudEmodexp.Size = New System.Drawing.Size(60, 20)
        Me.nudEmodexp.TabIndex = 43
        Me.nudEmodexp.Value = New Decimal(New Integer() {643, 0, 0, 196608})
        '
        'lblEmodexp
        '
        Me.lblEmodexp.Location = New System.Drawing.Point(16, 300)
        Me.lblEmodexp.Name = "lblEmodexp"
        Me.lblEmodexp.Size = New System.Drawing.Size(106, 28)
        Me.lblEmodexp.TabIndex = 42
        Me.lblEmodexp.Text = "Ee"
        '
        'nudEmodcoeff
        '
        Me.nudEmodcoeff.DecimalPlaces = 3
        Me.nudEmodcoeff.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudEmodcoeff.Location = New System.Drawing.Point(97, 272)
        Me.nudEmodcoeff.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudEmodcoeff.Name = "nudEmodcoeff"
        Me.nudEmodcoeff.Size = New System.Drawing.Size(60, 20)
        Me.nudEmodcoeff.TabIndex = 41
        Me.nudEmodcoeff.Value = New Decimal(New Integer() {14044, 0, 0, 196608})
        '
        'lblEmod
        '
        Me.lblEmod.Location = New System.Drawing.Point(15, 272)
        Me.lblEmod.Name = "lblEmod"
        Me.lblEmod.Size = New System.Drawing.Size(106, 28)
        Me.lblEmod.TabIndex = 40
        Me.lblEmod.Text = "Ec"
        '
        'nudfult
        '
        Me.nudfult.DecimalPlaces = 3
        Me.nudfult.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudfult.Location = New System.Drawing.Point(97, 176)
        Me.nudfult.Maximum = New Decimal(New Integer() {15000, 0, 0, 0})
        Me.nudfult.Name = "nudfult"
        Me.nudfult.Size = New System.Drawing.Size(60, 20)
        Me.nudfult.TabIndex = 31
        Me.nudfult.Value = New Decimal(New Integer() {5886, 0, 0, 0})
        '
        'Label182
        '
        Me.Label182.Font = New System.Drawing.Font("Symbol", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label182.Location = New System.Drawing.Point(13, 189)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(20, 21)
        Me.Label182.TabIndex = 33
        Me.Label182.Text = "t"
        '
        'lbls
        '
        Me.lbls.Location = New System.Drawing.Point(21, 205)
        Me.lbls.Name = "lbls"
        Me.lbls.Size = New System.Drawing.Size(20, 21)
        Me.lbls.TabIndex = 36
        Me.lbls.Text = "s"
        '
        'lbls2
        '
        Me.lbls2.Location = New System.Drawing.Point(27, 238)
        Me.lbls2.Name = "lbls2"
        Me.lbls2.Size = New System.Drawing.Size(20, 21)
        Me.lbls2.TabIndex = 39
        Me.lbls2.Text = "s"
        '
        'lblbetas
        '
        Me.lblbetas.Font = New System.Drawing.Font("Symbol", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lblbetas.Location = New System.Drawing.Point(14, 225)
        Me.lblbetas.Name = "lblbetas"
        Me.lblbetas.Size = New System.Drawing.Size(20, 27)
        Me.lblbetas.TabIndex = 38
        Me.lblbetas.Text = "b"
        '
        'nudbetas
        '
        Me.nudbetas.DecimalPlaces = 3
        Me.nudbetas.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudbetas.Location = New System.Drawing.Point(97, 232)
        Me.nudbetas.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudbetas.Name = "nudbetas"
        Me.nudbetas.Size = New System.Drawing.Size(60, 20)
        Me.nudbetas.TabIndex = 37
        Me.nudbetas.Value = New Decimal(New Integer() {721, 0, 0, 196608})
        '
        'lblfult
        '
        Me.lblfult.Location = New System.Drawing.Point(15, 176)
        Me.lblfult.Name = "lblfult"
        Me.lblfult.Size = New System.Drawing.Size(56, 21)
        Me.lblfult.TabIndex = 30
        Me.lblfult.Text = "fcult"
        '
        'lbltausunits
        '
        Me.lbltausunits.Location = New System.Drawing.Point(164, 204)
        Me.lbltausunits.Name = "lbltausunits"
        Me.lbltausunits.Size = New System.Drawing.Size(40, 21)
        Me.lbltausunits.TabIndex = 35
        Me.lbltausunits.Text = "hrs"
        '
        'nudtaus
        '
        Me.nudtaus.DecimalPlaces = 3
        Me.nudtaus.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudtaus.Location = New System.Drawing.Point(97, 204)
        Me.nudtaus.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudtaus.Name = "nudtaus"
        Me.nudtaus.Size = New System.Drawing.Size(60, 20)
        Me.nudtaus.TabIndex = 34
        Me.nudtaus.Value = New Decimal(New Integer() {278, 0, 0, 65536})
        '
        'lblfultunits
        '
        Me.lblfultunits.Location = New System.Drawing.Point(164, 176)
        Me.lblfultunits.Name = "lblfultunits"
        Me.lblfultunits.Size = New System.Drawing.Size(40, 21)
        Me.lblfultunits.TabIndex = 32
        Me.lblfultunits.Text = "psi"
        '
        'cbomaturity
        '
        Me.cbomaturity.Items.AddRange(New Object() {"Nurse-Saul", "Equivalent Age"})
        Me.cbomaturity.Location = New System.Drawing.Point(213, 28)
        Me.cbomaturity.Name = "cbomaturity"
        Me.cbomaturity.Size = New System.Drawing.Size(120, 21)
        Me.cbomaturity.TabIndex = 1
        Me.cbomaturity.Text = "Nurse-Saul"
        '
        'lblbunit
        '
        Me.lblbunit.Location = New System.Drawing.Point(169, 132)
        Me.lblbunit.Name = "lblbunit"
        Me.lblbunit.Size = New System.Drawing.Size(93, 23)
        Me.lblbunit.TabIndex = 13
        Me.lblbunit.Text = "ddd"
        '
        'lblaunit
        '
        Me.lblaunit.Location = New System.Drawing.Point(169, 111)
        Me.lblaunit.Name = "lblaunit"
        Me.lblaunit.Size = New System.Drawing.Size(113, 23)
        Me.lblaunit.TabIndex = 10
        Me.lblaunit.Text = "ddd"
        '
        'nudb
        '
        Me.nudb.Location = New System.Drawing.Point(97, 139)
        Me.nudb.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudb.Name = "nudb"
        Me.nudb.Size = New System.Drawing.Size(60, 20)
        Me.nudb.TabIndex = 12
        '
        'nuda
        '
        Me.nuda.Location = New System.Drawing.Point(97, 111)
        Me.nuda.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nuda.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.nuda.Name = "nuda"
        Me.nuda.Size = New System.Drawing.Size(60, 20)
        Me.nuda.TabIndex = 9
        '
        'nudTr
        '
        Me.nudTr.Location = New System.Drawing.Point(97, 90)
        Me.nudTr.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudTr.Name = "nudTr"
        Me.nudTr.Size = New System.Drawing.Size(60, 20)
        Me.nudTr.TabIndex = 6
        '
        'nudQ
        '
        Me.nudQ.Location = New System.Drawing.Point(97, 62)
        Me.nudQ.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudQ.Name = "nudQ"
        Me.nudQ.Size = New System.Drawing.Size(60, 20)
        Me.nudQ.TabIndex = 3
        '
        'lblunitTr
        '
        Me.lblunitTr.Location = New System.Drawing.Point(169, 90)
        Me.lblunitTr.Name = "lblunitTr"
        Me.lblunitTr.Size = New System.Drawing.Size(27, 24)
        Me.lblunitTr.TabIndex = 7
        Me.lblunitTr.Text = "°R"
        '
        'lblunitQ
        '
        Me.lblunitQ.Location = New System.Drawing.Point(169, 62)
        Me.lblunitQ.Name = "lblunitQ"
        Me.lblunitQ.Size = New System.Drawing.Size(20, 25)
        Me.lblunitQ.TabIndex = 4
        Me.lblunitQ.Text = "°R"
        '
        'lblTr
        '
        Me.lblTr.Location = New System.Drawing.Point(16, 90)
        Me.lblTr.Name = "lblTr"
        Me.lblTr.Size = New System.Drawing.Size(24, 24)
        Me.lblTr.TabIndex = 5
        Me.lblTr.Text = "Tr"
        '
        'lblQ
        '
        Me.lblQ.Location = New System.Drawing.Point(16, 62)
        Me.lblQ.Name = "lblQ"
        Me.lblQ.Size = New System.Drawing.Size(24, 25)
        Me.lblQ.TabIndex = 2
        Me.lblQ.Text = "Q"
        '
        'lblb
        '
        Me.lblb.Location = New System.Drawing.Point(16, 139)
        Me.lblb.Name = "lblb"
        Me.lblb.Size = New System.Drawing.Size(16, 24)
        Me.lblb.TabIndex = 11
        Me.lblb.Text = "b"
        '
        'lbla
        '
        Me.lbla.Location = New System.Drawing.Point(16, 111)
        Me.lbla.Name = "lbla"
        Me.lbla.Size = New System.Drawing.Size(16, 24)
        Me.lbla.TabIndex = 8
        Me.lbla.Text = "a"
        '
        'lblmaturity
        '
        Me.lblmaturity.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmaturity.Location = New System.Drawing.Point(7, 24)
        Me.lblmaturity.Name = "lblmaturity"
        Me.lblmaturity.Size = New System.Drawing.Size(206, 32)
        Me.lblmaturity.TabIndex = 0
        Me.lblmaturity.Text = "Default type of maturity function to use"
        Me.lblmaturity.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tabmixture
        '
        Me.tabmixture.Controls.Add(Me.frachemical)
        Me.tabmixture.Controls.Add(Me.frascm)
        Me.tabmixture.Controls.Add(Me.framixture)
        Me.tabmixture.Location = New System.Drawing.Point(4, 40)
        Me.tabmixture.Name = "tabmixture"
        Me.tabmixture.Size = New System.Drawing.Size(924, 457)
        Me.tabmixture.TabIndex = 2
        Me.tabmixture.Text = "Mixture Proportions"
        Me.tabmixture.UseVisualStyleBackColor = True
        '
        'frachemical
        '
        Me.frachemical.Controls.Add(Me.cbopchrwr)
        Me.frachemical.Controls.Add(Me.Label139)
        Me.frachemical.Controls.Add(Me.cbosra)
        Me.frachemical.Controls.Add(Me.lblsra)
        Me.frachemical.Controls.Add(Me.cbodci)
        Me.frachemical.Controls.Add(Me.lbldci)
        Me.frachemical.Controls.Add(Me.cboretarder)
        Me.frachemical.Controls.Add(Me.lblretarder)
        Me.frachemical.Controls.Add(Me.cboaccelerator)
        Me.frachemical.Controls.Add(Me.lblaccelerator)
        Me.frachemical.Controls.Add(Me.cbohrwr)
        Me.frachemical.Controls.Add(Me.lblhrwr)
        Me.frachemical.Controls.Add(Me.cbomidrange)
        Me.frachemical.Controls.Add(Me.lblmidrange)
        Me.frachemical.Controls.Add(Me.cbolrwr)
        Me.frachemical.Controls.Add(Me.lbllrwr)
        Me.frachemical.Location = New System.Drawing.Point(8, 152)
        Me.frachemical.Name = "frachemical"
        Me.frachemical.Size = New System.Drawing.Size(232, 222)
        Me.frachemical.TabIndex = 1
        Me.frachemical.TabStop = False
        Me.frachemical.Text = "Default Chemical Admixtures"
        '
        'cbopchrwr
        '
        Me.cbopchrwr.Items.AddRange(New Object() {"False", "True"})
        Me.cbopchrwr.Location = New System.Drawing.Point(133, 83)
        Me.cbopchrwr.Name = "cbopchrwr"
        Me.cbopchrwr.Size = New System.Drawing.Size(73, 21)
        Me.cbopchrwr.TabIndex = 7
        '
        'Label139
        '
        Me.Label139.Location = New System.Drawing.Point(7, 90)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(111, 23)
        Me.Label139.TabIndex = 6
        Me.Label139.Text = "P-C HRWR (Type F)"
        '
        'cbosra
        '
        Me.cbosra.Items.AddRange(New Object() {"False", "True"})
        Me.cbosra.Location = New System.Drawing.Point(133, 187)
        Me.cbosra.Name = "cbosra"
        Me.cbosra.Size = New System.Drawing.Size(73, 21)
        Me.cbosra.TabIndex = 15
        '
        'lblsra
        '
        Me.lblsra.Location = New System.Drawing.Point(8, 187)
        Me.lblsra.Name = "lblsra"
        Me.lblsra.Size = New System.Drawing.Size(112, 28)
        Me.lblsra.TabIndex = 14
        Me.lblsra.Text = "Shrinkage Reducing Admixture"
        '
        'cbodci
        '
        Me.cbodci.Items.AddRange(New Object() {"False", "True"})
        Me.cbodci.Location = New System.Drawing.Point(133, 159)
        Me.cbodci.Name = "cbodci"
        Me.cbodci.Size = New System.Drawing.Size(73, 21)
        Me.cbodci.TabIndex = 13
        '
        'lbldci
        '
        Me.lbldci.Location = New System.Drawing.Point(8, 159)
        Me.lbldci.Name = "lbldci"
        Me.lbldci.Size = New System.Drawing.Size(112, 23)
        Me.lbldci.TabIndex = 12
        Me.lbldci.Text = "Corrosion Inhibitor"
        '
        'cboretarder
        '
        Me.cboretarder.Items.AddRange(New Object() {"False", "True"})
        Me.cboretarder.Location = New System.Drawing.Point(133, 132)
        Me.cboretarder.Name = "cboretarder"
        Me.cboretarder.Size = New System.Drawing.Size(73, 21)
        Me.cboretarder.TabIndex = 11
        '
        'lblretarder
        '
        Me.lblretarder.Location = New System.Drawing.Point(8, 139)
        Me.lblretarder.Name = "lblretarder"
        Me.lblretarder.Size = New System.Drawing.Size(112, 23)
        Me.lblretarder.TabIndex = 10
        Me.lblretarder.Text = "Retarder (Type B)"
        '
        'cboaccelerator
        '
        Me.cboaccelerator.Items.AddRange(New Object() {"False", "True"})
        Me.cboaccelerator.Location = New System.Drawing.Point(133, 111)
        Me.cboaccelerator.Name = "cboaccelerator"
        Me.cboaccelerator.Size = New System.Drawing.Size(73, 21)
        Me.cboaccelerator.TabIndex = 9
        '
        'lblaccelerator
        '
        Me.lblaccelerator.Location = New System.Drawing.Point(8, 111)
        Me.lblaccelerator.Name = "lblaccelerator"
        Me.lblaccelerator.Size = New System.Drawing.Size(112, 22)
        Me.lblaccelerator.TabIndex = 8
        Me.lblaccelerator.Text = "Accelerator (Type C)"
        '
        'cbohrwr
        '
        Me.cbohrwr.Items.AddRange(New Object() {"False", "True"})
        Me.cbohrwr.Location = New System.Drawing.Point(133, 62)
        Me.cbohrwr.Name = "cbohrwr"
        Me.cbohrwr.Size = New System.Drawing.Size(73, 21)
        Me.cbohrwr.TabIndex = 5
        '
        'lblhrwr
        '
        Me.lblhrwr.Location = New System.Drawing.Point(8, 64)
        Me.lblhrwr.Name = "lblhrwr"
        Me.lblhrwr.Size = New System.Drawing.Size(112, 23)
        Me.lblhrwr.TabIndex = 4
        Me.lblhrwr.Text = "HRWR (Type F)"
        '
        'cbomidrange
        '
        Me.cbomidrange.Items.AddRange(New Object() {"False", "True"})
        Me.cbomidrange.Location = New System.Drawing.Point(133, 40)
        Me.cbomidrange.Name = "cbomidrange"
        Me.cbomidrange.Size = New System.Drawing.Size(73, 21)
        Me.cbomidrange.TabIndex = 3
        '
        'lblmidrange
        '
        Me.lblmidrange.Location = New System.Drawing.Point(8, 40)
        Me.lblmidrange.Name = "lblmidrange"
        Me.lblmidrange.Size = New System.Drawing.Size(112, 23)
        Me.lblmidrange.TabIndex = 2
        Me.lblmidrange.Text = "Mid-Range WR"
        '
        'cbolrwr
        '
        Me.cbolrwr.Items.AddRange(New Object() {"False", "True"})
        Me.cbolrwr.Location = New System.Drawing.Point(133, 16)
        Me.cbolrwr.Name = "cbolrwr"
        Me.cbolrwr.Size = New System.Drawing.Size(73, 21)
        Me.cbolrwr.TabIndex = 1
        '
        'lbllrwr
        '
        Me.lbllrwr.Location = New System.Drawing.Point(8, 16)
        Me.lbllrwr.Name = "lbllrwr"
        Me.lbllrwr.Size = New System.Drawing.Size(112, 23)
        Me.lbllrwr.TabIndex = 0
        Me.lbllrwr.Text = "LRWR (Type A)"
        '
        'frascm
        '
        Me.frascm.Controls.Add(Me.lblslagaluminaunits)
        Me.frascm.Controls.Add(Me.lblslagaluminacontent)
        Me.frascm.Controls.Add(Me.nudslagaluminacontent)
        Me.frascm.Controls.Add(Me.lblslagmgounits)
        Me.frascm.Controls.Add(Me.lblslagmgo)
        Me.frascm.Controls.Add(Me.nudslagmgo)
        Me.frascm.Controls.Add(Me.lblslagalkaliunits)
        Me.frascm.Controls.Add(Me.lblslagalkali)
        Me.frascm.Controls.Add(Me.nudslagalkali)
        Me.frascm.Controls.Add(Me.nuduffacontent)
        Me.frascm.Controls.Add(Me.lbluffacontent)
        Me.frascm.Controls.Add(Me.cbouffa)
        Me.frascm.Controls.Add(Me.lbluffa)
        Me.frascm.Controls.Add(Me.lbluffacontentunit)
        Me.frascm.Controls.Add(Me.nudsilicacontent)
        Me.frascm.Controls.Add(Me.lblsilicacontent)
        Me.frascm.Controls.Add(Me.cbosilica)
        Me.frascm.Controls.Add(Me.lblsilica)
        Me.frascm.Controls.Add(Me.lblslagcontentuinit)
        Me.frascm.Controls.Add(Me.Label5)
        Me.frascm.Controls.Add(Me.nudslagcontent)
        Me.frascm.Controls.Add(Me.cboslag)
        Me.frascm.Controls.Add(Me.lblslag)
        Me.frascm.Controls.Add(Me.lblfashCaOunit)
        Me.frascm.Controls.Add(Me.lblfashCaO)
        Me.frascm.Controls.Add(Me.nudfashCaO)
        Me.frascm.Controls.Add(Me.lblfashcontentunit)
        Me.frascm.Controls.Add(Me.lblfashcontent)
        Me.frascm.Controls.Add(Me.nudfashcontent)
        Me.frascm.Controls.Add(Me.cbofash)
        Me.frascm.Controls.Add(Me.lblfash)
        Me.frascm.Controls.Add(Me.lblcashCaOunit)
        Me.frascm.Controls.Add(Me.lblcashCaO)
        Me.frascm.Controls.Add(Me.nudcashCaO)
        Me.frascm.Controls.Add(Me.lblcashcontentunit)
        Me.frascm.Controls.Add(Me.lblcashcontent)
        Me.frascm.Controls.Add(Me.nudcashcontent)
        Me.frascm.Controls.Add(Me.cbocash)
        Me.frascm.Controls.Add(Me.lblcash)
        Me.frascm.Controls.Add(Me.lblsilicacontentunit)
        Me.frascm.Location = New System.Drawing.Point(288, 8)
        Me.frascm.Name = "frascm"
        Me.frascm.Size = New System.Drawing.Size(264, 404)
        Me.frascm.TabIndex = 2
        Me.frascm.TabStop = False
        Me.frascm.Text = "Supplementary Cementing Materials Defaults"
        '
        'nuduffacontent
        '
        Me.nuduffacontent.DecimalPlaces = 1
        Me.nuduffacontent.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nuduffacontent.Location = New System.Drawing.Point(168, 361)
        Me.nuduffacontent.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nuduffacontent.Name = "nuduffacontent"
        Me.nuduffacontent.Size = New System.Drawing.Size(56, 20)
        Me.nuduffacontent.TabIndex = 29
        Me.nuduffacontent.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'lbluffacontent
        '
        Me.lbluffacontent.Location = New System.Drawing.Point(8, 361)
        Me.lbluffacontent.Name = "lbluffacontent"
        Me.lbluffacontent.Size = New System.Drawing.Size(152, 32)
        Me.lbluffacontent.TabIndex = 28
        Me.lbluffacontent.Text = "Ultra Fine Fly Ash amount when used"
        '
        'cbouffa
        '
        Me.cbouffa.Items.AddRange(New Object() {"False", "True"})
        Me.cbouffa.Location = New System.Drawing.Point(168, 337)
        Me.cbouffa.Name = "cbouffa"
        Me.cbouffa.Size = New System.Drawing.Size(72, 21)
        Me.cbouffa.TabIndex = 27
        '
        'lbluffa
        '
        Me.lbluffa.Location = New System.Drawing.Point(8, 337)
        Me.lbluffa.Name = "lbluffa"
        Me.lbluffa.Size = New System.Drawing.Size(152, 16)
        Me.lbluffa.TabIndex = 26
        Me.lbluffa.Text = "Use Ultra Fine Fly Ash in mix"
        '
        'lbluffacontentunit
        '
        Me.lbluffacontentunit.Location = New System.Drawing.Point(232, 361)
        Me.lbluffacontentunit.Name = "lbluffacontentunit"
        Me.lbluffacontentunit.Size = New System.Drawing.Size(24, 16)
        Me.lbluffacontentunit.TabIndex = 30
        Me.lbluffacontentunit.Text = "pcy"
        '
        'nudsilicacontent
        '
        Me.nudsilicacontent.DecimalPlaces = 1
        Me.nudsilicacontent.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudsilicacontent.Location = New System.Drawing.Point(168, 313)
        Me.nudsilicacontent.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudsilicacontent.Name = "nudsilicacontent"
        Me.nudsilicacontent.Size = New System.Drawing.Size(56, 20)
        Me.nudsilicacontent.TabIndex = 24
        Me.nudsilicacontent.Value = New Decimal(New Integer() {34, 0, 0, 0})
        '
        'lblsilicacontent
        '
        Me.lblsilicacontent.Location = New System.Drawing.Point(8, 313)
        Me.lblsilicacontent.Name = "lblsilicacontent"
        Me.lblsilicacontent.Size = New System.Drawing.Size(168, 16)
        Me.lblsilicacontent.TabIndex = 23
        Me.lblsilicacontent.Text = "Silica Fume amount when used"
        '
        'cbosilica
        '
        Me.cbosilica.Items.AddRange(New Object() {"False", "True"})
        Me.cbosilica.Location = New System.Drawing.Point(168, 289)
        Me.cbosilica.Name = "cbosilica"
        Me.cbosilica.Size = New System.Drawing.Size(72, 21)
        Me.cbosilica.TabIndex = 22
        '
        'lblsilica
        '
        Me.lblsilica.Location = New System.Drawing.Point(8, 289)
        Me.lblsilica.Name = "lblsilica"
        Me.lblsilica.Size = New System.Drawing.Size(144, 23)
        Me.lblsilica.TabIndex = 21
        Me.lblsilica.Text = "Use Silica Fume in mix"
        '
        'lblslagcontentuinit
        '
        Me.lblslagcontentuinit.Location = New System.Drawing.Point(232, 184)
        Me.lblslagcontentuinit.Name = "lblslagcontentuinit"
        Me.lblslagcontentuinit.Size = New System.Drawing.Size(24, 16)
        Me.lblslagcontentuinit.TabIndex = 20
        Me.lblslagcontentuinit.Text = "pcy"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 184)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(136, 16)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Slag amount when used"
        '
        'nudslagcontent
        '
        Me.nudslagcontent.DecimalPlaces = 1
        Me.nudslagcontent.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudslagcontent.Location = New System.Drawing.Point(168, 184)
        Me.nudslagcontent.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudslagcontent.Name = "nudslagcontent"
        Me.nudslagcontent.Size = New System.Drawing.Size(56, 20)
        Me.nudslagcontent.TabIndex = 19
        Me.nudslagcontent.Value = New Decimal(New Integer() {197, 0, 0, 0})
        '
        'cboslag
        '
        Me.cboslag.Items.AddRange(New Object() {"False", "True"})
        Me.cboslag.Location = New System.Drawing.Point(168, 160)
        Me.cboslag.Name = "cboslag"
        Me.cboslag.Size = New System.Drawing.Size(72, 21)
        Me.cboslag.TabIndex = 17
        '
        'lblslag
        '
        Me.lblslag.Location = New System.Drawing.Point(8, 160)
        Me.lblslag.Name = "lblslag"
        Me.lblslag.Size = New System.Drawing.Size(144, 23)
        Me.lblslag.TabIndex = 16
        Me.lblslag.Text = "Use Slag in mix"
        '
        'lblfashCaOunit
        '
        Me.lblfashCaOunit.Location = New System.Drawing.Point(232, 136)
        Me.lblfashCaOunit.Name = "lblfashCaOunit"
        Me.lblfashCaOunit.Size = New System.Drawing.Size(24, 16)
        Me.lblfashCaOunit.TabIndex = 15
        Me.lblfashCaOunit.Text = "%"
        '
        'lblfashCaO
        '
        Me.lblfashCaO.Location = New System.Drawing.Point(8, 136)
        Me.lblfashCaO.Name = "lblfashCaO"
        Me.lblfashCaO.Size = New System.Drawing.Size(136, 16)
        Me.lblfashCaO.TabIndex = 13
        Me.lblfashCaO.Text = "F ash CaO content"
        '
        'nudfashCaO
        '
        Me.nudfashCaO.DecimalPlaces = 1
        Me.nudfashCaO.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudfashCaO.Location = New System.Drawing.Point(168, 136)
        Me.nudfashCaO.Maximum = New Decimal(New Integer() {199, 0, 0, 65536})
        Me.nudfashCaO.Name = "nudfashCaO"
        Me.nudfashCaO.Size = New System.Drawing.Size(56, 20)
        Me.nudfashCaO.TabIndex = 14
        Me.nudfashCaO.Value = New Decimal(New Integer() {199, 0, 0, 65536})
        '
        'lblfashcontentunit
        '
        Me.lblfashcontentunit.Location = New System.Drawing.Point(232, 112)
        Me.lblfashcontentunit.Name = "lblfashcontentunit"
        Me.lblfashcontentunit.Size = New System.Drawing.Size(24, 16)
        Me.lblfashcontentunit.TabIndex = 12
        Me.lblfashcontentunit.Text = "pcy"
        '
        'lblfashcontent
        '
        Me.lblfashcontent.Location = New System.Drawing.Point(8, 112)
        Me.lblfashcontent.Name = "lblfashcontent"
        Me.lblfashcontent.Size = New System.Drawing.Size(136, 16)
        Me.lblfashcontent.TabIndex = 10
        Me.lblfashcontent.Text = "F ash amount when used"
        '
        'nudfashcontent
        '
        Me.nudfashcontent.DecimalPlaces = 1
        Me.nudfashcontent.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudfashcontent.Location = New System.Drawing.Point(168, 112)
        Me.nudfashcontent.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudfashcontent.Name = "nudfashcontent"
        Me.nudfashcontent.Size = New System.Drawing.Size(56, 20)
        Me.nudfashcontent.TabIndex = 11
        Me.nudfashcontent.Value = New Decimal(New Integer() {141, 0, 0, 0})
        '
        'cbofash
        '
        Me.cbofash.Items.AddRange(New Object() {"False", "True"})
        Me.cbofash.Location = New System.Drawing.Point(168, 88)
        Me.cbofash.Name = "cbofash"
        Me.cbofash.Size = New System.Drawing.Size(72, 21)
        Me.cbofash.TabIndex = 9
        '
        'lblfash
        '
        Me.lblfash.Location = New System.Drawing.Point(8, 88)
        Me.lblfash.Name = "lblfash"
        Me.lblfash.Size = New System.Drawing.Size(144, 23)
        Me.lblfash.TabIndex = 8
        Me.lblfash.Text = "Use Class F Fly Ash in mix"
        '
        'lblcashCaOunit
        '
        Me.lblcashCaOunit.Location = New System.Drawing.Point(232, 64)
        Me.lblcashCaOunit.Name = "lblcashCaOunit"
        Me.lblcashCaOunit.Size = New System.Drawing.Size(24, 16)
        Me.lblcashCaOunit.TabIndex = 7
        Me.lblcashCaOunit.Text = "%"
        '
        'lblcashCaO
        '
        Me.lblcashCaO.Location = New System.Drawing.Point(8, 64)
        Me.lblcashCaO.Name = "lblcashCaO"
        Me.lblcashCaO.Size = New System.Drawing.Size(136, 16)
        Me.lblcashCaO.TabIndex = 5
        Me.lblcashCaO.Text = "C ash CaO content"
        '
        'nudcashCaO
        '
        Me.nudcashCaO.DecimalPlaces = 1
        Me.nudcashCaO.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudcashCaO.Location = New System.Drawing.Point(168, 64)
        Me.nudcashCaO.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudcashCaO.Minimum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudcashCaO.Name = "nudcashCaO"
        Me.nudcashCaO.Size = New System.Drawing.Size(56, 20)
        Me.nudcashCaO.TabIndex = 6
        Me.nudcashCaO.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'lblcashcontentunit
        '
        Me.lblcashcontentunit.Location = New System.Drawing.Point(232, 40)
        Me.lblcashcontentunit.Name = "lblcashcontentunit"
        Me.lblcashcontentunit.Size = New System.Drawing.Size(24, 16)
        Me.lblcashcontentunit.TabIndex = 4
        Me.lblcashcontentunit.Text = "pcy"
        '
        'lblcashcontent
        '
        Me.lblcashcontent.Location = New System.Drawing.Point(8, 40)
        Me.lblcashcontent.Name = "lblcashcontent"
        Me.lblcashcontent.Size = New System.Drawing.Size(136, 16)
        Me.lblcashcontent.TabIndex = 2
        Me.lblcashcontent.Text = "C ash amount when used"
        '
        'nudcashcontent
        '
        Me.nudcashcontent.DecimalPlaces = 1
        Me.nudcashcontent.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudcashcontent.Location = New System.Drawing.Point(168, 40)
        Me.nudcashcontent.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudcashcontent.Name = "nudcashcontent"
        Me.nudcashcontent.Size = New System.Drawing.Size(56, 20)
        Me.nudcashcontent.TabIndex = 3
        Me.nudcashcontent.Value = New Decimal(New Integer() {141, 0, 0, 0})
        '
        'cbocash
        '
        Me.cbocash.Items.AddRange(New Object() {"False", "True"})
        Me.cbocash.Location = New System.Drawing.Point(168, 16)
        Me.cbocash.Name = "cbocash"
        Me.cbocash.Size = New System.Drawing.Size(72, 21)
        Me.cbocash.TabIndex = 1
        '
        'lblcash
        '
        Me.lblcash.Location = New System.Drawing.Point(8, 16)
        Me.lblcash.Name = "lblcash"
        Me.lblcash.Size = New System.Drawing.Size(144, 23)
        Me.lblcash.TabIndex = 0
        Me.lblcash.Text = "Use Class C Fly Ash in mix"
        '
        'lblsilicacontentunit
        '
        Me.lblsilicacontentunit.Location = New System.Drawing.Point(232, 313)
        Me.lblsilicacontentunit.Name = "lblsilicacontentunit"
        Me.lblsilicacontentunit.Size = New System.Drawing.Size(24, 16)
        Me.lblsilicacontentunit.TabIndex = 25
        Me.lblsilicacontentunit.Text = "pcy"
        '
        'framixture
        '
        Me.framixture.Controls.Add(Me.lblairunit)
        Me.framixture.Controls.Add(Me.lblair)
        Me.framixture.Controls.Add(Me.nudair)
        Me.framixture.Controls.Add(Me.lblfineunit)
        Me.framixture.Controls.Add(Me.lblfine)
        Me.framixture.Controls.Add(Me.nudfine)
        Me.framixture.Controls.Add(Me.nudcoarseunit)
    End Sub

End Class
