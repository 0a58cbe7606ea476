Imports GeneralMatrix
Imports System.Math
Imports System.Timers
Partial Public Class formrectcolumnfinite
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea7 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend7 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend4 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend5 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea6 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend6 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea8 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend8 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea9 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend9 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series9 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formrectcolumnfinite))
        Me.cmdexportexcel = New System.Windows.Forms.Button()
        Me.cmdback = New System.Windows.Forms.Button()
        Me.prgcalculating = New System.Windows.Forms.ProgressBar()
        Me.lblcalculating = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Chart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabthermocouple = New System.Windows.Forms.TabPage()
        Me.cmdexportthermocouple = New System.Windows.Forms.Button()
        Me.chtthermocouple = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.PointSelectionControl1 = New UserControls.PointSelectionControl()
        Me.tabcrackingrisk = New System.Windows.Forms.TabPage()
        Me.Chtcrack = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.pancrackingrisklabels = New System.Windows.Forms.Panel()
        Me.cmdexporttensilestrength = New System.Windows.Forms.Button()
        Me.cmdexportstress = New System.Windows.Forms.Button()
        Me.lblcrackingriskexplanation = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tabchlorideatsteel = New System.Windows.Forms.TabPage()
        Me.Chtsteel = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabcompstrength = New System.Windows.Forms.TabPage()
        Me.Chtfc = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.lblentercompstrength = New System.Windows.Forms.Label()
        Me.tabmaturity = New System.Windows.Forms.TabPage()
        Me.Chtmature = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabmaxmin = New System.Windows.Forms.TabPage()
        Me.Chtmaxmin = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabmixchecks = New System.Windows.Forms.TabPage()
        Me.Listresults = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.cmdcomparison = New System.Windows.Forms.Button()
        Me.Panel2.SuspendLayout()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabthermocouple.SuspendLayout()
        CType(Me.chtthermocouple, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabcrackingrisk.SuspendLayout()
        CType(Me.Chtcrack, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pancrackingrisklabels.SuspendLayout()
        Me.tabchlorideatsteel.SuspendLayout()
        CType(Me.Chtsteel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabcompstrength.SuspendLayout()
        CType(Me.Chtfc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabmaturity.SuspendLayout()
        CType(Me.Chtmature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabmaxmin.SuspendLayout()
        CType(Me.Chtmaxmin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabmixchecks.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdexportexcel
        '
        Me.cmdexportexcel.Location = New System.Drawing.Point(792, 581)
        Me.cmdexportexcel.Name = "cmdexportexcel"
        Me.cmdexportexcel.Size = New System.Drawing.Size(104, 40)
        Me.cmdexportexcel.TabIndex = 5
        Me.cmdexportexcel.Text = "Export Temp. Data"
        '
        'cmdback
        '
        Me.cmdback.Location = New System.Drawing.Point(672, 581)
        Me.cmdback.Name = "cmdback"
        Me.cmdback.Size = New System.Drawing.Size(104, 40)
        Me.cmdback.TabIndex = 4
        Me.cmdback.Text = "Back to Inputs"
        '
        'prgcalculating
        '
        Me.prgcalculating.Location = New System.Drawing.Point(213, 591)
        Me.prgcalculating.Name = "prgcalculating"
        Me.prgcalculating.Size = New System.Drawing.Size(266, 14)
        Me.prgcalculating.TabIndex = 2
        '
        'lblcalculating
        '
        Me.lblcalculating.AutoSize = True
        Me.lblcalculating.Location = New System.Drawing.Point(12, 592)
        Me.lblcalculating.Name = "lblcalculating"
        Me.lblcalculating.Size = New System.Drawing.Size(59, 13)
        Me.lblcalculating.TabIndex = 1
        Me.lblcalculating.Text = "Calculating"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.Chart2)
        Me.Panel2.Location = New System.Drawing.Point(8, 592)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(911, 621)
        Me.Panel2.TabIndex = 6
        Me.Panel2.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(321, 550)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Chart2
        '
        ChartArea3.Name = "ChartArea1"
        Me.Chart2.ChartAreas.Add(ChartArea3)
        Legend3.Name = "Legend1"
        Me.Chart2.Legends.Add(Legend3)
        Me.Chart2.Location = New System.Drawing.Point(55, 47)
        Me.Chart2.Name = "Chart2"
        Series3.ChartArea = "ChartArea1"
        Series3.Legend = "Legend1"
        Series3.Name = "Series1"
        Me.Chart2.Series.Add(Series3)
        Me.Chart2.Size = New System.Drawing.Size(801, 472)
        Me.Chart2.TabIndex = 2
        '
        'tabthermocouple
        '
        Me.tabthermocouple.Controls.Add(Me.cmdexportthermocouple)
        Me.tabthermocouple.Controls.Add(Me.chtthermocouple)
        Me.tabthermocouple.Controls.Add(Me.PointSelectionControl1)
        Me.tabthermocouple.Location = New System.Drawing.Point(4, 22)
        Me.tabthermocouple.Name = "tabthermocouple"
        Me.tabthermocouple.Size = New System.Drawing.Size(898, 549)
        Me.tabthermocouple.TabIndex = 7
        Me.tabthermocouple.Text = "Thermocouple Points"
        Me.tabthermocouple.UseVisualStyleBackColor = True
        '
        'cmdexportthermocouple
        '
        Me.cmdexportthermocouple.Location = New System.Drawing.Point(678, 495)
        Me.cmdexportthermocouple.Name = "cmdexportthermocouple"
        Me.cmdexportthermocouple.Size = New System.Drawing.Size(117, 33)
        Me.cmdexportthermocouple.TabIndex = 3
        Me.cmdexportthermocouple.Text = "Export Thermocouple"
        Me.cmdexportthermocouple.UseVisualStyleBackColor = True
        '
        'chtthermocouple
        '
        ChartArea7.Name = "ChartArea1"
        Me.chtthermocouple.ChartAreas.Add(ChartArea7)
        Legend7.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend7.Name = "Legend1"
        Me.chtthermocouple.Legends.Add(Legend7)
        Me.chtthermocouple.Location = New System.Drawing.Point(548, 26)
        Me.chtthermocouple.Name = "chtthermocouple"
        Series7.ChartArea = "ChartArea1"
        Series7.Legend = "Legend1"
        Series7.Name = "Series1"
        Me.chtthermocouple.Series.Add(Series7)
        Me.chtthermocouple.Size = New System.Drawing.Size(347, 429)
        Me.chtthermocouple.TabIndex = 2
        '
        'PointSelectionControl1
        '
        Me.PointSelectionControl1.Coeff_columnHeightLarge = 0.0R
        Me.PointSelectionControl1.Coeff_columnHeightSmall = 0.0R
        Me.PointSelectionControl1.Coeff_columnWidthLarge = 0.0R
        Me.PointSelectionControl1.Coeff_columnWidthSmall = 0.0R
        Me.PointSelectionControl1.Location = New System.Drawing.Point(3, 3)
        Me.PointSelectionControl1.Name = "PointSelectionControl1"
        Me.PointSelectionControl1.Size = New System.Drawing.Size(543, 540)
        Me.PointSelectionControl1.TabIndex = 1
        '
        'tabcrackingrisk
        '
        Me.tabcrackingrisk.Controls.Add(Me.Chtcrack)
        Me.tabcrackingrisk.Controls.Add(Me.pancrackingrisklabels)
        Me.tabcrackingrisk.Location = New System.Drawing.Point(4, 22)
        Me.tabcrackingrisk.Name = "tabcrackingrisk"
        Me.tabcrackingrisk.Padding = New System.Windows.Forms.Padding(3)
        Me.tabcrackingrisk.Size = New System.Drawing.Size(898, 549)
        Me.tabcrackingrisk.TabIndex = 5
        Me.tabcrackingrisk.Text = "Cracking Probability Index"
        Me.tabcrackingrisk.UseVisualStyleBackColor = True
        '
        'Chtcrack
        '
        ChartArea4.Name = "ChartArea1"
        Me.Chtcrack.ChartAreas.Add(ChartArea4)
        Legend4.Name = "Legend1"
        Me.Chtcrack.Legends.Add(Legend4)
        Me.Chtcrack.Location = New System.Drawing.Point(6, 5)
        Me.Chtcrack.Name = "Chtcrack"
        Series4.ChartArea = "ChartArea1"
        Series4.Legend = "Legend1"
        Series4.Name = "Series1"
        Me.Chtcrack.Series.Add(Series4)
        Me.Chtcrack.Size = New System.Drawing.Size(886, 466)
        Me.Chtcrack.TabIndex = 11
        Me.Chtcrack.Text = "Chart2"
        '
        'pancrackingrisklabels
        '
        Me.pancrackingrisklabels.BackColor = System.Drawing.Color.DarkBlue
        Me.pancrackingrisklabels.Controls.Add(Me.cmdexporttensilestrength)
        Me.pancrackingrisklabels.Controls.Add(Me.cmdexportstress)
        Me.pancrackingrisklabels.Controls.Add(Me.lblcrackingriskexplanation)
        Me.pancrackingrisklabels.Controls.Add(Me.Label3)
        Me.pancrackingrisklabels.Controls.Add(Me.Label4)
        Me.pancrackingrisklabels.Controls.Add(Me.Label5)
        Me.pancrackingrisklabels.Controls.Add(Me.Label6)
        Me.pancrackingrisklabels.Controls.Add(Me.Label7)
        Me.pancrackingrisklabels.Location = New System.Drawing.Point(3, 477)
        Me.pancrackingrisklabels.Name = "pancrackingrisklabels"
        Me.pancrackingrisklabels.Size = New System.Drawing.Size(889, 56)
        Me.pancrackingrisklabels.TabIndex = 7
        '
        'cmdexporttensilestrength
        '
        Me.cmdexporttensilestrength.BackColor = System.Drawing.Color.OliveDrab
        Me.cmdexporttensilestrength.Location = New System.Drawing.Point(693, 9)
        Me.cmdexporttensilestrength.Name = "cmdexporttensilestrength"
        Me.cmdexporttensilestrength.Size = New System.Drawing.Size(91, 44)
        Me.cmdexporttensilestrength.TabIndex = 11
        Me.cmdexporttensilestrength.Text = "Export tensile strength"
        Me.cmdexporttensilestrength.UseVisualStyleBackColor = False
        Me.cmdexporttensilestrength.Visible = False
        '
        'cmdexportstress
        '
        Me.cmdexportstress.BackColor = System.Drawing.Color.OliveDrab
        Me.cmdexportstress.Location = New System.Drawing.Point(790, 9)
        Me.cmdexportstress.Name = "cmdexportstress"
        Me.cmdexportstress.Size = New System.Drawing.Size(91, 44)
        Me.cmdexportstress.TabIndex = 8
        Me.cmdexportstress.Text = "Export stress"
        Me.cmdexportstress.UseVisualStyleBackColor = False
        Me.cmdexportstress.Visible = False
        '
        'lblcrackingriskexplanation
        '
        Me.lblcrackingriskexplanation.AutoSize = True
        Me.lblcrackingriskexplanation.ForeColor = System.Drawing.SystemColors.Control
        Me.lblcrackingriskexplanation.Location = New System.Drawing.Point(230, 22)
        Me.lblcrackingriskexplanation.Name = "lblcrackingriskexplanation"
        Me.lblcrackingriskexplanation.Size = New System.Drawing.Size(639, 13)
        Me.lblcrackingriskexplanation.TabIndex = 10
        Me.lblcrackingriskexplanation.Text = "The blue line is the Maximum Temperature Difference and the bars are the Cracking" & _
    " Probability Index according to the scale on the left"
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
        'tabchlorideatsteel
        '
        Me.tabchlorideatsteel.Controls.Add(Me.Chtsteel)
        Me.tabchlorideatsteel.Location = New System.Drawing.Point(4, 22)
        Me.tabchlorideatsteel.Name = "tabchlorideatsteel"
        Me.tabchlorideatsteel.Size = New System.Drawing.Size(898, 549)
        Me.tabchlorideatsteel.TabIndex = 6
        Me.tabchlorideatsteel.Text = "Cl Conc. at Steel"
        Me.tabchlorideatsteel.UseVisualStyleBackColor = True
        '
        'Chtsteel
        '
        ChartArea5.Name = "ChartArea1"
        Me.Chtsteel.ChartAreas.Add(ChartArea5)
        Legend5.Name = "Legend1"
        Me.Chtsteel.Legends.Add(Legend5)
        Me.Chtsteel.Location = New System.Drawing.Point(3, 3)
        Me.Chtsteel.Name = "Chtsteel"
        Series5.ChartArea = "ChartArea1"
        Series5.Legend = "Legend1"
        Series5.Name = "Series1"
        Me.Chtsteel.Series.Add(Series5)
        Me.Chtsteel.Size = New System.Drawing.Size(892, 543)
        Me.Chtsteel.TabIndex = 4
        Me.Chtsteel.Text = "Chart2"
        '
        'tabcompstrength
        '
        Me.tabcompstrength.BackColor = System.Drawing.Color.Transparent
        Me.tabcompstrength.Controls.Add(Me.Chtfc)
        Me.tabcompstrength.Controls.Add(Me.lblentercompstrength)
        Me.tabcompstrength.Location = New System.Drawing.Point(4, 22)
        Me.tabcompstrength.Name = "tabcompstrength"
        Me.tabcompstrength.Size = New System.Drawing.Size(898, 549)
        Me.tabcompstrength.TabIndex = 4
        Me.tabcompstrength.Text = "Compressive Strength"
        Me.tabcompstrength.UseVisualStyleBackColor = True
        '
        'Chtfc
        '
        ChartArea6.Name = "ChartArea1"
        Me.Chtfc.ChartAreas.Add(ChartArea6)
        Legend6.Name = "Legend1"
        Me.Chtfc.Legends.Add(Legend6)
        Me.Chtfc.Location = New System.Drawing.Point(3, 3)
        Me.Chtfc.Name = "Chtfc"
        Series6.ChartArea = "ChartArea1"
        Series6.Legend = "Legend1"
        Series6.Name = "Series1"
        Me.Chtfc.Series.Add(Series6)
        Me.Chtfc.Size = New System.Drawing.Size(892, 543)
        Me.Chtfc.TabIndex = 3
        Me.Chtfc.Text = "Chart2"
        '
        'lblentercompstrength
        '
        Me.lblentercompstrength.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblentercompstrength.ForeColor = System.Drawing.Color.Red
        Me.lblentercompstrength.Location = New System.Drawing.Point(16, 112)
        Me.lblentercompstrength.Name = "lblentercompstrength"
        Me.lblentercompstrength.Size = New System.Drawing.Size(864, 312)
        Me.lblentercompstrength.TabIndex = 1
        Me.lblentercompstrength.Text = "To Calculate the Compressive Strength of the column, enter strength parameters in" & _
    " the Material Inputs Screen"
        '
        'tabmaturity
        '
        Me.tabmaturity.BackColor = System.Drawing.Color.Transparent
        Me.tabmaturity.Controls.Add(Me.Chtmature)
        Me.tabmaturity.Location = New System.Drawing.Point(4, 22)
        Me.tabmaturity.Name = "tabmaturity"
        Me.tabmaturity.Size = New System.Drawing.Size(898, 549)
        Me.tabmaturity.TabIndex = 3
        Me.tabmaturity.Text = "Maturity"
        Me.tabmaturity.UseVisualStyleBackColor = True
        '
        'Chtmature
        '
        ChartArea8.Name = "ChartArea1"
        Me.Chtmature.ChartAreas.Add(ChartArea8)
        Legend8.Name = "Legend1"
        Me.Chtmature.Legends.Add(Legend8)
        Me.Chtmature.Location = New System.Drawing.Point(3, 3)
        Me.Chtmature.Name = "Chtmature"
        Series8.ChartArea = "ChartArea1"
        Series8.Legend = "Legend1"
        Series8.Name = "Series1"
        Me.Chtmature.Series.Add(Series8)
        Me.Chtmature.Size = New System.Drawing.Size(892, 546)
        Me.Chtmature.TabIndex = 2
        Me.Chtmature.Text = "Chart2"
        '
        'tabmaxmin
        '
        Me.tabmaxmin.BackColor = System.Drawing.Color.Transparent
        Me.tabmaxmin.Controls.Add(Me.Chtmaxmin)
        Me.tabmaxmin.Location = New System.Drawing.Point(4, 22)
        Me.tabmaxmin.Name = "tabmaxmin"
        Me.tabmaxmin.Size = New System.Drawing.Size(898, 549)
        Me.tabmaxmin.TabIndex = 2
        Me.tabmaxmin.Text = "Max-Min graph"
        Me.tabmaxmin.UseVisualStyleBackColor = True
        '
        'Chtmaxmin
        '
        ChartArea9.Name = "ChartArea1"
        Me.Chtmaxmin.ChartAreas.Add(ChartArea9)
        Legend9.Name = "Legend1"
        Me.Chtmaxmin.Legends.Add(Legend9)
        Me.Chtmaxmin.Location = New System.Drawing.Point(3, 3)
        Me.Chtmaxmin.Name = "Chtmaxmin"
        Series9.ChartArea = "ChartArea1"
        Series9.Legend = "Legend1"
        Series9.Name = "Series1"
        Me.Chtmaxmin.Series.Add(Series9)
        Me.Chtmaxmin.Size = New System.Drawing.Size(881, 527)
        Me.Chtmaxmin.TabIndex = 1
        Me.Chtmaxmin.Text = "Chart2"
        '
        'tabmixchecks
        '
        Me.tabmixchecks.BackColor = System.Drawing.Color.Transparent
        Me.tabmixchecks.Controls.Add(Me.Listresults)
        Me.tabmixchecks.Location = New System.Drawing.Point(4, 22)
        Me.tabmixchecks.Name = "tabmixchecks"
        Me.tabmixchecks.Size = New System.Drawing.Size(898, 549)
        Me.tabmixchecks.TabIndex = 0
        Me.tabmixchecks.Text = "Mix Checks"
        Me.tabmixchecks.UseVisualStyleBackColor = True
        '
        'Listresults
        '
        Me.Listresults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.Listresults.GridLines = True
        Me.Listresults.Location = New System.Drawing.Point(32, 48)
        Me.Listresults.Name = "Listresults"
        Me.Listresults.Size = New System.Drawing.Size(852, 489)
        Me.Listresults.TabIndex = 0
        Me.Listresults.UseCompatibleStateImageBehavior = False
        Me.Listresults.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Parameter"
        Me.ColumnHeader1.Width = 600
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
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabmixchecks)
        Me.TabControl1.Controls.Add(Me.tabmaxmin)
        Me.TabControl1.Controls.Add(Me.tabmaturity)
        Me.TabControl1.Controls.Add(Me.tabcompstrength)
        Me.TabControl1.Controls.Add(Me.tabchlorideatsteel)
        Me.TabControl1.Controls.Add(Me.tabcrackingrisk)
        Me.TabControl1.Controls.Add(Me.tabthermocouple)
        Me.TabControl1.ItemSize = New System.Drawing.Size(67, 18)
        Me.TabControl1.Location = New System.Drawing.Point(8, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(906, 575)
        Me.TabControl1.TabIndex = 0
        '
        'cmdcomparison
        '
        Me.cmdcomparison.Location = New System.Drawing.Point(502, 581)
        Me.cmdcomparison.Name = "cmdcomparison"
        Me.cmdcomparison.Size = New System.Drawing.Size(104, 40)
        Me.cmdcomparison.TabIndex = 3
        Me.cmdcomparison.Text = "Show Comparison Chart"
        Me.cmdcomparison.Visible = False
        '
        'formrectcolumnfinite
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(926, 633)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.prgcalculating)
        Me.Controls.Add(Me.cmdcomparison)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdback)
        Me.Controls.Add(Me.cmdexportexcel)
        Me.Controls.Add(Me.lblcalculating)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formrectcolumnfinite"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rectangular Column Temperature Model"
        Me.Panel2.ResumeLayout(False)
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabthermocouple.ResumeLayout(False)
        CType(Me.chtthermocouple, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabcrackingrisk.ResumeLayout(False)
        CType(Me.Chtcrack, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pancrackingrisklabels.ResumeLayout(False)
        Me.pancrackingrisklabels.PerformLayout()
        Me.tabchlorideatsteel.ResumeLayout(False)
        CType(Me.Chtsteel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabcompstrength.ResumeLayout(False)
        CType(Me.Chtfc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabmaturity.ResumeLayout(False)
        CType(Me.Chtmature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabmaxmin.ResumeLayout(False)
        CType(Me.Chtmaxmin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabmixchecks.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#Region "Finite Difference Module"

    ''' <summary>
    ''' Disables both export buttons, resizes and refills this form's weather arrays, then starts a
    ''' new BackgroundWorker. The worker runs backgroundcalculator_DoWork, reports through
    ''' backgroundCalculator_ProgressChanged and finishes in
    ''' backgroundCalculator_RunWorkerCompleted.
    ''' </summary>
    Public Sub finitedifference()

        cmdexportexcel.Enabled = False

        cmdcomparison.Enabled = False

        Try

            ' Rows 0 to 24*days-1 take one hour each and columns 0 to 3 take four values, so this
            ' ReDim must run before getweatherdata fills it; ReDim also drops earlier results.
            ReDim newweatherdata(24 * formtoc.frmenvironment.days, 3)
            ' newclouddata gets one slot per day, indices 0 to days.
            ReDim newclouddata(formtoc.frmenvironment.days)

            ' Copies from formtoc.frmenvironment into the arrays just resized, so it has to come
            ' after both ReDims.
            Call getweatherdata()

            stopprogressbar = False

            lblcalculating.Visible = True
            prgcalculating.Visible = True

            ' Each call makes a fresh worker. The two flags are required: ReportProgress throws
            ' InvalidOperationException unless WorkerReportsProgress is True, and CancelAsync
            ' throws it unless WorkerSupportsCancellation is True.
            backgroundCalculator = New System.ComponentModel.BackgroundWorker
            backgroundCalculator.WorkerReportsProgress = True

            backgroundCalculator.WorkerSupportsCancellation = True

            ' The handlers are attached before RunWorkerAsync so that no progress or completion
            ' event is raised without a listener.
            AddHandler backgroundCalculator.DoWork, AddressOf backgroundcalculator_DoWork
            AddHandler backgroundCalculator.ProgressChanged, AddressOf backgroundCalculator_ProgressChanged
            AddHandler backgroundCalculator.RunWorkerCompleted, AddressOf backgroundCalculator_RunWorkerCompleted

            'start the calculation
            backgroundCalculator.RunWorkerAsync()


        Catch ex As NullReferenceException
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Asks the running calculation to stop. If no calculation has been started,
    ''' backgroundCalculator is Nothing and the call does nothing.
    ''' </summary>
    Public Sub stopthreadcalculate()

        Try

            If IsNothing(backgroundCalculator) Then


            Else

                ' CancelAsync only sets CancellationPending; the calculation stops only where
                ' DoWork checks it.
                backgroundCalculator.CancelAsync()
            End If

        Catch

        Finally
            'nothing to be done

        End Try

    End Sub

#End Region

#Region "Events"

    ''' <summary>
    ''' When programclose is set, the close is cancelled and the form hidden so the formtoc instance
    ''' stays usable.
    ''' </summary>
    Private Sub frmrectcolfinite_closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' When programclose is False, the close goes ahead as normal.
        If formtoc.frmGeneral.programclose = True Then
            e.Cancel = True
            formtoc.frmrectcolfinite.Hide()

        End If


    End Sub

    ''' <summary>
    ''' The worker was started from the UI thread, so this handler runs there and can touch
    ''' controls. The bar keeps its default range of 0 to 100, so a ProgressPercentage outside that
    ''' range throws ArgumentOutOfRangeException.
    ''' </summary>
    Sub backgroundCalculator_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)

        prgcalculating.Value = e.ProgressPercentage

        ' The flag is cleared so calculationlabel is copied once per change.
        If changelabel = True Then
            Me.lblcalculating.Text = calculationlabel
            changelabel = False
        End If

    End Sub
    ''' <summary>
    ''' Hides this form instead of closing it, so its results stay, and returns to the input check
    ''' screen.
    ''' </summary>
    Private Sub cmdback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdback.Click

        Me.Hide()
        formtoc.frmGeneral.showprintbutton = False
        formtoc.frminputcheck.Show()

    End Sub
    ''' <summary>
    ''' Hooks the 2D concentration timer and loads the default core and edge point settings from
    ''' frmGeneral.
    ''' </summary>
    Private Sub formrectcolumnfinite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'timer conc
        AddHandler conctimer2D.Elapsed, AddressOf ontimerconc2D

        'getting default values
        corepoint = formtoc.frmGeneral.deffrmRectColumnFiniteCorePoint
        edgepoint = formtoc.frmGeneral.deffrmRectColumnFiniteEdgePoint

    End Sub
#End Region

#Region "Functions"
    ''' <summary>
    ''' Copies the weather, cloud cover, daily min/max, latitude, longitude and LSM from the
    ''' environment form into this form's fields. For example, with days = 2, rows 0 to 47 are
    ''' copied; newweatherdata was sized to 49 rows, so row 48 keeps its default value.
    ''' </summary>
    Public Sub getweatherdata()

        Dim days As Integer
        Dim hours As Integer

        ' Here days counts hourly rows and hours counts the four weather columns.
        For days = 0 To formtoc.frmenvironment.days * 24 - 1
            For hours = 0 To 3
                newweatherdata(days, hours) = formtoc.frmenvironment.newweatherdata(days, hours)
            Next
        Next

        'put the cloud cover into array

        For days = 0 To formtoc.frmenvironment.days - 1
            newclouddata(days) = formtoc.frmenvironment.clouddata(days)
        Next

        'get the min and max data

        For days = 0 To formtoc.frmenvironment.days - 1
            ' newminandmax is not resized here, so it must already hold at least days entries.
            newminandmax(days) = formtoc.frmenvironment.newminandmaxes(0, days, 0)
        Next

        ' The location values are copied as well, so the calculation reads them from this form.
        latitude = formtoc.frmenvironment.latitude

        longitude = formtoc.frmenvironment.longitude

        LSM = formtoc.frmenvironment.LSM

    End Sub

    ''' <summary>
    ''' Combines two brick-to-steel view factors into steelviewfactor. Fijbp depends on the
    ''' cross-bracing height X and the spacing H; Fijapp depends only on the constant D.
    ''' </summary>
    Public Sub calcsteelviewfactors()

        'calculating view factors
        Dim Fijbp, Fijapp As Double
        Dim B As Double = 13 * 1 / 16
        Dim D As Double = 3
        Dim C As Double = 4
        Dim X As Double
        Dim H As Double = steelheightbetweencrossbraces

        X = steelcrossbracingheight

        ' With D = 3: (1 + 0.3333 - 1.0541) / 2 ≈ 0.1396.
        Fijapp = (1 + 1 / D - (1 + (1 / D) ^ 2) ^ 0.5) / 2
        ' Dividing by X means a zero steelcrossbracingheight gives Infinity or NaN, since Double
        ' division does not throw.
        Fijbp = ((C ^ 2 + X ^ 2) ^ 0.5 + (H ^ 2 + C ^ 2) ^ 0.5 - C - ((H - X) ^ 2 + C ^ 2) ^ 0.5) / (2 * X)

        Dim Fba2p As Double
        ' 13 / 48 ≈ 0.2708. Paired with Fba2p = 1/3, the second term is 2 × 0.1396 × 0.3333 ≈
        ' 0.0931.
        Dim Fba1p As Double = 13 / 48
        Fba2p = 1 / 3
        'view factors between steel and bricks

        steelviewfactor = Fba1p * Fijbp + 2 * Fijapp * Fba2p

    End Sub

    ''' <summary>
    ''' Sets startdate to the 1-based day of year of the selected date, for example 32 for February
    ''' 1. It also sets the range bounds for that year's length.
    ''' </summary>
    Public Sub calcstartdayinjulian()


        startdate = formtoc.frmGeneral.MonthCalendar1.SelectionStart.DayOfYear

        If DateTime.IsLeapYear(formtoc.frmGeneral.MonthCalendar1.SelectionStart.Year) = True Then

            ' Each bound is one more than in a common year because DayOfYear shifts by a day after
            ' February 28; Etrange4 is the year's length.
            Etrange1 = 107
            Etrange2 = 167
            Etrange3 = 247
            Etrange4 = 366
        Else

            Etrange1 = 106
            Etrange2 = 166
            Etrange3 = 246
            Etrange4 = 365

        End If

    End Sub

#End Region

End Class
