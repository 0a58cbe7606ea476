Partial Class formDefaultValues
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.framixture.Controls.Add(Me.lblcoarse)
        Me.framixture.Controls.Add(Me.nudcoarse)
        Me.framixture.Controls.Add(Me.lblwaterunit)
        Me.framixture.Controls.Add(Me.lblwater)
        Me.framixture.Controls.Add(Me.nudwater)
        Me.framixture.Controls.Add(Me.lblcementunit)
        Me.framixture.Controls.Add(Me.Label3)
        Me.framixture.Controls.Add(Me.nudcement)
        Me.framixture.Location = New System.Drawing.Point(8, 8)
        Me.framixture.Name = "framixture"
        Me.framixture.Size = New System.Drawing.Size(232, 136)
        Me.framixture.TabIndex = 0
        Me.framixture.TabStop = False
        Me.framixture.Text = "Default Mixture Proportions"
        '
        'lblairunit
        '
        Me.lblairunit.Location = New System.Drawing.Point(200, 112)
        Me.lblairunit.Name = "lblairunit"
        Me.lblairunit.Size = New System.Drawing.Size(24, 16)
        Me.lblairunit.TabIndex = 14
        Me.lblairunit.Text = "%"
        '
        'lblair
        '
        Me.lblair.Location = New System.Drawing.Point(8, 112)
        Me.lblair.Name = "lblair"
        Me.lblair.Size = New System.Drawing.Size(100, 16)
        Me.lblair.TabIndex = 12
        Me.lblair.Text = "Air"
        '
        'nudair
        '
        Me.nudair.DecimalPlaces = 1
        Me.nudair.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudair.Location = New System.Drawing.Point(136, 112)
        Me.nudair.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudair.Name = "nudair"
        Me.nudair.Size = New System.Drawing.Size(56, 20)
        Me.nudair.TabIndex = 13
        Me.nudair.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'lblfineunit
        '
        Me.lblfineunit.Location = New System.Drawing.Point(200, 88)
        Me.lblfineunit.Name = "lblfineunit"
        Me.lblfineunit.Size = New System.Drawing.Size(24, 16)
        Me.lblfineunit.TabIndex = 11
        Me.lblfineunit.Text = "pcy"
        '
        'lblfine
        '
        Me.lblfine.Location = New System.Drawing.Point(8, 88)
        Me.lblfine.Name = "lblfine"
        Me.lblfine.Size = New System.Drawing.Size(100, 16)
        Me.lblfine.TabIndex = 9
        Me.lblfine.Text = "Fine Aggregate"
        '
        'nudfine
        '
        Me.nudfine.DecimalPlaces = 1
        Me.nudfine.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudfine.Location = New System.Drawing.Point(136, 88)
        Me.nudfine.Maximum = New Decimal(New Integer() {4000, 0, 0, 0})
        Me.nudfine.Name = "nudfine"
        Me.nudfine.Size = New System.Drawing.Size(56, 20)
        Me.nudfine.TabIndex = 10
        Me.nudfine.Value = New Decimal(New Integer() {1200, 0, 0, 0})
        '
        'nudcoarseunit
        '
        Me.nudcoarseunit.Location = New System.Drawing.Point(200, 64)
        Me.nudcoarseunit.Name = "nudcoarseunit"
        Me.nudcoarseunit.Size = New System.Drawing.Size(24, 16)
        Me.nudcoarseunit.TabIndex = 8
        Me.nudcoarseunit.Text = "pcy"
        '
        'lblcoarse
        '
        Me.lblcoarse.Location = New System.Drawing.Point(8, 64)
        Me.lblcoarse.Name = "lblcoarse"
        Me.lblcoarse.Size = New System.Drawing.Size(100, 16)
        Me.lblcoarse.TabIndex = 6
        Me.lblcoarse.Text = "Coarse Aggregate"
        '
        'nudcoarse
        '
        Me.nudcoarse.DecimalPlaces = 1
        Me.nudcoarse.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudcoarse.Location = New System.Drawing.Point(136, 64)
        Me.nudcoarse.Maximum = New Decimal(New Integer() {4000, 0, 0, 0})
        Me.nudcoarse.Name = "nudcoarse"
        Me.nudcoarse.Size = New System.Drawing.Size(56, 20)
        Me.nudcoarse.TabIndex = 7
        Me.nudcoarse.Value = New Decimal(New Integer() {1800, 0, 0, 0})
        '
        'lblwaterunit
        '
        Me.lblwaterunit.Location = New System.Drawing.Point(200, 40)
        Me.lblwaterunit.Name = "lblwaterunit"
        Me.lblwaterunit.Size = New System.Drawing.Size(24, 16)
        Me.lblwaterunit.TabIndex = 5
        Me.lblwaterunit.Text = "pcy"
        '
        'lblwater
        '
        Me.lblwater.Location = New System.Drawing.Point(8, 40)
        Me.lblwater.Name = "lblwater"
        Me.lblwater.Size = New System.Drawing.Size(100, 16)
        Me.lblwater.TabIndex = 3
        Me.lblwater.Text = "Water"
        '
        'nudwater
        '
        Me.nudwater.DecimalPlaces = 1
        Me.nudwater.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudwater.Location = New System.Drawing.Point(136, 40)
        Me.nudwater.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudwater.Name = "nudwater"
        Me.nudwater.Size = New System.Drawing.Size(56, 20)
        Me.nudwater.TabIndex = 4
        Me.nudwater.Value = New Decimal(New Integer() {248, 0, 0, 0})
        '
        'lblcementunit
        '
        Me.lblcementunit.Location = New System.Drawing.Point(200, 16)
        Me.lblcementunit.Name = "lblcementunit"
        Me.lblcementunit.Size = New System.Drawing.Size(24, 16)
        Me.lblcementunit.TabIndex = 2
        Me.lblcementunit.Text = "pcy"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Cement"
        '
        'nudcement
        '
        Me.nudcement.DecimalPlaces = 1
        Me.nudcement.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudcement.Location = New System.Drawing.Point(136, 16)
        Me.nudcement.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudcement.Name = "nudcement"
        Me.nudcement.Size = New System.Drawing.Size(56, 20)
        Me.nudcement.TabIndex = 1
        Me.nudcement.Value = New Decimal(New Integer() {564, 0, 0, 0})
        '
        'tabprecastmixture
        '
        Me.tabprecastmixture.Controls.Add(Me.GroupBox6)
        Me.tabprecastmixture.Controls.Add(Me.GroupBox7)
        Me.tabprecastmixture.Controls.Add(Me.GroupBox8)
        Me.tabprecastmixture.Location = New System.Drawing.Point(4, 40)
        Me.tabprecastmixture.Name = "tabprecastmixture"
        Me.tabprecastmixture.Size = New System.Drawing.Size(924, 457)
        Me.tabprecastmixture.TabIndex = 10
        Me.tabprecastmixture.Text = "Panel Mixture Proportions"
        Me.tabprecastmixture.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.cbopanelpchrwr)
        Me.GroupBox6.Controls.Add(Me.Label142)
        Me.GroupBox6.Controls.Add(Me.cbopanelsra)
        Me.GroupBox6.Controls.Add(Me.Label143)
        Me.GroupBox6.Controls.Add(Me.cbopaneldci)
        Me.GroupBox6.Controls.Add(Me.Label144)
        Me.GroupBox6.Controls.Add(Me.cbopanelretarder)
        Me.GroupBox6.Controls.Add(Me.Label145)
        Me.GroupBox6.Controls.Add(Me.cbopanelaccelerator)
        Me.GroupBox6.Controls.Add(Me.Label146)
        Me.GroupBox6.Controls.Add(Me.cbopanelhrwr)
        Me.GroupBox6.Controls.Add(Me.Label147)
        Me.GroupBox6.Controls.Add(Me.cbopanelmidrange)
        Me.GroupBox6.Controls.Add(Me.Label148)
        Me.GroupBox6.Controls.Add(Me.cbopanellrwr)
        Me.GroupBox6.Controls.Add(Me.Label149)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 156)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(232, 222)
        Me.GroupBox6.TabIndex = 4
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Default Chemical Admixtures"
        '
        'cbopanelpchrwr
        '
        Me.cbopanelpchrwr.Items.AddRange(New Object() {"False", "True"})
        Me.cbopanelpchrwr.Location = New System.Drawing.Point(133, 83)
        Me.cbopanelpchrwr.Name = "cbopanelpchrwr"
        Me.cbopanelpchrwr.Size = New System.Drawing.Size(73, 21)
        Me.cbopanelpchrwr.TabIndex = 7
        '
        'Label142
        '
        Me.Label142.Location = New System.Drawing.Point(7, 90)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(111, 23)
        Me.Label142.TabIndex = 6
        Me.Label142.Text = "P-C HRWR (Type F)"
        '
        'cbopanelsra
        '
        Me.cbopanelsra.Items.AddRange(New Object() {"False", "True"})
        Me.cbopanelsra.Location = New System.Drawing.Point(133, 187)
        Me.cbopanelsra.Name = "cbopanelsra"
        Me.cbopanelsra.Size = New System.Drawing.Size(73, 21)
        Me.cbopanelsra.TabIndex = 15
        '
        'Label143
        '
        Me.Label143.Location = New System.Drawing.Point(8, 187)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(112, 28)
        Me.Label143.TabIndex = 14
        Me.Label143.Text = "Shrinkage Reducing Admixture"
        '
        'cbopaneldci
        '
        Me.cbopaneldci.Items.AddRange(New Object() {"False", "True"})
        Me.cbopaneldci.Location = New System.Drawing.Point(133, 159)
        Me.cbopaneldci.Name = "cbopaneldci"
        Me.cbopaneldci.Size = New System.Drawing.Size(73, 21)
        Me.cbopaneldci.TabIndex = 13
        '
        'Label144
        '
        Me.Label144.Location = New System.Drawing.Point(8, 159)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(112, 23)
        Me.Label144.TabIndex = 12
        Me.Label144.Text = "Corrosion Inhibitor"
        '
        'cbopanelretarder
        '
        Me.cbopanelretarder.Items.AddRange(New Object() {"False", "True"})
        Me.cbopanelretarder.Location = New System.Drawing.Point(133, 132)
        Me.cbopanelretarder.Name = "cbopanelretarder"
        Me.cbopanelretarder.Size = New System.Drawing.Size(73, 21)
        Me.cbopanelretarder.TabIndex = 11
        '
        'Label145
        '
        Me.Label145.Location = New System.Drawing.Point(8, 139)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(112, 23)
        Me.Label145.TabIndex = 10
        Me.Label145.Text = "Retarder (Type B)"
        '
        'cbopanelaccelerator
        '
        Me.cbopanelaccelerator.Items.AddRange(New Object() {"False", "True"})
        Me.cbopanelaccelerator.Location = New System.Drawing.Point(133, 111)
        Me.cbopanelaccelerator.Name = "cbopanelaccelerator"
        Me.cbopanelaccelerator.Size = New System.Drawing.Size(73, 21)
        Me.cbopanelaccelerator.TabIndex = 9
        '
        'Label146
        '
        Me.Label146.Location = New System.Drawing.Point(8, 111)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(112, 22)
        Me.Label146.TabIndex = 8
        Me.Label146.Text = "Accelerator (Type C)"
        '
        'cbopanelhrwr
        '
        Me.cbopanelhrwr.Items.AddRange(New Object() {"False", "True"})
        Me.cbopanelhrwr.Location = New System.Drawing.Point(133, 62)
        Me.cbopanelhrwr.Name = "cbopanelhrwr"
        Me.cbopanelhrwr.Size = New System.Drawing.Size(73, 21)
        Me.cbopanelhrwr.TabIndex = 5
        '
        'Label147
        '
        Me.Label147.Location = New System.Drawing.Point(8, 64)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(112, 23)
        Me.Label147.TabIndex = 4
        Me.Label147.Text = "HRWR (Type F)"
        '
        'cbopanelmidrange
        '
        Me.cbopanelmidrange.Items.AddRange(New Object() {"False", "True"})
        Me.cbopanelmidrange.Location = New System.Drawing.Point(133, 40)
        Me.cbopanelmidrange.Name = "cbopanelmidrange"
        Me.cbopanelmidrange.Size = New System.Drawing.Size(73, 21)
        Me.cbopanelmidrange.TabIndex = 3
        '
        'Label148
        '
        Me.Label148.Location = New System.Drawing.Point(8, 40)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(112, 23)
        Me.Label148.TabIndex = 2
        Me.Label148.Text = "Mid-Range WR"
        '
        'cbopanellrwr
        '
        Me.cbopanellrwr.Items.AddRange(New Object() {"False", "True"})
        Me.cbopanellrwr.Location = New System.Drawing.Point(133, 16)
        Me.cbopanellrwr.Name = "cbopanellrwr"
        Me.cbopanellrwr.Size = New System.Drawing.Size(73, 21)
        Me.cbopanellrwr.TabIndex = 1
        '
        'Label149
        '
        Me.Label149.Location = New System.Drawing.Point(8, 16)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(112, 23)
        Me.Label149.TabIndex = 0
        Me.Label149.Text = "LRWR (Type A)"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label45)
        Me.GroupBox7.Controls.Add(Me.nudpaneluffacontent)
        Me.GroupBox7.Controls.Add(Me.Label150)
        Me.GroupBox7.Controls.Add(Me.Label66)
        Me.GroupBox7.Controls.Add(Me.cbopaneluffa)
        Me.GroupBox7.Controls.Add(Me.Label151)
        Me.GroupBox7.Controls.Add(Me.nudpanelslagalumina)
        Me.GroupBox7.Controls.Add(Me.Label152)
        Me.GroupBox7.Controls.Add(Me.nudpanelsilicacontent)
        Me.GroupBox7.Controls.Add(Me.Label68)
        Me.GroupBox7.Controls.Add(Me.Label153)
        Me.GroupBox7.Controls.Add(Me.Label237)
        Me.GroupBox7.Controls.Add(Me.cbopanelsilica)
        Me.GroupBox7.Controls.Add(Me.Label91)
        Me.GroupBox7.Controls.Add(Me.nudpanelslagalkali)
        Me.GroupBox7.Controls.Add(Me.Label154)
        Me.GroupBox7.Controls.Add(Me.nudpanelslagmgo)
        Me.GroupBox7.Controls.Add(Me.Label155)
        Me.GroupBox7.Controls.Add(Me.Label228)
        Me.GroupBox7.Controls.Add(Me.Label156)
        Me.GroupBox7.Controls.Add(Me.nudpanelslagcontent)
        Me.GroupBox7.Controls.Add(Me.cbopanelslag)
        Me.GroupBox7.Controls.Add(Me.Label157)
        Me.GroupBox7.Controls.Add(Me.Label158)
        Me.GroupBox7.Controls.Add(Me.Label159)
        Me.GroupBox7.Controls.Add(Me.nudpanelfashCaO)
        Me.GroupBox7.Controls.Add(Me.Label160)
        Me.GroupBox7.Controls.Add(Me.Label161)
        Me.GroupBox7.Controls.Add(Me.nudpanelfashcontent)
        Me.GroupBox7.Controls.Add(Me.cbopanelfash)
        Me.GroupBox7.Controls.Add(Me.Label162)
        Me.GroupBox7.Controls.Add(Me.Label163)
        Me.GroupBox7.Controls.Add(Me.Label164)
        Me.GroupBox7.Controls.Add(Me.nudpanelcashCaO)
        Me.GroupBox7.Controls.Add(Me.Label165)
        Me.GroupBox7.Controls.Add(Me.Label166)
        Me.GroupBox7.Controls.Add(Me.nudpanelcashcontent)
        Me.GroupBox7.Controls.Add(Me.cbopanelcash)
        Me.GroupBox7.Controls.Add(Me.Label167)
        Me.GroupBox7.Controls.Add(Me.Label168)
        Me.GroupBox7.Location = New System.Drawing.Point(288, 12)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(264, 406)
        Me.GroupBox7.TabIndex = 5
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Supplementary Cementing Materials Defaults"
        '
        'nudpaneluffacontent
        '
        Me.nudpaneluffacontent.DecimalPlaces = 1
        Me.nudpaneluffacontent.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudpaneluffacontent.Location = New System.Drawing.Point(168, 358)
        Me.nudpaneluffacontent.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudpaneluffacontent.Name = "nudpaneluffacontent"
        Me.nudpaneluffacontent.Size = New System.Drawing.Size(56, 20)
        Me.nudpaneluffacontent.TabIndex = 29
        Me.nudpaneluffacontent.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label150
        '
        Me.Label150.Location = New System.Drawing.Point(8, 358)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(152, 32)
        Me.Label150.TabIndex = 28
        Me.Label150.Text = "Ultra Fine Fly Ash amount when used"
        '
        'cbopaneluffa
        '
        Me.cbopaneluffa.Items.AddRange(New Object() {"False", "True"})
        Me.cbopaneluffa.Location = New System.Drawing.Point(168, 334)
        Me.cbopaneluffa.Name = "cbopaneluffa"
        Me.cbopaneluffa.Size = New System.Drawing.Size(72, 21)
        Me.cbopaneluffa.TabIndex = 27
        '
        'Label151
        '
        Me.Label151.Location = New System.Drawing.Point(8, 334)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(152, 16)
        Me.Label151.TabIndex = 26
        Me.Label151.Text = "Use Ultra Fine Fly Ash in mix"
        '
        'Label152
        '
        Me.Label152.Location = New System.Drawing.Point(232, 358)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(24, 16)
        Me.Label152.TabIndex = 30
        Me.Label152.Text = "pcy"
        '
        'nudpanelsilicacontent
        '
        Me.nudpanelsilicacontent.DecimalPlaces = 1
        Me.nudpanelsilicacontent.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudpanelsilicacontent.Location = New System.Drawing.Point(168, 310)
        Me.nudpanelsilicacontent.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudpanelsilicacontent.Name = "nudpanelsilicacontent"
        Me.nudpanelsilicacontent.Size = New System.Drawing.Size(56, 20)
        Me.nudpanelsilicacontent.TabIndex = 24
        Me.nudpanelsilicacontent.Value = New Decimal(New Integer() {34, 0, 0, 0})
        '
        'Label153
        '
        Me.Label153.Location = New System.Drawing.Point(8, 310)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(168, 16)
        Me.Label153.TabIndex = 23
        Me.Label153.Text = "Silica Fume amount when used"
        '
        'cbopanelsilica
        '
        Me.cbopanelsilica.Items.AddRange(New Object() {"False", "True"})
        Me.cbopanelsilica.Location = New System.Drawing.Point(168, 286)
        Me.cbopanelsilica.Name = "cbopanelsilica"
        Me.cbopanelsilica.Size = New System.Drawing.Size(72, 21)
        Me.cbopanelsilica.TabIndex = 22
        '
        'Label154
        '
        Me.Label154.Location = New System.Drawing.Point(8, 286)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(144, 23)
        Me.Label154.TabIndex = 21
        Me.Label154.Text = "Use Silica Fume in mix"
        '
        'Label155
        '
        Me.Label155.Location = New System.Drawing.Point(232, 184)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(24, 16)
        Me.Label155.TabIndex = 20
        Me.Label155.Text = "pcy"
        '
        'Label156
        '
        Me.Label156.Location = New System.Drawing.Point(8, 184)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(136, 16)
        Me.Label156.TabIndex = 18
        Me.Label156.Text = "Slag amount when used"
        '
        'nudpanelslagcontent
        '
        Me.nudpanelslagcontent.DecimalPlaces = 1
        Me.nudpanelslagcontent.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudpanelslagcontent.Location = New System.Drawing.Point(168, 184)
        Me.nudpanelslagcontent.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudpanelslagcontent.Name = "nudpanelslagcontent"
        Me.nudpanelslagcontent.Size = New System.Drawing.Size(56, 20)
        Me.nudpanelslagcontent.TabIndex = 19
        Me.nudpanelslagcontent.Value = New Decimal(New Integer() {197, 0, 0, 0})
        '
        'cbopanelslag
        '
        Me.cbopanelslag.Items.AddRange(New Object() {"False", "True"})
        Me.cbopanelslag.Location = New System.Drawing.Point(168, 160)
        Me.cbopanelslag.Name = "cbopanelslag"
        Me.cbopanelslag.Size = New System.Drawing.Size(72, 21)
        Me.cbopanelslag.TabIndex = 17
        '
        'Label157
        '
        Me.Label157.Location = New System.Drawing.Point(8, 160)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(144, 23)
        Me.Label157.TabIndex = 16
        Me.Label157.Text = "Use Slag in mix"
        '
        'Label158
        '
        Me.Label158.Location = New System.Drawing.Point(232, 136)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(24, 16)
        Me.Label158.TabIndex = 15
        Me.Label158.Text = "%"
        '
        'Label159
        '
        Me.Label159.Location = New System.Drawing.Point(8, 136)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(136, 16)
        Me.Label159.TabIndex = 13
        Me.Label159.Text = "F ash CaO content"
        '
        'nudpanelfashCaO
        '
        Me.nudpanelfashCaO.DecimalPlaces = 1
        Me.nudpanelfashCaO.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudpanelfashCaO.Location = New System.Drawing.Point(168, 136)
        Me.nudpanelfashCaO.Maximum = New Decimal(New Integer() {199, 0, 0, 65536})
        Me.nudpanelfashCaO.Name = "nudpanelfashCaO"
        Me.nudpanelfashCaO.Size = New System.Drawing.Size(56, 20)
        Me.nudpanelfashCaO.TabIndex = 14
        Me.nudpanelfashCaO.Value = New Decimal(New Integer() {199, 0, 0, 65536})
        '
        'Label160
        '
        Me.Label160.Location = New System.Drawing.Point(232, 112)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(24, 16)
        Me.Label160.TabIndex = 12
        Me.Label160.Text = "pcy"
        '
        'Label161
        '
        Me.Label161.Location = New System.Drawing.Point(8, 112)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(136, 16)
        Me.Label161.TabIndex = 10
        Me.Label161.Text = "F ash amount when used"
        '
        'nudpanelfashcontent
        '
        Me.nudpanelfashcontent.DecimalPlaces = 1
        Me.nudpanelfashcontent.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudpanelfashcontent.Location = New System.Drawing.Point(168, 112)
        Me.nudpanelfashcontent.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudpanelfashcontent.Name = "nudpanelfashcontent"
        Me.nudpanelfashcontent.Size = New System.Drawing.Size(56, 20)
        Me.nudpanelfashcontent.TabIndex = 11
        Me.nudpanelfashcontent.Value = New Decimal(New Integer() {141, 0, 0, 0})
        '
        'cbopanelfash
        '
        Me.cbopanelfash.Items.AddRange(New Object() {"False", "True"})
        Me.cbopanelfash.Location = New System.Drawing.Point(168, 88)
        Me.cbopanelfash.Name = "cbopanelfash"
        Me.cbopanelfash.Size = New System.Drawing.Size(72, 21)
        Me.cbopanelfash.TabIndex = 9
        '
        'Label162
        '
        Me.Label162.Location = New System.Drawing.Point(8, 88)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(144, 23)
        Me.Label162.TabIndex = 8
        Me.Label162.Text = "Use Class F Fly Ash in mix"
        '
        'Label163
        '
        Me.Label163.Location = New System.Drawing.Point(232, 64)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(24, 16)
        Me.Label163.TabIndex = 7
        Me.Label163.Text = "%"
        '
        'Label164
        '
        Me.Label164.Location = New System.Drawing.Point(8, 64)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(136, 16)
        Me.Label164.TabIndex = 5
        Me.Label164.Text = "C ash CaO content"
        '
        'nudpanelcashCaO
        '
        Me.nudpanelcashCaO.DecimalPlaces = 1
        Me.nudpanelcashCaO.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudpanelcashCaO.Location = New System.Drawing.Point(168, 64)
        Me.nudpanelcashCaO.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudpanelcashCaO.Minimum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudpanelcashCaO.Name = "nudpanelcashCaO"
        Me.nudpanelcashCaO.Size = New System.Drawing.Size(56, 20)
        Me.nudpanelcashCaO.TabIndex = 6
        Me.nudpanelcashCaO.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label165
        '
        Me.Label165.Location = New System.Drawing.Point(232, 40)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(24, 16)
        Me.Label165.TabIndex = 4
        Me.Label165.Text = "pcy"
        '
        'Label166
        '
        Me.Label166.Location = New System.Drawing.Point(8, 40)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(136, 16)
        Me.Label166.TabIndex = 2
        Me.Label166.Text = "C ash amount when used"
        '
        'nudpanelcashcontent
        '
        Me.nudpanelcashcontent.DecimalPlaces = 1
        Me.nudpanelcashcontent.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudpanelcashcontent.Location = New System.Drawing.Point(168, 40)
        Me.nudpanelcashcontent.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudpanelcashcontent.Name = "nudpanelcashcontent"
        Me.nudpanelcashcontent.Size = New System.Drawing.Size(56, 20)
        Me.nudpanelcashcontent.TabIndex = 3
        Me.nudpanelcashcontent.Value = New Decimal(New Integer() {141, 0, 0, 0})
        '
        'cbopanelcash
        '
        Me.cbopanelcash.Items.AddRange(New Object() {"False", "True"})
        Me.cbopanelcash.Location = New System.Drawing.Point(168, 16)
        Me.cbopanelcash.Name = "cbopanelcash"
        Me.cbopanelcash.Size = New System.Drawing.Size(72, 21)
        Me.cbopanelcash.TabIndex = 1
        '
        'Label167
        '
        Me.Label167.Location = New System.Drawing.Point(8, 16)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(144, 23)
        Me.Label167.TabIndex = 0
        Me.Label167.Text = "Use Class C Fly Ash in mix"
        '
        'Label168
        '
        Me.Label168.Location = New System.Drawing.Point(232, 310)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(24, 16)
        Me.Label168.TabIndex = 25
        Me.Label168.Text = "pcy"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label169)
        Me.GroupBox8.Controls.Add(Me.Label170)
        Me.GroupBox8.Controls.Add(Me.nudpanelair)
        Me.GroupBox8.Controls.Add(Me.Label171)
        Me.GroupBox8.Controls.Add(Me.Label172)
        Me.GroupBox8.Controls.Add(Me.nudpanelfine)
        Me.GroupBox8.Controls.Add(Me.Label173)
        Me.GroupBox8.Controls.Add(Me.Label174)
        Me.GroupBox8.Controls.Add(Me.nudpanelcoarse)
        Me.GroupBox8.Controls.Add(Me.Label175)
        Me.GroupBox8.Controls.Add(Me.Label176)
        Me.GroupBox8.Controls.Add(Me.nudpanelwater)
        Me.GroupBox8.Controls.Add(Me.Label177)
        Me.GroupBox8.Controls.Add(Me.Label178)
        Me.GroupBox8.Controls.Add(Me.nudpanelcement)
        Me.GroupBox8.Location = New System.Drawing.Point(8, 12)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(232, 136)
        Me.GroupBox8.TabIndex = 3
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Default Mixture Proportions"
        '
        'Label169
        '
        Me.Label169.Location = New System.Drawing.Point(200, 112)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(24, 16)
        Me.Label169.TabIndex = 14
        Me.Label169.Text = "%"
        '
        'Label170
        '
        Me.Label170.Location = New System.Drawing.Point(8, 112)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(100, 16)
        Me.Label170.TabIndex = 12
        Me.Label170.Text = "Air"
        '
        'nudpanelair
        '
        Me.nudpanelair.DecimalPlaces = 1
        Me.nudpanelair.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudpanelair.Location = New System.Drawing.Point(136, 112)
        Me.nudpanelair.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudpanelair.Name = "nudpanelair"
        Me.nudpanelair.Size = New System.Drawing.Size(56, 20)
        Me.nudpanelair.TabIndex = 13
        Me.nudpanelair.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label171
        '
        Me.Label171.Location = New System.Drawing.Point(200, 88)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(24, 16)
        Me.Label171.TabIndex = 11
        Me.Label171.Text = "pcy"
        '
        'Label172
        '
        Me.Label172.Location = New System.Drawing.Point(8, 88)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(100, 16)
        Me.Label172.TabIndex = 9
        Me.Label172.Text = "Fine Aggregate"
        '
        'nudpanelfine
        '
        Me.nudpanelfine.DecimalPlaces = 1
        Me.nudpanelfine.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudpanelfine.Location = New System.Drawing.Point(136, 88)
        Me.nudpanelfine.Maximum = New Decimal(New Integer() {4000, 0, 0, 0})
        Me.nudpanelfine.Name = "nudpanelfine"
        Me.nudpanelfine.Size = New System.Drawing.Size(56, 20)
        Me.nudpanelfine.TabIndex = 10
        Me.nudpanelfine.Value = New Decimal(New Integer() {1200, 0, 0, 0})
        '
        'Label173
        '
        Me.Label173.Location = New System.Drawing.Point(200, 64)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(24, 16)
        Me.Label173.TabIndex = 8
        Me.Label173.Text = "pcy"
        '
        'Label174
        '
        Me.Label174.Location = New System.Drawing.Point(8, 64)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(100, 16)
        Me.Label174.TabIndex = 6
        Me.Label174.Text = "Coarse Aggregate"
        '
        'nudpanelcoarse
        '
        Me.nudpanelcoarse.DecimalPlaces = 1
        Me.nudpanelcoarse.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudpanelcoarse.Location = New System.Drawing.Point(136, 64)
        Me.nudpanelcoarse.Maximum = New Decimal(New Integer() {4000, 0, 0, 0})
        Me.nudpanelcoarse.Name = "nudpanelcoarse"
        Me.nudpanelcoarse.Size = New System.Drawing.Size(56, 20)
        Me.nudpanelcoarse.TabIndex = 7
        Me.nudpanelcoarse.Value = New Decimal(New Integer() {1800, 0, 0, 0})
        '
        'Label175
        '
        Me.Label175.Location = New System.Drawing.Point(200, 40)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(24, 16)
        Me.Label175.TabIndex = 5
        Me.Label175.Text = "pcy"
        '
        'Label176
        '
        Me.Label176.Location = New System.Drawing.Point(8, 40)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(100, 16)
        Me.Label176.TabIndex = 3
        Me.Label176.Text = "Water"
        '
        'nudpanelwater
        '
        Me.nudpanelwater.DecimalPlaces = 1
        Me.nudpanelwater.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudpanelwater.Location = New System.Drawing.Point(136, 40)
        Me.nudpanelwater.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudpanelwater.Name = "nudpanelwater"
        Me.nudpanelwater.Size = New System.Drawing.Size(56, 20)
        Me.nudpanelwater.TabIndex = 4
        Me.nudpanelwater.Value = New Decimal(New Integer() {248, 0, 0, 0})
        '
        'Label177
        '
        Me.Label177.Location = New System.Drawing.Point(200, 16)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(24, 16)
        Me.Label177.TabIndex = 2
        Me.Label177.Text = "pcy"
        '
        'Label178
        '
        Me.Label178.Location = New System.Drawing.Point(8, 16)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(100, 16)
        Me.Label178.TabIndex = 0
        Me.Label178.Text = "Cement"
        '
        'nudpanelcement
        '
        Me.nudpanelcement.DecimalPlaces = 1
        Me.nudpanelcement.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudpanelcement.Location = New System.Drawing.Point(136, 16)
        Me.nudpanelcement.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudpanelcement.Name = "nudpanelcement"
        Me.nudpanelcement.Size = New System.Drawing.Size(56, 20)
        Me.nudpanelcement.TabIndex = 1
        Me.nudpanelcement.Value = New Decimal(New Integer() {564, 0, 0, 0})
        '
        'tabmember
        '
        Me.tabmember.Controls.Add(Me.fratshaped)
        Me.tabmember.Controls.Add(Me.fracirccol)
        Me.tabmember.Controls.Add(Me.frarectcap)
        Me.tabmember.Controls.Add(Me.frarectfoot)
        Me.tabmember.Controls.Add(Me.frarectcol)
        Me.tabmember.Controls.Add(Me.frashape)
        Me.tabmember.Controls.Add(Me.frapartsub)
        Me.tabmember.Location = New System.Drawing.Point(4, 40)
        Me.tabmember.Name = "tabmember"
        Me.tabmember.Size = New System.Drawing.Size(924, 457)
        Me.tabmember.TabIndex = 1
        Me.tabmember.Text = "Mass Concrete"
        Me.tabmember.UseVisualStyleBackColor = True
        '
        'fratshaped
        '
        Me.fratshaped.Controls.Add(Me.nudtshapedcorbelheight)
        Me.fratshaped.Controls.Add(Me.nudtshapedtopwidth)
        Me.fratshaped.Controls.Add(Me.lbltshapedcorbelheightunit)
        Me.fratshaped.Controls.Add(Me.lbltshapedcorbelheight)
        Me.fratshaped.Controls.Add(Me.lbltshapedtopwidthunit)
        Me.fratshaped.Controls.Add(Me.lbltshapedtopwidth)
        Me.fratshaped.Controls.Add(Me.nudtshapedheight)
        Me.fratshaped.Controls.Add(Me.nudtshapedwidth)
        Me.fratshaped.Controls.Add(Me.lbltshapedheightunit)
        Me.fratshaped.Controls.Add(Me.lbltshapedheight)
        Me.fratshaped.Controls.Add(Me.lbltshapedwidthunit)
        Me.fratshaped.Controls.Add(Me.lbltshapedwidth)
        Me.fratshaped.Location = New System.Drawing.Point(234, 179)
        Me.fratshaped.Name = "fratshaped"
        Me.fratshaped.Size = New System.Drawing.Size(160, 125)
        Me.fratshaped.TabIndex = 6
        Me.fratshaped.TabStop = False
        Me.fratshaped.Text = "T-Shaped Cap Defaults"
        '
        'nudtshapedcorbelheight
        '
        Me.nudtshapedcorbelheight.DecimalPlaces = 1
        Me.nudtshapedcorbelheight.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtshapedcorbelheight.Location = New System.Drawing.Point(73, 83)
        Me.nudtshapedcorbelheight.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudtshapedcorbelheight.Minimum = New Decimal(New Integer() {75, 0, 0, 131072})
        Me.nudtshapedcorbelheight.Name = "nudtshapedcorbelheight"
        Me.nudtshapedcorbelheight.Size = New System.Drawing.Size(57, 20)
        Me.nudtshapedcorbelheight.TabIndex = 10
        Me.nudtshapedcorbelheight.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'nudtshapedtopwidth
        '
        Me.nudtshapedtopwidth.DecimalPlaces = 1
        Me.nudtshapedtopwidth.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtshapedtopwidth.Location = New System.Drawing.Point(73, 62)
        Me.nudtshapedtopwidth.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudtshapedtopwidth.Minimum = New Decimal(New Integer() {15, 0, 0, 65536})
        Me.nudtshapedtopwidth.Name = "nudtshapedtopwidth"
        Me.nudtshapedtopwidth.Size = New System.Drawing.Size(57, 20)
        Me.nudtshapedtopwidth.TabIndex = 7
        Me.nudtshapedtopwidth.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'lbltshapedcorbelheightunit
        '
        Me.lbltshapedcorbelheightunit.Location = New System.Drawing.Point(140, 83)
        Me.lbltshapedcorbelheightunit.Name = "lbltshapedcorbelheightunit"
        Me.lbltshapedcorbelheightunit.Size = New System.Drawing.Size(16, 16)
        Me.lbltshapedcorbelheightunit.TabIndex = 11
        Me.lbltshapedcorbelheightunit.Text = "ft"
        '
        'lbltshapedcorbelheight
        '
        Me.lbltshapedcorbelheight.Location = New System.Drawing.Point(8, 88)
        Me.lbltshapedcorbelheight.Name = "lbltshapedcorbelheight"
        Me.lbltshapedcorbelheight.Size = New System.Drawing.Size(72, 30)
        Me.lbltshapedcorbelheight.TabIndex = 9
        Me.lbltshapedcorbelheight.Text = "Corbel Height"
        '
        'lbltshapedtopwidthunit
        '
        Me.lbltshapedtopwidthunit.Location = New System.Drawing.Point(140, 62)
        Me.lbltshapedtopwidthunit.Name = "lbltshapedtopwidthunit"
        Me.lbltshapedtopwidthunit.Size = New System.Drawing.Size(16, 23)
        Me.lbltshapedtopwidthunit.TabIndex = 8
        Me.lbltshapedtopwidthunit.Text = "ft"
        '
        'lbltshapedtopwidth
        '
        Me.lbltshapedtopwidth.Location = New System.Drawing.Point(8, 64)
        Me.lbltshapedtopwidth.Name = "lbltshapedtopwidth"
        Me.lbltshapedtopwidth.Size = New System.Drawing.Size(100, 23)
        Me.lbltshapedtopwidth.TabIndex = 6
        Me.lbltshapedtopwidth.Text = "Top Width"
        '
        'nudtshapedheight
        '
        Me.nudtshapedheight.DecimalPlaces = 1
        Me.nudtshapedheight.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtshapedheight.Location = New System.Drawing.Point(73, 35)
        Me.nudtshapedheight.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudtshapedheight.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudtshapedheight.Name = "nudtshapedheight"
        Me.nudtshapedheight.Size = New System.Drawing.Size(57, 20)
        Me.nudtshapedheight.TabIndex = 4
        Me.nudtshapedheight.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'nudtshapedwidth
        '
        Me.nudtshapedwidth.DecimalPlaces = 1
        Me.nudtshapedwidth.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudtshapedwidth.Location = New System.Drawing.Point(73, 14)
        Me.nudtshapedwidth.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudtshapedwidth.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudtshapedwidth.Name = "nudtshapedwidth"
        Me.nudtshapedwidth.Size = New System.Drawing.Size(57, 20)
        Me.nudtshapedwidth.TabIndex = 1
        Me.nudtshapedwidth.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'lbltshapedheightunit
        '
        Me.lbltshapedheightunit.Location = New System.Drawing.Point(140, 35)
        Me.lbltshapedheightunit.Name = "lbltshapedheightunit"
        Me.lbltshapedheightunit.Size = New System.Drawing.Size(16, 16)
        Me.lbltshapedheightunit.TabIndex = 5
        Me.lbltshapedheightunit.Text = "ft"
        '
        'lbltshapedheight
        '
        Me.lbltshapedheight.Location = New System.Drawing.Point(8, 40)
        Me.lbltshapedheight.Name = "lbltshapedheight"
        Me.lbltshapedheight.Size = New System.Drawing.Size(100, 16)
        Me.lbltshapedheight.TabIndex = 3
        Me.lbltshapedheight.Text = "Height"
        '
        'lbltshapedwidthunit
        '
        Me.lbltshapedwidthunit.Location = New System.Drawing.Point(140, 14)
        Me.lbltshapedwidthunit.Name = "lbltshapedwidthunit"
        Me.lbltshapedwidthunit.Size = New System.Drawing.Size(16, 23)
        Me.lbltshapedwidthunit.TabIndex = 2
        Me.lbltshapedwidthunit.Text = "ft"
        '
        'lbltshapedwidth
        '
        Me.lbltshapedwidth.Location = New System.Drawing.Point(8, 16)
        Me.lbltshapedwidth.Name = "lbltshapedwidth"
        Me.lbltshapedwidth.Size = New System.Drawing.Size(100, 23)
        Me.lbltshapedwidth.TabIndex = 0
        Me.lbltshapedwidth.Text = "Width"
        '
        'fracirccol
        '
        Me.fracirccol.Controls.Add(Me.cbodrilledshaft)
        Me.fracirccol.Controls.Add(Me.lbldrilledshaft)
        Me.fracirccol.Controls.Add(Me.nudcirccoldiameter)
        Me.fracirccol.Controls.Add(Me.cbocirccolsubmerged)
        Me.fracirccol.Controls.Add(Me.lblcirccolsubmerged)
        Me.fracirccol.Controls.Add(Me.lblcirccoldiameterunit)
        Me.fracirccol.Controls.Add(Me.lblcirccoldiameter)
        Me.fracirccol.Location = New System.Drawing.Point(234, 310)
        Me.fracirccol.Name = "fracirccol"
        Me.fracirccol.Size = New System.Drawing.Size(173, 104)
        Me.fracirccol.TabIndex = 4
        Me.fracirccol.TabStop = False
        Me.fracirccol.Text = "Circular Column Defaults"
        '
        'cbodrilledshaft
        '
        Me.cbodrilledshaft.Items.AddRange(New Object() {"False", "True"})
        Me.cbodrilledshaft.Location = New System.Drawing.Point(80, 42)
        Me.cbodrilledshaft.Name = "cbodrilledshaft"
        Me.cbodrilledshaft.Size = New System.Drawing.Size(67, 21)
        Me.cbodrilledshaft.TabIndex = 6
        '
        'lbldrilledshaft
        '
        Me.lbldrilledshaft.Location = New System.Drawing.Point(11, 42)
        Me.lbldrilledshaft.Name = "lbldrilledshaft"
        Me.lbldrilledshaft.Size = New System.Drawing.Size(100, 23)
        Me.lbldrilledshaft.TabIndex = 5
        Me.lbldrilledshaft.Text = "Drilled Shaft?"
        '
        'nudcirccoldiameter
        '
        Me.nudcirccoldiameter.DecimalPlaces = 1
        Me.nudcirccoldiameter.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudcirccoldiameter.Location = New System.Drawing.Point(80, 76)
        Me.nudcirccoldiameter.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudcirccoldiameter.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudcirccoldiameter.Name = "nudcirccoldiameter"
        Me.nudcirccoldiameter.Size = New System.Drawing.Size(53, 20)
        Me.nudcirccoldiameter.TabIndex = 3
        Me.nudcirccoldiameter.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'cbocirccolsubmerged
        '
        Me.cbocirccolsubmerged.Items.AddRange(New Object() {"False", "True"})
        Me.cbocirccolsubmerged.Location = New System.Drawing.Point(80, 14)
        Me.cbocirccolsubmerged.Name = "cbocirccolsubmerged"
        Me.cbocirccolsubmerged.Size = New System.Drawing.Size(67, 21)
        Me.cbocirccolsubmerged.TabIndex = 1
        '
        'lblcirccolsubmerged
        '
        Me.lblcirccolsubmerged.Location = New System.Drawing.Point(8, 16)
        Me.lblcirccolsubmerged.Name = "lblcirccolsubmerged"
        Me.lblcirccolsubmerged.Size = New System.Drawing.Size(100, 23)
        Me.lblcirccolsubmerged.TabIndex = 0
        Me.lblcirccolsubmerged.Text = "Submerged"
        '
        'lblcirccoldiameterunit
        '
        Me.lblcirccoldiameterunit.Location = New System.Drawing.Point(147, 76)
        Me.lblcirccoldiameterunit.Name = "lblcirccoldiameterunit"
        Me.lblcirccoldiameterunit.Size = New System.Drawing.Size(15, 17)
        Me.lblcirccoldiameterunit.TabIndex = 4
        Me.lblcirccoldiameterunit.Text = "ft"
        '
        'lblcirccoldiameter
        '
        Me.lblcirccoldiameter.Location = New System.Drawing.Point(7, 76)
        Me.lblcirccoldiameter.Name = "lblcirccoldiameter"
        Me.lblcirccoldiameter.Size = New System.Drawing.Size(100, 17)
        Me.lblcirccoldiameter.TabIndex = 2
        Me.lblcirccoldiameter.Text = "Diameter"
        '
        'frarectcap
        '
        Me.frarectcap.Controls.Add(Me.chkdolphin)
        Me.frarectcap.Controls.Add(Me.nudrectcapdepth)
        Me.frarectcap.Controls.Add(Me.nudrectcapwidth)
        Me.frarectcap.Controls.Add(Me.lblrectcapdepthunit)
        Me.frarectcap.Controls.Add(Me.lblrectcapdepth)
        Me.frarectcap.Controls.Add(Me.lblrectcapwidthunit)
        Me.frarectcap.Controls.Add(Me.lblrectcapwidth)
        Me.frarectcap.Location = New System.Drawing.Point(400, 85)
        Me.frarectcap.Name = "frarectcap"
        Me.frarectcap.Size = New System.Drawing.Size(173, 146)
        Me.frarectcap.TabIndex = 3
        Me.frarectcap.TabStop = False
        Me.frarectcap.Text = "Rectangular Cap Defaults"
        '
        'chkdolphin
        '
        Me.chkdolphin.Location = New System.Drawing.Point(7, 76)
        Me.chkdolphin.Name = "chkdolphin"
        Me.chkdolphin.Size = New System.Drawing.Size(160, 63)
        Me.chkdolphin.TabIndex = 6
        Me.chkdolphin.Text = "Bent cap is directly above water, and the bottom formwork is in the splash zone (E" &
    "xample: dolphin)"
        '
        'nudrectcapdepth
        '
        Me.nudrectcapdepth.DecimalPlaces = 1
        Me.nudrectcapdepth.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudrectcapdepth.Location = New System.Drawing.Point(73, 42)
        Me.nudrectcapdepth.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudrectcapdepth.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudrectcapdepth.Name = "nudrectcapdepth"
        Me.nudrectcapdepth.Size = New System.Drawing.Size(57, 20)
        Me.nudrectcapdepth.TabIndex = 4
        Me.nudrectcapdepth.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'nudrectcapwidth
        '
        Me.nudrectcapwidth.DecimalPlaces = 1
        Me.nudrectcapwidth.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudrectcapwidth.Location = New System.Drawing.Point(73, 14)
        Me.nudrectcapwidth.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudrectcapwidth.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudrectcapwidth.Name = "nudrectcapwidth"
        Me.nudrectcapwidth.Size = New System.Drawing.Size(57, 20)
        Me.nudrectcapwidth.TabIndex = 1
        Me.nudrectcapwidth.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'lblrectcapdepthunit
        '
        Me.lblrectcapdepthunit.Location = New System.Drawing.Point(140, 42)
        Me.lblrectcapdepthunit.Name = "lblrectcapdepthunit"
        Me.lblrectcapdepthunit.Size = New System.Drawing.Size(16, 16)
        Me.lblrectcapdepthunit.TabIndex = 5
        Me.lblrectcapdepthunit.Text = "ft"
        '
        'lblrectcapdepth
        '
        Me.lblrectcapdepth.Location = New System.Drawing.Point(8, 40)
        Me.lblrectcapdepth.Name = "lblrectcapdepth"
        Me.lblrectcapdepth.Size = New System.Drawing.Size(100, 16)
        Me.lblrectcapdepth.TabIndex = 3
        Me.lblrectcapdepth.Text = "Depth"
        '
        'lblrectcapwidthunit
        '
        Me.lblrectcapwidthunit.Location = New System.Drawing.Point(140, 14)
        Me.lblrectcapwidthunit.Name = "lblrectcapwidthunit"
        Me.lblrectcapwidthunit.Size = New System.Drawing.Size(16, 23)
        Me.lblrectcapwidthunit.TabIndex = 2
        Me.lblrectcapwidthunit.Text = "ft"
        '
        'lblrectcapwidth
        '
        Me.lblrectcapwidth.Location = New System.Drawing.Point(8, 16)
        Me.lblrectcapwidth.Name = "lblrectcapwidth"
        Me.lblrectcapwidth.Size = New System.Drawing.Size(100, 23)
        Me.lblrectcapwidth.TabIndex = 0
        Me.lblrectcapwidth.Text = "Width"
        '
        'frarectfoot
        '
        Me.frarectfoot.Controls.Add(Me.cborectfootdimensions)
        Me.frarectfoot.Controls.Add(Me.Label136)
        Me.frarectfoot.Controls.Add(Me.nudrectfootlength)
        Me.frarectfoot.Controls.Add(Me.Label133)
        Me.frarectfoot.Controls.Add(Me.lblrectfootdepth)
        Me.frarectfoot.Controls.Add(Me.nudrectfootwidth)
        Me.frarectfoot.Controls.Add(Me.nudrectfootdepth)
        Me.frarectfoot.Controls.Add(Me.cborectfootsoil)
        Me.frarectfoot.Controls.Add(Me.lblrectfootsoil)
        Me.frarectfoot.Controls.Add(Me.lblrectfootdepthunit)
        Me.frarectfoot.Controls.Add(Me.Label2)
        Me.frarectfoot.Controls.Add(Me.lblrectfootwidthunit)
        Me.frarectfoot.Controls.Add(Me.lblrectfootwidth)
        Me.frarectfoot.Controls.Add(Me.cborectfootsubmerged)
        Me.frarectfoot.Controls.Add(Me.lblrectfootsubmerged)
        Me.frarectfoot.Location = New System.Drawing.Point(7, 265)
        Me.frarectfoot.Name = "frarectfoot"
        Me.frarectfoot.Size = New System.Drawing.Size(220, 173)
        Me.frarectfoot.TabIndex = 5
        Me.frarectfoot.TabStop = False
        Me.frarectfoot.Text = "Rectangular Footing Defaults"
        '
        'cborectfootdimensions
        '
        Me.cborectfootdimensions.ItemHeight = 13
        Me.cborectfootdimensions.Items.AddRange(New Object() {"2", "3"})
        Me.cborectfootdimensions.Location = New System.Drawing.Point(167, 146)
        Me.cborectfootdimensions.Name = "cborectfootdimensions"
        Me.cborectfootdimensions.Size = New System.Drawing.Size(46, 21)
        Me.cborectfootdimensions.TabIndex = 14
        '
        'Label136
        '
        Me.Label136.Location = New System.Drawing.Point(7, 153)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(160, 13)
        Me.Label136.TabIndex = 13
        Me.Label136.Text = "# Dimensions Used in Analysis"
        '
        'nudrectfootlength
        '
        Me.nudrectfootlength.DecimalPlaces = 1
        Me.nudrectfootlength.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudrectfootlength.Location = New System.Drawing.Point(113, 118)
        Me.nudrectfootlength.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudrectfootlength.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudrectfootlength.Name = "nudrectfootlength"
        Me.nudrectfootlength.Size = New System.Drawing.Size(57, 20)
        Me.nudrectfootlength.TabIndex = 11
        Me.nudrectfootlength.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label133
        '
        Me.Label133.Location = New System.Drawing.Point(180, 118)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(24, 15)
        Me.Label133.TabIndex = 12
        Me.Label133.Text = "ft"
        '
        'lblrectfootdepth
        '
        Me.lblrectfootdepth.Location = New System.Drawing.Point(7, 118)
        Me.lblrectfootdepth.Name = "lblrectfootdepth"
        Me.lblrectfootdepth.Size = New System.Drawing.Size(100, 15)
        Me.lblrectfootdepth.TabIndex = 10
        Me.lblrectfootdepth.Text = "Length"
        '
        'nudrectfootwidth
        '
        Me.nudrectfootwidth.DecimalPlaces = 1
        Me.nudrectfootwidth.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudrectfootwidth.Location = New System.Drawing.Point(112, 64)
        Me.nudrectfootwidth.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudrectfootwidth.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudrectfootwidth.Name = "nudrectfootwidth"
        Me.nudrectfootwidth.Size = New System.Drawing.Size(56, 20)
        Me.nudrectfootwidth.TabIndex = 5
        Me.nudrectfootwidth.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'nudrectfootdepth
        '
        Me.nudrectfootdepth.DecimalPlaces = 1
        Me.nudrectfootdepth.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudrectfootdepth.Location = New System.Drawing.Point(112, 88)
        Me.nudrectfootdepth.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudrectfootdepth.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudrectfootdepth.Name = "nudrectfootdepth"
        Me.nudrectfootdepth.Size = New System.Drawing.Size(56, 20)
        Me.nudrectfootdepth.TabIndex = 8
        Me.nudrectfootdepth.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'cborectfootsoil
        '
        Me.cborectfootsoil.Items.AddRange(New Object() {"False", "True"})
        Me.cborectfootsoil.Location = New System.Drawing.Point(112, 40)
        Me.cborectfootsoil.Name = "cborectfootsoil"
        Me.cborectfootsoil.Size = New System.Drawing.Size(72, 21)
        Me.cborectfootsoil.TabIndex = 3
        '
        'lblrectfootsoil
        '
        Me.lblrectfootsoil.Location = New System.Drawing.Point(8, 40)
        Me.lblrectfootsoil.Name = "lblrectfootsoil"
        Me.lblrectfootsoil.Size = New System.Drawing.Size(100, 23)
        Me.lblrectfootsoil.TabIndex = 2
        Me.lblrectfootsoil.Text = "Surrounded by Soil"
        '
        'lblrectfootdepthunit
        '
        Me.lblrectfootdepthunit.Location = New System.Drawing.Point(180, 88)
        Me.lblrectfootdepthunit.Name = "lblrectfootdepthunit"
        Me.lblrectfootdepthunit.Size = New System.Drawing.Size(24, 16)
        Me.lblrectfootdepthunit.TabIndex = 9
        Me.lblrectfootdepthunit.Text = "ft"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Depth"
        '
        'lblrectfootwidthunit
        '
        Me.lblrectfootwidthunit.Location = New System.Drawing.Point(180, 64)
        Me.lblrectfootwidthunit.Name = "lblrectfootwidthunit"
        Me.lblrectfootwidthunit.Size = New System.Drawing.Size(24, 23)
        Me.lblrectfootwidthunit.TabIndex = 6
        Me.lblrectfootwidthunit.Text = "ft"
        '
        'lblrectfootwidth
        '
        Me.lblrectfootwidth.Location = New System.Drawing.Point(8, 64)
        Me.lblrectfootwidth.Name = "lblrectfootwidth"
        Me.lblrectfootwidth.Size = New System.Drawing.Size(100, 23)
        Me.lblrectfootwidth.TabIndex = 4
        Me.lblrectfootwidth.Text = "Width"
        '
        'cborectfootsubmerged
        '
        Me.cborectfootsubmerged.Items.AddRange(New Object() {"False", "True"})
        Me.cborectfootsubmerged.Location = New System.Drawing.Point(112, 16)
        Me.cborectfootsubmerged.Name = "cborectfootsubmerged"
        Me.cborectfootsubmerged.Size = New System.Drawing.Size(72, 21)
        Me.cborectfootsubmerged.TabIndex = 1
        '
        'lblrectfootsubmerged
        '
        Me.lblrectfootsubmerged.Location = New System.Drawing.Point(8, 16)
        Me.lblrectfootsubmerged.Name = "lblrectfootsubmerged"
        Me.lblrectfootsubmerged.Size = New System.Drawing.Size(100, 23)
        Me.lblrectfootsubmerged.TabIndex = 0
        Me.lblrectfootsubmerged.Text = "Submerged"
        '
        'frarectcol
        '
        Me.frarectcol.Controls.Add(Me.lblrectcoldepthunit)
        Me.frarectcol.Controls.Add(Me.lblrectcolwidthunits)
        Me.frarectcol.Controls.Add(Me.cborectcolsubmerged)
        Me.frarectcol.Controls.Add(Me.lblrectcolsubmerged)
        Me.frarectcol.Controls.Add(Me.nudrectcolwidth)
        Me.frarectcol.Controls.Add(Me.nudrectcoldepth)
        Me.frarectcol.Controls.Add(Me.lblrectcolwidth)
        Me.frarectcol.Controls.Add(Me.lblrectcoldepth)
        Me.frarectcol.Location = New System.Drawing.Point(233, 85)
        Me.frarectcol.Name = "frarectcol"
        Me.frarectcol.Size = New System.Drawing.Size(160, 88)
        Me.frarectcol.TabIndex = 2
        Me.frarectcol.TabStop = False
        Me.frarectcol.Text = "Rectangular Column Defaults"
        '
        'lblrectcoldepthunit
        '
        Me.lblrectcoldepthunit.AutoSize = True
        Me.lblrectcoldepthunit.Location = New System.Drawing.Point(140, 64)
        Me.lblrectcoldepthunit.Name = "lblrectcoldepthunit"
        Me.lblrectcoldepthunit.Size = New System.Drawing.Size(13, 13)
        Me.lblrectcoldepthunit.TabIndex = 7
        Me.lblrectcoldepthunit.Text = "ft"
        '
        'lblrectcolwidthunits
        '
        Me.lblrectcolwidthunits.AutoSize = True
        Me.lblrectcolwidthunits.Location = New System.Drawing.Point(140, 40)
        Me.lblrectcolwidthunits.Name = "lblrectcolwidthunits"
        Me.lblrectcolwidthunits.Size = New System.Drawing.Size(13, 13)
        Me.lblrectcolwidthunits.TabIndex = 4
        Me.lblrectcolwidthunits.Text = "ft"
        '
        'cborectcolsubmerged
        '
        Me.cborectcolsubmerged.Items.AddRange(New Object() {"False", "True"})
        Me.cborectcolsubmerged.Location = New System.Drawing.Point(73, 16)
        Me.cborectcolsubmerged.Name = "cborectcolsubmerged"
        Me.cborectcolsubmerged.Size = New System.Drawing.Size(73, 21)
        Me.cborectcolsubmerged.TabIndex = 1
        '
        'lblrectcolsubmerged
        '
        Me.lblrectcolsubmerged.Location = New System.Drawing.Point(8, 16)
        Me.lblrectcolsubmerged.Name = "lblrectcolsubmerged"
        Me.lblrectcolsubmerged.Size = New System.Drawing.Size(100, 23)
        Me.lblrectcolsubmerged.TabIndex = 0
        Me.lblrectcolsubmerged.Text = "Submerged"
        '
        'nudrectcolwidth
        '
        Me.nudrectcolwidth.DecimalPlaces = 1
        Me.nudrectcolwidth.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudrectcolwidth.Location = New System.Drawing.Point(73, 40)
        Me.nudrectcolwidth.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudrectcolwidth.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudrectcolwidth.Name = "nudrectcolwidth"
        Me.nudrectcolwidth.Size = New System.Drawing.Size(57, 20)
        Me.nudrectcolwidth.TabIndex = 3
        Me.nudrectcolwidth.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'nudrectcoldepth
        '
        Me.nudrectcoldepth.DecimalPlaces = 1
        Me.nudrectcoldepth.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudrectcoldepth.Location = New System.Drawing.Point(73, 64)
        Me.nudrectcoldepth.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudrectcoldepth.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudrectcoldepth.Name = "nudrectcoldepth"
        Me.nudrectcoldepth.Size = New System.Drawing.Size(57, 20)
        Me.nudrectcoldepth.TabIndex = 6
        Me.nudrectcoldepth.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'lblrectcolwidth
        '
        Me.lblrectcolwidth.Location = New System.Drawing.Point(8, 40)
        Me.lblrectcolwidth.Name = "lblrectcolwidth"
        Me.lblrectcolwidth.Size = New System.Drawing.Size(100, 23)
        Me.lblrectcolwidth.TabIndex = 2
        Me.lblrectcolwidth.Text = "Width"
        '
        'lblrectcoldepth
        '
        Me.lblrectcoldepth.Location = New System.Drawing.Point(8, 64)
        Me.lblrectcoldepth.Name = "lblrectcoldepth"
        Me.lblrectcoldepth.Size = New System.Drawing.Size(100, 16)
        Me.lblrectcoldepth.TabIndex = 5
        Me.lblrectcoldepth.Text = "Depth"
        '
        'frashape
        '
        Me.frashape.Controls.Add(Me.cboshape)
        Me.frashape.Controls.Add(Me.lblshape)
        Me.frashape.Location = New System.Drawing.Point(7, 17)
        Me.frashape.Name = "frashape"
        Me.frashape.Size = New System.Drawing.Size(386, 62)
        Me.frashape.TabIndex = 1
        Me.frashape.TabStop = False
        Me.frashape.Text = "Default Shape"
        '
        'cboshape
        '
        Me.cboshape.Location = New System.Drawing.Point(153, 14)
        Me.cboshape.Name = "cboshape"
        Me.cboshape.Size = New System.Drawing.Size(169, 21)
        Me.cboshape.TabIndex = 1
        '
        'lblshape
        '
        Me.lblshape.Location = New System.Drawing.Point(8, 16)
        Me.lblshape.Name = "lblshape"
        Me.lblshape.Size = New System.Drawing.Size(132, 33)
        Me.lblshape.TabIndex = 0
        Me.lblshape.Text = "Mass Concrete Member Shape"
        '
        'frapartsub
        '
        Me.frapartsub.Controls.Add(Me.cbopartsubdimensions)
        Me.frapartsub.Controls.Add(Me.Label135)
        Me.frapartsub.Controls.Add(Me.nudpartsublength)
        Me.frapartsub.Controls.Add(Me.Label137)
        Me.frapartsub.Controls.Add(Me.Label138)
        Me.frapartsub.Controls.Add(Me.nudpartsubwidth)
        Me.frapartsub.Controls.Add(Me.nudpartsubdepth)
        Me.frapartsub.Controls.Add(Me.lblpartsubwaterdepthunit)
        Me.frapartsub.Controls.Add(Me.lblpartsubwaterdepth)
        Me.frapartsub.Controls.Add(Me.nudpartsubwaterdepth)
        Me.frapartsub.Controls.Add(Me.lblpartsubdepthunit)
        Me.frapartsub.Controls.Add(Me.Label4)
        Me.frapartsub.Controls.Add(Me.lblpartsubwidthunit)
        Me.frapartsub.Controls.Add(Me.lblpartsubwidth)
        Me.frapartsub.Controls.Add(Me.cbopartsubsoil)
        Me.frapartsub.Controls.Add(Me.lblpartsubsoil)
        Me.frapartsub.Location = New System.Drawing.Point(7, 85)
        Me.frapartsub.Name = "frapartsub"
        Me.frapartsub.Size = New System.Drawing.Size(220, 173)
        Me.frapartsub.TabIndex = 0
        Me.frapartsub.TabStop = False
        Me.frapartsub.Text = "Part Submerged Footing Defaults"
        '
        'cbopartsubdimensions
        '
        Me.cbopartsubdimensions.ItemHeight = 13
        Me.cbopartsubdimensions.Items.AddRange(New Object() {"2", "3"})
        Me.cbopartsubdimensions.Location = New System.Drawing.Point(167, 146)
        Me.cbopartsubdimensions.Name = "cbopartsubdimensions"
        Me.cbopartsubdimensions.Size = New System.Drawing.Size(46, 21)
        Me.cbopartsubdimensions.TabIndex = 15
        '
        'Label135
        '
        Me.Label135.Location = New System.Drawing.Point(7, 153)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(160, 13)
        Me.Label135.TabIndex = 14
        Me.Label135.Text = "# Dimensions Used in Analysis"
        '
        'nudpartsublength
        '
        Me.nudpartsublength.DecimalPlaces = 1
        Me.nudpartsublength.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudpartsublength.Location = New System.Drawing.Point(113, 90)
        Me.nudpartsublength.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudpartsublength.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudpartsublength.Name = "nudpartsublength"
        Me.nudpartsublength.Size = New System.Drawing.Size(57, 20)
        Me.nudpartsublength.TabIndex = 9
        Me.nudpartsublength.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label137
        '
        Me.Label137.Location = New System.Drawing.Point(180, 90)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(24, 16)
        Me.Label137.TabIndex = 10
        Me.Label137.Text = "ft"
        '
        'Label138
        '
        Me.Label138.Location = New System.Drawing.Point(7, 90)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(100, 16)
        Me.Label138.TabIndex = 8
        Me.Label138.Text = "Length"
        '
        'nudpartsubwidth
        '
        Me.nudpartsubwidth.DecimalPlaces = 1
        Me.nudpartsubwidth.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudpartsubwidth.Location = New System.Drawing.Point(113, 42)
        Me.nudpartsubwidth.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudpartsubwidth.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudpartsubwidth.Name = "nudpartsubwidth"
        Me.nudpartsubwidth.Size = New System.Drawing.Size(57, 20)
        Me.nudpartsubwidth.TabIndex = 3
        Me.nudpartsubwidth.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'nudpartsubdepth
        '
        Me.nudpartsubdepth.DecimalPlaces = 1
        Me.nudpartsubdepth.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudpartsubdepth.Location = New System.Drawing.Point(113, 64)
        Me.nudpartsubdepth.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudpartsubdepth.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudpartsubdepth.Name = "nudpartsubdepth"
        Me.nudpartsubdepth.Size = New System.Drawing.Size(57, 20)
        Me.nudpartsubdepth.TabIndex = 6
        Me.nudpartsubdepth.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'lblpartsubwaterdepthunit
        '
        Me.lblpartsubwaterdepthunit.Location = New System.Drawing.Point(173, 118)
        Me.lblpartsubwaterdepthunit.Name = "lblpartsubwaterdepthunit"
        Me.lblpartsubwaterdepthunit.Size = New System.Drawing.Size(16, 15)
        Me.lblpartsubwaterdepthunit.TabIndex = 13
        Me.lblpartsubwaterdepthunit.Text = "ft"
        '
        'lblpartsubwaterdepth
        '
        Me.lblpartsubwaterdepth.Location = New System.Drawing.Point(7, 118)
        Me.lblpartsubwaterdepth.Name = "lblpartsubwaterdepth"
        Me.lblpartsubwaterdepth.Size = New System.Drawing.Size(100, 15)
        Me.lblpartsubwaterdepth.TabIndex = 11
        Me.lblpartsubwaterdepth.Text = "Water Depth"
        '
        'nudpartsubwaterdepth
        '
        Me.nudpartsubwaterdepth.DecimalPlaces = 1
        Me.nudpartsubwaterdepth.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudpartsubwaterdepth.Location = New System.Drawing.Point(113, 118)
        Me.nudpartsubwaterdepth.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudpartsubwaterdepth.Name = "nudpartsubwaterdepth"
        Me.nudpartsubwaterdepth.Size = New System.Drawing.Size(57, 20)
        Me.nudpartsubwaterdepth.TabIndex = 12
        Me.nudpartsubwaterdepth.Value = New Decimal(New Integer() {20, 0, 0, 65536})
    End Sub
End Class
