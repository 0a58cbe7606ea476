Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Globalization.CultureInfo
Imports BYOBServiceInputSets
Partial Public Class form1Dresults
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend5 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea6 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend6 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(form1Dresults))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdanimateCl = New System.Windows.Forms.Button()
        Me.Tab1Dresults = New System.Windows.Forms.TabControl()
        Me.tabsummary = New System.Windows.Forms.TabPage()
        Me.Listresults = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabanimation = New System.Windows.Forms.TabPage()
        Me.cmdstopanimation = New System.Windows.Forms.Button()
        Me.tabmaxmintemp = New System.Windows.Forms.TabPage()
        Me.Chtmaxmin = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabtempanimation = New System.Windows.Forms.TabPage()
        Me.lbltemptimeunits = New System.Windows.Forms.Label()
        Me.lbltemptime = New System.Windows.Forms.Label()
        Me.cmdstopanimatetemp = New System.Windows.Forms.Button()
        Me.cmdanimatetemp = New System.Windows.Forms.Button()
        Me.tabsteelCl = New System.Windows.Forms.TabPage()
        Me.chtbottomsteel = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chtsteel = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabmaturity = New System.Windows.Forms.TabPage()
        Me.Chtmature = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabcompstrength = New System.Windows.Forms.TabPage()
        Me.Chtfc = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabstress = New System.Windows.Forms.TabPage()
        Me.pancrackingrisklabels = New System.Windows.Forms.Panel()
        Me.lblcrackingriskexplanation = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.cmdexport = New System.Windows.Forms.Button()
        Me.prgcalculating = New System.Windows.Forms.ProgressBar()
        Me.lblcalculating = New System.Windows.Forms.Label()
        Me.cmdexporttemperature = New System.Windows.Forms.Button()
        Me.cmdcomparison = New System.Windows.Forms.Button()
        Me.Tab1Dresults.SuspendLayout()
        Me.tabsummary.SuspendLayout()
        Me.tabanimation.SuspendLayout()
        Me.tabmaxmintemp.SuspendLayout()
        CType(Me.Chtmaxmin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabtempanimation.SuspendLayout()
        Me.tabsteelCl.SuspendLayout()
        CType(Me.chtbottomsteel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chtsteel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabmaturity.SuspendLayout()
        CType(Me.Chtmature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabcompstrength.SuspendLayout()
        CType(Me.Chtfc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabstress.SuspendLayout()
        Me.pancrackingrisklabels.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(395, 608)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 31)
        Me.Label1.TabIndex = 4
        '
        'cmdanimateCl
        '
        Me.cmdanimateCl.Location = New System.Drawing.Point(875, 588)
        Me.cmdanimateCl.Name = "cmdanimateCl"
        Me.cmdanimateCl.Size = New System.Drawing.Size(128, 71)
        Me.cmdanimateCl.TabIndex = 3
        Me.cmdanimateCl.Text = "Animate"
        '
        'Tab1Dresults
        '
        Me.Tab1Dresults.Controls.Add(Me.tabsummary)
        Me.Tab1Dresults.Controls.Add(Me.tabanimation)
        Me.Tab1Dresults.Controls.Add(Me.tabmaxmintemp)
        Me.Tab1Dresults.Controls.Add(Me.tabtempanimation)
        Me.Tab1Dresults.Controls.Add(Me.tabsteelCl)
        Me.Tab1Dresults.Controls.Add(Me.tabmaturity)
        Me.Tab1Dresults.Controls.Add(Me.tabcompstrength)
        Me.Tab1Dresults.Controls.Add(Me.tabstress)
        Me.Tab1Dresults.Location = New System.Drawing.Point(0, 0)
        Me.Tab1Dresults.Name = "Tab1Dresults"
        Me.Tab1Dresults.SelectedIndex = 0
        Me.Tab1Dresults.Size = New System.Drawing.Size(1448, 738)
        Me.Tab1Dresults.TabIndex = 17
        '
        'tabsummary
        '
        Me.tabsummary.Controls.Add(Me.Listresults)
        Me.tabsummary.Location = New System.Drawing.Point(4, 29)
        Me.tabsummary.Name = "tabsummary"
        Me.tabsummary.Size = New System.Drawing.Size(1440, 705)
        Me.tabsummary.TabIndex = 2
        Me.tabsummary.Text = "Summary"
        Me.tabsummary.UseVisualStyleBackColor = True
        '
        'Listresults
        '
        Me.Listresults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.Listresults.GridLines = True
        Me.Listresults.Location = New System.Drawing.Point(32, 31)
        Me.Listresults.Name = "Listresults"
        Me.Listresults.Size = New System.Drawing.Size(1302, 527)
        Me.Listresults.TabIndex = 1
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
        'tabanimation
        '
        Me.tabanimation.Controls.Add(Me.cmdstopanimation)
        Me.tabanimation.Controls.Add(Me.cmdanimateCl)
        Me.tabanimation.Controls.Add(Me.Label1)
        Me.tabanimation.Location = New System.Drawing.Point(4, 29)
        Me.tabanimation.Name = "tabanimation"
        Me.tabanimation.Size = New System.Drawing.Size(1440, 705)
        Me.tabanimation.TabIndex = 0
        Me.tabanimation.Text = "Cl Animation"
        Me.tabanimation.UseVisualStyleBackColor = True
        '
        'cmdstopanimation
        '
        Me.cmdstopanimation.Location = New System.Drawing.Point(1035, 588)
        Me.cmdstopanimation.Name = "cmdstopanimation"
        Me.cmdstopanimation.Size = New System.Drawing.Size(128, 71)
        Me.cmdstopanimation.TabIndex = 16
        Me.cmdstopanimation.Text = "Stop Animation"
        '
        'tabmaxmintemp
        '
        Me.tabmaxmintemp.Controls.Add(Me.Chtmaxmin)
        Me.tabmaxmintemp.Location = New System.Drawing.Point(4, 29)
        Me.tabmaxmintemp.Name = "tabmaxmintemp"
        Me.tabmaxmintemp.Size = New System.Drawing.Size(1440, 705)
        Me.tabmaxmintemp.TabIndex = 3
        Me.tabmaxmintemp.Text = "Max-Min Temperature"
        Me.tabmaxmintemp.UseVisualStyleBackColor = True
        '
        'Chtmaxmin
        '
        ChartArea5.Name = "ChartArea1"
        Me.Chtmaxmin.ChartAreas.Add(ChartArea5)
        Legend5.Name = "Legend1"
        Me.Chtmaxmin.Legends.Add(Legend5)
        Me.Chtmaxmin.Location = New System.Drawing.Point(2, 4)
        Me.Chtmaxmin.Name = "Chtmaxmin"
        Series5.ChartArea = "ChartArea1"
        Series5.Legend = "Legend1"
        Series5.Name = "Series1"
        Me.Chtmaxmin.Series.Add(Series5)
        Me.Chtmaxmin.Size = New System.Drawing.Size(1432, 692)
        Me.Chtmaxmin.TabIndex = 5
        Me.Chtmaxmin.Text = "Chtmaxmin"
        '
        'tabtempanimation
        '
        Me.tabtempanimation.Controls.Add(Me.lbltemptimeunits)
        Me.tabtempanimation.Controls.Add(Me.lbltemptime)
        Me.tabtempanimation.Controls.Add(Me.cmdstopanimatetemp)
        Me.tabtempanimation.Controls.Add(Me.cmdanimatetemp)
        Me.tabtempanimation.Location = New System.Drawing.Point(4, 29)
        Me.tabtempanimation.Name = "tabtempanimation"
        Me.tabtempanimation.Size = New System.Drawing.Size(1440, 705)
        Me.tabtempanimation.TabIndex = 4
        Me.tabtempanimation.Text = "Temperature Animation"
        Me.tabtempanimation.UseVisualStyleBackColor = True
        '
        'lbltemptimeunits
        '
        Me.lbltemptimeunits.Location = New System.Drawing.Point(256, 608)
        Me.lbltemptimeunits.Name = "lbltemptimeunits"
        Me.lbltemptimeunits.Size = New System.Drawing.Size(341, 29)
        Me.lbltemptimeunits.TabIndex = 21
        Me.lbltemptimeunits.Text = "Hrs"
        '
        'lbltemptime
        '
        Me.lbltemptime.Location = New System.Drawing.Point(192, 608)
        Me.lbltemptime.Name = "lbltemptime"
        Me.lbltemptime.Size = New System.Drawing.Size(133, 29)
        Me.lbltemptime.TabIndex = 20
        '
        'cmdstopanimatetemp
        '
        Me.cmdstopanimatetemp.Location = New System.Drawing.Point(981, 577)
        Me.cmdstopanimatetemp.Name = "cmdstopanimatetemp"
        Me.cmdstopanimatetemp.Size = New System.Drawing.Size(128, 72)
        Me.cmdstopanimatetemp.TabIndex = 18
        Me.cmdstopanimatetemp.Text = "Stop Animation"
        '
        'cmdanimatetemp
        '
        Me.cmdanimatetemp.Location = New System.Drawing.Point(821, 577)
        Me.cmdanimatetemp.Name = "cmdanimatetemp"
        Me.cmdanimatetemp.Size = New System.Drawing.Size(128, 72)
        Me.cmdanimatetemp.TabIndex = 17
        Me.cmdanimatetemp.Text = "Animate"
        '
        'tabsteelCl
        '
        Me.tabsteelCl.Controls.Add(Me.chtbottomsteel)
        Me.tabsteelCl.Controls.Add(Me.Chtsteel)
        Me.tabsteelCl.Location = New System.Drawing.Point(4, 29)
        Me.tabsteelCl.Name = "tabsteelCl"
        Me.tabsteelCl.Size = New System.Drawing.Size(1440, 705)
        Me.tabsteelCl.TabIndex = 1
        Me.tabsteelCl.Text = "Cl Conc. at Steel"
        Me.tabsteelCl.UseVisualStyleBackColor = True
        '
        'chtbottomsteel
        '
        ChartArea6.Name = "ChartArea1"
        Me.chtbottomsteel.ChartAreas.Add(ChartArea6)
        Legend6.Name = "Legend1"
        Me.chtbottomsteel.Legends.Add(Legend6)
        Me.chtbottomsteel.Location = New System.Drawing.Point(731, 4)
        Me.chtbottomsteel.Name = "chtbottomsteel"
        Series6.ChartArea = "ChartArea1"
        Series6.Legend = "Legend1"
        Series6.Name = "Series1"
        Me.chtbottomsteel.Series.Add(Series6)
        Me.chtbottomsteel.Size = New System.Drawing.Size(699, 692)
        Me.chtbottomsteel.TabIndex = 7
        Me.chtbottomsteel.Text = "Chart2"
        '
        'Chtsteel
        '
        ChartArea1.Name = "ChartArea1"
        Me.Chtsteel.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.Chtsteel.Legends.Add(Legend1)
        Me.Chtsteel.Location = New System.Drawing.Point(2, 4)
        Me.Chtsteel.Name = "Chtsteel"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chtsteel.Series.Add(Series1)
        Me.Chtsteel.Size = New System.Drawing.Size(737, 692)
        Me.Chtsteel.TabIndex = 6
        Me.Chtsteel.Text = "Chtsteel"
        '
        'tabmaturity
        '
        Me.tabmaturity.Controls.Add(Me.Chtmature)
        Me.tabmaturity.Location = New System.Drawing.Point(4, 29)
        Me.tabmaturity.Name = "tabmaturity"
        Me.tabmaturity.Size = New System.Drawing.Size(1440, 705)
        Me.tabmaturity.TabIndex = 5
        Me.tabmaturity.Text = "Maturity"
        Me.tabmaturity.UseVisualStyleBackColor = True
        '
        'Chtmature
        '
        ChartArea2.Name = "ChartArea1"
        Me.Chtmature.ChartAreas.Add(ChartArea2)
        Legend2.Name = "Legend1"
        Me.Chtmature.Legends.Add(Legend2)
        Me.Chtmature.Location = New System.Drawing.Point(2, 4)
        Me.Chtmature.Name = "Chtmature"
        Series2.ChartArea = "ChartArea1"
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Me.Chtmature.Series.Add(Series2)
        Me.Chtmature.Size = New System.Drawing.Size(1432, 692)
        Me.Chtmature.TabIndex = 6
        Me.Chtmature.Text = "Chtmature"
        '
        'tabcompstrength
        '
        Me.tabcompstrength.Controls.Add(Me.Chtfc)
        Me.tabcompstrength.Location = New System.Drawing.Point(4, 29)
        Me.tabcompstrength.Name = "tabcompstrength"
        Me.tabcompstrength.Size = New System.Drawing.Size(1440, 705)
        Me.tabcompstrength.TabIndex = 6
        Me.tabcompstrength.Text = "Compressive Strength"
        Me.tabcompstrength.UseVisualStyleBackColor = True
        '
        'Chtfc
        '
        ChartArea3.Name = "ChartArea1"
        Me.Chtfc.ChartAreas.Add(ChartArea3)
        Legend3.Name = "Legend1"
        Me.Chtfc.Legends.Add(Legend3)
        Me.Chtfc.Location = New System.Drawing.Point(2, 4)
        Me.Chtfc.Name = "Chtfc"
        Series3.ChartArea = "ChartArea1"
        Series3.Legend = "Legend1"
        Series3.Name = "Series1"
        Me.Chtfc.Series.Add(Series3)
        Me.Chtfc.Size = New System.Drawing.Size(1432, 692)
        Me.Chtfc.TabIndex = 6
        Me.Chtfc.Text = "Chtfc"
        '
        'tabstress
        '
        Me.tabstress.Controls.Add(Me.pancrackingrisklabels)
        Me.tabstress.Controls.Add(Me.Chart1)
        Me.tabstress.Location = New System.Drawing.Point(4, 29)
        Me.tabstress.Name = "tabstress"
        Me.tabstress.Padding = New System.Windows.Forms.Padding(3)
        Me.tabstress.Size = New System.Drawing.Size(1440, 705)
        Me.tabstress.TabIndex = 7
        Me.tabstress.Text = "Stress/Strength"
        Me.tabstress.UseVisualStyleBackColor = True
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
        Me.pancrackingrisklabels.Location = New System.Drawing.Point(8, 614)
        Me.pancrackingrisklabels.Name = "pancrackingrisklabels"
        Me.pancrackingrisklabels.Size = New System.Drawing.Size(1422, 82)
        Me.pancrackingrisklabels.TabIndex = 8
        '
        'lblcrackingriskexplanation
        '
        Me.lblcrackingriskexplanation.AutoSize = True
        Me.lblcrackingriskexplanation.ForeColor = System.Drawing.SystemColors.Control
        Me.lblcrackingriskexplanation.Location = New System.Drawing.Point(368, 32)
        Me.lblcrackingriskexplanation.Name = "lblcrackingriskexplanation"
        Me.lblcrackingriskexplanation.Size = New System.Drawing.Size(0, 20)
        Me.lblcrackingriskexplanation.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.LimeGreen
        Me.Label3.Location = New System.Drawing.Point(187, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Green = Low"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Yellow
        Me.Label4.Location = New System.Drawing.Point(187, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 20)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Yellow = Medium"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Orange
        Me.Label5.Location = New System.Drawing.Point(24, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 20)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Orange = High"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(24, 37)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 20)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Red = Very High"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Label7.Location = New System.Drawing.Point(24, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(295, 20)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Cracking Probability Index Classifications"
        '
        'Chart1
        '
        ChartArea4.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea4)
        Legend4.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend4)
        Me.Chart1.Location = New System.Drawing.Point(18, 9)
        Me.Chart1.Name = "Chart1"
        Series4.ChartArea = "ChartArea1"
        Series4.Legend = "Legend1"
        Series4.Name = "Series1"
        Me.Chart1.Series.Add(Series4)
        Me.Chart1.Size = New System.Drawing.Size(1408, 596)
        Me.Chart1.TabIndex = 6
        '
        'cmdexport
        '
        Me.cmdexport.Location = New System.Drawing.Point(1190, 747)
        Me.cmdexport.Name = "cmdexport"
        Me.cmdexport.Size = New System.Drawing.Size(192, 61)
        Me.cmdexport.TabIndex = 18
        Me.cmdexport.Text = "Export Cl Results"
        '
        'prgcalculating
        '
        Me.prgcalculating.Location = New System.Drawing.Point(290, 760)
        Me.prgcalculating.Name = "prgcalculating"
        Me.prgcalculating.Size = New System.Drawing.Size(425, 20)
        Me.prgcalculating.TabIndex = 20
        '
        'lblcalculating
        '
        Me.lblcalculating.Location = New System.Drawing.Point(19, 760)
        Me.lblcalculating.Name = "lblcalculating"
        Me.lblcalculating.Size = New System.Drawing.Size(312, 29)
        Me.lblcalculating.TabIndex = 19
        Me.lblcalculating.Text = "Calculating "
        '
        'cmdexporttemperature
        '
        Me.cmdexporttemperature.Location = New System.Drawing.Point(978, 747)
        Me.cmdexporttemperature.Name = "cmdexporttemperature"
        Me.cmdexporttemperature.Size = New System.Drawing.Size(192, 61)
        Me.cmdexporttemperature.TabIndex = 21
        Me.cmdexporttemperature.Text = "Export Temperature Results"
        '
        'cmdcomparison
        '
        Me.cmdcomparison.Location = New System.Drawing.Point(763, 750)
        Me.cmdcomparison.Name = "cmdcomparison"
        Me.cmdcomparison.Size = New System.Drawing.Size(167, 58)
        Me.cmdcomparison.TabIndex = 22
        Me.cmdcomparison.Text = "Show Comparison Chart"
        '
        'form1Dresults
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(8, 19)
        Me.ClientSize = New System.Drawing.Size(1524, 868)
        Me.Controls.Add(Me.prgcalculating)
        Me.Controls.Add(Me.cmdcomparison)
        Me.Controls.Add(Me.cmdexporttemperature)
        Me.Controls.Add(Me.lblcalculating)
        Me.Controls.Add(Me.cmdexport)
        Me.Controls.Add(Me.Tab1Dresults)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "form1Dresults"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bridge Deck Results"
        Me.Tab1Dresults.ResumeLayout(False)
        Me.tabsummary.ResumeLayout(False)
        Me.tabanimation.ResumeLayout(False)
        Me.tabmaxmintemp.ResumeLayout(False)
        CType(Me.Chtmaxmin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabtempanimation.ResumeLayout(False)
        Me.tabsteelCl.ResumeLayout(False)
        CType(Me.chtbottomsteel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chtsteel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabmaturity.ResumeLayout(False)
        CType(Me.Chtmature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabcompstrength.ResumeLayout(False)
        CType(Me.Chtfc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabstress.ResumeLayout(False)
        Me.pancrackingrisklabels.ResumeLayout(False)
        Me.pancrackingrisklabels.PerformLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

    ''' <summary>
    ''' Load fires only once per instance, so hiding and showing again never attaches these handlers
    ''' twice.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each timer drives its own handler, and the handlers are attached here rather than in the
        ' designer code, so a timer enabled before Load fires raises Elapsed with no handler from
        ' this form.
        AddHandler conctimer.Elapsed, AddressOf Me.ontimerconc
        AddHandler conctemptimer.Elapsed, AddressOf Me.onconctemptimer
        AddHandler delaytimer.Elapsed, AddressOf Me.ondelaytimer
    End Sub
    ''' <summary>
    ''' When programclose is True, closing is cancelled and the form is only hidden, so its data and
    ''' charts survive for the next Show. The timers are stopped first so their Elapsed handlers do
    ''' not keep running behind a hidden window.
    ''' </summary>
    Private Sub form1Dresults_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The flag is read from formtoc.frmGeneral, so whether this form survives a close depends
        ' on state held by that other form.
        If formtoc.frmGeneral.programclose = True Then
            conctimer.Enabled = False
            conctemptimer.Enabled = False
            delaytimer.Enabled = False
            e.Cancel = True
            Me.Hide() 'Don't Close the form, all you want is to hide it!
        Else
            e.Cancel = False
        End If
    End Sub
    ''' <summary>
    ''' The bar keeps its default 0 to 100 range, so the reported percentage must stay inside it.
    ''' The label changes only when changelabel is set, and clearing the flag keeps the same text
    ''' from being assigned on every report.
    ''' </summary>
    Public Sub backgroundCalculator_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles backgroundCalculator.ProgressChanged
        ' A report of 101, for example, would throw ArgumentOutOfRangeException here on the UI
        ' thread.
        prgcalculating.Value = e.ProgressPercentage
        ' Because calculationlabel is read only while changelabel is True, any code that changes
        ' the text must assign calculationlabel before it raises the flag.
        If changelabel = True Then
            lblcalculating.Text = calculationlabel
            changelabel = False
        End If
    End Sub
    ''' <summary>
    ''' CancelAsync only requests a stop; the worker must check CancellationPending. A missing
    ''' worker or any thrown exception is ignored.
    ''' </summary>
    Public Sub stopthreadcalculate()
        Try
            If IsNothing(backgroundCalculator) Then
                ' Exit Try leaves the block at once, so no cancellation is requested when there is
                ' no worker.
                Exit Try
            End If

            ' If WorkerSupportsCancellation is False, CancelAsync throws
            ' InvalidOperationException, and the empty Catch hides that as well.
            backgroundCalculator.CancelAsync()
        Catch
        Finally
        End Try
    End Sub
End Class
