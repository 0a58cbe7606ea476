Partial Class formDefaultValues
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Me.lblpartsubdepthunit.Location = New System.Drawing.Point(176, 64)
        Me.lblpartsubdepthunit.Name = "lblpartsubdepthunit"
        Me.lblpartsubdepthunit.Size = New System.Drawing.Size(16, 16)
        Me.lblpartsubdepthunit.TabIndex = 7
        Me.lblpartsubdepthunit.Text = "ft"
        Me.Label4.Location = New System.Drawing.Point(8, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 16)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Depth"
        Me.lblpartsubwidthunit.Location = New System.Drawing.Point(176, 40)
        Me.lblpartsubwidthunit.Name = "lblpartsubwidthunit"
        Me.lblpartsubwidthunit.Size = New System.Drawing.Size(16, 16)
        Me.lblpartsubwidthunit.TabIndex = 4
        Me.lblpartsubwidthunit.Text = "ft"
        Me.lblpartsubwidth.Location = New System.Drawing.Point(8, 40)
        Me.lblpartsubwidth.Name = "lblpartsubwidth"
        Me.lblpartsubwidth.Size = New System.Drawing.Size(100, 23)
        Me.lblpartsubwidth.TabIndex = 2
        Me.lblpartsubwidth.Text = "Width"
        Me.cbopartsubsoil.Items.AddRange(New Object() {"False", "True"})
        Me.cbopartsubsoil.Location = New System.Drawing.Point(112, 16)
        Me.cbopartsubsoil.Name = "cbopartsubsoil"
        Me.cbopartsubsoil.Size = New System.Drawing.Size(72, 21)
        Me.cbopartsubsoil.TabIndex = 1
        Me.lblpartsubsoil.Location = New System.Drawing.Point(8, 16)
        Me.lblpartsubsoil.Name = "lblpartsubsoil"
        Me.lblpartsubsoil.Size = New System.Drawing.Size(100, 23)
        Me.lblpartsubsoil.TabIndex = 0
        Me.lblpartsubsoil.Text = "Surrounded by Soil"
        '
        'tabconstruction
        '
        Me.tabconstruction.Controls.Add(Me.frapavementcure)
        Me.tabconstruction.Controls.Add(Me.frabridgedecks)
        Me.tabconstruction.Controls.Add(Me.GroupBox9)
        Me.tabconstruction.Controls.Add(Me.GroupBox3)
        Me.tabconstruction.Controls.Add(Me.GroupBox2)
        Me.tabconstruction.Controls.Add(Me.frafootingandbentcap)
        Me.tabconstruction.Controls.Add(Me.frageneralcure)
        Me.tabconstruction.Controls.Add(Me.frageneralconstruction)
        Me.tabconstruction.Location = New System.Drawing.Point(4, 40)
        Me.tabconstruction.Name = "tabconstruction"
        Me.tabconstruction.Size = New System.Drawing.Size(924, 457)
        Me.tabconstruction.TabIndex = 4
        Me.tabconstruction.Text = "Construction Inputs"
        Me.tabconstruction.UseVisualStyleBackColor = True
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
        Me.frapavementcure.Location = New System.Drawing.Point(566, 190)
        Me.frapavementcure.Name = "frapavementcure"
        Me.frapavementcure.Size = New System.Drawing.Size(286, 201)
        Me.frapavementcure.TabIndex = 14
        Me.frapavementcure.TabStop = False
        Me.frapavementcure.Text = "Pavement Curing"
        '
        'lblcuremethodcolor
        '
        Me.lblcuremethodcolor.AutoSize = True
        Me.lblcuremethodcolor.Location = New System.Drawing.Point(6, 173)
        Me.lblcuremethodcolor.Name = "lblcuremethodcolor"
        Me.lblcuremethodcolor.Size = New System.Drawing.Size(95, 13)
        Me.lblcuremethodcolor.TabIndex = 23
        Me.lblcuremethodcolor.Text = "Cure Method Color"
        '
        'cbocuremethodcolor
        '
        Me.cbocuremethodcolor.Items.AddRange(New Object() {"Light Grey", "Dark Grey", "White", "Yellow", "Silver", "Black"})
        Me.cbocuremethodcolor.Location = New System.Drawing.Point(107, 170)
        Me.cbocuremethodcolor.Name = "cbocuremethodcolor"
        Me.cbocuremethodcolor.Size = New System.Drawing.Size(160, 21)
        Me.cbocuremethodcolor.TabIndex = 22
        '
        'lblcureremovalunits
        '
        Me.lblcureremovalunits.AutoSize = True
        Me.lblcureremovalunits.Location = New System.Drawing.Point(195, 135)
        Me.lblcureremovalunits.Name = "lblcureremovalunits"
        Me.lblcureremovalunits.Size = New System.Drawing.Size(21, 13)
        Me.lblcureremovalunits.TabIndex = 10
        Me.lblcureremovalunits.Text = "hrs"
        '
        'nudcureremoval
        '
        Me.nudcureremoval.Location = New System.Drawing.Point(142, 135)
        Me.nudcureremoval.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudcureremoval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudcureremoval.Name = "nudcureremoval"
        Me.nudcureremoval.Size = New System.Drawing.Size(48, 20)
        Me.nudcureremoval.TabIndex = 9
        Me.nudcureremoval.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblcureremoval
        '
        Me.lblcureremoval.Location = New System.Drawing.Point(6, 137)
        Me.lblcureremoval.Name = "lblcureremoval"
        Me.lblcureremoval.Size = New System.Drawing.Size(143, 35)
        Me.lblcureremoval.TabIndex = 8
        Me.lblcureremoval.Text = "Time from paving to cure method removal"
        '
        'lbltimedelayunits
        '
        Me.lbltimedelayunits.AutoSize = True
        Me.lbltimedelayunits.Location = New System.Drawing.Point(197, 106)
        Me.lbltimedelayunits.Name = "lbltimedelayunits"
        Me.lbltimedelayunits.Size = New System.Drawing.Size(21, 13)
        Me.lbltimedelayunits.TabIndex = 7
        Me.lbltimedelayunits.Text = "hrs"
        '
        'nudtimedelay
        '
        Me.nudtimedelay.Location = New System.Drawing.Point(142, 104)
        Me.nudtimedelay.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudtimedelay.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudtimedelay.Name = "nudtimedelay"
        Me.nudtimedelay.Size = New System.Drawing.Size(49, 20)
        Me.nudtimedelay.TabIndex = 6
        Me.nudtimedelay.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lbltimedelay
        '
        Me.lbltimedelay.Location = New System.Drawing.Point(6, 102)
        Me.lbltimedelay.Name = "lbltimedelay"
        Me.lbltimedelay.Size = New System.Drawing.Size(143, 36)
        Me.lbltimedelay.TabIndex = 5
        Me.lbltimedelay.Text = "Time from paving to cure method application"
        '
        'lblapplicationrateunits
        '
        Me.lblapplicationrateunits.AutoSize = True
        Me.lblapplicationrateunits.Location = New System.Drawing.Point(196, 78)
        Me.lblapplicationrateunits.Name = "lblapplicationrateunits"
        Me.lblapplicationrateunits.Size = New System.Drawing.Size(52, 13)
        Me.lblapplicationrateunits.TabIndex = 4
        Me.lblapplicationrateunits.Text = "ft²/ gallon"
        '
        'nudapplicationrate
        '
        Me.nudapplicationrate.Location = New System.Drawing.Point(142, 78)
        Me.nudapplicationrate.Name = "nudapplicationrate"
        Me.nudapplicationrate.Size = New System.Drawing.Size(49, 20)
        Me.nudapplicationrate.TabIndex = 3
        '
        'lblapplicationrate
        '
        Me.lblapplicationrate.AutoSize = True
        Me.lblapplicationrate.Location = New System.Drawing.Point(12, 79)
        Me.lblapplicationrate.Name = "lblapplicationrate"
        Me.lblapplicationrate.Size = New System.Drawing.Size(85, 13)
        Me.lblapplicationrate.TabIndex = 2
        Me.lblapplicationrate.Text = "Application Rate"
        '
        'lblpavementcure
        '
        Me.lblpavementcure.AutoSize = True
        Me.lblpavementcure.Location = New System.Drawing.Point(8, 32)
        Me.lblpavementcure.Name = "lblpavementcure"
        Me.lblpavementcure.Size = New System.Drawing.Size(171, 13)
        Me.lblpavementcure.TabIndex = 1
        Me.lblpavementcure.Text = "Cure method used for the concrete"
        '
        'cbopavementcure
        '
        Me.cbopavementcure.FormattingEnabled = True
        Me.cbopavementcure.Items.AddRange(New Object() {"None", "Monomolecular Compound", "Single Coat Curing Compound", "Double Coat Curing Compound", "Clear Plastic Sheeting", "Black Plastic Sheeting", "Blanket"})
        Me.cbopavementcure.Location = New System.Drawing.Point(9, 48)
        Me.cbopavementcure.Name = "cbopavementcure"
        Me.cbopavementcure.Size = New System.Drawing.Size(208, 21)
        Me.cbopavementcure.TabIndex = 0
        '
        'frabridgedecks
        '
        Me.frabridgedecks.Controls.Add(Me.lblformremovalage)
        Me.frabridgedecks.Controls.Add(Me.Label191)
        Me.frabridgedecks.Controls.Add(Me.Label193)
        Me.frabridgedecks.Controls.Add(Me.Label194)
        Me.frabridgedecks.Controls.Add(Me.Label195)
        Me.frabridgedecks.Controls.Add(Me.bridgewhiteplastic)
        Me.frabridgedecks.Controls.Add(Me.bridgeblackplastic)
        Me.frabridgedecks.Controls.Add(Me.nudblanketremovalage)
        Me.frabridgedecks.Controls.Add(Me.Label190)
        Me.frabridgedecks.Controls.Add(Me.nudconcremovalage)
        Me.frabridgedecks.Controls.Add(Me.lblformremovalageunits)
        Me.frabridgedecks.Controls.Add(Me.nudbridgeblankettime)
        Me.frabridgedecks.Controls.Add(Me.Label192)
        Me.frabridgedecks.Location = New System.Drawing.Point(247, 307)
        Me.frabridgedecks.Name = "frabridgedecks"
        Me.frabridgedecks.Size = New System.Drawing.Size(313, 147)
        Me.frabridgedecks.TabIndex = 6
        Me.frabridgedecks.TabStop = False
        Me.frabridgedecks.Text = "Bridge Deck Inputs"
        '
        'lblformremovalage
        '
        Me.lblformremovalage.AutoSize = True
        Me.lblformremovalage.Location = New System.Drawing.Point(9, 119)
        Me.lblformremovalage.Name = "lblformremovalage"
        Me.lblformremovalage.Size = New System.Drawing.Size(154, 13)
        Me.lblformremovalage.TabIndex = 25
        Me.lblformremovalage.Text = "Concrete age at Form Removal"
        '
        'Label191
        '
        Me.Label191.Location = New System.Drawing.Point(9, 87)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(160, 32)
        Me.Label191.TabIndex = 28
        Me.Label191.Text = "Concrete age when cure blanket is removed"
        '
        'Label193
        '
        Me.Label193.Location = New System.Drawing.Point(9, 61)
        Me.Label193.Name = "Label193"
        Me.Label193.Size = New System.Drawing.Size(160, 32)
        Me.Label193.TabIndex = 22
        Me.Label193.Text = "Concrete age when cure blanket is placed"
        '
        'Label194
        '
        Me.Label194.Location = New System.Drawing.Point(9, 37)
        Me.Label194.Name = "Label194"
        Me.Label194.Size = New System.Drawing.Size(133, 27)
        Me.Label194.TabIndex = 33
        Me.Label194.Text = "Use White or Clear Plastic"
        '
        'Label195
        '
        Me.Label195.Location = New System.Drawing.Point(9, 16)
        Me.Label195.Name = "Label195"
        Me.Label195.Size = New System.Drawing.Size(133, 28)
        Me.Label195.TabIndex = 31
        Me.Label195.Text = "Use Black Plastic"
        '
        'bridgewhiteplastic
        '
        Me.bridgewhiteplastic.Items.AddRange(New Object() {"False", "True"})
        Me.bridgewhiteplastic.Location = New System.Drawing.Point(156, 37)
        Me.bridgewhiteplastic.Name = "bridgewhiteplastic"
        Me.bridgewhiteplastic.Size = New System.Drawing.Size(71, 21)
        Me.bridgewhiteplastic.TabIndex = 34
        '
        'bridgeblackplastic
        '
        Me.bridgeblackplastic.Items.AddRange(New Object() {"False", "True"})
        Me.bridgeblackplastic.Location = New System.Drawing.Point(156, 10)
        Me.bridgeblackplastic.Name = "bridgeblackplastic"
        Me.bridgeblackplastic.Size = New System.Drawing.Size(71, 21)
        Me.bridgeblackplastic.TabIndex = 32
        '
        'nudblanketremovalage
        '
        Me.nudblanketremovalage.Location = New System.Drawing.Point(172, 90)
        Me.nudblanketremovalage.Maximum = New Decimal(New Integer() {337, 0, 0, 0})
        Me.nudblanketremovalage.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudblanketremovalage.Name = "nudblanketremovalage"
        Me.nudblanketremovalage.Size = New System.Drawing.Size(54, 20)
        Me.nudblanketremovalage.TabIndex = 30
        Me.nudblanketremovalage.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label190
        '
        Me.Label190.Location = New System.Drawing.Point(232, 87)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(24, 24)
        Me.Label190.TabIndex = 29
        Me.Label190.Text = "hrs"
        '
        'nudconcremovalage
        '
        Me.nudconcremovalage.Location = New System.Drawing.Point(172, 114)
        Me.nudconcremovalage.Maximum = New Decimal(New Integer() {337, 0, 0, 0})
        Me.nudconcremovalage.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudconcremovalage.Name = "nudconcremovalage"
        Me.nudconcremovalage.Size = New System.Drawing.Size(54, 20)
        Me.nudconcremovalage.TabIndex = 27
        Me.nudconcremovalage.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'lblformremovalageunits
        '
        Me.lblformremovalageunits.AutoSize = True
        Me.lblformremovalageunits.Location = New System.Drawing.Point(232, 119)
        Me.lblformremovalageunits.Name = "lblformremovalageunits"
        Me.lblformremovalageunits.Size = New System.Drawing.Size(21, 13)
        Me.lblformremovalageunits.TabIndex = 26
        Me.lblformremovalageunits.Text = "hrs"
        '
        'nudbridgeblankettime
        '
        Me.nudbridgeblankettime.Location = New System.Drawing.Point(172, 64)
        Me.nudbridgeblankettime.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nudbridgeblankettime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudbridgeblankettime.Name = "nudbridgeblankettime"
        Me.nudbridgeblankettime.Size = New System.Drawing.Size(54, 20)
        Me.nudbridgeblankettime.TabIndex = 24
        Me.nudbridgeblankettime.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label192
        '
        Me.Label192.Location = New System.Drawing.Point(232, 61)
        Me.Label192.Name = "Label192"
        Me.Label192.Size = New System.Drawing.Size(24, 24)
        Me.Label192.TabIndex = 23
        Me.Label192.Text = "hrs"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label189)
        Me.GroupBox9.Controls.Add(Me.precastblanketonsides)
        Me.GroupBox9.Controls.Add(Me.Label188)
        Me.GroupBox9.Controls.Add(Me.precastwetblanket)
        Me.GroupBox9.Controls.Add(Me.Label186)
        Me.GroupBox9.Controls.Add(Me.Label187)
        Me.GroupBox9.Controls.Add(Me.precastwhiteplastic)
        Me.GroupBox9.Controls.Add(Me.precastblackplastic)
        Me.GroupBox9.Controls.Add(Me.cboprecastsubbase)
        Me.GroupBox9.Controls.Add(Me.nudprecastcuretime)
        Me.GroupBox9.Controls.Add(Me.Label185)
        Me.GroupBox9.Controls.Add(Me.Label183)
        Me.GroupBox9.Controls.Add(Me.Label184)
        Me.GroupBox9.Location = New System.Drawing.Point(566, 8)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(286, 181)
        Me.GroupBox9.TabIndex = 5
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Precast Inputs"
        '
        'Label189
        '
        Me.Label189.Location = New System.Drawing.Point(9, 152)
        Me.Label189.Name = "Label189"
        Me.Label189.Size = New System.Drawing.Size(133, 27)
        Me.Label189.TabIndex = 27
        Me.Label189.Text = "Use Blanket/tarp on sides"
        '
        'precastblanketonsides
        '
        Me.precastblanketonsides.Items.AddRange(New Object() {"False", "True"})
        Me.precastblanketonsides.Location = New System.Drawing.Point(156, 152)
        Me.precastblanketonsides.Name = "precastblanketonsides"
        Me.precastblanketonsides.Size = New System.Drawing.Size(71, 21)
        Me.precastblanketonsides.TabIndex = 28
        '
        'Label188
        '
        Me.Label188.Location = New System.Drawing.Point(9, 125)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(133, 27)
        Me.Label188.TabIndex = 25
        Me.Label188.Text = "Use Wet Blanket"
        '
        'precastwetblanket
        '
        Me.precastwetblanket.Items.AddRange(New Object() {"False", "True"})
        Me.precastwetblanket.Location = New System.Drawing.Point(156, 125)
        Me.precastwetblanket.Name = "precastwetblanket"
        Me.precastwetblanket.Size = New System.Drawing.Size(71, 21)
        Me.precastwetblanket.TabIndex = 26
        '
        'Label186
        '
        Me.Label186.Location = New System.Drawing.Point(9, 98)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(133, 27)
        Me.Label186.TabIndex = 23
        Me.Label186.Text = "Use White or Clear Plastic"
        '
        'Label187
        '
        Me.Label187.Location = New System.Drawing.Point(9, 77)
        Me.Label187.Name = "Label187"
        Me.Label187.Size = New System.Drawing.Size(133, 28)
        Me.Label187.TabIndex = 21
        Me.Label187.Text = "Use Black Plastic"
        '
        'precastwhiteplastic
        '
        Me.precastwhiteplastic.Items.AddRange(New Object() {"False", "True"})
        Me.precastwhiteplastic.Location = New System.Drawing.Point(156, 98)
        Me.precastwhiteplastic.Name = "precastwhiteplastic"
        Me.precastwhiteplastic.Size = New System.Drawing.Size(71, 21)
        Me.precastwhiteplastic.TabIndex = 24
        '
        'precastblackplastic
        '
        Me.precastblackplastic.Items.AddRange(New Object() {"False", "True"})
        Me.precastblackplastic.Location = New System.Drawing.Point(156, 71)
        Me.precastblackplastic.Name = "precastblackplastic"
        Me.precastblackplastic.Size = New System.Drawing.Size(71, 21)
        Me.precastblackplastic.TabIndex = 22
        '
        'cboprecastsubbase
        '
        Me.cboprecastsubbase.Location = New System.Drawing.Point(117, 15)
        Me.cboprecastsubbase.Name = "cboprecastsubbase"
        Me.cboprecastsubbase.Size = New System.Drawing.Size(160, 21)
        Me.cboprecastsubbase.TabIndex = 20
        '
        'nudprecastcuretime
        '
        Me.nudprecastcuretime.Location = New System.Drawing.Point(156, 42)
        Me.nudprecastcuretime.Maximum = New Decimal(New Integer() {336, 0, 0, 0})
        Me.nudprecastcuretime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudprecastcuretime.Name = "nudprecastcuretime"
        Me.nudprecastcuretime.Size = New System.Drawing.Size(54, 20)
        Me.nudprecastcuretime.TabIndex = 19
        Me.nudprecastcuretime.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label185
        '
        Me.Label185.Location = New System.Drawing.Point(6, 18)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(128, 24)
        Me.Label185.TabIndex = 16
        Me.Label185.Text = "Type of subbase"
        '
        'Label183
        '
        Me.Label183.Location = New System.Drawing.Point(216, 44)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(24, 24)
        Me.Label183.TabIndex = 18
        Me.Label183.Text = "hrs"
        '
        'Label184
        '
        Me.Label184.Location = New System.Drawing.Point(9, 42)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(160, 32)
        Me.Label184.TabIndex = 17
        Me.Label184.Text = "Concrete age when cure method is started"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblrvalueunits)
        Me.GroupBox3.Controls.Add(Me.nudrvalue)
        Me.GroupBox3.Controls.Add(Me.Label134)
        Me.GroupBox3.Location = New System.Drawing.Point(247, 253)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(313, 48)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Blanket Insulation R-Value"
        '
        'lblrvalueunits
        '
        Me.lblrvalueunits.AutoSize = True
        Me.lblrvalueunits.Location = New System.Drawing.Point(220, 21)
        Me.lblrvalueunits.Name = "lblrvalueunits"
        Me.lblrvalueunits.Size = New System.Drawing.Size(72, 13)
        Me.lblrvalueunits.TabIndex = 2
        Me.lblrvalueunits.Text = "in-hr-ft-F/BTU"
        '
        'nudrvalue
        '
        Me.nudrvalue.DecimalPlaces = 2
        Me.nudrvalue.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudrvalue.Location = New System.Drawing.Point(167, 21)
        Me.nudrvalue.Maximum = New Decimal(New Integer() {1379498603, 1, 0, 589824})
        Me.nudrvalue.Minimum = New Decimal(New Integer() {176, 0, 0, 196608})
        Me.nudrvalue.Name = "nudrvalue"
        Me.nudrvalue.Size = New System.Drawing.Size(46, 20)
        Me.nudrvalue.TabIndex = 1
        Me.nudrvalue.Value = New Decimal(New Integer() {1379498603, 1, 0, 589824})
        '
        'Label134
        '
        Me.Label134.Location = New System.Drawing.Point(7, 14)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(153, 28)
        Me.Label134.TabIndex = 0
        Me.Label134.Text = "Blanket R-Value (Thickness / Thermal Conductivity)"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboformlinerdepth)
        Me.GroupBox2.Controls.Add(Me.Label132)
        Me.GroupBox2.Controls.Add(Me.cboformlinerwidth)
        Me.GroupBox2.Controls.Add(Me.Label111)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 380)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(232, 74)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Form Liners"
        '
        'cboformlinerdepth
        '
        Me.cboformlinerdepth.Items.AddRange(New Object() {"False", "True"})
        Me.cboformlinerdepth.Location = New System.Drawing.Point(153, 39)
        Me.cboformlinerdepth.Name = "cboformlinerdepth"
        Me.cboformlinerdepth.Size = New System.Drawing.Size(71, 21)
        Me.cboformlinerdepth.TabIndex = 3
        '
        'Label132
        '
        Me.Label132.Location = New System.Drawing.Point(6, 42)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(174, 13)
        Me.Label132.TabIndex = 2
        Me.Label132.Text = "Form liner in depth direction?"
        '
        'cboformlinerwidth
        '
        Me.cboformlinerwidth.Items.AddRange(New Object() {"False", "True"})
        Me.cboformlinerwidth.Location = New System.Drawing.Point(154, 12)
        Me.cboformlinerwidth.Name = "cboformlinerwidth"
        Me.cboformlinerwidth.Size = New System.Drawing.Size(71, 21)
        Me.cboformlinerwidth.TabIndex = 1
        '
        'Label111
        '
        Me.Label111.Location = New System.Drawing.Point(7, 21)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(174, 34)
        Me.Label111.TabIndex = 0
        Me.Label111.Text = "Form liner in width direction?"
        '
        'frafootingandbentcap
        '
        Me.frafootingandbentcap.Controls.Add(Me.Label140)
        Me.frafootingandbentcap.Controls.Add(Me.cbofootingsidesshaded)
        Me.frafootingandbentcap.Controls.Add(Me.Label130)
        Me.frafootingandbentcap.Controls.Add(Me.Label131)
        Me.frafootingandbentcap.Controls.Add(Me.cbowhiteplasticwithtopblanket)
        Me.frafootingandbentcap.Controls.Add(Me.cboblackplasticwithtopblanket)
        Me.frafootingandbentcap.Controls.Add(Me.nudprecastformthickness)
        Me.frafootingandbentcap.Controls.Add(Me.cbocapbottom)
        Me.frafootingandbentcap.Controls.Add(Me.lblprecastformthicknessunits)
        Me.frafootingandbentcap.Controls.Add(Me.lblprecastformthickness)
        Me.frafootingandbentcap.Controls.Add(Me.lblcapbottom)
        Me.frafootingandbentcap.Controls.Add(Me.cbosubbase)
        Me.frafootingandbentcap.Controls.Add(Me.lblsubbase)
        Me.frafootingandbentcap.Controls.Add(Me.lbltopcure)
        Me.frafootingandbentcap.Controls.Add(Me.lblblankettimeunits)
        Me.frafootingandbentcap.Controls.Add(Me.nudblankettime)
        Me.frafootingandbentcap.Controls.Add(Me.lblblankettime)
        Me.frafootingandbentcap.Location = New System.Drawing.Point(247, 8)
        Me.frafootingandbentcap.Name = "frafootingandbentcap"
        Me.frafootingandbentcap.Size = New System.Drawing.Size(313, 239)
        Me.frafootingandbentcap.TabIndex = 1
        Me.frafootingandbentcap.TabStop = False
        Me.frafootingandbentcap.Text = "Footing and  Bent Cap Defaults"
        '
        'Label140
        '
        Me.Label140.Location = New System.Drawing.Point(13, 208)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(154, 28)
        Me.Label140.TabIndex = 15
        Me.Label140.Text = "Footing Sides are Shaded?"
        '
        'cbofootingsidesshaded
        '
        Me.cbofootingsidesshaded.Items.AddRange(New Object() {"False", "True"})
        Me.cbofootingsidesshaded.Location = New System.Drawing.Point(187, 208)
        Me.cbofootingsidesshaded.Name = "cbofootingsidesshaded"
        Me.cbofootingsidesshaded.Size = New System.Drawing.Size(71, 21)
        Me.cbofootingsidesshaded.TabIndex = 16
        '
        'Label130
        '
        Me.Label130.Location = New System.Drawing.Point(40, 146)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(133, 27)
        Me.Label130.TabIndex = 10
        Me.Label130.Text = "Use White or Clear Plastic"
        '
        'Label131
        '
        Me.Label131.Location = New System.Drawing.Point(40, 125)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(133, 28)
        Me.Label131.TabIndex = 8
        Me.Label131.Text = "Use Black Plastic"
        '
        'cbowhiteplasticwithtopblanket
        '
        Me.cbowhiteplasticwithtopblanket.Items.AddRange(New Object() {"False", "True"})
        Me.cbowhiteplasticwithtopblanket.Location = New System.Drawing.Point(187, 146)
        Me.cbowhiteplasticwithtopblanket.Name = "cbowhiteplasticwithtopblanket"
        Me.cbowhiteplasticwithtopblanket.Size = New System.Drawing.Size(71, 21)
        Me.cbowhiteplasticwithtopblanket.TabIndex = 11
        '
        'cboblackplasticwithtopblanket
        '
        Me.cboblackplasticwithtopblanket.Items.AddRange(New Object() {"False", "True"})
        Me.cboblackplasticwithtopblanket.Location = New System.Drawing.Point(187, 119)
        Me.cboblackplasticwithtopblanket.Name = "cboblackplasticwithtopblanket"
        Me.cboblackplasticwithtopblanket.Size = New System.Drawing.Size(71, 21)
        Me.cboblackplasticwithtopblanket.TabIndex = 9
        '
        'nudprecastformthickness
        '
        Me.nudprecastformthickness.Location = New System.Drawing.Point(207, 62)
        Me.nudprecastformthickness.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudprecastformthickness.Name = "nudprecastformthickness"
        Me.nudprecastformthickness.Size = New System.Drawing.Size(46, 20)
        Me.nudprecastformthickness.TabIndex = 5
        '
        'cbocapbottom
        '
        Me.cbocapbottom.Location = New System.Drawing.Point(146, 40)
        Me.cbocapbottom.Name = "cbocapbottom"
        Me.cbocapbottom.Size = New System.Drawing.Size(160, 21)
        Me.cbocapbottom.TabIndex = 3
        Me.cbocapbottom.Visible = False
        '
        'lblprecastformthicknessunits
        '
        Me.lblprecastformthicknessunits.AutoSize = True
        Me.lblprecastformthicknessunits.Location = New System.Drawing.Point(256, 64)
        Me.lblprecastformthicknessunits.Name = "lblprecastformthicknessunits"
        Me.lblprecastformthicknessunits.Size = New System.Drawing.Size(13, 13)
        Me.lblprecastformthicknessunits.TabIndex = 6
        Me.lblprecastformthicknessunits.Text = "ft"
        Me.lblprecastformthicknessunits.Visible = False
        '
        'lblprecastformthickness
        '
        Me.lblprecastformthickness.Location = New System.Drawing.Point(8, 64)
        Me.lblprecastformthickness.Name = "lblprecastformthickness"
        Me.lblprecastformthickness.Size = New System.Drawing.Size(186, 32)
        Me.lblprecastformthickness.TabIndex = 4
        Me.lblprecastformthickness.Text = "Cap Bottom Precast Concrete Section Thickness"
        '
        'lblcapbottom
        '
        Me.lblcapbottom.Location = New System.Drawing.Point(6, 37)
        Me.lblcapbottom.Name = "lblcapbottom"
        Me.lblcapbottom.Size = New System.Drawing.Size(152, 24)
        Me.lblcapbottom.TabIndex = 2
        Me.lblcapbottom.Text = "Cap Bottom Formwork Type"
        Me.lblcapbottom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblcapbottom.Visible = False
        '
        'cbosubbase
        '
        Me.cbosubbase.Location = New System.Drawing.Point(146, 16)
        Me.cbosubbase.Name = "cbosubbase"
        Me.cbosubbase.Size = New System.Drawing.Size(160, 21)
        Me.cbosubbase.TabIndex = 1
        '
        'lblsubbase
        '
        Me.lblsubbase.Location = New System.Drawing.Point(8, 16)
        Me.lblsubbase.Name = "lblsubbase"
        Me.lblsubbase.Size = New System.Drawing.Size(128, 24)
        Me.lblsubbase.TabIndex = 0
        Me.lblsubbase.Text = "Type of footing subbase"
        '
        'lbltopcure
        '
        Me.lbltopcure.Location = New System.Drawing.Point(8, 96)
        Me.lbltopcure.Name = "lbltopcure"
        Me.lbltopcure.Size = New System.Drawing.Size(248, 32)
        Me.lbltopcure.TabIndex = 7
        Me.lbltopcure.Text = "Select the correct items to be used along with the cure blanket"
        '
        'lblblankettimeunits
        '
        Me.lblblankettimeunits.Location = New System.Drawing.Point(260, 180)
        Me.lblblankettimeunits.Name = "lblblankettimeunits"
        Me.lblblankettimeunits.Size = New System.Drawing.Size(24, 25)
        Me.lblblankettimeunits.TabIndex = 14
        Me.lblblankettimeunits.Text = "hrs"
        '
        'nudblankettime
        '
        Me.nudblankettime.Location = New System.Drawing.Point(213, 180)
        Me.nudblankettime.Maximum = New Decimal(New Integer() {316, 0, 0, 0})
        Me.nudblankettime.Name = "nudblankettime"
        Me.nudblankettime.Size = New System.Drawing.Size(47, 20)
        Me.nudblankettime.TabIndex = 13
        '
        'lblblankettime
        '
        Me.lblblankettime.Location = New System.Drawing.Point(13, 180)
        Me.lblblankettime.Name = "lblblankettime"
        Me.lblblankettime.Size = New System.Drawing.Size(194, 21)
        Me.lblblankettime.TabIndex = 12
        Me.lblblankettime.Text = "PCC age when cure blanket is placed"
        '
        'frageneralcure
        '
        Me.frageneralcure.Controls.Add(Me.Label129)
        Me.frageneralcure.Controls.Add(Me.Label128)
        Me.frageneralcure.Controls.Add(Me.Label127)
        Me.frageneralcure.Controls.Add(Me.cbowhiteplastic)
        Me.frageneralcure.Controls.Add(Me.cboblackplastic)
        Me.frageneralcure.Controls.Add(Me.cbowetblanket)
        Me.frageneralcure.Controls.Add(Me.cbowhitecure)
        Me.frageneralcure.Controls.Add(Me.Label126)
        Me.frageneralcure.Controls.Add(Me.nudtimebetween)
        Me.frageneralcure.Controls.Add(Me.lblhrs)
        Me.frageneralcure.Controls.Add(Me.lblafterdelay)
        Me.frageneralcure.Location = New System.Drawing.Point(8, 224)
        Me.frageneralcure.Name = "frageneralcure"
        Me.frageneralcure.Size = New System.Drawing.Size(232, 152)
        Me.frageneralcure.TabIndex = 2
        Me.frageneralcure.TabStop = False
        Me.frageneralcure.Text = "General Curing Methods Defaults"
        '
        'Label129
        '
        Me.Label129.Location = New System.Drawing.Point(7, 83)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(133, 28)
        Me.Label129.TabIndex = 6
        Me.Label129.Text = "Use White or Clear Plastic"
        '
        'Label128
        '
        Me.Label128.Location = New System.Drawing.Point(7, 62)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(133, 28)
        Me.Label128.TabIndex = 4
        Me.Label128.Text = "Use Black Plastic"
        '
        'Label127
        '
        Me.Label127.Location = New System.Drawing.Point(7, 42)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(126, 27)
        Me.Label127.TabIndex = 2
        Me.Label127.Text = "Use a Wet Blanket"
        '
        'cbowhiteplastic
        '
        Me.cbowhiteplastic.Items.AddRange(New Object() {"False", "True"})
        Me.cbowhiteplastic.Location = New System.Drawing.Point(153, 83)
        Me.cbowhiteplastic.Name = "cbowhiteplastic"
        Me.cbowhiteplastic.Size = New System.Drawing.Size(72, 21)
        Me.cbowhiteplastic.TabIndex = 7
        '
        'cboblackplastic
        '
        Me.cboblackplastic.Items.AddRange(New Object() {"False", "True"})
        Me.cboblackplastic.Location = New System.Drawing.Point(153, 62)
        Me.cboblackplastic.Name = "cboblackplastic"
        Me.cboblackplastic.Size = New System.Drawing.Size(72, 21)
        Me.cboblackplastic.TabIndex = 5
        '
        'cbowetblanket
        '
        Me.cbowetblanket.Items.AddRange(New Object() {"False", "True"})
        Me.cbowetblanket.Location = New System.Drawing.Point(153, 42)
        Me.cbowetblanket.Name = "cbowetblanket"
        Me.cbowetblanket.Size = New System.Drawing.Size(72, 21)
        Me.cbowetblanket.TabIndex = 3
        '
        'cbowhitecure
        '
        Me.cbowhitecure.Items.AddRange(New Object() {"False", "True"})
        Me.cbowhitecure.Location = New System.Drawing.Point(153, 21)
        Me.cbowhitecure.Name = "cbowhitecure"
        Me.cbowhitecure.Size = New System.Drawing.Size(72, 21)
        Me.cbowhitecure.TabIndex = 1
        '
        'Label126
        '
        Me.Label126.Location = New System.Drawing.Point(7, 21)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(153, 28)
        Me.Label126.TabIndex = 0
        Me.Label126.Text = "Use White Curing Compound"
        '
        'nudtimebetween
        '
        Me.nudtimebetween.Location = New System.Drawing.Point(153, 118)
        Me.nudtimebetween.Maximum = New Decimal(New Integer() {336, 0, 0, 0})
        Me.nudtimebetween.Name = "nudtimebetween"
        Me.nudtimebetween.Size = New System.Drawing.Size(48, 20)
        Me.nudtimebetween.TabIndex = 9
        Me.nudtimebetween.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'lblhrs
        '
        Me.lblhrs.Location = New System.Drawing.Point(200, 118)
        Me.lblhrs.Name = "lblhrs"
        Me.lblhrs.Size = New System.Drawing.Size(24, 24)
        Me.lblhrs.TabIndex = 10
        Me.lblhrs.Text = "hrs"
        '
        'lblafterdelay
        '
        Me.lblafterdelay.Location = New System.Drawing.Point(7, 118)
        Me.lblafterdelay.Name = "lblafterdelay"
        Me.lblafterdelay.Size = New System.Drawing.Size(143, 28)
        Me.lblafterdelay.TabIndex = 8
        Me.lblafterdelay.Text = "Time between form removal and curing method applied"
        '
        'frageneralconstruction
        '
        Me.frageneralconstruction.Controls.Add(Me.cbofreshconcretetemperature)
        Me.frageneralconstruction.Controls.Add(Me.Label125)
        Me.frageneralconstruction.Controls.Add(Me.nudwatertemp)
        Me.frageneralconstruction.Controls.Add(Me.nudsoiltemp)
        Me.frageneralconstruction.Controls.Add(Me.lbltempunits3)
        Me.frageneralconstruction.Controls.Add(Me.lbltempunits2)
        Me.frageneralconstruction.Controls.Add(Me.lblwatertemp)
        Me.frageneralconstruction.Controls.Add(Me.lblsoiltemp)
        Me.frageneralconstruction.Controls.Add(Me.nudformremovalage)
        Me.frageneralconstruction.Controls.Add(Me.nudplacementtemp)
        Me.frageneralconstruction.Controls.Add(Me.cboformcolor)
        Me.frageneralconstruction.Controls.Add(Me.lblformcolor)
        Me.frageneralconstruction.Controls.Add(Me.cboformtype)
        Me.frageneralconstruction.Controls.Add(Me.lblformtype)
        Me.frageneralconstruction.Controls.Add(Me.lblremovalunits)
        Me.frageneralconstruction.Controls.Add(Me.lblremovalage)
        Me.frageneralconstruction.Controls.Add(Me.lbltempunits)
        Me.frageneralconstruction.Controls.Add(Me.lblplacementtemp)
        Me.frageneralconstruction.Location = New System.Drawing.Point(8, 8)
        Me.frageneralconstruction.Name = "frageneralconstruction"
        Me.frageneralconstruction.Size = New System.Drawing.Size(232, 214)
        Me.frageneralconstruction.TabIndex = 0
        Me.frageneralconstruction.TabStop = False
        Me.frageneralconstruction.Text = "General Construction Defaults"
        '
        'cbofreshconcretetemperature
        '
        Me.cbofreshconcretetemperature.Location = New System.Drawing.Point(10, 42)
        Me.cbofreshconcretetemperature.Name = "cbofreshconcretetemperature"
        Me.cbofreshconcretetemperature.Size = New System.Drawing.Size(204, 21)
        Me.cbofreshconcretetemperature.TabIndex = 1
        '
        'Label125
        '
        Me.Label125.Location = New System.Drawing.Point(7, 21)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(219, 48)
        Me.Label125.TabIndex = 0
        Me.Label125.Text = "Placement Temperature Prediction Method"
        '
        'nudwatertemp
        '
        Me.nudwatertemp.Location = New System.Drawing.Point(140, 187)
        Me.nudwatertemp.Maximum = New Decimal(New Integer() {211, 0, 0, 0})
        Me.nudwatertemp.Minimum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.nudwatertemp.Name = "nudwatertemp"
        Me.nudwatertemp.Size = New System.Drawing.Size(47, 20)
        Me.nudwatertemp.TabIndex = 16
        Me.nudwatertemp.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'nudsoiltemp
        '
        Me.nudsoiltemp.Location = New System.Drawing.Point(140, 166)
        Me.nudsoiltemp.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.nudsoiltemp.Name = "nudsoiltemp"
        Me.nudsoiltemp.Size = New System.Drawing.Size(47, 20)
        Me.nudsoiltemp.TabIndex = 13
        Me.nudsoiltemp.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'lbltempunits3
        '
        Me.lbltempunits3.AutoSize = True
        Me.lbltempunits3.Location = New System.Drawing.Point(193, 187)
        Me.lbltempunits3.Name = "lbltempunits3"
        Me.lbltempunits3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbltempunits3.Size = New System.Drawing.Size(17, 13)
        Me.lbltempunits3.TabIndex = 17
        Me.lbltempunits3.Text = "°F"
        '
        'lbltempunits2
        '
        Me.lbltempunits2.AutoSize = True
        Me.lbltempunits2.Location = New System.Drawing.Point(193, 166)
        Me.lbltempunits2.Name = "lbltempunits2"
        Me.lbltempunits2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbltempunits2.Size = New System.Drawing.Size(17, 13)
        Me.lbltempunits2.TabIndex = 14
        Me.lbltempunits2.Text = "°F"
        '
        'lblwatertemp
        '
        Me.lblwatertemp.AutoSize = True
        Me.lblwatertemp.Location = New System.Drawing.Point(7, 194)
        Me.lblwatertemp.Name = "lblwatertemp"
        Me.lblwatertemp.Size = New System.Drawing.Size(99, 13)
        Me.lblwatertemp.TabIndex = 15
        Me.lblwatertemp.Text = "Water Temperature"
        '
        'lblsoiltemp
        '
        Me.lblsoiltemp.AutoSize = True
        Me.lblsoiltemp.Location = New System.Drawing.Point(7, 166)
        Me.lblsoiltemp.Name = "lblsoiltemp"
        Me.lblsoiltemp.Size = New System.Drawing.Size(87, 13)
        Me.lblsoiltemp.TabIndex = 12
        Me.lblsoiltemp.Text = "Soil Temperature"
        '
        'nudformremovalage
        '
        Me.nudformremovalage.Location = New System.Drawing.Point(140, 90)
        Me.nudformremovalage.Maximum = New Decimal(New Integer() {336, 0, 0, 0})
        Me.nudformremovalage.Name = "nudformremovalage"
        Me.nudformremovalage.Size = New System.Drawing.Size(47, 20)
        Me.nudformremovalage.TabIndex = 6
        '
        'nudplacementtemp
        '
        Me.nudplacementtemp.Location = New System.Drawing.Point(140, 69)
        Me.nudplacementtemp.Minimum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.nudplacementtemp.Name = "nudplacementtemp"
        Me.nudplacementtemp.Size = New System.Drawing.Size(47, 20)
        Me.nudplacementtemp.TabIndex = 3
        Me.nudplacementtemp.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'cboformcolor
        '
        Me.cboformcolor.Location = New System.Drawing.Point(100, 139)
        Me.cboformcolor.Name = "cboformcolor"
        Me.cboformcolor.Size = New System.Drawing.Size(104, 21)
        Me.cboformcolor.TabIndex = 11
        '
        'lblformcolor
        '
        Me.lblformcolor.AutoSize = True
        Me.lblformcolor.Location = New System.Drawing.Point(7, 139)
        Me.lblformcolor.Name = "lblformcolor"
        Me.lblformcolor.Size = New System.Drawing.Size(57, 13)
        Me.lblformcolor.TabIndex = 10
        Me.lblformcolor.Text = "Form Color"
        '
        'cboformtype
        '
        Me.cboformtype.Location = New System.Drawing.Point(100, 118)
        Me.cboformtype.Name = "cboformtype"
        Me.cboformtype.Size = New System.Drawing.Size(104, 21)
        Me.cboformtype.TabIndex = 9
        '
        'lblformtype
        '
        Me.lblformtype.AutoSize = True
        Me.lblformtype.Location = New System.Drawing.Point(7, 118)
        Me.lblformtype.Name = "lblformtype"
        Me.lblformtype.Size = New System.Drawing.Size(57, 13)
        Me.lblformtype.TabIndex = 8
        Me.lblformtype.Text = "Form Type"
        '
        'lblremovalunits
        '
        Me.lblremovalunits.AutoSize = True
        Me.lblremovalunits.Location = New System.Drawing.Point(193, 90)
        Me.lblremovalunits.Name = "lblremovalunits"
        Me.lblremovalunits.Size = New System.Drawing.Size(21, 13)
        Me.lblremovalunits.TabIndex = 7
        Me.lblremovalunits.Text = "hrs"
        '
        'lblremovalage
        '
        Me.lblremovalage.AutoSize = True
        Me.lblremovalage.Location = New System.Drawing.Point(7, 90)
        Me.lblremovalage.Name = "lblremovalage"
        Me.lblremovalage.Size = New System.Drawing.Size(106, 13)
        Me.lblremovalage.TabIndex = 5
        Me.lblremovalage.Text = "PCC age at Removal"
        '
        'lbltempunits
        '
        Me.lbltempunits.AutoSize = True
        Me.lbltempunits.Location = New System.Drawing.Point(193, 69)
        Me.lbltempunits.Name = "lbltempunits"
        Me.lbltempunits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbltempunits.Size = New System.Drawing.Size(17, 13)
        Me.lbltempunits.TabIndex = 4
        Me.lbltempunits.Text = "°F"
        '
        'lblplacementtemp
        '
        Me.lblplacementtemp.AutoSize = True
        Me.lblplacementtemp.Location = New System.Drawing.Point(7, 69)
        Me.lblplacementtemp.Name = "lblplacementtemp"
        Me.lblplacementtemp.Size = New System.Drawing.Size(120, 13)
        Me.lblplacementtemp.TabIndex = 2
        Me.lblplacementtemp.Text = "Placement Temperature"
        '
        'tabaci211
        '
        Me.tabaci211.Controls.Add(Me.frawaterreduction)
        Me.tabaci211.Controls.Add(Me.fraspecgravity)
        Me.tabaci211.Controls.Add(Me.fracementitious)
        Me.tabaci211.Controls.Add(Me.frageneralinputs)
        Me.tabaci211.Location = New System.Drawing.Point(4, 40)
        Me.tabaci211.Name = "tabaci211"
        Me.tabaci211.Size = New System.Drawing.Size(924, 457)
        Me.tabaci211.TabIndex = 5
        Me.tabaci211.Text = "ACI 211"
        Me.tabaci211.UseVisualStyleBackColor = True
        '
        'frawaterreduction
        '
        Me.frawaterreduction.Controls.Add(Me.Label119)
        Me.frawaterreduction.Controls.Add(Me.Label118)
        Me.frawaterreduction.Controls.Add(Me.Label117)
        Me.frawaterreduction.Controls.Add(Me.Label116)
        Me.frawaterreduction.Controls.Add(Me.Label115)
        Me.frawaterreduction.Controls.Add(Me.nudmineraladmixtures)
        Me.frawaterreduction.Controls.Add(Me.lblother)
        Me.frawaterreduction.Controls.Add(Me.lblmineral)
        Me.frawaterreduction.Controls.Add(Me.lblgrading)
        Me.frawaterreduction.Controls.Add(Me.nudother)
        Me.frawaterreduction.Controls.Add(Me.nudgrading)
        Me.frawaterreduction.Controls.Add(Me.nudaggshape)
        Me.frawaterreduction.Controls.Add(Me.nudaireffect)
        Me.frawaterreduction.Controls.Add(Me.lblaggshape)
        Me.frawaterreduction.Controls.Add(Me.lblairwaterreduction)
        Me.frawaterreduction.Location = New System.Drawing.Point(360, 224)
        Me.frawaterreduction.Name = "frawaterreduction"
        Me.frawaterreduction.Size = New System.Drawing.Size(208, 152)
        Me.frawaterreduction.TabIndex = 3
        Me.frawaterreduction.TabStop = False
        Me.frawaterreduction.Text = "Water Reductions"
        '
        'Label119
        '
        Me.Label119.Location = New System.Drawing.Point(184, 120)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(16, 24)
        Me.Label119.TabIndex = 14
        Me.Label119.Text = "%"
        '
        'Label118
        '
        Me.Label118.Location = New System.Drawing.Point(184, 96)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(16, 24)
        Me.Label118.TabIndex = 11
        Me.Label118.Text = "%"
        '
        'Label117
        '
        Me.Label117.Location = New System.Drawing.Point(184, 72)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(16, 24)
        Me.Label117.TabIndex = 8
        Me.Label117.Text = "%"
        '
        'Label116
        '
        Me.Label116.Location = New System.Drawing.Point(184, 48)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(16, 24)
        Me.Label116.TabIndex = 5
        Me.Label116.Text = "%"
        '
        'Label115
        '
        Me.Label115.Location = New System.Drawing.Point(184, 24)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(16, 24)
        Me.Label115.TabIndex = 2
        Me.Label115.Text = "%"
        '
        'nudmineraladmixtures
        '
        Me.nudmineraladmixtures.Location = New System.Drawing.Point(128, 96)
        Me.nudmineraladmixtures.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudmineraladmixtures.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.nudmineraladmixtures.Name = "nudmineraladmixtures"
        Me.nudmineraladmixtures.Size = New System.Drawing.Size(48, 20)
        Me.nudmineraladmixtures.TabIndex = 10
        Me.nudmineraladmixtures.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'lblother
        '
        Me.lblother.Location = New System.Drawing.Point(8, 120)
        Me.lblother.Name = "lblother"
        Me.lblother.Size = New System.Drawing.Size(104, 16)
        Me.lblother.TabIndex = 12
        Me.lblother.Text = "Other Factors"
        Me.lblother.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblmineral
        '
        Me.lblmineral.Location = New System.Drawing.Point(8, 96)
        Me.lblmineral.Name = "lblmineral"
        Me.lblmineral.Size = New System.Drawing.Size(120, 16)
        Me.lblmineral.TabIndex = 9
        Me.lblmineral.Text = "Mineral Admixtures"
        Me.lblmineral.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblgrading
        '
        Me.lblgrading.Location = New System.Drawing.Point(8, 72)
        Me.lblgrading.Name = "lblgrading"
        Me.lblgrading.Size = New System.Drawing.Size(112, 24)
        Me.lblgrading.TabIndex = 6
        Me.lblgrading.Text = "Combined Aggregate Grading"
        Me.lblgrading.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudother
        '
        Me.nudother.Location = New System.Drawing.Point(128, 120)
        Me.nudother.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudother.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.nudother.Name = "nudother"
        Me.nudother.Size = New System.Drawing.Size(48, 20)
        Me.nudother.TabIndex = 13
        '
        'nudgrading
        '
        Me.nudgrading.Location = New System.Drawing.Point(128, 72)
        Me.nudgrading.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudgrading.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.nudgrading.Name = "nudgrading"
        Me.nudgrading.Size = New System.Drawing.Size(48, 20)
        Me.nudgrading.TabIndex = 7
        '
        'nudaggshape
        '
        Me.nudaggshape.Location = New System.Drawing.Point(128, 48)
        Me.nudaggshape.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudaggshape.Minimum = New Decimal(New Integer() {5, 0, 0, -2147483648})
        Me.nudaggshape.Name = "nudaggshape"
        Me.nudaggshape.Size = New System.Drawing.Size(48, 20)
        Me.nudaggshape.TabIndex = 4
        '
        'nudaireffect
        '
        Me.nudaireffect.Location = New System.Drawing.Point(128, 24)
        Me.nudaireffect.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudaireffect.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.nudaireffect.Name = "nudaireffect"
        Me.nudaireffect.Size = New System.Drawing.Size(48, 20)
        Me.nudaireffect.TabIndex = 1
        '
        'lblaggshape
        '
        Me.lblaggshape.Location = New System.Drawing.Point(8, 48)
        Me.lblaggshape.Name = "lblaggshape"
        Me.lblaggshape.Size = New System.Drawing.Size(128, 24)
        Me.lblaggshape.TabIndex = 3
        Me.lblaggshape.Text = "Aggregate Shape and Texture"
        Me.lblaggshape.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblairwaterreduction
        '
        Me.lblairwaterreduction.Location = New System.Drawing.Point(8, 24)
        Me.lblairwaterreduction.Name = "lblairwaterreduction"
        Me.lblairwaterreduction.Size = New System.Drawing.Size(120, 16)
        Me.lblairwaterreduction.TabIndex = 0
        Me.lblairwaterreduction.Text = "Air Entrainment Effect"
        Me.lblairwaterreduction.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraspecgravity
        '
        Me.fraspecgravity.Controls.Add(Me.nudsgfine)
        Me.fraspecgravity.Controls.Add(Me.lblsgfine)
        Me.fraspecgravity.Controls.Add(Me.nudfineness)
        Me.fraspecgravity.Controls.Add(Me.lblfineness)
        Me.fraspecgravity.Controls.Add(Me.lbldryroddedunit)
        Me.fraspecgravity.Controls.Add(Me.nuddryrodded)
        Me.fraspecgravity.Controls.Add(Me.lblcoarsedryrodded)
        Me.fraspecgravity.Controls.Add(Me.nudsgcoarse)
        Me.fraspecgravity.Controls.Add(Me.lblsgcoarse)
        Me.fraspecgravity.Controls.Add(Me.nudsgcement)
        Me.fraspecgravity.Controls.Add(Me.lblsgcement)
        Me.fraspecgravity.Location = New System.Drawing.Point(8, 224)
        Me.fraspecgravity.Name = "fraspecgravity"
        Me.fraspecgravity.Size = New System.Drawing.Size(344, 150)
        Me.fraspecgravity.TabIndex = 2
        Me.fraspecgravity.TabStop = False
        Me.fraspecgravity.Text = "Cement/Aggregate Properties"
        '
        'nudsgfine
        '
        Me.nudsgfine.DecimalPlaces = 2
        Me.nudsgfine.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsgfine.Location = New System.Drawing.Point(256, 120)
        Me.nudsgfine.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudsgfine.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsgfine.Name = "nudsgfine"
        Me.nudsgfine.Size = New System.Drawing.Size(56, 20)
        Me.nudsgfine.TabIndex = 10
        Me.nudsgfine.Value = New Decimal(New Integer() {265, 0, 0, 131072})
        '
        'lblsgfine
        '
        Me.lblsgfine.Location = New System.Drawing.Point(8, 120)
        Me.lblsgfine.Name = "lblsgfine"
        Me.lblsgfine.Size = New System.Drawing.Size(208, 16)
        Me.lblsgfine.TabIndex = 9
        Me.lblsgfine.Text = "Fine Aggregate Specific Gravity (SSD)"
        '
        'nudfineness
        '
        Me.nudfineness.DecimalPlaces = 2
        Me.nudfineness.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudfineness.Location = New System.Drawing.Point(256, 96)
        Me.nudfineness.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudfineness.Minimum = New Decimal(New Integer() {24, 0, 0, 65536})
        Me.nudfineness.Name = "nudfineness"
        Me.nudfineness.Size = New System.Drawing.Size(56, 20)
        Me.nudfineness.TabIndex = 8
        Me.nudfineness.Value = New Decimal(New Integer() {26, 0, 0, 65536})
        '
        'lblfineness
        '
        Me.lblfineness.Location = New System.Drawing.Point(8, 96)
        Me.lblfineness.Name = "lblfineness"
        Me.lblfineness.Size = New System.Drawing.Size(208, 16)
        Me.lblfineness.TabIndex = 7
        Me.lblfineness.Text = "Fineness Modulus of Fine Aggregate"
        '
        'lbldryroddedunit
        '
        Me.lbldryroddedunit.AutoSize = True
        Me.lbldryroddedunit.Location = New System.Drawing.Point(312, 72)
        Me.lbldryroddedunit.Name = "lbldryroddedunit"
        Me.lbldryroddedunit.Size = New System.Drawing.Size(26, 13)
        Me.lbldryroddedunit.TabIndex = 6
        Me.lbldryroddedunit.Text = "lb/ft"
        '
        'nuddryrodded
        '
        Me.nuddryrodded.DecimalPlaces = 2
        Me.nuddryrodded.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nuddryrodded.Location = New System.Drawing.Point(256, 72)
        Me.nuddryrodded.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.nuddryrodded.Minimum = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nuddryrodded.Name = "nuddryrodded"
        Me.nuddryrodded.Size = New System.Drawing.Size(56, 20)
        Me.nuddryrodded.TabIndex = 5
        Me.nuddryrodded.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'lblcoarsedryrodded
        '
        Me.lblcoarsedryrodded.Location = New System.Drawing.Point(8, 72)
        Me.lblcoarsedryrodded.Name = "lblcoarsedryrodded"
        Me.lblcoarsedryrodded.Size = New System.Drawing.Size(256, 32)
        Me.lblcoarsedryrodded.TabIndex = 4
        Me.lblcoarsedryrodded.Text = "Coarse Aggregate Oven-Dry-Rodded Unit Weight"
        '
        'nudsgcoarse
        '
        Me.nudsgcoarse.DecimalPlaces = 2
        Me.nudsgcoarse.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsgcoarse.Location = New System.Drawing.Point(256, 48)
        Me.nudsgcoarse.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudsgcoarse.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsgcoarse.Name = "nudsgcoarse"
        Me.nudsgcoarse.Size = New System.Drawing.Size(56, 20)
        Me.nudsgcoarse.TabIndex = 3
        Me.nudsgcoarse.Value = New Decimal(New Integer() {265, 0, 0, 131072})
        '
        'lblsgcoarse
        '
        Me.lblsgcoarse.Location = New System.Drawing.Point(8, 48)
        Me.lblsgcoarse.Name = "lblsgcoarse"
        Me.lblsgcoarse.Size = New System.Drawing.Size(216, 16)
        Me.lblsgcoarse.TabIndex = 2
        Me.lblsgcoarse.Text = "Coarse Aggregate Specific Gravity (SSD)"
        '
        'nudsgcement
        '
        Me.nudsgcement.DecimalPlaces = 2
        Me.nudsgcement.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsgcement.Location = New System.Drawing.Point(256, 24)
        Me.nudsgcement.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudsgcement.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsgcement.Name = "nudsgcement"
        Me.nudsgcement.Size = New System.Drawing.Size(56, 20)
        Me.nudsgcement.TabIndex = 1
        Me.nudsgcement.Value = New Decimal(New Integer() {315, 0, 0, 131072})
        '
        'lblsgcement
        '
        Me.lblsgcement.Location = New System.Drawing.Point(8, 24)
        Me.lblsgcement.Name = "lblsgcement"
        Me.lblsgcement.Size = New System.Drawing.Size(160, 16)
        Me.lblsgcement.TabIndex = 0
        Me.lblsgcement.Text = "Cement Specific Gravity"
        '
        'fracementitious
        '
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
        Me.fracementitious.Controls.Add(Me.Label114)
        Me.fracementitious.Controls.Add(Me.lbl120slag)
        Me.fracementitious.Controls.Add(Me.lblffa)
        Me.fracementitious.Controls.Add(Me.lblcfa)
        Me.fracementitious.Controls.Add(Me.lblspecificgravity)
        Me.fracementitious.Controls.Add(Me.lblreplace)
        Me.fracementitious.Controls.Add(Me.lblpozzolan)
        Me.fracementitious.Controls.Add(Me.lblcementitious)
        Me.fracementitious.Location = New System.Drawing.Point(256, 8)
        Me.fracementitious.Name = "fracementitious"
        Me.fracementitious.Size = New System.Drawing.Size(312, 208)
        Me.fracementitious.TabIndex = 1
        Me.fracementitious.TabStop = False
        Me.fracementitious.Text = "Cementitious Materials"
        '
        'nudsguffa
        '
        Me.nudsguffa.DecimalPlaces = 2
        Me.nudsguffa.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsguffa.Location = New System.Drawing.Point(224, 168)
        Me.nudsguffa.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudsguffa.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsguffa.Name = "nudsguffa"
        Me.nudsguffa.Size = New System.Drawing.Size(56, 20)
        Me.nudsguffa.TabIndex = 18
        Me.nudsguffa.Value = New Decimal(New Integer() {257, 0, 0, 131072})
        '
        'nudsgsilica
        '
        Me.nudsgsilica.DecimalPlaces = 2
        Me.nudsgsilica.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsgsilica.Location = New System.Drawing.Point(224, 144)
        Me.nudsgsilica.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudsgsilica.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsgsilica.Name = "nudsgsilica"
        Me.nudsgsilica.Size = New System.Drawing.Size(56, 20)
        Me.nudsgsilica.TabIndex = 15
        Me.nudsgsilica.Value = New Decimal(New Integer() {22, 0, 0, 65536})
        '
        'nudsgslag
        '
        Me.nudsgslag.DecimalPlaces = 2
        Me.nudsgslag.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsgslag.Location = New System.Drawing.Point(224, 120)
        Me.nudsgslag.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsgslag.Name = "nudsgslag"
        Me.nudsgslag.Size = New System.Drawing.Size(56, 20)
        Me.nudsgslag.TabIndex = 12
        Me.nudsgslag.Value = New Decimal(New Integer() {287, 0, 0, 131072})
        '
        'nudsgffa
        '
        Me.nudsgffa.DecimalPlaces = 2
        Me.nudsgffa.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsgffa.Location = New System.Drawing.Point(224, 96)
        Me.nudsgffa.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudsgffa.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsgffa.Name = "nudsgffa"
        Me.nudsgffa.Size = New System.Drawing.Size(56, 20)
        Me.nudsgffa.TabIndex = 9
        Me.nudsgffa.Value = New Decimal(New Integer() {24, 0, 0, 65536})
        '
        'nudsgcfa
        '
        Me.nudsgcfa.DecimalPlaces = 2
        Me.nudsgcfa.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsgcfa.Location = New System.Drawing.Point(224, 72)
        Me.nudsgcfa.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudsgcfa.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudsgcfa.Name = "nudsgcfa"
        Me.nudsgcfa.Size = New System.Drawing.Size(56, 20)
        Me.nudsgcfa.TabIndex = 6
        Me.nudsgcfa.Value = New Decimal(New Integer() {27, 0, 0, 65536})
        '
        'nuduffa
        '
        Me.nuduffa.DecimalPlaces = 1
        Me.nuduffa.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nuduffa.Location = New System.Drawing.Point(120, 168)
        Me.nuduffa.Name = "nuduffa"
        Me.nuduffa.Size = New System.Drawing.Size(56, 20)
        Me.nuduffa.TabIndex = 17
        '
        'nudsilica
        '
        Me.nudsilica.DecimalPlaces = 1
        Me.nudsilica.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudsilica.Location = New System.Drawing.Point(120, 144)
        Me.nudsilica.Name = "nudsilica"
        Me.nudsilica.Size = New System.Drawing.Size(56, 20)
        Me.nudsilica.TabIndex = 14
        '
        'nudslag
        '
        Me.nudslag.DecimalPlaces = 1
        Me.nudslag.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudslag.Location = New System.Drawing.Point(120, 120)
        Me.nudslag.Name = "nudslag"
        Me.nudslag.Size = New System.Drawing.Size(56, 20)
        Me.nudslag.TabIndex = 11
        '
        'nudffa
        '
        Me.nudffa.DecimalPlaces = 1
        Me.nudffa.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudffa.Location = New System.Drawing.Point(120, 96)
        Me.nudffa.Name = "nudffa"
        Me.nudffa.Size = New System.Drawing.Size(56, 20)
        Me.nudffa.TabIndex = 8
        '
        'nudcfa
        '
        Me.nudcfa.DecimalPlaces = 1
        Me.nudcfa.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudcfa.Location = New System.Drawing.Point(120, 72)
        Me.nudcfa.Name = "nudcfa"
        Me.nudcfa.Size = New System.Drawing.Size(56, 20)
        Me.nudcfa.TabIndex = 5
        '
        'lblultrafine
        '
        Me.lblultrafine.Location = New System.Drawing.Point(16, 168)
        Me.lblultrafine.Name = "lblultrafine"
        Me.lblultrafine.Size = New System.Drawing.Size(96, 16)
        Me.lblultrafine.TabIndex = 16
        Me.lblultrafine.Text = "Ultra Fine Fly Ash"
        '
        'Label114
        '
        Me.Label114.Location = New System.Drawing.Point(16, 144)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(96, 16)
        Me.Label114.TabIndex = 13
        Me.Label114.Text = "Silica Fume"
        '
        'lbl120slag
        '
        Me.lbl120slag.Location = New System.Drawing.Point(16, 120)
        Me.lbl120slag.Name = "lbl120slag"
        Me.lbl120slag.Size = New System.Drawing.Size(96, 16)
        Me.lbl120slag.TabIndex = 10
        Me.lbl120slag.Text = "Grade 120 Slag"
        '
        'lblffa
        '
        Me.lblffa.Location = New System.Drawing.Point(16, 96)
        Me.lblffa.Name = "lblffa"
        Me.lblffa.Size = New System.Drawing.Size(96, 16)
        Me.lblffa.TabIndex = 7
        Me.lblffa.Text = "Class F Fly Ash"
        '
        'lblcfa
        '
        Me.lblcfa.Location = New System.Drawing.Point(16, 72)
        Me.lblcfa.Name = "lblcfa"
        Me.lblcfa.Size = New System.Drawing.Size(96, 16)
        Me.lblcfa.TabIndex = 4
        Me.lblcfa.Text = "Class C Fly Ash"
        '
        'lblspecificgravity
        '
        Me.lblspecificgravity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class
