<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formpavementfinite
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formpavementfinite))
        Me.Tab1Dresults = New System.Windows.Forms.TabControl()
        Me.tabsummary = New System.Windows.Forms.TabPage()
        Me.Listresults = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = DirectCast(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = DirectCast(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = DirectCast(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabmaxmintemp = New System.Windows.Forms.TabPage()
        Me.tabtempanimation = New System.Windows.Forms.TabPage()
        Me.lbltemptimeunits = New System.Windows.Forms.Label()
        Me.lbltemptime = New System.Windows.Forms.Label()
        Me.cmdstopanimatetemp = New System.Windows.Forms.Button()
        Me.cmdanimatetemp = New System.Windows.Forms.Button()
        Me.tabmaturity = New System.Windows.Forms.TabPage()
        Me.tabcompressivestrength = New System.Windows.Forms.TabPage()
        Me.cmdexporttemperature = New System.Windows.Forms.Button()
        Me.prgcalculating = New System.Windows.Forms.ProgressBar()
        Me.lblcalculating = New System.Windows.Forms.Label()
        Me.cmdback = New System.Windows.Forms.Button()
        Me.cmdcomparison = New System.Windows.Forms.Button()
        Me.chttemp = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.chtanimatetemp = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.chtmaturity = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.chtcompressivestrength = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Tab1Dresults.SuspendLayout()
        Me.tabsummary.SuspendLayout()
        Me.tabmaxmintemp.SuspendLayout()
        Me.tabtempanimation.SuspendLayout()
        Me.tabmaturity.SuspendLayout()
        Me.tabcompressivestrength.SuspendLayout()
        CType(Me.chttemp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chtanimatetemp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chtmaturity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chtcompressivestrength, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Tab1Dresults
        '
        Me.Tab1Dresults.Controls.Add(Me.tabsummary)
        Me.Tab1Dresults.Controls.Add(Me.tabmaxmintemp)
        Me.Tab1Dresults.Controls.Add(Me.tabtempanimation)
        Me.Tab1Dresults.Controls.Add(Me.tabmaturity)
        Me.Tab1Dresults.Controls.Add(Me.tabcompressivestrength)
        Me.Tab1Dresults.Location = New System.Drawing.Point(0, 0)
        Me.Tab1Dresults.Margin = New System.Windows.Forms.Padding(2)
        Me.Tab1Dresults.Name = "Tab1Dresults"
        Me.Tab1Dresults.SelectedIndex = 0
        Me.Tab1Dresults.Size = New System.Drawing.Size(805, 506)
        Me.Tab1Dresults.TabIndex = 18
        '
        'tabsummary
        '
        Me.tabsummary.BackColor = System.Drawing.Color.Transparent
        Me.tabsummary.Controls.Add(Me.Listresults)
        Me.tabsummary.Location = New System.Drawing.Point(4, 22)
        Me.tabsummary.Margin = New System.Windows.Forms.Padding(2)
        Me.tabsummary.Name = "tabsummary"
        Me.tabsummary.Size = New System.Drawing.Size(797, 480)
        Me.tabsummary.TabIndex = 2
        Me.tabsummary.Text = "Summary"
        Me.tabsummary.UseVisualStyleBackColor = True
        '
        'Listresults
        '
        Me.Listresults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.Listresults.GridLines = True
        Me.Listresults.Location = New System.Drawing.Point(18, 20)
        Me.Listresults.Margin = New System.Windows.Forms.Padding(2)
        Me.Listresults.Name = "Listresults"
        Me.Listresults.Size = New System.Drawing.Size(777, 341)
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
        'tabmaxmintemp
        '
        Me.tabmaxmintemp.BackColor = System.Drawing.Color.Transparent
        Me.tabmaxmintemp.Controls.Add(Me.chttemp)
        Me.tabmaxmintemp.Location = New System.Drawing.Point(4, 22)
        Me.tabmaxmintemp.Margin = New System.Windows.Forms.Padding(2)
        Me.tabmaxmintemp.Name = "tabmaxmintemp"
        Me.tabmaxmintemp.Size = New System.Drawing.Size(797, 480)
        Me.tabmaxmintemp.TabIndex = 3
        Me.tabmaxmintemp.Text = "Max-Min Temperature"
        Me.tabmaxmintemp.UseVisualStyleBackColor = True
        '
        'tabtempanimation
        '
        Me.tabtempanimation.BackColor = System.Drawing.Color.Transparent
        Me.tabtempanimation.Controls.Add(Me.chtanimatetemp)
        Me.tabtempanimation.Controls.Add(Me.lbltemptimeunits)
        Me.tabtempanimation.Controls.Add(Me.lbltemptime)
        Me.tabtempanimation.Controls.Add(Me.cmdstopanimatetemp)
        Me.tabtempanimation.Controls.Add(Me.cmdanimatetemp)
        Me.tabtempanimation.Location = New System.Drawing.Point(4, 22)
        Me.tabtempanimation.Margin = New System.Windows.Forms.Padding(2)
        Me.tabtempanimation.Name = "tabtempanimation"
        Me.tabtempanimation.Size = New System.Drawing.Size(797, 480)
        Me.tabtempanimation.TabIndex = 4
        Me.tabtempanimation.Text = "Temperature Animation"
        Me.tabtempanimation.UseVisualStyleBackColor = True
        '
        'lbltemptimeunits
        '
        Me.lbltemptimeunits.Location = New System.Drawing.Point(549, 329)
        Me.lbltemptimeunits.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbltemptimeunits.Name = "lbltemptimeunits"
        Me.lbltemptimeunits.Size = New System.Drawing.Size(192, 19)
        Me.lbltemptimeunits.TabIndex = 21
        Me.lbltemptimeunits.Text = "Hrs"
        '
        'lbltemptime
        '
        Me.lbltemptime.Location = New System.Drawing.Point(470, 329)
        Me.lbltemptime.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbltemptime.Name = "lbltemptime"
        Me.lbltemptime.Size = New System.Drawing.Size(75, 19)
        Me.lbltemptime.TabIndex = 20
        '
        'cmdstopanimatetemp
        '
        Me.cmdstopanimatetemp.Location = New System.Drawing.Point(642, 373)
        Me.cmdstopanimatetemp.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdstopanimatetemp.Name = "cmdstopanimatetemp"
        Me.cmdstopanimatetemp.Size = New System.Drawing.Size(72, 46)
        Me.cmdstopanimatetemp.TabIndex = 18
        Me.cmdstopanimatetemp.Text = "Stop Animation"
        '
        'cmdanimatetemp
        '
        Me.cmdanimatetemp.Location = New System.Drawing.Point(552, 373)
        Me.cmdanimatetemp.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdanimatetemp.Name = "cmdanimatetemp"
        Me.cmdanimatetemp.Size = New System.Drawing.Size(72, 46)
        Me.cmdanimatetemp.TabIndex = 17
        Me.cmdanimatetemp.Text = "Animate"
        '
        'tabmaturity
        '
        Me.tabmaturity.Controls.Add(Me.chtmaturity)
        Me.tabmaturity.Location = New System.Drawing.Point(4, 22)
        Me.tabmaturity.Name = "tabmaturity"
        Me.tabmaturity.Size = New System.Drawing.Size(797, 480)
        Me.tabmaturity.TabIndex = 5
        Me.tabmaturity.Text = "Maturity"
        Me.tabmaturity.UseVisualStyleBackColor = True
        '
        'tabcompressivestrength
        '
        Me.tabcompressivestrength.Controls.Add(Me.chtcompressivestrength)
        Me.tabcompressivestrength.Location = New System.Drawing.Point(4, 22)
        Me.tabcompressivestrength.Name = "tabcompressivestrength"
        Me.tabcompressivestrength.Size = New System.Drawing.Size(797, 480)
        Me.tabcompressivestrength.TabIndex = 6
        Me.tabcompressivestrength.Text = "Compressive Strength"
        Me.tabcompressivestrength.UseVisualStyleBackColor = True
        '
        'cmdexporttemperature
        '
        Me.cmdexporttemperature.Location = New System.Drawing.Point(573, 521)
        Me.cmdexporttemperature.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdexporttemperature.Name = "cmdexporttemperature"
        Me.cmdexporttemperature.Size = New System.Drawing.Size(108, 39)
        Me.cmdexporttemperature.TabIndex = 25
        Me.cmdexporttemperature.Text = "Export Temperature Results"
        '
        'prgcalculating
        '
        Me.prgcalculating.Location = New System.Drawing.Point(85, 533)
        Me.prgcalculating.Margin = New System.Windows.Forms.Padding(2)
        Me.prgcalculating.Name = "prgcalculating"
        Me.prgcalculating.Size = New System.Drawing.Size(240, 13)
        Me.prgcalculating.TabIndex = 24
        '
        'lblcalculating
        '
        Me.lblcalculating.Location = New System.Drawing.Point(19, 533)
        Me.lblcalculating.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblcalculating.Name = "lblcalculating"
        Me.lblcalculating.Size = New System.Drawing.Size(75, 19)
        Me.lblcalculating.TabIndex = 23
        Me.lblcalculating.Text = "Calculating"
        '
        'cmdback
        '
        Me.cmdback.Location = New System.Drawing.Point(712, 521)
        Me.cmdback.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdback.Name = "cmdback"
        Me.cmdback.Size = New System.Drawing.Size(94, 37)
        Me.cmdback.TabIndex = 26
        Me.cmdback.Text = "Back to Inputs"
        '
        'cmdcomparison
        '
        Me.cmdcomparison.Location = New System.Drawing.Point(445, 521)
        Me.cmdcomparison.Name = "cmdcomparison"
        Me.cmdcomparison.Size = New System.Drawing.Size(104, 40)
        Me.cmdcomparison.TabIndex = 27
        Me.cmdcomparison.Text = "Show Comparison Chart"
        '
        'chttemp
        '
        ChartArea1.Name = "ChartArea1"
        Me.chttemp.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.chttemp.Legends.Add(Legend1)
        Me.chttemp.Location = New System.Drawing.Point(8, 12)
        Me.chttemp.Name = "chttemp"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.chttemp.Series.Add(Series1)
        Me.chttemp.Size = New System.Drawing.Size(786, 468)
        Me.chttemp.TabIndex = 0
        Me.chttemp.Text = "Chart1"
        '
        'chtanimatetemp
        '
        ChartArea2.Name = "ChartArea1"
        Me.chtanimatetemp.ChartAreas.Add(ChartArea2)
        Legend2.Name = "Legend1"
        Me.chtanimatetemp.Legends.Add(Legend2)
        Me.chtanimatetemp.Location = New System.Drawing.Point(461, 3)
        Me.chtanimatetemp.Name = "chtanimatetemp"
        Series2.ChartArea = "ChartArea1"
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Me.chtanimatetemp.Series.Add(Series2)
        Me.chtanimatetemp.Size = New System.Drawing.Size(327, 302)
        Me.chtanimatetemp.TabIndex = 22
        Me.chtanimatetemp.Text = "Chart1"
        '
        'chtmaturity
        '
        ChartArea3.Name = "ChartArea1"
        Me.chtmaturity.ChartAreas.Add(ChartArea3)
        Legend3.Name = "Legend1"
        Me.chtmaturity.Legends.Add(Legend3)
        Me.chtmaturity.Location = New System.Drawing.Point(5, 6)
        Me.chtmaturity.Name = "chtmaturity"
        Series3.ChartArea = "ChartArea1"
        Series3.Legend = "Legend1"
        Series3.Name = "Series1"
        Me.chtmaturity.Series.Add(Series3)
        Me.chtmaturity.Size = New System.Drawing.Size(786, 468)
        Me.chtmaturity.TabIndex = 1
        Me.chtmaturity.Text = "Chart1"
        '
        'chtcompressivestrength
        '
        ChartArea4.Name = "ChartArea1"
        Me.chtcompressivestrength.ChartAreas.Add(ChartArea4)
        Legend4.Name = "Legend1"
        Me.chtcompressivestrength.Legends.Add(Legend4)
        Me.chtcompressivestrength.Location = New System.Drawing.Point(5, 6)
        Me.chtcompressivestrength.Name = "chtcompressivestrength"
        Series4.ChartArea = "ChartArea1"
        Series4.Legend = "Legend1"
        Series4.Name = "Series1"
        Me.chtcompressivestrength.Series.Add(Series4)
        Me.chtcompressivestrength.Size = New System.Drawing.Size(786, 468)
        Me.chtcompressivestrength.TabIndex = 1
        Me.chtcompressivestrength.Text = "Chart1"
        '
        'formpavementfinite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(835, 574)
        Me.Controls.Add(Me.cmdcomparison)
        Me.Controls.Add(Me.cmdback)
        Me.Controls.Add(Me.cmdexporttemperature)
        Me.Controls.Add(Me.prgcalculating)
        Me.Controls.Add(Me.lblcalculating)
        Me.Controls.Add(Me.Tab1Dresults)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "formpavementfinite"
        Me.Text = "Pavement Results"
        Me.Tab1Dresults.ResumeLayout(False)
        Me.tabsummary.ResumeLayout(False)
        Me.tabmaxmintemp.ResumeLayout(False)
        Me.tabtempanimation.ResumeLayout(False)
        Me.tabmaturity.ResumeLayout(False)
        Me.tabcompressivestrength.ResumeLayout(False)
        CType(Me.chttemp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chtanimatetemp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chtmaturity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chtcompressivestrength, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Tab1Dresults As TabControl
    Friend WithEvents tabsummary As TabPage
    Friend WithEvents Listresults As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents tabmaxmintemp As TabPage
    Friend WithEvents tabtempanimation As TabPage
    Friend WithEvents lbltemptimeunits As Label
    Friend WithEvents lbltemptime As Label
    Friend WithEvents cmdstopanimatetemp As Button
    Friend WithEvents cmdanimatetemp As Button
    Friend WithEvents cmdexporttemperature As Button
    Friend WithEvents prgcalculating As ProgressBar
    Friend WithEvents lblcalculating As Label
    Friend WithEvents cmdback As Button
    Friend WithEvents cmdcomparison As Button
    Friend WithEvents tabmaturity As TabPage
    Friend WithEvents tabcompressivestrength As TabPage
    Friend WithEvents chttemp As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents chtanimatetemp As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents chtmaturity As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents chtcompressivestrength As System.Windows.Forms.DataVisualization.Charting.Chart
End Class
