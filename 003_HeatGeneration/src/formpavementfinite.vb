' Runs an explicit finite-difference heat model of a concrete pavement on one or two subbase
' layers over subgrade, then charts temperature, maturity and strength, lists results, exports to
' Excel and animates temperature against depth. finitedifference copies the hourly weather and
' starts a BackgroundWorker whose DoWork reads the inputs of the forms under formtoc, builds the
' node grid, spins up the base and steps through the construction stages, then computes maturity
' and strength. All steps share the class-level node arrays and the step counter time, so the
' stage routines must run in DoWork's order. RunWorkerCompleted draws the results on the UI
' thread.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Threading
Imports System.ComponentModel
''' <summary>
''' Nearly all state lives in fields shared by the worker and the UI: DoWork writes them on a
''' thread-pool thread, and the animate and export buttons that read them stay disabled until
''' RunWorkerCompleted turns them back on.
''' </summary>
Public Class formpavementfinite
    Inherits System.Windows.Forms.Form
    Public stopprogressbar As Boolean
    ''' <summary>
    ''' A new worker is made for each run in finitedifference; stopthreadcalculate and
    ''' finishcalculations call CancelAsync on whichever one is current.
    ''' </summary>
    Private WithEvents backgroundCalculator As BackgroundWorker
    ''' <summary>
    ''' unit1 and unit2 turn a Celsius value into the display unit as value·unit1 + unit2 (1.8 and
    ''' 32 for US units, 1 and 0 otherwise); a and b are the strength coefficients, kept in MPa.
    ''' </summary>
    Dim unit1, unit2, a, b As Double
    ''' <summary>
    ''' Total thickness in metres of pavement plus subbase layers; the subgrade below is not
    ''' included.
    ''' </summary>
    Public y As Double
    Dim pavementthickness As Double
    Dim subbase1thickness As Double
    Dim subbase2thickness As Double
    ''' <summary>
    ''' Node indices, held as Double, of the last node in the pavement and in the first subbase; the
    ''' second-subbase index is set only when that layer is checked.
    ''' </summary>
    Dim pavementbottomnode As Double
    Dim subbase1bottomnode As Double
    Dim subgradethickness As Double
    Private subbase2bottomnode As Double
    ''' <summary>
    ''' Grid spacing in metres (0.0127, half an inch) inside each layer; subgrade nodes use 1 m
    ''' instead.
    ''' </summary>
    Public nodesize As Double
    ''' <summary>
    ''' Index of the deepest node, which is held at deepgroundtemp; it lies 15 subgrade nodes plus 2
    ''' beyond the layer node counts.
    ''' </summary>
    Public M As Double
    ''' <summary>
    ''' Time step in seconds (set to 5); each stored 5-minute sample spans 300 / deltatconc steps.
    ''' </summary>
    Public deltatconc As Double
    ''' <summary>
    ''' Step counter of the current run; it starts at 1 and grows by one per step across all stages,
    ''' and together with deltatconc it gives elapsed time.
    ''' </summary>
    Public time As Integer
    ''' <summary>
    ''' Hours since placement of the current step, set by singlevariables; it indexes the hourly
    ''' weather and drives the evaporation decay.
    ''' </summary>
    Private temptime As Double
    ''' <summary>
    ''' Number of days simulated, one less than the days of weather loaded; the stages share
    ''' totaltime·24 hours.
    ''' </summary>
    Public totaltime As Double
    ''' <summary>
    ''' Steps per stored 5-minute sample (60 when deltatconc is 5); numtimesform and numtimesform2
    ''' hold the same ratio for the later stages.
    ''' </summary>
    Public numtimes As Double
    Public numtimesform As Double
    Public numtimesform2 As Double
    ''' <summary>
    ''' Hour offset into the weather rows at which placement happens, from
    ''' generalcalcs.getstarttime.
    ''' </summary>
    Public starttime As Integer
    Public timeform As Double
    ''' <summary>
    ''' Step counts (time − 1) at which each stage ended, set by the stage routines and used by
    ''' singlevariables to rebuild elapsed hours.
    ''' </summary>
    Public timetoblanketon As Double
    Public timetoblanketoff As Double
    Public timetoformoff As Double
    ''' <summary>
    ''' Sample indices into Tinf reached at the end of each stage.
    ''' </summary>
    Public timechart As Double
    Public timechart2 As Double
    Public timechart3 As Double
    ''' <summary>
    ''' Time step of stage 1, kept apart from deltatconc so singlevariables counts stage-1 steps
    ''' with it; assignconstants sets both to 5.
    ''' </summary>
    Public originaldeltat As Double
    Public aftertimestep As Double
    ''' <summary>
    ''' Hours after placement at which the cure is applied and, for a blanket, removed; without a
    ''' blanket the removal time is 1,000,000 so it never falls within a run.
    ''' </summary>
    Public timeblanketon As Double
    Public timeblanketoff As Double
    Public blankettimestep As Double
    Public numtimesblanket As Double
    ''' <summary>
    ''' Hours each stage runs, from assignruntimesforconstructionstages; together they make
    ''' totaltime·24.
    ''' </summary>
    Dim beforeblanket As Double
    Dim afterblanket As Double
    Dim afterblanketremoval As Double
    Dim afterformremoval As Double
    ''' <summary>
    ''' Concrete conductivity in W/m·K before hydration scaling, and mix density in kg/m³ summed
    ''' from the mix masses.
    ''' </summary>
    Public kconc As Double
    Public rowconc As Double
    Dim subbase1k As Double
    Dim subbase1row As Double
    Dim subbase1cp As Double
    Dim subbase2k As Double
    Dim subbase2row As Double
    Dim subbase2cp As Double
    Dim subgradek As Double
    Dim subgradecp As Double
    Dim subgraderow As Double
    ''' <summary>
    ''' Fixed temperature in °C for the deepest node, from getdeepgroundtemperature.
    ''' </summary>
    Dim deepgroundtemp As Double
    Public alphaform As Double
    Public blanketk As Double
    Public blanketthick As Double
    Public blanketrow As Double
    Public blanketcp As Double
    Public formthickness As Double
    Public formk As Double
    Public formcp As Double
    Public formrow As Double
    ''' <summary>
    ''' Hydration inputs: Hu is heat per mass of cementitious material and E the activation energy,
    ''' used with R in calcteetc.
    ''' </summary>
    Public Hu As Double
    Public E As Double
    ''' <summary>
    ''' Reference temperature in °C for the equivalent-age factor in calcteetc; at this temperature
    ''' the factor is 1.
    ''' </summary>
    Private Const Tr As Single = 22.78
    ''' <summary>
    ''' Gas constant in J/mol·K.
    ''' </summary>
    Private Const R As Double = 8.314
    ''' <summary>
    ''' Hydration curve shape: alpha = alphau·exp(−(Tau/te)^Beta), with te the equivalent age in
    ''' hours.
    ''' </summary>
    Public Beta As Double
    Public Tau As Double
    Public alphau As Double
    ''' <summary>
    ''' Masses per m³ of cementitious material, water and aggregate, in kg; Wc sums cement and every
    ''' supplementary material.
    ''' </summary>
    Public Wc As Double
    Public Ww As Double
    Public Wa As Double
    ''' <summary>
    ''' Specific heats in J/kg·K of unhydrated cement and of water, mixed with aggregate Ca in
    ''' calckandCp.
    ''' </summary>
    Private Const Cc As Double = 1140
    Public Ca As Double
    Private Const Cw As Double = 4187
    Public cement As Double
    Public flyc As Double
    Public flyf As Double
    Public slag As Double
    Public silica As Double
    Public ultrafine As Double
    Public panelWc As Double
    Public panelWw As Double
    Public panelWa As Double
    Private Const panelCc As Double = 1140
    Public panelCa As Double
    Private Const panelCw As Double = 4187
    Public panelcement As Double
    Public panelflyc As Double
    Public panelflyf As Double
    Public panelslag As Double
    Public panelsilica As Double
    Public panelultrafine As Double
    Public latitude As Double
    Public longitude As Double
    Public LSM As Double
    Public startdate As Integer
    ''' <summary>
    ''' Current ambient temperature in °C and convection coefficient, refreshed every step by
    ''' singlevariables and the calcq routines.
    ''' </summary>
    Public Ts As Double
    Public h As Double
    Dim wind As Double
    ''' <summary>
    ''' Temperature fed to the sky longwave term; singlevariables sets it equal to Ts each step.
    ''' </summary>
    Public Tsapp As Double
    Public solar As Double
    ''' <summary>
    ''' Stefan–Boltzmann constant in W/m²·K⁴.
    ''' </summary>
    Private Const bolt As Double = 0.0000000567
    ''' <summary>
    ''' Sky emissivity and cloud fraction (0 to 1), set each step by singlevariables and
    ''' calcairemmissivity.
    ''' </summary>
    Public airemmisivity As Double
    Public cloudcoverfraction As Double
    Private currentday As Integer
    Dim sunrise As Double
    Dim sunset As Double
    Public watervaporpressure As Double
    Public humidity As Double
    ''' <summary>
    ''' Loop counter of the spin-up and stage loops; as a field, the For loops assign it directly.
    ''' </summary>
    Dim temp As Long
    ''' <summary>
    ''' Surface evaporation heat loss for the current step, and the largest evaporation rate seen
    ''' early in hydration, which goes to the plastic-shrinkage result.
    ''' </summary>
    Private qevaporation As Double
    Private maxEvaporation As Double
    ''' <summary>
    ''' Per-node geometry: deltay is the cell thickness, dy the distance term used in conductances,
    ''' ylocation the depth in metres from the concrete surface.
    ''' </summary>
    Public deltay(5), dy(5), ylocation(5) As Double
    ''' <summary>
    ''' Hourly weather rows; column 0 is solar radiation, 1 ambient temperature, 2 relative humidity
    ''' in percent, 3 wind speed in m/s.
    ''' </summary>
    Dim newweatherdata(337, 3) As Double
    ''' <summary>
    ''' First entry per day of the environment form's min/max table; fixed at 62 days and not
    ''' re-sized.
    ''' </summary>
    Dim newminandmax(61) As Double
    Public newclouddata(61) As Double
    ''' <summary>
    ''' Node arrays, re-sized in redimarrays: k and Cp per node; a0(i) the conductance between node
    ''' i and i+1; ap and ap1 the capacity terms of the previous and current step; te, sumte and
    ''' oldte equivalent age in hours; alpha hydration degree; Qtotal, Qlast and s released heat and
    ''' its rate; q the source per area; T(node, sample) the 5-minute history; oldT and newT the
    ''' current solution; baseoldT and basenewT the base spin-up; Tinf ambient, Gradient max−min,
    ''' maturity and compressstrength per sample.
    ''' </summary>
    Public k(5), Cp(5), a0(5), ap(5), ap1(5), te(5), sumte(5), oldte(5), alpha(5), Qtotal(5), Qlast(5), s(5), q(5), T(5, 5), oldT(5), newT(5), baseoldT(5), basenewT(5), Tinf(5), Gradient(), maturity(5, 5), compressstrength(5, 5) As Double
    ''' <summary>
    ''' Specific heat of hydrated cement in J/kg·K at the node being processed, 8.4·T + 339.
    ''' </summary>
    Public Ccef As Double
    Public freshtemp As Double
    Public soiltemp As Double
    ''' <summary>
    ''' Cure flags set by curing and the stage routines; blanketon decides whether node 1 takes part
    ''' in conduction.
    ''' </summary>
    Public formbeenremoved As Boolean
    Public specialcure As Boolean
    Public hasblanket As Boolean
    Public blanketon As Boolean
    Dim issurfacerough As Boolean
    Public usewidthform As Boolean
    Public usedepthform As Boolean
    Public curecompoundused As Boolean
    ''' <summary>
    ''' Stage number set by the stage routines (1 before cure, 2 under cure, 3 after blanket
    ''' removal); singlevariables picks its elapsed-time formula from it.
    ''' </summary>
    Public constructionstage As Integer
    ''' <summary>
    ''' Surface absorptivity and emissivity used once the cure is applied; curing sets them from the
    ''' chosen cure.
    ''' </summary>
    Public afterconcemm As Double
    Public afterconcabs As Double
    Public alphaconc As Double
    ''' <summary>
    ''' Starting values for a curing compound; getcurecolorproperties replaces them by type and
    ''' colour.
    ''' </summary>
    Dim cureemm As Single = 0.88
    Dim cureabs As Single = 0.7
    ''' <summary>
    ''' Surface properties for the sheet and blanket cures.
    ''' </summary>
    Const wetblanketemm As Single = 0.95
    Const wetblanketabs As Single = 0.65
    Const clearplasticemm As Single = 0.92
    Const clearplasticabs As Single = 0.6
    Const blackplasticemm As Single = 0.96
    Const blackplasticabs As Single = 0.65
    Public emmconc As Double
    ''' <summary>
    ''' Solar absorptivity and emissivity of the first subbase, used while it is the exposed surface
    ''' during the spin-up.
    ''' </summary>
    Dim subbase1solarabs As Double
    Dim subbase1emm As Double
    ''' <summary>
    ''' Absorptivity and emissivity of whatever is on top in the current stage.
    ''' </summary>
    Dim topsurfacealpha As Double
    Dim topsurfaceemm As Double
    ''' <summary>
    ''' Largest and smallest concrete temperature in °C over the run and the largest max−min
    ''' difference, set by showdata.
    ''' </summary>
    Public maximum As Double
    Public minimum As Double
    Public maxdiff As Double
    ''' <summary>
    ''' Frame timer of the depth animation; delaytimer gives a short pause before it starts.
    ''' </summary>
    Dim conctemptimer As New System.Timers.Timer
    ''' <summary>
    ''' Frame counter; each frame advances three 5-minute samples, 15 minutes of the run.
    ''' </summary>
    Dim temptimertime As Integer
    Dim tempanimationsteps As Integer
    Dim delaytimer As New System.Timers.Timer
    Dim timerdelay As Integer
    ''' <summary>
    ''' Largest concrete temperature per 5-minute sample, for the comparison chart.
    ''' </summary>
    Dim maxtemp() As Double
    Dim passedasr As Boolean
    ''' <summary>
    ''' Strength model coefficients: fcult the ultimate strength, taus and betas the equivalent-age
    ''' curve terms.
    ''' </summary>
    Dim fcult As Double
    Dim taus As Double
    Dim betas As Double
    Dim specused As String
    ''' <summary>
    ''' Starts a run on the UI thread: disables animate and export until RunWorkerCompleted
    ''' re-enables them, copies the weather for the current day count, and hands the computation to
    ''' a new BackgroundWorker so the form stays responsive.
    ''' </summary>
    Sub finitedifference()
        cmdanimatetemp.Enabled = False
        cmdexporttemperature.Enabled = False
        chtanimatetemp.Hide()
        Try


            ' Sized from the environment form's day count (24 rows per day) before getweatherdata
            ' copies into them.
            ReDim newweatherdata(24 * formtoc.frmenvironment.days, 3)
            ReDim newclouddata(formtoc.frmenvironment.days)

            getweatherdata()

            stopprogressbar = False
            'Show that the calculations are starting
            lblcalculating.Visible = True
            prgcalculating.Visible = True
            ' A fresh worker each run, so handlers added to a previous worker are not on this one.
            backgroundCalculator = New BackgroundWorker

            backgroundCalculator.WorkerReportsProgress = True
            backgroundCalculator.WorkerSupportsCancellation = True

            'assign the events to the backgroundCalculator
            AddHandler backgroundCalculator.DoWork, AddressOf backgroundcalculator_DoWork
            AddHandler backgroundCalculator.ProgressChanged, AddressOf backgroundCalculator_ProgressChanged
            AddHandler backgroundCalculator.RunWorkerCompleted, AddressOf backgroundCalculator_RunWorkerCompleted

            'run the calculation
            backgroundCalculator.RunWorkerAsync()
        Catch ex As NullReferenceException
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Asks the current worker to cancel; if no worker was made yet the NullReferenceException is
    ''' swallowed.
    ''' </summary>
    Sub stopthreadcalculate()
        Try
            backgroundCalculator.CancelAsync()
        Catch
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' When formtoc.frmGeneral.programclose is True the close is cancelled and the shared instance
    ''' is hidden, so its results remain; otherwise the form closes.
    ''' </summary>
    Private Sub frmpavementfinite_closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        If formtoc.frmGeneral.programclose = True Then
            e.Cancel = True
            formtoc.frmpavementfinite.Hide()
        Else
            e.Cancel = False
        End If
    End Sub
    ''' <summary>
    ''' Raised on the UI thread; the value comes from singlevariables as the percent of the run's
    ''' hours passed.
    ''' </summary>
    Public Sub backgroundCalculator_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles backgroundCalculator.ProgressChanged
        prgcalculating.Value = e.ProgressPercentage 'assign the value to the progress bar
    End Sub
    ''' <summary>
    ''' Returns to the input check form and clears the print button flag, which RunWorkerCompleted
    ''' sets again.
    ''' </summary>
    Private Sub cmdback_Click(sender As Object, e As EventArgs) Handles cmdback.Click
        Me.Hide()
        formtoc.frmGeneral.showprintbutton = False
        formtoc.frminputcheck.Show()
    End Sub
    Private Sub formpavementfinite_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' System.Timers.Timer raises Elapsed on thread-pool threads unless SynchronizingObject is
        ' set. The handlers draw on this form, so they are raised on its thread.
        AddHandler conctemptimer.Elapsed, New System.Timers.ElapsedEventHandler(AddressOf onconctemptimer)
        AddHandler delaytimer.Elapsed, New System.Timers.ElapsedEventHandler(AddressOf ondelaytimer)
        conctemptimer.SynchronizingObject = Me
        delaytimer.SynchronizingObject = Me
    End Sub
    ''' <summary>
    ''' Copies days·24 hourly rows of four columns, one cloud value and one min/max value per day,
    ''' and the site position from the environment form. newweatherdata and newclouddata must
    ''' already be sized to the day count, as finitedifference does, and newminandmax holds at most
    ''' 62 days.
    ''' </summary>
    Sub getweatherdata()
        Dim i, j As Integer
        For i = 0 To (formtoc.frmenvironment.days * 24 - 1)
            For j = 0 To 3
                newweatherdata(i, j) = formtoc.frmenvironment.newweatherdata(i, j)
            Next
        Next
        'cloudcover
        For i = 0 To (formtoc.frmenvironment.days - 1)
            newclouddata(i) = formtoc.frmenvironment.clouddata(i)
        Next
        For i = 0 To (formtoc.frmenvironment.days - 1)
            newminandmax(i) = formtoc.frmenvironment.newminandmaxes(0, i, 0)
        Next
        latitude = formtoc.frmenvironment.latitude
        longitude = formtoc.frmenvironment.longitude
        LSM = formtoc.frmenvironment.LSM
    End Sub
    ''' <summary>
    ''' Stores the day of year of the selected placement date.
    ''' </summary>
    Sub calcstartdayinjulian() 'TAKEN FROM SECTION 3.4.1 OF VALIDATION DOCUMENT
        startdate = formtoc.frmGeneral.MonthCalendar1.SelectionStart.DayOfYear

        If (DateTime.IsLeapYear(formtoc.frmGeneral.MonthCalendar1.SelectionStart.Year)) Then

        End If
    End Sub
    ''' <summary>
    ''' Per step: works out hours since placement, reports whole-hour progress, interpolates the
    ''' hourly weather linearly to that time, records ambient into Tinf, reads the day's cloud cover
    ''' and updates sky emissivity. It is called after time is advanced, so it readies the weather
    ''' for the next step.
    ''' </summary>
    Sub singlevariables()  'Selects wind, global solar radiation, ambient temperature (Ts) and ambient humidity based on time step
        Dim t1, t2, t3, t4, t5, t6, t7, t8, timeinterval, addstartday, addstartdaycontinuous As Double
        '************************************CalcTemp Time
        Select Case constructionstage
            Case 1
                ' Stage 1: every step so far used deltatconc; e.g. time 1440 with 5 s gives 2 h.
                temptime = time * deltatconc / 3600
            Case 2
                ' Later stages add their own steps to the stage-1 hours; stage 3 sums the blanket
                ' interval and the steps after removal.
                temptime = timetoblanketon * originaldeltat / 3600 + (time - timetoblanketon) * deltatconc / 3600
            Case 3
                temptime = timetoblanketon * originaldeltat / 3600 + (timetoblanketoff - timetoblanketon) * deltatconc / 3600 + (time - timetoblanketoff) * deltatconc / 3600
        End Select

        addstartdaycontinuous = temptime + starttime
        ' Day index from the placement hour: e.g. temptime 20 with starttime 8 gives 28 h, day 1.
        addstartday = CDec(Math.Truncate(addstartdaycontinuous * 1 / 24))
        ' Only on whole hours, so progress is reported once per 720 steps; e.g. temptime 36 of a
        ' 72 h run reports 50.
        If CDec(Math.Truncate(temptime)) = temptime Then
            backgroundCalculator.ReportProgress(CInt(temptime / (totaltime * 24) * 100))
        End If
        ' After the first hour the previous and current hourly rows bound the interval; with
        ' starttime 0 during the first hour both ends read the same row, giving a flat value.
        If Math.Truncate(time * deltatconc / 3600) + starttime > 0 Then
            t1 = newweatherdata(CInt(Math.Truncate(temptime) + starttime - 1), 1)
            t2 = newweatherdata(CInt(Math.Truncate(temptime) + starttime), 1)
            t3 = newweatherdata(CInt(Math.Truncate(temptime) + starttime - 1), 0)
            t4 = newweatherdata(CInt(Math.Truncate(temptime) + starttime), 0)
            t5 = newweatherdata(CInt(Math.Truncate(temptime) + starttime - 1), 2)
            t6 = newweatherdata(CInt(Math.Truncate(temptime) + starttime), 2)
            t7 = newweatherdata(CInt(Math.Truncate(temptime) + starttime - 1), 3)
            t8 = newweatherdata(CInt(Math.Truncate(temptime) + starttime), 3)
        Else
            t1 = newweatherdata(CInt(Math.Truncate(temptime) + starttime), 1)
            t2 = newweatherdata(CInt(Math.Truncate(temptime) + starttime), 1)
            t3 = newweatherdata(CInt(Math.Truncate(temptime) + starttime), 0)
            t4 = newweatherdata(CInt(Math.Truncate(temptime) + starttime), 0)
            t5 = newweatherdata(CInt(Math.Truncate(temptime) + starttime), 2)
            t6 = newweatherdata(CInt(Math.Truncate(temptime) + starttime), 2)
            t7 = newweatherdata(CInt(Math.Truncate(temptime) + starttime), 3)
            t8 = newweatherdata(CInt(Math.Truncate(temptime) + starttime), 3)
        End If

        'CALC AMBIENT TEMP, SOLAR RADIATION, HUMIDITY & WIND
        timeinterval = temptime - Math.Truncate(temptime)
        ' Linear interpolation within the hour: e.g. temptime 2.5 with starttime 8 reads rows 9
        ' and 10 at weight 0.5, so Ts is their mean.
        Ts = t1 + (t2 - t1) * timeinterval
        solar = t3 + (t4 - t3) * timeinterval
        humidity = (t5 + (t6 - t5) * timeinterval) / 100
        wind = t7 + (t8 - t7) * timeinterval
        Select Case constructionstage
            Case 1
                ' Ambient goes to the nearest 5-minute sample; CInt rounds, so about 60 steps
                ' around each sample write it and the last write stays.
                Tinf(CInt(time / numtimes)) = Ts
            Case 2
                Tinf(CInt(timechart + (time - timetoblanketon) / numtimesform)) = Ts
            Case 3
                Tinf(CInt(timechart2 + (time - timetoblanketoff) / numtimesform2)) = Ts
            Case 4
                Tinf(CInt(timechart3 + (time - timetoformoff) / numtimesform2)) = Ts
        End Select
        Tsapp = Ts
        ' Percent to fraction for the current day.
        cloudcoverfraction = newclouddata(addstartday) / 100
        calcairemmissivity()
    End Sub
    ''' <summary>
    ''' Sky emissivity from cloud cover and air vapour pressure: saturation pressure comes from one
    ''' fitted exponential above 0 °C and another at or below it, is scaled by 10 and multiplied by
    ''' humidity, then blended with cloud cover.
    ''' </summary>
    Sub calcairemmissivity()
        '*********************************AIR EMMISIVITY*****************************************
        Dim c1, c2, c3, c4, c5, c6, c7, c8, c9, c10, c11, c12, c13, satvaporpressure As Double
        Dim tempK As Double
        c1 = -5674.5359
        c2 = -0.521523058
        c3 = -0.009677843
        c4 = 0.00000062215701
        c5 = 0.0000000020747825
        c6 = -0.0000000000009484024
        c7 = 4.1635019
        c8 = -5800.2206
        c9 = -5.516256
        c10 = -0.048640239
        c11 = 0.000041764768
        c12 = -0.000000014452093
        c13 = 6.5459673
        tempK = Ts + 273.15
        If Ts > 0 Then
            satvaporpressure = Math.E ^ (c8 / tempK + c9 + c10 * tempK + c11 * tempK ^ 2 + c12 * tempK ^ 3 + c13 * Math.Log(tempK))
        Else
            satvaporpressure = Math.E ^ (c1 / tempK + c2 + c3 * tempK + c4 * tempK ^ 2 + c5 * tempK ^ 3 + c6 * tempK ^ 4 + c7 * Math.Log(tempK))
        End If
        satvaporpressure = satvaporpressure * 10
        watervaporpressure = humidity * satvaporpressure
        ' Cloud counts with emissivity 1 and the clear part follows 1.24·(e/T)^(1/7); e.g. cloud
        ' 0.4 gives 0.4 + 0.744·(e/T)^(1/7).
        airemmisivity = cloudcoverfraction + 1.24 * (1 - cloudcoverfraction) * (watervaporpressure / tempK) ^ (1 / 7)
    End Sub
    ''' <summary>
    ''' Sets qevaporation for the given surface node: within 24 h of placement it is latent heat
    ''' times an evaporation rate that decays with age, and 0 afterwards. It also tracks the largest
    ''' rate Escm for the results list.
    ''' </summary>
    Sub calcevaporativecooling(node As Integer)
        Dim eact, vpa, vpw, Escm, Lvw, density As Double
        If temptime < 24 Then

            '************EVAP COOE
            vpa = 0.61078 * Math.Exp(17.269 * oldT(node) / (oldT(node) + 237.3))
            vpw = 0.61078 * Math.Exp(17.269 * Ts / (Ts + 237.3))
            ' Wind in m/s is turned to mph by 2.236936292 for this rate.
            Escm = 0.0638 * (vpa - humidity * vpw) * (0.253 + 0.11055 * (0.868357 * wind * 2.236936292))
            ' maxEvaporation only counts while surface hydration alpha(2) is below 0.15·Ww/Wc,
            ' e.g. below 0.0675 for water–cement ratio 0.45; negative rates are clipped after this
            ' comparison, so they never set it.
            If Escm > maxEvaporation And alpha(2) < 0.15 * (Ww / Wc) Then maxEvaporation = Escm
            If Escm < 0 Then Escm = 0

            eact = 0.313 * (vpa - humidity * vpw) * (0.253 + 0.06 * wind)
            eact = eact * 1000 / 3600
            ' Scaled by 1000/3600 and damped by 0.7·exp(−(t/3.75)^1.5) with t in hours: 0.7 at
            ' placement, about 0.26 at 3.75 h and about 0.002 at 12 h.
            eact = eact * 0.7 * Math.Exp(-Math.Pow(temptime / 3.75, 1.5))

            ' Latent heat grows by 1.859 per °C of surface temperature.
            Lvw = 2500 + 1.859 * oldT(node)
            qevaporation = Lvw * eact
        Else : qevaporation = 0
        End If
    End Sub
    ''' <summary>
    ''' Builds a starting temperature guess for each base node from a damped daily sine: the first
    ''' day's weather gives mean and swing in °F plus mean solar and wind, and subgrade properties
    ''' are turned to US units to get the damping rate a. Each node's value falls off as
    ''' exp(−a·depth) with a phase lag and goes back to °C into baseoldT.
    ''' </summary>
    Sub calcsoiltempprofile()
        '**************************************CALCSOILTEMPPROFILE************************************
        Dim Tinfmax, Tinfmin, k, A2, Cp, period, Td, G0 As Double
        Dim taumax, taumin, Tm, a, t As Double
        Dim max, maxhour, min, minhour, i As Integer
        Dim n, Qo, Trm, Twm As Double
        Dim E, deltaT, depth, Fo As Double
        Dim surfaceemm, solarabs As Double
        n = 0
        Qo = 0
        Trm = 0
        Twm = 0


        Tinfmax = -1000
        max = 0
        Tinfmin = 1000
        min = 0
        Twm = 0
        ' Daily max, min and mean ambient in °F over the first 24 weather rows.
        For i = 0 To 23
            If newweatherdata(i, 1) * 1.8 + 32 > Tinfmax Then
                Tinfmax = newweatherdata(i, 1) * 1.8 + 32
                max = i
            End If
            If newweatherdata(i, 1) * 1.8 + 32 < Tinfmin Then
                Tinfmin = newweatherdata(i, 1) * 1.8 + 32
                min = i
            End If
            Twm = Twm + (newweatherdata(i, 1) * 1.8 + 32) / 24
        Next

        n = 0
        For i = 0 To 23
            n = n + newweatherdata(i, 0) * 0.3169983305 / 3.68 / 24 / 24 'SELECTS THE IRRADIANCE PROFILE FOR THE PARTICULAR DAY OF ANALYSIS DIVIDES BY 3.68 TO GET KCAL/M2/DAY THEN DIVIDES BY 24 TO GET KCAL/M2/H THEN DIVIDES BY 24 TO GET KCAL/M2/S
        Next

        Qo = 0
        For i = 0 To 23
            Qo = Qo + newweatherdata(i, 3) * 2.236936 / 24 'CONVERTS M/S TO MPH AND GETS DAILY WIND VELOCITIES
        Next

        ' deepgroundtemp must exist before the spin-up pins the deepest node to it.
        getdeepgroundtemperature()

        ' Surface transfer term from mean wind in mph; e.g. 4 mph gives 1.3 + 0.62·2.83 ≈ 3.05.
        surfaceemm = 1.3 + 0.62 * Qo ^ 0.75
        ' Subgrade density to lb/ft³, conductivity to Btu/h·ft·°F and heat capacity to Btu/lb·°F,
        ' so Fo is a diffusivity in ft²/h.
        A2 = subgraderow * 0.06242796058
        k = subgradek * 0.5781759824
        Cp = subgradecp * 0.000238845896627
        Trm = surfaceemm / k
        solarabs = 2 / 3 * subbase1solarabs * n / surfaceemm
        If newweatherdata(starttime, 1) < Tm Then
            Tm = Twm + (0.5 * n)
            Td = (Tinfmax - Tinfmin) / 2
        Else
            Tm = Twm + n
            Td = (Tinfmax - Tinfmin) / 2 + 3 * n
        End If

        Fo = k / (Cp * A2)
        ' Damping rate a = √(0.131/Fo); 0.131 is half of the 0.262 rad/h daily angular frequency
        ' (2π/24) used in the sine below.
        a = (0.131 / Fo) ^ 0.5

        For i = pavementbottomnode + 1 To M
            deltaT = ylocation(i) - pavementthickness 'DISTANCE FROM PAVEMENT BOTTOM
            ' Depth below the pavement bottom sets decay and lag; the phase starts from the start
            ' hour times 0.262, e.g. starttime 8 gives 2.1 rad, less depth·a and the fixed lag
            ' atan(a/(Trm + a)).
            baseoldT(i) = Tm + (Td * (Trm * Math.Exp(-1 * deltaT * a) / ((Trm + a) ^ 2 + (a) ^ 2) ^ 0.5) * Math.Sin(0.262 * starttime - deltaT * a - Math.Atan(a / (Trm + a))))
            baseoldT(i) = (baseoldT(i) - 32) / 1.8 'State A (67)
        Next
    End Sub
    ''' <summary>
    ''' Averages row 1 of the environment form's Tconc over all but its last column and maps it to
    ''' 0.83·mean + 3.7; e.g. a mean of 20 gives 20.3. With a single column hourcount stays 0 and
    ''' the result is not a number.
    ''' </summary>
    Sub getdeepgroundtemperature()
        '*********************************GETDEEPGROUNDTEMPERAUTRE**********************************
        Dim hourcount, m, Tdeepground As Integer
        Dim Tdeepgroundtp As Double

        hourcount = 0
        For m = 0 To formtoc.frmenvironment.Tconc.GetUpperBound(1) - 1
            Tdeepgroundtp = Tdeepgroundtp + formtoc.frmenvironment.Tconc(1, m)
            hourcount = hourcount + 1
        Next

        Tdeepgroundtp = Tdeepgroundtp / hourcount

        deepgroundtemp = 0.83 * Tdeepgroundtp + 3.7
    End Sub
    ''' <summary>
    ''' Runs every check, showing one message per failure, so several messages can appear; returns
    ''' False if any check failed and True otherwise.
    ''' </summary>
    Function checkinputs() As Boolean
        Dim inputsvalid As Boolean
        inputsvalid = True
        If formtoc.frmmixtureproportioninputs.coarseaggregatecontent = 0 Then MsgBox("You chose the fresh placement temperature to be 0. Please Re-enter the fresh concrete temperature.") : inputsvalid = False
        If formtoc.frmconstructioninputs.removalage = 0 Then MsgBox("You chose the form removal age to be 0.  Please Re-enter the form removal age.") : inputsvalid = False
        If formtoc.frmmixtureproportioninputs.cementcontent = 0 Then MsgBox("You chose the cement content to be 0. Please Re-enter the cement content.") : inputsvalid = False
        If formtoc.frmmixtureproportioninputs.watercontent = 0 Then MsgBox("You chose the water content to be 0. Please Re-enter the water content.") : inputsvalid = False
        If formtoc.frmmixtureproportioninputs.coarseaggregatecontent = 0 Then MsgBox("You chose the coarse aggregate content to be 0. Please Re-enter the coarse aggregate content.") : inputsvalid = False
        If formtoc.frmmixtureproportioninputs.fineaggregatecontent = 0 Then MsgBox("You chose the fine aggregate content to be 0. Please Re-enter the fine aggregate content.") : inputsvalid = False
        If formtoc.frmmaterialinputs.C3S = 0 Or formtoc.frmmaterialinputs.C2S = 0 Or formtoc.frmmaterialinputs.C3A < 0 Or formtoc.frmmaterialinputs.C4AF < 0 Or formtoc.frmmaterialinputs.SO3 < 0 Or formtoc.frmmaterialinputs.freeCaO < 0 Or formtoc.frmmaterialinputs.MgO < 0 Then MsgBox("You have an invalid Chemical/Physical Property.  Please Re-enter the Chemical/Physical Properties.") : inputsvalid = False
        If formtoc.frmmaterialinputs.actenergy = 0 Or formtoc.frmmaterialinputs.beta = 0 Or formtoc.frmmaterialinputs.tau = 0 Or formtoc.frmmaterialinputs.alpha <= 0 Or formtoc.frmmaterialinputs.alpha > 1 Or formtoc.frmmaterialinputs.hu <= 0 Then MsgBox("You have an invalid hydration parameter.  Please Re-enter the hydration parameters.") : inputsvalid = False
        Return inputsvalid
    End Function
    ''' <summary>
    ''' Reads all inputs in dependency order: curing sets cure and blanket properties, deltatconc
    ''' and blankettimestep exist before assignstarttime divides by them, and calcrowconc and
    ''' assigndimensions fill the masses and grid that calckandCp later uses.
    ''' </summary>
    Sub assignconstants()
        Dim temptime1, temptime2 As Double
        calcstartdayinjulian()
        If formtoc.frmGeneral.unittype = 1 Then 'US UNITS
            unit1 = 1.8
            unit2 = 32
        Else
            unit1 = 1
            unit2 = 0
        End If

        ' 5 s steps; emissivity 0.88 and absorptivity 0.55 are the bare-concrete surface values
        ' before any cure.
        deltatconc = 5
        alphaconc = 0.55
        emmconc = 0.88

        curing()

        blankettimestep = deltatconc
        ' 300 s per stored sample over the step: 60 when deltatconc is 5.
        numtimesblanket = 300 / blankettimestep
        numtimesform2 = numtimesblanket
        originaldeltat = deltatconc
        calcrowconc()
        assigndimensions()
        assignbottomproperties()
        assignhydration()

        If formtoc.frmGeneral.unittype = 1 Then
            ' Placement temperature is kept in °C internally; e.g. 77 °F becomes 25 °C.
            freshtemp = (formtoc.frmconstructioninputs.placementtemp - 32) / 1.8
        Else
            freshtemp = formtoc.frmconstructioninputs.placementtemp
        End If

        assignstarttime()

        ' Whole hours only; a fractional delay is dropped.
        timeblanketon = Math.Truncate(formtoc.frmconstructioninputs.nudtimedelay.Value)

        ' Only a blanket is removed; other cures get a removal time far beyond any run, so stage 3
        ' gets no hours.
        If formtoc.frmconstructioninputs.cbopavementcure.Text = "Blanket" Then
            timeblanketoff = Math.Truncate(formtoc.frmconstructioninputs.nudcureremoval.Value)
        Else : timeblanketoff = 1000000
        End If

        timeblanketon = Math.Truncate(formtoc.frmconstructioninputs.nudtimedelay.Value)
        getstrengthcoefficients()
    End Sub
    Sub getstrengthcoefficients()
        If formtoc.frmGeneral.unittype = 1 Then 'US UNITS
            ' US a and b are given in psi and scaled to MPa; compressivestrength scales the
            ' strength back to psi.
            a = formtoc.frmmechanicalproperties.a / 145.038
            b = formtoc.frmmechanicalproperties.b / 145.038
        Else
            a = formtoc.frmmechanicalproperties.a
            b = formtoc.frmmechanicalproperties.b
        End If

        ' Equivalent-age strength coefficients are used as entered.
        fcult = formtoc.frmmechanicalproperties.nudfult.Value
        taus = formtoc.frmmechanicalproperties.nudtaus.Value
        betas = formtoc.frmmechanicalproperties.nudbetas.Value
    End Sub
    ''' <summary>
    ''' Sets cureemm and cureabs: the two curing-compound types use fixed values and other cures
    ''' take them from the chosen colour; a colour outside the list leaves the previous values.
    ''' </summary>
    Private Sub getcurecolorproperties()
        If formtoc.frmconstructioninputs.cbopavementcure.Text = "Single Coat Curing Compound" Then
            cureemm = 0.65
            cureabs = 0.55
        Else
            If formtoc.frmconstructioninputs.cbopavementcure.Text = "Double Coat Curing Compound" Then
                cureemm = 0.65
                cureabs = 0.52
            Else 'calculate absorptivity and emmisivity based on the cure color they chose
                Select Case formtoc.frmconstructioninputs.cbocuremethodcolor.Text
                    Case "Light Gray"
                        cureemm = 0.85
                        cureabs = 0.7
                    Case "Dark Gray"
                        cureemm = 0.85
                        cureabs = 0.8
                    Case "White"
                        cureemm = 0.7
                        cureabs = 0.35
                    Case "Yellow"
                        cureemm = 0.75
                        cureabs = 0.5
                    Case "Silver"
                        cureemm = 0.7
                        cureabs = 0.25
                    Case "Black"
                        cureemm = 0.9
                        cureabs = 0.9
                End Select
            End If
        End If
    End Sub
    ''' <summary>
    ''' Resets the cure flags, then sets the surface properties used after the cure goes on and, for
    ''' a blanket, the layer that becomes node 1. None and Monomolecular Compound keep bare-concrete
    ''' values and zero blanket properties.
    ''' </summary>
    Sub curing()
        specialcure = False
        hasblanket = False
        curecompoundused = False
        afterconcemm = emmconc
        afterconcabs = alphaconc
        getcurecolorproperties()
        Select Case formtoc.frmconstructioninputs.cbopavementcure.Text
            Case "None"
                blanketthick = 0
                blanketcp = 0
                blanketk = 0
            Case "Monomolecular Compound"
                blanketthick = 0
                blanketcp = 0
                blanketk = 0
            Case "Single Coat Curing Compound" 'SPECIAL CURE
                specialcure = True
                afterconcemm = cureemm
                afterconcabs = cureabs
                curecompoundused = True
            Case "Double Coat Curing Compound"  'SPECIAL CURE
                specialcure = True
                afterconcemm = cureemm
                afterconcabs = cureabs
                curecompoundused = True
            Case "Clear Plastic Sheeting"  'SPECIALCURE
                specialcure = True
                afterconcemm = clearplasticemm
                afterconcabs = clearplasticabs
            Case "Black Plastic Sheeting"  'SPECIALCURE
                specialcure = True
                afterconcemm = blackplasticemm
                afterconcabs = blackplasticabs
            Case "Blanket"  'SPECIALCURE
                specialcure = True
                afterconcemm = wetblanketemm
                afterconcabs = wetblanketabs
                hasblanket = True
                blanketthick = 0.02
                If formtoc.frmGeneral.unittype = 1 Then
                    ' Blanket conductivity is thickness over R-value; 5.674465899 turns a US
                    ' R-value to SI, e.g. R 2 gives 0.02/2·5.674 ≈ 0.057 W/m·K.
                    blanketk = blanketthick / formtoc.frmconstructioninputs.nudrvalue.Value * 5.674465899
                Else
                    blanketk = blanketthick / formtoc.frmconstructioninputs.nudrvalue.Value
                End If
                blanketrow = 320
                blanketcp = 2000

        End Select
    End Sub
    ''' <summary>
    ''' Fixed density (kg/m³), conductivity (W/m·K), specific heat (J/kg·K) and, for the first
    ''' subbase only, surface absorptivity and emissivity per subbase type; subgrade values come
    ''' from the dimensions form. A type outside the list leaves the previous values.
    ''' </summary>
    Sub assignbottomproperties()
        Select Case formtoc.frmpavementdimensions.cbosubbase1type.Text
            Case "Asphalt Concrete"
                subbase1row = 2302
                subbase1k = 1.38
                subbase1cp = 1047
                subbase1solarabs = 0.93
                subbase1emm = 0.93
            Case "Cement Stabilized"
                subbase1row = 2102
                subbase1k = 0.985
                subbase1cp = 985
                subbase1solarabs = 0.65
                subbase1emm = 0.9
            Case "Asphalt Stabilized"
                subbase1row = 2002
                subbase1k = 0.865
                subbase1cp = 1025
                subbase1solarabs = 0.9
                subbase1emm = 0.9
            Case "Granular"
                subbase1row = 2066
                subbase1k = 1.59
                subbase1cp = 1214
                subbase1solarabs = 0.8
                subbase1emm = 0.9
            Case "Existing Concrete (Bonded Overlay)"
                subbase1row = 2403
                subbase1k = 2.7
                subbase1cp = 921
                subbase1solarabs = 0.55
                subbase1emm = 0.92
        End Select

        Select Case formtoc.frmpavementdimensions.cbosubbase2type.Text
            Case "Asphalt Concrete"
                subbase2row = 2302
                subbase2k = 1.38
                subbase2cp = 1047
            Case "Cement Stabilized"
                subbase2row = 2102
                subbase2k = 0.985
                subbase2cp = 985
            Case "Asphalt Stabilized"
                subbase2row = 2002
                subbase2k = 0.865
                subbase2cp = 1025
            Case "Granular"
                subbase2row = 2066
                subbase2k = 1.59
                subbase2cp = 1214
            Case "Existing Concrete (Bonded Overlay)"
                subbase2row = 2403
                subbase2k = 2.7
                subbase2cp = 921
        End Select
        subgradek = formtoc.frmpavementdimensions.subgradek
        subgradecp = formtoc.frmpavementdimensions.subgradecp
        subgraderow = formtoc.frmpavementdimensions.subgraderow
    End Sub
    Sub assignhydration()
        E = formtoc.frmmaterialinputs.actenergy
        Beta = formtoc.frmmaterialinputs.beta
        Tau = formtoc.frmmaterialinputs.tau
        alphau = formtoc.frmmaterialinputs.alpha
        Hu = formtoc.frmmaterialinputs.hu
    End Sub
    ''' <summary>
    ''' starttime comes from the placement time text; totaltime is one day less than the weather
    ''' days, e.g. 4 days of weather run 3 days.
    ''' </summary>
    Sub assignstarttime()
        Dim generalp As generalcalcs = New generalcalcs
        starttime = generalp.getstarttime(formtoc.frmGeneral.cboplacementtime.Text)
        numtimes = 300 / deltatconc
        numtimesform = 300 / blankettimestep
        totaltime = (formtoc.frmenvironment.days - 1)
    End Sub
    ''' <summary>
    ''' Mix masses per m³ in kg and thermal inputs in SI: US masses in lb/yd³ are scaled by
    ''' 0.5932764, conductivity by 1.729577206 from Btu/h·ft·°F and aggregate heat capacity by
    ''' 4186.8 from Btu/lb·°F. rowconc sums all masses, e.g. 300 cement, 150 water and 1900
    ''' aggregate give 2350 kg/m³.
    ''' </summary>
    Sub calcrowconc()
        '**********************************CALCROWCONC***********************************************
        Dim conversion1, conversion2, agg1, agg2 As Double

        If formtoc.frmGeneral.unittype = 1 Then
            conversion1 = 1.729577206
            conversion2 = 4186.8
        Else
            conversion1 = 1
            conversion2 = 1
        End If

        If formtoc.frmGeneral.unittype = 1 Then
            cement = formtoc.frmmixtureproportioninputs.cementcontent * 0.5932764
        Else
            cement = formtoc.frmmixtureproportioninputs.cementcontent
        End If

        If formtoc.frmGeneral.unittype = 1 Then
            Ww = formtoc.frmmixtureproportioninputs.watercontent * 0.5932764
        Else
            Ww = formtoc.frmmixtureproportioninputs.watercontent
        End If

        If formtoc.frmGeneral.unittype = 1 Then
            agg1 = formtoc.frmmixtureproportioninputs.coarseaggregatecontent * 0.5932764
        Else
            agg1 = formtoc.frmmixtureproportioninputs.coarseaggregatecontent
        End If

        If formtoc.frmGeneral.unittype = 1 Then
            agg2 = formtoc.frmmixtureproportioninputs.fineaggregatecontent * 0.5932764
        Else
            agg2 = formtoc.frmmixtureproportioninputs.fineaggregatecontent
        End If

        Wa = agg1 + agg2
        Ca = formtoc.frmmaterialinputs.nudaggregateCp.Value * conversion2
        kconc = formtoc.frmmaterialinputs.nudconcretek.Value * conversion1

        'from mixtureproportioninputs form, get the weights right
        If formtoc.frmmixtureproportioninputs.classccontent = 0 Then
            flyc = 0
        Else
            If formtoc.frmGeneral.unittype = 1 Then
                flyc = formtoc.frmmixtureproportioninputs.classccontent * 0.5932764
            Else
                flyc = formtoc.frmmixtureproportioninputs.classccontent
            End If
        End If

        If formtoc.frmmixtureproportioninputs.classfcontent = 0 Then
            flyf = 0
        Else
            If formtoc.frmGeneral.unittype = 1 Then
                flyf = formtoc.frmmixtureproportioninputs.classfcontent * 0.5932764
            Else
                flyf = formtoc.frmmixtureproportioninputs.classfcontent
            End If
        End If

        If formtoc.frmmixtureproportioninputs.slagcontent = 0 Then
            slag = 0
        Else
            If formtoc.frmGeneral.unittype = 1 Then
                slag = formtoc.frmmixtureproportioninputs.slagcontent * 0.5932764
            Else
                slag = formtoc.frmmixtureproportioninputs.slagcontent
            End If
        End If

        If formtoc.frmmixtureproportioninputs.silicafumecontent = 0 Then
            silica = 0
        Else
            If formtoc.frmGeneral.unittype = 1 Then
                silica = formtoc.frmmixtureproportioninputs.silicafumecontent * 0.5932764
            Else
                silica = formtoc.frmmixtureproportioninputs.silicafumecontent
            End If
        End If

        If formtoc.frmmixtureproportioninputs.ultrafinecontent = 0 Then
            ultrafine = 0
        Else
            If formtoc.frmGeneral.unittype = 1 Then
                ultrafine = formtoc.frmmixtureproportioninputs.ultrafinecontent * 0.5932764
            Else
                ultrafine = formtoc.frmmixtureproportioninputs.ultrafinecontent
            End If
        End If

        Wc = cement + flyc + flyf + slag + silica + ultrafine
        rowconc = (Wc + Ww + Wa) ' KG/M3
    End Sub
    ''' <summary>
    ''' Converts layer thicknesses to metres and lays out node indices. With a 10 in pavement and a
    ''' 6 in subbase, 20 spacings make pavementbottomnode 22, 12 more make subbase1bottomnode 34,
    ''' and M = 20 + 12 + 0 + 2 + 15 = 49.
    ''' </summary>
    Sub assigndimensions()
        Dim tp As Double
        nodesize = 0.0127
        If formtoc.frmGeneral.unittype = 1 Then
            pavementthickness = formtoc.frmpavementdimensions.nudpavementthickness.Value * 0.0254
            subbase1thickness = formtoc.frmpavementdimensions.nudsubbase1thickness.Value * 0.0254

            If formtoc.frmpavementdimensions.chksecondsubbase.Checked = True Then
                subbase2thickness = formtoc.frmpavementdimensions.nudsubbase2thickness.Value * 0.0254
            Else : subbase2thickness = 0
            End If
            y = pavementthickness + subbase1thickness + subbase2thickness
        Else
            pavementthickness = formtoc.frmpavementdimensions.nudpavementthickness.Value / 1000
            subbase1thickness = formtoc.frmpavementdimensions.nudsubbase1thickness.Value / 1000
            If formtoc.frmpavementdimensions.chksecondsubbase.Checked = True Then
                subbase2thickness = formtoc.frmpavementdimensions.nudsubbase2thickness.Value / 1000
            Else : subbase2thickness = 0
            End If
            y = pavementthickness + subbase1thickness + subbase2thickness
        End If
        ' Node 0 holds ambient and node 1 the blanket, then 15 subgrade nodes follow the layers;
        ' truncation drops any remainder below a full spacing, and constantarrays puts it into the
        ' layer's end cells.
        M = CInt(Math.Truncate(pavementthickness / nodesize) + Math.Truncate(subbase1thickness / nodesize) + Math.Truncate(subbase2thickness / nodesize)) + 2 + 15
        pavementbottomnode = CInt(Math.Truncate(pavementthickness / nodesize) + 2)
        subbase1bottomnode = CInt(Math.Truncate(subbase1thickness / nodesize)) + pavementbottomnode
        If formtoc.frmpavementdimensions.chksecondsubbase.Checked = True Then
            subbase2bottomnode = CInt(Math.Truncate(subbase2thickness / nodesize)) + subbase1bottomnode
        End If
    End Sub
    ''' <summary>
    ''' Sizes every node array to M and every history array to the run's 5-minute samples, e.g.
    ''' totaltime 3 gives 864 samples and T columns 0 to 864. ReDim clears the arrays, so it runs
    ''' before constantarrays and the spin-up.
    ''' </summary>
    Sub redimarrays()
        '***************************REDIMARRAYS*************************
        Dim timesteps As Integer
        timesteps = totaltime * 24 * 3600 / 300
        ' Tinf also takes the base spin-up's samples, up to (24 + starttime)·12, which is more
        ' than a one-day run holds; the main run writes over them.
        ReDim deltay(M), dy(M), k(M), Cp(M), a0(M + 1), ap(M + 1), ap1(M + 1), te(M), sumte(M), oldte(M), alpha(M), Qtotal(M), Qlast(M), s(M), q(M), T(M + 1, timesteps), oldT(M + 1), newT(M + 1), baseoldT(M + 1), basenewT(M + 1), Tinf(Math.Max(timesteps, (24 + starttime) * 12)), Gradient(timesteps), ylocation(M), maturity(M + 1, timesteps), compressstrength(M + 1, timesteps)
    End Sub
    ''' <summary>
    ''' Builds cell sizes and depths. Interior cells are one spacing with dy half of it, and each
    ''' layer's end cells share the leftover. For a 0.254 m pavement with bottom node 22, deltay(2)
    ''' = (0.254 − 0.0127·19)/2 = 0.00635, nodes 3 to 21 carry 0.0127 each, and the cells add up to
    ''' 0.254.
    ''' </summary>
    Sub constantarrays()
        Dim ii As Integer
        Dim location As Double
        deltay(0) = 0
        dy(0) = 0
        deltay(1) = blanketthick
        dy(1) = deltay(1)
        deltay(2) = (pavementthickness - nodesize * (pavementbottomnode - 3)) / 2
        dy(2) = deltay(2)
        For ii = 3 To pavementbottomnode - 1
            deltay(ii) = nodesize
            dy(ii) = deltay(ii) / 2
        Next
        ' The bottom pavement half-cell repeats the top one.
        deltay(pavementbottomnode) = deltay(2)
        dy(pavementbottomnode) = dy(2)
        deltay(pavementbottomnode + 1) = (subbase1thickness - (subbase1bottomnode - pavementbottomnode - 1) * nodesize) / 2
        dy(pavementbottomnode + 1) = deltay(pavementbottomnode + 1) / 2
        For ii = pavementbottomnode + 2 To subbase1bottomnode
            deltay(ii) = nodesize
            dy(ii) = deltay(ii) / 2
        Next
        ' Replaces the full spacing the loop just gave the last subbase node with the end-cell
        ' size.
        deltay(subbase1bottomnode) = deltay(pavementbottomnode + 1)
        dy(subbase1bottomnode) = deltay(subbase1bottomnode)

        Dim tp As Integer
        If formtoc.frmpavementdimensions.chksecondsubbase.Checked Then
            deltay(subbase1bottomnode + 1) = (subbase2thickness - (subbase2bottomnode - subbase1bottomnode - 1) * nodesize) / 2
            dy(subbase1bottomnode + 1) = deltay(subbase1bottomnode + 1) / 2
            For ii = subbase1bottomnode + 2 To subbase2bottomnode
                deltay(ii) = nodesize
                dy(ii) = deltay(ii) / 2
            Next
            deltay(subbase2bottomnode) = deltay(subbase1bottomnode + 1)
            dy(subbase2bottomnode) = deltay(subbase1bottomnode + 1)
            tp = subbase2bottomnode
        Else : tp = subbase1bottomnode
        End If

        ' Subgrade cells are 1 m thick, 15 of them below the layers, and the deepest node's dy is
        ' the full 1 m.
        deltay(tp + 1) = 1
        dy(tp + 1) = deltay(tp + 1) / 2
        For ii = tp + 2 To M
            deltay(ii) = deltay(tp + 1)
            dy(ii) = deltay(ii) / 2
        Next
        deltay(M) = deltay(tp + 1)
        dy(M) = deltay(tp + 1)
        location = 0
        ' Depth of each node from the concrete surface (node 2 at 0): each step adds the dy of
        ' both neighbours, e.g. node 3 at 0.00635 + 0.00635 = 0.0127; after a layer's last node
        ' only the next node's dy is added.
        For ii = 2 To M - 1
            ylocation(ii) = location
            If ii = pavementbottomnode Or ii = subbase1bottomnode Or ii = tp Then
                location = dy(ii + 1) + location
            Else
                location = dy(ii) + dy(ii + 1) + location
            End If
        Next
        ylocation(M) = location
    End Sub
    ''' <summary>
    ''' Sets the starting profile: nodes 0 and 1 at ambient, concrete at placement temperature, base
    ''' at the spin-up result. Qtotal and oldte are cleared here because the spin-up's calcteetc
    ''' call already added to them from concrete at 0 °C.
    ''' </summary>
    Sub initializearrays()
        Dim ipp As Integer
        oldT(0) = Ts
        newT(0) = Ts
        T(0, 0) = Ts

        oldT(1) = Ts
        newT(1) = Ts
        T(1, 0) = Ts
        For ipp = 2 To pavementbottomnode
            Qtotal(ipp) = 0
            oldT(ipp) = freshtemp
            newT(ipp) = freshtemp
            T(ipp, 0) = freshtemp
            oldte(ipp) = 0
        Next
        For ipp = pavementbottomnode + 1 To M
            oldT(ipp) = basenewT(ipp)
            newT(ipp) = basenewT(ipp)
            T(ipp, 0) = basenewT(ipp)
        Next
    End Sub
    ''' <summary>
    ''' Capacity term rho·Cp·deltay/deltatconc for every node with its layer's density, e.g. 2400,
    ''' 1000, 0.0127 m and 5 s give 6096; calcap copies it into ap, so it must run before the first
    ''' calcap.
    ''' </summary>
    Sub initializeap1()
        Dim ipp As Integer
        ap1(1) = blanketrow * Cp(1) * deltay(1) / deltatconc
        For ipp = 2 To pavementbottomnode
            ap1(ipp) = rowconc * Cp(ipp) * deltay(ipp) / deltatconc
        Next
        For ipp = (pavementbottomnode + 1) To subbase1bottomnode
            ap1(ipp) = subbase1row * Cp(ipp) * deltay(ipp) / deltatconc
        Next
        If formtoc.frmpavementdimensions.chksecondsubbase.Checked Then
            For ipp = (subbase1bottomnode + 1) To subbase2bottomnode
                ap1(ipp) = subbase2row * Cp(ipp) * deltay(ipp) / deltatconc
            Next
            For ipp = (subbase2bottomnode + 1) To M
                ap1(ipp) = subgraderow * Cp(ipp) * deltay(ipp) / deltatconc
            Next
        Else
            For ipp = (subbase1bottomnode + 1) To M
                ap1(ipp) = subgraderow * Cp(ipp) * deltay(ipp) / deltatconc
            Next
        End If
    End Sub
    ''' <summary>
    ''' Refreshes node properties each step: blanket values at node 1, concrete conductivity falling
    ''' from 1.33·kconc at alpha 0 to kconc at alpha 1, and concrete specific heat as a
    ''' mass-weighted blend of hydrated cement, unhydrated cement, aggregate and water; base layers
    ''' stay constant.
    ''' </summary>
    Sub calckandCp()
        Dim iCp As Integer
        Dim rowcfract As Single
        rowcfract = 0.7
        k(1) = blanketk
        Cp(1) = blanketcp
        For iCp = 2 To pavementbottomnode
            k(iCp) = kconc * (1.33 - 0.33 * alpha(iCp))
            Ccef = (8.4 * oldT(iCp) + 339)

            ' e.g. at 20 °C Ccef is 507; with alpha 0.5, Wc 350, Wa 1850, Ww 160 and Ca 900:
            ' (175·507 + 175·1140 + 1850·900 + 160·4187)/2360 ≈ 1112 J/kg·K.
            Cp(iCp) = 1 / rowconc * (Wc * alpha(iCp) * Ccef + Wc * (1 - alpha(iCp)) * Cc + Wa * Ca + Ww * Cw)
        Next
        For iCp = pavementbottomnode + 1 To subbase1bottomnode
            k(iCp) = subbase1k
            Cp(iCp) = subbase1cp
        Next
        If formtoc.frmpavementdimensions.chksecondsubbase.Checked Then
            For iCp = subbase1bottomnode + 1 To subbase2bottomnode
                k(iCp) = subbase2k
                Cp(iCp) = subbase2cp
            Next
        End If
        If formtoc.frmpavementdimensions.chksecondsubbase.Checked Then
            For iCp = subbase2bottomnode + 1 To M
                k(iCp) = subgradek
                Cp(iCp) = subgradecp
            Next
        Else
            For iCp = subbase1bottomnode + 1 To M
                k(iCp) = subgradek
                Cp(iCp) = subgradecp
            Next
        End If
    End Sub
    ''' <summary>
    ''' Conductance a0(i) between node i and i+1 as 1/(dy(i)/k(i) + dy(i+1)/k(i+1)), two
    ''' half-resistances in series; e.g. concrete with dy 0.00635 and k 2 on both sides gives 157.5.
    ''' Node 1 and each layer's last node use one resistance only, node 1 drops out unless a blanket
    ''' is on, and both ends get 0.
    ''' </summary>
    Sub calca0()
        Dim iaa As Integer
        Dim cell1, cell2 As Double
        For iaa = 1 To M - 1
            Try
                cell1 = (dy(iaa) / k(iaa))
                cell2 = (dy(iaa + 1) / k(iaa + 1))
            Catch ex As DivideByZeroException
                MsgBox("You are dividing by zero in a0")
            Finally
                If cell1 = 0 And cell2 = 0 Then
                    a0(iaa) = 0
                ElseIf cell1 = 0 Then
                    a0(iaa) = ((cell2) ^ -1)
                ElseIf cell2 = 0 Then
                    a0(iaa) = ((cell1) ^ -1)
                Else
                    a0(iaa) = ((cell1 + cell2) ^ -1)
                End If
            End Try
            ' Node 1 uses its own cell only: blanket conductivity over blanket thickness.
            If iaa = 1 Then
                a0(iaa) = (cell1) ^ -1
            End If
            ' At each layer's last node only the lower cell's resistance counts.
            If iaa = pavementbottomnode Then
                a0(iaa) = (cell2) ^ -1
            End If
            If iaa = subbase1bottomnode Then
                a0(iaa) = (cell2) ^ -1
            End If
            If formtoc.frmpavementdimensions.chksecondsubbase.Checked Then
                If iaa = subbase2bottomnode Then
                    a0(iaa) = (cell2) ^ -1
                End If
            End If

        Next
        If Not blanketon Then a0(1) = 0
        a0(M) = 0
        a0(0) = 0
    End Sub
    ''' <summary>
    ''' ap keeps last step's capacity and ap1 is recomputed with the new Cp; the update weights old
    ''' heat by ap and divides by ap1, so stored energy stays balanced when Cp changes.
    ''' </summary>
    Sub calcap()
        Dim iap As Integer
        For iap = 1 To M
            ap(iap) = ap1(iap)
        Next
        ap1(1) = blanketrow * Cp(1) * deltay(1) / deltatconc
        For iap = 2 To pavementbottomnode
            ap1(iap) = rowconc * Cp(iap) * deltay(iap) / deltatconc
        Next
        For iap = pavementbottomnode + 1 To subbase1bottomnode
            ap1(iap) = subbase1row * Cp(iap) * deltay(iap) / deltatconc
        Next
        If formtoc.frmpavementdimensions.chksecondsubbase.Checked Then
            For iap = subbase1bottomnode + 1 To subbase2bottomnode
                ap1(iap) = subbase2row * Cp(iap) * deltay(iap) / deltatconc
            Next
            For iap = subbase2bottomnode + 1 To M
                ap1(iap) = subgraderow * Cp(iap) * deltay(iap) / deltatconc
            Next
        Else
            For iap = subbase1bottomnode + 1 To M
                ap1(iap) = subgraderow * Cp(iap) * deltay(iap) / deltatconc
            Next
        End If
    End Sub
    ''' <summary>
    ''' Hydration per concrete node: the Arrhenius factor at the node's last temperature times the
    ''' step in hours adds to its equivalent age, which sets alpha, the released heat Hu·Wc·alpha
    ''' and its rate s per second. At Tr each 5 s step adds 5/3600 h.
    ''' </summary>
    Sub calcteetc()
        Dim iss As Integer
        s(1) = 0
        For iss = 2 To pavementbottomnode
            ' Warmer nodes age faster: with E/R of 5000 K, 32.78 °C gives exp(5000·(1/295.78 −
            ' 1/305.78)) ≈ 1.74.
            te(iss) = Math.Exp((E / R) * ((1 / (Tr + 273)) - (1 / (273 + oldT(iss))))) * (deltatconc / 3600)
            sumte(iss) = oldte(iss) + te(iss)
            oldte(iss) = sumte(iss)
            ' e.g. Tau 10 h, Beta 1 and equivalent age 10 h give alphau·e^−1 ≈ 0.37·alphau.
            alpha(iss) = alphau * Math.Exp(-((Tau / sumte(iss)) ^ Beta))
            Qlast(iss) = Qtotal(iss)
            Qtotal(iss) = Hu * Wc * alpha(iss)
            ' Rate is this step's released heat over deltatconc; base nodes get none.
            s(iss) = (Qtotal(iss) - Qlast(iss)) / deltatconc
        Next
        For iss = pavementbottomnode + 1 To M
            s(iss) = 0
        Next
    End Sub
    ''' <summary>
    ''' Boundary fluxes for the spin-up, when the first subbase is the exposed surface: convection,
    ''' sky longwave and solar in, convection and emitted longwave out, with evaporation 0. Concrete
    ''' nodes get no source and base nodes only s, which is 0.
    ''' </summary>
    Sub calcqforinitialtemps()
        Dim iq As Integer
        Dim q1, q2 As Double
        Dim htwind As Single
        Dim hcalc, h1, k1, cp1, rcp1 As Double
        For iq = 1 To pavementbottomnode
            q(iq) = 0
        Next

        k1 = 1.52
        If Ts > baseoldT(pavementbottomnode + 1) Then htwind = 10.15 Else htwind = 20.4
        ' Convection coefficient: 10.15 when air is warmer than the surface, 20.4 otherwise, times
        ' roughness k1, a mean-temperature term, the temperature difference to the 0.266 and a
        ' wind term. E.g. air 25 °C, surface 30 °C, wind 2 m/s, k1 1.52: 8.63·0.50·1.53·2.59 ≈
        ' 17.2.
        hcalc = k1 * htwind * 0.27820808696020616 * ((Ts + baseoldT(pavementbottomnode + 1)) / 2 + 17.8) ^ -0.181 * (Math.Abs(baseoldT(pavementbottomnode + 1) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5 'AS IN STATE A EQUATION 60
        h = hcalc
        qevaporation = 0

        q1 = hcalc * Ts + subbase1solarabs * bolt * airemmisivity * (Tsapp + 273) ^ 4 + subbase1solarabs * solar
        q2 = hcalc * baseoldT(pavementbottomnode + 1) + subbase1emm * bolt * (baseoldT(pavementbottomnode + 1) + 273) ^ 4 + qevaporation
        ' Net flux q1 − q2 into the top base node plus its heat source over its cell thickness.
        q(pavementbottomnode + 1) = q1 - q2 + s(pavementbottomnode + 1) * deltay(pavementbottomnode + 1)
        If ap(pavementbottomnode + 1) - a0(pavementbottomnode + 1) - a0(pavementbottomnode + 1) <= 0 Then
        End If
        For iq = pavementbottomnode + 2 To M
            q(iq) = s(iq) * deltay(iq)
            If ap(iq) - a0(CInt(iq - 1)) - a0(iq) <= 0 Then
            End If
        Next
    End Sub
    ''' <summary>
    ''' Boundary fluxes with the concrete surface (node 2) exposed: stage 1, stage 2 without a
    ''' blanket, and stage 3. Evaporation stays for no cure, monomolecular and curing compounds;
    ''' sheeting and blanket cures set it to 0 in stages 2 and 3.
    ''' </summary>
    Sub calcqbeforeblanket()
        Dim iq As Integer
        Dim q1, q2 As Double
        Dim htwind As Single
        Dim k1, cp1, rcp1, hcalc As Double
        q(1) = 0
        ' k1 is 1 whether or not the surface is rough.
        If Not issurfacerough Then k1 = 1 Else k1 = 1
        If Ts > oldT(2) Then htwind = 10.15 Else htwind = 20.4
        hcalc = k1 * htwind * 0.27820808696020616 * ((Ts + oldT(2)) / 2 + 17.8) ^ -0.181 * (Math.Abs(oldT(2) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5 'AS IN STATE A EQUATION 60
        h = hcalc
        If constructionstage = 2 Or constructionstage = 3 Then
            calcevaporativecooling(2)
            Select Case formtoc.frmconstructioninputs.cbopavementcure.Text
                Case "None"
                Case "Monomolecular Compound"
                Case "Single Coat Curing Compound"
                Case "Double Coat Curing Compound"
                Case "Clear Plastic Sheeting"
                    qevaporation = 0
                Case "Black Plastic Sheeting"
                    qevaporation = 0
                Case "Blanket"
                    qevaporation = 0
            End Select
        Else : calcevaporativecooling(2)
        End If

        ' Heat in: convection from air, absorbed sky longwave and absorbed solar.
        q1 = hcalc * Ts + topsurfacealpha * bolt * airemmisivity * (Tsapp + 273) ^ 4 + topsurfacealpha * solar

        ' Heat out: convection, emitted longwave at the surface temperature, and evaporation.
        q2 = hcalc * oldT(2) + topsurfaceemm * bolt * (oldT(2) + 273) ^ 4 + qevaporation
        ' Surface flux plus the node's hydration heat over its half-cell.
        q(2) = q1 - q2 + s(2) * deltay(2)

        If ap(2) - a0(1) - a0(2) <= 0 Then
        End If
        For iq = 3 To M
            q(iq) = s(iq) * deltay(iq)
            If ap(iq) - a0(CInt(iq - 1)) - a0(iq) <= 0 Then
            End If
        Next
    End Sub
    ''' <summary>
    ''' Boundary fluxes with the blanket (node 1) on top: the same terms at node 1, k1 1.52 for a
    ''' rough surface, no evaporation, and only hydration heat below.
    ''' </summary>
    Sub calcqafterblanket()
        Dim iq As Integer
        Dim q1, q2 As Double
        Dim htwind As Single
        Dim hcalc, k1 As Double
        If Not issurfacerough Then k1 = 1 Else k1 = 1.52
        If Ts > oldT(1) Then htwind = 10.15 Else htwind = 20.4
        hcalc = (k1 * htwind * 0.27820808696020616 * ((Ts + oldT(1)) / 2 + 17.8) ^ -0.181 * (Math.Abs(oldT(1) - Ts)) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5 'AS IN STATE A EQUATION 60
        h = hcalc
        q1 = hcalc * Ts + topsurfacealpha * bolt * airemmisivity * (Tsapp + 273) ^ 4 + topsurfacealpha * solar
        q2 = hcalc * oldT(1) + topsurfaceemm * bolt * (oldT(1) + 273) ^ 4
        q(1) = q1 - q2 + s(1) * deltay(1)
        If ap(1) - a0(0) - a0(1) <= 0 Then
        End If

        For iq = 2 To M
            q(iq) = s(iq) * deltay(iq)
            If ap(iq) - a0(CInt(iq - 1)) - a0(iq) <= 0 Then
            End If
        Next

    End Sub
    ''' <summary>
    ''' One explicit step of the base during the spin-up; the top base node has no upper neighbour
    ''' because a0(pavementbottomnode) is 0, and the deepest node is pinned to deepgroundtemp.
    ''' </summary>
    Sub calctforinitialtemps()
        Dim iT As Integer
        basenewT(pavementbottomnode + 1) = ((baseoldT(pavementbottomnode + 1 + 1) * a0(pavementbottomnode + 1) + q(pavementbottomnode + 1) + (ap(pavementbottomnode + 1) - a0(pavementbottomnode + 1)) * baseoldT(pavementbottomnode + 1)) / ap1(pavementbottomnode + 1))
        For iT = (pavementbottomnode + 2) To M - 1
            basenewT(iT) = (baseoldT(iT - 1) * a0(iT - 1) + baseoldT(iT + 1) * a0(iT) + q(iT) + (ap(iT) - a0(iT - 1) - a0(iT)) * baseoldT(iT)) / ap1(iT)
        Next
        basenewT(M) = deepgroundtemp
        ' Copies back from node 2 down; the concrete slots hold zeros here and initializearrays
        ' overwrites them.
        For iT = 2 To M
            baseoldT(iT) = basenewT(iT)
        Next
    End Sub
    ''' <summary>
    ''' Explicit update for nodes 2 to M−1: new = (neighbours weighted by a0 + q + old·(ap − a0(i−1)
    ''' − a0(i)))/ap1. The old value's weight must stay positive, e.g. 6096 − 2·157.5 for concrete,
    ''' which bounds deltatconc for a given cell size.
    ''' </summary>
    Sub calctempbeforeblanket()
        Dim iT As Integer
        For iT = 2 To M - 1
            newT(iT) = (oldT(iT - 1) * a0(iT - 1) + oldT(iT + 1) * a0(iT) + q(iT) + (ap(iT) - a0(iT - 1) - a0(iT)) * oldT(iT)) / ap1(iT)
        Next
        newT(M) = deepgroundtemp
        For iT = 2 To M
            oldT(iT) = newT(iT)
        Next
        ' Every numtimes steps the profile is stored as a 5-minute sample, e.g. time 120 goes to
        ' column 2.
        If time / numtimes = CDec(Math.Truncate(time / numtimes)) Then
            For iT = 2 To M
                T(iT, CInt(time / numtimes)) = newT(iT)
            Next
        End If
    End Sub
    Sub calctempafterblanket()
        Dim iT, itemp As Integer
        ' With the blanket on, node 1 is solved too; otherwise the loop starts at the concrete
        ' surface.
        If blanketon Then itemp = 1 Else itemp = 2
        For iT = itemp To M - 1
            newT(iT) = (oldT(iT - 1) * a0(iT - 1) + oldT(iT + 1) * a0(iT) + q(iT) + (ap(iT) - a0(iT - 1) - a0(iT)) * oldT(iT)) / ap1(iT)
        Next
        newT(M) = deepgroundtemp
        For iT = itemp To M
            oldT(iT) = newT(iT)
        Next
        If time / numtimes = CDec(Math.Truncate(time / numtimes)) Then
            For iT = itemp To M
                T(iT, CInt(time / numtimes)) = newT(iT)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Whole run on the worker thread in fixed order: setup and spin-up, the three stages sharing
    ''' time, then strength. An exception ends DoWork and reaches RunWorkerCompleted as e.Error.
    ''' </summary>
    Private Sub backgroundcalculator_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        firstinitialization()
        assignruntimesforconstructionstages()
        calcfinitebeforeblanket()
        calcfiniteafterblanket()
        calcfiniteafterblanketremoval()
        calcstrength()
        finishcalculations()
    End Sub
    ''' <summary>
    ''' Resets the run, reads inputs, sizes and lays out the grid, then runs the base spin-up and
    ''' sets the starting profile. constructionstage is 1 before singlevariables because its
    ''' elapsed-time formula depends on it.
    ''' </summary>
    Sub firstinitialization()
        currentday = 1
        time = 1
        formbeenremoved = False
        blanketon = False

        assignconstants()
        getweatherdata()

        issurfacerough = True
        redimarrays()
        constantarrays()
        constructionstage = 1
        singlevariables()
        ' Sample 0 of ambient is the first step's ambient.
        Tinf(0) = Ts
        getstarttempsforbase()
        initializearrays()
        calckandCp()
        initializeap1()
    End Sub
    ''' <summary>
    ''' Spins the base up for (24 + starttime) hours of steps with the concrete cut off, e.g.
    ''' starttime 8 gives 32·720 = 23040 steps, starting from calcsoiltempprofile's guess.
    ''' Properties, a0 and ap are set once since base layers do not change, and time is reset to 1
    ''' afterwards so the main run starts its own count.
    ''' </summary>
    Sub getstarttempsforbase()
        calcsoiltempprofile()
        calckandCp()
        calca0()
        ' Cuts the concrete off from the base during the spin-up.
        a0(pavementbottomnode) = 0
        initializeap1()
        calcap()
        calcteetc()
        For temp = 1 To CLng(Math.Truncate(((24 + starttime) * 3600 / deltatconc)))
            calcqforinitialtemps()
            calctforinitialtemps()
            time = time + 1
            singlevariables()
        Next
        time = 1
    End Sub
    ''' <summary>
    ''' Splits totaltime·24 hours among the stages. For 72 h: cure at 6 h with no removal gives 6,
    ''' 66, 0; a blanket from 6 to 30 h gives 6, 24, 42; cure at 80 h gives 72, 0, 0.
    ''' </summary>
    Sub assignruntimesforconstructionstages()
        If timeblanketon < totaltime * 24 And timeblanketoff >= totaltime * 24 Then   'GOES 336 HRS W/ NO BLANKET REMOVAL
            beforeblanket = timeblanketon
            afterblanket = totaltime * 24 - timeblanketon
            afterblanketremoval = 0
        ElseIf timeblanketon < totaltime * 24 And timeblanketoff < totaltime * 24 Then
            beforeblanket = timeblanketon
            afterblanket = timeblanketoff - timeblanketon
            afterblanketremoval = totaltime * 24 - timeblanketoff
        Else
            beforeblanket = totaltime * 24
            afterblanket = 0
            afterblanketremoval = 0
        End If
    End Sub
    ''' <summary>
    ''' Stage 1: bare concrete from placement until the cure goes on, each step computing
    ''' properties, conductances, capacities, hydration, boundary fluxes and the update in that
    ''' order; singlevariables at the end readies the next step's weather.
    ''' </summary>
    Sub calcfinitebeforeblanket()

        topsurfacealpha = alphaconc
        topsurfaceemm = emmconc

        ' Steps in the stage are hours·3600/deltatconc, e.g. 6 h gives 4320.
        For temp = 1 To CLng(Math.Truncate((beforeblanket * 3600 / deltatconc)))
            calckandCp()
            calca0()
            calcap()
            calcteetc()
            calcqbeforeblanket()
            calctempbeforeblanket()
            time = time + 1

            singlevariables()
        Next
        ' Records the step and sample counts at the stage end for singlevariables and the later
        ' stages.
        timetoblanketon = time - 1
        timechart = (time - 1) / numtimes
    End Sub
    ''' <summary>
    ''' Stage 2: cure on. Sheeting makes the surface smooth, a blanket brings node 1 into the model,
    ''' and the surface takes the cure's absorptivity and emissivity. With a blanket the
    ''' after-blanket routines run; otherwise the stage-1 routines.
    ''' </summary>
    Sub calcfiniteafterblanket()
        constructionstage = 2
        ' Either plastic checkbox makes the surface smooth, which sets k1 to 1 in
        ' calcqafterblanket.
        If formtoc.frmconstructioninputs.chkblackplastic.Checked Or formtoc.frmconstructioninputs.chkclearplastic.Checked Then issurfacerough = False

        'apply the blanket to the model
        If hasblanket Then
            blanketon = True
            ' Node 1 has no temperature of its own yet, so it starts at ambient.
            oldT(1) = Ts
        End If

        topsurfacealpha = afterconcabs
        topsurfaceemm = afterconcemm

        calckandCp()
        ' Capacities are rebuilt now that node 1 has blanket properties, so the first calcap
        ' copies them into ap.
        initializeap1()

        If Not afterblanket = 0 Then
            If hasblanket Then
                For temp = 1 To CLng(Math.Truncate((afterblanket * 3600 / deltatconc)))
                    calckandCp()
                    calca0()
                    calcap()
                    calcteetc()
                    calcqafterblanket()
                    calctempafterblanket()
                    time = time + 1
                    singlevariables()
                Next
            Else
                For temp = 1 To CLng(Math.Truncate((afterblanket * 3600 / deltatconc)))
                    calckandCp()
                    calca0()
                    calcap()
                    calcteetc()
                    calcqbeforeblanket()
                    calctempbeforeblanket()
                    time = time + 1
                    singlevariables()
                Next
            End If
        End If
        timetoblanketoff = time - 1
        ' Sample index at the end of stage 2; with numtimesform equal to numtimes it is
        ' timetoblanketoff/60.
        timechart2 = timetoblanketon / numtimes + (timetoblanketoff - timetoblanketon) / numtimesform
    End Sub
    ''' <summary>
    ''' Stage 3: blanket off, rough bare-concrete surface again, for the remaining hours.
    ''' </summary>
    Sub calcfiniteafterblanketremoval()
        constructionstage = 3
        ' The blanket is off, so calca0 cuts node 1 from the concrete surface.
        blanketon = False
        issurfacerough = True
        topsurfacealpha = alphaconc
        topsurfaceemm = emmconc

        If Not afterblanket = 0 Then
            ' Runs afterblanketremoval hours, which is 0 unless a removal falls within the run.
            For temp = 1 To CLng(Math.Truncate((afterblanketremoval * 3600 / deltatconc)))
                calckandCp()
                calca0()
                calcap()
                calcteetc()
                calcqbeforeblanket()
                calctempbeforeblanket()
                time = time + 1
                singlevariables()
            Next
        End If
        timetoformoff = time - 1
        timechart3 = timetoblanketoff / numtimes + (timetoblanketoff - timetoblanketon) / numtimesform + (timetoformoff - timetoblanketoff) / numtimesform2
    End Sub
    ''' <summary>
    ''' Maturity by the chosen method, then strength only when its coefficients are all non-zero;
    ''' RunWorkerCompleted checks the same condition before drawing.
    ''' </summary>
    Sub calcstrength()
        If formtoc.frmmechanicalproperties.radnursesaul.Checked Then
            nursesaul()
            If Not a = 0 And Not b = 0 Then
                compressivestrength()
            End If
        Else
            equivage()
            If Not fcult = 0 And Not taus = 0 And Not betas = 0 Then
                compressivestrengthequivage()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets the input check form's stopcalculating flag and asks the worker to cancel as DoWork
    ''' ends.
    ''' </summary>
    Sub finishcalculations()
        formtoc.frminputcheck.stopcalculating = True
        backgroundCalculator.CancelAsync()
    End Sub
    ''' <summary>
    ''' Raised on the UI thread after DoWork returns or throws, so it can draw charts and set
    ''' controls directly.
    ''' </summary>
    Public Sub backgroundCalculator_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
        ' A run that stopped on an error left its arrays part filled, so it is reported and nothing
        ' is drawn.
        If e.Error IsNot Nothing Then
            lblcalculating.Visible = False
            prgcalculating.Visible = False
            MsgBox("The calculation stopped: " & e.Error.Message)
            Exit Sub
        End If
        ' showdata must run first. It sets maximum and minimum for the animation axes, maxtemp for
        ' the comparison chart, and Gradient for the summary and the export.
        showdata()
        showmaturity()
        ' The strength chart shows only when its method's coefficients are all non-zero, matching
        ' calcstrength.
        If formtoc.frmmechanicalproperties.radnursesaul.Checked Then
            If Not a = 0 And Not b = 0 Then
                chtcompressivestrength.Visible = True
                showcompstrength()
            Else
                chtcompressivestrength.Visible = False
            End If
        Else
            If Not fcult = 0 And Not taus = 0 And Not betas = 0 Then
                chtcompressivestrength.Visible = True
                showcompstrength()
            Else
                chtcompressivestrength.Visible = False
            End If
        End If
        listshowresults()

        'Hide that the calculations are starting
        lblcalculating.Visible = False
        prgcalculating.Visible = False
        cmdanimatetemp.Enabled = True
        cmdexporttemperature.Enabled = True
        formtoc.frmGeneral.showprintbutton = True
    End Sub
    ''' <summary>
    ''' Writes the 5-minute history to a new workbook through late-bound COM: one row per sample
    ''' with time in hours, node temperatures, gradient and ambient. Rows are built in an array and
    ''' written in one range assignment from A3, under a row of node depths in metres.
    ''' </summary>
    Sub exporttemperaturetoexcel(filenamerectcol As String)
        Dim xl, xlwb, xlsheet As Object
        Dim timesteps As Double
        timesteps = totaltime * 24 * 3600 / 300
        Dim constrstagebreaks As Integer
        Dim tempmaxtimeloopindex As Double
        ' Shape choice 9 includes the deepest node; other choices stop at M−1.
        If formtoc.frmshape.Choice = 9 Then tempmaxtimeloopindex = M Else tempmaxtimeloopindex = M - 1
        ' Late binding through CreateObject needs Excel installed on the machine.
        xl = CreateObject("Excel.application")
        xlwb = xl.workbooks.add
        Dim tempout As Object(,)
        ReDim tempout(CInt(timesteps), tempmaxtimeloopindex + 3)
        Dim ilabels, timestep, innercounter As Integer
        For timestep = 1 To timesteps
            innercounter = 1
            ' Time in hours: sample 6 gives 0.5.
            tempout(timestep - 1, 0) = Math.Round(timestep * 300 / 3600, 3)
            For ilabels = 1 To tempmaxtimeloopindex
                tempout(timestep - 1, innercounter) = Math.Round(T(ilabels, timestep), 2)
                innercounter = innercounter + 1
            Next
            tempout(timestep - 1, innercounter) = Math.Round(Gradient(timestep), 2)
            tempout(timestep - 1, innercounter + 1) = Math.Round(Tinf(timestep), 2)
        Next
        xlsheet = xlwb.worksheets(1)
        xlsheet.Cells(1, 1).value = "Distance is from the surface"
        xlsheet.Cells(2, 1).value = "Time"
        innercounter = 2
        For ilabels = 1 To M - 1
            xlsheet.Cells(2, innercounter).value = Math.Round(ylocation(ilabels), 2)
            innercounter = innercounter + 1
        Next
        xlsheet.Cells(2, innercounter).value = "Gradient"
        innercounter = innercounter + 1
        xlsheet.Cells(2, innercounter).value = "Ambient"
        ' The resize takes the top-left part of tempout, leaving its extra row and column out.
        xlsheet.range("A3").resize(timesteps, tempmaxtimeloopindex + 3).value = tempout

        xlwb.saveas(filenamerectcol)

        ' Excel is quit after saving, so no instance is left running.
        xl.quit()
    End Sub
    ''' <summary>
    ''' Asks for a file name and exports only when the Excel filter is selected.
    ''' </summary>
    Private Sub cmdexporttemperature_Click(sender As Object, e As EventArgs) Handles cmdexporttemperature.Click
        Dim filetype, namedcolorcode As Integer
        Dim SaveFileDialog1 As New SaveFileDialog()
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.DefaultExt = ".xls"
        SaveFileDialog1.Filter = "Excel files (*.xls)|*.xls|text files (*.txt)|*.txt"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.RestoreDirectory = True

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            Try
                If SaveFileDialog1.FilterIndex = 1 Then
                    exporttemperaturetoexcel(SaveFileDialog1.FileName)
                Else
                End If
            Catch
            Finally
            End Try

        End If
    End Sub
    Sub showdata() 'Draws the maximum and minimum temperature tab
        Dim maxtp As Double
        Dim mintp As Double = 1000
        Dim i, j As Integer
        Dim multiplier, addvalue As Single
        maximum = 0
        minimum = 1000
        maxdiff = 0
        i = 0
        j = 0

        ' One entry per 5-minute sample.
        ReDim maxtemp(CInt(totaltime * 24 * 3600 / 300))

        If formtoc.frmGeneral.unittype = 1 Then
            multiplier = 1.8
            addvalue = 32
        Else
            multiplier = 1
            addvalue = 0
        End If
        If chttemp.Series.Count > 0 Then chttemp.Series.Clear()

        chttemp.Series.Add(0)
        chttemp.Series.Add(1)
        chttemp.Series.Add(2)
        chttemp.Series.Add(3)

        chttemp.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        chttemp.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        chttemp.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        chttemp.Series(3).ChartType = DataVisualization.Charting.SeriesChartType.Spline

        chttemp.Series(0).Name = "Max Temp in member"
        chttemp.Series(1).Name = "Min Temp in member"
        chttemp.Series(2).Name = "Max Temp Difference"
        chttemp.Series(3).Name = "Ambient Temp"

        ' Point 0 at placement uses node 1's first value.
        chttemp.Series(0).Points.AddXY(0, T(1, 0) * multiplier + addvalue)
        chttemp.Series(1).Points.AddXY(0, T(1, 0) * multiplier + addvalue)
        chttemp.Series(2).Points.AddXY(0, 0)
        chttemp.Series(3).Points.AddXY(0, Tinf(0) * multiplier + addvalue)

        Dim maxcolortemp As Integer
        maxcolortemp = pavementbottomnode
        ' Per sample, max and min over concrete nodes 2 to pavementbottomnode; X is hours, j/12
        ' for the concrete series and j·300/3600 for ambient, the same scale.
        For j = 1 To totaltime * 24 * 3600 / 300
            For i = 2 To maxcolortemp
                If T(i, j) < mintp Then mintp = T(i, j)
                If T(i, j) > maxtp Then maxtp = T(i, j)
            Next

            If maxtp > maximum Then maximum = maxtp
            If mintp < minimum Then minimum = mintp
            maxtemp(j) = maxtp
            chttemp.Series(0).Points.AddXY(j / 12, maxtp * multiplier + addvalue)
            chttemp.Series(1).Points.AddXY(j / 12, mintp * multiplier + addvalue)
            chttemp.Series(2).Points.AddXY(j / 12, (maxtp - mintp) * multiplier)
            chttemp.Series(3).Points.AddXY(j * 300 / 3600, Tinf(j) * multiplier + addvalue)
            ' Gradient and maxdiff stay in °C whatever the display unit.
            Gradient(j) = maxtp - mintp
            If Math.Abs(maxtp - mintp) > maxdiff Then
                maxdiff = Math.Abs(maxtp - mintp)
            End If
            maxtp = -1000
            mintp = 1000000
        Next

        With chttemp
            If .Titles.Count = 0 Then .Titles.Add("Concrete Temperatures")
            .ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
            .ChartAreas(0).AxisX.Minimum = 0
            .ChartAreas(0).AxisX.Maximum = totaltime * 24
            .ChartAreas(0).AxisY.Minimum = 0
            .ChartAreas(0).AxisY.MajorTickMark.Enabled = True
            .ChartAreas(0).AxisX.MajorTickMark.Interval = 24
            .ChartAreas(0).AxisX.MinorTickMark.Interval = 12

            If formtoc.frmGeneral.unittype = 1 Then
                .ChartAreas(0).AxisY.Title = "°F"
                ' Y maximum rounds down to tens and adds 10: 43.2 °C gives 50, or 109.8 °F gives
                ' 110.
                .ChartAreas(0).AxisY.Maximum = Math.Truncate((maximum * 1.8 + 32) / 10) * 10 + 10
            Else
                .ChartAreas(0).AxisY.Title = "°C"
                .ChartAreas(0).AxisY.Maximum = Math.Truncate(maximum / 10) * 10 + 10
            End If
        End With
    End Sub
    ''' <summary>
    ''' Charts max, min and spread of maturity over concrete nodes per sample and sizes the Y axis
    ''' to the next 100 for equivalent age or the next 1000 for the temperature-time factor.
    ''' </summary>
    Sub showmaturity()
        Dim Chartm As DataVisualization.Charting.Chart
        Dim chartn, maxtp As Double
        Dim mintp As Double = 1000
        Dim maxmaturity As Double = 0
        Dim count, i, j As Integer
        Dim defaultmaxtempindex As Integer
        defaultmaxtempindex = pavementbottomnode
        Dim multiplier, addvalue As Single
        i = 0
        j = 0

        If formtoc.frmGeneral.unittype = 1 Then
            multiplier = 1.8
            addvalue = 32
        Else
            multiplier = 1
            addvalue = 0
        End If
        Chartm = chtmaturity
        If Chartm.Series.Count > 0 Then Chartm.Series.Clear()

        Chartm.Series.Add(0)
        Chartm.Series.Add(1)
        Chartm.Series.Add(2)

        Chartm.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        Chartm.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        Chartm.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Spline

        Chartm.Series(0).Name = "Max Maturity in member"
        Chartm.Series(1).Name = "Min Maturity in member"
        Chartm.Series(2).Name = "Max Maturity Difference"

        Chartm.Series(0).Points.AddXY(0, T(1, 0))
        Chartm.Series(1).Points.AddXY(0, T(1, 0))
        Chartm.Series(2).Points.AddXY(0, 0)
        For j = 1 To CInt(totaltime * 24 * 3600 / 300)
            For i = 2 To defaultmaxtempindex
                If maturity(i, j) < mintp Then mintp = maturity(i, j)
                If maturity(i, j) > maxtp Then maxtp = maturity(i, j)
            Next
            If maxtp > maxmaturity Then maxmaturity = maxtp
            Chartm.Series(0).Points.AddXY(j / 12, maxtp)
            Chartm.Series(1).Points.AddXY(j / 12, mintp)
            Chartm.Series(2).Points.AddXY(j / 12, (maxtp - mintp))
            If Math.Abs(maxtp - mintp) > maxdiff Then
            End If
            maxtp = -1000
            mintp = 1000000
        Next

        With Chartm
            If .Titles.Count = 0 Then .Titles.Add("Concrete Maturity")
            .ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
            .ChartAreas(0).AxisX.Minimum = 0
            .ChartAreas(0).AxisX.Maximum = totaltime * 24
            .ChartAreas(0).AxisY.Minimum = 0
            .ChartAreas(0).AxisY.MajorTickMark.Enabled = True
            .ChartAreas(0).AxisX.MajorTickMark.Interval = 24
            .ChartAreas(0).AxisX.MinorTickMark.Interval = 12
            If formtoc.frmGeneral.unittype = 1 Then
                If formtoc.frmmechanicalproperties.radequivalentage.Checked Then
                    ' e.g. 354 h gives 400.
                    .ChartAreas(0).AxisY.Maximum = Math.Truncate(maxmaturity / 100) * 100 + 100
                    maxmaturity = Math.Truncate(maxmaturity / 100) * 100 + 100
                    .ChartAreas(0).AxisY.Title = "Equivalent Age (hrs)"
                Else
                    .ChartAreas(0).AxisY.Maximum = Math.Truncate(maxmaturity / 1000) * 1000 + 1000
                    maxmaturity = Math.Truncate(maxmaturity / 1000) * 1000 + 1000
                    .ChartAreas(0).AxisY.Title = "Time-Temp. Factor (°F-hrs)"
                End If
            Else
                If formtoc.frmmechanicalproperties.radequivalentage.Checked Then
                    .ChartAreas(0).AxisY.Maximum = Math.Truncate(maxmaturity / 100) * 100 + 100
                    maxmaturity = Math.Truncate(maxmaturity / 100) * 100 + 100
                    .ChartAreas(0).AxisY.Title = "Equivalent Age (hrs)"
                Else
                    .ChartAreas(0).AxisY.Maximum = Math.Truncate(maxmaturity / 1000) * 1000 + 1000
                    maxmaturity = Math.Truncate(maxmaturity / 1000) * 1000 + 1000
                    .ChartAreas(0).AxisY.Title = "Time-Temp. Factor (°C-hrs)"
                End If
            End If
        End With
        Chartm = Nothing
    End Sub
    ''' <summary>
    ''' Same layout as showmaturity for the strength history; the Y maximum goes to the next 10 in
    ''' psi or MPa.
    ''' </summary>
    Sub showcompstrength()
        Dim Chartm As DataVisualization.Charting.Chart
        Dim chartn, maxtp As Double
        Dim mintp As Double = 1000
        Dim maxmaturity As Double = 0
        Dim count, i, j As Integer
        Dim defaultmaxtempindex As Integer
        defaultmaxtempindex = pavementbottomnode
        Dim multiplier, addvalue As Single
        i = 0
        j = 0

        If formtoc.frmGeneral.unittype = 1 Then
            multiplier = 1.8
            addvalue = 32
        Else
            multiplier = 1
            addvalue = 0
        End If
        Chartm = chtcompressivestrength
        If Chartm.Series.Count > 0 Then Chartm.Series.Clear()

        Chartm.Series.Add(0)
        Chartm.Series.Add(1)
        Chartm.Series.Add(2)

        Chartm.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        Chartm.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        Chartm.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Spline

        Chartm.Series(0).Name = "Max Maturity in member"
        Chartm.Series(1).Name = "Min Maturity in member"
        Chartm.Series(2).Name = "Max Maturity Difference"

        Chartm.Series(0).Legend = "Max Maturity in member"
        Chartm.Series(1).Legend = "Min Maturity in member"
        Chartm.Series(2).Legend = "Max Maturity Difference"

        Chartm.Series(0).Points.AddXY(0, T(1, CInt(compressstrength(1, 0))))
        Chartm.Series(1).Points.AddXY(0, T(1, CInt(compressstrength(1, 0))))
        Chartm.Series(2).Points.AddXY(0, 0)
        For j = 1 To CInt(totaltime * 24 * 3600 / 300)
            For i = 2 To defaultmaxtempindex
                If compressstrength(i, j) < mintp Then mintp = compressstrength(i, j)
                If compressstrength(i, j) > maxtp Then maxtp = compressstrength(i, j)
            Next
            If maxtp > maxmaturity Then maxmaturity = maxtp
            Chartm.Series(0).Points.AddXY(j / 12, maxtp)
            Chartm.Series(1).Points.AddXY(j / 12, mintp)
            Chartm.Series(2).Points.AddXY(j / 12, (maxtp - mintp))
            If Math.Abs(maxtp - mintp) > maxdiff Then
            End If
            maxtp = -1000
            mintp = 1000000
        Next

        With Chartm
            If .Titles.Count = 0 Then .Titles.Add("Concrete Compressive Strength")
            .ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
            .ChartAreas(0).AxisX.Minimum = 0
            .ChartAreas(0).AxisX.Maximum = totaltime * 24
            .ChartAreas(0).AxisY.Minimum = 0
            .ChartAreas(0).AxisY.MajorTickMark.Enabled = True
            .ChartAreas(0).AxisX.MajorTickMark.Interval = 24
            .ChartAreas(0).AxisX.MinorTickMark.Interval = 12

            If formtoc.frmGeneral.unittype = 1 Then
                .ChartAreas(0).AxisY.Maximum = Math.Truncate(maxmaturity / 10) * 10 + 10
                .ChartAreas(0).AxisY.Title = "psi"
            Else
                .ChartAreas(0).AxisY.Maximum = Math.Truncate(maxmaturity / 10) * 10 + 10
                .ChartAreas(0).AxisY.Title = "MPa"
            End If
        End With

        Chartm = Nothing
    End Sub
    ''' <summary>
    ''' Builds the results list through postprocessor; each list call returns the next row index to
    ''' use.
    ''' </summary>
    Sub listshowresults()
        Dim textmessage, textmessagb As String
        Dim results As postprocessor = New postprocessor
        Dim boldlistfont As New Font(Listresults.Font, Listresults.Font.Style Or FontStyle.Bold Or FontStyle.Underline)
        Dim maxnamelen, maxdecimals As Integer
        Dim i As Integer = 1
        Listresults.Items.Clear()
        Listresults.Items.Add("Results", i)
        Listresults.Items(i - 1).Font = boldlistfont
        i = i + 1

        ' Silica fume as a fraction of all cementitious material.
        i = results.listPlasticShrinkagePotential(Listresults, i, maxEvaporation, silica / Wc, boldlistfont)
        i = results.listtemps(Listresults, i, maxdiff, maximum, cement, Wc, False, Gradient)
        passedasr = results.passasrspec(cement, flyf, flyc, slag, silica, ultrafine)
        specused = results.specname()
        i = results.listasr(Listresults, i, cement, flyf, flyc, slag, silica, ultrafine)
        Listresults.Items.Add("", i)
        i = i + 1
    End Sub
    ''' <summary>
    ''' Temperature-time factor per concrete node: each sample adds the temperature in display units
    ''' times 1/12 h (0.25/3), only while the node is above 0 °C. E.g. 20 °C for one sample adds
    ''' 1.67 °C·h.
    ''' </summary>
    Sub nursesaul()
        Dim i, j As Integer
        Dim timesteps As Double
        timesteps = totaltime * 24 * 3600 / 300
        For j = 1 To timesteps
            For i = 2 To pavementbottomnode
                If T(i, j) > 0 Then
                    maturity(i, j) = ((T(i, j) * unit1 + unit2) * 0.25) / 3 + maturity(i, j - 1)
                Else : maturity(i, j) = maturity(i, j - 1)
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Equivalent age in hours: each sample adds exp(−Q·(1/T − 1/Tr))/12 h with T in kelvin, so at
    ''' T equal to Tr it adds 1/12 h; US Q and Tr are divided by 1.8 first.
    ''' </summary>
    Sub equivage()
        Dim i, j As Integer
        Dim Q, Tr As Double
        If formtoc.frmGeneral.unittype = 1 Then
            Q = formtoc.frmmechanicalproperties.equivageQ / 1.8
            Tr = formtoc.frmmechanicalproperties.equivageTr / 1.8
        Else
            Q = formtoc.frmmechanicalproperties.equivageQ
            Tr = formtoc.frmmechanicalproperties.equivageTr
        End If
        For j = 1 To (totaltime * 24 * 3600 / 300)  'total time is in days convert to hours convert to seconds
            For i = 2 To pavementbottomnode
                maturity(i, j) = Math.Exp(-Math.Abs(Q) * ((1 / (T(i, j) + 273.15)) - (1 / Tr))) * 0.25 / 3 + maturity(i, j - 1) 'DEGREES CELCIUM TO KELVIN CONVERSION ADDED 7/13/13
            Next
        Next
    End Sub
    ''' <summary>
    ''' Strength from the previous sample's maturity as b·log10(M) + a, scaled to psi in US units;
    ''' non-positive results, including the −infinity from log10(0) at sample 1 when b is positive,
    ''' become 0.
    ''' </summary>
    Sub compressivestrength()
        Dim i, j As Integer
        Dim unit As Double = If(formtoc.frmGeneral.unittype = 1, 145.038, 1)
        For j = 1 To (totaltime * 24 * 3600 / 300)
            For i = 2 To pavementbottomnode
                compressstrength(i, j) = (Math.Log10(maturity(i, CInt(j - 1))) * b + a) * unit
                If compressstrength(i, j) > 0 Then
                Else : compressstrength(i, j) = 0
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Strength fcult·exp(−(taus/te)^betas) from the previous sample's equivalent age; te 0 at
    ''' sample 1 gives exp(−infinity) = 0.
    ''' </summary>
    Sub compressivestrengthequivage()
        Dim i, j As Integer
        For j = 1 To (totaltime * 24 * 3600 / 300)
            For i = 2 To pavementbottomnode
                compressstrength(i, j) = fcult * Math.Exp(-(taus / maturity(i, CInt(j - 1))) ^ betas)
                If compressstrength(i, j) > 0 Then
                Else : compressstrength(i, j) = 0
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Stops both timers; the next start resets the frame counter.
    ''' </summary>
    Private Sub cmdstopanimatetemp_Click(sender As Object, e As EventArgs) Handles cmdstopanimatetemp.Click
        conctemptimer.Enabled = False
        delaytimer.Enabled = False
    End Sub
    ''' <summary>
    ''' Ignores clicks while an animation runs; otherwise shows the chart and starts the delay.
    ''' </summary>
    Private Sub cmdanimatetemp_Click(sender As Object, e As EventArgs) Handles cmdanimatetemp.Click

        If Not conctemptimer.Enabled = True Then
            chtanimatetemp.Visible = True
            delaytheanimationbutton()
        End If

    End Sub
    ''' <summary>
    ''' Starts the 100 ms delay timer that ondelaytimer counts.
    ''' </summary>
    Sub delaytheanimationbutton()
        timerdelay = 1
        delaytimer.Interval = 100
        delaytimer.Enabled = True

    End Sub
    ''' <summary>
    ''' Raised on the form's thread; after four ticks, about 400 ms, it stops itself and starts the
    ''' animation.
    ''' </summary>
    Sub ondelaytimer(source As Object, e As System.Timers.ElapsedEventArgs)
        timerdelay = timerdelay + 1
        If timerdelay >= 5 Then
            delaytimer.Enabled = False
            showanimationtemperature()
        End If
    End Sub
    ''' <summary>
    ''' Sets chart axes from showdata's maximum and minimum rounded to tens in the display unit,
    ''' draws the colour scale and starts 100 ms frames from sample 0.
    ''' </summary>
    Sub showanimationtemperature()
        temptimertime = 0

        'SUBROUTINEGETTING X Y COORDS DISTANCE AND TEMPERATURE
        With chtanimatetemp
            ' pavementthickness is in metres; the axis is in inches or millimetres, as titled below.
            .ChartAreas(0).AxisX.Maximum = pavementthickness / If(formtoc.frmGeneral.unittype = 1, 0.0254, 0.001)
            .ChartAreas(0).AxisX.Minimum = 0
        End With
        tempanimationsteps = CInt(totaltime * 24 * 3600 / 300)
        If formtoc.frmGeneral.unittype = 1 Then
            With chtanimatetemp
                .ChartAreas(0).AxisX.Title = "Depth (in)"
                .ChartAreas(0).AxisY.Title = "°F"
                .ChartAreas(0).AxisY.Minimum = Math.Truncate((minimum * 1.8 + 32) / 10) * 10
                .ChartAreas(0).AxisY.Maximum = Math.Truncate((maximum * 1.8 + 32) / 10) * 10 + 10
            End With
        Else
            With chtanimatetemp
                .ChartAreas(0).AxisX.Title = "Depth (mm)"
                .ChartAreas(0).AxisY.Title = "°C"
                .ChartAreas(0).AxisY.Minimum = Math.Truncate(minimum / 10) * 10
                .ChartAreas(0).AxisY.Maximum = Math.Truncate(maximum / 10) * 10 + 10
            End With
        End If
        showtempscale()
        ' The chart is made without titles, so the title is added on the first run.
        If chtanimatetemp.Titles.Count = 0 Then chtanimatetemp.Titles.Add("Temp. vs. depth")
        conctemptimer.Interval = 100
        conctemptimer.Enabled = True
    End Sub
    ''' <summary>
    ''' Draws a 41-band legend on the animation tab, red at the top to blue at the bottom, 5 px per
    ''' band at x 350 from y 150, labelled every 5 bands. Labels are in °F whatever the unit choice,
    ''' spread linearly from rounded minimum to maximum: e.g. 50 to 110 °F gives 1.5 °F per band, so
    ''' the second label reads 102.5.
    ''' </summary>
    Sub showtempscale()
        Dim G As Graphics
        Dim white As New SolidBrush(Color.FromArgb(0, 0, 250))
        Dim white34 As New SolidBrush(Color.FromArgb(0, 25, 250))
        Dim white31 As New SolidBrush(Color.FromArgb(0, 50, 250))
        Dim white28 As New SolidBrush(Color.FromArgb(0, 75, 250))
        Dim white25 As New SolidBrush(Color.FromArgb(0, 100, 250))
        Dim white22 As New SolidBrush(Color.FromArgb(0, 125, 250))
        Dim white19 As New SolidBrush(Color.FromArgb(0, 150, 250))
        Dim white16 As New SolidBrush(Color.FromArgb(0, 175, 250))
        Dim cyan13 As New SolidBrush(Color.FromArgb(0, 200, 250))
        Dim cyan10 As New SolidBrush(Color.FromArgb(0, 225, 250))
        Dim cyan7 As New SolidBrush(Color.FromArgb(0, 250, 250))
        Dim cyan6 As New SolidBrush(Color.FromArgb(0, 250, 225))
        Dim cyan9 As New SolidBrush(Color.FromArgb(0, 250, 200))
        Dim cyan12 As New SolidBrush(Color.FromArgb(0, 250, 175))
        Dim cyan15 As New SolidBrush(Color.FromArgb(0, 250, 150))
        Dim cyan18 As New SolidBrush(Color.FromArgb(0, 250, 125))
        Dim cyan21 As New SolidBrush(Color.FromArgb(0, 250, 100))
        Dim cyan24 As New SolidBrush(Color.FromArgb(0, 250, 75))
        Dim cyan27 As New SolidBrush(Color.FromArgb(0, 250, 50))
        Dim cyan30 As New SolidBrush(Color.FromArgb(0, 250, 25))
        Dim magenta33 As New SolidBrush(Color.FromArgb(0, 250, 0))
        Dim magenta30 As New SolidBrush(Color.FromArgb(25, 250, 0))
        Dim magenta27 As New SolidBrush(Color.FromArgb(50, 250, 0))
        Dim magenta24 As New SolidBrush(Color.FromArgb(75, 250, 0))
        Dim magenta21 As New SolidBrush(Color.FromArgb(100, 250, 0))
        Dim magenta18 As New SolidBrush(Color.FromArgb(125, 250, 0))
        Dim magenta15 As New SolidBrush(Color.FromArgb(150, 250, 0))
        Dim magenta12 As New SolidBrush(Color.FromArgb(175, 250, 0))
        Dim magenta9 As New SolidBrush(Color.FromArgb(200, 250, 0))
        Dim magenta6 As New SolidBrush(Color.FromArgb(225, 250, 0))
        Dim yellow3 As New SolidBrush(Color.FromArgb(250, 250, 0))
        Dim yellow6 As New SolidBrush(Color.FromArgb(250, 225, 0))
        Dim yellow9 As New SolidBrush(Color.FromArgb(250, 200, 0))
        Dim yellow12 As New SolidBrush(Color.FromArgb(250, 175, 0))
        Dim yellow15 As New SolidBrush(Color.FromArgb(250, 150, 0))
        Dim yellow18 As New SolidBrush(Color.FromArgb(250, 125, 0))
        Dim yellow21 As New SolidBrush(Color.FromArgb(250, 100, 0))
        Dim yellow24 As New SolidBrush(Color.FromArgb(250, 75, 0))
        Dim yellow27 As New SolidBrush(Color.FromArgb(250, 50, 0))
        Dim yellow30 As New SolidBrush(Color.FromArgb(250, 25, 0))
        Dim red33 As New SolidBrush(Color.FromArgb(250, 0, 0))
        'their application to the draw rectangle.  Fill rectangle will fill the specified brush and rectangle.
        Dim sizer As New Drawing.Font(Me.Font(), Drawing.FontStyle.Regular)
        Dim tempcolors As New SolidBrush(Color.Black)

        Dim delnum As Integer = 5

        Dim contemp, sligltyhigh, slightlylow As Double
        G = Me.CreateGraphics()


        tabtempanimation.CreateGraphics.FillRectangle(red33, 350, 150 + delnum * 0, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(yellow30, 350, 150 + delnum * 1, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(yellow27, 350, 150 + delnum * 2, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(yellow24, 350, 150 + delnum * 3, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(yellow21, 350, 150 + delnum * 4, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(yellow18, 350, 150 + delnum * 5, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(yellow15, 350, 150 + delnum * 6, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(yellow12, 350, 150 + delnum * 7, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(yellow9, 350, 150 + delnum * 8, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(yellow6, 350, 150 + delnum * 9, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(yellow3, 350, 150 + delnum * 10, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(magenta6, 350, 150 + delnum * 11, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(magenta9, 350, 150 + delnum * 12, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(magenta12, 350, 150 + delnum * 13, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(magenta15, 350, 150 + delnum * 14, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(magenta18, 350, 150 + delnum * 15, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(magenta21, 350, 150 + delnum * 16, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(magenta24, 350, 150 + delnum * 17, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(magenta27, 350, 150 + delnum * 18, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(magenta30, 350, 150 + delnum * 19, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(magenta33, 350, 150 + delnum * 20, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(cyan30, 350, 150 + delnum * 21, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(cyan27, 350, 150 + delnum * 22, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(cyan24, 350, 150 + delnum * 23, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(cyan21, 350, 150 + delnum * 24, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(cyan18, 350, 150 + delnum * 25, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(cyan15, 350, 150 + delnum * 26, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(cyan12, 350, 150 + delnum * 27, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(cyan9, 350, 150 + delnum * 28, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(cyan6, 350, 150 + delnum * 29, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(cyan7, 350, 150 + delnum * 30, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(cyan10, 350, 150 + delnum * 31, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(cyan13, 350, 150 + delnum * 32, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(white16, 350, 150 + delnum * 33, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(white19, 350, 150 + delnum * 34, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(white22, 350, 150 + delnum * 35, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(white25, 350, 150 + delnum * 36, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(white28, 350, 150 + delnum * 37, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(white31, 350, 150 + delnum * 38, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(white34, 350, 150 + delnum * 39, 20, delnum)
        tabtempanimation.CreateGraphics.FillRectangle(white, 350, 150 + delnum * 40, 20, delnum)
        Dim minx, maxx As Double

        minx = Math.Truncate((minimum * 1.8 + 32) / 10) * 10
        maxx = Math.Truncate((maximum * 1.8 + 32) / 10) * 10 + 10
        tabtempanimation.CreateGraphics.DrawString("Temp. (°F)", sizer, tempcolors, 350, 130)
        tabtempanimation.CreateGraphics.DrawString(" " & maxx, sizer, tempcolors, 380, 150)
        tabtempanimation.CreateGraphics.DrawString(" " & Math.Round((maxx - minx) / 40 * 35 + minx, 1), sizer, tempcolors, 380, 150 + delnum * 5)
        tabtempanimation.CreateGraphics.DrawString(" " & Math.Round((maxx - minx) / 40 * 30 + minx, 1), sizer, tempcolors, 380, 150 + delnum * 10)
        tabtempanimation.CreateGraphics.DrawString(" " & Math.Round((maxx - minx) / 40 * 25 + minx, 1), sizer, tempcolors, 380, 150 + delnum * 15)
        tabtempanimation.CreateGraphics.DrawString(" " & Math.Round((maxx - minx) / 40 * 20 + minx, 1), sizer, tempcolors, 380, 150 + delnum * 20)
        tabtempanimation.CreateGraphics.DrawString(" " & Math.Round((maxx - minx) / 40 * 15 + minx, 1), sizer, tempcolors, 380, 150 + delnum * 25)
        tabtempanimation.CreateGraphics.DrawString(" " & Math.Round((maxx - minx) / 40 * 10 + minx, 1), sizer, tempcolors, 380, 150 + delnum * 30)
        tabtempanimation.CreateGraphics.DrawString(" " & Math.Round((maxx - minx) / 40 * 5 + minx, 1), sizer, tempcolors, 380, 150 + delnum * 35)
        tabtempanimation.CreateGraphics.DrawString(" " & minx, sizer, tempcolors, 380, 150 + delnum * 40)

    End Sub
    ''' <summary>
    ''' One frame: shows the hour, plots concrete temperature against depth in inches or
    ''' millimetres, repaints the colour column and sky, and stops after totaltime·24 hours. Each
    ''' frame reads sample temptimertime·3; e.g. 3 days give 288 frames, about 29 s.
    ''' </summary>
    Sub onconctemptimer(source As Object, e As System.Timers.ElapsedEventArgs)


        Dim l, maxcolornodeindex As Integer
        maxcolornodeindex = pavementbottomnode

        ' Hour label: frame 7 shows (7 + 1)/4 = 2.
        lbltemptime.Text = CDec(Math.Truncate((temptimertime + 1) / 4))
        temptimertime = temptimertime + 1
        If formtoc.frmGeneral.unittype = 1 Then
            unit1 = 1.8
            unit2 = 32
        Else
            unit1 = 1
            unit2 = 0
        End If

        With chtanimatetemp
            If .Series.Count > 0 Then .Series.Clear()
            .Series.Add(0)
            For l = 2 To maxcolornodeindex
                .Series(0).Points.AddXY(ylocation(l) / If(formtoc.frmGeneral.unittype = 1, 0.0254, 0.001), T(l, temptimertime * 3) * unit1 + unit2)
            Next
        End With
        showtempanimations()
        showskyanimations()

        ' At 288 frames for 72 h the last read is sample 864, the end of T.
        If temptimertime / 4 >= totaltime * 24 Then conctemptimer.Enabled = False
    End Sub
    ''' <summary>
    ''' Paints the concrete column at x 100, 200 px wide and 500 px per metre of depth from y 150,
    ''' colouring each node by the legend's 41 °F bands. Node 2 fills from the top for its
    ''' half-cell; each deeper node starts half a cell above its depth and is 1 px taller, so
    ''' neighbours overlap by a pixel.
    ''' </summary>
    Sub showtempanimations()
        Dim G As Graphics
        Dim l, j, maxcolornodeindex As Integer
        Dim white As New SolidBrush(Color.FromArgb(0, 0, 250))
        Dim white34 As New SolidBrush(Color.FromArgb(0, 25, 250))
        Dim white31 As New SolidBrush(Color.FromArgb(0, 50, 250))
        Dim white28 As New SolidBrush(Color.FromArgb(0, 75, 250))
        Dim white25 As New SolidBrush(Color.FromArgb(0, 100, 250))
        Dim white22 As New SolidBrush(Color.FromArgb(0, 125, 250))
        Dim white19 As New SolidBrush(Color.FromArgb(0, 150, 250))
        Dim white16 As New SolidBrush(Color.FromArgb(0, 175, 250))
        Dim cyan13 As New SolidBrush(Color.FromArgb(0, 200, 250))
        Dim cyan10 As New SolidBrush(Color.FromArgb(0, 225, 250))
        Dim cyan7 As New SolidBrush(Color.FromArgb(0, 250, 250))
        Dim cyan6 As New SolidBrush(Color.FromArgb(0, 250, 225))
        Dim cyan9 As New SolidBrush(Color.FromArgb(0, 250, 200))
        Dim cyan12 As New SolidBrush(Color.FromArgb(0, 250, 175))
        Dim cyan15 As New SolidBrush(Color.FromArgb(0, 250, 150))
        Dim cyan18 As New SolidBrush(Color.FromArgb(0, 250, 125))
        Dim cyan21 As New SolidBrush(Color.FromArgb(0, 250, 100))
        Dim cyan24 As New SolidBrush(Color.FromArgb(0, 250, 75))
        Dim cyan27 As New SolidBrush(Color.FromArgb(0, 250, 50))
        Dim cyan30 As New SolidBrush(Color.FromArgb(0, 250, 25))
        Dim magenta33 As New SolidBrush(Color.FromArgb(0, 250, 0))
        Dim magenta30 As New SolidBrush(Color.FromArgb(25, 250, 0))
        Dim magenta27 As New SolidBrush(Color.FromArgb(50, 250, 0))
        Dim magenta24 As New SolidBrush(Color.FromArgb(75, 250, 0))
        Dim magenta21 As New SolidBrush(Color.FromArgb(100, 250, 0))
        Dim magenta18 As New SolidBrush(Color.FromArgb(125, 250, 0))
        Dim magenta15 As New SolidBrush(Color.FromArgb(150, 250, 0))
        Dim magenta12 As New SolidBrush(Color.FromArgb(175, 250, 0))
        Dim magenta9 As New SolidBrush(Color.FromArgb(200, 250, 0))
        Dim magenta6 As New SolidBrush(Color.FromArgb(225, 250, 0))
        Dim yellow3 As New SolidBrush(Color.FromArgb(250, 250, 0))
        Dim yellow6 As New SolidBrush(Color.FromArgb(250, 225, 0))
        Dim yellow9 As New SolidBrush(Color.FromArgb(250, 200, 0))
        Dim yellow12 As New SolidBrush(Color.FromArgb(250, 175, 0))
        Dim yellow15 As New SolidBrush(Color.FromArgb(250, 150, 0))
        Dim yellow18 As New SolidBrush(Color.FromArgb(250, 125, 0))
        Dim yellow21 As New SolidBrush(Color.FromArgb(250, 100, 0))
        Dim yellow24 As New SolidBrush(Color.FromArgb(250, 75, 0))
        Dim yellow27 As New SolidBrush(Color.FromArgb(250, 50, 0))
        Dim yellow30 As New SolidBrush(Color.FromArgb(250, 25, 0))
        Dim red33 As New SolidBrush(Color.FromArgb(250, 0, 0))
        'their application to the draw rectangle.  Fill rectangle will fill the specified brush and rectangle.
        Dim startheight, starttemp As Integer
        Dim maxx, minx As Double

        maxcolornodeindex = pavementbottomnode

        Dim contemp, sligltyhigh, slightlylow As Double
        G = tabtempanimation.CreateGraphics()

        ' e.g. deltay(2) of 0.00635 m gives 3 px.
        startheight = CInt(deltay(2) * 500)
        starttemp = 150
        minx = Math.Truncate((minimum * 1.8 + 32) / 10) * 10
        maxx = Math.Truncate((maximum * 1.8 + 32) / 10) * 10 + 10
        contemp = T(2, CInt(temptimertime * 3)) * 1.8 + 32

        ' Band from the position between rounded min and max: e.g. 80 °F between 50 and 110 is
        ' band 20, painted magenta33.
        If contemp >= maxx Then
            G.FillRectangle(red33, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 39 + minx) And contemp < maxx Then
            G.FillRectangle(yellow30, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 38 + minx) And contemp < ((maxx - minx) / 40 * 39 + minx) Then
            G.FillRectangle(yellow27, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 37 + minx) And contemp < ((maxx - minx) / 40 * 38 + minx) Then
            G.FillRectangle(yellow24, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 36 + minx) And contemp < ((maxx - minx) / 40 * 37 + minx) Then
            G.FillRectangle(yellow21, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 35 + minx) And contemp < ((maxx - minx) / 40 * 36 + minx) Then
            G.FillRectangle(yellow18, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 34 + minx) And contemp < ((maxx - minx) / 40 * 35 + minx) Then
            G.FillRectangle(yellow15, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 33 + minx) And contemp < ((maxx - minx) / 40 * 34 + minx) Then
            G.FillRectangle(yellow12, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 32 + minx) And contemp < ((maxx - minx) / 40 * 33 + minx) Then
            G.FillRectangle(yellow9, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 31 + minx) And contemp < ((maxx - minx) / 40 * 32 + minx) Then
            G.FillRectangle(yellow6, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 30 + minx) And contemp < ((maxx - minx) / 40 * 31 + minx) Then
            G.FillRectangle(yellow3, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 29 + minx) And contemp < ((maxx - minx) / 40 * 30 + minx) Then
            G.FillRectangle(magenta6, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 28 + minx) And contemp < ((maxx - minx) / 40 * 29 + minx) Then
            G.FillRectangle(magenta9, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 27 + minx) And contemp < ((maxx - minx) / 40 * 28 + minx) Then
            G.FillRectangle(magenta12, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 26 + minx) And contemp < ((maxx - minx) / 40 * 27 + minx) Then
            G.FillRectangle(magenta15, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 25 + minx) And contemp < ((maxx - minx) / 40 * 26 + minx) Then
            G.FillRectangle(magenta18, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 24 + minx) And contemp < ((maxx - minx) / 40 * 25 + minx) Then
            G.FillRectangle(magenta21, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 23 + minx) And contemp < ((maxx - minx) / 40 * 24 + minx) Then
            G.FillRectangle(magenta24, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 22 + minx) And contemp < ((maxx - minx) / 40 * 23 + minx) Then
            G.FillRectangle(magenta27, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 21 + minx) And contemp < ((maxx - minx) / 40 * 22 + minx) Then
            G.FillRectangle(magenta30, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 20 + minx) And contemp < ((maxx - minx) / 40 * 21 + minx) Then
            G.FillRectangle(magenta33, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 19 + minx) And contemp < ((maxx - minx) / 40 * 20 + minx) Then
            G.FillRectangle(cyan30, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 18 + minx) And contemp < ((maxx - minx) / 40 * 19 + minx) Then
            G.FillRectangle(cyan27, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 17 + minx) And contemp < ((maxx - minx) / 40 * 18 + minx) Then
            G.FillRectangle(cyan24, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 16 + minx) And contemp < ((maxx - minx) / 40 * 17 + minx) Then
            G.FillRectangle(cyan21, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 15 + minx) And contemp < ((maxx - minx) / 40 * 16 + minx) Then
            G.FillRectangle(cyan18, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 14 + minx) And contemp < ((maxx - minx) / 40 * 15 + minx) Then
            G.FillRectangle(cyan15, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 13 + minx) And contemp < ((maxx - minx) / 40 * 14 + minx) Then
            G.FillRectangle(cyan12, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 12 + minx) And contemp < ((maxx - minx) / 40 * 13 + minx) Then
            G.FillRectangle(cyan9, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 11 + minx) And contemp < ((maxx - minx) / 40 * 12 + minx) Then
            G.FillRectangle(cyan6, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 10 + minx) And contemp < ((maxx - minx) / 40 * 11 + minx) Then
            G.FillRectangle(cyan7, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 9 + minx) And contemp < ((maxx - minx) / 40 * 10 + minx) Then
            G.FillRectangle(cyan10, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 8 + minx) And contemp < ((maxx - minx) / 40 * 9 + minx) Then
            G.FillRectangle(cyan13, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 7 + minx) And contemp < ((maxx - minx) / 40 * 8 + minx) Then
            G.FillRectangle(white16, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 6 + minx) And contemp < ((maxx - minx) / 40 * 7 + minx) Then
            G.FillRectangle(white19, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 5 + minx) And contemp < ((maxx - minx) / 40 * 6 + minx) Then
            G.FillRectangle(white22, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 4 + minx) And contemp < ((maxx - minx) / 40 * 5 + minx) Then
            G.FillRectangle(white25, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 3 + minx) And contemp < ((maxx - minx) / 40 * 4 + minx) Then
            G.FillRectangle(white28, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 2 + minx) And contemp < ((maxx - minx) / 40 * 3 + minx) Then
            G.FillRectangle(white31, 100, starttemp, 200, startheight)
        ElseIf contemp >= ((maxx - minx) / 40 * 1 + minx) And contemp < ((maxx - minx) / 40 * 2 + minx) Then
            G.FillRectangle(white34, 100, starttemp, 200, startheight)
        ElseIf contemp < ((maxx - minx) / 40 * 1 + minx) Then
            G.FillRectangle(white, 100, starttemp, 200, startheight)
        End If

        For j = 3 To maxcolornodeindex
            ' Top edge at depth minus dy, clamped to the column top.
            starttemp = CInt(ylocation(j) * 500 + 150 - dy(j) * 500)
            startheight = CInt(deltay(j) * 500 + 1)
            contemp = T(j, CInt(temptimertime * 3)) * 1.8 + 32
            If starttemp < 150 Then starttemp = 150
            If contemp >= maxx Then
                G.FillRectangle(red33, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 39 + minx) And contemp < maxx Then
                G.FillRectangle(yellow30, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 38 + minx) And contemp < ((maxx - minx) / 40 * 39 + minx) Then
                G.FillRectangle(yellow27, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 37 + minx) And contemp < ((maxx - minx) / 40 * 38 + minx) Then
                G.FillRectangle(yellow24, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 36 + minx) And contemp < ((maxx - minx) / 40 * 37 + minx) Then
                G.FillRectangle(yellow21, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 35 + minx) And contemp < ((maxx - minx) / 40 * 36 + minx) Then
                G.FillRectangle(yellow18, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 34 + minx) And contemp < ((maxx - minx) / 40 * 35 + minx) Then
                G.FillRectangle(yellow15, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 33 + minx) And contemp < ((maxx - minx) / 40 * 34 + minx) Then
                G.FillRectangle(yellow12, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 32 + minx) And contemp < ((maxx - minx) / 40 * 33 + minx) Then
                G.FillRectangle(yellow9, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 31 + minx) And contemp < ((maxx - minx) / 40 * 32 + minx) Then
                G.FillRectangle(yellow6, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 30 + minx) And contemp < ((maxx - minx) / 40 * 31 + minx) Then
                G.FillRectangle(yellow3, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 29 + minx) And contemp < ((maxx - minx) / 40 * 30 + minx) Then
                G.FillRectangle(magenta6, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 28 + minx) And contemp < ((maxx - minx) / 40 * 29 + minx) Then
                G.FillRectangle(magenta9, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 27 + minx) And contemp < ((maxx - minx) / 40 * 28 + minx) Then
                G.FillRectangle(magenta12, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 26 + minx) And contemp < ((maxx - minx) / 40 * 27 + minx) Then
                G.FillRectangle(magenta15, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 25 + minx) And contemp < ((maxx - minx) / 40 * 26 + minx) Then
                G.FillRectangle(magenta18, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 24 + minx) And contemp < ((maxx - minx) / 40 * 25 + minx) Then
                G.FillRectangle(magenta21, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 23 + minx) And contemp < ((maxx - minx) / 40 * 24 + minx) Then
                G.FillRectangle(magenta24, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 22 + minx) And contemp < ((maxx - minx) / 40 * 23 + minx) Then
                G.FillRectangle(magenta27, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 21 + minx) And contemp < ((maxx - minx) / 40 * 22 + minx) Then
                G.FillRectangle(magenta30, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 20 + minx) And contemp < ((maxx - minx) / 40 * 21 + minx) Then
                G.FillRectangle(magenta33, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 19 + minx) And contemp < ((maxx - minx) / 40 * 20 + minx) Then
                G.FillRectangle(cyan30, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 18 + minx) And contemp < ((maxx - minx) / 40 * 19 + minx) Then
                G.FillRectangle(cyan27, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 17 + minx) And contemp < ((maxx - minx) / 40 * 18 + minx) Then
                G.FillRectangle(cyan24, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 16 + minx) And contemp < ((maxx - minx) / 40 * 17 + minx) Then
                G.FillRectangle(cyan21, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 15 + minx) And contemp < ((maxx - minx) / 40 * 16 + minx) Then
                G.FillRectangle(cyan18, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 14 + minx) And contemp < ((maxx - minx) / 40 * 15 + minx) Then
                G.FillRectangle(cyan15, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 13 + minx) And contemp < ((maxx - minx) / 40 * 14 + minx) Then
                G.FillRectangle(cyan12, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 12 + minx) And contemp < ((maxx - minx) / 40 * 13 + minx) Then
                G.FillRectangle(cyan9, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 11 + minx) And contemp < ((maxx - minx) / 40 * 12 + minx) Then
                G.FillRectangle(cyan6, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 10 + minx) And contemp < ((maxx - minx) / 40 * 11 + minx) Then
                G.FillRectangle(cyan7, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 9 + minx) And contemp < ((maxx - minx) / 40 * 10 + minx) Then
                G.FillRectangle(cyan10, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 8 + minx) And contemp < ((maxx - minx) / 40 * 9 + minx) Then
                G.FillRectangle(cyan13, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 7 + minx) And contemp < ((maxx - minx) / 40 * 8 + minx) Then
                G.FillRectangle(white16, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 6 + minx) And contemp < ((maxx - minx) / 40 * 7 + minx) Then
                G.FillRectangle(white19, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 5 + minx) And contemp < ((maxx - minx) / 40 * 6 + minx) Then
                G.FillRectangle(white22, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 4 + minx) And contemp < ((maxx - minx) / 40 * 5 + minx) Then
                G.FillRectangle(white25, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 3 + minx) And contemp < ((maxx - minx) / 40 * 4 + minx) Then
                G.FillRectangle(white28, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 2 + minx) And contemp < ((maxx - minx) / 40 * 3 + minx) Then
                G.FillRectangle(white31, 100, starttemp, 200, startheight)
            ElseIf contemp >= ((maxx - minx) / 40 * 1 + minx) And contemp < ((maxx - minx) / 40 * 2 + minx) Then
                G.FillRectangle(white34, 100, starttemp, 200, startheight)
            ElseIf contemp < ((maxx - minx) / 40 * 1 + minx) Then
                G.FillRectangle(white, 100, starttemp, 200, startheight)
            End If

        Next
        ' The frame's Graphics and brushes are released, as one is made each frame.
        G.Dispose()
        For Each brush As SolidBrush In {white, white34, white31, white28, white25, white22, white19, white16, cyan13, cyan10, cyan7, cyan6, cyan9, cyan12, cyan15, cyan18, cyan21, cyan24, cyan27, cyan30, magenta33, magenta30, magenta27, magenta24, magenta21, magenta18, magenta15, magenta12, magenta9, magenta6, yellow3, yellow6, yellow9, yellow12, yellow15, yellow18, yellow21, yellow24, yellow27, yellow30, red33}
            brush.Dispose()
        Next
    End Sub
    ''' <summary>
    ''' Draws a sun or moon disc whose colour follows solar radiation at the animation hour: solar
    ''' is capped at 600 and split into 50-unit steps choosing one of 13 brushes from grey
    ''' (220,220,220) to yellow (255,255,0); e.g. 430 gives brush 8. Zero radiation is labelled
    ''' Moon.
    ''' </summary>
    Sub showskyanimations()
        Dim i As Integer
        Dim temp, tempb, current, day As Double
        Dim lightcolor(13) As SolidBrush
        Dim sizer As New Drawing.Font(Me.Font(), Drawing.FontStyle.Regular)
        Dim tempcolors As New SolidBrush(Color.Black)
        ' Hour of the frame, four frames per hour.
        day = CInt(temptimertime / 4)

        ' With starttime 0 and day below 4 both values come from the same row; otherwise the row
        ' before the hour is also read.
        If Math.Truncate(day / 4) + starttime <= 0 Then
            temp = newweatherdata(CInt(day + starttime), 0)
            tempb = newweatherdata(CInt(day + starttime), 0)
        Else
            temp = newweatherdata(CInt(day + starttime - 1), 0)
            tempb = newweatherdata(CInt(day + starttime), 0)
        End If

        current = tempb - temp

        solar = temp + current * (day - Math.Truncate(day))
        If solar > 600 Then solar = 600
        For i = 0 To 12
            lightcolor(i) = New SolidBrush(Color.FromArgb(220 + i * 35 / 12, 220 + i * 35 / 12, (12 - i) * 220 / 12))
        Next

        Dim G As Graphics = tabtempanimation.CreateGraphics()
        G.FillEllipse(lightcolor(CInt(Math.Truncate(solar / 50))), 75, 25, 50, 50)

        If solar = 0 Then G.DrawString("Moon", sizer, tempcolors, 82, 40) Else G.DrawString("Sun", sizer, tempcolors, 87, 40)
        G.Dispose()
        sizer.Dispose()
        tempcolors.Dispose()
        For i = 0 To 12
            lightcolor(i).Dispose()
        Next

    End Sub
    ''' <summary>
    ''' Passes the per-sample maximum concrete temperatures from showdata to postprocessor, with a
    ''' title picked from the shape choice.
    ''' </summary>
    Sub showcomparisontempdata()
        Dim comparisoncharttitle As String
        Dim plotter As New postprocessor

        comparisoncharttitle = plotter.getcomparisoncharttitle(formtoc.frmshape.Choice)
        plotter.showcomparisonchart(comparisoncharttitle, maxtemp)
    End Sub
    Private Sub cmdcomparison_Click(sender As Object, e As EventArgs) Handles cmdcomparison.Click
        showcomparisontempdata()
    End Sub
End Class
