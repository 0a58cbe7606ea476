Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Threading
Imports System.Threading.Thread
Imports System.ComponentModel
Imports System.Drawing.Printing
Partial Public Class formrectfootsoilfinite
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"
    <System.Diagnostics.DebuggerStepThrough()>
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formrectfootsoilfinite))
        Me.cmdexportexcel = New System.Windows.Forms.Button()
        Me.cmdback = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabmixchecks = New System.Windows.Forms.TabPage()
        Me.Listresults = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabmaturity = New System.Windows.Forms.TabPage()
        Me.Chtmature = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabmaxmin = New System.Windows.Forms.TabPage()
        Me.Chttemp = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabsteelCl = New System.Windows.Forms.TabPage()
        Me.Chtsteel = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabcompstrength = New System.Windows.Forms.TabPage()
        Me.Chtfc = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.lblentercompstrength = New System.Windows.Forms.Label()
        Me.tabcrackingrisk = New System.Windows.Forms.TabPage()
        Me.Chtcrack = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.pancrackingrisk = New System.Windows.Forms.Panel()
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
        Me.cmdcomparison = New System.Windows.Forms.Button()
        Me.prgcalculating = New System.Windows.Forms.ProgressBar()
        Me.lblcalculating = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.tabmixchecks.SuspendLayout()
        Me.tabmaturity.SuspendLayout()
        CType(Me.Chtmature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabmaxmin.SuspendLayout()
        CType(Me.Chttemp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabsteelCl.SuspendLayout()
        CType(Me.Chtsteel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabcompstrength.SuspendLayout()
        CType(Me.Chtfc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabcrackingrisk.SuspendLayout()
        CType(Me.Chtcrack, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pancrackingrisk.SuspendLayout()
        Me.tabthermocouple.SuspendLayout()
        CType(Me.chtthermocouple, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdexportexcel
        '
        Me.cmdexportexcel.Location = New System.Drawing.Point(803, 585)
        Me.cmdexportexcel.Name = "cmdexportexcel"
        Me.cmdexportexcel.Size = New System.Drawing.Size(104, 40)
        Me.cmdexportexcel.TabIndex = 5
        Me.cmdexportexcel.Text = "Export Temp. Data"
        '
        'cmdback
        '
        Me.cmdback.Location = New System.Drawing.Point(683, 585)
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
        Me.TabControl1.Controls.Add(Me.tabsteelCl)
        Me.TabControl1.Controls.Add(Me.tabcompstrength)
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
        Me.Listresults.Location = New System.Drawing.Point(13, 14)
        Me.Listresults.Name = "Listresults"
        Me.Listresults.Size = New System.Drawing.Size(882, 516)
        Me.Listresults.TabIndex = 0
        Me.Listresults.UseCompatibleStateImageBehavior = False
        Me.Listresults.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Parameter"
        Me.ColumnHeader1.Width = 691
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
        Me.Chtmature.Location = New System.Drawing.Point(7, -2)
        Me.Chtmature.Name = "Chtmature"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chtmature.Series.Add(Series1)
        Me.Chtmature.Size = New System.Drawing.Size(892, 546)
        Me.Chtmature.TabIndex = 3
        Me.Chtmature.Text = "Chart2"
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
        ChartArea2.Name = "ChartArea1"
        Me.Chttemp.ChartAreas.Add(ChartArea2)
        Legend2.Name = "Legend1"
        Me.Chttemp.Legends.Add(Legend2)
        Me.Chttemp.Location = New System.Drawing.Point(13, 8)
        Me.Chttemp.Name = "Chttemp"
        Series2.ChartArea = "ChartArea1"
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Me.Chttemp.Series.Add(Series2)
        Me.Chttemp.Size = New System.Drawing.Size(881, 527)
        Me.Chttemp.TabIndex = 2
        Me.Chttemp.Text = "Chart2"
        '
        'tabsteelCl
        '
        Me.tabsteelCl.Controls.Add(Me.Chtsteel)
        Me.tabsteelCl.Location = New System.Drawing.Point(4, 22)
        Me.tabsteelCl.Name = "tabsteelCl"
        Me.tabsteelCl.Size = New System.Drawing.Size(906, 543)
        Me.tabsteelCl.TabIndex = 5
        Me.tabsteelCl.Text = "Steel Cl Conc."
        Me.tabsteelCl.UseVisualStyleBackColor = True
        '
        'Chtsteel
        '
        ChartArea3.Name = "ChartArea1"
        Me.Chtsteel.ChartAreas.Add(ChartArea3)
        Legend3.Name = "Legend1"
        Me.Chtsteel.Legends.Add(Legend3)
        Me.Chtsteel.Location = New System.Drawing.Point(7, 0)
        Me.Chtsteel.Name = "Chtsteel"
        Series3.ChartArea = "ChartArea1"
        Series3.Legend = "Legend1"
        Series3.Name = "Series1"
        Me.Chtsteel.Series.Add(Series3)
        Me.Chtsteel.Size = New System.Drawing.Size(892, 543)
        Me.Chtsteel.TabIndex = 5
        Me.Chtsteel.Text = "Chart2"
        '
        'tabcompstrength
        '
        Me.tabcompstrength.Controls.Add(Me.Chtfc)
        Me.tabcompstrength.Controls.Add(Me.lblentercompstrength)
        Me.tabcompstrength.Location = New System.Drawing.Point(4, 22)
        Me.tabcompstrength.Name = "tabcompstrength"
        Me.tabcompstrength.Size = New System.Drawing.Size(906, 543)
        Me.tabcompstrength.TabIndex = 4
        Me.tabcompstrength.Text = "Compressive Strength"
        Me.tabcompstrength.UseVisualStyleBackColor = True
        Me.tabcompstrength.Visible = False
        '
        'Chtfc
        '
        ChartArea4.Name = "ChartArea1"
        Me.Chtfc.ChartAreas.Add(ChartArea4)
        Legend4.Name = "Legend1"
        Me.Chtfc.Legends.Add(Legend4)
        Me.Chtfc.Location = New System.Drawing.Point(7, 0)
        Me.Chtfc.Name = "Chtfc"
        Series4.ChartArea = "ChartArea1"
        Series4.Legend = "Legend1"
        Series4.Name = "Series1"
        Me.Chtfc.Series.Add(Series4)
        Me.Chtfc.Size = New System.Drawing.Size(892, 543)
        Me.Chtfc.TabIndex = 4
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
        Me.lblentercompstrength.Text = "To Calculate the Compressive Strength of the footing, enter strength parameters i" &
    "n the Material Inputs Screen"
        '
        'tabcrackingrisk
        '
        Me.tabcrackingrisk.Controls.Add(Me.Chtcrack)
        Me.tabcrackingrisk.Controls.Add(Me.pancrackingrisk)
        Me.tabcrackingrisk.Location = New System.Drawing.Point(4, 22)
        Me.tabcrackingrisk.Name = "tabcrackingrisk"
        Me.tabcrackingrisk.Size = New System.Drawing.Size(906, 543)
        Me.tabcrackingrisk.TabIndex = 6
        Me.tabcrackingrisk.Text = "Cracking Probability Index"
        Me.tabcrackingrisk.UseVisualStyleBackColor = True
        '
        'Chtcrack
        '
        ChartArea5.Name = "ChartArea1"
        Me.Chtcrack.ChartAreas.Add(ChartArea5)
        Legend5.Name = "Legend1"
        Me.Chtcrack.Legends.Add(Legend5)
        Me.Chtcrack.Location = New System.Drawing.Point(12, 4)
        Me.Chtcrack.Name = "Chtcrack"
        Series5.ChartArea = "ChartArea1"
        Series5.Legend = "Legend1"
        Series5.Name = "Series1"
        Me.Chtcrack.Series.Add(Series5)
        Me.Chtcrack.Size = New System.Drawing.Size(886, 466)
        Me.Chtcrack.TabIndex = 12
        Me.Chtcrack.Text = "Chart2"
        '
        'pancrackingrisk
        '
        Me.pancrackingrisk.BackColor = System.Drawing.Color.DarkBlue
        Me.pancrackingrisk.Controls.Add(Me.lblcrackingriskexplanation)
        Me.pancrackingrisk.Controls.Add(Me.Label3)
        Me.pancrackingrisk.Controls.Add(Me.Label4)
        Me.pancrackingrisk.Controls.Add(Me.Label5)
        Me.pancrackingrisk.Controls.Add(Me.Label6)
        Me.pancrackingrisk.Controls.Add(Me.Label7)
        Me.pancrackingrisk.Location = New System.Drawing.Point(9, 476)
        Me.pancrackingrisk.Name = "pancrackingrisk"
        Me.pancrackingrisk.Size = New System.Drawing.Size(889, 56)
        Me.pancrackingrisk.TabIndex = 11
        '
        'lblcrackingriskexplanation
        '
        Me.lblcrackingriskexplanation.AutoSize = True
        Me.lblcrackingriskexplanation.ForeColor = System.Drawing.SystemColors.Control
        Me.lblcrackingriskexplanation.Location = New System.Drawing.Point(221, 22)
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
        Me.chtthermocouple.Location = New System.Drawing.Point(554, 10)
        Me.chtthermocouple.Name = "chtthermocouple"
        Series6.ChartArea = "ChartArea1"
        Series6.Legend = "Legend1"
        Series6.Name = "Series1"
        Me.chtthermocouple.Series.Add(Series6)
        Me.chtthermocouple.Size = New System.Drawing.Size(347, 429)
        Me.chtthermocouple.TabIndex = 7
        '
        'PointSelectionControl1
        '
        Me.PointSelectionControl1.Coeff_columnHeightLarge = 0R
        Me.PointSelectionControl1.Coeff_columnHeightSmall = 0R
        Me.PointSelectionControl1.Coeff_columnWidthLarge = 0R
        Me.PointSelectionControl1.Coeff_columnWidthSmall = 0R
        Me.PointSelectionControl1.Location = New System.Drawing.Point(6, 10)
        Me.PointSelectionControl1.Name = "PointSelectionControl1"
        Me.PointSelectionControl1.Size = New System.Drawing.Size(543, 522)
        Me.PointSelectionControl1.TabIndex = 6
        '
        'cmdcomparison
        '
        Me.cmdcomparison.Location = New System.Drawing.Point(539, 585)
        Me.cmdcomparison.Name = "cmdcomparison"
        Me.cmdcomparison.Size = New System.Drawing.Size(104, 40)
        Me.cmdcomparison.TabIndex = 3
        Me.cmdcomparison.Text = "Show Comparison Chart"
        '
        'prgcalculating
        '
        Me.prgcalculating.Location = New System.Drawing.Point(178, 594)
        Me.prgcalculating.Name = "prgcalculating"
        Me.prgcalculating.Size = New System.Drawing.Size(266, 14)
        Me.prgcalculating.TabIndex = 2
        '
        'lblcalculating
        '
        Me.lblcalculating.Location = New System.Drawing.Point(9, 594)
        Me.lblcalculating.Name = "lblcalculating"
        Me.lblcalculating.Size = New System.Drawing.Size(146, 20)
        Me.lblcalculating.TabIndex = 1
        Me.lblcalculating.Text = "Calculating"
        '
        'formrectfootsoilfinite
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(934, 633)
        Me.Controls.Add(Me.prgcalculating)
        Me.Controls.Add(Me.lblcalculating)
        Me.Controls.Add(Me.cmdcomparison)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdback)
        Me.Controls.Add(Me.cmdexportexcel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formrectfootsoilfinite"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rectangular Footing with soil on the sides"
        Me.TabControl1.ResumeLayout(False)
        Me.tabmixchecks.ResumeLayout(False)
        Me.tabmaturity.ResumeLayout(False)
        CType(Me.Chtmature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabmaxmin.ResumeLayout(False)
        CType(Me.Chttemp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabsteelCl.ResumeLayout(False)
        CType(Me.Chtsteel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabcompstrength.ResumeLayout(False)
        CType(Me.Chtfc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabcrackingrisk.ResumeLayout(False)
        CType(Me.Chtcrack, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pancrackingrisk.ResumeLayout(False)
        Me.pancrackingrisk.PerformLayout()
        Me.tabthermocouple.ResumeLayout(False)
        CType(Me.chtthermocouple, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region

    ''' <summary>
    ''' Runs the results screen of a rectangular footing calculation and turns the hourly weather
    ''' into values for each concrete time step. finitedifference disables the export and comparison
    ''' buttons, sizes the form's weather and cloud arrays and fills them from frmenvironment
    ''' through getweatherdata, shows the progress controls, and starts a new BackgroundWorker whose
    ''' progress reports land in backgroundCalculator_ProgressChanged. singlevariables reads the
    ''' shared fields time, deltatconc, starttime, numtimes and totaltime to report progress on
    ''' whole hours and to interpolate Ts, solar, humidity and wind between hourly rows.
    ''' stopthreadcalculate asks the current worker to cancel, and Load attaches the four timer
    ''' handlers and reads the default core and edge points.
    ''' </summary>
    Private Sub frmrectfootsoilfinite_closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        'so that closing ths form will cause the toc form to close
        'unless from the toc form - in which case the toc form will close
        If frmGeneral.programclose = True Then
            ' While the program is still running, closing only hides this screen so it can be
            ' shown again; otherwise the close goes ahead.
            e.Cancel = True
            frmrectfootsoilfinite.Hide()
        Else
            e.Cancel = False
        End If
    End Sub

#Region "Background Calculator"

    'INTERFACE OF BACKGROUND CALCULATOR
    Public Sub backgroundCalculator_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs)
        ' The label text is copied only when a change has been flagged, and the flag is cleared so
        ' each new label is applied once.
        prgcalculating.Value = e.ProgressPercentage
        ' ProgressChanged is raised through the context captured when RunWorkerAsync was called,
        ' so when finitedifference runs on the UI thread these control updates also happen there.
        If changelabel = True Then
            lblcalculating.Text = calculationlabel
            changelabel = False
        End If
    End Sub

#End Region

    Private Sub cmdback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdback.Click
        Me.Hide()
        ' showprintbutton is cleared before the inputs screen is shown again.
        frmGeneral.showprintbutton = False
        frminputcheck.Show()

    End Sub

#Region "Form Load"

    Private Sub formrectfootsoilfinite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Load runs once per form instance, so each timer gets one handler.
        AddHandler atimer.Elapsed, AddressOf ontimer
        AddHandler btimer.Elapsed, AddressOf ontimermaturity
        AddHandler ctimer.Elapsed, AddressOf ontimercompstrength
        AddHandler delaytimer.Elapsed, AddressOf ondelaytimer

        ' The core and edge points are reset from frmGeneral's defaults each time Load runs.
        corepoint = frmGeneral.deffrmRectFootSoilFiniteCorePoint
        edgepoint = frmGeneral.deffrmRectFootSoilFiniteEdgePoint

    End Sub

#End Region

#Region "Calculate Thread"

    Public Sub finitedifference()

        'so if the user goes excel and comparison and  soil generates a message box that they are already calculating         

        cmdexportexcel.Enabled = False
        cmdcomparison.Enabled = False

        ' Only a NullReferenceException is caught, and nothing is done with it, so after one the
        ' export and comparison buttons stay disabled.
        Try

            ' The upper bound is days*24, so 3 days gives hourly rows 0 to 72, each with columns 0
            ' to 3.
            ReDim newweatherdata(frmenvironment.days * 24, 3)
            ' An upper bound of days gives days+1 entries, while getweatherdata fills only indexes
            ' 0 to days-1.
            ReDim newclouddata(frmenvironment.days)

            ' now copy the data according to the form selected
            getweatherdata()

            ' The progress controls are shown before the worker starts so the first report has
            ' something to update.
            lblcalculating.Visible = True
            prgcalculating.Visible = True

            ' A new worker is made for every run and the handlers are attached to that instance.
            backgroundCalculator = New System.ComponentModel.BackgroundWorker()
            backgroundCalculator.WorkerReportsProgress = True
            ' Without this flag, CancelAsync in stopthreadcalculate would throw
            ' InvalidOperationException instead of setting CancellationPending.
            backgroundCalculator.WorkerSupportsCancellation = True

            AddHandler backgroundCalculator.DoWork, New System.ComponentModel.DoWorkEventHandler(AddressOf backgroundcalculator_DoWork)
            AddHandler backgroundCalculator.ProgressChanged, New System.ComponentModel.ProgressChangedEventHandler(AddressOf backgroundCalculator_ProgressChanged)
            AddHandler backgroundCalculator.RunWorkerCompleted, New System.ComponentModel.RunWorkerCompletedEventHandler(AddressOf backgroundCalculator_RunWorkerCompleted)

            ' RunWorkerAsync returns at once and the work runs on a thread-pool thread, so
            ' finitedifference finishes before the calculation does.
            backgroundCalculator.RunWorkerAsync()

        Catch ex As NullReferenceException

        Finally

        End Try


    End Sub


    Public Sub stopthreadcalculate()

        Try
            'can end a thread but can not delete a thread?

            If IsNothing(backgroundCalculator) Then
                ' No worker exists until finitedifference has run, so there is nothing to cancel.
                Exit Sub
            End If

            ' CancelAsync only sets CancellationPending; the work stops only where that flag is
            ' checked.
            backgroundCalculator.CancelAsync()

        Catch ex As Exception

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' newweatherdata and newclouddata must already be sized, as finitedifference does just before
    ''' calling this; newminandmax is not resized here.
    ''' </summary>
    Sub getweatherdata()
        Dim isub As Integer
        Dim jsub As Integer

        'get weather data
        For isub = 0 To frmenvironment.days * 24 - 1
            For jsub = 0 To 3

                ' Only the first days*24 hourly rows are copied, with columns 0 to 3 of each.
                newweatherdata(isub, jsub) = frmenvironment.newweatherdata(isub, jsub)
            Next
        Next
        For isub = 0 To frmenvironment.days - 1

            ' Cloud values are stored per day as percentages; singlevariables divides them by 100.
            newclouddata(isub) = frmenvironment.clouddata(isub)

        Next

        For isub = 0 To frmenvironment.days - 1

            ' Only the first entry of the first and third index is kept for each day.
            newminandmax(isub) = frmenvironment.newminandmaxes(0, isub, 0)

        Next



    End Sub

#End Region

    Public Sub singlevariables()
        'this particular set of single variables is set up for the hydration of concrete - 
        'we dont need the async values that man_a_single vars uses so can speed things up for a hydration program 
        Dim realtime As Double = (time * deltatconc) / 3600 'assumes concrete delta t s constant for whole place
        ' For example, time 30 and deltatconc 600 give realtime 5 h; with starttime 20 that is
        ' currenttime 25 and daycount 1.
        Dim currenttime As Double = realtime + starttime
        Dim daycount As Integer = Decimal.Truncate(currenttime / 24)

        'allow a screen repaint after each delta t conc 

        'before each delta t conc have a look and see if the user wants to cancel
        If Decimal.Truncate(time * deltatconc / 3600) = realtime Then
            ' This reports only on whole hours; realtime 12 with totaltime 2 gives 25%.
            backgroundCalculator.ReportProgress(CInt(realtime / (totaltime * 24) * 100))
        End If

        Dim t2 As Double
        Dim t1 As Double
        Dim rh2 As Double
        Dim rh1 As Double
        Dim ws2 As Double
        Dim ws1 As Double

        'interpolation of fluctuating variables to give variables for each delta T conc time step 
        If Decimal.Truncate(time * deltatconc / 3600) + starttime = 0 Then
            t2 = newweatherdata(Decimal.Truncate(realtime) + starttime, 1)
            t1 = newweatherdata(Decimal.Truncate(realtime) + starttime, 1)
            rh2 = newweatherdata(Decimal.Truncate(realtime) + starttime, 0)
            rh1 = newweatherdata(Decimal.Truncate(realtime) + starttime, 0)
            ws2 = newweatherdata(Decimal.Truncate(realtime) + starttime, 3)
            ws1 = newweatherdata(Decimal.Truncate(realtime) + starttime, 3)
        Else
            ' Otherwise values run from the previous hourly row toward the current one. At
            ' realtime 5.25 with starttime 0, rows 4 and 5 are used with fraction 0.25.
            t2 = newweatherdata(Decimal.Truncate(realtime) + starttime - 1, 1)
            t1 = newweatherdata(Decimal.Truncate(realtime) + starttime, 1)
            rh2 = newweatherdata(Decimal.Truncate(realtime) + starttime - 1, 0)
            rh1 = newweatherdata(Decimal.Truncate(realtime) + starttime, 0)
            ws2 = newweatherdata(Decimal.Truncate(realtime) + starttime - 1, 3)
            ws1 = newweatherdata(Decimal.Truncate(realtime) + starttime, 3)
        End If

        ' Column 1 feeds Ts, column 0 feeds solar, column 2 feeds humidity and column 3 feeds
        ' wind, each moved from the earlier row toward the later one by modfrac.
        Dim tdif As Double = t1 - t2
        Dim rhdif As Double = rh1 - rh2
        ' This uses the same test as the row choice above, so humidity follows the same pair of
        ' rows as the other variables.
        Dim rhdif2 As Double = If(Decimal.Truncate(time * deltatconc / 3600) + starttime = 0, newweatherdata(Decimal.Truncate(realtime) + starttime, 2), newweatherdata(Decimal.Truncate(realtime) + starttime - 1, 2))
        Dim rhdif1 As Double = newweatherdata(Decimal.Truncate(realtime) + starttime, 2)
        Dim humiditydif As Double = rhdif1 - rhdif2

        Dim wsdif As Double = ws1 - ws2
        Dim modfrac As Double = realtime - Decimal.Truncate(realtime)

        'variables at deltatconc time
        Ts = t2 + (tdif * modfrac)
        solar = rh2 + (rhdif * modfrac)
        ' Humidity is a percentage turned into a fraction; 60 and 70 at modfrac 0.25 give 62.5,
        ' stored as 0.625.
        humidity = (rhdif2 + (humiditydif * modfrac)) / 100
        wind = ws2 + (wsdif * modfrac)
        'interpolation of terms dependent on fluctuating varibles to give temperature dependent terms for each 1 hr time step up to numtimes
        If (time / numtimes) = Decimal.Truncate(time / numtimes) Then
            Tinf(time / numtimes) = Ts

            calcpoissonratio(time / numtimes)
        End If

        'temp of the concrete surface
        Tsapp = Ts

        'every delta tconc into variables from weather/cloud tables
        cloudcoverfraction = newclouddata(daycount) / 100
        ' This call comes after Ts, solar, humidity, wind and cloudcoverfraction have all been set
        ' for this step; a cloud value of 40 for the day gives cloudcoverfraction 0.4.
        calcairemmissivity()


    End Sub

End Class
