Imports System.Math
Imports System.ComponentModel

Partial Public Class formrectprecastfinite
    Inherits System.Windows.Forms.Form

    Private WithEvents backgroundCalculator2D As BackgroundWorker
    Dim stopprogressbar As Boolean = True
    Dim maxsolar As Double = 0
    Dim deltax(5, 5) As Double
    Dim deltay(5, 5) As Double
    Dim dx(5, 5) As Double
    Dim dy(5, 5) As Double
    Dim deltat(5, 5) As Double
    Dim xlocation(5, 5) As Double
    Dim ylocation(5, 5) As Double
    Dim newweatherdata(721, 3) As Double
    Dim newclouddata(61) As Double
    Dim newminandmax(61) As Double
    Dim k2d(5, 5) As Double
    Dim Cp(5, 5) As Double
    Dim a0(5, 5) As Double
    Dim a1(5, 5) As Double
    Dim ap(5, 5) As Double
    Dim ap1(5, 5) As Double
    Dim te(5, 5) As Double
    Dim sumte(5, 5) As Double
    Dim oldte(5, 5) As Double
    Dim alpha(5, 5) As Double
    Dim Qtotal(5, 5) As Double
    Dim Qlast(5, 5) As Double
    Dim s(5, 5) As Double
    Dim q(5, 5) As Double
    Dim T(5, 5, 5) As Double
    Dim oldT(5, 5) As Double
    Dim newT(5, 5) As Double
    Dim row(5, 5) As Double
    Dim Tinf(5) As Double
    Dim maturity(5, 5, 5) As Double
    Dim compressstrength(5, 5, 5) As Double
    Dim blackplasticemm As Double = 0.96
    Dim minloc(2) As Double
    Dim maxloc(2) As Double
    Dim tempminloc(2) As Integer
    Dim tempmaxloc(2) As Integer
    Dim maximum As Double = 0
    Dim timertime As Integer = 0
    Dim timertime2 As Integer = 0
    Dim atimer As New System.Timers.Timer
    Dim btimer As New System.Timers.Timer
    Dim ctimer As New System.Timers.Timer
    Dim delaytimer As New System.Timers.Timer
    Dim delaytimernew As New System.Timers.Timer
    Dim conctemptimer As New System.Timers.Timer
    Dim timerdelay As Integer = 0

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' calculates the finite difference solution
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub finitedifference()
        cmdexportexcel.Enabled = False
        cmdcomparison.Enabled = False

        ' The upper bound is inclusive, so this holds one row more than the days * 24 rows copied
        ' in. That extra row is what the next-hour read during sunrise can reach.
        ReDim newweatherdata(24 * frmenvironment.days, 3)
        ReDim newclouddata(frmenvironment.days)
        Try
            getweatherdata()
            lblcalculating.Visible = True
            prgcalculating.Visible = True
            backgroundCalculator2D = New BackgroundWorker
            backgroundCalculator2D.WorkerReportsProgress = True
            backgroundCalculator2D.WorkerSupportsCancellation = True
            AddHandler backgroundCalculator2D.DoWork, AddressOf backgroundCalculator2D_DoWork
            AddHandler backgroundCalculator2D.ProgressChanged, AddressOf backgroundCalculator2D_ProgressChanged
            AddHandler backgroundCalculator2D.RunWorkerCompleted, AddressOf backgroundCalculator2D_RunWorkerCompleted
            backgroundCalculator2D.RunWorkerAsync()


        Catch ex As NullReferenceException
            'nothing gets meant to happen
        Finally
        End Try
    End Sub

    Public Sub stopthreadcalculate()
        Try
            If IsNothing(backgroundCalculator2D) Then
            Else
                ' CancelAsync only sets CancellationPending; the calculation stops only where
                ' DoWork checks it.
                backgroundCalculator2D.CancelAsync()
            End If
        Catch ex As Exception

        Finally

        End Try


    End Sub

    ''' <summary>
    ''' this function sets as progress bar to its specific percentage
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub backgroundCalculator2D_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles backgroundCalculator2D.ProgressChanged
        ' This runs on the thread that started the worker. Value must lie between Minimum and
        ' Maximum or the ProgressBar throws.
        prgcalculating.Value = e.ProgressPercentage
    End Sub

    Private Sub frmrectprecastfinite_closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' While the program is closing, the close is cancelled and the form is only hidden, so its
        ' fields survive for reuse.
        If frmGeneral.programclose = True Then
            e.Cancel = True
            frmrectprecastfinite.Hide()

        Else
            e.Cancel = False

        End If

    End Sub
    ''' <summary>
    ''' this function sets the progress bars to match the time frame
    ''' </summary>
    ''' <remarks></remarks>
    Sub intializeprogressbar()
        prgcalculating.Minimum = 1
        prgcalculating.Value = 1
        prgcalculating.Step = 1
        ' One step per simulated hour, so a 3 day run gives a Maximum of 72.
        prgcalculating.Maximum = totaltime * 24
    End Sub
    ''' <summary>
    ''' this form loads delegates for the timers to run
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub formrectfootingfinite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Load runs once per form instance, so hiding and showing the form again does not add
        ' these handlers twice.
        AddHandler delaytimer.Elapsed, AddressOf ondelaytimer
        AddHandler delaytimernew.Elapsed, AddressOf ondelaytimernew
        AddHandler conctemptimer.Elapsed, AddressOf onconctemptimer
        ' The temperature animation draws on this form, so its timers raise Elapsed on its thread.
        delaytimernew.SynchronizingObject = Me
        conctemptimer.SynchronizingObject = Me
    End Sub
    ''' <summary>
    ''' this function hides this form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdback.Click
        Me.Hide()
        frmGeneral.showprintbutton = False
        frminputcheck.Show()
    End Sub

    ''' <summary>
    ''' this function resets the weather data matrices
    ''' </summary>
    ''' <remarks></remarks>
    Sub getweatherdata()
        Dim k As Integer
        Dim j As Integer
        For k = 0 To frmenvironment.days * 24 - 1
            For j = 0 To 3
                ' Columns are 0 solar, 1 air temperature, 2 humidity in percent, 3 wind in m/s, as
                ' read by singlevariables.
                newweatherdata(k, j) = frmenvironment.newweatherdata(k, j)
            Next
        Next
        For k = 0 To frmenvironment.days - 1
            newclouddata(k) = frmenvironment.clouddata(k)
        Next
        For k = 0 To frmenvironment.days - 1
            ' Only element (0, day, 0) is taken for each day as that day's solar limit.
            newminandmax(k) = frmenvironment.newminandmaxes(0, k, 0)
        Next
        latitude = frmenvironment.latitude
        longitude = frmenvironment.longitude
        LSM = frmenvironment.LSM
    End Sub

    ''' <summary>
    ''' this function determines the astronomy so that adjusted equations for daylight savings time could be adjusted to EST
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub calcstartdayinjulian()
        startdate = frmGeneral.MonthCalendar1.SelectionStart.DayOfYear
        ' In leap years every boundary moves up by one day, so a day-of-year number maps to the
        ' same calendar date. Etrange4 is the year length, which is also the divisor in the
        ' declination formula.
        If DateTime.IsLeapYear(frmGeneral.MonthCalendar1.SelectionStart.Year) Then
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
    ''' this function performs all the calculations that are required before the node temperatures can be calculated
    ''' </summary>
    ''' <remarks></remarks>
    Sub singlevariables()
        Dim timechange As Double
        If formbeenremoved = False And blanketon = False Then
            ' Elapsed hours are summed over stretches that use different step lengths:
            ' originaldeltat before form removal, afterform until the blanket, then deltatconc.
            ' Each stretch's step count is multiplied by its own step length in seconds. With time
            ' 10 and deltatconc 360, timechange is 1 hour.
            timechange = (time * deltatconc) / 3600
        ElseIf formbeenremoved = True And blanketon = False Then
            timechange = (timetoremoval * originaldeltat) / 3600 + ((time - timetoremoval) * deltatconc) / 3600
        ElseIf formbeenremoved = False And blanketon = True Then
            timechange = (timetoremoval * originaldeltat) / 3600 + ((timeblanket - timetoremoval) * afterform) / 3600 + ((time - timeblanket) * deltatconc) / 3600
        ElseIf formbeenremoved = True And blanketon = True Then
            timechange = (timetoremoval * originaldeltat) / 3600 + ((timeblanket - timetoremoval) * afterform) / 3600 + ((time - timeblanket) * deltatconc) / 3600
        End If
        ' With steel forms a single step length covers the whole run, so this overrides every
        ' branch above.
        If steelformsused = True Then
            timechange = (time * deltatconc) / 3600
        End If
        cloudtemptime = timechange + starttime 'this should hopefully ensure that no matter what the timestep the ts gets pulled (because it should always pass through the amount of time of a day)

        ' This is the zero-based day index used to pick that day's cloud cover and solar limit.
        ' For example, 30.5 hours gives day 1.
        cloudday = Decimal.Truncate(cloudtemptime / 24)
        ' Progress is reported only on steps that land exactly on a whole hour, as a percentage of
        ' totaltime days. For example, hour 36 of a 3 day run reports 50.
        If Decimal.Truncate(timechange) = timechange Then
            backgroundCalculator2D.ReportProgress((timechange / (totaltime * 24)) * 100)
        End If
        Dim timetemp As Double
        Dim newtstemp As Double
        Dim oldsolartemp As Double
        Dim newsolartemp As Double
        Dim oldhumiditytemp As Double
        Dim newhumiditytemp As Double
        Dim oldwindtemp As Double
        Dim newwindtemp As Double
        ' When the whole-hour index is zero there is no earlier row to read. Both ends of the
        ' interpolation then read the same row, so the weather stays flat for the first hour.
        If Decimal.Truncate((time * deltatconc) / 3600) + starttime = 0 Then
            timetemp = newweatherdata(Decimal.Truncate(timechange) + starttime, 1) 'this gives me the value for the weather data at the beginning of that day
            newtstemp = newweatherdata(Decimal.Truncate(timechange) + starttime, 1) 'happens at midnight
            oldsolartemp = newweatherdata(Decimal.Truncate(timechange) + starttime, 0)
            newsolartemp = newweatherdata(Decimal.Truncate(timechange) + starttime, 0)
            oldhumiditytemp = newweatherdata(Decimal.Truncate(timechange) + starttime, 2)
            newhumiditytemp = newweatherdata(Decimal.Truncate(timechange) + starttime, 2)
            oldwindtemp = newweatherdata(Decimal.Truncate(timechange) + starttime, 3)
            newwindtemp = newweatherdata(Decimal.Truncate(timechange) + starttime, 3)
        Else
            ' Weather is interpolated across the hour between row h-1 and row h by the fraction of
            ' the hour. With starttime 0 and timechange 5.25, Ts = row4 + 0.25 * (row5 - row4).
            timetemp = newweatherdata(Decimal.Truncate(timechange) + starttime - 1, 1) 'this gives me the value for the weather data at the beginning of that day
            newtstemp = newweatherdata(Decimal.Truncate(timechange) + starttime, 1)
            oldsolartemp = newweatherdata(Decimal.Truncate(timechange) + starttime - 1, 0)
            newsolartemp = newweatherdata(Decimal.Truncate(timechange) + starttime, 0)
            oldhumiditytemp = newweatherdata(Decimal.Truncate(timechange) + starttime - 1, 2)
            newhumiditytemp = newweatherdata(Decimal.Truncate(timechange) + starttime, 2)
            oldwindtemp = newweatherdata(Decimal.Truncate(timechange) + starttime - 1, 3)
            newwindtemp = newweatherdata(Decimal.Truncate(timechange) + starttime, 3)
        End If

        Dim deltat As Double
        Dim deltasolar As Double
        Dim deltahumidity As Double
        Dim deltawind As Double
        deltat = newtstemp - timetemp ' change in temperature from last day to this day
        deltasolar = newsolartemp - oldsolartemp 'change in solar from last day to this day
        deltahumidity = newhumiditytemp - oldhumiditytemp
        deltawind = newwindtemp - oldwindtemp
        Dim timefraction As Double = timechange - Decimal.Truncate(timechange)

        Ts = timetemp + (deltat * timefraction)

        solar = oldsolartemp + (deltasolar * timefraction)


        'time change from noon to noon here for all weather data
        humidity = (oldhumiditytemp + (deltahumidity * timefraction)) / 100 ' deltahumidity must be small for the way the equations are going to work

        wind = oldwindtemp + (deltawind * timefraction)

        'this is using time-0 from weather data, and then averaging between the first outputs of weather data. 
        'By doing this, it makes it to where you should only need to have next day's data and today's data to determine the temperature at any time.

        'The solar on is from sunup to sunset so from teh start of the deltas so basically solar on would show up at time equals 0.
        If oldsolartemp = 0 And newsolartemp > 0 Then
            Dim xtowatchsun As Double
            Dim slopeofxsun As Double
            Dim sunupextrapolated As Double
            ' This reads one row past the current hour, so the weather table must hold a row for
            ' the next hour.
            xtowatchsun = newweatherdata(Decimal.Truncate(timechange) + starttime + 1, 0) - newsolartemp
            slopeofxsun = (Decimal.Truncate(timechange) + 1) - (newsolartemp / xtowatchsun)
            If timechange < slopeofxsun Then
                solar = 0
            Else
                sunupextrapolated = timechange - slopeofxsun
                solar = sunupextrapolated * xtowatchsun
            End If
        End If
        If oldsolartemp > 0 And newsolartemp = 0 Then
            Dim xtowatchsun As Double
            Dim slopeofxsun As Double
            Dim sunupextrapolated As Double
            xtowatchsun = newweatherdata(Decimal.Truncate(timechange) + starttime - 2, 0) - oldsolartemp
            slopeofxsun = Decimal.Truncate(timechange) + (oldsolartemp / xtowatchsun)
            If timechange > slopeofxsun Then
                solar = 0
            Else
                sunupextrapolated = slopeofxsun - timechange
                solar = sunupextrapolated * xtowatchsun
            End If
        End If

        Dim d As Double
        Dim deltaboth As Double
        If Decimal.Truncate(timechange) + starttime > 2 Then
            d = newweatherdata(Decimal.Truncate(timechange) + starttime - 2, 0) - newweatherdata(Decimal.Truncate(timechange) + starttime - 1, 0)
        End If
        If d > oldsolartemp - newsolartemp And oldsolartemp > newsolartemp Then
            deltaboth = 1
        Else
            deltaboth = 1
        End If
        'this ensures that only those calculated deltats are actually input into the Tinf matrix so that it is improved by having the linear interpolation operator.
        If formbeenremoved = False And blanketon = False And time / numtimes = Decimal.Truncate(time / numtimes) Then
            Tinf(time / numtimes) = Ts
        End If
        If formbeenremoved = True And blanketon = False And (time - timetoremoval) / numtimesform = Decimal.Truncate((time - timetoremoval) / numtimesform) Then
            Tinf(timechart + (time - timetoremoval) / numtimesform) = Ts 'timechart is current position after all of the matrix positions are filled up until the form is removed (timetoremoval), then the current entry for time in the new deltas for conc temp after form has been removed (present and afterform)
        End If
        If blanketon = True And formbeenremoved = False And (time - timeblanket) / numtimesblanket = Decimal.Truncate((time - timeblanket) / numtimesblanket) Then
            Tinf(timechart2 + (time - timeblanket) / numtimesblanket) = Ts
        End If
        If blanketon = True And formbeenremoved = True And (time - timeblanket) / numtimesform = Decimal.Truncate((time - timeblanket) / numtimesform) Then
            Tinf(timechart2 + (time - timeblanket) / numtimesform) = Ts
        End If
    End Sub

    ''' <summary>
    ''' this function calculates the air emissisvity
    ''' </summary>
    ''' <remarks></remarks>
    Sub calcairemmissivity()

        Dim a11 As Double = -5674.5359
        Dim a21 As Double = -0.521523058
        Dim a31 As Double = -0.009677843
        Dim a41 As Double = 0.00000062215701
        Dim a51 As Double = 0.0000000020747825
        Dim a61 As Double = -0.0000000000009484024
        Dim a71 As Double = 4.1635019

        Dim a12 As Double = -5800.2206
        Dim a22 As Double = -5.516256
        Dim a32 As Double = -0.048640239
        Dim a42 As Double = 0.000041764768
        Dim a52 As Double = -0.000000014452093
        Dim a72 As Double = 6.5459673

        Dim tempkelvin As Double

        Dim pws As Double
        tempkelvin = Ts + 273.15

        ' At exactly 0 degrees the over-ice fit is used; only temperatures above 0 use the
        ' over-water fit.
        If Ts > 0 Then
            'make sure that this doesnt get hit when it is supposed to be frozen
            pws = Math.E ^ (a12 / tempkelvin + a22 + a32 * tempkelvin + a42 * tempkelvin ^ 2 + a52 * tempkelvin ^ 3 + a72 * Math.Log(tempkelvin))
        Else
            pws = Math.E ^ (a11 / tempkelvin + a21 + a31 * tempkelvin + a41 * tempkelvin ^ 2 + a51 * tempkelvin ^ 3 + a61 * tempkelvin ^ 4 + a71 * Math.Log(tempkelvin))
        End If

        pws = pws * 10

        ' humidity is already a fraction here, so this is the partial vapour pressure.
        watervaporpressure = humidity * pws

        'Example 4-4, page 290 Infrared Radiation
        airemmisivity = cloudcoverfraction + (1.24 * (1 - cloudcoverfraction) * ((watervaporpressure / tempkelvin) ^ (1 / 7)))
        'It would be nice to incorporate cloudemmisivity from Response tables (TVA, 2.28)


        If steelformsused = True Then
            Dim xholder As Boolean = True
            groundemmisivity = 0.92
        Else
            groundemmisivity = 0.92
        End If
    End Sub

    ''' <summary>
    ''' this function calculates the view factor in between steel braces on the side of concrete
    ''' </summary>
    ''' <remarks></remarks>
    Sub calcsteelviewfactors()
        Dim braceviewfactor As Double
        Dim crossbraceviewfactor As Double
        Dim a As Double = 0.8125
        Dim b As Double = 3
        Dim c As Double = 4
        Dim phid As Double
        Dim phik As Double = steelheightbetweencrossbraces
        phid = steelcrossbracingheight
        ' With b = 3 this is (1 + 1/3 - sqrt(1 + 1/9)) / 2, about 0.140.
        crossbraceviewfactor = (1 + (1 / b) - ((1 + (1 / b) ^ 2) ^ 0.5)) / 2
        ' This divides by 2 * phid, so steelcrossbracingheight must not be zero.
        braceviewfactor = ((((c ^ 2) + (phid ^ 2)) ^ 0.5) + (((phik ^ 2) + (c ^ 2)) ^ 0.5) - c - (((phik - phid) ^ 2 + (c ^ 2)) ^ 0.5)) / (2 * phid)
        Dim crossbracefraction As Double
        Dim bracefraction As Double = 0.2708333333333333
        crossbracefraction = 1 / 3
        ' The cross-brace term counts twice, once for each side.
        steelviewfactor = bracefraction * braceviewfactor + 2 * crossbraceviewfactor * crossbracefraction

    End Sub

    ''' <summary>
    ''' this function calculates special environmental parameters for the 2d finite difference calculation
    ''' </summary>
    ''' <remarks></remarks>
    Sub calcenvironmentadjustments2d()
        Tsapp = Ts
        ' This must be set before calcairemmissivity, which reads cloudcoverfraction.
        cloudcoverfraction = newclouddata(cloudday) / 100
        calcairemmissivity()
        ' When the sides are marked shaded, the angles are not recomputed and the shading factors
        ' keep whatever values they last held.
        If frmconstructioninputs.chkfootingsidesshaded.Checked = False Then

            calcsolarangles2d(cloudtemptime, cloudday)

            ' solar / sin(beta) scales the measured value to the sun's direction. If that exceeds
            ' the day's limit, both shading factors shrink by the same ratio. For example, a ratio
            ' of 1.25 multiplies them by 0.8.
            If solar / Math.Sin(solarbeta * PI / 180) > newminandmax(cloudday) Then 'creates a fraction so that it is never higher than it realistically should be 
                solarshadedornot = solarshadedornot / ((solar / Math.Sin(solarbeta * PI / 180)) / newminandmax(cloudday))
                solarshaded2 = solarshaded2 / ((solar / Math.Sin(solarbeta * PI / 180)) / newminandmax(cloudday))
            End If
        End If

    End Sub

    ''' <summary>
    ''' this function calculates the solar angles for the 2d calculations
    ''' </summary>
    ''' <param name="hours"></param>
    ''' <param name="day"></param>
    ''' <remarks></remarks>
    Sub calcsolarangles2d(ByVal hours As Double, ByVal day As Integer)
        Dim beforeshading As Double
        beforeshading = solarshadedornot
        Dim dayequation As Integer 'holds the date calculated on the day of the year instead of the date
        ' This is the day of the year. If a run crosses the year end it exceeds Etrange4, no range
        ' matches, and Et keeps its previous value.
        dayequation = startdate + day
        If dayequation <= Etrange1 Then
            Et = -14.2 * Math.Sin(PI * (dayequation + 7) / 111)
        ElseIf dayequation > Etrange1 And dayequation <= Etrange2 Then
            Et = 4 * Math.Sin(PI * (dayequation - Etrange1 - 1) / 59)
        ElseIf dayequation > Etrange2 And dayequation <= Etrange3 Then
            Et = -6.5 * Math.Sin(PI * (dayequation - Etrange2 - 1) / 80)
        ElseIf dayequation > Etrange3 And dayequation <= Etrange4 Then
            Et = 16.4 * Math.Sin(PI * (dayequation - Etrange3 - 1) / 113)
        End If
        Et = Et
        ' For example, day 172 in a 365 day year gives sin(2 * PI * 456 / 365), about 1, so the
        ' declination is about 23.45 degrees.
        declination = 23.45 * Math.Sin((2 * PI * (284 + dayequation)) / Etrange4)

        Dim ncorrection As Double
        ' Math.Acos returns NaN when tan(latitude) * tan(declination) falls outside -1 to 1, which
        ' happens beyond the polar circles.
        ncorrection = (0.0578 / (Math.Cos(latitude * PI / 180) * Math.Cos(declination * PI / 180) * Math.Sin(Math.Acos(Math.Tan(latitude * PI / 180) * Math.Tan(declination * PI / 180)))))

        ' Minutes before solar noon, positive in the morning. 4 * (LSM - longitude) moves clock
        ' time by 4 minutes per degree of longitude. AST * 0.25 below turns minutes into an hour
        ' angle at 15 degrees per hour.
        AST = 720 - (((hours - (day * 24)) * 60) + Et + 4 * (LSM - longitude) - ncorrection)

        solarbeta = Math.Asin(Math.Cos(latitude * PI / 180) * Math.Cos(declination * PI / 180) * Math.Cos(AST * 0.25 * PI / 180) + Math.Sin(latitude * PI / 180) * Math.Sin(declination * PI / 180)) * 180 / PI 'this spits out degrees and I believe needs to be in degress for all equatiosn to work

        ' Acos only returns 0 to 180 degrees, so the morning or afternoon side is restored from
        ' the sign of AST.
        solarphi = Math.Acos((Math.Sin(solarbeta * PI / 180) * Math.Sin(latitude * PI / 180) - Math.Sin(declination * PI / 180)) / (Math.Cos(solarbeta * PI / 180) * Math.Cos(latitude * PI / 180))) * 180 / PI

        If AST > 0 Then
            solarphi = solarphi * -1
        End If
        solarpsiwidth = frmGeneral.NumericUpDown1.Value
        solargammawidth = solarphi - solarpsiwidth
        ' solargamma2 is for the face opposite the width face, 180 degrees round. The sign of the
        ' offset keeps the result near the -180 to 180 range.
        If solarpsiwidth > 0 Then
            solargamma2 = solarphi - (solarpsiwidth - 180)

        Else
            solargamma2 = solarphi - (solarpsiwidth + 180)

        End If

        ' Theta doesnt show up in this equation because it is only used to say that a wall is angled at some angle from a surface
        temphorizontaltoverticalwidth = Math.Cos(solargammawidth * PI / 180) / Math.Tan(solarbeta * PI / 180)
        If temphorizontaltoverticalwidth >= 0 Then
            If Math.Abs(solargammawidth) > 90 And Math.Abs(solargammawidth) < 270 Then
                solarshadedornot = 0
            Else
                solarshadedornot = temphorizontaltoverticalwidth
            End If
        Else
            solarshadedornot = 0
        End If
        temphorizontaltoverticalwidth = Math.Cos(solargamma2 * PI / 180) / Math.Tan(solarbeta * PI / 180)
        If temphorizontaltoverticalwidth >= 0 Then
            If Math.Abs(solargamma2) > 90 And Math.Abs(solargamma2) < 270 Then
                solarshaded2 = 0
            Else
                solarshaded2 = temphorizontaltoverticalwidth
            End If
        Else
            solarshaded2 = 0
        End If

    End Sub

    ''' <summary>
    ''' calculates the soil temperature through the year at depths calculated for in chapter 21
    ''' </summary>
    ''' <remarks></remarks>
    Sub calcsoiltempprofile()
        Dim highatemperature As Double
        Dim rhoF As Double
        Dim kF As Double
        Dim cF As Double
        Dim lowatemperature As Double
        Dim highahour As Integer
        Dim lowahour As Integer
        Dim solaradiation As Double = 0
        Dim windspeedmph As Double
        Dim i As Integer
        Dim j As Integer
        Dim amplitudeheatdamp As Double
        Dim p As Double
        Dim omega As Double
        Dim totaltemperature As Double
        Dim deltatemp As Double
        Dim temperatureamplitude As Double
        Dim alphasoil As Double
        Dim soilwavenumber As Double
        Dim depth As Double
        Dim soilabsorptivity As Double = 0.55
        deltatemp = 0
        highatemperature = -1000
        highahour = 0
        lowatemperature = 1000
        lowahour = 0
        totaltemperature = 0
        ' Only the first 24 hourly rows, the first day of data, set the surface mean and swing,
        ' whatever starttime is. Values are in Fahrenheit.
        For i = 0 To 23
            If (newweatherdata(i, 1) * 9 / 5) + 32 > highatemperature Then
                highatemperature = (newweatherdata(i, 1) * 9 / 5) + 32
                highahour = i
            End If
            If (newweatherdata(i, 1) * 9 / 5) + 32 < lowatemperature Then
                lowatemperature = (newweatherdata(i, 1) * 9 / 5) + 32
                lowahour = i
            End If
            totaltemperature = totaltemperature + ((newweatherdata(i, 1) * 9 / 5) + 32) / 24
        Next
        solaradiation = 0
        'Solar radiation is in Btu/hr/ft2
        For i = 0 To 23
            solaradiation = solaradiation + (((newweatherdata(i, 0) * 0.3169983305) / 3.68) / 24 / 24)
        Next
        windspeedmph = 0
        For i = 0 To 23
            windspeedmph = windspeedmph + (newweatherdata(i, 3) * 2.236936 / 24) 'change from m/s to mph
        Next
        getdeepgroundtemperature()
        amplitudeheatdamp = 1.3 + (0.62 * ((windspeedmph) ^ 0.75)) 'The an example below section B, page 424 (22.19)
        rhoF = rowsoil * 0.06242796058
        kF = ksoil * 0.5781759824
        cF = cpsoil * 0.000238845896627
        p = amplitudeheatdamp / kF
        omega = (2 / 3) * soilabsorptivity * solaradiation / amplitudeheatdamp
        ' deltatemp is still 0 here, so this tests whether the start-hour air temperature is below
        ' 0 Celsius. If so, the solar gain on the mean is halved and none is added to the
        ' amplitude.
        If newweatherdata(starttime, 1) < deltatemp Then
            deltatemp = totaltemperature + 0.5 * solaradiation
            temperatureamplitude = (highatemperature - lowatemperature) * 0.5
        Else
            deltatemp = totaltemperature + solaradiation
            temperatureamplitude = (highatemperature - lowatemperature) * 0.5 + 3 * solaradiation
        End If
        alphasoil = kF / (cF * rhoF)
        ' 0.131 is half the daily angular frequency 0.262 rad per hour used below, so this is
        ' sqrt(omega / (2 * alpha)). alphasoil must be in matching hour-based units.
        soilwavenumber = (0.131 / alphasoil) ^ 0.5
        ' Only the soil rows below the concrete are seeded; the concrete nodes are left alone.
        For j = concbottom + 1 To M
            For i = 1 To N
                depth = ylocation(j, i)
                ' The surface wave is damped by exp(-depth * k) and lagged by depth * k plus the
                ' surface-transfer phase.
                oldT(j, i) = deltatemp + temperatureamplitude * (p * Math.Exp(-1 * depth * soilwavenumber) / (((p + soilwavenumber) ^ 2 + soilwavenumber ^ 2) ^ 0.5)) * Math.Sin(0.262 * starttime - depth * soilwavenumber - Math.Atan(soilwavenumber / (p + soilwavenumber)))
                ' The result goes from Fahrenheit back to Celsius, so oldT stays in Celsius like
                ' the rest of the grid.
                oldT(j, i) = (oldT(j, i) - 32) / 1.8
            Next
        Next
    End Sub

    ''' <summary>
    ''' this function calculates the deep ground temperature by averaging all of the bottom nodes of the concrete to get the average bottom node temperature and then uses a calculation to get the deep ground
    ''' </summary>
    ''' <remarks></remarks>
    Sub getdeepgroundtemperature()
        'we may be able to arrive at a "deep ground temperature" by averaging concrete nodes on the bottom of the footing and making the approximation that deep ground temperature is about equal to the average ending temperature of the bottom of the concrete
        Dim bottomnodecounter As Integer = 0 'used for addition when finding an average later
        Dim averagebottomnodetemperature As Double
        ' The last column of row 1 is left out. If Tconc has only one column, the count stays 0
        ' and the average becomes NaN.
        For i As Integer = 0 To frmenvironment.Tconc.GetUpperBound(1) - 1 'go through and average the concrete bottom nodes
            averagebottomnodetemperature = averagebottomnodetemperature + frmenvironment.Tconc(1, i)
            bottomnodecounter = bottomnodecounter + 1
        Next
        averagebottomnodetemperature = averagebottomnodetemperature / bottomnodecounter
        ' For example, an average bottom temperature of 20 gives 20.3.
        deepgroundtemp = (0.83 * averagebottomnodetemperature) + 3.7
    End Sub

    Function calccurewaterheatloss(ByVal finalwatertemperature As Double) As Double
        Dim Cee As Double = Cw
        Dim roh As Double = 1000
        Dim alphaheat As Double = 0.0000630901964
        Dim lambda As Double = 18.580608
        Dim amb As Double = Ts
        ' The sign follows the air-to-water difference: qs is negative when the air is warmer than
        ' finalwatertemperature and positive when it is cooler.
        Dim qs As Double = (-roh * Cee * (amb - finalwatertemperature) * alphaheat) / lambda
        Return qs
    End Function

End Class
