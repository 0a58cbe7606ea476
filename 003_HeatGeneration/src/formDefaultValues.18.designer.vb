Partial Class formDefaultValues
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Me.lblspecificgravity.Location = New System.Drawing.Point(216, 48)
        Me.lblspecificgravity.Name = "lblspecificgravity"
        Me.lblspecificgravity.Size = New System.Drawing.Size(88, 16)
        Me.lblspecificgravity.TabIndex = 3
        Me.lblspecificgravity.Text = "Specific Gravity"
        '
        'lblreplace
        '
        Me.lblreplace.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblreplace.Location = New System.Drawing.Point(112, 48)
        Me.lblreplace.Name = "lblreplace"
        Me.lblreplace.Size = New System.Drawing.Size(96, 16)
        Me.lblreplace.TabIndex = 2
        Me.lblreplace.Text = "% Replacement"
        '
        'lblpozzolan
        '
        Me.lblpozzolan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpozzolan.Location = New System.Drawing.Point(24, 48)
        Me.lblpozzolan.Name = "lblpozzolan"
        Me.lblpozzolan.Size = New System.Drawing.Size(56, 16)
        Me.lblpozzolan.TabIndex = 1
        Me.lblpozzolan.Text = "Pozzolan"
        '
        'lblcementitious
        '
        Me.lblcementitious.Location = New System.Drawing.Point(8, 16)
        Me.lblcementitious.Name = "lblcementitious"
        Me.lblcementitious.Size = New System.Drawing.Size(288, 32)
        Me.lblcementitious.TabIndex = 0
        Me.lblcementitious.Text = "Default percent replacement of cement (by weight) and specific gravity for each p" &
    "ozzolan "
        Me.lblcementitious.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frageneralinputs
        '
        Me.frageneralinputs.Controls.Add(Me.Label20)
        Me.frageneralinputs.Controls.Add(Me.cbogradation)
        Me.frageneralinputs.Controls.Add(Me.cbonumberstddevtests)
        Me.frageneralinputs.Controls.Add(Me.Label113)
        Me.frageneralinputs.Controls.Add(Me.nudstandarddeviation)
        Me.frageneralinputs.Controls.Add(Me.lblstandarddeviation)
        Me.frageneralinputs.Controls.Add(Me.lblstandard)
        Me.frageneralinputs.Controls.Add(Me.lblspecified)
        Me.frageneralinputs.Controls.Add(Me.lblspecifiedstrength)
        Me.frageneralinputs.Controls.Add(Me.nudspecifiedstrength)
        Me.frageneralinputs.Controls.Add(Me.Label112)
        Me.frageneralinputs.Controls.Add(Me.lblairpercent)
        Me.frageneralinputs.Controls.Add(Me.nudaircontent)
        Me.frageneralinputs.Controls.Add(Me.lblslump)
        Me.frageneralinputs.Controls.Add(Me.lblslumpunit)
        Me.frageneralinputs.Controls.Add(Me.nudslump)
        Me.frageneralinputs.Location = New System.Drawing.Point(8, 8)
        Me.frageneralinputs.Name = "frageneralinputs"
        Me.frageneralinputs.Size = New System.Drawing.Size(240, 208)
        Me.frageneralinputs.TabIndex = 0
        Me.frageneralinputs.TabStop = False
        Me.frageneralinputs.Text = "Basic Mixture Properties"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(6, 82)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(206, 32)
        Me.Label20.TabIndex = 18
        Me.Label20.Text = "Number of Tests Used to Determine Standard Deviation"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbogradation
        '
        Me.cbogradation.Items.AddRange(New Object() {"357", "4", "467", "5", "56", "57", "6", "67", "7", "8", "89"})
        Me.cbogradation.Location = New System.Drawing.Point(168, 174)
        Me.cbogradation.Name = "cbogradation"
        Me.cbogradation.Size = New System.Drawing.Size(64, 21)
        Me.cbogradation.TabIndex = 15
        '
        'cbonumberstddevtests
        '
        Me.cbonumberstddevtests.FormattingEnabled = True
        Me.cbonumberstddevtests.Items.AddRange(New Object() {"Less than 15", "15-19", "20-24", "25-29", "30 or more"})
        Me.cbonumberstddevtests.Location = New System.Drawing.Point(16, 115)
        Me.cbonumberstddevtests.Name = "cbonumberstddevtests"
        Me.cbonumberstddevtests.Size = New System.Drawing.Size(193, 21)
        Me.cbonumberstddevtests.TabIndex = 17
        '
        'Label113
        '
        Me.Label113.Location = New System.Drawing.Point(6, 168)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(162, 37)
        Me.Label113.TabIndex = 14
        Me.Label113.Text = "ASTM C33 Grading classification of the coarse aggregate"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudstandarddeviation
        '
        Me.nudstandarddeviation.Location = New System.Drawing.Point(152, 144)
        Me.nudstandarddeviation.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudstandarddeviation.Name = "nudstandarddeviation"
        Me.nudstandarddeviation.Size = New System.Drawing.Size(57, 20)
        Me.nudstandarddeviation.TabIndex = 12
        Me.nudstandarddeviation.Value = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudstandarddeviation.Visible = False
        '
        'lblstandarddeviation
        '
        Me.lblstandarddeviation.AutoSize = True
        Me.lblstandarddeviation.Location = New System.Drawing.Point(212, 144)
        Me.lblstandarddeviation.Name = "lblstandarddeviation"
        Me.lblstandarddeviation.Size = New System.Drawing.Size(20, 13)
        Me.lblstandarddeviation.TabIndex = 13
        Me.lblstandarddeviation.Text = "psi"
        Me.lblstandarddeviation.Visible = False
        '
        'lblstandard
        '
        Me.lblstandard.Location = New System.Drawing.Point(6, 146)
        Me.lblstandard.Name = "lblstandard"
        Me.lblstandard.Size = New System.Drawing.Size(103, 16)
        Me.lblstandard.TabIndex = 11
        Me.lblstandard.Text = "Standard Deviation"
        Me.lblstandard.Visible = False
        '
        'lblspecified
        '
        Me.lblspecified.Location = New System.Drawing.Point(6, 61)
        Me.lblspecified.Name = "lblspecified"
        Me.lblspecified.Size = New System.Drawing.Size(80, 16)
        Me.lblspecified.TabIndex = 6
        Me.lblspecified.Text = "Specified f'c"
        '
        'lblspecifiedstrength
        '
        Me.lblspecifiedstrength.AutoSize = True
        Me.lblspecifiedstrength.Location = New System.Drawing.Point(213, 55)
        Me.lblspecifiedstrength.Name = "lblspecifiedstrength"
        Me.lblspecifiedstrength.Size = New System.Drawing.Size(20, 13)
        Me.lblspecifiedstrength.TabIndex = 8
        Me.lblspecifiedstrength.Text = "psi"
        '
        'nudspecifiedstrength
        '
        Me.nudspecifiedstrength.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudspecifiedstrength.Location = New System.Drawing.Point(153, 61)
        Me.nudspecifiedstrength.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.nudspecifiedstrength.Minimum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudspecifiedstrength.Name = "nudspecifiedstrength"
        Me.nudspecifiedstrength.Size = New System.Drawing.Size(54, 20)
        Me.nudspecifiedstrength.TabIndex = 7
        Me.nudspecifiedstrength.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'Label112
        '
        Me.Label112.Location = New System.Drawing.Point(8, 39)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(72, 16)
        Me.Label112.TabIndex = 3
        Me.Label112.Text = "Air Content"
        '
        'lblairpercent
        '
        Me.lblairpercent.Location = New System.Drawing.Point(216, 35)
        Me.lblairpercent.Name = "lblairpercent"
        Me.lblairpercent.Size = New System.Drawing.Size(16, 24)
        Me.lblairpercent.TabIndex = 5
        Me.lblairpercent.Text = "%"
        '
        'nudaircontent
        '
        Me.nudaircontent.DecimalPlaces = 2
        Me.nudaircontent.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudaircontent.Location = New System.Drawing.Point(152, 39)
        Me.nudaircontent.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudaircontent.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudaircontent.Name = "nudaircontent"
        Me.nudaircontent.Size = New System.Drawing.Size(56, 20)
        Me.nudaircontent.TabIndex = 4
        Me.nudaircontent.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'lblslump
        '
        Me.lblslump.Location = New System.Drawing.Point(8, 16)
        Me.lblslump.Name = "lblslump"
        Me.lblslump.Size = New System.Drawing.Size(72, 16)
        Me.lblslump.TabIndex = 0
        Me.lblslump.Text = "Slump"
        '
        'lblslumpunit
        '
        Me.lblslumpunit.Location = New System.Drawing.Point(216, 16)
        Me.lblslumpunit.Name = "lblslumpunit"
        Me.lblslumpunit.Size = New System.Drawing.Size(16, 24)
        Me.lblslumpunit.TabIndex = 2
        Me.lblslumpunit.Text = "in"
        '
        'nudslump
        '
        Me.nudslump.DecimalPlaces = 2
        Me.nudslump.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudslump.Location = New System.Drawing.Point(152, 16)
        Me.nudslump.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.nudslump.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudslump.Name = "nudslump"
        Me.nudslump.Size = New System.Drawing.Size(56, 20)
        Me.nudslump.TabIndex = 1
        Me.nudslump.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'tabpanelACI211
        '
        Me.tabpanelACI211.Controls.Add(Me.GroupBox12)
        Me.tabpanelACI211.Controls.Add(Me.GroupBox13)
        Me.tabpanelACI211.Controls.Add(Me.GroupBox14)
        Me.tabpanelACI211.Controls.Add(Me.GroupBox15)
        Me.tabpanelACI211.Location = New System.Drawing.Point(4, 40)
        Me.tabpanelACI211.Name = "tabpanelACI211"
        Me.tabpanelACI211.Size = New System.Drawing.Size(924, 457)
        Me.tabpanelACI211.TabIndex = 14
        Me.tabpanelACI211.Text = "Panel ACI 211"
        Me.tabpanelACI211.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label200)
        Me.GroupBox12.Controls.Add(Me.Label201)
        Me.GroupBox12.Controls.Add(Me.Label202)
        Me.GroupBox12.Controls.Add(Me.Label203)
        Me.GroupBox12.Controls.Add(Me.Label204)
        Me.GroupBox12.Controls.Add(Me.nudpanelmineraladmixtures)
        Me.GroupBox12.Controls.Add(Me.Label205)
        Me.GroupBox12.Controls.Add(Me.Label206)
        Me.GroupBox12.Controls.Add(Me.Label207)
        Me.GroupBox12.Controls.Add(Me.nudpanelother)
        Me.GroupBox12.Controls.Add(Me.nudpanelgrading)
        Me.GroupBox12.Controls.Add(Me.nudpanelaggshape)
        Me.GroupBox12.Controls.Add(Me.nudpanelaireffect)
        Me.GroupBox12.Controls.Add(Me.Label208)
        Me.GroupBox12.Controls.Add(Me.Label209)
        Me.GroupBox12.Location = New System.Drawing.Point(364, 228)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(208, 152)
        Me.GroupBox12.TabIndex = 7
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Water Reductions"
        '
        'Label200
        '
        Me.Label200.Location = New System.Drawing.Point(184, 120)
        Me.Label200.Name = "Label200"
        Me.Label200.Size = New System.Drawing.Size(16, 24)
        Me.Label200.TabIndex = 14
        Me.Label200.Text = "%"
        '
        'Label201
        '
        Me.Label201.Location = New System.Drawing.Point(184, 96)
        Me.Label201.Name = "Label201"
        Me.Label201.Size = New System.Drawing.Size(16, 24)
        Me.Label201.TabIndex = 11
        Me.Label201.Text = "%"
        '
        'Label202
        '
        Me.Label202.Location = New System.Drawing.Point(184, 72)
        Me.Label202.Name = "Label202"
        Me.Label202.Size = New System.Drawing.Size(16, 24)
        Me.Label202.TabIndex = 8
        Me.Label202.Text = "%"
        '
        'Label203
        '
        Me.Label203.Location = New System.Drawing.Point(184, 48)
        Me.Label203.Name = "Label203"
        Me.Label203.Size = New System.Drawing.Size(16, 24)
        Me.Label203.TabIndex = 5
        Me.Label203.Text = "%"
        '
        'Label204
        '
        Me.Label204.Location = New System.Drawing.Point(184, 24)
        Me.Label204.Name = "Label204"
        Me.Label204.Size = New System.Drawing.Size(16, 24)
        Me.Label204.TabIndex = 2
        Me.Label204.Text = "%"
        '
        'nudpanelmineraladmixtures
        '
        Me.nudpanelmineraladmixtures.Location = New System.Drawing.Point(128, 96)
        Me.nudpanelmineraladmixtures.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudpanelmineraladmixtures.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.nudpanelmineraladmixtures.Name = "nudpanelmineraladmixtures"
        Me.nudpanelmineraladmixtures.Size = New System.Drawing.Size(48, 20)
        Me.nudpanelmineraladmixtures.TabIndex = 10
        Me.nudpanelmineraladmixtures.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label205
        '
        Me.Label205.Location = New System.Drawing.Point(8, 120)
        Me.Label205.Name = "Label205"
        Me.Label205.Size = New System.Drawing.Size(104, 16)
        Me.Label205.TabIndex = 12
        Me.Label205.Text = "Other Factors"
        Me.Label205.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label206
        '
        Me.Label206.Location = New System.Drawing.Point(8, 96)
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New System.Drawing.Size(120, 16)
        Me.Label206.TabIndex = 9
        Me.Label206.Text = "Mineral Admixtures"
        Me.Label206.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label207
        '
        Me.Label207.Location = New System.Drawing.Point(8, 72)
        Me.Label207.Name = "Label207"
        Me.Label207.Size = New System.Drawing.Size(112, 24)
        Me.Label207.TabIndex = 6
        Me.Label207.Text = "Combined Aggregate Grading"
        Me.Label207.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudpanelother
        '
        Me.nudpanelother.Location = New System.Drawing.Point(128, 120)
        Me.nudpanelother.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudpanelother.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.nudpanelother.Name = "nudpanelother"
        Me.nudpanelother.Size = New System.Drawing.Size(48, 20)
        Me.nudpanelother.TabIndex = 13
        '
        'nudpanelgrading
        '
        Me.nudpanelgrading.Location = New System.Drawing.Point(128, 72)
        Me.nudpanelgrading.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudpanelgrading.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.nudpanelgrading.Name = "nudpanelgrading"
        Me.nudpanelgrading.Size = New System.Drawing.Size(48, 20)
        Me.nudpanelgrading.TabIndex = 7
        '
        'nudpanelaggshape
        '
        Me.nudpanelaggshape.Location = New System.Drawing.Point(128, 48)
        Me.nudpanelaggshape.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudpanelaggshape.Minimum = New Decimal(New Integer() {5, 0, 0, -2147483648})
        Me.nudpanelaggshape.Name = "nudpanelaggshape"
        Me.nudpanelaggshape.Size = New System.Drawing.Size(48, 20)
        Me.nudpanelaggshape.TabIndex = 4
        '
        'nudpanelaireffect
        '
        Me.nudpanelaireffect.Location = New System.Drawing.Point(128, 24)
        Me.nudpanelaireffect.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudpanelaireffect.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.nudpanelaireffect.Name = "nudpanelaireffect"
        Me.nudpanelaireffect.Size = New System.Drawing.Size(48, 20)
        Me.nudpanelaireffect.TabIndex = 1
        '
        'Label208
        '
        Me.Label208.Location = New System.Drawing.Point(8, 48)
        Me.Label208.Name = "Label208"
        Me.Label208.Size = New System.Drawing.Size(128, 24)
        Me.Label208.TabIndex = 3
        Me.Label208.Text = "Aggregate Shape and Texture"
        Me.Label208.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label209
        '
        Me.Label209.Location = New System.Drawing.Point(8, 24)
        Me.Label209.Name = "Label209"
        Me.Label209.Size = New System.Drawing.Size(120, 16)
        Me.Label209.TabIndex = 0
        Me.Label209.Text = "Air Entrainment Effect"
        Me.Label209.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.nudpanelsgfine)
        Me.GroupBox13.Controls.Add(Me.Label210)
        Me.GroupBox13.Controls.Add(Me.nudpanelfineness)
        Me.GroupBox13.Controls.Add(Me.Label211)
        Me.GroupBox13.Controls.Add(Me.Label212)
        Me.GroupBox13.Controls.Add(Me.nudpaneldryrodded)
        Me.GroupBox13.Controls.Add(Me.Label213)
        Me.GroupBox13.Controls.Add(Me.nudpanelsgcoarse)
        Me.GroupBox13.Controls.Add(Me.Label214)
        Me.GroupBox13.Controls.Add(Me.nudpanelsgcement)
        Me.GroupBox13.Controls.Add(Me.Label215)
        Me.GroupBox13.Location = New System.Drawing.Point(12, 228)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(344, 150)
        Me.GroupBox13.TabIndex = 6
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Cement/Aggregate Properties"
        '
        'nudpanelsgfine
        '
        Me.nudpanelsgfine.DecimalPlaces = 2
        Me.nudpanelsgfine.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudpanelsgfine.Location = New System.Drawing.Point(256, 120)
        Me.nudpanelsgfine.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudpanelsgfine.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudpanelsgfine.Name = "nudpanelsgfine"
        Me.nudpanelsgfine.Size = New System.Drawing.Size(56, 20)
        Me.nudpanelsgfine.TabIndex = 10
        Me.nudpanelsgfine.Value = New Decimal(New Integer() {265, 0, 0, 131072})
        '
        'Label210
        '
        Me.Label210.Location = New System.Drawing.Point(8, 120)
        Me.Label210.Name = "Label210"
        Me.Label210.Size = New System.Drawing.Size(208, 16)
        Me.Label210.TabIndex = 9
        Me.Label210.Text = "Fine Aggregate Specific Gravity (SSD)"
        '
        'nudpanelfineness
        '
        Me.nudpanelfineness.DecimalPlaces = 2
        Me.nudpanelfineness.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudpanelfineness.Location = New System.Drawing.Point(256, 96)
        Me.nudpanelfineness.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudpanelfineness.Minimum = New Decimal(New Integer() {24, 0, 0, 65536})
        Me.nudpanelfineness.Name = "nudpanelfineness"
        Me.nudpanelfineness.Size = New System.Drawing.Size(56, 20)
        Me.nudpanelfineness.TabIndex = 8
        Me.nudpanelfineness.Value = New Decimal(New Integer() {26, 0, 0, 65536})
        '
        'Label211
        '
        Me.Label211.Location = New System.Drawing.Point(8, 96)
        Me.Label211.Name = "Label211"
        Me.Label211.Size = New System.Drawing.Size(208, 16)
        Me.Label211.TabIndex = 7
        Me.Label211.Text = "Fineness Modulus of Fine Aggregate"
        '
        'Label212
        '
        Me.Label212.AutoSize = True
        Me.Label212.Location = New System.Drawing.Point(312, 72)
        Me.Label212.Name = "Label212"
        Me.Label212.Size = New System.Drawing.Size(26, 13)
        Me.Label212.TabIndex = 6
        Me.Label212.Text = "lb/ft"
        '
        'nudpaneldryrodded
        '
        Me.nudpaneldryrodded.DecimalPlaces = 2
        Me.nudpaneldryrodded.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudpaneldryrodded.Location = New System.Drawing.Point(256, 72)
        Me.nudpaneldryrodded.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.nudpaneldryrodded.Minimum = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudpaneldryrodded.Name = "nudpaneldryrodded"
        Me.nudpaneldryrodded.Size = New System.Drawing.Size(56, 20)
        Me.nudpaneldryrodded.TabIndex = 5
        Me.nudpaneldryrodded.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label213
        '
        Me.Label213.Location = New System.Drawing.Point(8, 72)
        Me.Label213.Name = "Label213"
        Me.Label213.Size = New System.Drawing.Size(256, 32)
        Me.Label213.TabIndex = 4
        Me.Label213.Text = "Coarse Aggregate Oven-Dry-Rodded Unit Weight"
        '
        'nudpanelsgcoarse
        '
        Me.nudpanelsgcoarse.DecimalPlaces = 2
        Me.nudpanelsgcoarse.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudpanelsgcoarse.Location = New System.Drawing.Point(256, 48)
        Me.nudpanelsgcoarse.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudpanelsgcoarse.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudpanelsgcoarse.Name = "nudpanelsgcoarse"
        Me.nudpanelsgcoarse.Size = New System.Drawing.Size(56, 20)
        Me.nudpanelsgcoarse.TabIndex = 3
        Me.nudpanelsgcoarse.Value = New Decimal(New Integer() {265, 0, 0, 131072})
        '
        'Label214
        '
        Me.Label214.Location = New System.Drawing.Point(8, 48)
        Me.Label214.Name = "Label214"
        Me.Label214.Size = New System.Drawing.Size(216, 16)
        Me.Label214.TabIndex = 2
        Me.Label214.Text = "Coarse Aggregate Specific Gravity (SSD)"
        '
        'nudpanelsgcement
        '
        Me.nudpanelsgcement.DecimalPlaces = 2
        Me.nudpanelsgcement.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudpanelsgcement.Location = New System.Drawing.Point(256, 24)
        Me.nudpanelsgcement.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudpanelsgcement.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudpanelsgcement.Name = "nudpanelsgcement"
        Me.nudpanelsgcement.Size = New System.Drawing.Size(56, 20)
        Me.nudpanelsgcement.TabIndex = 1
        Me.nudpanelsgcement.Value = New Decimal(New Integer() {315, 0, 0, 131072})
        '
        'Label215
        '
        Me.Label215.Location = New System.Drawing.Point(8, 24)
        Me.Label215.Name = "Label215"
        Me.Label215.Size = New System.Drawing.Size(160, 16)
        Me.Label215.TabIndex = 0
        Me.Label215.Text = "Cement Specific Gravity"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.nudpanelsguffa)
        Me.GroupBox14.Controls.Add(Me.nudpanelsgsilica)
        Me.GroupBox14.Controls.Add(Me.nudpanelsgslag)
        Me.GroupBox14.Controls.Add(Me.nudpanelsgffa)
        Me.GroupBox14.Controls.Add(Me.nudpanelsgcfa)
        Me.GroupBox14.Controls.Add(Me.nudpaneluffa)
        Me.GroupBox14.Controls.Add(Me.nudpanelsilica)
        Me.GroupBox14.Controls.Add(Me.nudpanelslag)
        Me.GroupBox14.Controls.Add(Me.nudpanelffa)
        Me.GroupBox14.Controls.Add(Me.nudpanelcfa)
        Me.GroupBox14.Controls.Add(Me.Label216)
        Me.GroupBox14.Controls.Add(Me.Label217)
        Me.GroupBox14.Controls.Add(Me.Label218)
        Me.GroupBox14.Controls.Add(Me.Label219)
        Me.GroupBox14.Controls.Add(Me.Label220)
        Me.GroupBox14.Controls.Add(Me.Label221)
        Me.GroupBox14.Controls.Add(Me.Label222)
        Me.GroupBox14.Controls.Add(Me.Label223)
        Me.GroupBox14.Controls.Add(Me.Label224)
        Me.GroupBox14.Location = New System.Drawing.Point(260, 12)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(312, 208)
        Me.GroupBox14.TabIndex = 5
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Cementitious Materials"
        '
        'nudpanelsguffa
        '
        Me.nudpanelsguffa.DecimalPlaces = 2
        Me.nudpanelsguffa.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudpanelsguffa.Location = New System.Drawing.Point(224, 168)
        Me.nudpanelsguffa.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudpanelsguffa.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudpanelsguffa.Name = "nudpanelsguffa"
        Me.nudpanelsguffa.Size = New System.Drawing.Size(56, 20)
        Me.nudpanelsguffa.TabIndex = 18
        Me.nudpanelsguffa.Value = New Decimal(New Integer() {257, 0, 0, 131072})
        '
        'nudpanelsgsilica
        '
        Me.nudpanelsgsilica.DecimalPlaces = 2
        Me.nudpanelsgsilica.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudpanelsgsilica.Location = New System.Drawing.Point(224, 144)
        Me.nudpanelsgsilica.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudpanelsgsilica.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudpanelsgsilica.Name = "nudpanelsgsilica"
        Me.nudpanelsgsilica.Size = New System.Drawing.Size(56, 20)
        Me.nudpanelsgsilica.TabIndex = 15
        Me.nudpanelsgsilica.Value = New Decimal(New Integer() {22, 0, 0, 65536})
        '
        'nudpanelsgslag
        '
        Me.nudpanelsgslag.DecimalPlaces = 2
        Me.nudpanelsgslag.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudpanelsgslag.Location = New System.Drawing.Point(224, 120)
        Me.nudpanelsgslag.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudpanelsgslag.Name = "nudpanelsgslag"
        Me.nudpanelsgslag.Size = New System.Drawing.Size(56, 20)
        Me.nudpanelsgslag.TabIndex = 12
        Me.nudpanelsgslag.Value = New Decimal(New Integer() {287, 0, 0, 131072})
        '
        'nudpanelsgffa
        '
        Me.nudpanelsgffa.DecimalPlaces = 2
        Me.nudpanelsgffa.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudpanelsgffa.Location = New System.Drawing.Point(224, 96)
        Me.nudpanelsgffa.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudpanelsgffa.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudpanelsgffa.Name = "nudpanelsgffa"
        Me.nudpanelsgffa.Size = New System.Drawing.Size(56, 20)
        Me.nudpanelsgffa.TabIndex = 9
        Me.nudpanelsgffa.Value = New Decimal(New Integer() {24, 0, 0, 65536})
        '
        'nudpanelsgcfa
        '
        Me.nudpanelsgcfa.DecimalPlaces = 2
        Me.nudpanelsgcfa.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudpanelsgcfa.Location = New System.Drawing.Point(224, 72)
        Me.nudpanelsgcfa.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudpanelsgcfa.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudpanelsgcfa.Name = "nudpanelsgcfa"
        Me.nudpanelsgcfa.Size = New System.Drawing.Size(56, 20)
        Me.nudpanelsgcfa.TabIndex = 6
        Me.nudpanelsgcfa.Value = New Decimal(New Integer() {27, 0, 0, 65536})
        '
        'nudpaneluffa
        '
        Me.nudpaneluffa.DecimalPlaces = 1
        Me.nudpaneluffa.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudpaneluffa.Location = New System.Drawing.Point(120, 168)
        Me.nudpaneluffa.Name = "nudpaneluffa"
        Me.nudpaneluffa.Size = New System.Drawing.Size(56, 20)
        Me.nudpaneluffa.TabIndex = 17
        '
        'nudpanelsilica
        '
        Me.nudpanelsilica.DecimalPlaces = 1
        Me.nudpanelsilica.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudpanelsilica.Location = New System.Drawing.Point(120, 144)
        Me.nudpanelsilica.Name = "nudpanelsilica"
        Me.nudpanelsilica.Size = New System.Drawing.Size(56, 20)
        Me.nudpanelsilica.TabIndex = 14
        '
        'nudpanelslag
        '
        Me.nudpanelslag.DecimalPlaces = 1
        Me.nudpanelslag.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudpanelslag.Location = New System.Drawing.Point(120, 120)
        Me.nudpanelslag.Name = "nudpanelslag"
        Me.nudpanelslag.Size = New System.Drawing.Size(56, 20)
        Me.nudpanelslag.TabIndex = 11
        '
        'nudpanelffa
        '
        Me.nudpanelffa.DecimalPlaces = 1
        Me.nudpanelffa.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudpanelffa.Location = New System.Drawing.Point(120, 96)
        Me.nudpanelffa.Name = "nudpanelffa"
        Me.nudpanelffa.Size = New System.Drawing.Size(56, 20)
        Me.nudpanelffa.TabIndex = 8
        '
        'nudpanelcfa
        '
        Me.nudpanelcfa.DecimalPlaces = 1
        Me.nudpanelcfa.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudpanelcfa.Location = New System.Drawing.Point(120, 72)
        Me.nudpanelcfa.Name = "nudpanelcfa"
        Me.nudpanelcfa.Size = New System.Drawing.Size(56, 20)
        Me.nudpanelcfa.TabIndex = 5
        '
        'Label216
        '
        Me.Label216.Location = New System.Drawing.Point(16, 168)
        Me.Label216.Name = "Label216"
        Me.Label216.Size = New System.Drawing.Size(96, 16)
        Me.Label216.TabIndex = 16
        Me.Label216.Text = "Ultra Fine Fly Ash"
        '
        'Label217
        '
        Me.Label217.Location = New System.Drawing.Point(16, 144)
        Me.Label217.Name = "Label217"
        Me.Label217.Size = New System.Drawing.Size(96, 16)
        Me.Label217.TabIndex = 13
        Me.Label217.Text = "Silica Fume"
        '
        'Label218
        '
        Me.Label218.Location = New System.Drawing.Point(16, 120)
        Me.Label218.Name = "Label218"
        Me.Label218.Size = New System.Drawing.Size(96, 16)
        Me.Label218.TabIndex = 10
        Me.Label218.Text = "Grade 120 Slag"
        '
        'Label219
        '
        Me.Label219.Location = New System.Drawing.Point(16, 96)
        Me.Label219.Name = "Label219"
        Me.Label219.Size = New System.Drawing.Size(96, 16)
        Me.Label219.TabIndex = 7
        Me.Label219.Text = "Class F Fly Ash"
        '
        'Label220
        '
        Me.Label220.Location = New System.Drawing.Point(16, 72)
        Me.Label220.Name = "Label220"
        Me.Label220.Size = New System.Drawing.Size(96, 16)
        Me.Label220.TabIndex = 4
        Me.Label220.Text = "Class C Fly Ash"
        '
        'Label221
        '
        Me.Label221.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label221.Location = New System.Drawing.Point(216, 48)
        Me.Label221.Name = "Label221"
        Me.Label221.Size = New System.Drawing.Size(88, 16)
        Me.Label221.TabIndex = 3
        Me.Label221.Text = "Specific Gravity"
        '
        'Label222
        '
        Me.Label222.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label222.Location = New System.Drawing.Point(112, 48)
        Me.Label222.Name = "Label222"
        Me.Label222.Size = New System.Drawing.Size(96, 16)
        Me.Label222.TabIndex = 2
        Me.Label222.Text = "% Replacement"
        '
        'Label223
        '
        Me.Label223.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label223.Location = New System.Drawing.Point(24, 48)
        Me.Label223.Name = "Label223"
        Me.Label223.Size = New System.Drawing.Size(56, 16)
        Me.Label223.TabIndex = 1
        Me.Label223.Text = "Pozzolan"
        '
        'Label224
        '
        Me.Label224.Location = New System.Drawing.Point(8, 16)
        Me.Label224.Name = "Label224"
        Me.Label224.Size = New System.Drawing.Size(288, 32)
        Me.Label224.TabIndex = 0
        Me.Label224.Text = "Default percent replacement of cement (by weight) and specific gravity for each p" &
    "ozzolan "
        Me.Label224.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label22)
        Me.GroupBox15.Controls.Add(Me.cbopanelnumberstddevtests)
        Me.GroupBox15.Controls.Add(Me.cbopanelgradation)
        Me.GroupBox15.Controls.Add(Me.Label225)
        Me.GroupBox15.Controls.Add(Me.nudpanelstandarddeviation)
        Me.GroupBox15.Controls.Add(Me.Label226)
        Me.GroupBox15.Controls.Add(Me.Label227)
        Me.GroupBox15.Controls.Add(Me.Label229)
        Me.GroupBox15.Controls.Add(Me.Label230)
        Me.GroupBox15.Controls.Add(Me.nudpanelspecifiedstrength)
        Me.GroupBox15.Controls.Add(Me.Label231)
        Me.GroupBox15.Controls.Add(Me.Label232)
        Me.GroupBox15.Controls.Add(Me.nudpanelaircontent)
        Me.GroupBox15.Controls.Add(Me.Label233)
        Me.GroupBox15.Controls.Add(Me.Label234)
        Me.GroupBox15.Controls.Add(Me.nudpanelslump)
        Me.GroupBox15.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(240, 208)
        Me.GroupBox15.TabIndex = 4
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Basic Mixture Properties"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(18, 84)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(206, 32)
        Me.Label22.TabIndex = 20
        Me.Label22.Text = "Number of Tests Used to Determine Standard Deviation"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbopanelnumberstddevtests
        '
        Me.cbopanelnumberstddevtests.FormattingEnabled = True
        Me.cbopanelnumberstddevtests.Items.AddRange(New Object() {"Less than 15", "15-19", "20-24", "25-29", "30 or more"})
        Me.cbopanelnumberstddevtests.Location = New System.Drawing.Point(28, 117)
        Me.cbopanelnumberstddevtests.Name = "cbopanelnumberstddevtests"
        Me.cbopanelnumberstddevtests.Size = New System.Drawing.Size(193, 21)
        Me.cbopanelnumberstddevtests.TabIndex = 19
        '
        'cbopanelgradation
        '
        Me.cbopanelgradation.Items.AddRange(New Object() {"357", "4", "467", "5", "56", "57", "6", "67", "7", "8", "89"})
        Me.cbopanelgradation.Location = New System.Drawing.Point(170, 172)
        Me.cbopanelgradation.Name = "cbopanelgradation"
        Me.cbopanelgradation.Size = New System.Drawing.Size(64, 21)
        Me.cbopanelgradation.TabIndex = 15
        '
        'Label225
        '
        Me.Label225.Location = New System.Drawing.Point(7, 168)
        Me.Label225.Name = "Label225"
        Me.Label225.Size = New System.Drawing.Size(169, 33)
        Me.Label225.TabIndex = 14
        Me.Label225.Text = "ASTM C33 Grading classification of the coarse aggregate"
        Me.Label225.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudpanelstandarddeviation
        '
        Me.nudpanelstandarddeviation.Location = New System.Drawing.Point(153, 145)
        Me.nudpanelstandarddeviation.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudpanelstandarddeviation.Name = "nudpanelstandarddeviation"
        Me.nudpanelstandarddeviation.Size = New System.Drawing.Size(57, 20)
        Me.nudpanelstandarddeviation.TabIndex = 12
        Me.nudpanelstandarddeviation.Value = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudpanelstandarddeviation.Visible = False
        '
        'Label226
        '
        Me.Label226.AutoSize = True
        Me.Label226.Location = New System.Drawing.Point(213, 147)
        Me.Label226.Name = "Label226"
        Me.Label226.Size = New System.Drawing.Size(20, 13)
        Me.Label226.TabIndex = 13
        Me.Label226.Text = "psi"
        Me.Label226.Visible = False
        '
        'Label227
        '
        Me.Label227.Location = New System.Drawing.Point(8, 149)
        Me.Label227.Name = "Label227"
        Me.Label227.Size = New System.Drawing.Size(103, 16)
        Me.Label227.TabIndex = 11
        Me.Label227.Text = "Standard Deviation"
        Me.Label227.Visible = False
        '
        'Label229
        '
        Me.Label229.Location = New System.Drawing.Point(7, 55)
        Me.Label229.Name = "Label229"
        Me.Label229.Size = New System.Drawing.Size(80, 16)
        Me.Label229.TabIndex = 6
        Me.Label229.Text = "Specified f'c"
        '
        'Label230
        '
        Me.Label230.AutoSize = True
        Me.Label230.Location = New System.Drawing.Point(213, 55)
        Me.Label230.Name = "Label230"
        Me.Label230.Size = New System.Drawing.Size(20, 13)
        Me.Label230.TabIndex = 8
        Me.Label230.Text = "psi"
        '
        'nudpanelspecifiedstrength
        '
        Me.nudpanelspecifiedstrength.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudpanelspecifiedstrength.Location = New System.Drawing.Point(153, 55)
        Me.nudpanelspecifiedstrength.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.nudpanelspecifiedstrength.Minimum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudpanelspecifiedstrength.Name = "nudpanelspecifiedstrength"
        Me.nudpanelspecifiedstrength.Size = New System.Drawing.Size(54, 20)
        Me.nudpanelspecifiedstrength.TabIndex = 7
        Me.nudpanelspecifiedstrength.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'Label231
        '
        Me.Label231.Location = New System.Drawing.Point(8, 35)
        Me.Label231.Name = "Label231"
        Me.Label231.Size = New System.Drawing.Size(72, 16)
        Me.Label231.TabIndex = 3
        Me.Label231.Text = "Air Content"
        '
        'Label232
        '
        Me.Label232.Location = New System.Drawing.Point(216, 35)
        Me.Label232.Name = "Label232"
        Me.Label232.Size = New System.Drawing.Size(16, 24)
        Me.Label232.TabIndex = 5
        Me.Label232.Text = "%"
        '
        'nudpanelaircontent
        '
        Me.nudpanelaircontent.DecimalPlaces = 2
        Me.nudpanelaircontent.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudpanelaircontent.Location = New System.Drawing.Point(152, 35)
        Me.nudpanelaircontent.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudpanelaircontent.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudpanelaircontent.Name = "nudpanelaircontent"
        Me.nudpanelaircontent.Size = New System.Drawing.Size(56, 20)
        Me.nudpanelaircontent.TabIndex = 4
        Me.nudpanelaircontent.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label233
        '
        Me.Label233.Location = New System.Drawing.Point(8, 16)
        Me.Label233.Name = "Label233"
        Me.Label233.Size = New System.Drawing.Size(72, 16)
        Me.Label233.TabIndex = 0
        Me.Label233.Text = "Slump"
        '
        'Label234
        '
        Me.Label234.Location = New System.Drawing.Point(216, 16)
        Me.Label234.Name = "Label234"
        Me.Label234.Size = New System.Drawing.Size(16, 24)
        Me.Label234.TabIndex = 2
        Me.Label234.Text = "in"
        '
        'nudpanelslump
        '
        Me.nudpanelslump.DecimalPlaces = 2
        Me.nudpanelslump.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudpanelslump.Location = New System.Drawing.Point(152, 16)
        Me.nudpanelslump.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.nudpanelslump.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudpanelslump.Name = "nudpanelslump"
        Me.nudpanelslump.Size = New System.Drawing.Size(56, 20)
        Me.nudpanelslump.TabIndex = 1
        Me.nudpanelslump.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'tabtemperature
        '
        Me.tabtemperature.Controls.Add(Me.GroupBox1)
        Me.tabtemperature.Location = New System.Drawing.Point(4, 40)
        Me.tabtemperature.Name = "tabtemperature"
        Me.tabtemperature.Size = New System.Drawing.Size(924, 457)
        Me.tabtemperature.TabIndex = 6
        Me.tabtemperature.Text = "Material Temperature Inputs"
        Me.tabtemperature.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label121)
        Me.GroupBox1.Controls.Add(Me.Label122)
        Me.GroupBox1.Controls.Add(Me.Label123)
        Me.GroupBox1.Controls.Add(Me.Label124)
        Me.GroupBox1.Controls.Add(Me.lblunits5)
        Me.GroupBox1.Controls.Add(Me.lblunits4)
        Me.GroupBox1.Controls.Add(Me.lblunits3)
        Me.GroupBox1.Controls.Add(Me.lblunits2)
        Me.GroupBox1.Controls.Add(Me.lblunits1)
        Me.GroupBox1.Controls.Add(Me.nudfineabsorption)
        Me.GroupBox1.Controls.Add(Me.nudcoarseabsorption)
        Me.GroupBox1.Controls.Add(Me.nudfinemoisture)
        Me.GroupBox1.Controls.Add(Me.nudcoarsemoisture)
        Me.GroupBox1.Controls.Add(Me.nudfinetemp)
        Me.GroupBox1.Controls.Add(Me.nudcoarsetemp)
        Me.GroupBox1.Controls.Add(Me.nudice)
        Me.GroupBox1.Controls.Add(Me.nudwatertemperature)
        Me.GroupBox1.Controls.Add(Me.nudcementtemp)
        Me.GroupBox1.Controls.Add(Me.lblfineabsorption)
        Me.GroupBox1.Controls.Add(Me.lblcoarseabsorption)
        Me.GroupBox1.Controls.Add(Me.lblfinepercentmoist)
        Me.GroupBox1.Controls.Add(Me.lblcoarsepercentmoist)
        Me.GroupBox1.Controls.Add(Me.lblfinetemp)
        Me.GroupBox1.Controls.Add(Me.lblcoarsetemp)
        Me.GroupBox1.Controls.Add(Me.lbliceamount)
        Me.GroupBox1.Controls.Add(Me.Label120)
        Me.GroupBox1.Controls.Add(Me.lblcementtemp)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(296, 332)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Temperature Inputs for Concrete Fresh Temperature Estimations"
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Location = New System.Drawing.Point(267, 222)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(15, 13)
        Me.Label121.TabIndex = 23
        Me.Label121.Text = "%"
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Location = New System.Drawing.Point(267, 194)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(15, 13)
        Me.Label122.TabIndex = 20
        Me.Label122.Text = "%"
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(267, 173)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(15, 13)
        Me.Label123.TabIndex = 17
        Me.Label123.Text = "%"
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(267, 146)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(15, 13)
        Me.Label124.TabIndex = 14
        Me.Label124.Text = "%"
        '
        'lblunits5
        '
        Me.lblunits5.AutoSize = True
        Me.lblunits5.Location = New System.Drawing.Point(267, 125)
        Me.lblunits5.Name = "lblunits5"
        Me.lblunits5.Size = New System.Drawing.Size(17, 13)
        Me.lblunits5.TabIndex = 11
        Me.lblunits5.Text = "°F"
        '
        'lblunits4
        '
        Me.lblunits4.AutoSize = True
        Me.lblunits4.Location = New System.Drawing.Point(267, 97)
        Me.lblunits4.Name = "lblunits4"
        Me.lblunits4.Size = New System.Drawing.Size(17, 13)
        Me.lblunits4.TabIndex = 8
        Me.lblunits4.Text = "°F"
        '
        'lblunits3
        '
        Me.lblunits3.AutoSize = True
        Me.lblunits3.Location = New System.Drawing.Point(267, 250)
        Me.lblunits3.Name = "lblunits3"
        Me.lblunits3.Size = New System.Drawing.Size(24, 13)
        Me.lblunits3.TabIndex = 26
        Me.lblunits3.Text = "pcy"
        '
        'lblunits2
        '
        Me.lblunits2.AutoSize = True
        Me.lblunits2.Location = New System.Drawing.Point(267, 72)
        Me.lblunits2.Name = "lblunits2"
        Me.lblunits2.Size = New System.Drawing.Size(17, 13)
        Me.lblunits2.TabIndex = 5
        Me.lblunits2.Text = "°F"
        '
        'lblunits1
        '
        Me.lblunits1.AutoSize = True
        Me.lblunits1.Location = New System.Drawing.Point(267, 49)
        Me.lblunits1.Name = "lblunits1"
        Me.lblunits1.Size = New System.Drawing.Size(17, 13)
        Me.lblunits1.TabIndex = 2
        Me.lblunits1.Text = "°F"
        '
        'nudfineabsorption
        '
        Me.nudfineabsorption.Location = New System.Drawing.Point(200, 215)
        Me.nudfineabsorption.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudfineabsorption.Name = "nudfineabsorption"
        Me.nudfineabsorption.Size = New System.Drawing.Size(64, 20)
        Me.nudfineabsorption.TabIndex = 22
        '
        'nudcoarseabsorption
        '
        Me.nudcoarseabsorption.Location = New System.Drawing.Point(200, 187)
        Me.nudcoarseabsorption.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudcoarseabsorption.Name = "nudcoarseabsorption"
        Me.nudcoarseabsorption.Size = New System.Drawing.Size(64, 20)
        Me.nudcoarseabsorption.TabIndex = 19
        '
        'nudfinemoisture
        '
        Me.nudfinemoisture.Location = New System.Drawing.Point(200, 166)
        Me.nudfinemoisture.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudfinemoisture.Name = "nudfinemoisture"
        Me.nudfinemoisture.Size = New System.Drawing.Size(64, 20)
        Me.nudfinemoisture.TabIndex = 16
        '
        'nudcoarsemoisture
        '
        Me.nudcoarsemoisture.Location = New System.Drawing.Point(200, 139)
        Me.nudcoarsemoisture.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudcoarsemoisture.Name = "nudcoarsemoisture"
        Me.nudcoarsemoisture.Size = New System.Drawing.Size(64, 20)
        Me.nudcoarsemoisture.TabIndex = 13
        '
        'nudfinetemp
        '
        Me.nudfinetemp.Location = New System.Drawing.Point(200, 118)
        Me.nudfinetemp.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudfinetemp.Minimum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.nudfinetemp.Name = "nudfinetemp"
        Me.nudfinetemp.Size = New System.Drawing.Size(64, 20)
        Me.nudfinetemp.TabIndex = 10
        Me.nudfinetemp.Value = New Decimal(New Integer() {32, 0, 0, 0})
        '
        'nudcoarsetemp
        '
        Me.nudcoarsetemp.Location = New System.Drawing.Point(200, 90)
        Me.nudcoarsetemp.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudcoarsetemp.Minimum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.nudcoarsetemp.Name = "nudcoarsetemp"
        Me.nudcoarsetemp.Size = New System.Drawing.Size(64, 20)
        Me.nudcoarsetemp.TabIndex = 7
        Me.nudcoarsetemp.Value = New Decimal(New Integer() {32, 0, 0, 0})
        '
        'nudice
        '
        Me.nudice.Location = New System.Drawing.Point(200, 243)
        Me.nudice.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudice.Name = "nudice"
        Me.nudice.Size = New System.Drawing.Size(64, 20)
        Me.nudice.TabIndex = 25
        '
        'nudwatertemperature
        '
        Me.nudwatertemperature.Location = New System.Drawing.Point(200, 64)
        Me.nudwatertemperature.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudwatertemperature.Minimum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.nudwatertemperature.Name = "nudwatertemperature"
        Me.nudwatertemperature.Size = New System.Drawing.Size(64, 20)
        Me.nudwatertemperature.TabIndex = 4
        Me.nudwatertemperature.Value = New Decimal(New Integer() {32, 0, 0, 0})
        '
        'nudcementtemp
        '
        Me.nudcementtemp.Location = New System.Drawing.Point(200, 40)
        Me.nudcementtemp.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudcementtemp.Minimum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.nudcementtemp.Name = "nudcementtemp"
        Me.nudcementtemp.Size = New System.Drawing.Size(64, 20)
        Me.nudcementtemp.TabIndex = 1
        Me.nudcementtemp.Value = New Decimal(New Integer() {32, 0, 0, 0})
        '
        'lblfineabsorption
        '
        Me.lblfineabsorption.Location = New System.Drawing.Point(13, 215)
        Me.lblfineabsorption.Name = "lblfineabsorption"
        Me.lblfineabsorption.Size = New System.Drawing.Size(184, 16)
        Me.lblfineabsorption.TabIndex = 21
        Me.lblfineabsorption.Text = "Fine Aggregate Absorption"
        '
        'lblcoarseabsorption
        '
        Me.lblcoarseabsorption.Location = New System.Drawing.Point(13, 187)
        Me.lblcoarseabsorption.Name = "lblcoarseabsorption"
        Me.lblcoarseabsorption.Size = New System.Drawing.Size(184, 32)
        Me.lblcoarseabsorption.TabIndex = 18
        Me.lblcoarseabsorption.Text = "Coarse Aggregate Absorption"
        '
        'lblfinepercentmoist
        '
        Me.lblfinepercentmoist.Location = New System.Drawing.Point(13, 166)
        Me.lblfinepercentmoist.Name = "lblfinepercentmoist"
        Me.lblfinepercentmoist.Size = New System.Drawing.Size(160, 32)
        Me.lblfinepercentmoist.TabIndex = 15
        Me.lblfinepercentmoist.Text = "Fine Aggregate Moisture"
        '
        'lblcoarsepercentmoist
        '
        Me.lblcoarsepercentmoist.Location = New System.Drawing.Point(13, 139)
        Me.lblcoarsepercentmoist.Name = "lblcoarsepercentmoist"
        Me.lblcoarsepercentmoist.Size = New System.Drawing.Size(160, 32)
        Me.lblcoarsepercentmoist.TabIndex = 12
        Me.lblcoarsepercentmoist.Text = "Coarse Aggregate Moisture"
        '
        'lblfinetemp
        '
        Me.lblfinetemp.Location = New System.Drawing.Point(13, 118)
        Me.lblfinetemp.Name = "lblfinetemp"
        Me.lblfinetemp.Size = New System.Drawing.Size(169, 32)
        Me.lblfinetemp.TabIndex = 9
        Me.lblfinetemp.Text = "Fine Aggregate Temperature"
        '
        'lblcoarsetemp
        '
        Me.lblcoarsetemp.Location = New System.Drawing.Point(13, 90)
        Me.lblcoarsetemp.Name = "lblcoarsetemp"
        Me.lblcoarsetemp.Size = New System.Drawing.Size(169, 32)
        Me.lblcoarsetemp.TabIndex = 6
        Me.lblcoarsetemp.Text = "Coarse Aggregate Temperature"
        '
        'lbliceamount
        '
        Me.lbliceamount.Location = New System.Drawing.Point(20, 243)
        Me.lbliceamount.Name = "lbliceamount"
        Me.lbliceamount.Size = New System.Drawing.Size(112, 31)
        Me.lbliceamount.TabIndex = 24
        Me.lbliceamount.Text = "Amount of Ice"
        '
        'Label120
        '
        Me.Label120.Location = New System.Drawing.Point(16, 64)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(112, 32)
        Me.Label120.TabIndex = 3
        Me.Label120.Text = "Water Temperature"
        '
        'lblcementtemp
        '
        Me.lblcementtemp.Location = New System.Drawing.Point(16, 40)
        Me.lblcementtemp.Name = "lblcementtemp"
        Me.lblcementtemp.Size = New System.Drawing.Size(184, 32)
        Me.lblcementtemp.TabIndex = 0
        Me.lblcementtemp.Text = "Cementitious Material Temperature"
        '
        'tabenvironment
        '
        Me.tabenvironment.Controls.Add(Me.cbotemppointsperyear)
        Me.tabenvironment.Controls.Add(Me.lblnumtempperyear)
        Me.tabenvironment.Location = New System.Drawing.Point(4, 40)
        Me.tabenvironment.Name = "tabenvironment"
        Me.tabenvironment.Size = New System.Drawing.Size(924, 457)
        Me.tabenvironment.TabIndex = 8
        Me.tabenvironment.Text = "Environment Inputs"
        Me.tabenvironment.UseVisualStyleBackColor = True
        '
        'cbotemppointsperyear
        '
        Me.cbotemppointsperyear.Items.AddRange(New Object() {"12", "24", "52", "365"})
        Me.cbotemppointsperyear.Location = New System.Drawing.Point(140, 21)
        Me.cbotemppointsperyear.Name = "cbotemppointsperyear"
        Me.cbotemppointsperyear.Size = New System.Drawing.Size(53, 21)
        Me.cbotemppointsperyear.TabIndex = 9
        Me.cbotemppointsperyear.Text = "12"
        '
        'lblnumtempperyear
        '
        Me.lblnumtempperyear.Location = New System.Drawing.Point(7, 21)
        Me.lblnumtempperyear.Name = "lblnumtempperyear"
        Me.lblnumtempperyear.Size = New System.Drawing.Size(126, 28)
        Me.lblnumtempperyear.TabIndex = 8
        Me.lblnumtempperyear.Text = "Number of Temperature Points Per Year"
        '
        'tabbridgedecks
        '
        Me.tabbridgedecks.Controls.Add(Me.GroupBox5)
        Me.tabbridgedecks.Location = New System.Drawing.Point(4, 40)
        Me.tabbridgedecks.Name = "tabbridgedecks"
        Me.tabbridgedecks.Size = New System.Drawing.Size(924, 457)
        Me.tabbridgedecks.TabIndex = 9
        Me.tabbridgedecks.Text = "Decks, Pavements & Precasat"
        Me.tabbridgedecks.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cboprecastbeamtype)
        Me.GroupBox5.Controls.Add(Me.lblprecasttype)
        Me.GroupBox5.Controls.Add(Me.cbobridgedecktype)
        Me.GroupBox5.Controls.Add(Me.lblbridgedecktype)
        Me.GroupBox5.Location = New System.Drawing.Point(13, 7)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(334, 89)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Default Shape"
        '
        'cboprecastbeamtype
        '
        Me.cboprecastbeamtype.Location = New System.Drawing.Point(153, 49)
        Me.cboprecastbeamtype.Name = "cboprecastbeamtype"
        Me.cboprecastbeamtype.Size = New System.Drawing.Size(167, 21)
        Me.cboprecastbeamtype.TabIndex = 3
        '
        'lblprecasttype
        '
        Me.lblprecasttype.Location = New System.Drawing.Point(7, 49)
        Me.lblprecasttype.Name = "lblprecasttype"
        Me.lblprecasttype.Size = New System.Drawing.Size(126, 20)
        Me.lblprecasttype.TabIndex = 2
        Me.lblprecasttype.Text = "Precast Beam Type"
        '
        'cbobridgedecktype
        '
        Me.cbobridgedecktype.Location = New System.Drawing.Point(153, 14)
        Me.cbobridgedecktype.Name = "cbobridgedecktype"
        Me.cbobridgedecktype.Size = New System.Drawing.Size(169, 21)
        Me.cbobridgedecktype.TabIndex = 1
        '
        'lblbridgedecktype
        '
        Me.lblbridgedecktype.Location = New System.Drawing.Point(8, 16)
        Me.lblbridgedecktype.Name = "lblbridgedecktype"
        Me.lblbridgedecktype.Size = New System.Drawing.Size(100, 23)
        Me.lblbridgedecktype.TabIndex = 0
        Me.lblbridgedecktype.Text = "Bridge Deck Type"
        '
        'tabcorrosion
        '
        Me.tabcorrosion.Controls.Add(Me.frachlorideexposure)
        Me.tabcorrosion.Controls.Add(Me.frabarrier)
        Me.tabcorrosion.Controls.Add(Me.frapaneldiffusion)
        Me.tabcorrosion.Controls.Add(Me.frareinforcement)
        Me.tabcorrosion.Location = New System.Drawing.Point(4, 40)
        Me.tabcorrosion.Name = "tabcorrosion"
        Me.tabcorrosion.Size = New System.Drawing.Size(924, 457)
        Me.tabcorrosion.TabIndex = 12
        Me.tabcorrosion.Text = "Corrosion Inputs"
        Me.tabcorrosion.UseVisualStyleBackColor = True
        '
        'frachlorideexposure
        '
        Me.frachlorideexposure.Controls.Add(Me.cboexposureclass)
        Me.frachlorideexposure.Controls.Add(Me.lblexposureclass)
        Me.frachlorideexposure.Controls.Add(Me.lblagefirstexposureunits)
        Me.frachlorideexposure.Controls.Add(Me.nudagefirstexposure)
        Me.frachlorideexposure.Controls.Add(Me.lblagefirstexposure)
        Me.frachlorideexposure.Location = New System.Drawing.Point(13, 215)
        Me.frachlorideexposure.Name = "frachlorideexposure"
        Me.frachlorideexposure.Size = New System.Drawing.Size(396, 103)
        Me.frachlorideexposure.TabIndex = 27
        Me.frachlorideexposure.TabStop = False
        Me.frachlorideexposure.Text = "Chloride Exposure"
        '
        'cboexposureclass
        '
        Me.cboexposureclass.Location = New System.Drawing.Point(159, 27)
        Me.cboexposureclass.Name = "cboexposureclass"
        Me.cboexposureclass.Size = New System.Drawing.Size(219, 21)
        Me.cboexposureclass.TabIndex = 12
        '
        'lblexposureclass
        '
        Me.lblexposureclass.AutoSize = True
        Me.lblexposureclass.Location = New System.Drawing.Point(6, 27)
        Me.lblexposureclass.Name = "lblexposureclass"
        Me.lblexposureclass.Size = New System.Drawing.Size(79, 13)
        Me.lblexposureclass.TabIndex = 11
        Me.lblexposureclass.Text = "Exposure Class"
        '
        'lblagefirstexposureunits
        '
        Me.lblagefirstexposureunits.Location = New System.Drawing.Point(344, 62)
        Me.lblagefirstexposureunits.Name = "lblagefirstexposureunits"
        Me.lblagefirstexposureunits.Size = New System.Drawing.Size(29, 15)
        Me.lblagefirstexposureunits.TabIndex = 3
        Me.lblagefirstexposureunits.Text = "days"
        '
        'nudagefirstexposure
        '
        Me.nudagefirstexposure.Location = New System.Drawing.Point(285, 62)
        Me.nudagefirstexposure.Maximum = New Decimal(New Integer() {730, 0, 0, 0})
        Me.nudagefirstexposure.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudagefirstexposure.Name = "nudagefirstexposure"
        Me.nudagefirstexposure.Size = New System.Drawing.Size(53, 20)
        Me.nudagefirstexposure.TabIndex = 2
        Me.nudagefirstexposure.Value = New Decimal(New Integer() {28, 0, 0, 0})
        '
        'lblagefirstexposure
        '
        Me.lblagefirstexposure.Location = New System.Drawing.Point(6, 64)
        Me.lblagefirstexposure.Name = "lblagefirstexposure"
        Me.lblagefirstexposure.Size = New System.Drawing.Size(290, 35)
        Me.lblagefirstexposure.TabIndex = 0
        Me.lblagefirstexposure.Text = "Cast-in-Place Concrete Age at Start of Chloride Exposure"
        '
        'frabarrier
        '
        Me.frabarrier.Controls.Add(Me.cbobarrier)
        Me.frabarrier.Controls.Add(Me.Label235)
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
        Me.frabarrier.Location = New System.Drawing.Point(415, 9)
        Me.frabarrier.Name = "frabarrier"
        Me.frabarrier.Size = New System.Drawing.Size(349, 200)
        Me.frabarrier.TabIndex = 26
        Me.frabarrier.TabStop = False
        Me.frabarrier.Text = "Barrier Protection Methods"
        '
        'cbobarrier
        '
        Me.cbobarrier.Items.AddRange(New Object() {"Black Steel", "Epoxy Coated Steel", "316 Stainless Steel"})
        Me.cbobarrier.Location = New System.Drawing.Point(174, 22)
        Me.cbobarrier.Name = "cbobarrier"
        Me.cbobarrier.Size = New System.Drawing.Size(150, 21)
        Me.cbobarrier.TabIndex = 35
        '
        'Label235
        '
        Me.Label235.Location = New System.Drawing.Point(6, 25)
        Me.Label235.Name = "Label235"
        Me.Label235.Size = New System.Drawing.Size(195, 27)
        Me.Label235.TabIndex = 36
        Me.Label235.Text = "Type of Barrier Method Used"
        '
        'lblsealerreapplicationunits
        '
        Me.lblsealerreapplicationunits.Location = New System.Drawing.Point(286, 166)
        Me.lblsealerreapplicationunits.Name = "lblsealerreapplicationunits"
        Me.lblsealerreapplicationunits.Size = New System.Drawing.Size(46, 14)
        Me.lblsealerreapplicationunits.TabIndex = 34
        Me.lblsealerreapplicationunits.Text = "years"
        '
        'nudsealerreapplication
        '
        Me.nudsealerreapplication.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudsealerreapplication.Location = New System.Drawing.Point(226, 166)
        Me.nudsealerreapplication.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudsealerreapplication.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudsealerreapplication.Name = "nudsealerreapplication"
        Me.nudsealerreapplication.Size = New System.Drawing.Size(53, 20)
        Me.nudsealerreapplication.TabIndex = 33
        Me.nudsealerreapplication.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'lblsealerreapplication
        '
        Me.lblsealerreapplication.Location = New System.Drawing.Point(13, 168)
        Me.lblsealerreapplication.Name = "lblsealerreapplication"
        Me.lblsealerreapplication.Size = New System.Drawing.Size(155, 20)
        Me.lblsealerreapplication.TabIndex = 32
        Me.lblsealerreapplication.Text = "Sealer Reapplication Period"
        '
        'lblsealerdegradationunits
        '
        Me.lblsealerdegradationunits.Location = New System.Drawing.Point(286, 134)
        Me.lblsealerdegradationunits.Name = "lblsealerdegradationunits"
        Me.lblsealerdegradationunits.Size = New System.Drawing.Size(46, 14)
        Me.lblsealerdegradationunits.TabIndex = 31
        Me.lblsealerdegradationunits.Text = "years"
        '
        'nudsealerdegradation
        '
        Me.nudsealerdegradation.Location = New System.Drawing.Point(226, 134)
        Me.nudsealerdegradation.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudsealerdegradation.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudsealerdegradation.Name = "nudsealerdegradation"
        Me.nudsealerdegradation.Size = New System.Drawing.Size(53, 20)
        Me.nudsealerdegradation.TabIndex = 30
        Me.nudsealerdegradation.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'lblsealerdegradation
        '
        Me.lblsealerdegradation.Location = New System.Drawing.Point(13, 136)
        Me.lblsealerdegradation.Name = "lblsealerdegradation"
        Me.lblsealerdegradation.Size = New System.Drawing.Size(146, 20)
        Me.lblsealerdegradation.TabIndex = 29
        Me.lblsealerdegradation.Text = "Sealer Degradation Period"
        '
        'lblmembranedegradationunits
        '
        Me.lblmembranedegradationunits.Location = New System.Drawing.Point(285, 87)
        Me.lblmembranedegradationunits.Name = "lblmembranedegradationunits"
        Me.lblmembranedegradationunits.Size = New System.Drawing.Size(46, 14)
        Me.lblmembranedegradationunits.TabIndex = 28
        Me.lblmembranedegradationunits.Text = "years"
        '
        'nudmembranedegradation
        '
        Me.nudmembranedegradation.Location = New System.Drawing.Point(225, 92)
        Me.nudmembranedegradation.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudmembranedegradation.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudmembranedegradation.Name = "nudmembranedegradation"
        Me.nudmembranedegradation.Size = New System.Drawing.Size(53, 20)
        Me.nudmembranedegradation.TabIndex = 27
        Me.nudmembranedegradation.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'lblmembranedegradation
        '
        Me.lblmembranedegradation.Location = New System.Drawing.Point(13, 86)
        Me.lblmembranedegradation.Name = "lblmembranedegradation"
        Me.lblmembranedegradation.Size = New System.Drawing.Size(188, 44)
        Me.lblmembranedegradation.TabIndex = 26
        Me.lblmembranedegradation.Text = "Time from End of Warranty to Complete Degradation of Membrane"
        '
        'lblwarrantyperiodunits
        '
        Me.lblwarrantyperiodunits.Location = New System.Drawing.Point(285, 55)
        Me.lblwarrantyperiodunits.Name = "lblwarrantyperiodunits"
        Me.lblwarrantyperiodunits.Size = New System.Drawing.Size(46, 14)
        Me.lblwarrantyperiodunits.TabIndex = 25
        Me.lblwarrantyperiodunits.Text = "years"
        '
        'nudwarrantyperiod
        '
        Me.nudwarrantyperiod.Location = New System.Drawing.Point(226, 60)
        Me.nudwarrantyperiod.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudwarrantyperiod.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudwarrantyperiod.Name = "nudwarrantyperiod"
        Me.nudwarrantyperiod.Size = New System.Drawing.Size(53, 20)
        Me.nudwarrantyperiod.TabIndex = 24
    End Sub
End Class
