Imports System.Math
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports Microsoft.Office.Interop
Imports System.ComponentModel
Imports GeneralMatrix.clsGM
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Threading.Thread
Imports System.Drawing.Drawing2D
Imports dbAutoTrack.PDFWriter
Imports System.Timers
Imports BYOBServiceInputSets
Partial Public Class formprecasttypeIV
    Inherits System.Windows.Forms.Form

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
        Me.cmdexportexcel = New System.Windows.Forms.Button()
        Me.cmdback = New System.Windows.Forms.Button()
        Me.cmdcomparison = New System.Windows.Forms.Button()
        Me.tabmixchecks = New System.Windows.Forms.TabPage()
        Me.Listresults = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabmaturity = New System.Windows.Forms.TabPage()
        Me.tabmaxmin = New System.Windows.Forms.TabPage()
        Me.tabcompstrength = New System.Windows.Forms.TabPage()
        Me.lblentercompstrength = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabtempanimation = New System.Windows.Forms.TabPage()
        Me.lbltemptimeunits = New System.Windows.Forms.Label()
        Me.lbltemptime = New System.Windows.Forms.Label()
        Me.cmdstopanimatetemp = New System.Windows.Forms.Button()
        Me.cmdanimatetemp = New System.Windows.Forms.Button()
        Me.prgcalculating = New System.Windows.Forms.ProgressBar()
        Me.lblcalculating = New System.Windows.Forms.Label()
        Me.chttemp = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.chtmature = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.chtcompstrength = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.chtanimate = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabmixchecks.SuspendLayout()
        Me.tabmaturity.SuspendLayout()
        Me.tabmaxmin.SuspendLayout()
        Me.tabcompstrength.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabtempanimation.SuspendLayout()
        CType(Me.chttemp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chtmature, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chtcompstrength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chtanimate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdexportexcel
        '
        Me.cmdexportexcel.Location = New System.Drawing.Point(792, 496)
        Me.cmdexportexcel.Name = "cmdexportexcel"
        Me.cmdexportexcel.Size = New System.Drawing.Size(104, 40)
        Me.cmdexportexcel.TabIndex = 5
        Me.cmdexportexcel.Text = "Export Temp. Data"
        '
        'cmdback
        '
        Me.cmdback.Location = New System.Drawing.Point(672, 496)
        Me.cmdback.Name = "cmdback"
        Me.cmdback.Size = New System.Drawing.Size(104, 40)
        Me.cmdback.TabIndex = 4
        Me.cmdback.Text = "Back to Inputs"
        '
        'cmdcomparison
        '
        Me.cmdcomparison.Location = New System.Drawing.Point(553, 496)
        Me.cmdcomparison.Name = "cmdcomparison"
        Me.cmdcomparison.Size = New System.Drawing.Size(104, 40)
        Me.cmdcomparison.TabIndex = 3
        Me.cmdcomparison.Text = "Show Comparison Chart"
        '
        'tabmixchecks
        '
        Me.tabmixchecks.Controls.Add(Me.Listresults)
        Me.tabmixchecks.Location = New System.Drawing.Point(4, 22)
        Me.tabmixchecks.Name = "tabmixchecks"
        Me.tabmixchecks.Size = New System.Drawing.Size(896, 462)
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
        Me.Listresults.Size = New System.Drawing.Size(635, 361)
        Me.Listresults.TabIndex = 0
        Me.Listresults.UseCompatibleStateImageBehavior = False
        Me.Listresults.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Parameter"
        Me.ColumnHeader1.Width = 422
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
        Me.tabmaturity.Controls.Add(Me.chtmature)
        Me.tabmaturity.Location = New System.Drawing.Point(4, 22)
        Me.tabmaturity.Name = "tabmaturity"
        Me.tabmaturity.Size = New System.Drawing.Size(896, 462)
        Me.tabmaturity.TabIndex = 3
        Me.tabmaturity.Text = "Maturity"
        Me.tabmaturity.UseVisualStyleBackColor = True
        Me.tabmaturity.Visible = False
        '
        'tabmaxmin
        '
        Me.tabmaxmin.Controls.Add(Me.chttemp)
        Me.tabmaxmin.Location = New System.Drawing.Point(4, 22)
        Me.tabmaxmin.Name = "tabmaxmin"
        Me.tabmaxmin.Size = New System.Drawing.Size(896, 462)
        Me.tabmaxmin.TabIndex = 2
        Me.tabmaxmin.Text = "Max-Min graph"
        Me.tabmaxmin.UseVisualStyleBackColor = True
        Me.tabmaxmin.Visible = False
        '
        'tabcompstrength
        '
        Me.tabcompstrength.Controls.Add(Me.lblentercompstrength)
        Me.tabcompstrength.Controls.Add(Me.chtcompstrength)
        Me.tabcompstrength.Location = New System.Drawing.Point(4, 22)
        Me.tabcompstrength.Name = "tabcompstrength"
        Me.tabcompstrength.Size = New System.Drawing.Size(896, 462)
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
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabmixchecks)
        Me.TabControl1.Controls.Add(Me.tabmaxmin)
        Me.TabControl1.Controls.Add(Me.tabmaturity)
        Me.TabControl1.Controls.Add(Me.tabcompstrength)
        Me.TabControl1.Controls.Add(Me.tabtempanimation)
        Me.TabControl1.ItemSize = New System.Drawing.Size(67, 18)
        Me.TabControl1.Location = New System.Drawing.Point(8, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(904, 488)
        Me.TabControl1.TabIndex = 0
        '
        'tabtempanimation
        '
        Me.tabtempanimation.Controls.Add(Me.chtanimate)
        Me.tabtempanimation.Controls.Add(Me.lbltemptimeunits)
        Me.tabtempanimation.Controls.Add(Me.lbltemptime)
        Me.tabtempanimation.Controls.Add(Me.cmdstopanimatetemp)
        Me.tabtempanimation.Controls.Add(Me.cmdanimatetemp)
        Me.tabtempanimation.Location = New System.Drawing.Point(4, 22)
        Me.tabtempanimation.Name = "tabtempanimation"
        Me.tabtempanimation.Size = New System.Drawing.Size(896, 462)
        Me.tabtempanimation.TabIndex = 5
        Me.tabtempanimation.Text = "Temperature Animation"
        Me.tabtempanimation.UseVisualStyleBackColor = True
        '
        'lbltemptimeunits
        '
        Me.lbltemptimeunits.Location = New System.Drawing.Point(620, 292)
        Me.lbltemptimeunits.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbltemptimeunits.Name = "lbltemptimeunits"
        Me.lbltemptimeunits.Size = New System.Drawing.Size(192, 19)
        Me.lbltemptimeunits.TabIndex = 23
        Me.lbltemptimeunits.Text = "Hrs"
        '
        'lbltemptime
        '
        Me.lbltemptime.Location = New System.Drawing.Point(541, 292)
        Me.lbltemptime.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbltemptime.Name = "lbltemptime"
        Me.lbltemptime.Size = New System.Drawing.Size(75, 19)
        Me.lbltemptime.TabIndex = 22
        '
        'cmdstopanimatetemp
        '
        Me.cmdstopanimatetemp.Location = New System.Drawing.Point(781, 325)
        Me.cmdstopanimatetemp.Name = "cmdstopanimatetemp"
        Me.cmdstopanimatetemp.Size = New System.Drawing.Size(96, 40)
        Me.cmdstopanimatetemp.TabIndex = 6
        Me.cmdstopanimatetemp.Text = "Stop Animation"
        '
        'cmdanimatetemp
        '
        Me.cmdanimatetemp.Location = New System.Drawing.Point(781, 397)
        Me.cmdanimatetemp.Name = "cmdanimatetemp"
        Me.cmdanimatetemp.Size = New System.Drawing.Size(96, 40)
        Me.cmdanimatetemp.TabIndex = 7
        Me.cmdanimatetemp.Text = "Animate"
        '
        'prgcalculating
        '
        Me.prgcalculating.Location = New System.Drawing.Point(147, 506)
        Me.prgcalculating.Name = "prgcalculating"
        Me.prgcalculating.Size = New System.Drawing.Size(266, 14)
        Me.prgcalculating.TabIndex = 2
        '
        'lblcalculating
        '
        Me.lblcalculating.Location = New System.Drawing.Point(47, 506)
        Me.lblcalculating.Name = "lblcalculating"
        Me.lblcalculating.Size = New System.Drawing.Size(83, 20)
        Me.lblcalculating.TabIndex = 1
        Me.lblcalculating.Text = "Calculating"
        '
        'chttemp
        '
        ChartArea1.Name = "ChartArea1"
        Me.chttemp.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.chttemp.Legends.Add(Legend1)
        Me.chttemp.Location = New System.Drawing.Point(3, 3)
        Me.chttemp.Name = "chttemp"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.chttemp.Series.Add(Series1)
        Me.chttemp.Size = New System.Drawing.Size(890, 456)
        Me.chttemp.TabIndex = 0
        Me.chttemp.Text = "Chart1"
        Me.chttemp.Titles.Add(New System.Windows.Forms.DataVisualization.Charting.Title())
        '
        'chtmature
        '
        ChartArea2.Name = "ChartArea1"
        Me.chtmature.ChartAreas.Add(ChartArea2)
        Legend2.Name = "Legend1"
        Me.chtmature.Legends.Add(Legend2)
        Me.chtmature.Location = New System.Drawing.Point(3, 3)
        Me.chtmature.Name = "chtmature"
        Series2.ChartArea = "ChartArea1"
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Me.chtmature.Series.Add(Series2)
        Me.chtmature.Size = New System.Drawing.Size(890, 456)
        Me.chtmature.TabIndex = 1
        Me.chtmature.Text = "Chart1"
        '
        'chtcompstrength
        '
        ChartArea3.Name = "ChartArea1"
        Me.chtcompstrength.ChartAreas.Add(ChartArea3)
        Legend3.Name = "Legend1"
        Me.chtcompstrength.Legends.Add(Legend3)
        Me.chtcompstrength.Location = New System.Drawing.Point(3, 3)
        Me.chtcompstrength.Name = "chtcompstrength"
        Series3.ChartArea = "ChartArea1"
        Series3.Legend = "Legend1"
        Series3.Name = "Series1"
        Me.chtcompstrength.Series.Add(Series3)
        Me.chtcompstrength.Size = New System.Drawing.Size(890, 456)
        Me.chtcompstrength.TabIndex = 2
        Me.chtcompstrength.Text = "Chart1"
        '
        'chtanimate
        '
        ChartArea4.Name = "ChartArea1"
        Me.chtanimate.ChartAreas.Add(ChartArea4)
        Legend4.Name = "Legend1"
        Me.chtanimate.Legends.Add(Legend4)
        Me.chtanimate.Location = New System.Drawing.Point(568, 3)
        Me.chtanimate.Name = "chtanimate"
        Series4.ChartArea = "ChartArea1"
        Series4.Legend = "Legend1"
        Series4.Name = "Series1"
        Me.chtanimate.Series.Add(Series4)
        Me.chtanimate.Size = New System.Drawing.Size(328, 286)
        Me.chtanimate.TabIndex = 24
        Me.chtanimate.Text = "Chart1"
        '
        'formprecasttypeIV
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(923, 543)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdback)
        Me.Controls.Add(Me.cmdexportexcel)
        Me.Controls.Add(Me.cmdcomparison)
        Me.Controls.Add(Me.prgcalculating)
        Me.Controls.Add(Me.lblcalculating)
        Me.Name = "formprecasttypeIV"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Precast Type IV Temperature Model"
        Me.tabmixchecks.ResumeLayout(False)
        Me.tabmaturity.ResumeLayout(False)
        Me.tabmaxmin.ResumeLayout(False)
        Me.tabcompstrength.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tabtempanimation.ResumeLayout(False)
        CType(Me.chttemp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chtmature, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chtcompstrength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chtanimate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Public Sub finitedifference()
        ' Export and comparison are switched off before any data is touched, so they cannot be
        ' used while the worker is still filling the result arrays; nothing in this method turns
        ' them back on.
        cmdexportexcel.Enabled = False
        cmdcomparison.Enabled = False
        ' Upper bounds are inclusive, giving days*24 + 1 hourly rows of solar, air temperature,
        ' humidity and wind. getweatherdata leaves the last row at 0.
        ReDim newweatherdata(frmenvironment.days * 24, 3)
        ' This gives days + 1 entries (indices 0 to days), but getweatherdata fills only indices 0
        ' to days - 1.
        ReDim newclouddata(frmenvironment.days)
        ' Only NullReferenceException is caught and swallowed, for example when a frmenvironment
        ' array is Nothing. getweatherdata then fails before the progress label and bar are shown,
        ' no worker starts, and both buttons stay disabled. Any other exception, such as an index
        ' out of range, goes to the caller.
        Try
            getweatherdata()
            lblcalculating.Visible = True
            prgcalculating.Visible = True
            ' A new worker is made on each call. RunWorkerAsync runs DoWork on a thread-pool
            ' thread, while ProgressChanged and RunWorkerCompleted are raised back on the thread
            ' that started it.
            backgroundCalculator2D = New BackgroundWorker()
            backgroundCalculator2D.WorkerReportsProgress = True
            backgroundCalculator2D.WorkerSupportsCancellation = True
            AddHandler backgroundCalculator2D.DoWork, AddressOf backgroundCalculator2D_DoWork
            AddHandler backgroundCalculator2D.ProgressChanged, AddressOf backgroundCalculator2D_ProgressChanged
            AddHandler backgroundCalculator2D.RunWorkerCompleted, AddressOf backgroundCalculator2D_RunWorkerCompleted
            ' This returns at once; results arrive only through the handlers attached above.
            backgroundCalculator2D.RunWorkerAsync()
        Catch ex As System.NullReferenceException

        Finally

        End Try
    End Sub
    ''' <summary>
    ''' CancelAsync only sets CancellationPending; work stops only where DoWork checks it.
    ''' </summary>
    Public Sub stopthreadcalculate()
        ' Before the first run the worker is Nothing and the call does nothing. Any exception from
        ' CancelAsync is swallowed.
        Try
            If IsNothing(backgroundCalculator2D) Then
            Else
                backgroundCalculator2D.CancelAsync()
            End If
        Catch

        Finally
        End Try
    End Sub

    Sub backgroundCalculator2D_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles backgroundCalculator2D.ProgressChanged
        ' This is raised on the starting thread, so the control is set directly. Value must stay
        ' within Minimum and Maximum or the assignment throws.
        prgcalculating.Value = e.ProgressPercentage
    End Sub
    Private Sub frmrectfootfinite_closing(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing


        ' Cancelling and hiding keeps the instance and its results alive.
        If frmGeneral.programclose = True Then
            e.Cancel = True
            frmprecasttypeIV.Hide()

        Else
            e.Cancel = False
        End If

    End Sub
    Public Sub intializeprogressbar()
        prgcalculating.Minimum = 1
        prgcalculating.Value = 1
        prgcalculating.Step = 1
        ' The range is counted in hours, so a totaltime of 2 days gives 1 to 48.
        prgcalculating.Maximum = totaltime * 24
    End Sub

    Private Sub formrectfootingfinite_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Load runs once per instance, so hiding and reshowing adds no duplicate handlers. The
        ' handlers draw on this form, so the timers raise Elapsed on its thread.
        AddHandler delaytimernew.Elapsed, AddressOf ondelaytimernew
        AddHandler conctemptimer.Elapsed, AddressOf onconctemptimer
        delaytimernew.SynchronizingObject = Me
        conctemptimer.SynchronizingObject = Me
    End Sub

    ''' <summary>
    ''' The form is hidden, not closed, so its results stay in memory when the user returns from the
    ''' input check screen.
    ''' </summary>
    Private Sub cmdback_Click(sender As System.Object, e As System.EventArgs) Handles cmdback.Click
        Me.Hide()
        frmGeneral.showprintbutton = False
        frminputcheck.Show()
    End Sub

    ''' <summary>
    ''' This copies the environment form's arrays into this form's own. It copies days*24 rows of
    ''' all four weather columns and one cloud value per day, then the site's latitude, longitude
    ''' and LSM. newminandmax is not resized here, so it must already hold at least days entries.
    ''' </summary>
    Public Sub getweatherdata()
        Dim i, j As Integer


        For i = 0 To frmenvironment.days * 24 - 1
            For j = 0 To 3
                newweatherdata(i, j) = frmenvironment.newweatherdata(i, j)
            Next
        Next
        For i = 0 To frmenvironment.days - 1
            newclouddata(i) = frmenvironment.clouddata(i)
        Next
        For i = 0 To frmenvironment.days - 1
            ' Only element (0, i, 0) of each day is kept from the three-index array.
            newminandmax(i) = frmenvironment.newminandmaxes(0, i, 0)
        Next
        latitude = frmenvironment.latitude
        longitude = frmenvironment.longitude
        LSM = frmenvironment.LSM
    End Sub
    Public Sub calcstartdayinjulian()
        ' DayOfYear runs 1-366. In leap years the four bounds shift one day later, and Etrange4 is
        ' always the year's last day.
        startdate = frmGeneral.MonthCalendar1.SelectionStart.DayOfYear
        If Date.IsLeapYear(frmGeneral.MonthCalendar1.SelectionStart.Year) = True Then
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
    ''' <summary>
    ''' For the current step count time, this turns steps into elapsed hours and interpolates the
    ''' hourly weather to that instant into Ts, solar, humidity and wind. It also reports progress
    ''' on whole hours and logs Ts into Tinf on sampling steps.
    ''' </summary>
    Public Sub singlevariables()
        Dim tempday As Double
        ' tempday is elapsed hours. Each phase ran with its own step length, so hours are summed
        ' phase by phase: 100 steps of 360 s then 50 steps of 720 s give 10 + 10 = 20 h.
        If formbeenremoved = False And blanketon = False Then
            tempday = time * deltatconc / 3600
        ElseIf formbeenremoved = True And blanketon = False Then
            ' The first timetoremoval steps ran at originaldeltat and all later ones at
            ' deltatconc.
            tempday = timetoremoval * originaldeltat / 3600 + (time - timetoremoval) * deltatconc / 3600
        ElseIf formbeenremoved = False And blanketon = True Then
            ' There are three phases: originaldeltat up to removal, afterform up to the blanket,
            ' then deltatconc. For example, 100 steps of 360 s, 20 of 720 s and 30 of 1440 s give
            ' 10 + 4 + 12 = 26 h.
            tempday = timetoremoval * originaldeltat / 3600 + (timeblanket - timetoremoval) * afterform / 3600 + (time - timeblanket) * deltatconc / 3600
        ElseIf formbeenremoved = True And blanketon = True Then
            tempday = timetoremoval * originaldeltat / 3600 + (timeblanket - timetoremoval) * afterform / 3600 + (time - timeblanket) * deltatconc / 3600
        End If
        ' With steel forms one step length covers the whole run, so this replaces the phased sum
        ' above.
        If steelformsused = True Then
            tempday = time * deltatconc / 3600
        End If
        ' These are hours from the start of the weather data, and cloudday indexes newclouddata.
        cloudtemptime = tempday + starttime
        ' cloudday is the whole day count of those hours, so 50.5 h gives day 2.
        cloudday = Convert.ToInt32(Decimal.Truncate(cloudtemptime / 24))
        ' Progress is reported only on whole hours, as a percent of totaltime*24; 12 h of a 2-day
        ' run reports 25.
        If Convert.ToDouble(Decimal.Truncate(tempday)) = tempday Then
            backgroundCalculator2D.ReportProgress(tempday / (totaltime * 24) * 100)
        End If
        Dim airtemp1, airtemp2, solar1, solar2, hum1, hum2, wind1, wind2 As Double
        ' Hour index 0 has no previous row, so both ends read row 0 and the values stay flat for
        ' that hour.
        If (Decimal.Truncate(time * deltatconc / 3600) + starttime) = 0 Then
            airtemp1 = newweatherdata(Convert.ToInt32(Decimal.Truncate(tempday) + starttime), 1)
            airtemp2 = newweatherdata(Convert.ToInt32(Decimal.Truncate(tempday) + starttime), 1)
            solar1 = newweatherdata(Convert.ToInt32(Decimal.Truncate(tempday) + starttime), 0)
            solar2 = newweatherdata(Convert.ToInt32(Decimal.Truncate(tempday) + starttime), 0)
            hum1 = newweatherdata(Convert.ToInt32(Decimal.Truncate(tempday) + starttime), 2)
            hum2 = newweatherdata(Convert.ToInt32(Decimal.Truncate(tempday) + starttime), 2)
            wind1 = newweatherdata(Convert.ToInt32(Decimal.Truncate(tempday) + starttime), 3)
            wind2 = newweatherdata(Convert.ToInt32(Decimal.Truncate(tempday) + starttime), 3)
        Else
            ' Otherwise the interval runs from row h - 1 to row h, where h is the truncated hour
            ' plus starttime.
            airtemp1 = newweatherdata(Convert.ToInt32(Decimal.Truncate(tempday) + starttime - 1), 1)
            airtemp2 = newweatherdata(Convert.ToInt32(Decimal.Truncate(tempday) + starttime), 1)
            solar1 = newweatherdata(Convert.ToInt32(Decimal.Truncate(tempday) + starttime - 1), 0)
            solar2 = newweatherdata(Convert.ToInt32(Decimal.Truncate(tempday) + starttime), 0)
            hum1 = newweatherdata(Convert.ToInt32(Decimal.Truncate(tempday) + starttime - 1), 2)
            hum2 = newweatherdata(Convert.ToInt32(Decimal.Truncate(tempday) + starttime), 2)
            wind1 = newweatherdata(Convert.ToInt32(Decimal.Truncate(tempday) + starttime - 1), 3)
            wind2 = newweatherdata(Convert.ToInt32(Decimal.Truncate(tempday) + starttime), 3)
        End If
        Dim airtemppercent, solarpercent, humpercent, windpercent As Double
        Dim airtempslope, solarslope, humslope, windslope, timeperhour As Double
        ' Rows are one hour apart, so each difference is a change per hour.
        airtempslope = airtemp2 - airtemp1
        solarslope = solar2 - solar1
        humslope = hum2 - hum1
        windslope = wind2 - wind1
        ' This is the fraction of the current hour. At tempday 5.25 with starttime 0, each value
        ' is row 4 plus 0.25 of the step to row 5.
        timeperhour = tempday - Decimal.Truncate(tempday)
        Ts = airtemp1 + airtempslope * timeperhour
        solar = solar1 + solarslope * timeperhour
        ' Humidity arrives in percent, and calcairemmissivity needs a 0-1 fraction for vapour
        ' pressure.
        humidity = (hum1 + humslope * timeperhour) / 100

        wind = wind1 + windslope * timeperhour
        Dim yscale, newybefore, newyatone, xdist, xafter As Double
        Dim previoussolardifference, cloudfraction As Double
        ' At sunrise, straight interpolation would show light from the start of the hour. Instead,
        ' the next hour's slope is extrapolated back to zero, and solar stays 0 before that point.
        ' For example, solar2 100 and a next row of 300 put the crossing half way through the
        ' hour. This needs row h+1 to exist.
        If solar1 = 0 And solar2 > 0 Then
            xafter = (newweatherdata(Convert.ToInt32(Decimal.Truncate(tempday) + starttime + 1), 0)) - solar2
            newyatone = Decimal.Truncate(tempday) + 1 - (solar2 / xafter)
            If tempday < newyatone Then
                solar = 0
            Else
                xdist = tempday - newyatone
                solar = xdist * xafter
            End If
        End If
        ' At sunset the previous hour's fall, from row h - 2 to row h - 1, is projected forward
        ' from solar1, and solar reaches zero at floor(tempday) + solar1/xafter. For example, 300
        ' then 100 give xafter 200, a crossing at 0.5 h and 50 at fraction 0.25. This needs h to
        ' be at least 2.
        If solar1 > 0 And solar2 = 0 Then
            xafter = newweatherdata(Convert.ToInt32(Decimal.Truncate(tempday) + starttime - 2), 0) - solar1
            newyatone = Decimal.Truncate(tempday) + (solar1 / xafter)
            If tempday > newyatone Then
                solar = 0
            Else
                xdist = newyatone - tempday
                solar = xdist * xafter
            End If
        End If
        If Decimal.Truncate(tempday) + starttime > 2 Then
            previoussolardifference = newweatherdata(Convert.ToInt32(Decimal.Truncate(tempday) + starttime - 2), 0) - newweatherdata(Convert.ToInt32(Decimal.Truncate(tempday) + starttime - 1), 0)
        End If
        If previoussolardifference > solar1 - solar2 And solar1 > solar2 Then
            cloudfraction = 1
        Else
            cloudfraction = 1
        End If
        ' Tinf keeps one ambient sample every numtimes steps, so numtimes 10 and time 30 write
        ' Tinf(3). After form removal or blanketing, the index continues from timechart or
        ' timechart2 with that phase's spacing.
        If formbeenremoved = False And blanketon = False And time / numtimes = Decimal.Truncate(time / numtimes) Then
            Tinf(time / numtimes) = Ts
        End If
        If formbeenremoved = True And blanketon = False And (time - timetoremoval) / numtimesform = Decimal.Truncate((time - timetoremoval) / numtimesform) Then
            Tinf(timechart + (time - timetoremoval) / numtimesform) = Ts
        End If
        If blanketon = True And formbeenremoved = False And (time - timeblanket) / numtimesblanket = Decimal.Truncate((time - timeblanket) / numtimesblanket) Then
            Tinf(timechart2 + (time - timeblanket) / numtimesblanket) = Ts
        End If
        ' With the form removed and the blanket on, the index still counts from timechart2 but
        ' advances every numtimesform steps.
        If blanketon = True And formbeenremoved = True And (time - timeblanket) / numtimesform = Decimal.Truncate((time - timeblanket) / numtimesform) Then
            Tinf(timechart2 + (time - timeblanket) / numtimesform) = Ts
        End If

    End Sub
    ''' <summary>
    ''' This turns Ts and humidity into the sky emissivity used for long-wave exchange. Each branch
    ''' evaluates exp(C1/T + C2 + C3·T + ... + Cn·ln T) with the coefficients above, and only the
    ''' ice fit adds a T^4 term.
    ''' </summary>
    Public Sub calcairemmissivity()
        Dim TcircK, PwaterSaturatedPascal As Double
        Dim As1Arctic As Double = -5674.5359
        Dim As2Arctic As Double = -0.521523058
        Dim As3Arctic As Double = -0.009677843
        Dim As4Arctic As Double = 0.00000062215701
        Dim As5Arctic As Double = 0.0000000020747825
        Dim As6Arctic As Double = -0.0000000000009484024
        Dim As7Arctic As Double = 4.1635019
        Dim As1Water As Double = -5800.2206
        Dim As2Water As Double = -5.516256
        Dim As3Water As Double = -0.048640239
        Dim As4Water As Double = 0.000041764768
        Dim As5Water As Double = -0.000000014452093
        Dim As6Water As Double = 6.5459673
        ' Both fits work in kelvin, over ice at or below 0 °C and over water above it.
        TcircK = Ts + 273.15
        If Ts > 0 Then
            PwaterSaturatedPascal = Math.Pow(Math.E, (((As1Water / (TcircK)) + As2Water + (As3Water * TcircK) + (As4Water * TcircK ^ 2) + (As5Water * TcircK ^ 3) + As6Water * Math.Log(TcircK))))
        Else
            PwaterSaturatedPascal = Math.Pow(Math.E, (((As1Arctic / (TcircK)) + As2Arctic + (As3Arctic * TcircK) + (As4Arctic * TcircK ^ 2) + (As5Arctic * TcircK ^ 3) + (As6Arctic * TcircK ^ 4) + As7Arctic * Math.Log(TcircK))))
        End If
        PwaterSaturatedPascal = PwaterSaturatedPascal * 10

        ' humidity is already a 0-1 fraction from singlevariables, so 50 % halves the saturated
        ' value.
        watervaporpressure = humidity * PwaterSaturatedPascal
        ' A cloud cover fraction of 1 gives emissivity 1, while 0 leaves only the clear-sky vapour
        ' pressure term.
        airemmisivity = cloudcoverfraction + (1.24 * (1 - cloudcoverfraction) * (watervaporpressure / (TcircK)) ^ (1 / 7))
        ' Both branches set the same value, so groundemmisivity is 0.92 whether or not steel forms
        ' are used.
        If steelformsused = True Then
            groundemmisivity = 0.92
        Else
            groundemmisivity = 0.92
        End If
    End Sub
    ''' <summary>
    ''' This combines two view factors into steelviewfactor. Only h1 and h2 come from outside; L and
    ''' H are fixed. Fijin has the crossed-strings form: the two diagonals minus the two uncrossed
    ''' lengths, over twice h1. With h1 = h2 = 3 and H = 4, it is (5 + 5 - 4 - 4) / 6 = 0.333.
    ''' </summary>
    Public Sub calcsteelviewfactors()
        Dim Fijhh As Double
        Dim Fijin As Double
        Dim W As Double = 0.8125
        Dim L As Double = 3
        Dim H As Double = 4
        Dim h1 As Double
        h1 = steelcrossbracingheight
        Dim h2 As Double
        h2 = steelheightbetweencrossbraces
        ' With L = 3 this is (1.3333 - 1.0541) / 2 = 0.1396.
        Fijhh = (1 + (1 / L) - ((1 + (1 / L) ^ 2) ^ 0.5)) / 2
        ' h1 must be non-zero, as this divides by 2 * h1.
        Fijin = ((((H ^ 2) + (h1 ^ 2)) ^ 0.5) + (((h2 ^ 2) + (H ^ 2)) ^ 0.5) - H - (((h2 - h1) ^ 2 + H ^ 2) ^ 0.5)) / (2 * h1)
        Dim FtoBottomAirGap As Double
        Dim Fbottomwall As Double
        Fbottomwall = 0.8125 / 3
        FtoBottomAirGap = 1 / 3
        ' With the fixed weights this is 0.2708 * Fijin + 0.0931.
        steelviewfactor = Fbottomwall * Fijin + 2 * Fijhh * FtoBottomAirGap
    End Sub
    ''' <summary>
    ''' This builds the starting soil temperatures from the first 24 weather rows. It works out the
    ''' daily mean and range in °F, a solar term and the mean wind, and converts the soil properties
    ''' to imperial units. It then fills oldT below the concrete with a damped, delayed daily wave
    ''' and converts the result back to °C. It also sets deepgroundtemp through
    ''' getdeepgroundtemperature.
    ''' </summary>
    Public Sub calcsoiltempprofile()
        Dim rawTmean As Double = 0
        Dim max As Double
        Dim Tmax As Integer
        Dim min As Double
        Dim Tmin As Integer
        Dim startTg As Double
        Dim sumhum As Double
        Dim SumT As Double
        Dim TafterTime As Double
        Dim Wind1 As Double
        Dim Kpsoil As Double
        Dim statamplitude As Double = 0.55
        Dim df As Double
        Dim Cfread As Double
        Dim h As Double
        Dim statTempBaseTimeT As Double = 0
        Dim statTimeCoeff As Double = 0
        Dim i, j As Integer
        Dim ydist As Double = 0
        Dim physterm As Double
        Dim statydepth As Double = 0
        ' Starting at -1000 and 1000 lets the first row set both extremes.
        max = -1000
        Tmax = 0
        min = 1000
        Tmin = 0
        sumhum = 0
        For i = 0 To 23
            ' Only the first 24 rows are used, converted to °F. sumhum ends as the daily mean air
            ' temperature.
            If (((newweatherdata(i, 1) * 1.8) + 32) > max) Then
                max = ((newweatherdata(i, 1) * 1.8) + 32)
                Tmax = i
            End If
            If (((newweatherdata(i, 1) * 1.8) + 32) < min) Then
                min = ((newweatherdata(i, 1) * 1.8) + 32)
                Tmin = i
            End If
            sumhum = sumhum + (newweatherdata(i, 1) * 1.8 + 32) / 24
        Next
        SumT = 0
        ' SumT is a scaled sum of the first day's solar column, and it is added straight onto °F
        ' temperatures below. Changing its constants shifts the whole soil profile.
        For i = 0 To 23
            SumT = SumT + newweatherdata(i, 0) * 0.3169983305 / 3.68 / 24 / 24
        Next
        Wind1 = 0
        For i = 0 To 23
            ' This converts m/s to mph.
            Wind1 = Wind1 + newweatherdata(i, 3) * 2.236936 / 24
        Next
        getdeepgroundtemperature()
        ' df grows with wind to the power 0.75: 0 mph gives 1.3, and 16 mph gives 1.3 + 0.62 × 8 =
        ' 6.26.
        df = 1.3 + 0.62 * (Wind1 ^ 0.75)
        ' These convert kg/m³ to lb/ft³, W/m·K to Btu/h·ft·°F and J/kg·K to Btu/lb·°F, so Ztstat
        ' is a diffusivity in ft²/h.
        Cfread = rowsoil * 0.06242796058
        Kpsoil = ksoil * 0.5781759824
        h = cpsoil * 0.000238845896627
        ' This is the surface coefficient over soil conductivity, per foot. It sets how closely
        ' the soil surface follows the air.
        statTimeCoeff = df / Kpsoil
        physterm = 2 / 3 * statamplitude * SumT / df
        ' statTempBaseTimeT is still 0 here, so this tests whether the starting hour's air
        ' temperature is below 0 °C. If it is, only half the solar term is added and the swing
        ' gets no solar share.
        If newweatherdata(starttime, 1) < statTempBaseTimeT Then
            statTempBaseTimeT = sumhum + 0.5 * SumT
            statydepth = (max - min) * 0.5
        Else
            statTempBaseTimeT = sumhum + SumT
            statydepth = (max - min) * 0.5 + 3 * SumT
        End If
        Dim Ztstat As Double
        Ztstat = Kpsoil / (h * Cfread)
        Dim alpha As Double
        ' 0.131 is half of 0.262 rad/h, the angular rate of a 24 h cycle (0.262 * 24 ≈ 2π). This
        ' makes alpha the inverse damping depth of the daily wave.
        alpha = (0.131 / Ztstat) ^ 0.5
        ' Only soil rows below the concrete are filled. If concbottom >= M nothing is set and
        ' soiltemp keeps its old value.
        For i = (concbottom + 1) To M
            ' Columns 1 to 11 are filled whatever the width of the grid.
            For j = 1 To 11
                ' When statTimeCoeff is large, the amplitude factor tends to exp(-alpha*y) and the
                ' Atan term tends to 0, so the surface tracks the air wave. A small value both
                ' shrinks and delays the wave.
                ydist = ylocation(i, j)
                ' The daily wave's amplitude decays as exp(-alpha*y) and its phase lags by
                ' alpha*y. ydist must use the same length unit as the diffusivity. The result is
                ' in °F until the next line.
                oldT(i, j) = statTempBaseTimeT + statydepth * (statTimeCoeff * Math.Exp(-1 * ydist * alpha) / ((statTimeCoeff + alpha) ^ 2 + alpha ^ 2) ^ 0.5) * Math.Sin(0.262 * starttime - ydist * alpha - Math.Atan(alpha / (statTimeCoeff + alpha)))

                ' This converts back to °C, the unit of the weather's air temperature column.
                oldT(i, j) = (oldT(i, j) - 32) / 1.8
            Next
            ' This is overwritten every row, and after the loop it holds row M, column 1.
            soiltemp = oldT(M, 1)

        Next
    End Sub
    ''' <summary>
    ''' deepgroundtemp is taken from the environment form's Tconc, not from the weather rows.
    ''' </summary>
    Public Sub getdeepgroundtemperature()
        Dim i As Integer
        Dim j As Integer = 0
        Dim sumTconc As Double
        ' Row 1 of Tconc is averaged over every column but the last. With a single column j stays
        ' 0 and the mean is NaN.
        For i = 0 To frmenvironment.Tconc.GetUpperBound(1) - 1
            sumTconc = sumTconc + frmenvironment.Tconc(1, i)
            j = j + 1
        Next
        sumTconc = sumTconc / j
        ' This is a linear fit on that mean, so a mean of 10 gives 0.83 × 10 + 3.7 = 12.0.
        deepgroundtemp = 0.83 * sumTconc + 3.7
    End Sub

End Class
