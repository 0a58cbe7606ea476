Partial Public Class formrectfootingfinite
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend5 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend4 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea7 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend7 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formrectfootingfinite))
        Me.cmdexportexcel = New System.Windows.Forms.Button()
        Me.cmdback = New System.Windows.Forms.Button()
        Me.cmdcomparison = New System.Windows.Forms.Button()
        Me.tabmixchecks = New System.Windows.Forms.TabPage()
        Me.Listresults = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.fraxsection2 = New System.Windows.Forms.GroupBox()
        Me.lblxsectionnumber = New System.Windows.Forms.Label()
        Me.nudxsection = New System.Windows.Forms.NumericUpDown()
        Me.lbldistancexsection = New System.Windows.Forms.Label()
        Me.lblxsectionunits = New System.Windows.Forms.Label()
        Me.txtxsectiondistance = New System.Windows.Forms.TextBox()
        Me.cmdxsection = New System.Windows.Forms.Button()
        Me.tabmaturity = New System.Windows.Forms.TabPage()
        Me.chtmature = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabmaxmin = New System.Windows.Forms.TabPage()
        Me.Chttemp = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabcompstrength = New System.Windows.Forms.TabPage()
        Me.lblentercompstrength = New System.Windows.Forms.Label()
        Me.chtfc = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabsteelCl = New System.Windows.Forms.TabPage()
        Me.chtsteel = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabcrackingpotential = New System.Windows.Forms.TabPage()
        Me.chtcrack = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.pancrackingrisk = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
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
        Me.prgcalculating = New System.Windows.Forms.ProgressBar()
        Me.lblcalculating = New System.Windows.Forms.Label()
        Me.tabmixchecks.SuspendLayout()
        Me.fraxsection2.SuspendLayout()
        CType(Me.nudxsection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabmaturity.SuspendLayout()
        CType(Me.chtmature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabmaxmin.SuspendLayout()
        CType(Me.Chttemp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabcompstrength.SuspendLayout()
        CType(Me.chtfc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.tabsteelCl.SuspendLayout()
        CType(Me.chtsteel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabcrackingpotential.SuspendLayout()
        CType(Me.chtcrack, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pancrackingrisk.SuspendLayout()
        Me.tabthermocouple.SuspendLayout()
        CType(Me.chtthermocouple, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdexportexcel
        '
        Me.cmdexportexcel.Location = New System.Drawing.Point(794, 579)
        Me.cmdexportexcel.Name = "cmdexportexcel"
        Me.cmdexportexcel.Size = New System.Drawing.Size(104, 40)
        Me.cmdexportexcel.TabIndex = 5
        Me.cmdexportexcel.Text = "Export Temp. Data"
        '
        'cmdback
        '
        Me.cmdback.Location = New System.Drawing.Point(684, 579)
        Me.cmdback.Name = "cmdback"
        Me.cmdback.Size = New System.Drawing.Size(104, 40)
        Me.cmdback.TabIndex = 4
        Me.cmdback.Text = "Back to Inputs"
        '
        'cmdcomparison
        '
        Me.cmdcomparison.Location = New System.Drawing.Point(555, 579)
        Me.cmdcomparison.Name = "cmdcomparison"
        Me.cmdcomparison.Size = New System.Drawing.Size(104, 40)
        Me.cmdcomparison.TabIndex = 3
        Me.cmdcomparison.Text = "Show Comparison Chart"
        '
        'tabmixchecks
        '
        Me.tabmixchecks.Controls.Add(Me.Listresults)
        Me.tabmixchecks.Controls.Add(Me.fraxsection2)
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
        Me.Listresults.Location = New System.Drawing.Point(27, 28)
        Me.Listresults.Name = "Listresults"
        Me.Listresults.Size = New System.Drawing.Size(876, 441)
        Me.Listresults.TabIndex = 0
        Me.Listresults.UseCompatibleStateImageBehavior = False
        Me.Listresults.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Parameter"
        Me.ColumnHeader1.Width = 687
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
        'fraxsection2
        '
        Me.fraxsection2.Controls.Add(Me.lblxsectionnumber)
        Me.fraxsection2.Controls.Add(Me.nudxsection)
        Me.fraxsection2.Controls.Add(Me.lbldistancexsection)
        Me.fraxsection2.Controls.Add(Me.lblxsectionunits)
        Me.fraxsection2.Controls.Add(Me.txtxsectiondistance)
        Me.fraxsection2.Controls.Add(Me.cmdxsection)
        Me.fraxsection2.Location = New System.Drawing.Point(27, 484)
        Me.fraxsection2.Name = "fraxsection2"
        Me.fraxsection2.Size = New System.Drawing.Size(527, 56)
        Me.fraxsection2.TabIndex = 1
        Me.fraxsection2.TabStop = False
        Me.fraxsection2.Text = "Cross Section to be Displayed"
        '
        'lblxsectionnumber
        '
        Me.lblxsectionnumber.Location = New System.Drawing.Point(7, 21)
        Me.lblxsectionnumber.Name = "lblxsectionnumber"
        Me.lblxsectionnumber.Size = New System.Drawing.Size(120, 28)
        Me.lblxsectionnumber.TabIndex = 0
        Me.lblxsectionnumber.Text = "Cross Section Number to be Displayed"
        '
        'nudxsection
        '
        Me.nudxsection.Location = New System.Drawing.Point(127, 21)
        Me.nudxsection.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudxsection.Name = "nudxsection"
        Me.nudxsection.Size = New System.Drawing.Size(46, 20)
        Me.nudxsection.TabIndex = 1
        Me.nudxsection.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lbldistancexsection
        '
        Me.lbldistancexsection.Location = New System.Drawing.Point(180, 21)
        Me.lbldistancexsection.Name = "lbldistancexsection"
        Me.lbldistancexsection.Size = New System.Drawing.Size(187, 28)
        Me.lbldistancexsection.TabIndex = 2
        Me.lbldistancexsection.Text = "Distance from corner in length direction for Displayed Cross Section"
        '
        'lblxsectionunits
        '
        Me.lblxsectionunits.AutoSize = True
        Me.lblxsectionunits.Location = New System.Drawing.Point(413, 21)
        Me.lblxsectionunits.Name = "lblxsectionunits"
        Me.lblxsectionunits.Size = New System.Drawing.Size(13, 13)
        Me.lblxsectionunits.TabIndex = 4
        Me.lblxsectionunits.Text = "ft"
        '
        'txtxsectiondistance
        '
        Me.txtxsectiondistance.Enabled = False
        Me.txtxsectiondistance.Location = New System.Drawing.Point(367, 21)
        Me.txtxsectiondistance.Name = "txtxsectiondistance"
        Me.txtxsectiondistance.Size = New System.Drawing.Size(40, 20)
        Me.txtxsectiondistance.TabIndex = 3
        '
        'cmdxsection
        '
        Me.cmdxsection.Location = New System.Drawing.Point(433, 14)
        Me.cmdxsection.Name = "cmdxsection"
        Me.cmdxsection.Size = New System.Drawing.Size(87, 35)
        Me.cmdxsection.TabIndex = 5
        Me.cmdxsection.Text = "Display new cross section"
        '
        'tabmaturity
        '
        Me.tabmaturity.Controls.Add(Me.chtmature)
        Me.tabmaturity.Location = New System.Drawing.Point(4, 22)
        Me.tabmaturity.Name = "tabmaturity"
        Me.tabmaturity.Size = New System.Drawing.Size(906, 543)
        Me.tabmaturity.TabIndex = 3
        Me.tabmaturity.Text = "Maturity"
        Me.tabmaturity.UseVisualStyleBackColor = True
        Me.tabmaturity.Visible = False
        '
        'chtmature
        '
        ChartArea5.Name = "ChartArea1"
        Me.chtmature.ChartAreas.Add(ChartArea5)
        Legend5.Name = "Legend1"
        Me.chtmature.Legends.Add(Legend5)
        Me.chtmature.Location = New System.Drawing.Point(6, 3)
        Me.chtmature.Name = "chtmature"
        Series5.ChartArea = "ChartArea1"
        Series5.Legend = "Legend1"
        Series5.Name = "Series1"
        Me.chtmature.Series.Add(Series5)
        Me.chtmature.Size = New System.Drawing.Size(895, 537)
        Me.chtmature.TabIndex = 5
        Me.chtmature.Text = "Chtmature"
        '
        'tabmaxmin
        '
        Me.tabmaxmin.Controls.Add(Me.Chttemp)
        Me.tabmaxmin.Location = New System.Drawing.Point(4, 22)
        Me.tabmaxmin.Name = "tabmaxmin"
        Me.tabmaxmin.Size = New System.Drawing.Size(906, 543)
        Me.tabmaxmin.TabIndex = 2
        Me.tabmaxmin.Text = "Max-Min graph"
        Me.tabmaxmin.UseVisualStyleBackColor = True
        Me.tabmaxmin.Visible = False
        '
        'Chttemp
        '
        ChartArea4.Name = "ChartArea1"
        Me.Chttemp.ChartAreas.Add(ChartArea4)
        Legend4.Name = "Legend1"
        Me.Chttemp.Legends.Add(Legend4)
        Me.Chttemp.Location = New System.Drawing.Point(6, 3)
        Me.Chttemp.Name = "Chttemp"
        Series4.ChartArea = "ChartArea1"
        Series4.Legend = "Legend1"
        Series4.Name = "Series1"
        Me.Chttemp.Series.Add(Series4)
        Me.Chttemp.Size = New System.Drawing.Size(895, 537)
        Me.Chttemp.TabIndex = 5
        Me.Chttemp.Text = "Chtmaxmin"
        '
        'tabcompstrength
        '
        Me.tabcompstrength.Controls.Add(Me.lblentercompstrength)
        Me.tabcompstrength.Controls.Add(Me.chtfc)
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
        Me.lblentercompstrength.Text = "To Calculate the Compressive Strength of the footing, enter strength parameters i" &
    "n the Material Inputs Screen"
        '
        'chtfc
        '
        ChartArea1.Name = "ChartArea1"
        Me.chtfc.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.chtfc.Legends.Add(Legend1)
        Me.chtfc.Location = New System.Drawing.Point(6, 3)
        Me.chtfc.Name = "chtfc"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.chtfc.Series.Add(Series1)
        Me.chtfc.Size = New System.Drawing.Size(895, 537)
        Me.chtfc.TabIndex = 5
        Me.chtfc.Text = "Chtfc"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabmixchecks)
        Me.TabControl1.Controls.Add(Me.tabmaxmin)
        Me.TabControl1.Controls.Add(Me.tabmaturity)
        Me.TabControl1.Controls.Add(Me.tabcompstrength)
        Me.TabControl1.Controls.Add(Me.tabsteelCl)
        Me.TabControl1.Controls.Add(Me.tabcrackingpotential)
        Me.TabControl1.Controls.Add(Me.tabthermocouple)
        Me.TabControl1.ItemSize = New System.Drawing.Size(67, 18)
        Me.TabControl1.Location = New System.Drawing.Point(8, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(914, 569)
        Me.TabControl1.TabIndex = 0
        '
        'tabsteelCl
        '
        Me.tabsteelCl.Controls.Add(Me.chtsteel)
        Me.tabsteelCl.Location = New System.Drawing.Point(4, 22)
        Me.tabsteelCl.Name = "tabsteelCl"
        Me.tabsteelCl.Size = New System.Drawing.Size(906, 543)
        Me.tabsteelCl.TabIndex = 6
        Me.tabsteelCl.Text = "Steel Cl Conc."
        Me.tabsteelCl.UseVisualStyleBackColor = True
        '
        'chtsteel
        '
        ChartArea3.Name = "ChartArea1"
        Me.chtsteel.ChartAreas.Add(ChartArea3)
        Legend3.Name = "Legend1"
        Me.chtsteel.Legends.Add(Legend3)
        Me.chtsteel.Location = New System.Drawing.Point(6, 3)
        Me.chtsteel.Name = "chtsteel"
        Series3.ChartArea = "ChartArea1"
        Series3.Legend = "Legend1"
        Series3.Name = "Series1"
        Me.chtsteel.Series.Add(Series3)
        Me.chtsteel.Size = New System.Drawing.Size(895, 537)
        Me.chtsteel.TabIndex = 5
        Me.chtsteel.Text = "Chart2"
        '
        'tabcrackingpotential
        '
        Me.tabcrackingpotential.Controls.Add(Me.chtcrack)
        Me.tabcrackingpotential.Controls.Add(Me.pancrackingrisk)
        Me.tabcrackingpotential.Location = New System.Drawing.Point(4, 22)
        Me.tabcrackingpotential.Name = "tabcrackingpotential"
        Me.tabcrackingpotential.Size = New System.Drawing.Size(906, 543)
        Me.tabcrackingpotential.TabIndex = 5
        Me.tabcrackingpotential.Text = "Cracking Probability Index"
        Me.tabcrackingpotential.UseVisualStyleBackColor = True
        '
        'chtcrack
        '
        ChartArea2.Name = "ChartArea1"
        Me.chtcrack.ChartAreas.Add(ChartArea2)
        Legend2.Name = "Legend1"
        Me.chtcrack.Legends.Add(Legend2)
        Me.chtcrack.Location = New System.Drawing.Point(6, 3)
        Me.chtcrack.Name = "chtcrack"
        Series2.ChartArea = "ChartArea1"
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Me.chtcrack.Series.Add(Series2)
        Me.chtcrack.Size = New System.Drawing.Size(895, 460)
        Me.chtcrack.TabIndex = 10
        Me.chtcrack.Text = "Chtcrack"
        '
        'pancrackingrisk
        '
        Me.pancrackingrisk.BackColor = System.Drawing.Color.DarkBlue
        Me.pancrackingrisk.Controls.Add(Me.Label1)
        Me.pancrackingrisk.Controls.Add(Me.lblcrackingriskexplanation)
        Me.pancrackingrisk.Controls.Add(Me.Label3)
        Me.pancrackingrisk.Controls.Add(Me.Label4)
        Me.pancrackingrisk.Controls.Add(Me.Label5)
        Me.pancrackingrisk.Controls.Add(Me.Label6)
        Me.pancrackingrisk.Controls.Add(Me.Label7)
        Me.pancrackingrisk.Location = New System.Drawing.Point(8, 469)
        Me.pancrackingrisk.Name = "pancrackingrisk"
        Me.pancrackingrisk.Size = New System.Drawing.Size(889, 56)
        Me.pancrackingrisk.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.Control
        Me.Label1.Location = New System.Drawing.Point(239, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(410, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Cracking Risk is calculated from a 2D cross section. When a 3D analysis is perfor" &
    "med"
        '
        'lblcrackingriskexplanation
        '
        Me.lblcrackingriskexplanation.AutoSize = True
        Me.lblcrackingriskexplanation.ForeColor = System.Drawing.SystemColors.Control
        Me.lblcrackingriskexplanation.Location = New System.Drawing.Point(239, 9)
        Me.lblcrackingriskexplanation.Name = "lblcrackingriskexplanation"
        Me.lblcrackingriskexplanation.Size = New System.Drawing.Size(639, 13)
        Me.lblcrackingriskexplanation.TabIndex = 10
        Me.lblcrackingriskexplanation.Text = "The blue line is the Maximum Temperature Difference and the bars are the Cracking" &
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
        Me.cmdexportthermocouple.TabIndex = 6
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
        Me.chtthermocouple.Location = New System.Drawing.Point(554, 10)
        Me.chtthermocouple.Name = "chtthermocouple"
        Series7.ChartArea = "ChartArea1"
        Series7.Legend = "Legend1"
        Series7.Name = "Series1"
        Me.chtthermocouple.Series.Add(Series7)
        Me.chtthermocouple.Size = New System.Drawing.Size(347, 429)
        Me.chtthermocouple.TabIndex = 5
        '
        'PointSelectionControl1
        '
        Me.PointSelectionControl1.Coeff_columnHeightLarge = 0.0R
        Me.PointSelectionControl1.Coeff_columnHeightSmall = 0.0R
        Me.PointSelectionControl1.Coeff_columnWidthLarge = 0.0R
        Me.PointSelectionControl1.Coeff_columnWidthSmall = 0.0R
        Me.PointSelectionControl1.Location = New System.Drawing.Point(6, 10)
        Me.PointSelectionControl1.Name = "PointSelectionControl1"
        Me.PointSelectionControl1.Size = New System.Drawing.Size(543, 522)
        Me.PointSelectionControl1.TabIndex = 4
        '
        'prgcalculating
        '
        Me.prgcalculating.Location = New System.Drawing.Point(228, 593)
        Me.prgcalculating.Name = "prgcalculating"
        Me.prgcalculating.Size = New System.Drawing.Size(266, 14)
        Me.prgcalculating.TabIndex = 2
        '
        'lblcalculating
        '
        Me.lblcalculating.AutoSize = True
        Me.lblcalculating.Location = New System.Drawing.Point(48, 593)
        Me.lblcalculating.Name = "lblcalculating"
        Me.lblcalculating.Size = New System.Drawing.Size(59, 13)
        Me.lblcalculating.TabIndex = 1
        Me.lblcalculating.Text = "Calculating"
        '
        'formrectfootingfinite
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(934, 637)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdback)
        Me.Controls.Add(Me.cmdexportexcel)
        Me.Controls.Add(Me.cmdcomparison)
        Me.Controls.Add(Me.prgcalculating)
        Me.Controls.Add(Me.lblcalculating)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formrectfootingfinite"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rectangular Footing Temperature Model"
        Me.tabmixchecks.ResumeLayout(False)
        Me.fraxsection2.ResumeLayout(False)
        Me.fraxsection2.PerformLayout()
        CType(Me.nudxsection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabmaturity.ResumeLayout(False)
        CType(Me.chtmature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabmaxmin.ResumeLayout(False)
        CType(Me.Chttemp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabcompstrength.ResumeLayout(False)
        CType(Me.chtfc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.tabsteelCl.ResumeLayout(False)
        CType(Me.chtsteel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabcrackingpotential.ResumeLayout(False)
        CType(Me.chtcrack, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pancrackingrisk.ResumeLayout(False)
        Me.pancrackingrisk.PerformLayout()
        Me.tabthermocouple.ResumeLayout(False)
        CType(Me.chtthermocouple, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    ''' <summary>
    ''' Starts one background heat calculation. Export, comparison and cross-section buttons are
    ''' disabled here and are not re-enabled by this method.
    ''' </summary>
    Public Sub finitedifference()
        ' Runs on the UI thread before any worker starts, so these buttons are already disabled
        ' when the first progress report from a worker is handled.
        cmdexportexcel.Enabled = False
        cmdcomparison.Enabled = False
        cmdxsection.Enabled = False
        ' Every branch below sets this frame's visibility again, so this value only remains if
        ' getweatherdata throws a NullReferenceException before a branch is reached.
        fraxsection2.Visible = True
        ' Nothing in this method shows the maturity chart again.
        chtmature.Hide()
        ' ReDim bounds are inclusive and discard earlier contents: for 3 days this gives rows
        ' 0..72 (73 hourly rows) and columns 0..3. Both arrays are sized before getweatherdata
        ' runs.
        ReDim newweatherdata(((24 * formtoc.frmenvironment.days)), 3)
        ' One entry per day plus index 0, so 3 days gives indices 0..3.
        ReDim newclouddata(formtoc.frmenvironment.days)
        ' A NullReferenceException from here on is caught and ends the method quietly, so no
        ' worker starts and the buttons stay disabled.
        Try
            ' Called after both arrays are resized and before any worker is created, on the UI
            ' thread. An exception other than NullReferenceException escapes to the caller,
            ' leaving the label and progress bar unchanged and the buttons disabled.
            getweatherdata()
            ' The label and progress bar become visible only after getweatherdata has returned.
            lblcalculating.Visible = True
            prgcalculating.Visible = True

            ' Choice 2 reads the analysis type from the rectangular footing inputs; any other
            ' value reads it from the partially submerged inputs.
            If formtoc.frmshape.Choice = 2 Then
                ' The 3D option is checked first, then the 1D option. If neither is checked, the
                ' 2D worker runs, so 2D is the fallback for any other selection.
                If formtoc.frmrectangularfooting.rad3danalysis.Checked Then
                    ' A new worker is made on each run, so each handler is attached once to that
                    ' instance and fires once.
                    backgroundCalculator3D = New System.ComponentModel.BackgroundWorker
                    backgroundCalculator3D.WorkerReportsProgress = True
                    backgroundCalculator3D.WorkerSupportsCancellation = True
                    AddHandler backgroundCalculator3D.DoWork, AddressOf backgroundCalculator3D_DoWork
                    AddHandler backgroundCalculator3D.ProgressChanged, AddressOf backgroundCalculator3D_ProgressChanged
                    AddHandler backgroundCalculator3D.RunWorkerCompleted, AddressOf backgroundCalculator3D_RunWorkerCompleted
                    ' Only 3D results have several cross sections to pick from; 1D and 2D runs
                    ' hide this frame.
                    fraxsection2.Visible = True
                    backgroundCalculator3D.RunWorkerAsync()
                ElseIf formtoc.frmrectangularfooting.rad1danalysis.Checked Then
                    ' Because the worker is started from the UI thread, its ProgressChanged and
                    ' RunWorkerCompleted handlers run on that thread after this method returns.
                    ' Hiding the frame after RunWorkerAsync therefore still happens before those
                    ' handlers run.
                    backgroundCalculator1D = New System.ComponentModel.BackgroundWorker
                    backgroundCalculator1D.WorkerReportsProgress = True
                    backgroundCalculator1D.WorkerSupportsCancellation = True
                    AddHandler backgroundCalculator1D.DoWork, AddressOf backgroundCalculator1D_DoWork
                    AddHandler backgroundCalculator1D.ProgressChanged, AddressOf backgroundCalculator1D_ProgressChanged
                    AddHandler backgroundCalculator1D.RunWorkerCompleted, AddressOf backgroundCalculator1D_RunWorkerCompleted
                    backgroundCalculator1D.RunWorkerAsync()
                    fraxsection2.Visible = False
                Else

                    ' The frame is hidden both before and after the 2D worker is started; either
                    ' assignment alone leaves it hidden.
                    fraxsection2.Visible = False

                    backgroundCalculator2D = New System.ComponentModel.BackgroundWorker
                    backgroundCalculator2D.WorkerReportsProgress = True
                    backgroundCalculator2D.WorkerSupportsCancellation = True
                    AddHandler backgroundCalculator2D.DoWork, AddressOf backgroundCalculator2D_DoWork
                    AddHandler backgroundCalculator2D.ProgressChanged, AddressOf backgroundCalculator2D_ProgressChanged
                    AddHandler backgroundCalculator2D.RunWorkerCompleted, AddressOf backgroundCalculator2D_RunWorkerCompleted
                    backgroundCalculator2D.RunWorkerAsync()
                    fraxsection2.Visible = False
                End If
            Else
                ' The partially submerged inputs are only tested for the 3D option. Any other
                ' selection, including a 1D choice if one exists, runs the 2D worker below.
                If formtoc.frmpartiallysubmerged.rad3danalysis.Checked Then

                    backgroundCalculator3D = New System.ComponentModel.BackgroundWorker
                    backgroundCalculator3D.WorkerReportsProgress = True
                    backgroundCalculator3D.WorkerSupportsCancellation = True
                    AddHandler backgroundCalculator3D.DoWork, AddressOf backgroundCalculator3D_DoWork
                    AddHandler backgroundCalculator3D.ProgressChanged, AddressOf backgroundCalculator3D_ProgressChanged
                    AddHandler backgroundCalculator3D.RunWorkerCompleted, AddressOf backgroundCalculator3D_RunWorkerCompleted
                    fraxsection2.Visible = True
                    backgroundCalculator3D.RunWorkerAsync()

                Else

                    ' This setup is the same as in the rectangular 2D branch: a fresh worker with
                    ' progress reporting and cancellation enabled, and its three handlers attached
                    ' once.
                    backgroundCalculator2D = New System.ComponentModel.BackgroundWorker
                    backgroundCalculator2D.WorkerReportsProgress = True
                    backgroundCalculator2D.WorkerSupportsCancellation = True
                    AddHandler backgroundCalculator2D.DoWork, AddressOf backgroundCalculator2D_DoWork
                    AddHandler backgroundCalculator2D.ProgressChanged, AddressOf backgroundCalculator2D_ProgressChanged
                    AddHandler backgroundCalculator2D.RunWorkerCompleted, AddressOf backgroundCalculator2D_RunWorkerCompleted
                    ' The frame is hidden here before the worker starts, whereas the rectangular
                    ' 1D branch hides it after the worker starts.
                    fraxsection2.Visible = False
                    backgroundCalculator2D.RunWorkerAsync()
                End If
            End If


        Catch ex As NullReferenceException

        Finally
        End Try
    End Sub


End Class
