' Handles one finite rectangular footing run: it cancels and reports progress for the 1D, 2D and
' 3D background workers, copies the weather inputs and start date, and works out the surroundings
' at each time step. The calculation fields shared by all methods carry state between calls, so
' the order matters. getweatherdata and calcstartdayinjulian must run first because
' singlevariables reads newweatherdata and the solar routines read startdate and the Etrange
' bounds. singlevariables then sets Ts, humidity, solar, cloudday and cloudtemptime, which a
' calcenvironmentadjustments method reads next. Those methods call calcairemmissivity and, for 2D
' and 3D, the matching calcsolarangles method, which fills the shading factors.
Imports System.ComponentModel

Partial Public Class formrectfootingfinite
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Chooses which worker to cancel from the same choices that start the run: Choice 2 reads the
    ''' rectangular footing form's analysis buttons, and any other choice reads the partially
    ''' submerged form's 3D button. The 1D and 2D workers are checked for Nothing before cancelling,
    ''' but the 3D worker is not. The empty Catch throws away any exception, so the call always
    ''' returns without an error.
    ''' </summary>
    Public Sub stopthreadcalculate()

        Try
            If formtoc.frmshape.Choice = 2 Then
                If formtoc.frmrectangularfooting.rad3danalysis.Checked Then
                    backgroundCalculator3D.CancelAsync()
                Else
                    If formtoc.frmrectangularfooting.rad1danalysis.Checked Then
                        If IsNothing(backgroundCalculator1D) = True Then
                        Else
                            backgroundCalculator1D.CancelAsync()
                        End If
                    Else
                        If IsNothing(backgroundCalculator2D) Then
                        Else
                            backgroundCalculator2D.CancelAsync()
                        End If
                    End If
                End If
            Else
                If formtoc.frmpartiallysubmerged.rad3danalysis.Checked Then
                    backgroundCalculator3D.CancelAsync()
                Else
                    ' On this path the 2D worker, if it exists, is cancelled here and may be
                    ' cancelled again just below. A second CancelAsync only sets the pending flag
                    ' again.
                    If IsNothing(backgroundCalculator2D) = False Then
                        backgroundCalculator2D.CancelAsync()
                    End If
                    If formtoc.frmrectangularfooting.rad1danalysis.Checked Then
                        If IsNothing(backgroundCalculator1D) = True Then
                        Else
                            backgroundCalculator1D.CancelAsync()
                        End If
                    Else
                        If IsNothing(backgroundCalculator2D) Then
                        Else
                            backgroundCalculator2D.CancelAsync()
                        End If
                    End If
                End If
            End If
        Catch

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' There is no Handles clause, so this handler runs only after it is attached with AddHandler.
    ''' The value comes from singlevariables and must stay within the bar's 0 to 100 range.
    ''' calculationlabel is copied to the label only once for each time changelabel is raised, and
    ''' then the flag is cleared.
    ''' </summary>
    Public Sub backgroundCalculator1D_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs)

        prgcalculating.Value = e.ProgressPercentage
        If changelabel Then
            lblcalculating.Text = calculationlabel
            changelabel = False
        End If

    End Sub

    ''' <summary>
    ''' Same as the 1D handler, for the 2D worker, and it also has to be attached with AddHandler.
    ''' </summary>
    Public Sub backgroundCalculator2D_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs)

        prgcalculating.Value = e.ProgressPercentage
        If changelabel Then
            lblcalculating.Text = calculationlabel
            changelabel = False
        End If

    End Sub

    ''' <summary>
    ''' Wired through Handles. Unlike the 1D and 2D handlers it never updates the label text.
    ''' </summary>
    Public Sub backgroundCalculator3D_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles backgroundCalculator3D.ProgressChanged

        prgcalculating.Value = e.ProgressPercentage

    End Sub

    ''' <summary>
    ''' While the program-wide close flag is set, the close is cancelled and the shared instance on
    ''' formtoc is only hidden, so it can be shown again later. Otherwise the form closes normally.
    ''' </summary>
    Private Sub frmrectfootfinite_closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If formtoc.frmGeneral.programclose = True Then
            e.Cancel = True
            formtoc.frmrectfootfinite.Hide()
        Else
            e.Cancel = False
        End If

    End Sub
    ''' <summary>
    ''' Empties the bar before a run. Step only matters for PerformStep calls, because the workers
    ''' set Value directly.
    ''' </summary>
    Public Sub intializeprogressbar()
        prgcalculating.Minimum = 0
        prgcalculating.Value = 0
        prgcalculating.Step = 1
        ' Progress is reported as a percentage of the run length, so the bar runs from 0 to 100.
        prgcalculating.Maximum = 100
    End Sub
    ''' <summary>
    ''' Attaches the four timer handlers each time the form loads. It also takes the default core
    ''' and edge points from the general form.
    ''' </summary>
    Private Sub formrectfootingfinite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler atimer.Elapsed, AddressOf ontimer
        AddHandler btimer.Elapsed, AddressOf ontimermaturity
        AddHandler ctimer.Elapsed, AddressOf ontimercompstrength
        AddHandler delaytimer.Elapsed, AddressOf ondelaytimer

        corepoint = formtoc.frmGeneral.deffrmRectFootingFiniteCorePoint
        edgepoint = formtoc.frmGeneral.deffrmRectFootingFiniteEdgePoint

    End Sub
    ''' <summary>
    ''' Goes back to the input check form and clears the print-button flag on the general form.
    ''' </summary>
    Private Sub cmdback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdback.Click
        Me.Hide()
        formtoc.frmGeneral.showprintbutton = False
        formtoc.frminputcheck.Show()
    End Sub
    ''' <summary>
    ''' Copies days*24 hourly rows of four values each. singlevariables reads column 0 as solar, 1
    ''' as air temperature, 2 as humidity in percent and 3 as wind. For example, 3 days gives rows 0
    ''' to 71. Cloud cover and newminandmax are copied once per day, with newminandmax taken from
    ''' index 0 of the source's first and third dimensions.
    ''' </summary>
    Public Sub getweatherdata()
        Dim time As Integer
        Dim dataitem As Integer
        Dim j As Integer
        For time = 0 To formtoc.frmenvironment.days * 24 - 1
            For dataitem = 0 To 3
                newweatherdata(time, dataitem) = formtoc.frmenvironment.newweatherdata(time, dataitem)
            Next
        Next
        For j = 0 To formtoc.frmenvironment.days - 1
            newclouddata(j) = formtoc.frmenvironment.clouddata(j)
        Next
        For j = 0 To formtoc.frmenvironment.days - 1
            newminandmax(j) = formtoc.frmenvironment.newminandmaxes(0, j, 0)
        Next
        latitude = formtoc.frmenvironment.latitude
        longitude = formtoc.frmenvironment.longitude
        LSM = formtoc.frmenvironment.LSM
    End Sub
    ''' <summary>
    ''' Stores the chosen start date as its day of the year. The four Etrange bounds split the year
    ''' into the piecewise Et segments, and each bound moves up by one in a leap year so that the
    ''' last one equals the year's length (366 or 365). Etrange4 is also used as the period of the
    ''' declination sine.
    ''' </summary>
    Public Sub calcstartdayinjulian()
        startdate = formtoc.frmGeneral.MonthCalendar1.SelectionStart.DayOfYear
        If DateTime.IsLeapYear(formtoc.frmGeneral.MonthCalendar1.SelectionStart.Year) Then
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
    ''' Turns the step counter time into elapsed hours by adding each phase's step count times that
    ''' phase's step length in seconds, then dividing by 3600. For example, with timetoremoval 100
    ''' at 360 s, then time 150 at 720 s: 100*360/3600 + 50*720/3600 = 10 + 10 = 20 h. With steel
    ''' forms the step length is treated as one constant for the whole run.
    ''' </summary>
    Public Sub singlevariables()
        Dim hours As Double
        If formbeenremoved = False And blanketon = False Then
            hours = time * deltatconc / 3600
        ElseIf formbeenremoved = True And blanketon = False Then
            hours = timetoremoval * originaldeltat / 3600 + (time - timetoremoval) * deltatconc / 3600
        ElseIf formbeenremoved = False And blanketon = True Then
            hours = timetoremoval * originaldeltat / 3600 + (timeblanket - timetoremoval) * afterform / 3600 + (time - timeblanket) * deltatconc / 3600
        ElseIf formbeenremoved = True And blanketon = True Then
            hours = timetoremoval * originaldeltat / 3600 + (timeblanket - timetoremoval) * afterform / 3600 + (time - timeblanket) * deltatconc / 3600
        End If

        If steelformsused = True Then
            hours = time * deltatconc / 3600
        End If

        ' starttime is an offset in hours into the weather data, and cloudday is its whole-day
        ' part. For example, 53.5 h gives day 2.
        cloudtemptime = hours + starttime
        cloudday = Convert.ToInt32(Decimal.Truncate(cloudtemptime / 24))

        Dim firstTime As Double, firstSolar As Double, firstHumidity As Double, secondTime As Double, secondSolar As Double, secondHumidity As Double, secondwind As Double, firstwind As Double
        Dim hoursprofile As Boolean

        ' Progress is only reported on whole hours, as a percentage of totaltime days. For
        ' example, hours 36 with totaltime 3 gives 36/72*100 = 50. Converting the Double to
        ' Integer for ReportProgress rounds it. hoursprofile is True only on the 2D paths and is
        ' passed to calcpoissonratio below.
        If Convert.ToDouble(Decimal.Truncate(hours)) = hours Then
            If formtoc.frmshape.Choice = 2 Then
                If formtoc.frmrectangularfooting.rad3danalysis.Checked Then
                    backgroundCalculator3D.ReportProgress((hours / (totaltime * 24)) * 100)
                    hoursprofile = False
                Else
                    If formtoc.frmrectangularfooting.rad1danalysis.Checked Then
                        backgroundCalculator1D.ReportProgress((hours / (totaltime * 24)) * 100)
                        hoursprofile = False
                    Else
                        backgroundCalculator2D.ReportProgress((hours / (totaltime * 24)) * 100)
                        hoursprofile = True
                    End If
                End If
            Else
                If formtoc.frmpartiallysubmerged.rad3danalysis.Checked Then
                    backgroundCalculator3D.ReportProgress((hours / (totaltime * 24)) * 100)
                    hoursprofile = False
                Else
                    backgroundCalculator2D.ReportProgress((hours / (totaltime * 24)) * 100)
                    hoursprofile = True
                End If
            End If

        End If

        ' At the very first hour there is no earlier row, so both ends of the interpolation use
        ' the same row. Note that this test uses time*deltatconc, not the phase-adjusted hours.
        If Decimal.Truncate(time * deltatconc / 3600) + starttime = 0 Then
            firstTime = newweatherdata(Decimal.Truncate(hours) + starttime, 1)
            secondTime = newweatherdata(Decimal.Truncate(hours) + starttime, 1)
            firstSolar = newweatherdata(Decimal.Truncate(hours) + starttime, 0)
            secondSolar = newweatherdata(Decimal.Truncate(hours) + starttime, 0)
            firstHumidity = newweatherdata(Decimal.Truncate(hours) + starttime, 2)
            secondHumidity = newweatherdata(Decimal.Truncate(hours) + starttime, 2)
            firstwind = newweatherdata(Decimal.Truncate(hours) + starttime, 3)
            secondwind = newweatherdata(Decimal.Truncate(hours) + starttime, 3)
        Else
            ' Row h-1 is the value at the start of the current hour and row h is the value at its
            ' end. For example, at hours 5.25 with starttime 0, Ts = T(4) + 0.25*(T(5) - T(4)).
            firstTime = newweatherdata(Decimal.Truncate(hours) + starttime - 1, 1)
            secondTime = newweatherdata(Decimal.Truncate(hours) + starttime, 1)
            firstSolar = newweatherdata(Decimal.Truncate(hours) + starttime - 1, 0)
            secondSolar = newweatherdata(Decimal.Truncate(hours) + starttime, 0)
            firstHumidity = newweatherdata(Decimal.Truncate(hours) + starttime - 1, 2)
            secondHumidity = newweatherdata(Decimal.Truncate(hours) + starttime, 2)
            firstwind = newweatherdata(Decimal.Truncate(hours) + starttime - 1, 3)
            secondwind = newweatherdata(Decimal.Truncate(hours) + starttime, 3)
        End If

        Dim temp1 As Double = secondTime - firstTime
        Dim temp2 As Double = secondSolar - firstSolar
        Dim temp3 As Double = secondHumidity - firstHumidity
        Dim temp4 As Double = secondwind - firstwind

        Dim dtemp As Double
        dtemp = hours - Decimal.Truncate(hours)
        Ts = firstTime + temp1 * dtemp
        solar = firstSolar + temp2 * dtemp
        ' Humidity is stored in percent and turned into a 0 to 1 fraction here, which
        ' calcairemmissivity needs.
        humidity = (firstHumidity + temp3 * dtemp) / 100
        wind = firstwind + temp4 * dtemp
        ' Sunrise inside the hour: linear interpolation from zero would spread the light over the
        ' whole hour, so the slope is taken from the next two rows and extended back to find where
        ' solar reaches zero. For example, with h=6, row 6=100 and row 7=300: slope 200, crossing
        ' 7 - 0.5 = 6.5, so hours 6.25 gives 0 and hours 6.75 gives 0.25*200 = 50. This reads one
        ' row past the current one.
        If firstSolar = 0 And secondSolar > 0 Then

            Dim deltamoveright As Double = newweatherdata(Decimal.Truncate(hours) + starttime + 1, 0) - secondSolar
            Dim deltamoverightday As Double = Decimal.Truncate(hours) + 1 - secondSolar / deltamoveright

            If hours < deltamoverightday Then
                solar = 0
            Else
                Dim amttoadd As Double = hours - deltamoverightday
                solar = amttoadd * deltamoveright

            End If
        End If

        ' Sunset inside the hour, the mirror of the case above, using rows h-2 and h-1. For
        ' example, with h=18, row 16=300 and row 17=100: slope 200, crossing 18 + 0.5 = 18.5, so
        ' hours 18.25 gives (18.5 - 18.25)*200 = 50 and hours 18.75 gives 0.
        If firstSolar > 0 And secondSolar = 0 Then
            Dim deltamoveleft As Double = newweatherdata(Decimal.Truncate(hours) + starttime - 2, 0) - firstSolar
            Dim deltamoverleftday As Double = Decimal.Truncate(hours) + firstSolar / deltamoveleft
            If hours > deltamoverleftday Then
                solar = 0
            Else
                Dim amttoremove As Double = deltamoverleftday - hours
                solar = amttoremove * deltamoveleft
            End If
        End If


        Dim day1minushalfsolar As Double
        If Decimal.Truncate(hours) + starttime > 2 Then
            day1minushalfsolar = newweatherdata(Decimal.Truncate(hours) + starttime - 2, 0) - newweatherdata(Decimal.Truncate(hours) + starttime - 1, 0)

        End If

        'checkout discontinuity.  ie day1 has no solar but day 2 has solar
        Dim discont As Double
        If day1minushalfsolar > firstSolar - secondSolar And firstSolar > secondSolar Then
            discont = 1
        Else
            discont = 1
        End If

        ' Ts is saved into Tinf only at output samples, which are every numtimes steps before the
        ' forms come off. For example, with numtimes 10, time 30 fills Tinf(3). Comparing against
        ' the truncated value only matches exact whole quotients.
        If formbeenremoved = False And blanketon = False And time / numtimes = Convert.ToDouble(Decimal.Truncate(time / numtimes)) Then
            Tinf(time / numtimes) = Ts
            calcpoissonratio(hoursprofile, time / numtimes)
        End If
        ' After form removal, the samples continue from index timechart and are counted every
        ' numtimesform steps since removal.
        If formbeenremoved = True And blanketon = False And (time - timetoremoval) / numtimesform = Convert.ToDouble(Decimal.Truncate((time - timetoremoval) / numtimesform)) Then
            Tinf(timechart + (time - timetoremoval) / numtimesform) = Ts
            calcpoissonratio(hoursprofile, timechart + (time - timetoremoval) / numtimesform)
        End If
        ' With the blanket on, the samples continue from timechart2. The step spacing is
        ' numtimesblanket, or numtimesform if the forms are also off.
        If blanketon = True And formbeenremoved = False And (time - timeblanket) / numtimesblanket = Convert.ToDouble(Decimal.Truncate((time - timeblanket) / numtimesblanket)) Then
            Tinf(timechart2 + (time - timeblanket) / numtimesblanket) = Ts
            calcpoissonratio(hoursprofile, timechart2 + (time - timeblanket) / numtimesblanket)
        End If
        If blanketon = True And formbeenremoved = True And (time - timeblanket) / numtimesform = Convert.ToDouble(Decimal.Truncate((time - timeblanket) / numtimesform)) Then
            Tinf(timechart2 + (time - timeblanket) / numtimesform) = Ts
            calcpoissonratio(hoursprofile, timechart2 + (time - timeblanket) / numtimesform)
        End If
    End Sub
    ''' <summary>
    ''' Finds the saturation pressure at air temperature Ts from a log-polynomial in the absolute
    ''' temperature A. It turns this into vapour pressure in mbar using the humidity fraction, then
    ''' mixes the cloud fraction, given emissivity 1, with a clear-sky term 1.24*(e/A)^(1/7). For
    ''' example, with cloud 0.5, e 10 mbar and A 293.15: (0.0341)^(1/7) ≈ 0.617, so 0.5 +
    ''' 0.5*1.24*0.617 ≈ 0.883.
    ''' </summary>
    Public Sub calcairemmissivity()
        Dim A As Double, Pws As Double
        Dim Asub1 As Double = -5674.535900000001, Asub2 As Double = -0.521523058, Asub3 As Double = -0.009677843, Asub4 As Double = 6.2215701E-07
        Dim Asub5 As Double = 2.0747825 / 1000000000, Asub6 As Double = -9.484024 / 1000000000000.0#, Asub7 As Double = 4.1635019
        Dim Bsub1 As Double = -5800.220600000001, Bsub2 As Double = -5.516256, Bsub3 As Double = -48.640239 / 1000.0#, Bsub4 As Double = 41.764768 / 1000000.0#
        Dim Bsub5 As Double = -1.4452093E-08, Bsub6 As Double = 6.5459673
        A = Ts + 273.15
        ' At exactly 0 °C the Asub coefficient set is used.
        If Ts > 0 Then
            Pws = Math.E ^ (Bsub1 / A + Bsub2 + Bsub3 * A + Bsub4 * A ^ 2 + Bsub5 * A ^ 3 + Bsub6 * Math.Log(A))

        Else
            Pws = Math.E ^ (Asub1 / A + Asub2 + Asub3 * A + Asub4 * A ^ 2 + Asub5 * A ^ 3 + Asub6 * A ^ 4 + Asub7 * Math.Log(A))
        End If
        Pws = Pws * 10 'Convert from kPa to mbar
        watervaporpressure = humidity * Pws

        airemmisivity = cloudcoverfraction + (1.24 * (1 - cloudcoverfraction)) * (watervaporpressure / A) ^ (1 / 7)
        ' The ground emissivity depends only on whether steel forms are used.
        If steelformsused = True Then
            Dim usesteelemissivity As Boolean = True
            groundemmisivity = 0.31893333333333335
        Else
            groundemmisivity = 0.92
        End If
    End Sub
    ''' <summary>
    ''' Combines two view factors for the steel form geometry. Fwith depends only on b=3 and works
    ''' out to about 0.1396. Fground depends on a, the brace gap h and the brace height d, and d
    ''' must be nonzero because it divides. The result weights Fground by a fixed factor and adds
    ''' 2*Fwith/3, which is about 0.0931.
    ''' </summary>
    Public Sub calcsteelviewfactors()
        Dim Fground As Double
        Dim Fwith As Double
        Dim c As Double = 13% / 16
        Dim b As Double = 3
        Dim a As Double = 4
        Dim d As Double
        Dim h As Double = steelheightbetweencrossbraces
        d = steelcrossbracingheight
        Fwith = (1 + 1 / b - ((1 + (1 / b) ^ 2) ^ 0.5)) / 2 'top to side
        Fground = (((a ^ 2 + d ^ 2) ^ 0.5 + (h ^ 2 + a ^ 2) ^ 0.5 - a - ((h - d) ^ 2 + a ^ 2) ^ 0.5)) / (2 * d)
        Dim Fwithgrndbeamonwith As Double
        Dim Fgroundwithgrndbeamconnection As Double = 0.2708333333333333
        Fwithgrndbeamonwith = 1 / 3
        steelviewfactor = (Fgroundwithgrndbeamconnection * Fground) + 2 * Fwith * Fwithgrndbeamonwith
    End Sub
    ''' <summary>
    ''' The 1D path only needs cloud cover and emissivity and does not compute solar angles. It must
    ''' run after singlevariables so that Ts and cloudday are up to date.
    ''' </summary>
    Public Sub calcenvironmentadjustments1d()
        Tsapp = Ts
        cloudcoverfraction = newclouddata(cloudday) / 100
        Call calcairemmissivity()
    End Sub

    ''' <summary>
    ''' Called with an absolute hour and its day index, so hours - day*24 is the hour of the day.
    ''' For example, 53.5 h on day 2 is 5.5 h, or 330 minutes. The result is left in the shared
    ''' fields solarbeta, solarphi, solargammawidth and solarshadedornot.
    ''' </summary>
    Public Sub calcsolarangles1d(ByVal hours As Double, ByVal day As Integer)
        Dim originaldate1 As Integer
        Dim solarshadedtemp As Double
        solarshadedtemp = solarshadedornot
        originaldate1 = startdate + day
        ' Et is chosen from the segment of the year holding the date. For example, date 50 is in
        ' the first segment: -14.2*sin(π*57/111) ≈ -14.19.
        If originaldate1 <= Etrange1 Then
            Et = -14.2 * Math.Sin(Math.PI * (originaldate1 + 7) / 111)
        ElseIf originaldate1 > Etrange1 And originaldate1 <= Etrange2 Then
            Et = 4 * Math.Sin(Math.PI * (originaldate1 - Etrange1 - 1) / 59)
        ElseIf originaldate1 > Etrange2 And originaldate1 <= Etrange3 Then
            Et = -6.5 * Math.Sin(Math.PI * (originaldate1 - Etrange2 - 1) / 80)
        ElseIf originaldate1 > Etrange3 And originaldate1 <= Etrange4 Then
            Et = 16.4 * Math.Sin(Math.PI * (originaldate1 - Etrange3 - 1) / 113)
        End If
        Et = Et
        declination = 23.45 * Math.Sin(2 * Math.PI * (284 + originaldate1) / Etrange4)

        '                                    in minutes
        Dim declinationratio As Double = 0.0578 / (Math.Cos(latitude * Math.PI / 180) * Math.Cos(declination * Math.PI / 180) * Math.Sin(Math.Acos(Math.Tan(latitude * Math.PI / 180) * Math.Tan(declination * Math.PI / 180))))
        ' AST is minutes from solar noon and is positive before noon. Multiplying by 0.25 below
        ' turns minutes into degrees of hour angle, at 15° per hour.
        AST = 720 - ((hours - (day * 24)) * 60 + Et + 4 * ((LSM) - longitude) - declinationratio)
        ' solarbeta is the sun's altitude in degrees. It is negative when the sun is below the
        ' horizon, which makes the ratio below negative.
        solarbeta = Math.Asin(Math.Cos(latitude * Math.PI / 180) * Math.Cos(declination * Math.PI / 180) * Math.Cos(AST * 0.25 * Math.PI / 180) + Math.Sin(latitude * Math.PI / 180) * Math.Sin(declination * Math.PI / 180)) * 180 / Math.PI
        solarphi = Math.Acos((Math.Sin(solarbeta * Math.PI / 180) * Math.Sin(latitude * Math.PI / 180) - Math.Sin(declination * Math.PI / 180)) / (Math.Cos(solarbeta * Math.PI / 180) * Math.Cos(latitude * Math.PI / 180))) * 180 / Math.PI
        ' The sign is flipped in the morning so the azimuth can be compared directly with the face
        ' orientation from NumericUpDown1.
        If AST > 0 Then
            solarphi = solarphi * -1
        End If
        solarpsiwidth = formtoc.frmGeneral.NumericUpDown1.Value
        solargammawidth = solarphi - solarpsiwidth
        ' cos γ / tan β is the horizontal-to-vertical ratio used as the face's sun factor.
        temphorizontaltoverticalwidth = Math.Cos(solargammawidth * Math.PI / 180) / Math.Tan(solarbeta * Math.PI / 180)

        ' The factor is zero when the ratio is negative or when the sun is on the far side of the
        ' face (|γ| between 90 and 270).
        If temphorizontaltoverticalwidth >= 0 Then
            If Math.Abs(solargammawidth) > 90 And Math.Abs(solargammawidth) < 270 Then
                solarshadedornot = 0
            Else
                solarshadedornot = temphorizontaltoverticalwidth
            End If
        Else
            solarshadedornot = 0
        End If
        ' With steel forms, the factor is scaled by the part of the brace gap left unshaded: (gap
        ' - 4*tanβ/cosγ - brace height)/gap, with a floor of 0. For example, gap 10, brace 1 and
        ' tanβ/cosγ = 1 gives (10 - 4 - 1)/10 = 0.5.
        If steelformsused = True Then
            If 4 * Math.Tan(solarbeta * Math.PI / 180) / Math.Cos(solargammawidth * Math.PI / 180) < 0 Then
            Else
                solarshadedornot = solarshadedornot * (steelheightbetweencrossbraces - 4 * Math.Tan(solarbeta * Math.PI / 180) / Math.Cos(solargammawidth * Math.PI / 180) - steelcrossbracingheight) / steelheightbetweencrossbraces
            End If
            If solarshadedornot < 0 Then
                solarshadedornot = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' When the sides are marked shaded, solarshadedornot is not set here and keeps its earlier
    ''' value.
    ''' </summary>
    Public Sub calcenvironmentadjustments2d()
        Tsapp = Ts

        cloudcoverfraction = newclouddata(cloudday) / 100
        Call calcairemmissivity()
        If formtoc.frmconstructioninputs.chkfootingsidesshaded.Checked = False Then
            Call calcsolarangles2d(cloudtemptime, cloudday)
            ' solar/sinβ scales the measured solar up to the sun's direction. If that goes over
            ' the day's newminandmax value, the factor is cut by the same ratio. For example,
            ' solar 400 with sinβ 0.5 gives 800 against 600, so the factor is divided by 1.333,
            ' which is the same as multiplying by 0.75.
            If solar / Math.Sin(solarbeta * Math.PI / 180) > newminandmax(cloudday) Then
                solarshadedornot = solarshadedornot / (solar / Math.Sin(solarbeta * Math.PI / 180) / newminandmax(cloudday))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Repeats the calcsolarangles1d steps exactly and writes the same shared fields. It is the
    ''' version called on the 2D path.
    ''' </summary>
    Public Sub calcsolarangles2d(ByVal hours As Double, ByVal day As Integer)
        Dim originaldate1 As Integer
        Dim solarshadedtemp As Double
        solarshadedtemp = solarshadedornot
        originaldate1 = startdate + day
        If originaldate1 <= Etrange1 Then
            Et = -14.2 * Math.Sin(Math.PI * (originaldate1 + 7) / 111)
        ElseIf originaldate1 > Etrange1 And originaldate1 <= Etrange2 Then
            Et = 4 * Math.Sin(Math.PI * (originaldate1 - Etrange1 - 1) / 59)
        ElseIf originaldate1 > Etrange2 And originaldate1 <= Etrange3 Then
            Et = -6.5 * Math.Sin(Math.PI * (originaldate1 - Etrange2 - 1) / 80)
        ElseIf originaldate1 > Etrange3 And originaldate1 <= Etrange4 Then
            Et = 16.4 * Math.Sin(Math.PI * (originaldate1 - Etrange3 - 1) / 113)
        End If
        Et = Et
        declination = 23.45 * Math.Sin(2 * Math.PI * (284 + originaldate1) / Etrange4)

        '                                    in minutes
        Dim declinationratio As Double = 0.0578 / (Math.Cos(latitude * Math.PI / 180) * Math.Cos(declination * Math.PI / 180) * Math.Sin(Math.Acos(Math.Tan(latitude * Math.PI / 180) * Math.Tan(declination * Math.PI / 180))))
        AST = 720 - ((hours - (day * 24)) * 60 + Et + 4 * ((LSM) - longitude) - declinationratio)
        solarbeta = Math.Asin(Math.Cos(latitude * Math.PI / 180) * Math.Cos(declination * Math.PI / 180) * Math.Cos(AST * 0.25 * Math.PI / 180) + Math.Sin(latitude * Math.PI / 180) * Math.Sin(declination * Math.PI / 180)) * 180 / Math.PI
        solarphi = Math.Acos((Math.Sin(solarbeta * Math.PI / 180) * Math.Sin(latitude * Math.PI / 180) - Math.Sin(declination * Math.PI / 180)) / (Math.Cos(solarbeta * Math.PI / 180) * Math.Cos(latitude * Math.PI / 180))) * 180 / Math.PI
        If AST > 0 Then
            solarphi = solarphi * -1
        End If
        solarpsiwidth = formtoc.frmGeneral.NumericUpDown1.Value
        solargammawidth = solarphi - solarpsiwidth
        temphorizontaltoverticalwidth = Math.Cos(solargammawidth * Math.PI / 180) / Math.Tan(solarbeta * Math.PI / 180)

        If temphorizontaltoverticalwidth >= 0 Then
            If Math.Abs(solargammawidth) > 90 And Math.Abs(solargammawidth) < 270 Then
                solarshadedornot = 0
            Else
                solarshadedornot = temphorizontaltoverticalwidth
            End If
        Else
            solarshadedornot = 0
        End If
        If steelformsused = True Then
            If 4 * Math.Tan(solarbeta * Math.PI / 180) / Math.Cos(solargammawidth * Math.PI / 180) < 0 Then
            Else
                solarshadedornot = solarshadedornot * (steelheightbetweencrossbraces - 4 * Math.Tan(solarbeta * Math.PI / 180) / Math.Cos(solargammawidth * Math.PI / 180) - steelcrossbracingheight) / steelheightbetweencrossbraces
            End If
            If solarshadedornot < 0 Then
                solarshadedornot = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' The same as the 2D adjustment, but the cap is applied to the separate width and length face
    ''' factors.
    ''' </summary>
    Public Sub calcenvironmentadjustments3d()
        Tsapp = Ts
        cloudcoverfraction = newclouddata(cloudday) / 100
        Call calcairemmissivity()
        If formtoc.frmconstructioninputs.chkfootingsidesshaded.Checked = False Then

            ' calcsolarangles3d sets formsolarcalwidth and formsolarcallength, which the cap below
            ' then scales.
            Call calcsolarangles3d(cloudtemptime, cloudday)
            If solar / Math.Sin(solarbeta * Math.PI / 180) > newminandmax(cloudday) Then
                formsolarcalwidth = formsolarcalwidth / (solar / Math.Sin(solarbeta * Math.PI / 180) / newminandmax(cloudday))
                formsolarcallength = formsolarcallength / (solar / Math.Sin(solarbeta * Math.PI / 180) / newminandmax(cloudday))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Works out the sun factor for two faces. The width face uses the orientation from
    ''' NumericUpDown1 directly, and the length face uses an orientation derived from it. Each face
    ''' has its own γ, goes through the same zero tests and steel brace scaling as the 1D routine,
    ''' and ends up in formsolarcalwidth or formsolarcallength.
    ''' </summary>
    Public Sub calcsolarangles3d(ByVal hours As Double, ByVal day As Integer)
        Dim originaldate1 As Integer
        Dim solarshadedtemp1 As Double, solarshadedtemp2 As Double
        solarshadedtemp1 = formsolarcalwidth
        solarshadedtemp2 = formsolarcallength
        originaldate1 = startdate + day
        If originaldate1 <= Etrange1 Then
            Et = -14.2 * Math.Sin(Math.PI * (originaldate1 + 7) / 111)
        ElseIf originaldate1 > Etrange1 And originaldate1 <= Etrange2 Then
            Et = 4 * Math.Sin(Math.PI * (originaldate1 - Etrange1 - 1) / 59)
        ElseIf originaldate1 > Etrange2 And originaldate1 <= Etrange3 Then
            Et = -6.5 * Math.Sin(Math.PI * (originaldate1 - Etrange2 - 1) / 80)
        ElseIf originaldate1 > Etrange3 And originaldate1 <= Etrange4 Then
            Et = 16.4 * Math.Sin(Math.PI * (originaldate1 - Etrange3 - 1) / 113)
        End If
        Et = Et
        declination = 23.45 * Math.Sin(2 * Math.PI * (284 + originaldate1) / Etrange4)
        Dim declinationratio As Double = 0.0578 / (Math.Cos(latitude * Math.PI / 180) * Math.Cos(declination * Math.PI / 180) * Math.Sin(Math.Acos(Math.Tan(latitude * Math.PI / 180) * Math.Tan(declination * Math.PI / 180))))
        '                                    in minutes
        AST = 720 - ((hours - (day * 24)) * 60 + Et + 4 * ((LSM) - longitude) - declinationratio)
        solarbeta = Math.Asin(Math.Cos(latitude * Math.PI / 180) * Math.Cos(declination * Math.PI / 180) * Math.Cos(AST * 0.25 * Math.PI / 180) + Math.Sin(latitude * Math.PI / 180) * Math.Sin(declination * Math.PI / 180)) * 180 / Math.PI
        solarphi = Math.Acos((Math.Sin(solarbeta * Math.PI / 180) * Math.Sin(latitude * Math.PI / 180) - Math.Sin(declination * Math.PI / 180)) / (Math.Cos(solarbeta * Math.PI / 180) * Math.Cos(latitude * Math.PI / 180))) * 180 / Math.PI
        If AST > 0 Then
            solarphi = solarphi * -1
        End If
        solarpsiwidth = formtoc.frmGeneral.NumericUpDown1.Value
        ' Examples of the length orientation: width 30 gives -60, width 120 gives -(360 - 120 -
        ' 90) = -150, and width -100 gives 360 - 100 - 90 = 170.
        If solarpsiwidth > 90 Then
            solarpsilength = (360 - solarpsiwidth - 90) * -1
        ElseIf solarpsiwidth < -90 Then
            solarpsilength = 360 + solarpsiwidth - 90
        Else
            solarpsilength = solarpsiwidth - 90
        End If
        solargammawidth = solarphi - solarpsiwidth
        solargammalength = solarphi - solarpsilength
        temphorizontaltoverticalwidth = Math.Cos(solargammawidth * Math.PI / 180) / Math.Tan(solarbeta * Math.PI / 180)
        If temphorizontaltoverticalwidth >= 0 Then
            If Math.Abs(solargammawidth) > 90 And Math.Abs(solargammawidth) < 270 Then
                formsolarcalwidth = 0
            Else
                formsolarcalwidth = temphorizontaltoverticalwidth
            End If
        Else
            formsolarcalwidth = 0
        End If
        temphorizontaltoverticallength = Math.Cos(solargammalength * Math.PI / 180) / Math.Tan(solarbeta * Math.PI / 180)
        If temphorizontaltoverticallength >= 0 Then
            If Math.Abs(solargammalength) > 90 And Math.Abs(solargammalength) < 270 Then
                formsolarcallength = 0
            Else
                formsolarcallength = temphorizontaltoverticallength
            End If
        Else
            formsolarcallength = 0
        End If
        ' The same brace-gap scaling and floor at 0 as in calcsolarangles1d, applied separately to
        ' each face with its own γ.
        If steelformsused = True Then
            If 4 * Math.Tan(solarbeta * Math.PI / 180) / Math.Cos(solargammawidth * Math.PI / 180) < 0 Then
                formsolarcalwidth = formsolarcalwidth
            Else
                formsolarcalwidth = formsolarcalwidth * (steelheightbetweencrossbraces - 4 * Math.Tan(solarbeta * Math.PI / 180) / Math.Cos(solargammawidth * Math.PI / 180) - steelcrossbracingheight) / steelheightbetweencrossbraces
            End If
            If formsolarcalwidth < 0 Then
                formsolarcalwidth = 0
            End If
            If 4 * Math.Tan(solarbeta * Math.PI / 180) / Math.Cos(solargammalength * Math.PI / 180) < 0 Then
                formsolarcallength = formsolarcallength
            Else
                formsolarcallength = formsolarcallength * (steelheightbetweencrossbraces - 4 * Math.Tan(solarbeta * Math.PI / 180) / Math.Cos(solargammalength * Math.PI / 180) - steelcrossbracingheight) / steelheightbetweencrossbraces
            End If
            If formsolarcallength < 0 Then
                formsolarcallength = 0
            End If
        End If
    End Sub

End Class
