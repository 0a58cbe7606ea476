Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class formcircularfinite
    Inherits System.Windows.Forms.form
#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend5 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea6 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend6 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea7 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend7 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea8 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend8 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea9 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend9 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series9 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formcircularfinite))
        Me.cmdexportexcel = New System.Windows.Forms.Button()
        Me.cmdback = New System.Windows.Forms.Button()
        Me.cmdcomparison = New System.Windows.Forms.Button()
        Me.lblcalculating = New System.Windows.Forms.Label()
        Me.prgcalculating = New System.Windows.Forms.ProgressBar()
        Me.tabthermocouple = New System.Windows.Forms.TabPage()
        Me.cmdexportthermocouple = New System.Windows.Forms.Button()
        Me.chtthermocouple = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.PointSelectionControl1 = New UserControls.PointSelectionControl()
        Me.tabanimation = New System.Windows.Forms.TabPage()
        Me.tabsteelcl = New System.Windows.Forms.TabPage()
        Me.Chtsteel = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabcompstrength = New System.Windows.Forms.TabPage()
        Me.lblentercompstrength = New System.Windows.Forms.Label()
        Me.Chtfc = New System.Windows.Forms.DataVisualization.Charting.Chart()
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
        Me.Clanimationcontrol = New BYOBServiceInputSets.Animation_Control()
        Me.tabthermocouple.SuspendLayout()
        CType(Me.chtthermocouple, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabanimation.SuspendLayout()
        Me.tabsteelcl.SuspendLayout()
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
        Me.cmdexportexcel.Location = New System.Drawing.Point(792, 590)
        Me.cmdexportexcel.Name = "cmdexportexcel"
        Me.cmdexportexcel.Size = New System.Drawing.Size(104, 40)
        Me.cmdexportexcel.TabIndex = 6
        Me.cmdexportexcel.Text = "Export Temp. Data"
        '
        'cmdback
        '
        Me.cmdback.Location = New System.Drawing.Point(672, 590)
        Me.cmdback.Name = "cmdback"
        Me.cmdback.Size = New System.Drawing.Size(104, 40)
        Me.cmdback.TabIndex = 5
        Me.cmdback.Text = "Back to Inputs"
        '
        'cmdcomparison
        '
        Me.cmdcomparison.Location = New System.Drawing.Point(520, 590)
        Me.cmdcomparison.Name = "cmdcomparison"
        Me.cmdcomparison.Size = New System.Drawing.Size(104, 40)
        Me.cmdcomparison.TabIndex = 4
        Me.cmdcomparison.Text = "Show Comparison Chart"
        Me.cmdcomparison.Visible = False
        '
        'lblcalculating
        '
        Me.lblcalculating.Location = New System.Drawing.Point(64, 599)
        Me.lblcalculating.Name = "lblcalculating"
        Me.lblcalculating.Size = New System.Drawing.Size(84, 20)
        Me.lblcalculating.TabIndex = 1
        Me.lblcalculating.Text = "Calculating"
        '
        'prgcalculating
        '
        Me.prgcalculating.Location = New System.Drawing.Point(167, 599)
        Me.prgcalculating.Name = "prgcalculating"
        Me.prgcalculating.Size = New System.Drawing.Size(266, 14)
        Me.prgcalculating.TabIndex = 2
        '
        'tabthermocouple
        '
        Me.tabthermocouple.Controls.Add(Me.cmdexportthermocouple)
        Me.tabthermocouple.Controls.Add(Me.chtthermocouple)
        Me.tabthermocouple.Controls.Add(Me.PointSelectionControl1)
        Me.tabthermocouple.Location = New System.Drawing.Point(4, 22)
        Me.tabthermocouple.Name = "tabthermocouple"
        Me.tabthermocouple.Size = New System.Drawing.Size(1106, 550)
        Me.tabthermocouple.TabIndex = 7
        Me.tabthermocouple.Text = "Thermocouple Points"
        Me.tabthermocouple.UseVisualStyleBackColor = True
        '
        'cmdexportthermocouple
        '
        Me.cmdexportthermocouple.Location = New System.Drawing.Point(678, 495)
        Me.cmdexportthermocouple.Name = "cmdexportthermocouple"
        Me.cmdexportthermocouple.Size = New System.Drawing.Size(117, 33)
        Me.cmdexportthermocouple.TabIndex = 10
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
        Me.chtthermocouple.Location = New System.Drawing.Point(554, 14)
        Me.chtthermocouple.Name = "chtthermocouple"
        Series5.ChartArea = "ChartArea1"
        Series5.Legend = "Legend1"
        Series5.Name = "Series1"
        Me.chtthermocouple.Series.Add(Series5)
        Me.chtthermocouple.Size = New System.Drawing.Size(347, 429)
        Me.chtthermocouple.TabIndex = 9
        '
        'PointSelectionControl1
        '
        Me.PointSelectionControl1.Coeff_columnHeightLarge = 0.0R
        Me.PointSelectionControl1.Coeff_columnHeightSmall = 0.0R
        Me.PointSelectionControl1.Coeff_columnWidthLarge = 0.0R
        Me.PointSelectionControl1.Coeff_columnWidthSmall = 0.0R
        Me.PointSelectionControl1.Location = New System.Drawing.Point(6, 14)
        Me.PointSelectionControl1.Name = "PointSelectionControl1"
        Me.PointSelectionControl1.Size = New System.Drawing.Size(543, 522)
        Me.PointSelectionControl1.TabIndex = 8
        '
        'tabanimation
        '
        Me.tabanimation.Controls.Add(Me.Clanimationcontrol)
        Me.tabanimation.Location = New System.Drawing.Point(4, 22)
        Me.tabanimation.Name = "tabanimation"
        Me.tabanimation.Size = New System.Drawing.Size(1106, 550)
        Me.tabanimation.TabIndex = 6
        Me.tabanimation.Text = "Animation"
        Me.tabanimation.UseVisualStyleBackColor = True
        '
        'tabsteelcl
        '
        Me.tabsteelcl.Controls.Add(Me.Chtsteel)
        Me.tabsteelcl.Location = New System.Drawing.Point(4, 22)
        Me.tabsteelcl.Name = "tabsteelcl"
        Me.tabsteelcl.Size = New System.Drawing.Size(1106, 550)
        Me.tabsteelcl.TabIndex = 5
        Me.tabsteelcl.Text = "Steel Cl Conc."
        Me.tabsteelcl.UseVisualStyleBackColor = True
        '
        'Chtsteel
        '
        ChartArea6.Name = "ChartArea1"
        Me.Chtsteel.ChartAreas.Add(ChartArea6)
        Legend6.Name = "Legend1"
        Me.Chtsteel.Legends.Add(Legend6)
        Me.Chtsteel.Location = New System.Drawing.Point(20, 21)
        Me.Chtsteel.Name = "Chtsteel"
        Series6.ChartArea = "ChartArea1"
        Series6.Legend = "Legend1"
        Series6.Name = "Series1"
        Me.Chtsteel.Series.Add(Series6)
        Me.Chtsteel.Size = New System.Drawing.Size(1066, 513)
        Me.Chtsteel.TabIndex = 3
        Me.Chtsteel.Text = "Chart2"
        '
        'tabcompstrength
        '
        Me.tabcompstrength.Controls.Add(Me.lblentercompstrength)
        Me.tabcompstrength.Controls.Add(Me.Chtfc)
        Me.tabcompstrength.Location = New System.Drawing.Point(4, 22)
        Me.tabcompstrength.Name = "tabcompstrength"
        Me.tabcompstrength.Size = New System.Drawing.Size(1106, 550)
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
        Me.lblentercompstrength.Text = "To Calculate the Compressive Strength of the column, enter strength parameters in" &
    " the Material Inputs Screen"
        '
        'Chtfc
        '
        ChartArea7.Name = "ChartArea1"
        Me.Chtfc.ChartAreas.Add(ChartArea7)
        Legend7.Name = "Legend1"
        Me.Chtfc.Legends.Add(Legend7)
        Me.Chtfc.Location = New System.Drawing.Point(20, 21)
        Me.Chtfc.Name = "Chtfc"
        Series7.ChartArea = "ChartArea1"
        Series7.Legend = "Legend1"
        Series7.Name = "Series1"
        Me.Chtfc.Series.Add(Series7)
        Me.Chtfc.Size = New System.Drawing.Size(1066, 509)
        Me.Chtfc.TabIndex = 2
        Me.Chtfc.Text = "Chart2"
        '
        'tabmaturity
        '
        Me.tabmaturity.Controls.Add(Me.Chtmature)
        Me.tabmaturity.Location = New System.Drawing.Point(4, 22)
        Me.tabmaturity.Name = "tabmaturity"
        Me.tabmaturity.Size = New System.Drawing.Size(1106, 550)
        Me.tabmaturity.TabIndex = 3
        Me.tabmaturity.Text = "Maturity"
        Me.tabmaturity.UseVisualStyleBackColor = True
        Me.tabmaturity.Visible = False
        '
        'Chtmature
        '
        ChartArea8.Name = "ChartArea1"
        Me.Chtmature.ChartAreas.Add(ChartArea8)
        Legend8.Name = "Legend1"
        Me.Chtmature.Legends.Add(Legend8)
        Me.Chtmature.Location = New System.Drawing.Point(20, 21)
        Me.Chtmature.Name = "Chtmature"
        Series8.ChartArea = "ChartArea1"
        Series8.Legend = "Legend1"
        Series8.Name = "Series1"
        Me.Chtmature.Series.Add(Series8)
        Me.Chtmature.Size = New System.Drawing.Size(1066, 509)
        Me.Chtmature.TabIndex = 1
        Me.Chtmature.Text = "Chart2"
        '
        'tabmaxmin
        '
        Me.tabmaxmin.Controls.Add(Me.Chtmaxmin)
        Me.tabmaxmin.Location = New System.Drawing.Point(4, 22)
        Me.tabmaxmin.Name = "tabmaxmin"
        Me.tabmaxmin.Size = New System.Drawing.Size(1106, 550)
        Me.tabmaxmin.TabIndex = 2
        Me.tabmaxmin.Text = "Max-Min graph"
        Me.tabmaxmin.UseVisualStyleBackColor = True
        Me.tabmaxmin.Visible = False
        '
        'Chtmaxmin
        '
        ChartArea9.Name = "ChartArea1"
        Me.Chtmaxmin.ChartAreas.Add(ChartArea9)
        Legend9.Name = "Legend1"
        Me.Chtmaxmin.Legends.Add(Legend9)
        Me.Chtmaxmin.Location = New System.Drawing.Point(21, 22)
        Me.Chtmaxmin.Name = "Chtmaxmin"
        Series9.ChartArea = "ChartArea1"
        Series9.Legend = "Legend1"
        Series9.Name = "Series1"
        Me.Chtmaxmin.Series.Add(Series9)
        Me.Chtmaxmin.Size = New System.Drawing.Size(1066, 509)
        Me.Chtmaxmin.TabIndex = 0
        Me.Chtmaxmin.Text = "Chart2"
        '
        'tabmixchecks
        '
        Me.tabmixchecks.Controls.Add(Me.Listresults)
        Me.tabmixchecks.Location = New System.Drawing.Point(4, 22)
        Me.tabmixchecks.Name = "tabmixchecks"
        Me.tabmixchecks.Size = New System.Drawing.Size(1106, 550)
        Me.tabmixchecks.TabIndex = 0
        Me.tabmixchecks.Text = "Mix Checks"
        Me.tabmixchecks.UseVisualStyleBackColor = True
        '
        'Listresults
        '
        Me.Listresults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.Listresults.GridLines = True
        Me.Listresults.Location = New System.Drawing.Point(24, 32)
        Me.Listresults.Name = "Listresults"
        Me.Listresults.Size = New System.Drawing.Size(780, 438)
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
        Me.TabControl1.Controls.Add(Me.tabsteelcl)
        Me.TabControl1.Controls.Add(Me.tabanimation)
        Me.TabControl1.Controls.Add(Me.tabthermocouple)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1114, 576)
        Me.TabControl1.TabIndex = 0
        '
        'Clanimationcontrol
        '
        Me.Clanimationcontrol.Location = New System.Drawing.Point(16, 49)
        Me.Clanimationcontrol.Name = "Clanimationcontrol"
        Me.Clanimationcontrol.Size = New System.Drawing.Size(1087, 405)
        Me.Clanimationcontrol.TabIndex = 0
        '
        'formcircularfinite
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1128, 637)
        Me.Controls.Add(Me.cmdcomparison)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdback)
        Me.Controls.Add(Me.cmdexportexcel)
        Me.Controls.Add(Me.lblcalculating)
        Me.Controls.Add(Me.prgcalculating)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formcircularfinite"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CircularColumnFinite"
        Me.tabthermocouple.ResumeLayout(False)
        CType(Me.chtthermocouple, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabanimation.ResumeLayout(False)
        Me.tabsteelcl.ResumeLayout(False)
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

    End Sub

#End Region

    ''' <summary>
    ''' While frmGeneral.programclose is set, closing is cancelled and the form is hidden instead,
    ''' so the instance and its results stay available.
    ''' </summary>
    Private Sub frmcircularfinite_closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The instance hidden here is the one held by frmcircularfinite, which need not be the
        ' form raising this event.
        If frmGeneral.programclose Then
            e.Cancel = True
            frmcircularfinite.Hide()
        Else
            ' When programclose is not set, the close goes ahead as normal.
            e.Cancel = False
        End If
    End Sub

    ''' <summary>
    ''' The form is only hidden, not disposed, so its fields and charts keep the last results while
    ''' frminputcheck is shown again.
    ''' </summary>
    Private Sub cmdback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdback.Click
        Me.Hide()
        ' showprintbutton is cleared before frminputcheck is shown, so that form opens with the
        ' flag already off.
        frmGeneral.showprintbutton = False
        frminputcheck.Show()
    End Sub


    ''' <summary>
    ''' corepoint and edgepoint are copied from the frmGeneral defaults once, at Load, so later
    ''' changes to those defaults do not reach a form that is already loaded.
    ''' </summary>
    Private Sub formcircularfinite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        corepoint = frmGeneral.deffrmCircularColumnFiniteCorePoint
        edgepoint = frmGeneral.deffrmCircularColumnFiniteEdgePoint
    End Sub

    ''' <summary>
    ''' BackgroundWorker raises this on the thread that started it, so the controls can be touched
    ''' here. The value must stay within the bar's default 0 to 100 range. The label changes only
    ''' when changelabel is set, and clearing the flag applies each new label once.
    ''' </summary>
    Public Sub backgroundCalculator_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        ' ProgressBar.Value throws ArgumentOutOfRangeException for a value outside Minimum to
        ' Maximum.
        prgcalculating.Value = e.ProgressPercentage
        ' calculationlabel and changelabel are fields shared with whatever code reports progress;
        ' this handler reads them on the UI thread.
        If changelabel = True Then
            lblcalculating.Text = calculationlabel
            changelabel = False
        End If
    End Sub


    ''' <summary>
    ''' The calculation is started here: the weather arrays are sized, getweatherdata fills them,
    ''' the progress controls are shown and backgroundcalculator_DoWork runs on a worker thread. The
    ''' method returns at once, before any result exists; the run ends in
    ''' backgroundCalculator_RunWorkerCompleted.
    ''' </summary>
    Public Sub finitedifference()
        ' Export and comparison stay disabled until the run finishes, so they never read partial
        ' results.
        cmdexportexcel.Enabled = False
        cmdcomparison.Enabled = False
        ' The arrays must be sized before getweatherdata fills them: hourly rows 0 to 24*days with
        ' columns 0 to 3, and one cloud entry per day. For example, 3 days gives rows 0 to 72.
        ReDim newweatherdata(24 * frmenvironment.days, 3)
        ' newclouddata(days) has days + 1 entries, indexes 0 to days, e.g. 3 days gives 0 to 3.
        ReDim newclouddata(frmenvironment.days)
        ' If any step in this block throws NullReferenceException, the remaining steps are skipped
        ' without a message, no worker starts, and export and comparison stay disabled. Other
        ' exception types reach the caller.
        Try
            getweatherdata()
            ' stopprogressbar is cleared before the new worker starts.
            stopprogressbar = False
            lblcalculating.Visible = True
            prgcalculating.Visible = True
            ' Each run gets a fresh worker with its own handlers.
            backgroundCalculator = New ComponentModel.BackgroundWorker()
            ' Without this flag, ReportProgress on the worker would throw
            ' InvalidOperationException.
            backgroundCalculator.WorkerReportsProgress = True
            ' Without this flag, CancelAsync in stopthreadcalculate would throw
            ' InvalidOperationException.
            backgroundCalculator.WorkerSupportsCancellation = True
            AddHandler backgroundCalculator.DoWork, AddressOf Me.backgroundcalculator_DoWork
            AddHandler backgroundCalculator.ProgressChanged, AddressOf Me.backgroundCalculator_ProgressChanged
            AddHandler backgroundCalculator.RunWorkerCompleted, AddressOf Me.backgroundCalculator_RunWorkerCompleted
            ' The worker is new, so RunWorkerAsync cannot find it already busy.
            backgroundCalculator.RunWorkerAsync()
        Catch exception As System.NullReferenceException

        Finally
        End Try

    End Sub


    ''' <summary>
    ''' CancelAsync only requests a stop; the DoWork loop has to check CancellationPending. Before
    ''' any run there is no worker, and nothing happens.
    ''' </summary>
    Public Sub stopthreadcalculate()
        ' Any exception raised by the cancel request is caught and dropped.
        Try
            If IsNothing(backgroundCalculator) Then

            Else
                backgroundCalculator.CancelAsync()
            End If
        Catch ex As Exception
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' unit1 and unit2 turn Celsius into the display unit as T*unit1 + unit2, e.g. 20 C gives 68 F.
    ''' </summary>
    Public Sub assignconstantsforeverything()
        'Temperature variables use the SI system.  ccs use the english system
        If frmGeneral.unittype = 1 Then 'english
            unit1 = 1.8
            unit2 = 32
        Else                            'SI system
            unit1 = 1
            unit2 = 0
        End If
        ' The blanket and after-form step lengths are fixed at 60 minutes whatever the inputs are.
        blankettimestep = 60 'minutes
        afterform = 60        'minutes
        ' The step counts divide 300 by the step length; with afterform = 60 that gives 5.
        numtimes = 300 / deltat
        numtimesform = 300 / afterform
        ' blankettimestep = 60 likewise gives 5 blanket steps.
        numtimesblanket = 300 / blankettimestep
        ' deltat is kept here before anything later changes it.
        originaldeltat = deltat
        ' Each helper below reads the input forms directly and writes shared fields. Calling this
        ' method fills all of them for the calculation.
        calcrowconc()
        assignwatertemps()
        ' pi/6 is 30 degrees, so a full circle divides into 12 angular steps.
        dtheta = Math.PI / 6
        assignhydration()
        If frmGeneral.unittype = 1 Then
            ' Fahrenheit placement temperature goes to Celsius, e.g. 68 F gives 20 C.
            freshtemp = (frmconstructioninputs.placementtemp - 32) / 1.8
        Else : freshtemp = frmconstructioninputs.placementtemp
        End If
        getstrengthcoefficients()
        assignstarttime()
    End Sub
    ''' <summary>
    ''' fcult, avar and b come from frmmechanicalproperties. nudfult.Value is Decimal, and dividing
    ''' it by the Double 145.038 gives a Double.
    ''' </summary>
    Public Sub getstrengthcoefficients()
        ' In English units the strength inputs are divided by 145.038 psi per MPa, e.g. 5000 psi
        ' gives about 34.47 MPa. taus and betas are not converted.
        If frmGeneral.unittype = 1 Then
            fcult = frmmechanicalproperties.nudfult.Value / 145.038
            avar = frmmechanicalproperties.a / 145.038
            b = frmmechanicalproperties.b / 145.038
        Else
            fcult = frmmechanicalproperties.nudfult.Value
            avar = frmmechanicalproperties.a
            b = frmmechanicalproperties.b
        End If
        taus = frmmechanicalproperties.nudtaus.Value
        betas = frmmechanicalproperties.nudbetas.Value
    End Sub
    ''' <summary>
    ''' Every failed rule shows its own message rather than stopping at the first. The caller gets
    ''' False if any rule failed.
    ''' </summary>
    Public Function checkinputs() As Boolean
        ' input starts True. Each failed rule sets it to False, and nothing sets it back.
        Dim input As Boolean = True
        ' Only an exact 0 is rejected for these inputs; negative values pass these checks.
        If frmconstructioninputs.placementtemp = 0 Then
            MsgBox("You chose the fresh placement temperature to be 0. Please Re-enter the fresh concrete temperature.")
            input = False
        End If
        If frmconstructioninputs.removalage = 0 Then
            MsgBox("You chose the form removal age to be 0.  Please Re-enter the form removal age.")
            input = False
        End If
        ' The delay is checked only when specialcure is set. VB's And evaluates both operands,
        ' which here are plain reads.
        If frmconstructioninputs.delay = 0 And specialcure = True Then
            MsgBox("You chose the delay time to be 0.  Please Re-enter the delay time.")
            input = False
        End If
        If frmmixtureproportioninputs.cementcontent = 0 Then
            MsgBox("You chose the cement content to be 0. Please Re-enter the cement content.")
            input = False
        End If
        If frmmixtureproportioninputs.watercontent = 0 Then
            MsgBox("You chose the water content to be 0. Please Re-enter the water content.")
            input = False
        End If
        If frmmixtureproportioninputs.coarseaggregatecontent = 0 Then
            MsgBox("You chose the coarse aggregate content to be 0. Please Re-enter the coarse aggregate content.")
            input = False
        End If
        If frmmixtureproportioninputs.fineaggregatecontent = 0 Then
            MsgBox("You chose the fine aggregate content to be 0. Please Re-enter the fine aggregate content.")
            input = False
        End If
        ' The diameter is compared in the chosen unit system, e.g. 2.5 ft is rejected and 1 m is
        ' accepted.
        If frmGeneral.unittype = 1 Then
            ' Both limits are the same size, since 0.9144 m equals 3 ft.
            If frmcircularcolumn.circcolumndiameter < 3 Then
                MsgBox("You chose a member dimension not allowed.  Please re-enter the member dimensions.")
                input = False
            End If
        Else
            If frmcircularcolumn.circcolumndiameter < 0.9144 Then
                MsgBox("You chose a member dimension not allowed.  Please re-enter the member dimensions.")
                input = False
            End If
        End If
        ' The exterior water temperature is checked only for a submerged column, which matches
        ' assignwatertemps using it only in that case.
        If frmcircularcolumn.chksubmerged.Checked = True Then
            If frmconstructioninputs.extwatertemp = 0 Then
                MsgBox("You have an invalid exterior water temperature. Please Re-enter the water temperature.")
                input = False
            End If
        End If
        ' Class F CaO must lie in (0, 20] and class C CaO in [20, 30], each checked only when that
        ' ash is selected.
        If (frmmixtureproportioninputs.classfCaO = 0 Or frmmixtureproportioninputs.classfCaO > 20) And frmmixtureproportioninputs.cboclassf.Checked = True Then
            MsgBox("You have an invalid fly ash CaO content.  Please Re-enter the fly ash CaO content.")
            input = False
        End If
        If (frmmixtureproportioninputs.classcCaO < 20 Or frmmixtureproportioninputs.classcCaO > 30) And frmmixtureproportioninputs.cboclassc.Checked = True Then
            MsgBox("You have an invalid fly ash CaO content.  Please Re-enter the fly ash CaO content.")
            input = False
        End If
        ' C3S and C2S must be nonzero. The other oxides may be zero but not negative.
        If frmmaterialinputs.C3S = 0 Or frmmaterialinputs.C2S = 0 Or frmmaterialinputs.C3A < 0 Or frmmaterialinputs.C4AF < 0 Or frmmaterialinputs.SO3 < 0 Or frmmaterialinputs.freeCaO < 0 Or frmmaterialinputs.MgO < 0 Then
            MsgBox("You have an invalid Chemical/Physical Property.  Please Re-enter the Chemical/Physical Properties.")
            input = False
        End If
        ' alpha must lie in (0, 1] and hu must be positive.
        If frmmaterialinputs.actenergy = 0 Or frmmaterialinputs.beta = 0 Or frmmaterialinputs.tau = 0 Or frmmaterialinputs.alpha <= 0 Or frmmaterialinputs.alpha > 1 Or frmmaterialinputs.hu <= 0 Then
            MsgBox("You have an invalid hydration parameter.  Please Re-enter the hydration parameters.")
            input = False
        End If

        ' Every rule has run by this point, so the user has seen one message per failure.
        Return input
    End Function
    ''' <summary>
    ''' Each mixture content is turned into weight per volume by generalcalcs.getweigthtpervolume.
    ''' The results set the binder, water and aggregate masses, kconc, Ca and the concrete density
    ''' rowconc.
    ''' </summary>
    Public Sub calcrowconc()
        Dim calc As New generalcalcs
        Dim weightfactor, heatfactor As Double
        ' English inputs are scaled so kconc and Ca come out in the units the SI branch uses
        ' unchanged.
        If frmGeneral.unittype = 1 Then
            weightfactor = 1.729577206
            heatfactor = 4186.8
        Else
            weightfactor = 1
            heatfactor = 1
        End If
        cement = calc.getweigthtpervolume(frmmixtureproportioninputs.cementcontent, frmGeneral.unittype)
        Ww = calc.getweigthtpervolume(frmmixtureproportioninputs.watercontent, frmGeneral.unittype)
        coarse = calc.getweigthtpervolume(frmmixtureproportioninputs.coarseaggregatecontent, frmGeneral.unittype)
        fine = calc.getweigthtpervolume(frmmixtureproportioninputs.fineaggregatecontent, frmGeneral.unittype)
        ' Wa lumps coarse and fine aggregate together, e.g. 1100 + 800 = 1900.
        Wa = coarse + fine
        ' An English aggregate specific heat of 0.2 gives 0.2 * 4186.8 = 837.36.
        Ca = frmmaterialinputs.nudaggregateCp.Value * heatfactor
        ' An English conductivity of 1.5 gives 1.5 * 1.729577206, about 2.5944.
        kconc = frmmaterialinputs.nudconcretek.Value * weightfactor
        ' Each supplementary material below is handled the same way: a zero content sets it to 0
        ' directly, and any other content is converted.
        If (frmmixtureproportioninputs.classccontent = 0) Then
            flyc = 0
        Else
            flyc = calc.getweigthtpervolume(frmmixtureproportioninputs.classccontent, frmGeneral.unittype)
        End If
        If (frmmixtureproportioninputs.classfcontent = 0) Then
            flyf = 0
        Else
            flyf = calc.getweigthtpervolume(frmmixtureproportioninputs.classfcontent, frmGeneral.unittype)
        End If
        If (frmmixtureproportioninputs.slagcontent = 0) Then
            slag = 0
        Else
            slag = calc.getweigthtpervolume(frmmixtureproportioninputs.slagcontent, frmGeneral.unittype)
        End If
        If (frmmixtureproportioninputs.silicafumecontent = 0) Then
            silica = 0
        Else
            silica = calc.getweigthtpervolume(frmmixtureproportioninputs.silicafumecontent, frmGeneral.unittype)

        End If
        If (frmmixtureproportioninputs.ultrafinecontent = 0) Then
            ultrafine = 0
        Else
            ultrafine = calc.getweigthtpervolume(frmmixtureproportioninputs.ultrafinecontent, frmGeneral.unittype)
        End If

        ' Every cementitious material counts toward binder. Zero contents give 0 without calling
        ' the conversion.
        Wc = cement + flyc + flyf + slag + silica + ultrafine
        ' Density is the sum of masses per volume, e.g. 350 + 150 + 1900 = 2400.
        rowconc = Wc + Ww + Wa
    End Sub
    Public Sub assignwatertemps()
        ' watertemp is set only for submerged columns; otherwise it keeps its earlier value.
        If frmcircularcolumn.chksubmerged.Checked Then
            If frmGeneral.unittype = 1 Then
                ' An English water temperature of 50 F gives (50 - 32) / 1.8 = 10 C.
                watertemp = (frmconstructioninputs.extwatertemp - 32) / 1.8
            Else
                watertemp = frmconstructioninputs.extwatertemp
            End If
        End If
    End Sub
    ''' <summary>
    ''' The hydration parameters are copied unchanged in both unit systems, unlike the strength
    ''' values in getstrengthcoefficients.
    ''' </summary>
    Public Sub assignhydration()
        E = frmmaterialinputs.actenergy
        Beta = frmmaterialinputs.beta
        Tau = frmmaterialinputs.tau
        alphau = frmmaterialinputs.alpha
        Hu = frmmaterialinputs.hu
    End Sub
    Public Sub assignstarttime()
        Dim calc As New generalcalcs
        ' starttime is derived from the text of the placement-time combo box by
        ' generalcalcs.getstarttime, so it depends on the exact wording shown there.
        starttime = calc.getstarttime(frmGeneral.cboplacementtime.Text)
        ' The last day index is days - 1, e.g. 3 days gives 2.
        totaltime = frmenvironment.days - 1
    End Sub

End Class
