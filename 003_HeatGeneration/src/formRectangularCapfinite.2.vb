Imports System.Math
Imports System.ComponentModel
Imports System.Data.OleDb

Partial Public Class formRectangularCapfinite
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend4 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend5 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea6 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend6 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formRectangularCapfinite))
        Me.cmdexportexcel = New System.Windows.Forms.Button()
        Me.cmdback = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabmixchecks = New System.Windows.Forms.TabPage()
        Me.Listresults = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.tabmaturity = New System.Windows.Forms.TabPage()
        Me.Chtmature = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabmaxmin = New System.Windows.Forms.TabPage()
        Me.Chtmaxmin = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabcompstrength = New System.Windows.Forms.TabPage()
        Me.lblentercompstrength = New System.Windows.Forms.Label()
        Me.Chtfc = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabsteelCl = New System.Windows.Forms.TabPage()
        Me.Chtsteel = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabcrackingrisk = New System.Windows.Forms.TabPage()
        Me.Chtcrack = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.pancrackingrisklabels = New System.Windows.Forms.Panel()
        Me.lblcrackingriskexplanation = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tabthermocouple = New System.Windows.Forms.TabPage()
        Me.cmdexportthermocouple = New System.Windows.Forms.Button()
        Me.chtthermocouple = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.PointSelectionControl1 = New UserControls.PointSelectionControl()
        Me.frachoseanimate = New System.Windows.Forms.GroupBox()
        Me.radcompstrength = New System.Windows.Forms.RadioButton()
        Me.radmaturity = New System.Windows.Forms.RadioButton()
        Me.radtemp = New System.Windows.Forms.RadioButton()
        Me.cmdstop = New System.Windows.Forms.Button()
        Me.cmdanimate = New System.Windows.Forms.Button()
        Me.prgcalculating = New System.Windows.Forms.ProgressBar()
        Me.lblcalculating = New System.Windows.Forms.Label()
        Me.cmdcomparison = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.tabmixchecks.SuspendLayout()
        Me.tabmaturity.SuspendLayout()
        CType(Me.Chtmature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabmaxmin.SuspendLayout()
        CType(Me.Chtmaxmin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabcompstrength.SuspendLayout()
        CType(Me.Chtfc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabsteelCl.SuspendLayout()
        CType(Me.Chtsteel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabcrackingrisk.SuspendLayout()
        CType(Me.Chtcrack, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pancrackingrisklabels.SuspendLayout()
        Me.tabthermocouple.SuspendLayout()
        CType(Me.chtthermocouple, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frachoseanimate.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdexportexcel
        '
        Me.cmdexportexcel.Location = New System.Drawing.Point(806, 583)
        Me.cmdexportexcel.Name = "cmdexportexcel"
        Me.cmdexportexcel.Size = New System.Drawing.Size(104, 40)
        Me.cmdexportexcel.TabIndex = 5
        Me.cmdexportexcel.Text = "Export Temp. Data"
        '
        'cmdback
        '
        Me.cmdback.Location = New System.Drawing.Point(686, 583)
        Me.cmdback.Name = "cmdback"
        Me.cmdback.Size = New System.Drawing.Size(104, 40)
        Me.cmdback.TabIndex = 4
        Me.cmdback.Text = "Back to Inputs"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabmixchecks)
        Me.TabControl1.Controls.Add(Me.tabmaturity)
        Me.TabControl1.Controls.Add(Me.tabmaxmin)
        Me.TabControl1.Controls.Add(Me.tabcompstrength)
        Me.TabControl1.Controls.Add(Me.tabsteelCl)
        Me.TabControl1.Controls.Add(Me.tabcrackingrisk)
        Me.TabControl1.Controls.Add(Me.tabthermocouple)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(914, 569)
        Me.TabControl1.TabIndex = 0
        '
        'tabmixchecks
        '
        Me.tabmixchecks.Controls.Add(Me.Listresults)
        Me.tabmixchecks.Location = New System.Drawing.Point(4, 22)
        Me.tabmixchecks.Name = "tabmixchecks"
        Me.tabmixchecks.Size = New System.Drawing.Size(906, 543)
        Me.tabmixchecks.TabIndex = 0
        Me.tabmixchecks.Text = "Mix Checks"
        Me.tabmixchecks.UseVisualStyleBackColor = True
        '
        'Listresults
        '
        Me.Listresults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.Listresults.GridLines = True
        Me.Listresults.Location = New System.Drawing.Point(14, 26)
        Me.Listresults.Name = "Listresults"
        Me.Listresults.Size = New System.Drawing.Size(884, 514)
        Me.Listresults.TabIndex = 0
        Me.Listresults.UseCompatibleStateImageBehavior = False
        Me.Listresults.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Parameter"
        Me.ColumnHeader1.Width = 708
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Value"
        Me.ColumnHeader2.Width = 85
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Units"
        Me.ColumnHeader3.Width = 70
        '
        'tabmaturity
        '
        Me.tabmaturity.Controls.Add(Me.Chtmature)
        Me.tabmaturity.Location = New System.Drawing.Point(4, 22)
        Me.tabmaturity.Name = "tabmaturity"
        Me.tabmaturity.Size = New System.Drawing.Size(906, 543)
        Me.tabmaturity.TabIndex = 3
        Me.tabmaturity.Text = "Maturity"
        Me.tabmaturity.UseVisualStyleBackColor = True
        Me.tabmaturity.Visible = False
        '
        'Chtmature
        '
        ChartArea1.Name = "ChartArea1"
        Me.Chtmature.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.Chtmature.Legends.Add(Legend1)
        Me.Chtmature.Location = New System.Drawing.Point(3, 3)
        Me.Chtmature.Name = "Chtmature"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chtmature.Series.Add(Series1)
        Me.Chtmature.Size = New System.Drawing.Size(895, 537)
        Me.Chtmature.TabIndex = 2
        Me.Chtmature.Text = "Chart2"
        '
        'tabmaxmin
        '
        Me.tabmaxmin.Controls.Add(Me.Chtmaxmin)
        Me.tabmaxmin.Location = New System.Drawing.Point(4, 22)
        Me.tabmaxmin.Name = "tabmaxmin"
        Me.tabmaxmin.Size = New System.Drawing.Size(906, 543)
        Me.tabmaxmin.TabIndex = 2
        Me.tabmaxmin.Text = "Max-Min graph"
        Me.tabmaxmin.UseVisualStyleBackColor = True
        Me.tabmaxmin.Visible = False
        '
        'Chtmaxmin
        '
        ChartArea2.Name = "ChartArea1"
        Me.Chtmaxmin.ChartAreas.Add(ChartArea2)
        Legend2.Name = "Legend1"
        Me.Chtmaxmin.Legends.Add(Legend2)
        Me.Chtmaxmin.Location = New System.Drawing.Point(3, 15)
        Me.Chtmaxmin.Name = "Chtmaxmin"
        Series2.ChartArea = "ChartArea1"
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Me.Chtmaxmin.Series.Add(Series2)
        Me.Chtmaxmin.Size = New System.Drawing.Size(895, 510)
        Me.Chtmaxmin.TabIndex = 1
        Me.Chtmaxmin.Text = "Chart2"
        '
        'tabcompstrength
        '
        Me.tabcompstrength.Controls.Add(Me.lblentercompstrength)
        Me.tabcompstrength.Controls.Add(Me.Chtfc)
        Me.tabcompstrength.Location = New System.Drawing.Point(4, 22)
        Me.tabcompstrength.Name = "tabcompstrength"
        Me.tabcompstrength.Size = New System.Drawing.Size(906, 543)
        Me.tabcompstrength.TabIndex = 4
        Me.tabcompstrength.Text = "Compressive Strength"
        Me.tabcompstrength.UseVisualStyleBackColor = True
        Me.tabcompstrength.Visible = False
        '
        'lblentercompstrength
        '
        Me.lblentercompstrength.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblentercompstrength.ForeColor = System.Drawing.Color.Red
        Me.lblentercompstrength.Location = New System.Drawing.Point(16, 112)
        Me.lblentercompstrength.Name = "lblentercompstrength"
        Me.lblentercompstrength.Size = New System.Drawing.Size(864, 312)
        Me.lblentercompstrength.TabIndex = 1
        Me.lblentercompstrength.Text = "To Calculate the Compressive Strength of the cap, enter strength parameters in the Material Inputs Screen"
        '
        'Chtfc
        '
        ChartArea3.Name = "ChartArea1"
        Me.Chtfc.ChartAreas.Add(ChartArea3)
        Legend3.Name = "Legend1"
        Me.Chtfc.Legends.Add(Legend3)
        Me.Chtfc.Location = New System.Drawing.Point(3, 3)
        Me.Chtfc.Name = "Chtfc"
        Series3.ChartArea = "ChartArea1"
        Series3.Legend = "Legend1"
        Series3.Name = "Series1"
        Me.Chtfc.Series.Add(Series3)
        Me.Chtfc.Size = New System.Drawing.Size(895, 526)
        Me.Chtfc.TabIndex = 3
        Me.Chtfc.Text = "Chart2"
        '
        'tabsteelCl
        '
        Me.tabsteelCl.Controls.Add(Me.Chtsteel)
        Me.tabsteelCl.Location = New System.Drawing.Point(4, 22)
        Me.tabsteelCl.Name = "tabsteelCl"
        Me.tabsteelCl.Size = New System.Drawing.Size(906, 543)
        Me.tabsteelCl.TabIndex = 6
        Me.tabsteelCl.Text = "Steel Cl Conc."
        Me.tabsteelCl.UseVisualStyleBackColor = True
        '
        'Chtsteel
        '
        ChartArea4.Name = "ChartArea1"
        Me.Chtsteel.ChartAreas.Add(ChartArea4)
        Legend4.Name = "Legend1"
        Me.Chtsteel.Legends.Add(Legend4)
        Me.Chtsteel.Location = New System.Drawing.Point(3, 3)
        Me.Chtsteel.Name = "Chtsteel"
        Series4.ChartArea = "ChartArea1"
        Series4.Legend = "Legend1"
        Series4.Name = "Series1"
        Me.Chtsteel.Series.Add(Series4)
        Me.Chtsteel.Size = New System.Drawing.Size(895, 537)
        Me.Chtsteel.TabIndex = 4
        Me.Chtsteel.Text = "Chart2"
        '
        'tabcrackingrisk
        '
        Me.tabcrackingrisk.Controls.Add(Me.Chtcrack)
        Me.tabcrackingrisk.Controls.Add(Me.pancrackingrisklabels)
        Me.tabcrackingrisk.Location = New System.Drawing.Point(4, 22)
        Me.tabcrackingrisk.Name = "tabcrackingrisk"
        Me.tabcrackingrisk.Size = New System.Drawing.Size(906, 543)
        Me.tabcrackingrisk.TabIndex = 5
        Me.tabcrackingrisk.Text = "Cracking Probability Index"
        Me.tabcrackingrisk.UseVisualStyleBackColor = True
        '
        'Chtcrack
        '
        ChartArea5.Name = "ChartArea1"
        Me.Chtcrack.ChartAreas.Add(ChartArea5)
        Legend5.Name = "Legend1"
        Me.Chtcrack.Legends.Add(Legend5)
        Me.Chtcrack.Location = New System.Drawing.Point(4, 9)
        Me.Chtcrack.Name = "Chtcrack"
        Series5.ChartArea = "ChartArea1"
        Series5.Legend = "Legend1"
        Series5.Name = "Series1"
        Me.Chtcrack.Series.Add(Series5)
        Me.Chtcrack.Size = New System.Drawing.Size(895, 510)
        Me.Chtcrack.TabIndex = 10
        Me.Chtcrack.Text = "Chart2"
        '
        'pancrackingrisklabels
        '
        Me.pancrackingrisklabels.BackColor = System.Drawing.Color.DarkBlue
        Me.pancrackingrisklabels.Controls.Add(Me.lblcrackingriskexplanation)
        Me.pancrackingrisklabels.Controls.Add(Me.Label3)
        Me.pancrackingrisklabels.Controls.Add(Me.Label4)
        Me.pancrackingrisklabels.Controls.Add(Me.Label5)
        Me.pancrackingrisklabels.Controls.Add(Me.Label6)
        Me.pancrackingrisklabels.Controls.Add(Me.Label7)
        Me.pancrackingrisklabels.Location = New System.Drawing.Point(4, 484)
        Me.pancrackingrisklabels.Name = "pancrackingrisklabels"
        Me.pancrackingrisklabels.Size = New System.Drawing.Size(894, 56)
        Me.pancrackingrisklabels.TabIndex = 9
        '
        'lblcrackingriskexplanation
        '
        Me.lblcrackingriskexplanation.AutoSize = True
        Me.lblcrackingriskexplanation.ForeColor = System.Drawing.SystemColors.Control
        Me.lblcrackingriskexplanation.Location = New System.Drawing.Point(248, 22)
        Me.lblcrackingriskexplanation.Name = "lblcrackingriskexplanation"
        Me.lblcrackingriskexplanation.Size = New System.Drawing.Size(639, 13)
        Me.lblcrackingriskexplanation.TabIndex = 10
        Me.lblcrackingriskexplanation.Text = "The blue line is the Maximum Temperature Difference and the bars are the Cracking Probability Index according to the scale on the left"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.LimeGreen
        Me.Label3.Location = New System.Drawing.Point(117, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Green = Low"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Yellow
        Me.Label4.Location = New System.Drawing.Point(117, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Yellow = Medium"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Orange
        Me.Label5.Location = New System.Drawing.Point(15, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Orange = High"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(15, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Red = Very High"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Label7.Location = New System.Drawing.Point(15, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(198, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Cracking Probability Index Classifications"
        '
        'tabthermocouple
        '
        Me.tabthermocouple.Controls.Add(Me.cmdexportthermocouple)
        Me.tabthermocouple.Controls.Add(Me.chtthermocouple)
        Me.tabthermocouple.Controls.Add(Me.PointSelectionControl1)
        Me.tabthermocouple.Location = New System.Drawing.Point(4, 22)
        Me.tabthermocouple.Name = "tabthermocouple"
        Me.tabthermocouple.Size = New System.Drawing.Size(906, 543)
        Me.tabthermocouple.TabIndex = 7
        Me.tabthermocouple.Text = "Thermocouple Points"
        Me.tabthermocouple.UseVisualStyleBackColor = True
        '
        'cmdexportthermocouple
        '
        Me.cmdexportthermocouple.Location = New System.Drawing.Point(678, 495)
        Me.cmdexportthermocouple.Name = "cmdexportthermocouple"
        Me.cmdexportthermocouple.Size = New System.Drawing.Size(117, 33)
        Me.cmdexportthermocouple.TabIndex = 11
        Me.cmdexportthermocouple.Text = "Export Thermocouple"
        Me.cmdexportthermocouple.UseVisualStyleBackColor = True
        '
        'chtthermocouple
        '
        ChartArea6.Name = "ChartArea1"
        Me.chtthermocouple.ChartAreas.Add(ChartArea6)
        Legend6.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend6.Name = "Legend1"
        Me.chtthermocouple.Legends.Add(Legend6)
        Me.chtthermocouple.Location = New System.Drawing.Point(551, 3)
        Me.chtthermocouple.Name = "chtthermocouple"
        Series6.ChartArea = "ChartArea1"
        Series6.Legend = "Legend1"
        Series6.Name = "Series1"
        Me.chtthermocouple.Series.Add(Series6)
        Me.chtthermocouple.Size = New System.Drawing.Size(347, 429)
        Me.chtthermocouple.TabIndex = 3
        '
        'PointSelectionControl1
        '
        Me.PointSelectionControl1.Coeff_columnHeightLarge = 0.0R
        Me.PointSelectionControl1.Coeff_columnHeightSmall = 0.0R
        Me.PointSelectionControl1.Coeff_columnWidthLarge = 0.0R
        Me.PointSelectionControl1.Coeff_columnWidthSmall = 0.0R
        Me.PointSelectionControl1.Location = New System.Drawing.Point(3, 3)
        Me.PointSelectionControl1.Name = "PointSelectionControl1"
        Me.PointSelectionControl1.Size = New System.Drawing.Size(543, 522)
        Me.PointSelectionControl1.TabIndex = 0
        '
        'frachoseanimate
        '
        Me.frachoseanimate.Controls.Add(Me.radcompstrength)
        Me.frachoseanimate.Controls.Add(Me.radmaturity)
        Me.frachoseanimate.Controls.Add(Me.radtemp)
        Me.frachoseanimate.Location = New System.Drawing.Point(560, 296)
        Me.frachoseanimate.Name = "frachoseanimate"
        Me.frachoseanimate.Size = New System.Drawing.Size(224, 144)
        Me.frachoseanimate.TabIndex = 2
        Me.frachoseanimate.TabStop = False
        Me.frachoseanimate.Text = "What to animate?"
        '
        'radcompstrength
        '
        Me.radcompstrength.Location = New System.Drawing.Point(8, 88)
        Me.radcompstrength.Name = "radcompstrength"
        Me.radcompstrength.Size = New System.Drawing.Size(104, 24)
        Me.radcompstrength.TabIndex = 2
        Me.radcompstrength.Text = "Comp. Strength"
        '
        'radmaturity
        '
        Me.radmaturity.Location = New System.Drawing.Point(8, 56)
        Me.radmaturity.Name = "radmaturity"
        Me.radmaturity.Size = New System.Drawing.Size(104, 24)
        Me.radmaturity.TabIndex = 1
        Me.radmaturity.Text = "Maturity"
        '
        'radtemp
        '
        Me.radtemp.Checked = True
        Me.radtemp.Location = New System.Drawing.Point(8, 24)
        Me.radtemp.Name = "radtemp"
        Me.radtemp.Size = New System.Drawing.Size(104, 24)
        Me.radtemp.TabIndex = 0
        Me.radtemp.TabStop = True
        Me.radtemp.Text = "Temperature"
        '
        'cmdstop
        '
        Me.cmdstop.Location = New System.Drawing.Point(792, 320)
        Me.cmdstop.Name = "cmdstop"
        Me.cmdstop.Size = New System.Drawing.Size(96, 40)
        Me.cmdstop.TabIndex = 3
        Me.cmdstop.Text = "Stop Animation"
        '
        'cmdanimate
        '
        Me.cmdanimate.Location = New System.Drawing.Point(792, 392)
        Me.cmdanimate.Name = "cmdanimate"
        Me.cmdanimate.Size = New System.Drawing.Size(96, 40)
        Me.cmdanimate.TabIndex = 4
        Me.cmdanimate.Text = "Animate"
        '
        'prgcalculating
        '
        Me.prgcalculating.Location = New System.Drawing.Point(201, 592)
        Me.prgcalculating.Name = "prgcalculating"
        Me.prgcalculating.Size = New System.Drawing.Size(266, 14)
        Me.prgcalculating.TabIndex = 2
        '
        'lblcalculating
        '
        Me.lblcalculating.AutoSize = True
        Me.lblcalculating.Location = New System.Drawing.Point(23, 592)
        Me.lblcalculating.Name = "lblcalculating"
        Me.lblcalculating.Size = New System.Drawing.Size(59, 13)
        Me.lblcalculating.TabIndex = 1
        Me.lblcalculating.Text = "Calculating"
        '
        'cmdcomparison
        '
        Me.cmdcomparison.Location = New System.Drawing.Point(534, 583)
        Me.cmdcomparison.Name = "cmdcomparison"
        Me.cmdcomparison.Size = New System.Drawing.Size(104, 40)
        Me.cmdcomparison.TabIndex = 3
        Me.cmdcomparison.Text = "Show Comparison Chart"
        '
        'formRectangularCapfinite
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(934, 637)
        Me.Controls.Add(Me.cmdcomparison)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdback)
        Me.Controls.Add(Me.cmdexportexcel)
        Me.Controls.Add(Me.lblcalculating)
        Me.Controls.Add(Me.prgcalculating)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formRectangularCapfinite"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rectangular Bent Cap Temperatures"
        Me.TabControl1.ResumeLayout(False)
        Me.tabmixchecks.ResumeLayout(False)
        Me.tabmaturity.ResumeLayout(False)
        CType(Me.Chtmature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabmaxmin.ResumeLayout(False)
        CType(Me.Chtmaxmin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabcompstrength.ResumeLayout(False)
        CType(Me.Chtfc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabsteelCl.ResumeLayout(False)
        CType(Me.Chtsteel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabcrackingrisk.ResumeLayout(False)
        CType(Me.Chtcrack, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pancrackingrisklabels.ResumeLayout(False)
        Me.pancrackingrisklabels.PerformLayout()
        Me.tabthermocouple.ResumeLayout(False)
        CType(Me.chtthermocouple, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frachoseanimate.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    ''' <summary>
    ''' When programclose is True the close is cancelled and the form only hidden, so the same
    ''' instance and its results stay available; otherwise it really closes.
    ''' </summary>
    Private Sub frmrectcapfinite_closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If formtoc.frmGeneral.programclose = True Then
            e.Cancel = True
            formtoc.frmrectcapfinite.Hide()
        Else
            e.Cancel = False
        End If
    End Sub

    ''' <summary>
    ''' Hides instead of closing, so the calculated results survive a return from the input screens.
    ''' </summary>
    Private Sub cmdback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdback.Click
        Me.Hide()
        formtoc.frmGeneral.showprintbutton = False
        formtoc.frminputcheck.Show()
    End Sub

    Private Sub formRectangularCapfinite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load is raised only the first time the form is shown, and hiding it does not raise Load
        ' again, so the timer handler is attached once for each instance of the form.
        AddHandler delaytimer.Elapsed, AddressOf ondelaytimer
        ' The core and edge points are reset to the defaults held on frmGeneral whenever a new
        ' instance of the form loads.
        corepoint = formtoc.frmGeneral.deffrmRectCapFiniteCorePoint
        edgepoint = formtoc.frmGeneral.deffrmRectCapFiniteEdgePoint
    End Sub

    ''' <summary>
    ''' Only the numeric position comes from the worker; the label text is applied once per change
    ''' of the changelabel flag.
    ''' </summary>
    Public Sub backgroundCalculator_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        ' ProgressPercentage is used as a raw step count, not a percentage, and must fall between
        ' 1 and Maximum or setting Value throws.
        prgcalculating.Value = e.ProgressPercentage
        If changelabel = True Then
            ' The worker raises ProgressChanged on the UI thread that created it, so the label and
            ' progress bar can be updated here directly.
            lblcalculating.Text = calculationlabel
            changelabel = False
        End If
    End Sub

    ''' <summary>
    ''' The range comes from totaltime, so totaltime must already hold its value before this runs
    ''' and before the worker reports any progress.
    ''' </summary>
    Public Sub intializeprogressbar()
        ' A minimum of 1 means a progress report of 0 is out of range.
        prgcalculating.Minimum = 1
        prgcalculating.Value = 1
        prgcalculating.Step = 1
        ' One step per hour: totaltime 7 gives a maximum of 168.
        prgcalculating.Maximum = (totaltime) * 24
    End Sub

    Public Sub finitedifference()
        ' These three buttons are disabled before the worker starts, so they cannot be used during
        ' a run.
        cmdanimate.Enabled = False
        cmdexportexcel.Enabled = False
        cmdcomparison.Enabled = False
        ' Upper bounds are inclusive and ReDim clears old values: 3 days gives 73 hourly rows of 4
        ' columns and 4 cloud entries.
        ReDim newweatherdata(24 * formtoc.frmenvironment.days, 3)
        ReDim newclouddata(formtoc.frmenvironment.days)
        ' A NullReferenceException from any step below is caught and ignored, and the steps after
        ' it are skipped; if getweatherdata throws, the worker is never started.
        Try
            ' Runs on the UI thread, after the arrays are resized and before the worker starts.
            getweatherdata()
            lblcalculating.Visible = True
            prgcalculating.Visible = True
            ' A new worker per run; the handlers are attached here because none use Handles.
            backgroundCalculator = New BackgroundWorker
            backgroundCalculator.WorkerReportsProgress = True
            backgroundCalculator.WorkerSupportsCancellation = True
            AddHandler backgroundCalculator.DoWork, AddressOf backgroundcalculator_DoWork
            AddHandler backgroundCalculator.ProgressChanged, AddressOf backgroundCalculator_ProgressChanged
            AddHandler backgroundCalculator.RunWorkerCompleted, AddressOf backgroundCalculator_RunWorkerCompleted
            ' RunWorkerAsync returns at once; DoWork then runs on a pool thread, and the results
            ' come back through RunWorkerCompleted.
            backgroundCalculator.RunWorkerAsync()
        Catch ex As NullReferenceException
        Finally
        End Try
    End Sub

    Public Sub stopthreadcalculate()
        ' Any exception raised while requesting cancellation is swallowed, so calling this method
        ' never throws.
        Try
            ' No worker exists before the first run; CancelAsync only raises CancellationPending
            ' for DoWork to check.
            If IsNothing(backgroundCalculator) = True Then
            Else
                backgroundCalculator.CancelAsync()
            End If
        Catch
        Finally
        End Try
    End Sub

End Class
