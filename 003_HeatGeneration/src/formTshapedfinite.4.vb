' Per-step finite-difference routines for the heat balance of a concrete cross-section. They copy
' weather and site data from other forms, place the sun and find how much of the side form it
' lights, and compute the sky and ground emissivities. On the node grid (rows a, columns b) they
' set material properties, link conductances a0 and a1, and capacities ap. They also compute the
' hydration heat rate s and the per-node source and boundary term q. All routines share state
' through class-level fields and arrays. alpha and oldT from one routine feed the concrete
' properties in calckandCp, k feeds a0/a1, and ap, a0 and a1 feed the stability check at the end
' of calcqbeforeblanket.
Partial Public Class formTshapedfinite
    Inherits System.Windows.Forms.Form
#Region " finite difference "
    ''' <summary>
    ''' Divides the activation energy E in the equivalent-age exponent of calcteetc.
    ''' </summary>
    Private Const R As Double = 8.314
    ''' <summary>
    ''' Heat-capacity term that calckandCp applies to the unhydrated fraction (1 - alpha) of the
    ''' cement.
    ''' </summary>
    Private Const Cc As Double = 1140
    ''' <summary>
    ''' Heat-capacity term that calckandCp applies to the water content Ww.
    ''' </summary>
    Private Const Cw As Double = 4187
    ''' <summary>
    ''' Height of the steel cross bracing, used as W in calcsteelviewfactors and subtracted from the
    ''' sunlit side height in calcsolarangles.
    ''' </summary>
    Private Const steelcrossbracingheight As Double = 3.25
    ''' <summary>
    ''' Spacing between braces, used as L in calcsteelviewfactors and as the full height that scales
    ''' the sunlit side fraction in calcsolarangles.
    ''' </summary>
    Private Const steelheightbetweencrossbraces As Double = 12
    ''' <summary>
    ''' Multiplies (temperature + 273) to the fourth power in every radiation term of
    ''' calcqbeforeblanket.
    ''' </summary>
    Private Const bolt As Double = 0.0000000567
#End Region
    ''' <summary>
    ''' Copies the environment form's data into this form's arrays. There are days*24 hourly rows of
    ''' 4 values, then one cloud value and one min/max value per day. When days is 0 the loops do
    ''' not run.
    ''' </summary>
    Sub getweatherdata()
#Region " Get New weather data "
#Region " newweatherdata "
        Dim dayloop As Integer
        Dim infotypeloop As Integer
        For dayloop = 0 To (formtoc.frmenvironment.days * 24 - 1)
            For infotypeloop = 0 To 3
                newweatherdata(dayloop, infotypeloop) = formtoc.frmenvironment.newweatherdata(dayloop, infotypeloop)
            Next
        Next
#End Region
#Region " New cloud data "
        For dayloop = 0 To (formtoc.frmenvironment.days - 1)
            newclouddata(dayloop) = formtoc.frmenvironment.clouddata(dayloop)
        Next
#End Region
#Region " New min and max "
        For dayloop = 0 To (formtoc.frmenvironment.days - 1)
            ' Takes only slot (0, day, 0) of the three-index min/max array for each day.
            newminandmax(dayloop) = formtoc.frmenvironment.newminandmaxes(0, dayloop, 0)
        Next
#End Region
#Region " Latitude and Longitude "
        latitude = formtoc.frmenvironment.latitude
        longitude = formtoc.frmenvironment.longitude
#End Region
#Region " Local standard meridian "
        LSM = formtoc.frmenvironment.LSM
#End Region
#End Region
    End Sub
    ''' <summary>
    ''' Computes sun position for absolute hour hours of simulation day day and stores Et,
    ''' declination, AST, solarbeta, solarphi, solargammawidth and formsolarcalwidth. Needs
    ''' startdate and Etrange1 to Etrange4 from calcstartdayinjulian, and latitude, longitude and
    ''' LSM from getweatherdata.
    ''' </summary>
    Sub calcsolarangles(ByVal hours As Double, ByVal day As Integer)
        Dim tempvariable As Double
        tempvariable = formsolarcalwidth
#Region " Equation of time "
        Dim localstartdate As Integer
        ' Day of year of the simulated day. Past Etrange4 none of the branches below match, so Et
        ' keeps its value from the previous call.
        localstartdate = startdate + day
        ' Piecewise sine fit chosen by day range. For example, day 100 of a non-leap year is at
        ' most 106, so Et = -14.2·sin(π·107/111) ≈ -1.60 minutes.
        If localstartdate <= Etrange1 Then
            Et = -14.2 * Math.Sin((Math.PI * (localstartdate + 7) / 111))
        ElseIf localstartdate > Etrange1 And localstartdate <= Etrange2 Then
            Et = 4 * Math.Sin((Math.PI * (localstartdate - Etrange1 - 1) / 59))
        ElseIf localstartdate > Etrange2 And localstartdate <= Etrange3 Then
            Et = -6.5 * Math.Sin((Math.PI * (localstartdate - Etrange2 - 1) / 80))
        ElseIf localstartdate > Etrange3 And localstartdate <= Etrange4 Then
            Et = 16.4 * Math.Sin((Math.PI * (localstartdate - Etrange3 - 1) / 113))
        End If
        Et = Et
#End Region
#Region " Declination of the sun "
        ' Uses the year length Etrange4 as period. Day 172 of 365 gives sin(2π·456/365) ≈ 1, so
        ' declination ≈ 23.45 degrees.
        declination = 23.45 * Math.Sin(2 * Math.PI * (284 + localstartdate) / Etrange4)
#End Region
#Region " Apparent solar time "
        Dim temp As Double
        ' Small correction in minutes that grows as the cosines of latitude and declination
        ' shrink.
        temp = 0.0578 / (Math.Cos(latitude * Math.PI / 180) * Math.Cos(declination * Math.PI / 180) * Math.Sin(Math.Acos(Math.Tan(latitude * Math.PI / 180) * Math.Tan(declination * Math.PI / 180))))
        ' Minutes before solar noon. hours - day*24 is the hour of the day, so at hour 12 with Et,
        ' the meridian offset and temp all zero, AST is 0. At 10:00 it is 720 - 600 = 120,
        ' positive before noon.
        AST = 720 - ((hours - day * 24) * 60 + Et + 4 * (LSM - longitude) - temp)
#End Region
#Region " Solar beta (elevation) "
        ' Elevation in degrees. AST·0.25 turns minutes into an hour angle at 0.25 degrees per
        ' minute.
        solarbeta = Math.Asin(Math.Cos(latitude * Math.PI / 180) * Math.Cos(declination * Math.PI / 180) * Math.Cos(AST * 0.25 * Math.PI / 180) + Math.Sin(latitude * Math.PI / 180) * Math.Sin(declination * Math.PI / 180)) * 180 / Math.PI
#End Region
#Region " Solar Phi "
        ' Acos only returns 0 to 180 degrees, so the morning side is told apart by the sign flip
        ' below, which applies while AST is positive.
        solarphi = Math.Acos((Math.Sin(solarbeta * Math.PI / 180) * Math.Sin(latitude * Math.PI / 180) - Math.Sin(declination * Math.PI / 180)) / (Math.Cos(solarbeta * Math.PI / 180) * Math.Cos(latitude * Math.PI / 180))) * 180 / Math.PI
        If AST > 0 Then
            solarphi = solarphi * -1
        End If
#End Region
#Region " Solar gamma "
        ' Angle between the sun's azimuth and the side face's azimuth solarpsiwidth.
        solargammawidth = solarphi - solarpsiwidth
#End Region
#Region " Calc solar vertical to horizontal width "
        ' cos(gamma)/tan(beta) is the sunlit ratio on the vertical side. It is zeroed below when
        ' the sun is behind the face (|gamma| between 90 and 270) or the ratio is negative.
        temphorizontaltoverticalwidth = Math.Cos(solargammawidth * Math.PI / 180) / Math.Tan(solarbeta * Math.PI / 180)
        If temphorizontaltoverticalwidth < 0 Then
            formsolarcalwidth = 0
        ElseIf Math.Abs(solargammawidth) > 90 And Math.Abs(solargammawidth) < 270 Then
            formsolarcalwidth = 0
        Else
            formsolarcalwidth = temphorizontaltoverticalwidth
        End If
        ' Steel side forms shade the face between braces. With beta = 45 and gamma = 0, the ratio
        ' 1 is scaled by (12 - 4·1 - 3.25)/12 ≈ 0.396. A negative shading term leaves the ratio
        ' unscaled, and a negative result is clamped to 0.
        If steelformsonside Then
            If 4 * Math.Tan(solarbeta * Math.PI / 180) / Math.Cos(solargammawidth * Math.PI / 180) < 0 Then
                formsolarcalwidth = formsolarcalwidth
            Else
                formsolarcalwidth = formsolarcalwidth * (steelheightbetweencrossbraces - 4 * Math.Tan(solarbeta * Math.PI / 180) / Math.Cos(solargammawidth * Math.PI / 180) - steelcrossbracingheight) / steelheightbetweencrossbraces
            End If
            If formsolarcalwidth < 0 Then
                formsolarcalwidth = 0
            End If
        End If
#End Region
    End Sub
    ''' <summary>
    ''' Sets watervaporpressure, airemmisivity and the side and bottom ground emissivities used in
    ''' the radiation terms of calcqbeforeblanket. Reads Ts, humidity and cloudcoverfraction.
    ''' </summary>
    Sub calcairemmissivity()
#Region " Calculating the air emmissivity "
#Region " Vapor Pressure "
        Dim tempTair As Double
        Dim es As Double
        Dim Acoef As Double = -5674.5359
        Dim B As Double = -0.521523058
        Dim C As Double = -0.00967784300000000
        Dim D As Double = 0.00000062215701
        Dim G As Double = 0.0000000020747825
        Dim H As Double = -0.0000000000009484024
        Dim Kcoef As Double = 4.16350190000000
        Dim Acoef1 As Double = -5800.2206
        Dim B1 As Double = -5.516256
        Dim C1 As Double = -0.04864023900000
        Dim D1 As Double = 0.000041764768
        Dim G1 As Double = -0.0000000144520930
        Dim K1 As Double = 6.54596730000000

        tempTair = Ts + 273.15
        ' Ts above 0 picks the first coefficient set; 0 or below picks the second, which also has
        ' a fourth-power term. Both work on the absolute temperature tempTair.
        If Ts > 0 Then
            es = Math.E ^ (Acoef1 / tempTair + B1 + C1 * tempTair + D1 * tempTair ^ 2 + G1 * tempTair ^ 3 + K1 * Math.Log(tempTair))
        Else
            es = Math.E ^ (Acoef / tempTair + B + C * tempTair + D * tempTair ^ 2 + G * tempTair ^ 3 + H * tempTair ^ 4 + Kcoef * Math.Log(tempTair))
        End If
        es = es * 10
#End Region
        ' Relative humidity times the saturation pressure, after es is scaled by 10.
        watervaporpressure = humidity * es
#Region " Calculating the Air Emmissivity "
        ' Full cloud cover (fraction 1) gives emissivity 1. Clear sky leaves only the
        ' vapor-pressure term.
        airemmisivity = cloudcoverfraction + 1.24 * (1 - cloudcoverfraction) * (watervaporpressure / tempTair) ^ (1 / 7)
#End Region
        ' Steel forms swap the 0.92 value for a lower one on the face they cover. Side and bottom
        ' are set independently.
        If steelformsonside = True Then
            groundemmissivityside = 0.31893333333333335
        Else
            groundemmissivityside = 0.92
        End If
        If steelformsonbottom = True Then
            groundemmissivitybottom = 0.31893333333333335
        Else
            groundemmissivitybottom = 0.92
        End If
#End Region
    End Sub
    ''' <summary>
    ''' Every input here is a constant, so steelviewfactor always comes out the same, about 0.267.
    ''' </summary>
    Sub calcsteelviewfactors()
#Region " Calculating the steel view factors "
        Dim j As Double = 0.8125
        Dim q As Double = 3
        Dim s As Double = 4
        Dim W As Double
        Dim L As Double
        L = steelheightbetweencrossbraces
        W = steelcrossbracingheight
        Dim FCBS As Double
        Dim fcrossbracing As Double
        ' With q = 3, FCBS = (1 + 1/3 - √(1 + 1/9))/2 ≈ 0.1396.
        FCBS = (1 + 1 / q - Math.Pow((1 + Math.Pow(1 / q, 2)), 0.5)) / 2
#Region "fc"
        ' With s = 4, W = 3.25 and L = 12 this gives (5.154 + 12.649 - 4 - 9.621)/6.5 ≈ 0.643.
        fcrossbracing = (Math.Pow((Math.Pow(s, 2) + Math.Pow(W, 2)), 0.5) + Math.Pow((Math.Pow(L, 2) + Math.Pow(s, 2)), 0.5) - s - Math.Pow(Math.Pow(L - W, 2) + Math.Pow(s, 2), 0.5)) / (2 * W)
#End Region
        Dim ecoef As Double = 0.2708333333333333
        Dim FSS As Double
        FSS = 0.3333333333333333
        ' 0.2708·0.643 + 2·0.1396·(1/3) ≈ 0.174 + 0.093 ≈ 0.267.
        steelviewfactor = ecoef * fcrossbracing + 2 * FCBS * FSS
#End Region
    End Sub
    ''' <summary>
    ''' Sets startdate and the Et day-range bounds that calcsolarangles relies on.
    ''' </summary>
    Sub calcstartdayinjulian()
        startdate = formtoc.frmGeneral.MonthCalendar1.SelectionStart.DayOfYear
        ' A leap year shifts every range bound by one day, and Etrange4 becomes the 366-day year
        ' length used for declination.
        If System.DateTime.IsLeapYear(formtoc.frmGeneral.MonthCalendar1.SelectionStart.Year) Then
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
#Region "Calculating k and c using FD Method"
    ''' <summary>
    ''' Assigns conductivity k, heat capacity Cp and density row to every node from 0..M by 0..N.
    ''' The first matching test wins, so row 1 is blanket even in column N, and row M is bottom form
    ''' before column N is tested.
    ''' </summary>
    Sub calckandCp()
        Dim a As Integer, b As Integer
        For a = 0 To M
            For b = 0 To N
#Region " Separation Sheet "
#Region " k and cp for the separation sheet "
                If a = 1 Then
                    k(a, b) = topblanketk
                    Cp(a, b) = topblanketcp
                    row(a, b) = topblanketrow
                ElseIf a = bottomcorner And b >= topcorner Then
                    k(a, b) = topblanketk
                    Cp(a, b) = topblanketcp
                    row(a, b) = topblanketrow
                ElseIf a = M Then
#End Region
#Region " k and Cp for Form "
                    k(a, b) = kbottomform
                    Cp(a, b) = cpbottomform
                    row(a, b) = rowbottomform
                ElseIf b = topcorner And a < bottomcorner And a > 1 Then
                    k(a, b) = ksideform
                    Cp(a, b) = cpsideform
                    row(a, b) = rowsideform
                ElseIf b = N And a < M Then
                    k(a, b) = ksideform
                    Cp(a, b) = cpsideform
                    row(a, b) = rowsideform
#End Region
#Region " k and Cp for Concrete "
                Else
                    'Concrete
                    k(a, b) = kconc * (1.33 - 0.33 * alpha(a, b))
                    ' Concrete nodes (and any index the tests above miss) use alpha and oldT from
                    ' earlier steps. k above runs from 1.33·kconc at alpha 0 to kconc at alpha 1,
                    ' and the effective capacity term rises by 8.4 per degree of oldT.
                    Ccef = 8.4 * oldT(a, b) + 339
                    ' Mass-weighted capacity per unit density. The hydrated fraction alpha uses
                    ' Ccef, the rest uses Cc, and aggregate and water add Wa·Ca and Ww·Cw.
                    Cp(a, b) = 1 / rowconc * (Wc * alpha(a, b) * Ccef + Wc * (1 - alpha(a, b)) * Cc + Wa * Ca + Ww * Cw)
                    row(a, b) = rowconc
                End If
#End Region
#End Region
            Next
        Next
    End Sub
#End Region

        ''' <summary>
        ''' Conductance a0(a, b) links node (a, b) to node (a, b+1). It is deltay over the series
        ''' resistance dx/k of both halves, so dx 0.1, k 2 and dx 0.1, k 1 with deltay 0.2 give
        ''' 0.2/(0.05 + 0.1) ≈ 1.33. Uses k from calckandCp.
        ''' </summary>
        Sub calca0()
            Dim a As Integer, b As Integer
            Dim temp1 As Double
            Dim temp2 As Double


            For a = 1 To M
                For b = 1 To N - 1
                    Try 'Trap DivideByZero Errors
                        temp1 = dx(a, b) / k(a, b)
                        temp2 = dx(a, b + 1) / k(a, b + 1)
                    Catch dbz As DivideByZeroException
                        MsgBox("You are dividing by zero in a0")
                    Finally
                        ' A zero resistance on one side drops that side from the sum. Both zero
                        ' gives no link.
                        If temp1 = 0 And temp2 = 0 Then
                            a0(a, b) = 0
                        ElseIf temp1 = 0 Then
                            a0(a, b) = temp2 ^ (-1) * deltay(a, b)
                        ElseIf temp2 = 0 Then
                            a0(a, b) = temp1 ^ (-1) * deltay(a, b)
                        Else : a0(a, b) = (temp1 + temp2) ^ (-1) * deltay(a, b)
                        End If
                    End Try
                    If N = topcorner - 1 Then
                        a0(a, b) = temp2 ^ (-1) * deltay(a, b)
                    End If
                    If N = topcorner Then
                        a0(a, b) = temp2 ^ (-1) * deltay(a, b)
                    End If
                    ' In the last interior column only the outer node's resistance is used.
                    If b = N - 1 Then
                        a0(a, b) = temp2 ^ (-1) * deltay(a, b)
                    End If
                Next
                ' No link beyond the outer edges, and none across column topcorner above row
                ' bottomcorner.
                a0(a, N) = 0
                a0(a, 0) = 0
                If a < bottomcorner Then
                    a0(a, topcorner) = 0
                End If
                ' Removed forms and steel side forms both cut the links into the outer form
                ' columns N and topcorner, so they no longer conduct to the concrete.
                If formbeenremoved Then
                    a0(a, N - 1) = 0
                    If a <= bottomcorner Then
                        a0(a, topcorner - 1) = 0
                    End If
                End If
                If steelformsonside Then
                    a0(a, N - 1) = 0
                    If a <= bottomcorner Then
                        a0(a, topcorner - 1) = 0
                    End If
                End If
            Next
        End Sub
        ''' <summary>
        ''' Conductance a1(a, b) links node (a, b) to node (a+1, b): deltax over the series
        ''' resistance dy/k, built the same way as a0.
        ''' </summary>
        Sub calca1()
            Dim a As Integer, b As Integer
            Dim temp1 As Double
            Dim temp2 As Double

            For b = 1 To N
                For a = 1 To M - 1
                    Try 'Trap DivideByZero Errors
                        temp1 = dy(a, b) / k(a, b)
                        temp2 = dy(a + 1, b) / k(a + 1, b)
                    Catch dbz As DivideByZeroException
                        MsgBox("You are dividing by zero in a0")
                    Finally
                        If temp1 = 0 And temp2 = 0 Then
                            a1(a, b) = 0
                        ElseIf temp1 = 0 Then
                            a1(a, b) = temp2 ^ (-1) * deltax(a, b)
                        ElseIf temp2 = 0 Then
                            a1(a, b) = temp1 ^ (-1) * deltax(a, b)
                        Else : a1(a, b) = (temp1 + temp2) ^ (-1) * deltax(a, b)
                        End If
                    End Try
                    ' These overrides run after the series value and replace it. Rows 1,
                    ' bottomcorner-1 and bottomcorner use only the node's own resistance, and row
                    ' M-1 uses only the lower node's. If M-1 equals bottomcorner, the row M-1 rule
                    ' applies last.
                    If a = 1 Then
                        a1(a, b) = temp1 ^ (-1) * deltax(a, b)
                    End If
                    If a = bottomcorner - 1 Then
                        a1(a, b) = temp1 ^ (-1) * deltax(a, b)
                    End If
                    If a = bottomcorner Then
                        a1(a, b) = temp1 ^ (-1) * deltax(a, b)
                    End If
                    If a = M - 1 Then
                        a1(a, b) = temp2 ^ (-1) * deltax(a, b)
                    End If
                Next
                ' No link beyond the top and bottom rows.
                a1(0, b) = 0
                a1(M, b) = 0
                ' Without a curing blanket the blanket row 1 is cut off from the concrete below.
                If cureblanketontop = False Then
                    a1(1, b) = 0
                End If
                ' Beyond column topcorner, row bottomcorner-1 is not linked downward.
                If b > topcorner Then
                    a1(bottomcorner - 1, b) = 0
                End If
                ' A removed bottom form is cut off unless the bottom cap text is exactly "Precast
                ' Concrete". The lower blanket row is cut from column topcorner outward.
                If formbeenremoved Then
                    If formtoc.frmconstructioninputs.cbocapbottom.Text <> "Precast Concrete" Then
                        a1(M - 1, b) = 0
                    End If
                    If b >= topcorner Then
                        a1(bottomcorner, b) = 0
                    End If
                End If
                ' Steel bottom forms cut the same links as removed forms, whatever the bottom cap
                ' setting.
                If steelformsonbottom Then
                    a1(M - 1, b) = 0
                    If b >= topcorner Then
                        a1(bottomcorner, b) = 0
                    End If
                End If
            Next
            ' Without a width form, the single link at (bottomcorner-1, topcorner) is also cut.
            If usewidthform = False Then
                a1(bottomcorner - 1, topcorner) = 0
            End If
        End Sub
        ''' <summary>
        ''' ap gets the ap1 from the previous call before ap1 is recomputed, so ap lags one call
        ''' behind. ap1 = row·Cp·deltax·deltay/deltat, for example 2400·1000·0.01/3600 ≈ 6.67, using
        ''' whatever row and Cp currently hold.
        ''' </summary>
        Sub calcap()
            Dim a As Integer, b As Integer
            For a = 1 To M
                For b = 1 To N
                    'Getting ap from the old ap1 array
                    ap(a, b) = ap1(a, b)
                    'Getting ap1 from the rho, Cp, deltaT, Deltax, Deltay values.
                    ap1(a, b) = row(a, b) * Cp(a, b) * deltax(a, b) * deltay(a, b) / deltat
                Next
            Next
        End Sub
        ''' <summary>
        ''' Advances hydration for interior nodes. It must run once per time step, because oldte and
        ''' Qtotal carry over between calls and a second call would add another age increment.
        ''' </summary>
        Sub calcteetc()
            Dim a As Integer, b As Integer
            For a = 2 To M - 1
                For b = 1 To N - 1
#Region " te, sumte, oldte, alpha, Qlast, Qtotal, s "
                    ' Nodes in rows up to bottomcorner from column topcorner outward hold no
                    ' concrete, so all hydration state there stays zero.
                    If a <= bottomcorner And b >= topcorner Then
                        te(a, b) = 0
                        sumte(a, b) = 0
                        oldte(a, b) = 0
                        alpha(a, b) = 0
                        Qlast(a, b) = 0
                        Qtotal(a, b) = 0
                        s(a, b) = 0
                    Else
                        'Concrete
                        te(a, b) = Math.Exp(E / R * (0.00338089120292109 - 1 / (273 + oldT(a, b)))) * (deltat / 3600) 'equivalent age at reference temperature
                        ' The age increment te above is deltat/3600 hours scaled by an exponential
                        ' factor of node temperature. It equals 1 when 1/(273 + oldT) matches the
                        ' constant, so deltat 900 adds 0.25 hours.
                        sumte(a, b) = oldte(a, b) + te(a, b)
                        oldte(a, b) = sumte(a, b)
                        ' Degree of hydration rises toward alphau as the accumulated age sumte
                        ' grows. Tau sets the timing and Beta the steepness.
                        alpha(a, b) = alphau * Math.Exp(-(Tau / sumte(a, b)) ^ Beta)
                        ' Saving the previous Qtotal makes s the heat released during this step
                        ' only, per second.
                        Qlast(a, b) = Qtotal(a, b)
                        Qtotal(a, b) = Hu * Wc * alpha(a, b)
                        s(a, b) = (Qtotal(a, b) - Qlast(a, b)) / deltat
                    End If
#End Region
                Next
            Next
        End Sub
#Region " Calculation of q before blanket is added "
    ''' <summary>
    ''' Builds the right-hand term q for each node before a blanket is placed. Interior concrete
    ''' gets only its hydration heat s·area. Exposed faces add convection, absorbed sky and ground
    ''' radiation, solar gain and emitted radiation. The tests are separate Ifs, so a later match
    ''' overwrites an earlier one at corners.
    ''' </summary>
    Sub calcqbeforeblanket()
        Dim a As Integer, b As Integer
        Dim mthreea, mthreeb, mthreec, mqfour, hcoefficient As Double
        Dim Wside As Integer ' width of form on side
        Dim Hform As Integer ' Hight of forn on top
        Dim Wconc As Integer ' Width of Concrete
        Dim tempbottomconcretecorner As Integer
        ' Without a width form the outer concrete boundary is one node further in, so the exposed
        ' column and the row limits shift by one. The same holds for the bottom row without a
        ' bottom form.
        If usewidthform = False Then
            Wside = N - 1
            Hform = topcorner - 1
            Wconc = bottomcorner + 1
        Else
            Wside = N
            Hform = topcorner
            Wconc = bottomcorner
        End If
        If usebottomform = False Then
            tempbottomconcretecorner = M - 1
        Else
            tempbottomconcretecorner = M
        End If
        For a = 1 To tempbottomconcretecorner
            For b = 1 To Wside
#Region " not concrete "
                ' And binds tighter than Or, so this reads (a < Wconc And b > Hform) Or a = 1.
                ' That is row 1 plus the region above row Wconc beyond column Hform, which carry
                ' no concrete.
                If a < Wconc And b > Hform Or a = 1 Then
#Region "880"
                    'Setting the values for the cures to be 0
                    q(a, b) = 0
#End Region
#End Region
#Region " concrete "
                Else
#Region "860"
                    'Below is the q of LS(mid)
                    q(a, b) = s(a, b) * deltax(a, b) * deltay(a, b)
#End Region
                End If
#End Region
#Region " q of LS(top) "
                ' Top surface row 2 left of column Hform. The base coefficient is 10.15 when air
                ' is warmer than the node and 20.4 otherwise.
                If a = 2 And b < Hform Then
                    If Ts > oldT(a, b) Then
                        hcoefficient = 10.15
                    Else
                        hcoefficient = 20.4
                    End If
                    ' The film coefficient grows with |oldT - Ts|^0.266 and √(1 + 2.8566·wind).
                    ' When Ts equals oldT it is 0 and only radiation and solar remain.
                    htop = toproughness * hcoefficient * 0.27820808696020616 * ((Ts + oldT(a, b)) / 2 + 17.8) ^ (-0.181) * (Math.Abs(oldT(a, b) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    ' Incoming flux: convection from air at Ts, absorbed sky radiation at Tsapp,
                    ' and absorbed solar. The next line is the outgoing flux, so their difference
                    ' times deltax is the net face gain.
                    mthreea = htop * Ts + alphaconc * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    mthreeb = htop * (oldT(a, b)) + emmconc * bolt * (oldT(a, b) + 273) ^ 4
                    q(a, b) = deltax(a, b) * (mthreea - mthreeb) + s(a, b) * deltax(a, b) * deltay(a, b)
                End If
#End Region
#Region "820"
                ' The corner at row 2, column Hform has both a top face and a side face. The side
                ' film coefficient uses the fixed 15.89 whichever way heat flows.
                If a = 2 And b = Hform Then 'Top Corners
                    If Ts > oldT(a, b) Then
                        hcoefficient = 10.15
                    Else
                        hcoefficient = 20.4
                    End If
                    htop = toproughness * hcoefficient * 0.27820808696020616 * ((Ts + oldT(a, b)) / 2 + 17.8) ^ (-0.181) * (Math.Abs(oldT(a, b) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    hcoefficient = 15.89
                    hside = sideroughness * hcoefficient * 0.27820808696020616 * ((Ts + oldT(a, b)) / 2 + 17.8) ^ (-0.181) * (Math.Abs(oldT(a, b) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    mthreea = htop * Ts + alphaconc * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    mthreeb = htop * (oldT(a, b)) + emmconc * bolt * (oldT(a, b) + 273) ^ 4
                    ' Side absorption adds ground emissivity to sky emissivity and scales solar by
                    ' formsolarcalwidth from calcsolarangles.
                    mthreec = hside * Ts + alphasideform * (airemmisivity + groundemmissivityside) * bolt * (Tsapp + 273) ^ 4 + alphasideform * solar * formsolarcalwidth
                    mqfour = hside * (oldT(a, b)) + emmform * bolt * (oldT(a, b) + 273) ^ 4
                    q(a, b) = deltax(a, b) * (mthreea - mthreeb) + deltay(a, b) * (mthreec - mqfour) + s(a, b) * deltax(a, b) * deltay(a, b)
                End If
                ' Side face between row 2 and row Wconc at column Hform, with side exchange only.
                If a > 2 And b = Hform And a < Wconc Then 'LS(top(middle))
                    hcoefficient = 15.89
                    hside = sideroughness * hcoefficient * 0.27820808696020616 * ((Ts + oldT(a, b)) / 2 + 17.8) ^ (-0.181) * (Math.Abs(oldT(a, b) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    mthreec = hside * Ts + alphasideform * (airemmisivity + groundemmissivityside) * bolt * (Tsapp + 273) ^ 4 + alphasideform * solar * formsolarcalwidth
                    mqfour = hside * (oldT(a, b)) + emmform * bolt * (oldT(a, b) + 273) ^ 4
                    q(a, b) = deltay(a, b) * (mthreec - mqfour) + s(a, b) * deltax(a, b) * deltay(a, b)
                End If
#End Region
#Region " Bottom corners "
                ' The inner corner at (Wconc, Hform) gets only its generation.
                If a = Wconc And b = Hform Then
                    q(a, b) = s(a, b) * deltax(a, b) * deltay(a, b)
                End If
#End Region
#Region " q of LS(bottom) "
                ' Row Wconc beyond column Hform faces up and uses the top-surface exchange.
                If a = Wconc And b > Hform Then
                    If Ts > oldT(a, b) Then
                        hcoefficient = 10.15
                    Else
                        hcoefficient = 20.4
                    End If
                    htop = toproughness * hcoefficient * 0.27820808696020616 * ((Ts + oldT(a, b)) / 2 + 17.8) ^ (-0.181) * (Math.Abs(oldT(a, b) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    mthreea = htop * Ts + alphaconc * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    mthreeb = htop * (oldT(a, b)) + emmconc * bolt * (oldT(a, b) + 273) ^ 4
                    q(a, b) = deltax(a, b) * (mthreea - mthreeb) + s(a, b) * deltax(a, b) * deltay(a, b)
                End If
                ' Outer corner (Wconc, Wside) adds side exchange to the top exchange, replacing
                ' the value set just above.
                If a = Wconc And b = Wside Then
                    'Bottom corners
                    If Ts > oldT(a, b) Then
                        hcoefficient = 10.15
                    Else
                        hcoefficient = 20.4
                    End If
                    htop = toproughness * hcoefficient * 0.27820808696020616 * ((Ts + oldT(a, b)) / 2 + 17.8) ^ (-0.181) * (Math.Abs(oldT(a, b) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    hcoefficient = 15.89
                    hside = sideroughness * hcoefficient * 0.27820808696020616 * ((Ts + oldT(a, b)) / 2 + 17.8) ^ (-0.181) * (Math.Abs(oldT(a, b) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    mthreea = htop * Ts + alphaconc * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    mthreeb = htop * (oldT(a, b)) + emmconc * bolt * (oldT(a, b) + 273) ^ 4
                    mthreec = hside * Ts + alphasideform * (airemmisivity + groundemmissivityside) * bolt * (Tsapp + 273) ^ 4 + alphasideform * solar * formsolarcalwidth
                    mqfour = hside * (oldT(a, b)) + emmform * bolt * (oldT(a, b) + 273) ^ 4
                    q(a, b) = deltax(a, b) * (mthreea - mthreeb) + deltay(a, b) * (mthreec - mqfour) + s(a, b) * deltax(a, b) * deltay(a, b)
                End If
#End Region
#Region " q of LS(side) "
                ' Side face between row Wconc and the bottom row.
                If a > Wconc And b = Wside And a < tempbottomconcretecorner Then 'LS(Side(Middle))
                    hcoefficient = 15.89
                    hside = sideroughness * hcoefficient * 0.27820808696020616 * ((Ts + oldT(a, b)) / 2 + 17.8) ^ (-0.181) * (Math.Abs(oldT(a, b) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    mthreec = hside * Ts + alphasideform * (airemmisivity + groundemmissivityside) * bolt * (Tsapp + 273) ^ 4 + alphasideform * solar * formsolarcalwidth
                    mqfour = hside * (oldT(a, b)) + emmform * bolt * (oldT(a, b) + 273) ^ 4
                    q(a, b) = deltay(a, b) * (mthreec - mqfour) + s(a, b) * deltax(a, b) * deltay(a, b)
                End If
#End Region
#Region " side corners "
                ' Bottom faces swap the coefficients: 20.4 when air is warmer than the node and
                ' 10.15 otherwise. Bottom terms have no solar gain.
                If a = tempbottomconcretecorner And b = Wside Then
                    If Ts > oldT(a, b) Then
                        hcoefficient = 20.4
                    Else
                        hcoefficient = 10.15
                    End If
                    hbottom = bottomroughness * hcoefficient * 0.27820808696020616 * ((Ts + oldT(a, b)) / 2 + 17.8) ^ (-0.181) * (Math.Abs(oldT(a, b) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    hcoefficient = 15.89
                    hside = sideroughness * hcoefficient * 0.27820808696020616 * ((Ts + oldT(a, b)) / 2 + 17.8) ^ (-0.181) * (Math.Abs(oldT(a, b) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    mthreea = hbottom * Ts + alphabottomform * (airemmisivity + groundemmissivitybottom) * bolt * (Tsapp + 273) ^ 4
                    mthreeb = hbottom * (oldT(a, b)) + emmbottomform * bolt * (oldT(a, b) + 273) ^ 4
                    mthreec = hside * Ts + alphasideform * (airemmisivity + groundemmissivityside) * bolt * (Tsapp + 273) ^ 4 + alphasideform * solar * formsolarcalwidth
                    mqfour = hside * (oldT(a, b)) + emmform * bolt * (oldT(a, b) + 273) ^ 4
                    q(a, b) = deltax(a, b) * (mthreea - mthreeb) + deltay(a, b) * (mthreec - mqfour) + s(a, b) * deltax(a, b) * deltay(a, b)
                End If
#End Region
#Region " q of ls(bottom)"
                ' Bottom row left of column Wside, with bottom exchange only.
                If a = tempbottomconcretecorner And b < Wside Then 'LS(bottom(Middle))
                    If Ts > oldT(a, b) Then
                        hcoefficient = 20.4
                    Else
                        hcoefficient = 10.15
                    End If
                    hbottom = bottomroughness * hcoefficient * 0.27820808696020616 * ((Ts + oldT(a, b)) / 2 + 17.8) ^ (-0.181) * (Math.Abs(oldT(a, b) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    mthreec = hbottom * Ts + alphabottomform * (airemmisivity + groundemmissivitybottom) * bolt * (Tsapp + 273) ^ 4
                    mqfour = hbottom * (oldT(a, b)) + emmbottomform * bolt * (oldT(a, b) + 273) ^ 4
                    q(a, b) = deltax(a, b) * (mthreec - mqfour) + s(a, b) * deltax(a, b) * deltay(a, b)
                End If
#End Region
#Region " (Middle) "
                ' Checks whether the capacity ap exceeds the four link conductances around the
                ' node. Edge links a0(a, 0) and a1(0, b) are zero. A non-positive difference zeros
                ' q at non-concrete nodes and raises a message at concrete nodes, which does not
                ' stop the loop.
                If ap(a, b) - a0(a, b - 1) - a0(a, b) - a1(a - 1, b) - a1(a, b) <= 0 Then
                    If a < Wconc And b > Hform Or a = 1 Then
#Region " Cures "
#Region "820"
                        'Setting the values for the cures to be 0
                        q(a, b) = 0
#End Region
#End Region
                    Else
#Region " Concrete "
                        MsgBox("You have a stability problem in node " & a & ", " & b)
#End Region
                    End If
                End If
#End Region
            Next
        Next
    End Sub
#End Region
End Class
