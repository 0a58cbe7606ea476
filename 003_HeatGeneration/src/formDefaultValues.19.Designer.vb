Partial Class formDefaultValues
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formDefaultValues))
        Me.nudwarrantyperiod.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lblwarrantyperiod.Location = New System.Drawing.Point(13, 62)
        Me.lblwarrantyperiod.Name = "lblwarrantyperiod"
        Me.lblwarrantyperiod.Size = New System.Drawing.Size(146, 20)
        Me.lblwarrantyperiod.TabIndex = 23
        Me.lblwarrantyperiod.Text = "Membrane Warranty Period"
        Me.frapaneldiffusion.Controls.Add(Me.lblprecastageunits)
        Me.frapaneldiffusion.Controls.Add(Me.nudprecastage)
        Me.frapaneldiffusion.Controls.Add(Me.lblprecastage)
        Me.frapaneldiffusion.Location = New System.Drawing.Point(13, 143)
        Me.frapaneldiffusion.Name = "frapaneldiffusion"
        Me.frapaneldiffusion.Size = New System.Drawing.Size(396, 66)
        Me.frapaneldiffusion.TabIndex = 25
        Me.frapaneldiffusion.TabStop = False
        Me.frapaneldiffusion.Text = "Precast Panel Concrete Material Properties"
        '
        'lblprecastageunits
        '
        Me.lblprecastageunits.Location = New System.Drawing.Point(344, 26)
        Me.lblprecastageunits.Name = "lblprecastageunits"
        Me.lblprecastageunits.Size = New System.Drawing.Size(33, 13)
        Me.lblprecastageunits.TabIndex = 41
        Me.lblprecastageunits.Text = "days"
        '
        'nudprecastage
        '
        Me.nudprecastage.Location = New System.Drawing.Point(285, 26)
        Me.nudprecastage.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.nudprecastage.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudprecastage.Name = "nudprecastage"
        Me.nudprecastage.Size = New System.Drawing.Size(53, 20)
        Me.nudprecastage.TabIndex = 40
        Me.nudprecastage.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblprecastage
        '
        Me.lblprecastage.Location = New System.Drawing.Point(6, 23)
        Me.lblprecastage.Name = "lblprecastage"
        Me.lblprecastage.Size = New System.Drawing.Size(246, 34)
        Me.lblprecastage.TabIndex = 39
        Me.lblprecastage.Text = "Age of Precast Panel When Cast-in-Place Concrete is Placed"
        '
        'frareinforcement
        '
        Me.frareinforcement.Controls.Add(Me.Label236)
        Me.frareinforcement.Controls.Add(Me.lblsteelcover)
        Me.frareinforcement.Controls.Add(Me.nudsteelcover)
        Me.frareinforcement.Controls.Add(Me.lbltypebottommatsteel)
        Me.frareinforcement.Controls.Add(Me.cbotypebottommatsteel)
        Me.frareinforcement.Controls.Add(Me.lbltypetopmatsteel)
        Me.frareinforcement.Controls.Add(Me.cbotypetopmatsteel)
        Me.frareinforcement.Location = New System.Drawing.Point(13, 9)
        Me.frareinforcement.Name = "frareinforcement"
        Me.frareinforcement.Size = New System.Drawing.Size(396, 125)
        Me.frareinforcement.TabIndex = 24
        Me.frareinforcement.TabStop = False
        Me.frareinforcement.Text = "Reinforcement Properties"
        '
        'Label236
        '
        Me.Label236.AutoSize = True
        Me.Label236.Location = New System.Drawing.Point(344, 95)
        Me.Label236.Name = "Label236"
        Me.Label236.Size = New System.Drawing.Size(38, 13)
        Me.Label236.TabIndex = 28
        Me.Label236.Text = "inches"
        '
        'lblsteelcover
        '
        Me.lblsteelcover.Location = New System.Drawing.Point(6, 94)
        Me.lblsteelcover.Name = "lblsteelcover"
        Me.lblsteelcover.Size = New System.Drawing.Size(190, 28)
        Me.lblsteelcover.TabIndex = 27
        Me.lblsteelcover.Text = "Mass Concrete Steel Clear Cover "
        '
        'nudsteelcover
        '
        Me.nudsteelcover.DecimalPlaces = 1
        Me.nudsteelcover.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudsteelcover.Location = New System.Drawing.Point(285, 92)
        Me.nudsteelcover.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudsteelcover.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudsteelcover.Name = "nudsteelcover"
        Me.nudsteelcover.Size = New System.Drawing.Size(53, 20)
        Me.nudsteelcover.TabIndex = 26
        Me.nudsteelcover.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'lbltypebottommatsteel
        '
        Me.lbltypebottommatsteel.Location = New System.Drawing.Point(6, 62)
        Me.lbltypebottommatsteel.Name = "lbltypebottommatsteel"
        Me.lbltypebottommatsteel.Size = New System.Drawing.Size(208, 18)
        Me.lbltypebottommatsteel.TabIndex = 18
        Me.lbltypebottommatsteel.Text = "Type of Steel Used in Bottom Mat of Steel"
        '
        'cbotypebottommatsteel
        '
        Me.cbotypebottommatsteel.Location = New System.Drawing.Point(258, 59)
        Me.cbotypebottommatsteel.Name = "cbotypebottommatsteel"
        Me.cbotypebottommatsteel.Size = New System.Drawing.Size(120, 21)
        Me.cbotypebottommatsteel.TabIndex = 17
        '
        'lbltypetopmatsteel
        '
        Me.lbltypetopmatsteel.Location = New System.Drawing.Point(6, 28)
        Me.lbltypetopmatsteel.Name = "lbltypetopmatsteel"
        Me.lbltypetopmatsteel.Size = New System.Drawing.Size(195, 27)
        Me.lbltypetopmatsteel.TabIndex = 16
        Me.lbltypetopmatsteel.Text = "Type of Steel Used in Top Mat of Steel (or steel used in Mass Concrete)"
        '
        'cbotypetopmatsteel
        '
        Me.cbotypetopmatsteel.Items.AddRange(New Object() {"Black Steel", "Epoxy Coated Steel", "316 Stainless Steel"})
        Me.cbotypetopmatsteel.Location = New System.Drawing.Point(258, 25)
        Me.cbotypetopmatsteel.Name = "cbotypetopmatsteel"
        Me.cbotypetopmatsteel.Size = New System.Drawing.Size(120, 21)
        Me.cbotypetopmatsteel.TabIndex = 15
        '
        'i
        '
        Me.i.Location = New System.Drawing.Point(136, 160)
        Me.i.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.i.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.i.Name = "i"
        Me.i.Size = New System.Drawing.Size(68, 20)
        Me.i.TabIndex = 20
        Me.i.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'cmdresetdefaults
        '
        Me.cmdresetdefaults.Location = New System.Drawing.Point(225, 515)
        Me.cmdresetdefaults.Name = "cmdresetdefaults"
        Me.cmdresetdefaults.Size = New System.Drawing.Size(93, 23)
        Me.cmdresetdefaults.TabIndex = 1
        Me.cmdresetdefaults.Text = "Reset Defaults"
        '
        'cbocementtype
        '
        Me.cbocementtype.Location = New System.Drawing.Point(0, 0)
        Me.cbocementtype.Name = "cbocementtype"
        Me.cbocementtype.Size = New System.Drawing.Size(121, 21)
        Me.cbocementtype.TabIndex = 0
        '
        'lblcementtype
        '
        Me.lblcementtype.Location = New System.Drawing.Point(0, 0)
        Me.lblcementtype.Name = "lblcementtype"
        Me.lblcementtype.Size = New System.Drawing.Size(100, 23)
        Me.lblcementtype.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(200, 100)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'Label196
        '
        Me.Label196.Location = New System.Drawing.Point(0, 0)
        Me.Label196.Name = "Label196"
        Me.Label196.Size = New System.Drawing.Size(100, 23)
        Me.Label196.TabIndex = 0
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(0, 0)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox1.TabIndex = 0
        '
        'fraaggregate
        '
        Me.fraaggregate.Location = New System.Drawing.Point(0, 0)
        Me.fraaggregate.Name = "fraaggregate"
        Me.fraaggregate.Size = New System.Drawing.Size(200, 100)
        Me.fraaggregate.TabIndex = 0
        Me.fraaggregate.TabStop = False
        '
        'Label197
        '
        Me.Label197.AutoSize = True
        Me.Label197.Location = New System.Drawing.Point(24, 149)
        Me.Label197.Name = "Label197"
        Me.Label197.Size = New System.Drawing.Size(106, 13)
        Me.Label197.TabIndex = 2
        Me.Label197.Text = "Fine Aggregate Type"
        '
        'Label198
        '
        Me.Label198.AutoSize = True
        Me.Label198.Location = New System.Drawing.Point(24, 16)
        Me.Label198.Name = "Label198"
        Me.Label198.Size = New System.Drawing.Size(119, 13)
        Me.Label198.TabIndex = 0
        Me.Label198.Text = "Coarse Aggregate Type"
        '
        'ComboBox2
        '
        Me.ComboBox2.Location = New System.Drawing.Point(8, 165)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(192, 21)
        Me.ComboBox2.TabIndex = 3
        '
        'ComboBox3
        '
        Me.ComboBox3.Location = New System.Drawing.Point(8, 32)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(192, 21)
        Me.ComboBox3.TabIndex = 1
        '
        'Label199
        '
        Me.Label199.AutoSize = True
        Me.Label199.Location = New System.Drawing.Point(24, 83)
        Me.Label199.Name = "Label199"
        Me.Label199.Size = New System.Drawing.Size(119, 13)
        Me.Label199.TabIndex = 4
        Me.Label199.Text = "Coarse Aggregate Type"
        '
        'ComboBox4
        '
        Me.ComboBox4.Location = New System.Drawing.Point(8, 99)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(192, 21)
        Me.ComboBox4.TabIndex = 5
        '
        'lblslagalkaliunits
        '
        Me.lblslagalkaliunits.Location = New System.Drawing.Point(232, 211)
        Me.lblslagalkaliunits.Name = "lblslagalkaliunits"
        Me.lblslagalkaliunits.Size = New System.Drawing.Size(24, 16)
        Me.lblslagalkaliunits.TabIndex = 33
        Me.lblslagalkaliunits.Text = "%"
        '
        'lblslagalkali
        '
        Me.lblslagalkali.Location = New System.Drawing.Point(8, 211)
        Me.lblslagalkali.Name = "lblslagalkali"
        Me.lblslagalkali.Size = New System.Drawing.Size(136, 16)
        Me.lblslagalkali.TabIndex = 31
        Me.lblslagalkali.Text = "Slag Na2Oeq content"
        '
        'nudslagalkali
        '
        Me.nudslagalkali.DecimalPlaces = 1
        Me.nudslagalkali.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudslagalkali.Location = New System.Drawing.Point(168, 211)
        Me.nudslagalkali.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudslagalkali.Name = "nudslagalkali"
        Me.nudslagalkali.Size = New System.Drawing.Size(56, 20)
        Me.nudslagalkali.TabIndex = 32
        Me.nudslagalkali.Value = New Decimal(New Integer() {7, 0, 0, 65536})
        '
        'lblslagmgounits
        '
        Me.lblslagmgounits.Location = New System.Drawing.Point(232, 237)
        Me.lblslagmgounits.Name = "lblslagmgounits"
        Me.lblslagmgounits.Size = New System.Drawing.Size(24, 16)
        Me.lblslagmgounits.TabIndex = 36
        Me.lblslagmgounits.Text = "%"
        '
        'lblslagmgo
        '
        Me.lblslagmgo.Location = New System.Drawing.Point(8, 237)
        Me.lblslagmgo.Name = "lblslagmgo"
        Me.lblslagmgo.Size = New System.Drawing.Size(136, 16)
        Me.lblslagmgo.TabIndex = 34
        Me.lblslagmgo.Text = "Slag MgO content"
        '
        'nudslagmgo
        '
        Me.nudslagmgo.DecimalPlaces = 1
        Me.nudslagmgo.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudslagmgo.Location = New System.Drawing.Point(168, 237)
        Me.nudslagmgo.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudslagmgo.Name = "nudslagmgo"
        Me.nudslagmgo.Size = New System.Drawing.Size(56, 20)
        Me.nudslagmgo.TabIndex = 35
        Me.nudslagmgo.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'lblslagaluminaunits
        '
        Me.lblslagaluminaunits.Location = New System.Drawing.Point(232, 263)
        Me.lblslagaluminaunits.Name = "lblslagaluminaunits"
        Me.lblslagaluminaunits.Size = New System.Drawing.Size(24, 16)
        Me.lblslagaluminaunits.TabIndex = 39
        Me.lblslagaluminaunits.Text = "%"
        '
        'lblslagaluminacontent
        '
        Me.lblslagaluminacontent.Location = New System.Drawing.Point(8, 263)
        Me.lblslagaluminacontent.Name = "lblslagaluminacontent"
        Me.lblslagaluminacontent.Size = New System.Drawing.Size(136, 16)
        Me.lblslagaluminacontent.TabIndex = 37
        Me.lblslagaluminacontent.Text = "Slag Al2O3 content"
        '
        'nudslagaluminacontent
        '
        Me.nudslagaluminacontent.DecimalPlaces = 1
        Me.nudslagaluminacontent.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudslagaluminacontent.Location = New System.Drawing.Point(168, 263)
        Me.nudslagaluminacontent.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.nudslagaluminacontent.Name = "nudslagaluminacontent"
        Me.nudslagaluminacontent.Size = New System.Drawing.Size(56, 20)
        Me.nudslagaluminacontent.TabIndex = 38
        Me.nudslagaluminacontent.Value = New Decimal(New Integer() {81, 0, 0, 65536})
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(232, 260)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(24, 16)
        Me.Label45.TabIndex = 48
        Me.Label45.Text = "%"
        '
        'Label66
        '
        Me.Label66.Location = New System.Drawing.Point(8, 260)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(136, 16)
        Me.Label66.TabIndex = 46
        Me.Label66.Text = "Slag Al2O3 content"
        '
        'nudpanelslagalumina
        '
        Me.nudpanelslagalumina.DecimalPlaces = 1
        Me.nudpanelslagalumina.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudpanelslagalumina.Location = New System.Drawing.Point(168, 260)
        Me.nudpanelslagalumina.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.nudpanelslagalumina.Name = "nudpanelslagalumina"
        Me.nudpanelslagalumina.Size = New System.Drawing.Size(56, 20)
        Me.nudpanelslagalumina.TabIndex = 47
        Me.nudpanelslagalumina.Value = New Decimal(New Integer() {81, 0, 0, 65536})
        '
        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(232, 234)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(24, 16)
        Me.Label68.TabIndex = 45
        Me.Label68.Text = "%"
        '
        'Label91
        '
        Me.Label91.Location = New System.Drawing.Point(8, 234)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(136, 16)
        Me.Label91.TabIndex = 43
        Me.Label91.Text = "Slag MgO content"
        '
        'nudpanelslagmgo
        '
        Me.nudpanelslagmgo.DecimalPlaces = 1
        Me.nudpanelslagmgo.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudpanelslagmgo.Location = New System.Drawing.Point(168, 234)
        Me.nudpanelslagmgo.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudpanelslagmgo.Name = "nudpanelslagmgo"
        Me.nudpanelslagmgo.Size = New System.Drawing.Size(56, 20)
        Me.nudpanelslagmgo.TabIndex = 44
        Me.nudpanelslagmgo.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'Label228
        '
        Me.Label228.Location = New System.Drawing.Point(232, 208)
        Me.Label228.Name = "Label228"
        Me.Label228.Size = New System.Drawing.Size(24, 16)
        Me.Label228.TabIndex = 42
        Me.Label228.Text = "%"
        '
        'Label237
        '
        Me.Label237.Location = New System.Drawing.Point(8, 208)
        Me.Label237.Name = "Label237"
        Me.Label237.Size = New System.Drawing.Size(136, 16)
        Me.Label237.TabIndex = 40
        Me.Label237.Text = "Slag Na2Oeq content"
        '
        'nudpanelslagalkali
        '
        Me.nudpanelslagalkali.DecimalPlaces = 1
        Me.nudpanelslagalkali.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudpanelslagalkali.Location = New System.Drawing.Point(168, 208)
        Me.nudpanelslagalkali.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudpanelslagalkali.Name = "nudpanelslagalkali"
        Me.nudpanelslagalkali.Size = New System.Drawing.Size(56, 20)
        Me.nudpanelslagalkali.TabIndex = 41
        Me.nudpanelslagalkali.Value = New Decimal(New Integer() {7, 0, 0, 65536})
        '
        'formDefaultValues
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(955, 547)
        Me.Controls.Add(Me.cmdresetdefaults)
        Me.Controls.Add(Me.tabdefault)
        Me.Controls.Add(Me.cmdcancel)
        Me.Controls.Add(Me.cmdok)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formDefaultValues"
        Me.Text = "Default Values"
        Me.frageneral.ResumeLayout(False)
        Me.frageneral.PerformLayout()
        CType(Me.nudlifecycletime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabdefault.ResumeLayout(False)
        Me.tabgeneral.ResumeLayout(False)
        Me.tabmaterials.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.nudCO2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.fratypeV.ResumeLayout(False)
        Me.fratypeV.PerformLayout()
        CType(Me.nudtypeVK2O, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeVfreecao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeVNa2O, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeVblaine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeVmgo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeVso3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeVc3s, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeVc4af, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeVc3a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeVc2s, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fratypeIII.ResumeLayout(False)
        Me.fratypeIII.PerformLayout()
        CType(Me.nudtypeIIIK2O, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeIIIc3s, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeIIIc4af, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeIIIc3a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeIIIc2s, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeIIIfreecao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeIIINa2O, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeIIIblaine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeIIImgo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeIIIso3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fratypeI_II.ResumeLayout(False)
        Me.fratypeI_II.PerformLayout()
        CType(Me.nudtypeI_IIK2O, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeI_IIc3s, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeI_IIfreecao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeI_IIc4af, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeI_IIc3a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeI_IIc2s, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeI_IINa2O, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeI_IIblaine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeI_IImgo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeI_IIso3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fratypeII.ResumeLayout(False)
        Me.fratypeII.PerformLayout()
        CType(Me.nudtypeIIK2O, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeIIc3s, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeIIfreecao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeIIc4af, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeIIc3a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeIIc2s, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeIINa2O, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeIIblaine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeIImgo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeIIso3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fratypeI.ResumeLayout(False)
        Me.fratypeI.PerformLayout()
        CType(Me.nudTypeIK2O, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeIc3s, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeIfreecao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeIc4af, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeIc3a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeIc2s, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTypeINa2O, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeIblaine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeImgo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtypeIso3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabmechanical.ResumeLayout(False)
        Me.framaturity.ResumeLayout(False)
        CType(Me.nudftexp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudftcoeff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudEmodexp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudEmodcoeff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudfult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudbetas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtaus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nuda, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabmixture.ResumeLayout(False)
        Me.frachemical.ResumeLayout(False)
        Me.frascm.ResumeLayout(False)
        CType(Me.nuduffacontent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudsilicacontent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudslagcontent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudfashCaO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudfashcontent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudcashCaO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudcashcontent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.framixture.ResumeLayout(False)
        CType(Me.nudair, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudfine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudcoarse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudwater, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudcement, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabprecastmixture.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.nudpaneluffacontent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelsilicacontent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelslagcontent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelfashCaO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelfashcontent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelcashCaO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelcashcontent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        CType(Me.nudpanelair, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelfine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelcoarse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelwater, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelcement, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabmember.ResumeLayout(False)
        Me.fratshaped.ResumeLayout(False)
        CType(Me.nudtshapedcorbelheight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtshapedtopwidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtshapedheight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtshapedwidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fracirccol.ResumeLayout(False)
        CType(Me.nudcirccoldiameter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frarectcap.ResumeLayout(False)
        CType(Me.nudrectcapdepth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudrectcapwidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frarectfoot.ResumeLayout(False)
        CType(Me.nudrectfootlength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudrectfootwidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudrectfootdepth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frarectcol.ResumeLayout(False)
        Me.frarectcol.PerformLayout()
        CType(Me.nudrectcolwidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudrectcoldepth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frashape.ResumeLayout(False)
        Me.frapartsub.ResumeLayout(False)
        CType(Me.nudpartsublength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpartsubwidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpartsubdepth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpartsubwaterdepth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabconstruction.ResumeLayout(False)
        Me.frapavementcure.ResumeLayout(False)
        Me.frapavementcure.PerformLayout()
        CType(Me.nudcureremoval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtimedelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudapplicationrate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frabridgedecks.ResumeLayout(False)
        Me.frabridgedecks.PerformLayout()
        CType(Me.nudblanketremovalage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudconcremovalage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudbridgeblankettime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        CType(Me.nudprecastcuretime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudrvalue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.frafootingandbentcap.ResumeLayout(False)
        Me.frafootingandbentcap.PerformLayout()
        CType(Me.nudprecastformthickness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudblankettime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frageneralcure.ResumeLayout(False)
        CType(Me.nudtimebetween, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frageneralconstruction.ResumeLayout(False)
        Me.frageneralconstruction.PerformLayout()
        CType(Me.nudwatertemp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudsoiltemp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudformremovalage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudplacementtemp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabaci211.ResumeLayout(False)
        Me.frawaterreduction.ResumeLayout(False)
        CType(Me.nudmineraladmixtures, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudother, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudgrading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudaggshape, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudaireffect, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraspecgravity.ResumeLayout(False)
        Me.fraspecgravity.PerformLayout()
        CType(Me.nudsgfine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudfineness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nuddryrodded, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudsgcoarse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudsgcement, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fracementitious.ResumeLayout(False)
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
        Me.frageneralinputs.ResumeLayout(False)
        Me.frageneralinputs.PerformLayout()
        CType(Me.nudstandarddeviation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudspecifiedstrength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudaircontent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudslump, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpanelACI211.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        CType(Me.nudpanelmineraladmixtures, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelother, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelgrading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelaggshape, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelaireffect, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.nudpanelsgfine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelfineness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpaneldryrodded, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelsgcoarse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelsgcement, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        CType(Me.nudpanelsguffa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelsgsilica, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelsgslag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelsgffa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelsgcfa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpaneluffa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelsilica, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelslag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelffa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelcfa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        CType(Me.nudpanelstandarddeviation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelspecifiedstrength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelaircontent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelslump, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabtemperature.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudfineabsorption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudcoarseabsorption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudfinemoisture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudcoarsemoisture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudfinetemp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudcoarsetemp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudwatertemperature, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudcementtemp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabenvironment.ResumeLayout(False)
        Me.tabbridgedecks.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.tabcorrosion.ResumeLayout(False)
        Me.frachlorideexposure.ResumeLayout(False)
        Me.frachlorideexposure.PerformLayout()
        CType(Me.nudagefirstexposure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frabarrier.ResumeLayout(False)
        CType(Me.nudsealerreapplication, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudsealerdegradation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudmembranedegradation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudwarrantyperiod, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frapaneldiffusion.ResumeLayout(False)
        CType(Me.nudprecastage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frareinforcement.ResumeLayout(False)
        Me.frareinforcement.PerformLayout()
        CType(Me.nudsteelcover, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.i, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudslagalkali, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudslagmgo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudslagaluminacontent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelslagalumina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelslagmgo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpanelslagalkali, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
