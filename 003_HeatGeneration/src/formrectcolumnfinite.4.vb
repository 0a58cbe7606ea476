Option Strict Off
Option Explicit On
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Math
Partial Public Class formrectcolumnfinite
    Inherits System.Windows.Forms.Form

    '     Publics First.  Rectangular Section Finite Difference

    '      Variables for the real time analysis

    '     Properties of the concrete and the formwork

    '   Properties of both the form and the liner


    '    Variables for the calculation of the hydration of concrete

    '     Variables for solarcal calculation

    '  Privates first
    Private Const steelcrossbracingheight As Double = 3.25
    Private Const steelheightbetweencrossbraces As Double = 12
    '   Convienence variables

    'variables for the weather input

    'Publics
    'Variables for strength calculations

    ''' <summary>
    ''' Works out the elapsed hours for the current step, interpolates the hourly weather rows to
    ''' that moment, stores the ambient value at each 5-minute record, and then sets the face solar
    ''' factors and sky emissivity. Each curing phase runs at its own timestep, so the elapsed time
    ''' is summed phase by phase.
    ''' </summary>
    Public Sub singlevariables()
        Dim dtfinal, Tsnot, solarnot, solarday, trackertemp, trackersolar, HumidityNot, HumidityDay, WindNot, WindDay, trackerhumidity, trackerwind As Double
        Dim timeinhours As Double
        Dim timetoconsider As Double
        'Gets the single values of the atmospheric conditions
        'time to consider
        If formbeenremoved = False And blanketon = False Then
            ' With forms on and no blanket, every step so far used deltatconc. For example, time
            ' 600 at 60 s gives 10 hours.
            timetoconsider = (time) * deltatconc / 3600
        ElseIf formbeenremoved = True And blanketon = False Then
            timetoconsider = timetoremoval * originaldeltat / 3600 + (time - timetoremoval) * deltatconc / 3600
        ElseIf formbeenremoved = False And blanketon = True Then
            ' The blanket phases count three spans: steps before removal at originaldeltat, steps
            ' up to timeblanket at afterform, and the rest at deltatconc.
            timetoconsider = timetoremoval * originaldeltat / 3600 + (timeblanket - timetoremoval) * afterform / 3600 + (time - timeblanket) * deltatconc / 3600
        ElseIf formbeenremoved = True And blanketon = True Then
            timetoconsider = timetoremoval * originaldeltat / 3600 + (timeblanket - timetoremoval) * afterform / 3600 + (time - timeblanket) * deltatconc / 3600
        End If

        ' The result is hours since the start of the weather rows. dayrange is the whole days in
        ' that total; for example, 33 hours gives day 1.
        timeinhours = timetoconsider + starttime
        Dim dayrange As Integer
        dayrange = CType(Decimal.Truncate(CDec(timeinhours / 24)), Integer)

        If Decimal.Truncate(CDec(timetoconsider)) = timetoconsider Then
            ' This reports only on whole hours, as a percentage of totaltime*24. BackgroundWorker
            ' throws here unless WorkerReportsProgress is enabled.
            backgroundCalculator.ReportProgress(CType(timetoconsider / (totaltime * 24) * 100, Integer))
        End If

        'gets the variables for the day
        If Not Decimal.Truncate(CDec(time * deltatconc / 3600)) + starttime > 0 Then
            ' This branch is taken only when the hour index plus starttime is not positive. Both
            ' ends then read the same row, so the weather stays constant and row -1 is never read.
            Tsnot = newweatherdata(CType(Decimal.Truncate(CDec(timetoconsider)) + starttime, Integer), 1)
            trackertemp = newweatherdata(CType(Decimal.Truncate(CDec(timetoconsider)) + starttime, Integer), 1)
            solarnot = newweatherdata(CType(Decimal.Truncate(CDec(timetoconsider)) + starttime, Integer), 0)
            trackersolar = newweatherdata(CType(Decimal.Truncate(CDec(timetoconsider)) + starttime, Integer), 0)
            HumidityNot = newweatherdata(CType(Decimal.Truncate(CDec(timetoconsider)) + starttime, Integer), 2)
            trackerhumidity = newweatherdata(CType(Decimal.Truncate(CDec(timetoconsider)) + starttime, Integer), 2)
            WindNot = newweatherdata(CType(Decimal.Truncate(CDec(timetoconsider)) + starttime, Integer), 3)
            trackerwind = newweatherdata(CType(Decimal.Truncate(CDec(timetoconsider)) + starttime, Integer), 3)
        Else
            ' Otherwise the value runs from row h-1 at the start of the hour to row h at the end
            ' of it, where h is the whole hour plus starttime.
            Tsnot = newweatherdata(CType(Decimal.Truncate(CDec(timetoconsider)) + starttime - 1, Integer), 1)
            trackertemp = newweatherdata(CType(Decimal.Truncate(CDec(timetoconsider)) + starttime, Integer), 1)
            solarnot = newweatherdata(CType(Decimal.Truncate(CDec(timetoconsider)) + starttime - 1, Integer), 0)
            trackersolar = newweatherdata(CType(Decimal.Truncate(CDec(timetoconsider)) + starttime, Integer), 0)
            HumidityNot = newweatherdata(CType(Decimal.Truncate(CDec(timetoconsider)) + starttime - 1, Integer), 2)
            trackerhumidity = newweatherdata(CType(Decimal.Truncate(CDec(timetoconsider)) + starttime, Integer), 2)
            WindNot = newweatherdata(CType(Decimal.Truncate(CDec(timetoconsider)) + starttime - 1, Integer), 3)
            trackerwind = newweatherdata(CType(Decimal.Truncate(CDec(timetoconsider)) + starttime, Integer), 3)
        End If
        'linear interpolation kept for the weather variables
        trackertemp = trackertemp - Tsnot
        solarday = trackersolar - solarnot
        HumidityDay = trackerhumidity - HumidityNot
        WindDay = trackerwind - WindNot
        ' dtfinal is the fraction of the current hour. At 10.25 hours it is 0.25, so Ts is a
        ' quarter of the way from Tsnot to the next row.
        dtfinal = timetoconsider - Decimal.Truncate(CDec(timetoconsider))
        Ts = Tsnot + trackertemp * dtfinal
        solar = solarnot + solarday * dtfinal
        ' Humidity rows are percentages. They are stored as a 0 to 1 fraction because
        ' calcairemmissivity multiplies by it directly.
        humidity = (HumidityNot + HumidityDay * dtfinal) / 100
        wind = WindNot + WindDay * dtfinal

        'linear interpolation may not be the best for solar data.  Looks more sinusoidal
        Dim startcooling As Double
        Dim cooling As Double
        'decreases the solar radiation IF there is no sun at one and not the other iteration
        If solarnot = 0 And trackersolar > 0 Then
            Dim end1 As Double
            Dim solarend As Double
            Dim Et As Double
            solarend = newweatherdata(CType(Decimal.Truncate(CDec(timetoconsider)) + starttime + 1, Integer), 0) - trackersolar
            end1 = Decimal.Truncate(CDec(timetoconsider)) + 1 - trackersolar / solarend
            If timetoconsider < end1 Then
                solar = 0
            Else
                Et = timetoconsider - end1
                solar = Et * solarend
            End If
        End If

        ' This is the sunset mirror of the case above. The slope from the hour before sets the
        ' time at which radiation reaches zero, and solar is held at zero after that.
        If solarnot > 0 And trackersolar = 0 Then

            Dim starting As Double
            Dim startsolar As Double
            Dim Et As Double
            startsolar = newweatherdata(CType(Decimal.Truncate(CDec(timetoconsider)) + starttime - 2, Integer), 0) - solarnot
            starting = Decimal.Truncate(CDec(timetoconsider)) + solarnot / startsolar
            If timetoconsider > starting Then
                solar = 0
            Else
                Et = starting - timetoconsider
                solar = Et * startsolar
            End If
        End If

        'Sets startcooling as the previous day's maximum
        If Decimal.Truncate(CDec(timetoconsider)) + starttime > 2 Then
            startcooling = newweatherdata(CType(Decimal.Truncate(CDec(timetoconsider)) + starttime - 2, Integer), 0) - newweatherdata(CType(Decimal.Truncate(CDec(timetoconsider)) + starttime - 1, Integer), 0)
        End If
        'elimiates the nighttime solar radiation by setting cooling to 1.
        If startcooling > (solarnot - trackersolar) And solarnot > trackersolar Then
            cooling = 1
        Else
            cooling = 1
        End If

        'sets the temperature of the surrounding
        'verifies that this is the beginning of a day
        If formbeenremoved = False And blanketon = False And (time / numtimes) = Decimal.Truncate(CDec(time / numtimes)) Then
            Tinf(CType(time / numtimes, Integer)) = Ts
            calcpoissonratio(CType(time / numtimes, Integer))
        End If
        If formbeenremoved = True And blanketon = False And ((time - timetoremoval) / numtimesform) = Decimal.Truncate(CDec((time - timetoremoval) / numtimesform)) Then
            ' After form removal the slots continue from timechart and are counted in afterform
            ' steps.
            Tinf(CType(timechart + (time - timetoremoval) / numtimesform, Integer)) = Ts
            calcpoissonratio(CType(timechart + (time - timetoremoval) / numtimesform, Integer))
        End If
        If blanketon = True And formbeenremoved = False And ((time - timeblanket) / numtimesblanket) = Decimal.Truncate(CDec((time - timeblanket) / numtimesblanket)) Then
            ' While a blanket is on, slots continue from timechart2, counted in numtimesblanket
            ' steps.
            Tinf(CType(timechart2 + ((time - timeblanket) / numtimesblanket), Integer)) = Ts
            calcpoissonratio(CType(timechart2 + (time - timeblanket) / numtimesblanket, Integer))
        End If
        If blanketon = True And formbeenremoved = True And ((time - timeblanket) / numtimesform) = Decimal.Truncate(CDec((time - timeblanket) / numtimesform)) Then
            Tinf(CType(timechart2 + ((time - timeblanket) / numtimesform), Integer)) = Ts
            calcpoissonratio(CType(timechart2 + (time - timeblanket) / numtimesform, Integer))
        End If

        Tsapp = Ts

        ' The cloud row is a daily percentage, indexed by whole days since the start of the rows.
        cloudcoverfraction = newclouddata(dayrange) / 100
        'gets the air emmissivity
        calcairemmissivity()
        'modifies the solar radiation for different face orientation.
        calcsolarangles(timeinhours, dayrange)
        'performs a reverse calculation of the solar radiation.  For all cloudy conditions, it modifies the measured solar radiation so
        '   the value the program actually receives or calculates is a clear day.
        'this section has never been tested and is NOT well understood.
        If solar / Sin(solarbeta * PI / 180) > newminandmax(dayrange) Then
            formsolarcalwidth = formsolarcalwidth / ((solar / Sin(solarbeta * PI / 180)) / newminandmax(dayrange))
            formsolarcaldepth = formsolarcaldepth / ((solar / Sin(solarbeta * PI / 180)) / newminandmax(dayrange))
        End If

    End Sub
    'sets values to be used in the calcsolarangles function

    Public Sub calcsolarangles(ByVal hours As Double, ByVal day As Integer)
        ' unsets the multiplication of gamma by the declination after a meeting about unit conversions in 2000
        Dim newday As Integer
        Dim declinationratio As Double

        Dim temp As Double

        Dim widthangle As Double 'represents angle between face of concrete and direct normal of the sun
        Dim depthangle As Double 'represents angle between face of concrete and direct normal of the sun
        'initially set the solar heat production to what it is without mulipliation
        widthangle = formsolarcalwidth
        depthangle = formsolarcaldepth


        ' newday is a day-of-year count built from startdate plus the whole days elapsed.
        newday = CType(startdate + day, Integer)


        'First we find Et.
        If Not newday > Etrange1 Then
            Et = -14.2 * System.Math.Sin(PI * (newday + 7) / 111)
        ElseIf newday > Etrange1 And newday <= Etrange2 Then
            Et = 4.0 * System.Math.Sin(PI * (newday - Etrange1 - 1) / 59)
        ElseIf newday > Etrange2 And newday <= Etrange3 Then
            Et = -6.5 * System.Math.Sin(PI * (newday - Etrange2 - 1) / 80)
        ElseIf newday > Etrange3 And newday <= Etrange4 Then
            Et = 16.4 * System.Math.Sin(PI * (newday - Etrange3 - 1) / 113)
        End If
        Et = Et
        ' declination is updated further down, so this line uses the value left by the previous
        ' call.
        temp = (System.Math.Cos(latitude * PI / 180) * System.Math.Cos(declination * PI / 180) * System.Math.Sin(System.Math.Acos(System.Math.Tan(latitude * PI / 180) * System.Math.Tan(declination * PI / 180))))
        declinationratio = 0.0578 / temp
        'next we find AST
        AST = 720 - (((hours - day * 24) * 60 + Et + 4 * (LSM - longitude) - declinationratio))

        '   Finds the declination at a given hour
        declination = 23.45 * System.Math.Sin(2 * PI * (284 + newday) / Etrange4)

        'find solar beta
        solarbeta = System.Math.Asin(System.Math.Cos(latitude * PI / 180) * System.Math.Cos(declination * PI / 180) * System.Math.Cos(AST * 0.25 * PI / 180) + System.Math.Sin(latitude * PI / 180) * System.Math.Sin(declination * PI / 180)) * 180 / PI
        'solar beta ranges from -90 to 90.  Therefore, to calculate Solar Phi, we must account for angle difference
        ' In the first and second quadrants
        solarphi = (System.Math.Acos((System.Math.Sin(solarbeta * PI / 180) * System.Math.Sin(latitude * PI / 180) - System.Math.Sin(declination * PI / 180)) / (System.Math.Cos(solarbeta * PI / 180) * System.Math.Cos(latitude * PI / 180)))) * 180 / PI
        'Corrects the Acos answer to account for solarphi's range of -180 to 180
        If (AST > 0) Then
            solarphi = solarphi * -1
        End If

        solargammawidth = solarphi - solarpsiwidth    'Unsure about this! Solar azimuth will depend on how the solar azimuth is
        'measured ( positive south of west or south of east)
        solargammadepth = solarphi - solarpsidepth    'Unsure about this! Solar azimuth will depend on how the solar azimuth is
        'measured ( positive south of west or south of east)

        '    finds the longer side direct normal tilt ratio
        temphorizontaltoverticalwidth = System.Math.Cos(solargammawidth * PI / 180) / (System.Math.Tan(solarbeta * PI / 180))
        If temphorizontaltoverticalwidth >= 0 Then
            If System.Math.Abs(solargammawidth) > 90 And System.Math.Abs(solargammawidth) < 270 Then
                formsolarcalwidth = 0
            Else
                formsolarcalwidth = temphorizontaltoverticalwidth
            End If
        Else
            formsolarcalwidth = 0
        End If

        '    finds the shorter side direct normal tilt ratio
        temphorizontaltoverticaldepth = System.Math.Cos(solargammadepth * PI / 180) / (System.Math.Tan(solarbeta * PI / 180))
        If temphorizontaltoverticaldepth >= 0 Then
            If System.Math.Abs(solargammadepth) > 90 And System.Math.Abs(solargammadepth) < 270 Then
                formsolarcaldepth = 0
            Else
                formsolarcaldepth = temphorizontaltoverticaldepth
            End If
        Else
            formsolarcaldepth = 0
        End If


        'If steel formwork is specified,  adjust the calculated solar radiation (defined in mod_geomfactor page)
        If steelformson = True Then


            ' With steel forms, the factor is multiplied by the unshaded share of the bracing bay:
            ' (12 - 4*tan(beta)/cos(gamma) - 3.25)/12. For example, beta 45 and gamma 0 give
            ' 4.75/12, about 0.40. A negative shading term leaves the factor unchanged.
            If (4 * System.Math.Tan(solarbeta * PI / 180) / System.Math.Cos(solargammawidth * PI / 180)) < 0 Then 'this changes the solar radiation from zero degrees to some steel formwork
                formsolarcalwidth = formsolarcalwidth
            Else
                formsolarcalwidth = formsolarcalwidth * (steelheightbetweencrossbraces - (4 * System.Math.Tan(solarbeta * PI / 180) / System.Math.Cos(solargammawidth * PI / 180)) - steelcrossbracingheight) / steelheightbetweencrossbraces  'gets the total shaded area
            End If

            ' Deep shading can drive the product negative, so it is clamped at zero.
            If formsolarcalwidth < 0 Then
                formsolarcalwidth = 0
            End If

            If (4 * System.Math.Tan(solarbeta * PI / 180) / System.Math.Cos(solargammadepth * PI / 180)) < 0 Then 'this changes the solar radiation from zero degrees to some steel formwork
                formsolarcaldepth = formsolarcaldepth
            Else
                formsolarcaldepth = formsolarcaldepth * ((steelheightbetweencrossbraces) - (4 * System.Math.Tan(solarbeta * PI / 180) / System.Math.Cos(solargammadepth * PI / 180)) - steelcrossbracingheight) / steelheightbetweencrossbraces  'gets the total shaded area
            End If

            If formsolarcaldepth < 0 Then
                formsolarcaldepth = 0
            End If
        End If

    End Sub
    ''' <summary>
    ''' Sets watervaporpressure and airemmisivity from Ts (°C), humidity as a fraction, and
    ''' cloudcoverfraction. Ts, humidity and cloud cover must already be set for the current step.
    ''' </summary>
    Public Sub calcairemmissivity()
        Dim a, b, c, d, ecoef, f, g, aliquid, firsthalfsaturaion, Tk As Double
        a = -5674.5359
        b = -0.521523058
        c = -0.009677843
        d = 0.00000062215701
        ecoef = 0.0000000020747825
        f = -0.0000000000009484024
        g = 4.1635019
        aliquid = -5800.2206
        Dim h, i, j, k, l As Double
        h = -5.516256
        i = -0.048640239
        j = 0.000041764768
        k = -0.000000014452093
        l = 6.5459673
        Tk = Ts + 273.15
        ' The saturation curve uses the fit over liquid water above 0 °C and the fit over ice at
        ' or below it. Both are exp(a/T + ... + g*ln T) with T in kelvin.
        If Ts > 0 Then 'water is liquid
            firsthalfsaturaion = Pow(Math.E, (aliquid / Tk + h + i * Tk + j * Tk ^ 2 + k * Tk ^ 3 + l * Log(Tk)))
        Else
            firsthalfsaturaion = Pow(Math.E, (a / Tk + b + c * Tk + d * Tk ^ 2 + ecoef * Tk ^ 3 + f * Tk ^ 4 + g * Log(Tk)))
        End If
        firsthalfsaturaion *= 10
        watervaporpressure = humidity * firsthalfsaturaion

        'air emmissivity according to Watmuff, Charters, & Proctor  equation 11.2.  Worked best (when compared to Larson's publication in JACI title p.g.58)
        airemmisivity = cloudcoverfraction + (1.24 * (1 - cloudcoverfraction) * ((watervaporpressure / Tk) ^ (1 / 7)))
        ' If thermocouples are currently blocked from the sky, correct the emissivity for that known factor.
        If steelformson = True Then
            Dim totalviewfactor As Boolean
            totalviewfactor = True
            airemmisivity += 0.31893333333333335
        Else
            airemmisivity += 0.92
        End If


    End Sub

    ''' <summary>
    ''' Every failing check shows its own message, not just the first. A zero entry counts as not
    ''' entered. The result is False if any check failed.
    ''' </summary>
    Public Function checkinputs() As Boolean
        'makes sure that the inputs are all suitable for running the program
        Dim completeinputs As Boolean
        completeinputs = True
        If formtoc.frmconstructioninputs.placementtemp = 0 Then
            MsgBox("You chose the fresh placement temperature to be 0. Please Re-enter the fresh concrete temperature.")
            completeinputs = False
        End If
        If formtoc.frmconstructioninputs.removalage = 0 Then
            MsgBox("You chose the form removal age to be 0.  Please Re-enter the form removal age.")
            completeinputs = False
        End If
        If formtoc.frmconstructioninputs.delay = 0 And specialcure = True Then
            MsgBox("You chose the delay time to be 0.  Please Re-enter the delay time.")
            completeinputs = False
        End If
        If formtoc.frmmixtureproportioninputs.cementcontent = 0 Then
            MsgBox("You chose the cement content to be 0. Please Re-enter the cement content.")
            completeinputs = False
        End If
        If formtoc.frmmixtureproportioninputs.watercontent = 0 Then
            MsgBox("You chose the water content to be 0. Please Re-enter the water content.")
            completeinputs = False
        End If
        If formtoc.frmmixtureproportioninputs.coarseaggregatecontent = 0 Then
            MsgBox("You chose the coarse aggregate content to be 0. Please Re-enter the coarse aggregate content.")
            completeinputs = False
        End If
        If formtoc.frmmixtureproportioninputs.fineaggregatecontent = 0 Then
            MsgBox("You chose the fine aggregate content to be 0. Please Re-enter the fine aggregate content.")
            completeinputs = False
        End If
        If formtoc.frmGeneral.unittype = 1 Then 'Fahrenheit
            ' The smallest section side is 3 in unittype 1 and 0.9144 (3 ft in metres) otherwise.
            ' This keeps the grid in assigndimensions at least 6 nodes per half side.
            If formtoc.frmrectangularcolumn.rectcoldepth < 3 Or formtoc.frmrectangularcolumn.rectcolwidth < 3 Then
                MsgBox("You chose a member dimension not allowed.  Please re-enter the member dimensions.")
                completeinputs = False
            End If
        Else 'Celsius
            If formtoc.frmrectangularcolumn.rectcoldepth < 0.9144 Or formtoc.frmrectangularcolumn.rectcolwidth < 0.9144 Then
                MsgBox("You chose a member dimension not allowed.  Please re-enter the member dimensions.")
                completeinputs = False
            End If
        End If

        'checks to make sure water temps are not 0
        If formtoc.frmrectangularcolumn.chksubmerged.Checked = True Then
            If formtoc.frmconstructioninputs.extwatertemp = 0 Then
                MsgBox("You have an invalid exterior water temperature. Please Re-enter the water temperature.")
                completeinputs = False
            End If
        End If
        If formtoc.frmmaterialinputs.usebogueequations = True Then
            ' C3S and C2S only need to be nonzero, while the other oxides may be zero but not
            ' negative.
            If formtoc.frmmaterialinputs.C3S = 0.0 Or formtoc.frmmaterialinputs.C2S = 0.0 Or formtoc.frmmaterialinputs.C3A < 0.0 Or formtoc.frmmaterialinputs.C4AF < 0.0 Or formtoc.frmmaterialinputs.SO3 < 0.0 Or formtoc.frmmaterialinputs.freeCaO < 0.0 Or formtoc.frmmaterialinputs.MgO < 0.0 Then
                MsgBox("You have an invalid Chemical/Physical Property.  Please Re-enter the Chemical/Physical Properties.")
                completeinputs = False
            End If
        End If
        ' The ultimate degree of hydration must be in (0, 1]. Hu must be positive. E, beta and tau
        ' only need to be nonzero.
        If formtoc.frmmaterialinputs.actenergy = 0.0 Or formtoc.frmmaterialinputs.beta = 0.0 Or formtoc.frmmaterialinputs.tau = 0.0 Or formtoc.frmmaterialinputs.alpha <= 0.0 Or formtoc.frmmaterialinputs.alpha > 1.0 Or formtoc.frmmaterialinputs.hu <= 0.0 Then
            MsgBox("You have an invalid hydration parameter.  Please Re-enter the hydration parameters.")
            completeinputs = False
        End If


        Return completeinputs
    End Function


    'Sets many of the constants that will be required
    Public Sub assignconstants()
        calcstartdayinjulian()
        If formtoc.frmGeneral.unittype = 1 Then
            ' unit1 and unit2 turn °C into °F as C*9/5 + 32.
            unit1 = 9 / 5
            unit2 = 32
        Else
            unit1 = 1
            unit2 = 0
        End If
        deltatconc = formtoc.frmconstructioninputs.deltat
        'finds out if the form is wood
        If formtoc.frmconstructioninputs.cboformtype.Text = "Steel" Then
            usewidthform = False
            usedepthform = False
            ' Steel forms always run at 60 s, whatever timestep was entered. With this value
            ' numtimes becomes 5.
            deltatconc = 60
            steelformson = True
            calcsteelviewfactors()
        Else
            usewidthform = True
            usedepthform = True
            steelformson = False
            steelviewfactor = 0
        End If
        curing()
        afterform = 20 '20 seconds is the maximum timestep for after form not insulated   well documented
        ' blankettimestep is assigned only when a wet blanket is chosen.
        numtimesblanket = 300 / blankettimestep

        'sets the time interval length while form is in place in the program equal to the time interval length
        'after having been removed
        'Form and Concrete Properties
        deltatform = deltatconc
        originaldeltat = deltatconc
        kform = formtoc.frmconstructioninputs.kform
        cpform = formtoc.frmconstructioninputs.cpform
        rowform = formtoc.frmconstructioninputs.rowform
        'sets the kliner, thickness, heat capacity, and row of the liner
        formlinerk = 0.7437
        formlinerthick = 0.036 'Ktor document says 1.4 inches
        formlinercp = 1549.1
        formlinerrow = 1121
        calcrowconc()

        assigndimensions()
        assignwatertemps()

        widthformthick = formtoc.frmconstructioninputs.formthick
        depthformthick = formtoc.frmconstructioninputs.formthick
        If formtoc.frmconstructioninputs.chkwidthformliner.Checked = True Then
            ' The liner and form are treated as layers in series, so k is total thickness over the
            ' sum of thickness/k. For example, a 0.02 form at k 0.1 plus the liner gives about
            ' 0.056/0.248, or 0.23. cp and density are thickness-weighted averages. The thickness
            ' is increased last, because the averages need the bare form thickness.
            widthformk = 1 / ((widthformthick / kform) + (formlinerthick / formlinerk)) * (widthformthick + formlinerthick)
            widthformcp = (cpform * widthformthick + formlinercp * formlinerthick) / (widthformthick + formlinerthick)
            widthformrow = (rowform * widthformthick + formlinerrow * formlinerthick) / (widthformthick + formlinerthick)
            widthformthick = widthformthick + formlinerthick
            usewidthform = True
        Else
            widthformk = kform
            widthformcp = cpform
            widthformrow = rowform
        End If
        If formtoc.frmconstructioninputs.chkdepthformliner.Checked = True Then
            depthformk = 1 / ((depthformthick / kform) + (formlinerthick / formlinerk)) * (depthformthick + formlinerthick)
            depthformcp = (cpform * depthformthick + formlinercp * formlinerthick) / (depthformthick + formlinerthick)
            depthformrow = (rowform * depthformthick + formlinerrow * formlinerthick) / (depthformthick + formlinerthick)
            depthformthick = depthformthick + formlinerthick
            usedepthform = True
        Else
            depthformk = kform
            depthformcp = cpform
            depthformrow = rowform
        End If
        'form absorbtivity
        alphaform = formtoc.frmconstructioninputs.formabs
        'Values obtained from "Solar Absorption of Common Building Materials"
        '   and from "A PC Program for Analyzing the Thermal Performance of Solar Heated Buildings"
        '   Wayne C. Turner P.E., ISBN #0-88173-041-8, Marcel Dekar Inc. and Fairmont Press
        alphaconc = 0.55 'https://www.usgbc.org/Docs/Archive/General/Docs19346.pdf
        emmform = formtoc.frmconstructioninputs.formemm
        emmconc = 0.92   'https://www.usgbc.org/Docs/Archive/General/Docs19346.pdf
        'initial concrete and ambient temperture and other parameters in the user form.
        assignhydration()

        If formtoc.frmGeneral.unittype = 1 Then
            ' The fresh temperature is always stored in °C.
            freshtemp = (formtoc.frmconstructioninputs.placementtemp - 32) / 1.8
        Else
            freshtemp = (formtoc.frmconstructioninputs.placementtemp)
        End If
        assignstarttime()
        ' Removal age and delay are truncated to whole units.
        timeform = Decimal.Truncate(CDec(formtoc.frmconstructioninputs.removalage))
        timedelay = Decimal.Truncate(CDec(formtoc.frmconstructioninputs.delay))


        solarpsiwidth = CType(formtoc.frmGeneral.NumericUpDown1.Value, Double)
        ' The depth face is the width face turned by -90. For example, 0 gives -90. Inputs below
        ' -90 wrap by +360, so -120 gives 150.
        If solarpsiwidth > 90 Then
            solarpsidepth = solarpsiwidth - 90
        ElseIf solarpsiwidth < -90 Then
            solarpsidepth = 360 + solarpsiwidth - 90
        Else
            solarpsidepth = solarpsiwidth - 90
        End If
        getstrengthcoefficients()
        performthermalstressanalysis = False
        ' The thermal stress analysis runs only when it is requested, and only if either
        ' Nurse-Saul is chosen with nonzero a and b, or equivalent age is chosen.
        If formtoc.frmmechanicalproperties.chkcalculatethermalstresses.Checked = True Then
            If a <> 0 And b <> 0 And formtoc.frmmechanicalproperties.radnursesaul.Checked = True Then
                performthermalstressanalysis = True
            End If
            If formtoc.frmmechanicalproperties.radequivalentage.Checked = True Then
                performthermalstressanalysis = True
            End If
        End If
    End Sub
    Public Sub getstrengthcoefficients()

        If formtoc.frmGeneral.unittype = 1 Then

            ' fcult is kept in MPa; psi input is divided by 145.038.
            fcult = CType(formtoc.frmmechanicalproperties.nudfult.Value, Double) / 145.038
            a = formtoc.frmmechanicalproperties.a
            b = formtoc.frmmechanicalproperties.b
        Else

            fcult = CType(formtoc.frmmechanicalproperties.nudfult.Value, Double)
            a = formtoc.frmmechanicalproperties.a
            b = formtoc.frmmechanicalproperties.b
        End If

        taus = CType(formtoc.frmmechanicalproperties.nudtaus.Value, Double)
        betas = CType(formtoc.frmmechanicalproperties.nudbetas.Value, Double)
    End Sub
    Public Sub curing()
        specialcure = False
        hasblanket = False
        'current inputs on spreadsheet do not give a good idea of how other values were determined.  Recommend, all absorptivities be reassessed
        If formtoc.frmconstructioninputs.chkcure.Checked = True Then
            specialcure = True
            afterconcemm = 0.92F
            afterconcabs = 0.5
        End If

        If formtoc.frmconstructioninputs.chkwetblanket.Checked = True Then
            specialcure = True
            afterconcemm = 0.95F
            afterconcabs = 0.65F
            hasblanket = True
            blanketthick = 0.02
            If formtoc.frmGeneral.unittype = 1 Then
                ' Blanket k is thickness over the entered R value; for example, 0.02/0.5 gives
                ' 0.04. In unittype 1 the result is also scaled by 5.674465899.
                blanketk = blanketthick / CType(formtoc.frmconstructioninputs.nudrvalue.Value, Double) * 5.674465899
            Else
                blanketk = blanketthick / CType(formtoc.frmconstructioninputs.nudrvalue.Value, Double)
            End If

            blanketrow = 320
            blanketcp = 2000
            blankettimestep = 30
        End If
        plasitconsidesafterremoval = False
        If formtoc.frmconstructioninputs.chkblackplastic.Checked = True Then
            specialcure = True
            afterconcemm = 0.96F
            afterconcabs = 0.65F
            plasitconsidesafterremoval = True
        End If

        If formtoc.frmconstructioninputs.chkclearplastic.Checked = True Then
            specialcure = True
            afterconcemm = 0.92F
            afterconcabs = 0.6F
            plasitconsidesafterremoval = True
        End If
    End Sub
    'assigns the hydration parameters from the user form to publicly assigned values
    'the hydration parameters as gotten from the TCR spreadsheet
    'hu is not returned from the TCR calcualtor doc 12-16-03.doc dataset in ToC vault
    'Therefore I assume taht tcr is wrong on how hu is calculated
    Public Sub assignhydration()
        E = formtoc.frmmaterialinputs.actenergy
        Beta = formtoc.frmmaterialinputs.beta
        Tau = formtoc.frmmaterialinputs.tau
        alphau = formtoc.frmmaterialinputs.alpha
        Hu = formtoc.frmmaterialinputs.hu
    End Sub
    'assigns the water temperatures and corrects if metric unites are set.
    Public Sub assignwatertemps()
        If formtoc.frmrectangularcolumn.chksubmerged.Checked = True Then
            If formtoc.frmGeneral.unittype = 1 Then
                watertemp = (formtoc.frmconstructioninputs.extwatertemp - 32) / 1.8
            Else
                watertemp = formtoc.frmconstructioninputs.extwatertemp
            End If
        End If
    End Sub
    'assigns the start time and stoptimes in relation to the desired time
    Public Sub assignstarttime()
        Dim placementtime As New generalcalcs()
        starttime = placementtime.getstarttime(formtoc.frmGeneral.cboplacementtime.Text)
        ' numtimes and numtimesform are steps per 5-minute record. For example, 300/60 gives 5,
        ' and 300/20 gives 15.
        numtimes = 300 / deltatconc
        numtimesform = 300 / afterform
        ' totaltime is in days, and the progress report multiplies it by 24.
        totaltime = formtoc.frmenvironment.days - 1
    End Sub
    'initially the concrete weight, coarse, fine, cement, flyash, slag, silica fume,
    'the low grade silica fume, ultrafine per volume of concrete produced.
    Public Sub calcrowconc()
        Dim placementtime As New generalcalcs()
        Dim kfact, cpfactor As Double

        If formtoc.frmGeneral.unittype = 1 Then
            kfact = 1.729577206 'converts btu/(ft.hr.F) to W/(m.K)
            cpfactor = 4186.8 'converts BTU/(lb.F) to J/(kg.C)
        Else
            kfact = 1 '   W/(m.K)
            cpfactor = 1
        End If

        cement = placementtime.getweigthtpervolume(formtoc.frmmixtureproportioninputs.cementcontent, formtoc.frmGeneral.unittype) 'kg/m3 or lb/ft3 of concrete
        Ww = placementtime.getweigthtpervolume(formtoc.frmmixtureproportioninputs.watercontent, formtoc.frmGeneral.unittype) 'kg/m3 or lb/ft3 of concrete
        coarse = placementtime.getweigthtpervolume(formtoc.frmmixtureproportioninputs.coarseaggregatecontent, formtoc.frmGeneral.unittype) 'kg/m3 or lb/ft3 of concrete
        fine = placementtime.getweigthtpervolume(formtoc.frmmixtureproportioninputs.fineaggregatecontent, formtoc.frmGeneral.unittype) 'kg/m3 or lb/ft3 of concrete
        Wa = coarse + fine
        Ca = CType(formtoc.frmmaterialinputs.nudaggregateCp.Value, Double) * cpfactor
        kconc = CType(formtoc.frmmaterialinputs.nudconcretek.Value, Double) * kfact
        If formtoc.frmmixtureproportioninputs.classccontent = 0 Then
            flyc = 0
        Else
            flyc = placementtime.getweigthtpervolume(formtoc.frmmixtureproportioninputs.classccontent, formtoc.frmGeneral.unittype)
        End If
        If formtoc.frmmixtureproportioninputs.classfcontent = 0 Then
            flyf = 0
        Else
            flyf = placementtime.getweigthtpervolume(formtoc.frmmixtureproportioninputs.classfcontent, formtoc.frmGeneral.unittype)
        End If
        If formtoc.frmmixtureproportioninputs.slagcontent = 0 Then
            slag = 0
        Else
            slag = placementtime.getweigthtpervolume(formtoc.frmmixtureproportioninputs.slagcontent, formtoc.frmGeneral.unittype)
        End If
        If formtoc.frmmixtureproportioninputs.silicafumecontent = 0 Then
            silica = 0
        Else
            silica = placementtime.getweigthtpervolume(formtoc.frmmixtureproportioninputs.silicafumecontent, formtoc.frmGeneral.unittype)
        End If
        If formtoc.frmmixtureproportioninputs.ultrafinecontent = 0 Then
            ultrafine = 0
        Else
            ultrafine = placementtime.getweigthtpervolume(formtoc.frmmixtureproportioninputs.ultrafinecontent, formtoc.frmGeneral.unittype)
        End If


        ' Wc is the total cementitious mass per volume. rowconc is taken as the sum of
        ' cementitious, water and aggregate masses.
        Wc = cement + flyc + flyf + slag + silica + ultrafine
        rowconc = Wc + Ww + Wa

    End Sub
    'assigns the dimensions neccesary for the calculation
    Public Sub assigndimensions()
        Dim placementtime As New generalcalcs()
        Dim sizex, sizey As Double
        sizey = 0.25
        sizex = 0.25
        x = placementtime.getlength(formtoc.frmrectangularcolumn.rectcolwidth, formtoc.frmGeneral.unittype) ' Length in x direction
        y = placementtime.getlength(formtoc.frmrectangularcolumn.rectcoldepth, formtoc.frmGeneral.unittype) ' Length in y direction
        ' Grid spacing is 0.25 by default, 0.2 below 2.5, and 0.1 below 2.
        If x < 2.5 Then sizex = 0.2
        If x < 2 Then
            sizex = 0.1
        End If
        If y < 2.5 Then sizey = 0.2
        If y < 2 Then
            sizey = 0.1
        End If
        ' M and N count nodes across half the section plus 2, and the spacing is then stretched to
        ' fit exactly. For example, y = 2.2 gives sizey 0.2, M = trunc(5.5) + 2 = 7, and nodesizey
        ' = 2.2/10 = 0.22.
        M = Decimal.Truncate(CDec(y / 2 / sizey)) + 2
        N = Decimal.Truncate(CDec(x / 2 / sizex)) + 2
        nodesizey = y / (2 * M - 4)
        nodesizex = x / (2 * N - 4)

    End Sub

End Class
