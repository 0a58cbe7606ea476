Imports System.ComponentModel
Partial Public Class formTshapedfinite
    Inherits System.Windows.Forms.Form

    Public x, y, h, w, nodesizex, nodesizey, bottomcorner, topcorner, M, N, _
        deltat, timeform, blanketcuretime, timedelay As Double
    Public ksideform, kbottomform, kconc, _
        cpsideform, cpbottomform, _
        rowsideform, rowbottomform, rowconc, formbottomthick, _
        formsidethick, _
        Wc, Ww, Wa As Double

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
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend5 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formTshapedfinite))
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
        Me.tabcompstrength = New System.Windows.Forms.TabPage()
        Me.lblentercompstrength = New System.Windows.Forms.Label()
        Me.Chtfc = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabsteelCl = New System.Windows.Forms.TabPage()
        Me.Chtsteel = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabThermocouple = New System.Windows.Forms.TabPage()
        Me.cmdexportthermocouple = New System.Windows.Forms.Button()
        Me.chtthermocouple = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.PointSelectionControl1 = New UserControls.PointSelectionControl()
        Me.cmdcomparison = New System.Windows.Forms.Button()
        Me.lblcalculating = New System.Windows.Forms.Label()
        Me.prgcalculating = New System.Windows.Forms.ProgressBar()
        Me.TabControl1.SuspendLayout()
        Me.tabmixchecks.SuspendLayout()
        Me.tabmaturity.SuspendLayout()
        CType(Me.Chtmature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabmaxmin.SuspendLayout()
        CType(Me.Chttemp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabcompstrength.SuspendLayout()
        CType(Me.Chtfc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabsteelCl.SuspendLayout()
        CType(Me.Chtsteel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabThermocouple.SuspendLayout()
        CType(Me.chtthermocouple, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdexportexcel
        '
        Me.cmdexportexcel.Location = New System.Drawing.Point(792, 611)
        Me.cmdexportexcel.Name = "cmdexportexcel"
        Me.cmdexportexcel.Size = New System.Drawing.Size(104, 40)
        Me.cmdexportexcel.TabIndex = 5
        Me.cmdexportexcel.Text = "Export Temp. Data"
        '
        'cmdback
        '
        Me.cmdback.Location = New System.Drawing.Point(672, 611)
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
        Me.TabControl1.Controls.Add(Me.tabThermocouple)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(914, 597)
        Me.TabControl1.TabIndex = 0
        '
        'tabmixchecks
        '
        Me.tabmixchecks.Controls.Add(Me.Listresults)
        Me.tabmixchecks.Location = New System.Drawing.Point(4, 22)
        Me.tabmixchecks.Name = "tabmixchecks"
        Me.tabmixchecks.Size = New System.Drawing.Size(906, 571)
        Me.tabmixchecks.TabIndex = 0
        Me.tabmixchecks.Text = "Mix Checks"
        Me.tabmixchecks.UseVisualStyleBackColor = True
        '
        'Listresults
        '
        Me.Listresults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.Listresults.GridLines = True
        Me.Listresults.Location = New System.Drawing.Point(24, 40)
        Me.Listresults.Name = "Listresults"
        Me.Listresults.Size = New System.Drawing.Size(635, 361)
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
        'tabmaturity
        '
        Me.tabmaturity.Controls.Add(Me.Chtmature)
        Me.tabmaturity.Location = New System.Drawing.Point(4, 22)
        Me.tabmaturity.Name = "tabmaturity"
        Me.tabmaturity.Size = New System.Drawing.Size(906, 548)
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
        Me.Chtmature.Location = New System.Drawing.Point(7, 1)
        Me.Chtmature.Name = "Chtmature"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chtmature.Series.Add(Series1)
        Me.Chtmature.Size = New System.Drawing.Size(892, 546)
        Me.Chtmature.TabIndex = 4
        Me.Chtmature.Text = "Chart2"
        '
        'tabmaxmin
        '
        Me.tabmaxmin.Controls.Add(Me.Chttemp)
        Me.tabmaxmin.Location = New System.Drawing.Point(4, 22)
        Me.tabmaxmin.Name = "tabmaxmin"
        Me.tabmaxmin.Size = New System.Drawing.Size(906, 548)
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
        Me.Chttemp.Location = New System.Drawing.Point(13, 11)
        Me.Chttemp.Name = "Chttemp"
        Series2.ChartArea = "ChartArea1"
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Me.Chttemp.Series.Add(Series2)
        Me.Chttemp.Size = New System.Drawing.Size(881, 527)
        Me.Chttemp.TabIndex = 3
        Me.Chttemp.Text = "Chart2"
        '
        'tabcompstrength
        '
        Me.tabcompstrength.Controls.Add(Me.lblentercompstrength)
        Me.tabcompstrength.Controls.Add(Me.Chtfc)
        Me.tabcompstrength.Location = New System.Drawing.Point(4, 22)
        Me.tabcompstrength.Name = "tabcompstrength"
        Me.tabcompstrength.Size = New System.Drawing.Size(906, 548)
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
        Me.lblentercompstrength.Text = "To Calculate the Compressive Strength of the cap, enter strength parameters in th" &
    "e Material Inputs Screen"
        '
        'Chtfc
        '
        ChartArea3.Name = "ChartArea1"
        Me.Chtfc.ChartAreas.Add(ChartArea3)
        Legend3.Name = "Legend1"
        Me.Chtfc.Legends.Add(Legend3)
        Me.Chtfc.Location = New System.Drawing.Point(7, 3)
        Me.Chtfc.Name = "Chtfc"
        Series3.ChartArea = "ChartArea1"
        Series3.Legend = "Legend1"
        Series3.Name = "Series1"
        Me.Chtfc.Series.Add(Series3)
        Me.Chtfc.Size = New System.Drawing.Size(892, 543)
        Me.Chtfc.TabIndex = 5
        Me.Chtfc.Text = "Chart2"
        '
        'tabsteelCl
        '
        Me.tabsteelCl.Controls.Add(Me.Chtsteel)
        Me.tabsteelCl.Location = New System.Drawing.Point(4, 22)
        Me.tabsteelCl.Name = "tabsteelCl"
        Me.tabsteelCl.Size = New System.Drawing.Size(906, 548)
        Me.tabsteelCl.TabIndex = 5
        Me.tabsteelCl.Text = "Steel Cl Conc."
        Me.tabsteelCl.UseVisualStyleBackColor = True
        '
        'Chtsteel
        '
        ChartArea4.Name = "ChartArea1"
        Me.Chtsteel.ChartAreas.Add(ChartArea4)
        Legend4.Name = "Legend1"
        Me.Chtsteel.Legends.Add(Legend4)
        Me.Chtsteel.Location = New System.Drawing.Point(7, 3)
        Me.Chtsteel.Name = "Chtsteel"
        Series4.ChartArea = "ChartArea1"
        Series4.Legend = "Legend1"
        Series4.Name = "Series1"
        Me.Chtsteel.Series.Add(Series4)
        Me.Chtsteel.Size = New System.Drawing.Size(892, 543)
        Me.Chtsteel.TabIndex = 6
        Me.Chtsteel.Text = "Chart2"
        '
        'tabThermocouple
        '
        Me.tabThermocouple.Controls.Add(Me.cmdexportthermocouple)
        Me.tabThermocouple.Controls.Add(Me.chtthermocouple)
        Me.tabThermocouple.Controls.Add(Me.PointSelectionControl1)
        Me.tabThermocouple.Location = New System.Drawing.Point(4, 22)
        Me.tabThermocouple.Name = "tabThermocouple"
        Me.tabThermocouple.Size = New System.Drawing.Size(906, 571)
        Me.tabThermocouple.TabIndex = 6
        Me.tabThermocouple.Text = "Thermocouple Points"
        Me.tabThermocouple.UseVisualStyleBackColor = True
        '
        'cmdexportthermocouple
        '
        Me.cmdexportthermocouple.Location = New System.Drawing.Point(678, 495)
        Me.cmdexportthermocouple.Name = "cmdexportthermocouple"
        Me.cmdexportthermocouple.Size = New System.Drawing.Size(117, 33)
        Me.cmdexportthermocouple.TabIndex = 8
        Me.cmdexportthermocouple.Text = "Export Thermocouple"
        Me.cmdexportthermocouple.UseVisualStyleBackColor = True
        '
        'chtthermocouple
        '
        ChartArea5.Name = "ChartArea1"
        Me.chtthermocouple.ChartAreas.Add(ChartArea5)
        Legend5.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend5.Name = "Legend1"
        Me.chtthermocouple.Legends.Add(Legend5)
        Me.chtthermocouple.Location = New System.Drawing.Point(554, 13)
        Me.chtthermocouple.Name = "chtthermocouple"
        Series5.ChartArea = "ChartArea1"
        Series5.Legend = "Legend1"
        Series5.Name = "Series1"
        Me.chtthermocouple.Series.Add(Series5)
        Me.chtthermocouple.Size = New System.Drawing.Size(347, 429)
        Me.chtthermocouple.TabIndex = 7
        '
        'PointSelectionControl1
        '
        Me.PointSelectionControl1.Coeff_columnHeightLarge = 0.0R
        Me.PointSelectionControl1.Coeff_columnHeightSmall = 0.0R
        Me.PointSelectionControl1.Coeff_columnWidthLarge = 0.0R
        Me.PointSelectionControl1.Coeff_columnWidthSmall = 0.0R
        Me.PointSelectionControl1.Location = New System.Drawing.Point(6, 13)
        Me.PointSelectionControl1.Name = "PointSelectionControl1"
        Me.PointSelectionControl1.Size = New System.Drawing.Size(543, 536)
        Me.PointSelectionControl1.TabIndex = 6
        '
        'cmdcomparison
        '
        Me.cmdcomparison.Location = New System.Drawing.Point(512, 611)
        Me.cmdcomparison.Name = "cmdcomparison"
        Me.cmdcomparison.Size = New System.Drawing.Size(104, 40)
        Me.cmdcomparison.TabIndex = 3
        Me.cmdcomparison.Text = "Show Comparison Chart"
        '
        'lblcalculating
        '
        Me.lblcalculating.Location = New System.Drawing.Point(29, 620)
        Me.lblcalculating.Name = "lblcalculating"
        Me.lblcalculating.Size = New System.Drawing.Size(83, 20)
        Me.lblcalculating.TabIndex = 1
        Me.lblcalculating.Text = "Calculating"
        '
        'prgcalculating
        '
        Me.prgcalculating.Location = New System.Drawing.Point(145, 620)
        Me.prgcalculating.Name = "prgcalculating"
        Me.prgcalculating.Size = New System.Drawing.Size(267, 14)
        Me.prgcalculating.TabIndex = 2
        '
        'formTshapedfinite
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(934, 663)
        Me.Controls.Add(Me.lblcalculating)
        Me.Controls.Add(Me.prgcalculating)
        Me.Controls.Add(Me.cmdcomparison)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdback)
        Me.Controls.Add(Me.cmdexportexcel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formTshapedfinite"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tshapedfinite"
        Me.TabControl1.ResumeLayout(False)
        Me.tabmixchecks.ResumeLayout(False)
        Me.tabmaturity.ResumeLayout(False)
        CType(Me.Chtmature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabmaxmin.ResumeLayout(False)
        CType(Me.Chttemp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabcompstrength.ResumeLayout(False)
        CType(Me.Chtfc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabsteelCl.ResumeLayout(False)
        CType(Me.Chtsteel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabThermocouple.ResumeLayout(False)
        CType(Me.chtthermocouple, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Handles Me.Closing, which fires before the form closes. Setting e.Cancel keeps the form
    ''' alive and the code then hides it.
    ''' </summary>
    Private Sub frmtshapedfinite_closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' While programclose is set, closing is cancelled and the form is hidden, so the instance
        ' survives.
        If frmGeneral.programclose Then
            e.Cancel = True
            frmtshapedfinite.Hide()
        Else
            ' Without programclose the close goes ahead normally.
            e.Cancel = False
        End If
    End Sub

    ''' <summary>
    ''' Returns from this results form to the input check form and clears the showprintbutton flag.
    ''' </summary>
    Private Sub cmdback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdback.Click
        Me.Hide()
        frmGeneral.showprintbutton = False
        frminputcheck.Show()
    End Sub

    ''' <summary>
    ''' Load runs once per form instance, before it is first shown, so each timer gets one handler
    ''' of each kind per instance.
    ''' </summary>
    Private Sub formTshapedfinite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The timers must exist before Load, or AddHandler throws. Timers.Timer raises Elapsed on
        ' a pool thread, not the UI thread.
        AddHandler atimer.Elapsed, AddressOf ontimer
        AddHandler btimer.Elapsed, AddressOf ontimermaturity
        AddHandler ctimer.Elapsed, AddressOf ontimercompstrength
        AddHandler delaytimer.Elapsed, AddressOf ondelaytimer
        ' The core and edge thermocouple points start from the defaults kept on frmGeneral.
        corepoint = frmGeneral.deffrmTShapedFiniteCorePoint
        edgepoint = frmGeneral.deffrmTShapedFiniteEdgePoint
    End Sub

#Region "BackgroundCalculator"

    Public Sub backgroundCalculator_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        ' The default progress bar range is 0 to 100. A value outside it throws
        ' ArgumentOutOfRangeException.
        prgcalculating.Value = e.ProgressPercentage
        ' The worker sets calculationlabel and changelabel, and the label is only touched here on
        ' the UI thread.
        If changelabel = True Then
            lblcalculating.Text = calculationlabel
            ' Clearing the flag means the label is rewritten only when the worker sets changelabel
            ' again.
            changelabel = False
        End If
    End Sub
    ''' <summary>
    ''' Prepares the weather arrays, reads the weather data and starts one background run of the
    ''' simulation. The export and comparison buttons are disabled first, while no new results
    ''' exist. The method returns as soon as the worker has started.
    ''' </summary>
    Sub finitedifference()
        cmdexportexcel.Enabled = False
        cmdcomparison.Enabled = False
        ' VB bounds are inclusive, so this holds 24 * days + 1 hourly rows of 4 columns.
        ReDim newweatherdata(24 * frmenvironment.days, 3)
        ' Holds one entry per day plus one, because the upper bound is inclusive.
        ReDim newclouddata(frmenvironment.days)
        ' Only a NullReferenceException is caught, and it is ignored. If it is raised before
        ' RunWorkerAsync, no worker is started. Any other exception reaches the caller.
        Try
            getweatherdata()
            ' Reset on each run so the progress display can run again.
            stopprogressbar = False
            lblcalculating.Visible = True
            prgcalculating.Visible = True

            ' Each run gets a new worker with its own handlers, so handlers never stack up.
            ' stopthreadcalculate cancels only the latest worker.
            backgroundCalculator = New BackgroundWorker
            backgroundCalculator.WorkerReportsProgress = True
            backgroundCalculator.WorkerSupportsCancellation = True

            AddHandler backgroundCalculator.DoWork, AddressOf backgroundcalculator_DoWork
            AddHandler backgroundCalculator.ProgressChanged, AddressOf backgroundCalculator_ProgressChanged
            AddHandler backgroundCalculator.RunWorkerCompleted, AddressOf backgroundCalculator_RunWorkerCompleted
            ' Runs DoWork on a thread-pool thread and returns at once. Progress and completion
            ' events come back on the UI thread that started the worker.
            backgroundCalculator.RunWorkerAsync()
        Catch ex As NullReferenceException
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Asks the current worker to stop. Does nothing if no run has ever been started, and any
    ''' exception is swallowed by the empty Catch.
    ''' </summary>
    Public Sub stopthreadcalculate()
        Try
            If IsNothing(backgroundCalculator) Then
                Exit Sub
            Else
                ' CancelAsync only sets CancellationPending. The work stops only where DoWork
                ' checks it.
                backgroundCalculator.CancelAsync()
            End If
        Catch

        Finally
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Copies construction, material and environment inputs into fields before a run. Order
    ''' matters: calcrowconc must come before the precast bottom heat capacity. The node counts use
    ''' x, y, h, w and the node sizes as they stand after assigndimensions.
    ''' </summary>
    Sub assignconstants()
        ' Output conversion is value * unit1 + unit2, e.g. 20 C shows as 68 F. In SI it leaves the
        ' value unchanged.
        If frmGeneral.unittype = 1 Then
            unit1 = 9 / 5
            unit2 = 32
        Else
            unit1 = 1
            unit2 = 0
        End If
        calcstartdayinjulian()

        Dim sidesdeltat As Integer
        Dim bottomdeltat As Integer

        ' The form type is matched on the exact combo text "Steel". Any other text is handled as a
        ' non-steel form, which uses the form width and the input time step.
        If frmconstructioninputs.cboformtype.Text = "Steel" Then
            usewidthform = False
            sidesdeltat = 10
            steelformsonside = True
            ' calcsteelviewfactors writes steelviewfactor, so it is read right after each call.
            ' The bottom call overwrites the side value.
            calcsteelviewfactors()
            steelviewfactorsides = steelviewfactor
        Else
            usewidthform = True
            steelformsonside = False
            steelviewfactorsides = 0
            sidesdeltat = frmconstructioninputs.deltat
        End If

        ' The same exact-text test, applied to the bottom form.
        If frmconstructioninputs.cbocapbottom.Text = "Steel" Then
            steelformsonbottom = True
            bottomdeltat = 10
            usebottomform = False
            calcsteelviewfactors()
            steelviewfactorbottom = steelviewfactor
        Else
            bottomdeltat = frmconstructioninputs.deltatbottom
            steelformsonbottom = False
            usebottomform = True
            steelviewfactorbottom = 0
        End If

        ' The time step is the smaller of the side and bottom steps. With steel on either face it
        ' is at most 10, e.g. wood sides at 30 with a steel bottom give 10.
        If bottomdeltat < sidesdeltat Then deltat = bottomdeltat Else deltat = sidesdeltat
        ' Side and bottom form properties come straight from the inputs. For a precast concrete
        ' bottom, the bottom values are replaced further down.
        ksideform = frmconstructioninputs.kform
        cpsideform = frmconstructioninputs.cpform
        rowsideform = frmconstructioninputs.rowform

        kbottomform = frmconstructioninputs.kbottomform
        cpbottomform = frmconstructioninputs.cpbottomform
        rowbottomform = frmconstructioninputs.rowbottomform
        curing()

        calcrowconc()
        assigndimensions()


        formsidethick = frmconstructioninputs.formthick

        alphasideform = frmconstructioninputs.formabs
        formbottomthick = frmconstructioninputs.formbottomthick
        alphabottomform = frmconstructioninputs.formbottomabs
        emmbottomform = frmconstructioninputs.formbottomemm
        ' Concrete absorptivity and emissivity (550) are fixed, not inputs.
        alphaconc = 0.55
        emmform = frmconstructioninputs.formemm
        emmconc = 0.92
        If frmGeneral.unittype = 1 Then
            ' Fahrenheit placement temperature to Celsius, e.g. 68 gives 20.
            freshtemp = (frmconstructioninputs.placementtemp - 32) / 1.8
        Else
            freshtemp = frmconstructioninputs.placementtemp
        End If

        ' A precast concrete bottom is modelled with the concrete's own conductivity, heat
        ' capacity and density, not the entered form properties.
        If frmconstructioninputs.cbocapbottom.Text = "Precast Concrete" Then
            kbottomform = kconc
            ' This needs rowconc, Wc, Wa, Ww and Ca already set, so it must stay after
            ' calcrowconc. A zero rowconc gives an infinite result. At freshtemp = 20 the
            ' temperature term is 8.4 * 20 + 339 = 507.
            cpbottomform = 1 / rowconc * ((Wc * 0.8) * (8.4 * freshtemp + 339) + (Wc * (1 - 0.8) * Cc) + (Wa * Ca) + (Ww * Cw))
            rowbottomform = rowconc
            If frmGeneral.unittype = 1 Then
                ' Feet to metres, applied to the precast bottom thickness only.
                formbottomthick = frmconstructioninputs.formbottomthick * 0.3048
            Else
                formbottomthick = frmconstructioninputs.formbottomthick
            End If
        End If

        ' A fixed 0.03 sets the node spacing, whatever the actual form thickness.
        formthicknessfornodespacing = 0.03
        ' Node rows: slab part below the web, plus web part, plus boundary rows. Example: y = 1.5,
        ' h = 0.5, nodesizey = 0.1 gives truncate(9.7) + 2 + truncate(5) + 3 = 19. A zero node
        ' size makes the Decimal conversion throw OverflowException.
        M = Convert.ToDouble(Decimal.Truncate((y - formthicknessfornodespacing - h) / nodesizey) + 2 + Decimal.Truncate(h / nodesizey) + 3)
        ' Node columns cover half the width only. Example: x = 2, w = 1, nodesizex = 0.1 gives
        ' truncate(9.7) + 2 + truncate(5) + 2 = 18.
        N = Convert.ToDouble(Decimal.Truncate(((x / 2) - formthicknessfornodespacing - (w / 2)) / nodesizex) + 2 + (Decimal.Truncate((w / 2) / nodesizex)) + 2)
        ' Row index of the slab-to-web junction. With y = 1.5, h = 0.5 and nodesizey = 0.1, this
        ' gives truncate(9.7) + 3 = 12.
        bottomcorner = Convert.ToDouble(Decimal.Truncate((y - formthicknessfornodespacing - h) / nodesizey) + 3)
        ' Column index at the web's half-width edge. With w = 1 and nodesizex = 0.1, this gives
        ' truncate(5) + 2 = 7.
        topcorner = Convert.ToDouble(Decimal.Truncate(((w / 2) / nodesizex)) + 2)
        assignhydration()
        assignstarttime()

        ' Fractional inputs are truncated toward zero.
        timeform = Convert.ToDouble(Decimal.Truncate(frmconstructioninputs.removalage))
        timedelay = Convert.ToDouble(Decimal.Truncate(frmconstructioninputs.delay))
        blanketcuretime = Convert.ToDouble(Decimal.Truncate(frmconstructioninputs.blanketcuretime))
        ' The NumericUpDown value is a Decimal, converted on assignment.
        solarpsiwidth = frmGeneral.NumericUpDown1.Value
        getstrengthcoefficients()
    End Sub

    ''' <summary>
    ''' Loads the strength coefficients a and b from the mechanical properties form. In US units
    ''' with the equivalent-age option, both are divided by 145.038, so a = 1450.38 becomes 10. In
    ''' every other case they are copied unchanged.
    ''' </summary>
    Sub getstrengthcoefficients()
        If frmGeneral.unittype = 1 Then
            If frmmechanicalproperties.radequivalentage.Checked Then
                ' Divides by psi per MPa, and only for the equivalent-age option in US units.
                a = frmmechanicalproperties.a / 145.038
                b = frmmechanicalproperties.b / 145.038
            Else
                a = frmmechanicalproperties.a
                b = frmmechanicalproperties.b
            End If
        Else
            a = frmmechanicalproperties.a
            b = frmmechanicalproperties.b
        End If
    End Sub
End Class
