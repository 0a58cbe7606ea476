' Prepares and validates the inputs for a finite-difference heat model of a rectangular concrete
' footing on soil. It reads values from the other input forms into shared class fields and
' converts them from Fahrenheit and other units when frmGeneral.unittype is 1. It then fits a node
' grid, sizes and fills the grid arrays, and sets starting temperatures. Because the subs talk
' only through shared fields, their order matters: assignconstants must set M, N and the node
' sizes before redimarrays, constantarrays must fill the node positions before initializearrays
' reads them, and calcsoiltempprofile needs the weather table and starttime. checkinputs reports
' every bad input at once, and calcairemmissivity derives sky emissivity from Ts, humidity and
' cloud cover.
Partial Public Class formrectfootsoilfinite
    Inherits Form


    '--------------------------------------------------------------------------------------------------
    'Calculation Subs
    '--------------------------------------------------------------------------------------------------
    Sub calcairemmissivity()
        ' Computes airemmisivity from the shared Ts, humidity and cloudcoverfraction, and stores
        ' watervaporpressure along the way. Ts is in degrees Celsius, since 273.15 is added to get
        ' kelvin.
        Dim watervaporpressuredouble As Double
        Dim tempkelvin As Double
        Dim k0 As Double
        Dim k1 As Double
        Dim k2 As Double
        Dim k3 As Double
        Dim k4 As Double
        Dim k5 As Double
        Dim j0 As Double
        Dim j1 As Double
        Dim j2 As Double
        Dim j3 As Double
        Dim j4 As Double
        Dim g As Double
        Dim h As Double

        ' The k set with g serves the branch for Ts at or below zero, and the j set with h serves
        ' the branch above zero. In each branch the exponent of e is a 1/T term, plus a polynomial
        ' in T, plus a log T term.
        k0 = -5674.5359
        k1 = -0.521523058
        k2 = -0.009677843
        k3 = 6.2215701 * 10 ^ -7
        k4 = 2.0747825 * 10 ^ -9
        k5 = -9.484024 * 10 ^ -13
        g = 4.1635019

        j0 = -5800.2206
        j1 = -5.516256
        j2 = -0.048640239
        j3 = 0.000041764768
        j4 = -0.000000014452093
        h = 6.5459673

        tempkelvin = Ts + 273.15

        ' Zero itself takes the k branch, which carries one more power (T^4) than the j branch.
        If Ts > 0 Then
            watervaporpressuredouble = Math.E ^ (j0 / tempkelvin + j1 + j2 * tempkelvin + j3 * tempkelvin ^ 2 + j4 * tempkelvin ^ 3 + h * Math.Log(tempkelvin))
        Else
            watervaporpressuredouble = Math.E ^ (k0 / tempkelvin + k1 + k2 * tempkelvin + k3 * tempkelvin ^ 2 + k4 * tempkelvin ^ 3 + k5 * tempkelvin ^ 4 + g * Math.Log(tempkelvin))
        End If

        ' The value is scaled by 10 and then by humidity, so humidity acts as a multiplier on the
        ' saturation value; humidity 0 gives a pressure of 0.
        watervaporpressuredouble = watervaporpressuredouble * 10
        watervaporpressure = humidity * watervaporpressuredouble

        ' Cloud-covered sky counts as emissivity 1. The clear part is 1.24 times the seventh root
        ' of pressure over kelvin. Example: pressure/kelvin = 1/128 has a root of 0.5, so the
        ' clear part is 0.62, and with cloudcoverfraction 0.5 the result is 0.5 + 0.5*0.62 = 0.81.
        airemmisivity = cloudcoverfraction + 1.24 * (1 - cloudcoverfraction) * (watervaporpressure / tempkelvin) ^ (1 / 7)
    End Sub
    ''' <summary>
    ''' Gathers every shared input for a run and fits the grid. The steps must stay in this order:
    ''' curing sets topblanketthick for constantarrays, the dimension subs set x, y, node sizes and
    ''' soildepth before the grid lines below, and getstrengthcoefficients sets a and b before the
    ''' stress flag reads them.
    ''' </summary>
    Sub assignconstants()

        ' unit1 and unit2 form a scale and offset: 1.8 and 32 in unittype 1, and identity
        ' otherwise. This is the Celsius-to-Fahrenheit form used in calcsoiltempprofile.
        If frmGeneral.unittype = 1 Then
            unit1 = 1.8
            unit2 = 32
        Else
            unit1 = 1
            unit2 = 0
        End If

        rowsoil = frmconstructioninputs.subbaserow
        cpsoil = frmconstructioninputs.subbasecp
        ksoil = frmconstructioninputs.subbasek

        Call curing()

        Call calcrowconc()

        If frmshape.Choice = 2 Then
            Call assigndimensionsnotpartiallysubmerged()
            Call assignwatertempsnotpartiallysubmerged()
        Else
            Call assigndimensionspartiallysubmerged()
            Call assignwatertempspartiallysubmerged()
        End If

        formthick = frmconstructioninputs.formthick
        alphaform = frmconstructioninputs.formabs
        alphaconc = 0.6
        emmform = frmconstructioninputs.formemm
        emmconc = 0.89

        ' concbottom is the number of whole node divisions of depth y, plus 2 for row 0 and
        ' blanket row 1. nodesizey is then stretched so that y splits evenly, and concbottom is
        ' recomputed with it. Example: y = 2.5 with nodesizey 0.2 gives 12 divisions, concbottom
        ' 14, and nodesizey 2.5/12 ≈ 0.2083.
        concbottom = Decimal.Add(Decimal.Truncate(y / nodesizey), 2)
        nodesizey = y / (concbottom - 2)
        concbottom = Decimal.Add(Decimal.Truncate(y / nodesizey), 2)

        ' M adds whole soil rows at the adjusted size below the concrete. Example: soildepth 1.5 /
        ' 0.2083 ≈ 7.2, truncated to 7, so M = 14 + 7 = 21.
        M = Decimal.Add(Decimal.Add(Decimal.Truncate(y / nodesizey), 2), Decimal.Truncate(soildepth / nodesizey))
        ' Columns divide half of the width. Example: x = 2.5 with nodesizex 0.15 gives concside =
        ' trunc(8.33) + 1 = 9, then nodesizex = 2.5/16 = 0.15625, and N = 9 + trunc(1.5/0.15625 =
        ' 9.6) = 18.
        concside = Decimal.Add(Decimal.Truncate(x / 2 / nodesizex), 1)
        nodesizex = x / (2 * concside - 2)
        concside = Decimal.Add(Decimal.Truncate(x / 2 / nodesizex), 1)
        N = Decimal.Add(Decimal.Add(Decimal.Truncate(x / 2 / nodesizex), 1), Decimal.Truncate(soildepth / nodesizex))

        ' A sub-step of 10 gives numtimes = 300/10 = 30 sub-steps per 300-second slot of the time
        ' arrays sized in redimarrays. deltatform equals deltatconc, so every node gets the same
        ' step.
        deltatconc = 10
        numtimes = 300 / deltatconc
        deltatform = deltatconc

        originaldeltat = deltatconc

        Call assignhydration()

        ' The placement temperature is converted from Fahrenheit to Celsius when unittype is 1.
        ' Fresh concrete nodes start at this value in initializearrays.
        If frmGeneral.unittype = 1 Then
            freshtemp = (frmconstructioninputs.placementtemp - 32) / 1.8
        Else
            freshtemp = frmconstructioninputs.placementtemp
        End If

        Call assignstarttime()

        ' Fractional hours are dropped here; checkinputs keeps this value above 0 and at most
        ' totaltime*24.
        blanketcuretime = Decimal.Truncate(frmconstructioninputs.blanketcuretime)

        Call getstrengthcoefficients()

        ' Stress analysis runs only when its checkbox is set and either the equivalent-age option
        ' is chosen, or the other option is chosen with both a and b nonzero.
        performthermalstressanalysis = False

        If frmmechanicalproperties.chkcalculatethermalstresses.Checked Then
            If Not a = 0 And Not b = 0 And frmmechanicalproperties.radnursesaul.Checked Then
                performthermalstressanalysis = True
            End If
            If frmmechanicalproperties.radequivalentage.Checked Then
                performthermalstressanalysis = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Reads the ultimate strength and the a, b, taus and betas coefficients. In unittype 1 only
    ''' fcult is rescaled (divided by 145.038); the other values are copied the same way in both
    ''' unit systems.
    ''' </summary>
    Sub getstrengthcoefficients()

        If frmGeneral.unittype = 1 Then
            fcult = frmmechanicalproperties.nudfult.Value / 145.038
            a = frmmechanicalproperties.a
            b = frmmechanicalproperties.b
        Else
            fcult = frmmechanicalproperties.nudfult.Value
            a = frmmechanicalproperties.a
            b = frmmechanicalproperties.b
        End If

        taus = frmmechanicalproperties.nudtaus.Value
        betas = frmmechanicalproperties.nudbetas.Value

    End Sub

    ''' <summary>
    ''' Validates all inputs in one pass. Each failing check shows its own message box and clears
    ''' the result, so several messages can appear before False is returned. As a side effect it
    ''' sets totaltime to days minus one.
    ''' </summary>
    Function checkinputs() As Boolean
        checkinputs = True
        totaltime = frmenvironment.days - 1

        If frmconstructioninputs.placementtemp = 0 Then
            MsgBox("You chose the fresh placement temperature to be 0. Please Re-enter the fresh concrete temperature.")
            checkinputs = False
        End If

        ' Blanket time is in hours and is compared against totaltime*24. Example: with 3 days,
        ' totaltime is 2, so any time above 48 is rejected.
        If frmconstructioninputs.blanketcuretime = 0 Then
            MsgBox("You chose the time until a blanket is placed on the top of the footing to be 0.  Please Re-enter the time.")
            checkinputs = False
        ElseIf frmconstructioninputs.blanketcuretime > totaltime * 24 Then
            MsgBox("You chose the time until a blanket is placed on the top of the footing to be greater than the total time.  A cure method is required.  Please Re-enter the time.")
            checkinputs = False
        End If

        If frmmixtureproportioninputs.cementcontent = 0 Then
            MsgBox("You chose the cement content to be 0. Please Re-enter the cement content.")
            checkinputs = False
        End If

        If frmmixtureproportioninputs.watercontent = 0 Then
            MsgBox("You chose the water content to be 0. Please Re-enter the water content.")
            checkinputs = False
        End If

        If frmmixtureproportioninputs.coarseaggregatecontent = 0 Then
            MsgBox("You chose the coarse aggregate content to be 0. Please Re-enter the coarse aggregate content.")
            checkinputs = False
        End If

        If frmmixtureproportioninputs.fineaggregatecontent = 0 Then
            MsgBox("You chose the fine aggregate content to be 0. Please Re-enter the fine aggregate content.")
            checkinputs = False
        End If


        ' Shape choice 2 checks the rectangular footing sizes and choice 3 the partially submerged
        ' ones. The minimum is 3 in unittype 1 and 0.9144 otherwise, and length is tested only
        ' when the 3D option is checked.
        If frmshape.Choice = 2 Then
            If frmGeneral.unittype = 1 Then
                If frmrectangularfooting.rectfootdepth < 3 Or frmrectangularfooting.rectfootwidth < 3 Then
                    MsgBox("You chose a member dimension not allowed.  Please re-enter the member dimensions.")
                    checkinputs = False
                End If
            Else
                If frmrectangularfooting.rectfootdepth < 0.9144 Or frmrectangularfooting.rectfootwidth < 0.9144 Then
                    MsgBox("You chose a member dimension not allowed.  Please re-enter the member dimensions.")
                    checkinputs = False
                End If

                If (frmrectangularfooting.rectfootlength < 0.9144 Or frmrectangularfooting.rectfootlength < 0.9144) And frmrectangularfooting.rad3danalysis.Checked Then
                    MsgBox("You chose a member dimension not allowed.  Please re-enter the member dimensions.")
                    checkinputs = False
                End If
            End If
        End If


        If frmshape.Choice = 3 Then
            If frmGeneral.unittype = 1 Then
                If frmpartiallysubmerged.partsubdepth < 3 Or frmpartiallysubmerged.partsubwidth < 3 Then
                    MsgBox("You chose a member dimension not allowed.  Please re-enter the member dimensions.")
                    checkinputs = False
                End If
            Else
                If frmpartiallysubmerged.partsubdepth < 0.9144 Or frmpartiallysubmerged.partsubwidth < 0.9144 Then
                    MsgBox("You chose a member dimension not allowed.  Please re-enter the member dimensions.")
                    checkinputs = False
                End If
                If (frmpartiallysubmerged.partsublength < 0.9144 Or frmpartiallysubmerged.partsublength < 0.9144) And frmpartiallysubmerged.rad3danalysis.Checked Then
                    MsgBox("You chose a member dimension not allowed.  Please re-enter the member dimensions.")
                    checkinputs = False
                End If
            End If
        End If

        ' An exterior water temperature is required for a submerged rectangular footing and,
        ' further down, for shape 3, while a soil temperature is always required. A value of
        ' exactly 0 counts as missing.
        If frmrectangularfooting.chksubmerged.Checked Then
            If frmconstructioninputs.extwatertemp = 0 Then
                MsgBox("You have an invalid exterior water temperature. Please Re-enter the water temperature.")
                checkinputs = False
            End If
        End If

        If frmconstructioninputs.extsoiltemp = 0 Then
            MsgBox("You have an invalid exterior soil temperature. Please Re-enter the soil temperature.")
            checkinputs = False
        End If

        'If it is partially submerged, verify the external water temperature
        If frmshape.Choice = 3 Then
            If frmconstructioninputs.extwatertemp = 0 Then
                MsgBox("You have an invalid exterior water temperature. Please Re-enter the water temperature.")
                checkinputs = False
            End If
        End If


        ' Class F CaO must lie in (0, 20] and class C CaO in [20, 30], each checked only when that
        ' fly ash option is selected.
        If (frmmixtureproportioninputs.classfCaO = 0 Or frmmixtureproportioninputs.classfCaO > 20) And frmmixtureproportioninputs.cboclassf.Checked Then
            MsgBox("You have an invalid fly ash CaO content.  Please Re-enter the fly ash CaO content.")
            checkinputs = False
        End If

        If (frmmixtureproportioninputs.classcCaO < 20 Or frmmixtureproportioninputs.classcCaO > 30) And frmmixtureproportioninputs.cboclassc.Checked Then
            MsgBox("You have an invalid fly ash CaO content.  Please Re-enter the fly ash CaO content.")
            checkinputs = False
        End If

        ' C3S and C2S must be nonzero; the other oxides only need to be nonnegative.
        If frmmaterialinputs.C3S = 0 Or frmmaterialinputs.C2S = 0 Or frmmaterialinputs.C3A < 0 Or frmmaterialinputs.C4AF < 0 Or frmmaterialinputs.SO3 < 0 Or frmmaterialinputs.freeCaO < 0 Or frmmaterialinputs.MgO < 0 Then
            MsgBox("You have an invalid Chemical/Physical Property.  Please Re-enter the Chemical/Physical Properties.")
            checkinputs = False
        End If

        ' alpha must be in (0, 1] and hu must be positive; activation energy, beta and tau only
        ' need to be nonzero.
        If frmmaterialinputs.actenergy = 0 Or frmmaterialinputs.beta = 0 Or frmmaterialinputs.tau = 0 Or (frmmaterialinputs.alpha <= 0 Or frmmaterialinputs.alpha > 1) Or frmmaterialinputs.hu <= 0 Then
            MsgBox("You have an invalid hydration parameter.  Please Re-enter the hydration parameters.")
            checkinputs = False
        End If
    End Function

    ''' <summary>
    ''' Sets the top blanket properties. Conductivity is the thickness divided by the entered
    ''' R-value, with an extra factor in unittype 1, so thickness over conductivity gives back that
    ''' R-value.
    ''' </summary>
    Sub curing()

        topblanketthick = 0.02

        If frmGeneral.unittype = 1 Then
            topblanketk = topblanketthick / frmconstructioninputs.nudrvalue.Value * 5.674465899
        Else
            topblanketk = topblanketthick / frmconstructioninputs.nudrvalue.Value
        End If


        topblanketrow = 320
        topblanketcp = 2000
        topblanketemm = 0.96F
        topblanketabs = 0.65F

        ' The defaults describe the standard blanket. Black plastic and then clear plastic
        ' override emissivity and absorptivity, so clear wins if both boxes are checked.
        If frmconstructioninputs.chkfootblackplastic.Checked Then
            topblanketemm = blackplasticemm
            topblanketabs = blackplasticabs

        End If

        If frmconstructioninputs.chkfootclear.Checked Then
            topblanketemm = 0.92F
            topblanketabs = 0.6F
        End If

    End Sub
    ''' <summary>
    ''' Builds concrete density rowconc as the sum of the binder, water and aggregate masses per
    ''' volume. Each mass is converted by getweigthtpervolume according to unittype.
    ''' </summary>
    Sub calcrowconc()

        Dim gen As New generalcalcs
        ' These local unit1 and unit2 hide the class fields of the same names, so the values set
        ' in assignconstants are left unchanged.
        Dim unit1 As Double
        Dim unit2 As Double

        If frmGeneral.unittype = 1 Then
            unit1 = 1.729577206
            unit2 = 4186.8
        Else
            unit1 = 1
            unit2 = 1
        End If

        cement = gen.getweigthtpervolume(frmmixtureproportioninputs.cementcontent, frmGeneral.unittype)
        Ww = gen.getweigthtpervolume(frmmixtureproportioninputs.watercontent, frmGeneral.unittype)
        coarse = gen.getweigthtpervolume(frmmixtureproportioninputs.coarseaggregatecontent, frmGeneral.unittype)
        fine = gen.getweigthtpervolume(frmmixtureproportioninputs.fineaggregatecontent, frmGeneral.unittype)
        Wa = coarse + fine
        ' In unittype 1, aggregate heat capacity is multiplied by 4186.8, the Btu/lb-F to J/kg-K
        ' factor noted in calcsoiltempprofile.
        Ca = frmmaterialinputs.nudaggregateCp.Value * unit2
        kconc = frmmaterialinputs.nudconcretek.Value * unit1

        ' A zero content skips the conversion call and gives 0 directly.
        If frmmixtureproportioninputs.classccontent = 0 Then
            flyc = 0
        Else
            flyc = gen.getweigthtpervolume(frmmixtureproportioninputs.classccontent, frmGeneral.unittype)
        End If

        If frmmixtureproportioninputs.classfcontent = 0 Then
            flyf = 0
        Else
            flyf = gen.getweigthtpervolume(frmmixtureproportioninputs.classfcontent, frmGeneral.unittype)
        End If

        If frmmixtureproportioninputs.slagcontent = 0 Then
            slag = 0
        Else
            slag = gen.getweigthtpervolume(frmmixtureproportioninputs.slagcontent, frmGeneral.unittype)
        End If

        If frmmixtureproportioninputs.silicafumecontent = 0 Then
            silica = 0
        Else
            silica = gen.getweigthtpervolume(frmmixtureproportioninputs.silicafumecontent, frmGeneral.unittype)
        End If

        If frmmixtureproportioninputs.ultrafinecontent = 0 Then
            ultrafine = 0
        Else
            ultrafine = gen.getweigthtpervolume(frmmixtureproportioninputs.ultrafinecontent, frmGeneral.unittype)
        End If

        ' Wc totals all binders, so supplementary materials count toward density alongside cement.
        Wc = cement + flyc + flyf + slag + silica + ultrafine
        rowconc = Wc + Ww + Wa

    End Sub

    ''' <summary>
    ''' Sets x and y from the footing width and depth, and picks node sizes and soil depth by member
    ''' size. Below 3, the horizontal size drops to 0.15 and soil depth to 1.5; above 6, sizes rise
    ''' to 0.5 and soil depth to 3; from 3 to 6 the values stay at 0.2 and 2. Example: x = 7, y = 2
    ''' gives nodesizex 0.5, nodesizey 0.2 and soildepth 1.5.
    ''' </summary>
    Sub assigndimensionsnotpartiallysubmerged()
        Dim gen As New generalcalcs

        nodesizex = 0.2
        nodesizey = 0.2

        soildepth = 2 'm

        x = gen.getlength(frmrectangularfooting.rectfootwidth, frmGeneral.unittype)
        y = gen.getlength(frmrectangularfooting.rectfootdepth, frmGeneral.unittype)

        If x < 3 Then
            nodesizex = 0.15
        End If

        If y < 3 Then
            ' nodesizey stays at its 0.2 default here; only the soil depth changes.
            nodesizey = 0.2
            soildepth = 1.5
        End If

        If x > 6 Then
            nodesizex = 0.5
        End If

        If y > 6 Then
            nodesizey = 0.5
            soildepth = 3
        End If

    End Sub
    ''' <summary>
    ''' Applies the same size rules as the non-submerged sub, but reads the partially submerged form
    ''' and also sets waterdepth.
    ''' </summary>
    Sub assigndimensionspartiallysubmerged()
        Dim gen As New generalcalcs

        nodesizex = 0.2
        nodesizey = 0.2

        soildepth = 2 'm

        x = gen.getlength(frmpartiallysubmerged.partsubwidth, frmGeneral.unittype)
        y = gen.getlength(frmpartiallysubmerged.partsubdepth, frmGeneral.unittype)
        waterdepth = gen.getlength(frmpartiallysubmerged.partsubwaterdepth, frmGeneral.unittype)

        If x < 3 Then
            nodesizex = 0.15
        End If

        If y < 3 Then
            nodesizey = 0.2
            soildepth = 1.5
        End If

        If x > 6 Then
            nodesizex = 0.5
        End If

        If y > 6 Then
            nodesizey = 0.5
            soildepth = 3
        End If

    End Sub

    ''' <summary>
    ''' watertemp is set only when the submerged box is checked; otherwise it keeps whatever value
    ''' it already had. The soil temperature is always set, and converted from Fahrenheit when
    ''' unittype is 1.
    ''' </summary>
    Sub assignwatertempsnotpartiallysubmerged()

        If frmrectangularfooting.chksubmerged.Checked Then
            If frmGeneral.unittype = 1 Then
                watertemp = (frmconstructioninputs.extwatertemp - 32) / 1.8
            Else
                watertemp = frmconstructioninputs.extwatertemp
            End If

        End If
        If frmGeneral.unittype = 1 Then
            soiltemp = (frmconstructioninputs.extsoiltemp - 32) / 1.8
        Else
            soiltemp = frmconstructioninputs.extsoiltemp
        End If

    End Sub
    ''' <summary>
    ''' watertemp is set unconditionally here, unlike in the non-submerged sub.
    ''' </summary>
    Sub assignwatertempspartiallysubmerged()

        If frmGeneral.unittype = 1 Then
            watertemp = (frmconstructioninputs.extwatertemp - 32) / 1.8
        Else
            watertemp = frmconstructioninputs.extwatertemp
        End If

        If frmGeneral.unittype = 1 Then
            soiltemp = (frmconstructioninputs.extsoiltemp - 32) / 1.8
        Else
            soiltemp = frmconstructioninputs.extsoiltemp
        End If

    End Sub

    ''' <summary>
    ''' Copies the hydration parameters into shared fields; their ranges are checked in checkinputs.
    ''' </summary>
    Sub assignhydration()

        E = frmmaterialinputs.actenergy
        Beta = frmmaterialinputs.beta
        Tau = frmmaterialinputs.tau
        alphau = frmmaterialinputs.alpha
        Hu = frmmaterialinputs.hu

    End Sub
    ''' <summary>
    ''' starttime is read from the placement time text. It is later used as an hour index into the
    ''' 24-row weather table in calcsoiltempprofile.
    ''' </summary>
    Sub assignstarttime()
        Dim gen As New generalcalcs

        starttime = gen.getstarttime(frmGeneral.cboplacementtime.Text)
        totaltime = frmenvironment.days - 1

    End Sub

    ''' <summary>
    ''' Must run after M, N and totaltime are set. The coefficient and temperature arrays get one
    ''' extra row and column beyond M and N. Time arrays have an upper bound of
    ''' totaltime*24*3600/300, so 2 days gives 576.
    ''' </summary>
    Sub redimarrays()

        ReDim deltax(M, N)
        ReDim deltay(M, N)
        ReDim dx(M, N)
        ReDim dy(M, N)
        ReDim deltat(M, N)
        ReDim k(M, N)
        ReDim Cp(M, N)
        ReDim row(M, N)
        ReDim a0(M + 1, N + 1)
        ReDim a1(M + 1, N + 1)
        ReDim ap(M + 1, N + 1)
        ReDim ap1(M + 1, N + 1)
        ReDim te(M, N)
        ReDim sumte(M, N)
        ReDim oldte(M, N)
        ReDim alpha(M, N)
        ReDim Qtotal(M, N)
        ReDim Qlast(M, N)
        ReDim s(M, N)
        ReDim q(M, N)
        ReDim T(M + 1, N + 1, totaltime * 24 * 3600 / 300)
        ReDim oldT(M + 1, N + 1)
        ReDim newT(M + 1, N + 1)
        ReDim Tinf(totaltime * 24 * 3600 / 300)
        ReDim poisson(M + 1, N + 1, totaltime * 24 * 3600 / 300)
        ReDim Gradient(totaltime * 24 * 3600 / 300)
        ReDim xlocation(M, N)
        ReDim ylocation(M, N)
        ReDim maturity(M + 1, N + 1, totaltime * 24 * 3600 / 300)
        ReDim compressstrength(M + 1, N + 1, totaltime * 24 * 3600 / 300)

    End Sub
    Sub constantarrays()
        Dim i As Integer
        Dim j As Integer
        Dim xcum As Double
        Dim ycum As Double

        'calculate dx's and dy's
        For i = 1 To M
            ' deltax is each column's control-volume width, and dx is the distance counted toward
            ' a neighbour. For interior columns dx is half the width; for edge columns it is the
            ' full, already halved, width. Row 0 is skipped by this loop, and column 0 has zero
            ' width.
            deltax(i, 0) = 0
            dx(i, 0) = deltax(i, 0)
            ' Column 1 and column concside get the leftover of half the width after concside-2
            ' full nodes, halved again. Example: 1.25 - 0.15625*7 = 0.15625, halved to 0.078125,
            ' which is a half node.
            deltax(i, 1) = (x / 2 - nodesizex * (concside - 2)) / 2
            dx(i, 1) = deltax(i, 1)
            For j = 2 To N - 1
                deltax(i, j) = nodesizex
                dx(i, j) = deltax(i, j) / 2
            Next j
            ' This overwrites the nodesizex that the inner loop, running up to N-1, set for
            ' concside.
            deltax(i, concside) = (x / 2 - nodesizex * (concside - 2)) / 2
            dx(i, concside) = deltax(i, concside)

            ' The last soil column takes soildepth minus all but one whole node. Example: 1.5 -
            ' 0.15625*8 = 0.25.
            deltax(i, N) = soildepth - nodesizex * (Decimal.Subtract(Decimal.Truncate(soildepth / nodesizex), 1))
            dx(i, N) = deltax(i, N)
        Next i

        For j = 1 To N
            deltay(0, j) = 0
            dy(0, j) = deltay(0, j)
            ' Row 1 is the top blanket, sized by topblanketthick from curing. Row 2 (the concrete
            ' top) and row concbottom get half nodes, e.g. (2.5 - 0.2083*11)/2 ≈ 0.104.
            deltay(1, j) = topblanketthick
            dy(1, j) = deltay(1, j)
            deltay(2, j) = (y - nodesizey * (concbottom - 3)) / 2
            dy(2, j) = deltay(2, j)
            For i = 3 To M - 1
                deltay(i, j) = nodesizey
                dy(i, j) = deltay(i, j) / 2
            Next i

            deltay(concbottom, j) = (y - (concbottom - 3) * nodesizey) / 2
            dy(concbottom, j) = deltay(concbottom, j)

            deltay(M, j) = soildepth - nodesizey * (Decimal.Subtract(Decimal.Truncate(soildepth / nodesizey), 1))
            dy(M, j) = deltay(M, j)
        Next j

        'calculate delta times
        For i = 1 To M
            ' Nodes with i < M-1 and j > 2 take deltatconc and the rest take deltatform. Both are
            ' 10 after assignconstants, so the split has no effect unless one of them changes.
            For j = 1 To N
                If i < M - 1 And j > 2 Then
                    deltat(i, j) = deltatconc
                Else
                    deltat(i, j) = deltatform
                End If
            Next j
        Next i

        'calculate location nodes
        For i = 2 To concbottom
            ' x positions in the concrete rows run from 0 at column concside toward column 1, each
            ' step adding two half distances. Example: 0.078125 + 0.078125 = 0.15625 from concside
            ' to its neighbour.
            xcum = 0
            For j = 1 To concside
                xlocation(i, concside - j + 1) = xcum
                If Not j = concside Then
                    xcum = dx(i, concside - j + 1) + dx(i, concside - j) + xcum
                End If
            Next j

        Next i

        For j = 1 To N
            ycum = 0
            For i = 2 To M
                ' Positions start at 0 at row 2, the concrete top, and grow downward through the
                ' concrete and the soil rows below it to M.
                ylocation(i, j) = ycum
                If Not i = M Then
                    ' Each step adds the half distances of two neighbouring rows. Rows 0 and 1 are
                    ' never set here and stay 0.
                    ycum = dy(i, j) + dy(i + 1, j) + ycum
                End If
            Next i
        Next j

    End Sub
    ''' <summary>
    ''' Sets the starting temperatures. The concrete block (rows 0 to concbottom, columns 0 to
    ''' concside, blanket rows included) takes freshtemp. The soil below it and all columns beyond
    ''' concside take the soil profile at each node's ylocation. Qtotal and oldte start at zero, and
    ''' constantarrays must run first.
    ''' </summary>
    Sub initializearrays()
        Dim i As Integer
        Dim j As Integer

        For j = 0 To concside
            For i = 0 To concbottom
                Qtotal(i, j) = 0
                oldT(i, j) = freshtemp
                newT(i, j) = freshtemp
                T(i, j, 0) = freshtemp
                oldte(i, j) = 0
            Next i

            For i = concbottom + 1 To M
                Qtotal(i, j) = 0
                oldT(i, j) = calcsoiltempprofile(ylocation(i, j))
                newT(i, j) = oldT(i, j)
                T(i, j, 0) = oldT(i, j)
                oldte(i, j) = 0
            Next i

        Next j

        For j = concside + 1 To N
            For i = 0 To M
                Qtotal(i, j) = 0
                ' ylocation is 0 for rows 0 and 1, so those rows get the surface value of the
                ' profile.
                oldT(i, j) = calcsoiltempprofile(ylocation(i, j))
                newT(i, j) = oldT(i, j)
                T(i, j, 0) = oldT(i, j)
                oldte(i, j) = 0
            Next i
        Next j

    End Sub
    ''' <summary>
    ''' Estimates soil temperature at a given depth from one day of weather. It reduces the 24
    ''' hourly rows to a mean, a range and a wind speed, converts soil properties to the units in
    ''' the comments below, and evaluates a sine that shrinks and lags with depth. The result is
    ''' returned in Celsius.
    ''' </summary>
    Function calcsoiltempprofile(depthbelowsurface As Double) As Double
        Dim tempamplitude As Double
        Dim monthlyAVGtemp As Double
        Dim degreedayC As Double
        Dim dailyAVGwind As Double
        Dim tempmax As Double
        Dim windmax As Integer
        Dim tempmin As Double
        Dim windmin As Integer
        Dim etcdavgc As Double
        Dim alphaet As Double
        Dim monthdensitykg As Double
        Dim monthkwm As Double
        Dim monthsphc As Double
        Dim monthkappa As Double
        Dim monththetaw As Double
        Dim monthplam As Double
        Dim monthz As Double
        Dim monthsum As Double
        Dim depth As Double
        Dim soiltemp As Double
        Dim i As Integer

        degreedayC = 0.8
        etcdavgc = 0
        monthz = 0
        tempmax = -1000
        windmax = 0
        tempmin = 1000
        windmin = 0
        monthlyAVGtemp = 0

        'Find the max and min temperatures, the hours at which they occur, and the average temperature over the day
        For i = 0 To 23
            ' Column 1 is converted to Fahrenheit before comparing, so tempmax, tempmin and the
            ' mean are all in Fahrenheit. windmax and windmin keep the hour index of each extreme.
            If newweatherdata(i, 1) * 1.8 + 32 > tempmax Then
                tempmax = newweatherdata(i, 1) * 1.8 + 32
                windmax = i
            End If
            If newweatherdata(i, 1) * 1.8 + 32 < tempmin Then
                tempmin = newweatherdata(i, 1) * 1.8 + 32
                windmin = i
            End If

            monthlyAVGtemp = monthlyAVGtemp + (newweatherdata(i, 1) * 1.8 + 32) / 24 'monthlyAVGtemp is base temperature in degrees fahrenheit

        Next

        'Calculate the degree days in a month
        etcdavgc = 0
        For i = 0 To 23
            ' Sums column 0 over the 24 hours with fixed scale factors.
            etcdavgc = etcdavgc + newweatherdata(i, 0) * 0.3169983305 / 3.68 / 24 / 24
        Next


        'Calculate the average windspeed in a 24 hour period
        dailyAVGwind = 0
        For i = 0 To 23
            ' Averages column 3 over the 24 hours, scaled by 2.236936.
            dailyAVGwind = dailyAVGwind + newweatherdata(i, 3) * 2.236936 / 24
        Next

        'Calculate the soil properties
        alphaet = 1.3 + 0.62 * dailyAVGwind ^ 0.75

        monthdensitykg = rowsoil * 0.06242796058 'row from kg/m^3 to lb/ft^3  1 kg/m^3=0.06242796058 lb/ft^3
        monthkwm = ksoil * 0.5781759824 ' k from W/m*K to Btu/hr*ft*F
        monthsphc = cpsoil * 0.000238845896627 ' cp from j/kg*k to Btu/lb*F  1 BTU/lb-F = 4186.8 J/kg-°K

        ' monththetaw is the surface coefficient divided by the soil conductivity.
        monththetaw = alphaet / monthkwm
        monthsum = (2.0 / 3) * degreedayC * etcdavgc / alphaet

        ' monthz is still 0 at this point, so this tests whether the start-hour temperature, in
        ' Celsius, is below zero. In that case only half of etcdavgc is added to the mean and
        ' nothing to the amplitude. Example: max 80 F and min 60 F give an amplitude of 10.
        If newweatherdata(starttime, 1) < monthz Then
            monthz = monthlyAVGtemp + (1.0 / 2) * etcdavgc
            tempamplitude = (tempmax - tempmin) * (1.0 / 2)
        Else
            monthz = monthlyAVGtemp + etcdavgc
            tempamplitude = (tempmax - tempmin) * (1.0 / 2) + 3 * etcdavgc
        End If

        ' monthkappa is diffusivity, k/(cp·rho). monthplam = sqrt(0.131/kappa) sets both the decay
        ' rate and the phase lag per unit depth.
        monthkappa = monthkwm / (monthsphc * monthdensitykg)
        monthplam = (0.131 / monthkappa) ^ (1.0 / 2)
        depth = depthbelowsurface

        ' The amplitude falls as exp(-depth*plam), and at depth 0 that factor is 1. The sine phase
        ' advances 0.262 per hour of starttime, minus depth*plam and a fixed angle.
        soiltemp = monthz + tempamplitude * (monththetaw * Math.Exp(-1 * depth * monthplam) / ((monththetaw + monthplam) ^ 2 + monthplam ^ 2) ^ (1.0 / 2)) * Math.Sin(0.262 * starttime - depth * monthplam - Math.Atan(monthplam / (monththetaw + monthplam)))

        soiltemp = (soiltemp - 32) / 1.8

        ' Within 0.5 of the surface the result is never below 5 °C; deeper nodes are not clamped.
        If depth < 0.5 Then
            If soiltemp < 5 Then
                soiltemp = 5
            End If
        End If


        calcsoiltempprofile = soiltemp

    End Function


End Class
