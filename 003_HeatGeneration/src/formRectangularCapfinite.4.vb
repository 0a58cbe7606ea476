' Steps a two-dimensional finite-difference temperature model of a hydrating rectangular concrete
' member exposed to weather, forms and a curing blanket. singlevariables turns the step counter
' into elapsed hours and interpolates the hourly weather rows into Ts, humidity, solar and wind.
' It records the air temperature history, then calls calcairemmissivity and calcsolarangles to set
' the sky emissivity and the sunlit factor for the side face. calckandCp, calca0, calca1 and
' calcap build node properties, horizontal and vertical conductances and storage terms, and
' calcteetc advances equivalent age and hydration to give the heat source s. calcqbeforeblanket
' reads all of these shared values, so it must run after them in a step, and combines them into
' the boundary and source term q.
Option Strict Off
Imports System.ComponentModel

Partial Public Class formRectangularCapfinite
    Inherits System.Windows.Forms.Form


    'Maturity Function Variables

    'Tinf forms 

    'Tinf blanket

    'K ad Cp 

    'Maturity Constants
    Private Const Cc As Double = 1140.0 'Specific Heat of Cement, J/kg
    ''' <summary>
    ''' Cc and Cw enter the mixture heat capacity in calckandCp, where Cc is weighted by the
    ''' unhydrated cement content Wc*(1-alpha) and Cw by the water content Ww.
    ''' </summary>
    Private Const Cw As Double = 4187.0 'Specific Heat of Water, J/kg

    'Duffie Beckman 

    'Formulas
    Private Const steelheightbetweencrossbraces As Double = 12.0

    'New weather information


    '*********************************************************************************************************************
    'New perturbation

    'Perturbation for y spacing (allows for blanket)

    'Variable x Perturbation

    'Variable y Perturbation


    Public Sub singlevariables()



        '*********************************************************************************************************************
        'Tinf
        'Calculate tinf
        Dim timehours As Double
        'Changed code so Tinf return continuous function
        'Accounts for concrete pour after formwork is removed 
        'Accounts for placement of blanket 
        'Accounts for removal of blanket 
        If formbeenremoved = False And blanketon = False Then timehours = time * deltat / 3600

        ' After form removal the elapsed hours add the steps taken before removal at
        ' originaldeltat to the later steps at deltat. For example, timetoremoval=100,
        ' originaldeltat=360, time=110 and deltat=720 give 10 + 2 = 12 hours.
        If formbeenremoved = True And blanketon = False Then timehours = timetoremoval * originaldeltat / 3600 + (time - timetoremoval) * deltat / 3600

        ' With the blanket on, three segments are summed: before removal at originaldeltat, from
        ' removal to blanket placement at afterform, and after placement at deltat.
        If formbeenremoved = False And blanketon = True Then timehours = timetoremoval * originaldeltat / 3600 + (timeblanket - timetoremoval) * afterform / 3600 + (time - timeblanket) * deltat / 3600

        ' When both flags are set, the same three-segment sum is used, so all four flag
        ' combinations assign timehours.
        If formbeenremoved = True And blanketon = True Then
            timehours = timetoremoval * originaldeltat / 3600 + (timeblanket - timetoremoval) * afterform / 3600 + (time - timeblanket) * deltat / 3600
        End If

        'report progress
        Dim FullDayCountforProgress As Integer = Convert.ToInt32(Math.Truncate(CDec((timehours + starttime) / 24)))
        ' Progress is reported only on whole hours, as a percentage of totaltime days. For
        ' example, timehours=36 and totaltime=3 report 50.
        If Convert.ToDouble(Math.Truncate(CDec(timehours))) = timehours Then
            backgroundCalculator.ReportProgress(CInt(timehours / (totaltime * 24) * 100))
        End If


        'Do the interpolation from the daily given weather variables
        Dim Tinf1, Tinf2 As Double
        Dim solar1, solar2 As Double
        Dim wind1, wind2 As Double
        Dim humidity1, humidity2 As Double

        'Use if you need to interpolate
        If Math.Truncate(CDec(time * deltat / 3600)) + starttime = 0 Then
            ' At hour index zero there is no earlier weather row, so both bounds read the same row
            ' and the interpolation is flat. The columns are read as 0 solar, 1 temperature, 2
            ' humidity and 3 wind.
            Tinf1 = newweatherdata(Math.Truncate(CDec(timehours)) + starttime, 1)
            Tinf2 = newweatherdata(Math.Truncate(CDec(timehours)) + starttime, 1)
            solar1 = newweatherdata(Math.Truncate(CDec(timehours)) + starttime, 0)
            solar2 = newweatherdata(Math.Truncate(CDec(timehours)) + starttime, 0)
            wind1 = newweatherdata(Math.Truncate(CDec(timehours)) + starttime, 3)
            wind2 = newweatherdata(Math.Truncate(CDec(timehours)) + starttime, 3)
            humidity1 = newweatherdata(Math.Truncate(CDec(timehours)) + starttime, 2)
            humidity2 = newweatherdata(Math.Truncate(CDec(timehours)) + starttime, 2)
        Else
            ' Otherwise the previous row (index -1) and the current row bound the interval, and
            ' timediffrence below is the fraction of the hour elapsed.
            Tinf1 = newweatherdata(Math.Truncate(CDec(timehours)) + starttime - 1, 1)
            Tinf2 = newweatherdata(Math.Truncate(CDec(timehours)) + starttime, 1)
            solar1 = newweatherdata(Math.Truncate(CDec(timehours)) + starttime - 1, 0)
            solar2 = newweatherdata(Math.Truncate(CDec(timehours)) + starttime, 0)
            wind1 = newweatherdata(Math.Truncate(CDec(timehours)) + starttime - 1, 3)
            wind2 = newweatherdata(Math.Truncate(CDec(timehours)) + starttime, 3)
            humidity1 = newweatherdata(Math.Truncate(CDec(timehours)) + starttime - 1, 2)
            humidity2 = newweatherdata(Math.Truncate(CDec(timehours)) + starttime, 2)
        End If

        Dim tinfdifferance As Double = Tinf2 - Tinf1
        Dim solardifferance As Double = solar2 - solar1
        Dim winddifferance As Double = wind2 - wind1
        Dim humiditydifferance As Double = humidity2 - humidity1


        Dim timediffrence As Double = (timehours) - Math.Truncate(CDec(timehours))

        ' Linear interpolation. For example, Tinf1=20, Tinf2=24 and timehours=5.25 give Ts=21.
        Ts = Tinf1 + tinfdifferance * timediffrence

        ' Humidity is stored as a percentage and converted to a 0..1 fraction here, which
        ' calcairemmissivity relies on.
        humidity = (humidity1 + humiditydifferance * timediffrence) / 100

        solar = solar1 + solardifferance * timediffrence

        wind = wind1 + winddifferance * timediffrence

        Dim previoussolardifference As Double
        Dim cloudfraction As Double

        'if solar this hour is 0 and next hour is above 0 this finds the time where the solar value rises from zero
        If solar1 = 0 And solar2 > 0 Then

            ' At sunrise the slope from solar2 to the next row is extrapolated back to find where
            ' solar crosses zero. For example, solar2=100, the next row 300 and a floor of 6 give
            ' a slope of 200 and timeofka=6.5, so at 6.75 h solar=0.25*200=50, and before 6.5 h
            ' solar=0.
            Dim timedifference As Double = newweatherdata(Math.Truncate(CDec(timehours)) + starttime + 1, 0) - solar2

            Dim timeofka As Double = CDec(Math.Truncate(CDec(timehours))) + 1 - solar2 / timedifference

            If timehours < timeofka Then
                solar = 0
            Else

                Dim timeofinf As Double = timehours - timeofka

                solar = timeofinf * timedifference
            End If

        End If
        'if solar this hour is above 0 and next hour is 0 this finds the time where the solar value drops to zero
        If solar1 > 0 And solar2 = 0 Then

            ' At sunset the slope from the row two back down to solar1 is projected forward to the
            ' zero crossing. For example, 300 and 100 give a slope of 200 and, with a floor of 18,
            ' timeofka=18.5, so at 18.25 h solar=50, and after 18.5 h solar=0.
            Dim timedifference As Double = newweatherdata(Math.Truncate(CDec(timehours)) + starttime - 2, 0) - solar1

            Dim timeofka As Double = CDec(Math.Truncate(CDec(timehours))) + solar1 / timedifference
            If timehours > timeofka Then
                solar = 0
            Else
                Dim timeofinf As Double = timeofka - timehours


                solar = timeofinf * timedifference
            End If
        End If

        ' The row two back exists only past hour index 2; otherwise previoussolardifference stays
        ' 0.
        If Math.Truncate(CDec(timehours)) + starttime > 2 Then
            previoussolardifference = newweatherdata(Math.Truncate(CDec(timehours)) + starttime - 2, 0) - newweatherdata(Math.Truncate(CDec(timehours)) + starttime - 1, 0)
        End If
        'if previoussolardifference is larger than the current difference and solar is descending
        If previoussolardifference > solar1 - solar2 And solar1 > solar2 Then
            cloudfraction = 1
        Else
            cloudfraction = 1
        End If

        ' During the forms-on phase the air temperature is recorded only every numtimes steps, at
        ' index time/numtimes, and calcpoissonratio runs at that same index.
        If formbeenremoved = False And blanketon = False And time / numtimes = Convert.ToDouble(Math.Truncate(CDec(time / numtimes))) Then
            Tinf(time / numtimes) = Ts
            calcpoissonratio(CInt(time / numtimes))
        End If

        ' After removal the chart index continues from timechart, counting every numtimesform
        ' steps since removal.
        If formbeenremoved = True And blanketon = False And (time - timetoremoval) / numtimesform = Convert.ToDouble(Math.Truncate(CDec((time - timetoremoval) / numtimesform))) Then
            Tinf(timechart + (time - timetoremoval) / numtimesform) = Ts
            calcpoissonratio(CInt(timechart + (time - timetoremoval) / numtimesform))
        End If


        ' With the blanket on and forms still on, indexing continues from timechart2 at every
        ' numtimesblanket steps since placement.
        If blanketon = True And formbeenremoved = False And (time - timeblanket) / numtimesblanket = Convert.ToDouble(Math.Truncate(CDec((time - timeblanket) / numtimesblanket))) Then
            Tinf(timechart2 + (time - timeblanket) / numtimesblanket) = Ts
            calcpoissonratio(CInt(timechart2 + (time - timeblanket) / numtimesblanket))
        End If

        ' With both the blanket and form removal, the offset is still timechart2 from placement,
        ' but the interval is numtimesform.
        If blanketon = True And formbeenremoved = True And (time - timeblanket) / numtimesform = Convert.ToDouble(Math.Truncate(CDec((time - timeblanket) / numtimesform))) Then
            Tinf(timechart2 + (time - timeblanket) / numtimesform) = Ts
            calcpoissonratio(CInt(timechart2 + (time - timeblanket) / numtimesform))
        End If

        ' Tsapp carries the air temperature used in the sky radiation terms of calcqbeforeblanket.
        Tsapp = Ts


        ' Cloud cover comes from a per-day table indexed by whole days since the start, including
        ' the starttime offset, converted from percent to a fraction. It must be set before
        ' calcairemmissivity uses it.
        cloudcoverfraction = newclouddata(FullDayCountforProgress) / 100


        ' Needs Ts, humidity and cloudcoverfraction already updated for this step.
        calcairemmissivity()

        '***SOLAR CALC*********************************************************************************************************
        Call calcsolarangles(timehours + starttime, FullDayCountforProgress)

        '***ENDSOLARCALC*******************************************************************************************************

        If solar / Math.Sin(solarbeta * Math.PI / 180) > newminandmax(FullDayCountforProgress) Then
            ' Runs after calcsolarangles has set formsolarcalwidth. If solar divided by
            ' sin(solarbeta) exceeds the day's newminandmax value, the sunlit factor is scaled
            ' down by that ratio. For example, 800 against 400 halves it.
            formsolarcalwidth = formsolarcalwidth / (solar / Math.Sin(solarbeta * Math.PI / 180) / newminandmax(FullDayCountforProgress))
        End If

    End Sub

    ''' <summary>
    ''' hours counts from the start including starttime, and day is the whole-day index. The method
    ''' derives the equation-of-time correction, declination, solar time, altitude and azimuth, then
    ''' the sunlit factor for the width face.
    ''' </summary>
    Public Sub calcsolarangles(ByVal hours As Double, day As Integer)
        ' Despite its name, declination1 holds the day number startdate + day, not an angle.
        Dim declination1 As Integer
        Dim form1solarwidth As Double
        Dim form1solardepth As Double

        form1solarwidth = formsolarcalwidth
        form1solardepth = formsolarcaldepth
        '***Duffie and Beckman Solar for Width- identical when calculatinng for depth

        declination1 = startdate + day

        ' Et is a piecewise sine over day-number ranges bounded by Etrange1..Etrange4. Past
        ' Etrange4 no branch applies and Et keeps its previous value.
        If declination1 <= Etrange1 Then
            Et = -14.2 * Math.Sin(Math.PI * (declination1 + 7) / 111)
        ElseIf declination1 > Etrange1 And declination1 <= Etrange2 Then
            Et = 4 * Math.Sin(Math.PI * (declination1 - Etrange1 - 1) / 59)
        ElseIf declination1 > Etrange2 And declination1 <= Etrange3 Then
            Et = -6.5 * Math.Sin(Math.PI * (declination1 - Etrange2 - 1) / 80)
        ElseIf declination1 > Etrange3 And declination1 <= Etrange4 Then
            Et = 16.4 * Math.Sin(Math.PI * (declination1 - Etrange3 - 1) / 113)
        End If

        Et = Et
        ' Etrange4 serves as the period in days for the declination sine.
        declination = 23.45 * Math.Sin(Math.PI * 2 * (284 + declination1) / Etrange4)


        ' Math.Acos returns NaN when |tan(latitude)*tan(declination)| exceeds 1, and that NaN
        ' would carry into AST.
        Dim tandeclination As Double = 0.0578 / (Math.Cos(latitude * Math.PI / 180) * Math.Cos(declination * Math.PI / 180) * Math.Sin(Math.Acos(Math.Tan(latitude * Math.PI / 180) * Math.Tan(declination * Math.PI / 180))))

        ' AST is in minutes before solar noon, positive in the morning: 720 minus the clock
        ' minutes within the day, corrected by Et and 4 minutes per degree between LSM and
        ' longitude. For example, 9:00 with zero corrections gives AST=180, and AST/4 below gives
        ' an hour angle of 45 degrees.
        AST = 720 - ((hours - (day * 24)) * 60 + Et + 4 * (LSM - longitude) - tandeclination)

        ' The altitude comes from sin(beta) = cos(lat)*cos(decl)*cos(H) + sin(lat)*sin(decl), with
        ' H = AST/4 in degrees.
        solarbeta = ((Math.Asin(Math.Cos(latitude * Math.PI / 180) * Math.Cos(declination * Math.PI / 180) * Math.Cos(AST * 1 / 4 * Math.PI / 180) + Math.Sin(latitude * Math.PI / 180) * Math.Sin(declination * Math.PI / 180))) * 180 / Math.PI)

        solarphi = (Math.Acos((Math.Sin(solarbeta * Math.PI / 180) * Math.Sin(latitude * Math.PI / 180) - Math.Sin(declination * Math.PI / 180)) / (Math.Cos(solarbeta * Math.PI / 180) * Math.Cos(latitude * Math.PI / 180))) * 180 / Math.PI)

        ' Morning azimuths (AST > 0) are made negative, so solarphi is signed about south.
        If AST > 0 Then solarphi = solarphi * -1

        solargammawidth = solarphi - solarpsiwidth
        ' The ratio cos(gamma)/tan(beta) is the relative irradiance on the vertical width face.
        ' The face gets none when the sun is behind it (|gamma| between 90 and 270) or when the
        ' ratio is negative.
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
        '*********************************************************************************

        'adds cross bracing as a 3.25 disk blocker
        If steelformsonside = True Then
            ' Steel side forms lose the shaded share of each crossbrace spacing. For example,
            ' beta=45, gamma=0 and a bracing height of 2 give (12-4-2)/12=0.5. The result is
            ' clamped at zero below.
            If 4 * Math.Tan(solarbeta * Math.PI / 180) / Math.Cos(solargammawidth * Math.PI / 180) < 0 Then
                formsolarcalwidth = formsolarcalwidth
            Else
                formsolarcalwidth = formsolarcalwidth * (steelheightbetweencrossbraces - 4 * Math.Tan(solarbeta * Math.PI / 180) / Math.Cos(solargammawidth * Math.PI / 180) - steelcrossbracingheight) / steelheightbetweencrossbraces
            End If

            If formsolarcalwidth < 0 Then formsolarcalwidth = 0
        End If

    End Sub

    'Function to calculate the emmisitivity of the air
    Public Sub calcairemmissivity()

        'find the emmisivity of the air
        'Find watervaporpressure
        Dim Ts_Kelvin As Double
        ' The correlations need absolute temperature, while Ts stays in Celsius for the branch
        ' test.
        Ts_Kelvin = Ts + 273.15

        ' The first coefficient set, with its fourth-power term f1, is used at or below 0 C. The
        ' second set applies above 0 C, and both share the form exp(A/T + B + C*T + D*T^2 + E*T^3
        ' [+F*T^4] + G*ln T).
        Dim A1coef As Double = -5674.5359
        Dim B1 As Double = -0.521523058
        Dim C1 As Double = -0.009677843
        Dim D1 As Double = 0.00000062215701
        Dim e1 As Double = 2.0747825E-09
        Dim f1 As Double = -9.484024E-13
        Dim g1 As Double = 4.1635019

        Dim A2 As Double = -5800.2206
        Dim B2 As Double = -5.516256
        Dim C2 As Double = -0.048640239
        Dim D2 As Double = 0.000041764768
        Dim e2 As Double = -1.4452093E-08
        Dim g2 As Double = 6.5459673

        Dim watervaporpressuremagnitude As Double
        If Ts > 0 Then
            watervaporpressuremagnitude = (Math.E ^ (A2 / Ts_Kelvin + B2 + C2 * Ts_Kelvin + D2 * Ts_Kelvin ^ 2 + e2 * Ts_Kelvin ^ 3 + g2 * Math.Log(Ts_Kelvin)))
        Else
            watervaporpressuremagnitude = (Math.E ^ (A1coef / Ts_Kelvin + B1 + C1 * Ts_Kelvin + D1 * Ts_Kelvin ^ 2 + e1 * Ts_Kelvin ^ 3 + f1 * Ts_Kelvin ^ 4 + g1 * Math.Log(Ts_Kelvin)))
        End If

        watervaporpressuremagnitude = watervaporpressuremagnitude * 10

        ' The saturation value is scaled by relative humidity to give the vapour pressure. The air
        ' emissivity then blends full cloud (value 1) with a clear-sky term 1.24*(e/T)^(1/7),
        ' weighted by cloudcoverfraction. For example, a cloud fraction of 1 gives exactly 1.
        watervaporpressure = humidity * watervaporpressuremagnitude

        'find air emmisivity
        airemmisivity = cloudcoverfraction + 1.24 * (1 - cloudcoverfraction) * (watervaporpressure / Ts_Kelvin) ^ (1 / 7)


        'see if formwork is on the side problem
        If steelformsonside = True Then
            Dim steelformsonsideyesno As Boolean = True

            ' With steel side forms, a lower ground emissivity is used instead of 0.92.
            ' calcqbeforeblanket adds it to the sky emissivity in the side radiation term.
            groundemmissivityside = 0.31893333333333335

        Else
            groundemmissivityside = .92
        End If


        'see if formwork is on the side bottom
        If steelformsonbottom = True Then
            Dim steelformsonbottomyesno As Boolean = True
            ' The bottom face follows the same rule for groundemmissivitybottom.
            groundemmissivitybottom = 0.31893333333333335

        Else
            groundemmissivitybottom = .92
        End If

    End Sub

    ''' <summary>
    ''' Each node gets conductivity, heat capacity and density by position. Row 1 is the blanket
    ''' layer, row M the bottom form, column N the side form, and the rest is concrete. Row 0
    ''' matches no branch and is left unchanged. Row 1 is tested first, so corner (1,N) takes
    ''' blanket values, and row M outranks column N.
    ''' </summary>
    Public Sub calckandCp()
        '***Defining K,CP, and ROW
        'For side
        '**********************************************************************************************************************
        Dim i, j As Integer
        For i = 0 To M
            For j = 0 To N

                If (i = 1) Then
                    k(i, j) = topblanketk
                    Cp(i, j) = topblanketcp
                    row(i, j) = topblanketrow
                ElseIf (i = M) Then
                    k(i, j) = kbottomform
                    Cp(i, j) = cpbottomform
                    row(i, j) = rowbottomform
                ElseIf (j = N And i > 1 And i < M) Then
                    k(i, j) = ksideform
                    Cp(i, j) = cpsideform
                    row(i, j) = rowsideform
                ElseIf (i > 1 And i < M And j < N) Then
                    ' Conductivity falls linearly with hydration, from 1.33*kconc at alpha=0 to
                    ' kconc at alpha=1, so alpha from calcteetc must be current.
                    k(i, j) = kconc * (1.33 - (0.33 * (alpha(i, j))))

                    ' Hydrated cement uses a temperature-dependent heat capacity from the previous
                    ' temperatures. Cp is the mass-weighted sum of hydrated cement, unhydrated
                    ' cement, aggregate and water, divided by rowconc.
                    Ccef = 8.4 * oldT(i, j) + 339.0  'ConcreteWorks version
                    Cp(i, j) = 1 / rowconc * (Wc * alpha(i, j) * Ccef + Wc * (1 - alpha(i, j)) * Cc + Wa * Ca + Ww * Cw)
                    row(i, j) = rowconc
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' The horizontal conductance between columns j and j+1 is deltay over the series resistance
    ''' dx/k of the two nodes. For example, dx=0.1 and k=2 on both sides give 0.05+0.05 and
    ''' a0=10*deltay. A zero resistance on one side leaves only the other.
    ''' </summary>
    Public Sub calca0()
        '******************************************

        Dim i, j As Integer
        Dim k1 As Double
        Dim k2 As Double
        For i = 1 To M
            For j = 1 To N - 1

                Try
                    k1 = dx(i, j) / k(i, j)
                    k2 = dx(i, j + 1) / k(i, j + 1)
                Catch ex As DivideByZeroException
                    MsgBox("You are dividing by zero in a0")

                Finally
                    If k1 = 0 And k2 = 0 Then
                        a0(i, j) = 0
                    ElseIf k1 = 0 Then
                        a0(i, j) = (k2 ^ -1) * deltay(i, j)
                    ElseIf k2 = 0 Then
                        a0(i, j) = (k1 ^ -1) * deltay(i, j)
                    Else
                        a0(i, j) = ((k1 + k2) ^ -1) * deltay(i, j)
                    End If
                End Try

                ' The last pair uses only the side node's resistance k2, overriding the series
                ' value.
                If j = N - 1 Then
                    a0(i, j) = (k2 ^ -1) * deltay(i, j)
                End If
            Next

            ' End columns have no outward neighbour, so their conductance is zero.
            a0(i, N) = 0
            a0(i, 0) = 0

            'See if blanket isn't on and if formwork has been removed or the "width formwork" is unchecked
            'kmaterial is the material in which heat is being transferred horizontally

            If formbeenremoved = True Then
                ' Form removal or steel side forms cut the link into column N, so the side
                ' boundary is carried by q instead of conduction.
                a0(i, N - 1) = 0

            End If

            If (steelformsonside = True) Then
                a0(i, N - 1) = 0

            End If
        Next

    End Sub


    '***Define A1************************************************************************************************************
    'For bottom

    Public Sub calca1()
        ' Vertical counterpart of calca0: a1(i,j) links rows i and i+1 through dy/k resistances
        ' scaled by deltax, with column j as the outer loop.
        Dim i, j As Integer
        Dim k1 As Double
        Dim k2 As Double
        For j = 1 To N
            For i = 1 To M - 1

                Try
                    k1 = dy(i, j) / k(i, j)
                    k2 = dy(i + 1, j) / k(i + 1, j)
                Catch ex As DivideByZeroException
                    MsgBox("You are dividing by zero in a0")

                Finally
                    If k1 = 0 And k2 = 0 Then
                        a1(i, j) = 0
                    ElseIf k1 = 0 Then
                        a1(i, j) = (k2 ^ -1) * deltax(i, j)
                    ElseIf k2 = 0 Then
                        a1(i, j) = (k1 ^ -1) * deltax(i, j)
                    Else
                        a1(i, j) = ((k1 + k2) ^ -1) * deltax(i, j)
                    End If
                End Try

                ' The top link uses only the upper node's resistance, and the bottom link (i=M-1)
                ' uses only the lower node's.
                If i = 1 Then
                    a1(i, j) = (k1 ^ -1) * deltax(i, j)
                End If

                If i = M - 1 Then
                    a1(i, j) = (k2 ^ -1) * deltax(i, j)
                End If
            Next

            a1(0, j) = 0
            a1(M, j) = 0

            ' Without a cure blanket, the link between the blanket row and the concrete is cut.
            If cureblanketontop = False Then
                a1(1, j) = 0
            End If

            'See if blanket isn't on and if formwork has been removed on bottom
            'kmaterial is the material in which heat is being transferred 

            If formbeenremoved = True And formtoc.frmconstructioninputs.cbocapbottom.Text <> "Precast Concrete" Then

                ' After form removal the link into the bottom row is cut, unless the bottom choice
                ' text reads "Precast Concrete".
                a1(M - 1, j) = 0

            End If

            If (steelformsonbottom = True) Then
                a1(M - 1, j) = 0

            End If
        Next
    End Sub


    'Defining Ap, Tnod*****************changes most of the time
    Public Sub calcap()
        ' ap keeps the previous call's ap1 before ap1 is recomputed as rho*Cp*dx*dy/deltat, so the
        ' stability check in calcqbeforeblanket sees the earlier value. Calling this after
        ' calckandCp gives ap1 the current properties.
        Dim i, j As Integer
        For i = 1 To M
            For j = 1 To N
                ap(i, j) = ap1(i, j)
                ap1(i, j) = row(i, j) * Cp(i, j) * deltax(i, j) * deltay(i, j) / deltat
            Next
        Next
    End Sub

    'Defining Tue, te, oldte, sumte*******************************change most of the time
    Public Sub calcteetc()
        '***********************************************************************************************************************
        Dim i, j As Integer

        ' Only the concrete interior (rows 2..M-1, columns 1..N-1) hydrates. Each step adds
        ' equivalent-age hours from an Arrhenius factor on the previous node temperature.
        For i = 2 To M - 1
            For j = 1 To N - 1
                te(i, j) = (Math.Exp((E / R) * (0.00338089120292109 - 1 / (273 + oldT(i, j))))) * (deltat / 3600.0)

                ' The running total is written to both sumte and oldte, so the next step continues
                ' from it.
                sumte(i, j) = oldte(i, j) + te(i, j)
                oldte(i, j) = sumte(i, j)

                ' Hydration follows alphau*exp(-(Tau/te)^Beta), rising toward alphau as equivalent
                ' age grows.
                alpha(i, j) = alphau * Math.Exp(-((Tau / sumte(i, j)) ^ Beta))

                ' The heat released to date is Hu*Wc*alpha, and s is its increase per second over
                ' this step. For example, a rise of 3600 over deltat=360 gives s=10.
                Qlast(i, j) = Qtotal(i, j)
                Qtotal(i, j) = Hu * Wc * alpha(i, j)
                s(i, j) = (Qtotal(i, j) - Qlast(i, j)) / deltat


            Next
        Next
        '***************************************************************************************************************************
    End Sub
    ''' <summary>
    ''' q gathers, per node, the surface exchange (convection, sky radiation, solar) on exposed
    ''' faces plus heat generation. It needs Ts, Tsapp, solar, wind, airemmisivity,
    ''' formsolarcalwidth, s, ap, a0 and a1 already set for the step.
    ''' </summary>
    Public Sub calcqbeforeblanket()
        'Defining q************************************change much of the time***************************************************

        Dim i, j As Integer
        Dim ahsc As Double
        Dim rhs As Double
        Dim qconvside As Double
        Dim qqsside As Double
        Dim hcoefficient As Double


        'this makes sure that on the side formwork if unchecked q is not calculated
        Dim widthloopend As Integer
        Dim bottomloopend As Integer

        ' With the width form unused, the side-boundary branches land on column N-1, the concrete
        ' edge, instead of the form column N.
        If usewidthform = False Then
            widthloopend = N - 1
        Else
            widthloopend = N
        End If


        ' The same shift applies vertically: without a bottom form, the bottom branches act on row
        ' M-1.
        If usebottomform = False Then
            bottomloopend = M - 1
        Else
            bottomloopend = M
        End If

        For i = 2 To bottomloopend
            For j = 1 To widthloopend
                '***************************************************************************************************************

                'Find Hbottom 
                hbottom = 3.727 * hcoefficient * ((0.9 * (oldT(i, j) + Ts) + 32.0) ^ -0.181) * (Math.Abs(oldT(i, j) - Ts) ^ 0.266) * (1 + 2.857 * wind) ^ 0.5

                ' Top nodes other than the corner: the coefficient is 10.15 when the air is warmer
                ' than the surface and 20.4 otherwise, scaled by temperature difference^0.266 and
                ' a wind factor. Absorbed minus emitted flux is multiplied by the face width
                ' deltax, and generation s is added.
                If (i = 2 And j < widthloopend) Then
                    'q
                    'Find Htop
                    If (Ts > oldT(i, j)) Then
                        hcoefficient = 10.15
                    Else
                        hcoefficient = 20.4
                    End If

                    htop = toproughness * hcoefficient * 0.27820808696020616 * (((Ts + oldT(i, j)) / 2 + 17.8) ^ -0.181) * (Math.Abs((oldT(i, j)) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5

                    ahsc = htop * Ts + alphaconc * airemmisivity * (bolt) * (Tsapp + 273) ^ 4 + alphaconc * solar
                    rhs = htop * oldT(i, j) + emmconc * (bolt) * (oldT(i, j) + 273) ^ 4

                    q(i, j) = deltax(i, j) * (ahsc - rhs) + s(i, j) * deltax(i, j) * deltay(i, j)

                ElseIf (i = 2 And j = widthloopend) Then
                    'Find Htop
                    If (Ts > oldT(i, j)) Then
                        hcoefficient = 10.15
                    Else
                        hcoefficient = 20.4
                    End If

                    htop = toproughness * hcoefficient * 0.27820808696020616 * (((Ts + oldT(i, j)) / 2 + 17.8) ^ -0.181) * (Math.Abs((oldT(i, j)) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5

                    'Find hside
                    hcoefficient = 15.89
                    ' At the top corner the side face is added with a fixed coefficient of 15.89.
                    ' Its solar gain is scaled by formsolarcalwidth, and ground emissivity adds to
                    ' the sky term.
                    hside = sideroughness * hcoefficient * 0.27820808696020616 * (((Ts + oldT(i, j)) / 2 + 17.8) ^ -0.181) * (Math.Abs((oldT(i, j)) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5

                    ahsc = htop * Ts + alphaconc * airemmisivity * (bolt) * (Tsapp + 273) ^ 4 + alphaconc * solar
                    rhs = htop * oldT(i, j) + emmconc * (bolt) * (oldT(i, j) + 273) ^ 4

                    qconvside = hside * Ts + alphasideform * (airemmisivity + groundemmissivityside) * (bolt) * (Tsapp + 273) ^ 4 + alphasideform * solar * formsolarcalwidth
                    qqsside = hside * oldT(i, j) + emmform * (bolt) * (oldT(i, j) + 273) ^ 4

                    q(i, j) = deltax(i, j) * (ahsc - rhs) + deltay(i, j) * (qconvside - qqsside)
                    ' Generation is added only when the node lies inside the concrete range (i<M,
                    ' j<N), so form nodes get boundary flux alone.
                    If i < M And j < N Then q(i, j) = q(i, j) + s(i, j) * deltax(i, j) * deltay(i, j)

                ElseIf (i > 2 And j = widthloopend And i < bottomloopend) Then
                    'sidemetal
                    'h of air side
                    hcoefficient = 15.89
                    ' Side nodes between top and bottom exchange only through the vertical face of
                    ' height deltay.
                    hside = sideroughness * hcoefficient * 0.27820808696020616 * (((Ts + oldT(i, j)) / 2 + 17.8) ^ -0.181) * (Math.Abs((oldT(i, j)) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5

                    qconvside = hside * Ts + alphasideform * (airemmisivity + groundemmissivityside) * (bolt) * (Tsapp + 273) ^ 4 + alphasideform * solar * formsolarcalwidth
                    qqsside = hside * oldT(i, j) + emmform * (bolt) * (oldT(i, j) + 273) ^ 4

                    q(i, j) = deltay(i, j) * (qconvside - qqsside)
                    If i < M And j < N Then q(i, j) = q(i, j) + s(i, j) * deltax(i, j) * deltay(i, j)

                ElseIf (i = bottomloopend And j < widthloopend) Then
                    'q bottom
                    'Find Hbottom 

                    If Ts > oldT(i, j) Then
                        ' On the bottom face the coefficient choice is the reverse of the top
                        ' face: 20.4 when the air is warmer. No solar term is included.
                        hcoefficient = 20.4
                    Else
                        hcoefficient = 10.15
                    End If

                    hbottom = bottomroughness * hcoefficient * 0.27820808696020616 * (((Ts + oldT(i, j)) / 2 + 17.8) ^ -0.181) * (Math.Abs((oldT(i, j)) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5
                    qconvside = hbottom * Ts + alphabottomform * (airemmisivity + groundemmissivitybottom) * (bolt) * (Tsapp + 273) ^ 4
                    qqsside = hbottom * oldT(i, j) + emmbottomform * (bolt) * (oldT(i, j) + 273) ^ 4

                    q(i, j) = deltax(i, j) * (qconvside - qqsside)
                    If i < M And j < N Then q(i, j) = q(i, j) + s(i, j) * deltax(i, j) * deltay(i, j)

                ElseIf (i = bottomloopend And j = widthloopend) Then
                    ' The bottom corner combines the bottom-face exchange, held in ahsc and rhs,
                    ' with the side-face exchange.
                    If Ts > oldT(i, j) Then
                        hcoefficient = 20.4
                    Else
                        hcoefficient = 10.15
                    End If

                    hbottom = bottomroughness * hcoefficient * 0.27820808696020616 * (((Ts + oldT(i, j)) / 2 + 17.8) ^ -0.181) * (Math.Abs((oldT(i, j)) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5

                    'Find hside

                    hcoefficient = 15.89
                    hside = sideroughness * hcoefficient * 0.27820808696020616 * (((Ts + oldT(i, j)) / 2 + 17.8) ^ -0.181) * (Math.Abs((oldT(i, j)) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5

                    ahsc = hbottom * Ts + alphabottomform * (airemmisivity + groundemmissivitybottom) * (bolt) * (Tsapp + 273) ^ 4
                    rhs = hbottom * oldT(i, j) + emmbottomform * (bolt) * (oldT(i, j) + 273) ^ 4

                    qconvside = hside * Ts + alphasideform * (airemmisivity + groundemmissivityside) * (bolt) * (Tsapp + 273) ^ 4 + alphasideform * solar * formsolarcalwidth
                    qqsside = hside * oldT(i, j) + emmform * (bolt) * (oldT(i, j) + 273) ^ 4

                    q(i, j) = deltax(i, j) * (ahsc - rhs) + deltay(i, j) * (qconvside - qqsside)
                    If i < M And j < N Then q(i, j) = q(i, j) + s(i, j) * deltax(i, j) * deltay(i, j)

                ElseIf (i > 2 And j < N And i < M) Then
                    '***************************************************************************************************************
                    q(i, j) = s(i, j) * deltax(i, j) * deltay(i, j)
                End If

                ' The explicit update stays stable only while ap exceeds the sum of the four
                ' neighbour conductances (left, right, up, down). Any node that fails triggers its
                ' own message box.
                If (ap(i, j) - a0(i, (j - 1)) - a0(i, j) - a1((i - 1), j) - a1(i, j)) <= 0 Then

                    MsgBox("You have a stability problem in node " & i & ", " & j)

                End If
            Next
        Next
        '**************************************************************
    End Sub

End Class
