' Sets up a two-dimensional finite-difference heat model of a rectangular precast section. Inputs
' come from other forms reached through formtoc. They are checked, converted to SI where unittype
' is 1, and stored in class-level fields shared by every method here. assignconstants2d sets the
' grid size, time steps, curing, form and concrete properties; it must run before redimarrays2d,
' which needs M, N and totaltime. After that, constantarrays2d, initializearrays2d, calckandCp2d,
' initializeap12d and calca02d fill geometry, temperatures, properties, storage terms and
' horizontal conductances in that dependency order.
Partial Public Class formrectprecastfinite
    Inherits System.Windows.Forms.Form
    'arrays for finite difference equation

    'setup arrays
    'properties of form
    'abs/emm for bottom are set due to preference of cleaning and maturity to avoid a lower abs
    Private Const Cc As Double = 1140
    ''' <summary>
    ''' Specific heat of water, multiplied by the water mass Ww in the concrete Cp formulas.
    ''' </summary>
    Private Const Cw As Double = 4187
    ''' <summary>
    ''' Used as the row index concbottom for shapes 11 and 13, so it counts grid rows rather than a
    ''' length.
    ''' </summary>
    Private Const steelheightbetweencrossbraces As Double = 12
    'other constants
    'strength

    Public Function checkinputs() As Boolean
        ' Every check runs even after one fails, so the user sees a message for each bad input;
        ' any failure leaves the result False.
        checkinputs = True

        ' Day count minus one; multiplied by 24 to give the hour limit used below.
        totaltime = formtoc.frmEnvironment.days - 1

        ' The removal age is truncated to whole units before the blanket time is compared with it,
        ' so 7.9 becomes 7.
        timeform = CDbl(Decimal.Truncate(formtoc.frmConstructionInputs.removalage))
        If formtoc.frmConstructionInputs.placementtemp = 0 Then
            MsgBox("You chose the fresh placement temperature to be 0. Please Re-enter the fresh concrete temperature.")
            checkinputs = False
        End If
        If formtoc.frmConstructionInputs.removalage = 0 Then
            MsgBox("You chose the form removal age to be 0.  Please Re-enter the form removal age.")
            checkinputs = False
        End If

        ' specialcure holds whatever the last call to curing set, so the delay check depends on
        ' the cure checkboxes at that time.
        If formtoc.frmConstructionInputs.delay = 0 And specialcure = True Then
            MsgBox("You chose the delay time to be 0.  Please Re-enter the delay time.")
            checkinputs = False
        End If
        If formtoc.frmConstructionInputs.blanketcuretime = 0 Then
            MsgBox("You chose the time until a blanket is placed on the top of the footing to be 0.  Please Re-enter the time.")
            checkinputs = False
        ElseIf formtoc.frmConstructionInputs.blanketcuretime > timeform Or formtoc.frmConstructionInputs.blanketcuretime > totaltime * 24 Then 'timeform is in hours
            MsgBox("You chose the time until a blanket is placed on the top of the footing to be greater than the total time.  A cure method is required.  Please Re-enter the time.") 'must have a cure method
            checkinputs = False
        End If

        If formtoc.frmMixtureProportionInputs.cementcontent = 0 Then
            MsgBox("You chose the cement content to be 0. Please Re-enter the cement content.")
            checkinputs = False
        End If
        If formtoc.frmMixtureProportionInputs.watercontent = 0 Then
            MsgBox("You chose the water content to be 0. Please Re-enter the water content.")
            checkinputs = False
        End If
        If formtoc.frmMixtureProportionInputs.coarseaggregatecontent = 0 Then
            MsgBox("You chose the coarse aggregate content to be 0. Please Re-enter the coarse aggregate content.")
            checkinputs = False
        End If
        If formtoc.frmMixtureProportionInputs.fineaggregatecontent = 0 Then
            MsgBox("You chose the fine aggregate content to be 0. Please Re-enter the fine aggregate content.")
            checkinputs = False
        End If

        If formtoc.frmConstructionInputs.extsoiltemp = 0 Then
            MsgBox("You have an invalid exterior soil temperature. Please Re-enter the soil temperature.")
            checkinputs = False
        End If
        ' Class F CaO must lie in (0, 20] and class C CaO in [20, 30], each enforced only when its
        ' checkbox is ticked.
        If (formtoc.frmMixtureProportionInputs.classfCaO = 0 Or formtoc.frmMixtureProportionInputs.classfCaO > 20) And formtoc.frmMixtureProportionInputs.cboclassf.Checked = True Then
            MsgBox("You have an invalid fly ash CaO content.  Please Re-enter the fly ash CaO content.")
            checkinputs = False
        End If
        If (formtoc.frmMixtureProportionInputs.classcCaO < 20 Or formtoc.frmMixtureProportionInputs.classcCaO > 30) And formtoc.frmMixtureProportionInputs.cboclassc.Checked = True Then
            MsgBox("You have an invalid fly ash CaO content.  Please Re-enter the fly ash CaO content.")
            checkinputs = False
        End If
        ' C3S and C2S must be nonzero; the other oxides only need to be nonnegative.
        If formtoc.frmMaterialInputs.C3S = 0 Or formtoc.frmMaterialInputs.C2S = 0 Or formtoc.frmMaterialInputs.C3A < 0 Or formtoc.frmMaterialInputs.C4AF < 0 Or formtoc.frmMaterialInputs.SO3 < 0 Or formtoc.frmMaterialInputs.freeCaO < 0 Or formtoc.frmMaterialInputs.MgO < 0 Then
            MsgBox("You have an invalid Chemical/Physical Property.  Please Re-enter the Chemical/Physical Properties.")
            checkinputs = False
        End If
        ' The degree-of-hydration limit alpha must be in (0, 1]; Hu must be positive, and E, beta
        ' and tau nonzero.
        If formtoc.frmMaterialInputs.actenergy = 0 Or formtoc.frmMaterialInputs.beta = 0 Or formtoc.frmMaterialInputs.tau = 0 Or (formtoc.frmMaterialInputs.alpha <= 0 Or formtoc.frmMaterialInputs.alpha > 1) Or formtoc.frmMaterialInputs.hu <= 0 Then
            MsgBox("You have an invalid hydration parameter.  Please Re-enter the hydration parameters.")
            checkinputs = False
        End If

    End Function
    Public Sub curing()
        ' The flags are reset on every call so a cure choice cleared since the last run does not
        ' linger.
        specialcure = False
        hasblanket = False
        topblanketthick = 0.02
        If formtoc.frmGeneral.unittype = 1 Then
            ' Conductivity is derived as thickness divided by the entered R-value; for unittype 1
            ' the result is also multiplied by 5.674465899.
            topblanketk = topblanketthick / CDbl(formtoc.frmConstructionInputs.nudrvalue.Value) * 5.674465899
            ' unit1 and unit2 form a scale-and-offset pair: 1.8 and 32 for unittype 1, identity
            ' otherwise.
            unit1 = 1.8
            unit2 = 32.0#
        Else
            unit1 = 1
            unit2 = 0
            topblanketk = topblanketthick / CDbl(formtoc.frmConstructionInputs.nudrvalue.Value)
        End If

        topblanketrow = 320
        topblanketcp = 2000

        blackplasticemm = blackplasticemm
        topblanketemm = 0.96F
        topblanketabs = 0.65F

        ' The checks run in sequence, so when several boxes are ticked the last match wins: clear
        ' plastic overrides black plastic on top.
        If formtoc.frmConstructionInputs.chkfootblackplastic.Checked Then
            topblanketemm = blackplasticemm
            topblanketabs = 0.65F
        End If
        If formtoc.frmConstructionInputs.chkfootclear.Checked Then
            topblanketemm = 0.92F
            topblanketabs = 0.6F
        End If
        ' The same last-wins rule sets afterconc values: clear plastic overrides black plastic,
        ' which overrides wet blanket, which overrides the cure compound.
        If formtoc.frmConstructionInputs.chkcure.Checked Then
            specialcure = True
            afterconcemm = 0.92F
            afterconcabs = 0.5
        End If
        If formtoc.frmConstructionInputs.chkwetblanket.Checked Then
            specialcure = True
            afterconcemm = 0.95F
            afterconcabs = 0.65F
            hasblanket = True
            ' A wet blanket reuses the top blanket's thickness, conductivity, density and specific
            ' heat, and gets its own 30-unit time step.
            blanketk = topblanketk
            blanketthick = topblanketthick
            blanketrow = topblanketrow
            blanketcp = topblanketcp
            blankettimestep = 30
        End If

        ' Cleared before the plastic checks so it is True only when one of those two boxes is
        ' ticked.
        plasitconsidesafterremoval = False
        If formtoc.frmConstructionInputs.chkblackplastic.Checked Then
            specialcure = True
            afterconcemm = blackplasticemm
            afterconcabs = 0.65F
            plasitconsidesafterremoval = True
        End If
        If formtoc.frmConstructionInputs.chkclearplastic.Checked Then
            specialcure = True
            afterconcemm = 0.92F
            afterconcabs = 0.6F
            plasitconsidesafterremoval = True
        End If

    End Sub
    Public Sub getstrengthcoefficients()
        If formtoc.frmGeneral.unittype = 1 Then
            ' For unittype 1 the entered coefficients are divided by 145.038; otherwise they are
            ' used as entered.
            a = CDbl(formtoc.frmMechanicalProperties.a) / 145.038
            b = CDbl(formtoc.frmMechanicalProperties.b) / 145.038
        Else
            a = CDbl(formtoc.frmMechanicalProperties.a)
            b = CDbl(formtoc.frmMechanicalProperties.b)
        End If


        ' Ultimate strength and its tau and beta are read from the controls with no unit
        ' conversion.
        fcult = formtoc.frmMechanicalProperties.nudfult.Value
        taus = formtoc.frmMechanicalProperties.nudtaus.Value
        betas = formtoc.frmMechanicalProperties.nudbetas.Value
    End Sub
    Sub calcrowconc()
        Dim general As New generalCalcs
        ' Factors that scale the entered conductivity and aggregate specific heat to SI; both are
        ' 1 unless unittype is 1.
        Dim ktoSI, cptoSI As Double
        If formtoc.frmGeneral.unittype = 1 Then
            ktoSI = 1.729577206
            cptoSI = 4186.8
        Else
            ktoSI = 1.0#
            cptoSI = 1.0#
        End If
        ' Every mix quantity passes through getweigthtpervolume with the unit type, so all masses
        ' below share one unit.
        cement = general.getweigthtpervolume(formtoc.frmMixtureProportionInputs.cementcontent, formtoc.frmGeneral.unittype)
        Ww = general.getweigthtpervolume(formtoc.frmMixtureProportionInputs.watercontent, formtoc.frmGeneral.unittype)
        coarse = general.getweigthtpervolume(formtoc.frmMixtureProportionInputs.coarseaggregatecontent, formtoc.frmGeneral.unittype)
        fine = general.getweigthtpervolume(formtoc.frmMixtureProportionInputs.fineaggregatecontent, formtoc.frmGeneral.unittype)
        Wa = coarse + fine
        Ca = CDbl(formtoc.frmMaterialInputs.nudaggregateCp.Value) * cptoSI
        kconc = CDbl(formtoc.frmMaterialInputs.nudconcretek.Value) * ktoSI


        'fly ash shouldn't be more than the max.   this should be checked.  it takes cement/total cementitious into account
        If formtoc.frmMixtureProportionInputs.classccontent = 0 Then
            flyc = 0
        Else
            flyc = general.getweigthtpervolume(formtoc.frmMixtureProportionInputs.classccontent, formtoc.frmGeneral.unittype)
        End If
        If formtoc.frmMixtureProportionInputs.classfcontent = 0 Then
            flyf = 0
        Else
            flyf = general.getweigthtpervolume(formtoc.frmMixtureProportionInputs.classfcontent, formtoc.frmGeneral.unittype)
        End If
        If formtoc.frmMixtureProportionInputs.slagcontent = 0 Then

            slag = 0
        Else
            slag = general.getweigthtpervolume(formtoc.frmMixtureProportionInputs.slagcontent, formtoc.frmGeneral.unittype)
        End If
        If formtoc.frmMixtureProportionInputs.silicafumecontent = 0 Then
            silica = 0
        Else
            silica = general.getweigthtpervolume(formtoc.frmMixtureProportionInputs.silicafumecontent, formtoc.frmGeneral.unittype)
        End If
        If formtoc.frmMixtureProportionInputs.ultrafinecontent = 0 Then
            ultrafine = 0
        Else
            ultrafine = general.getweigthtpervolume(formtoc.frmMixtureProportionInputs.ultrafinecontent, formtoc.frmGeneral.unittype)
        End If
        ' Wc is total cementitious mass and rowconc is the summed mass per volume; 300
        ' cementitious + 150 water + 1900 aggregate gives 2350.
        Wc = ((cement + flyc + flyf + slag + silica + ultrafine))
        rowconc = (Wc + Ww + Wa)

    End Sub
    Public Sub assignstarttime()
        Dim general As New generalCalcs
        starttime = general.getstarttime(formtoc.frmGeneral.cboplacementtime.Text)
        totaltime = formtoc.frmEnvironment.days - 1
    End Sub
    Public Sub assignhydration()

        E = formtoc.frmMaterialInputs.actenergy
        Beta = formtoc.frmMaterialInputs.beta
        Tau = formtoc.frmMaterialInputs.tau
        alphau = formtoc.frmMaterialInputs.alpha
        Hu = formtoc.frmMaterialInputs.hu

    End Sub

    Public Sub constantsforeverything()
        ' curing must come before assignsideproperties, which reads the top blanket values it
        ' sets, and calcrowconc before the concrete-subbase branch that uses rowconc, Wc, Wa and
        ' Ww.
        calcstartdayinjulian()

        kform = formtoc.frmConstructionInputs.kform 'is 0 if steel.
        cpform = formtoc.frmConstructionInputs.cpform
        rowform = formtoc.frmConstructionInputs.rowform
        rowsoil = formtoc.frmConstructionInputs.subbaserow
        cpsoil = formtoc.frmConstructionInputs.subbasecp
        ksoil = formtoc.frmConstructionInputs.subbasek

        curing()

        calcrowconc()
        If formtoc.frmConstructionInputs.cbosubbase.Text = "Concrete" Then
            rowsoil = rowconc
            ' A concrete subbase is treated as concrete at a fixed hydration degree of 0.6; its k
            ' is scaled by 1.132.
            ksoil = kconc * 1.132
            ' soiltemp must already be set by assignwatertempsnotpartiallysubmerged; at 20 degrees
            ' Ccef = 8.4 * 20 + 339 = 507.
            Ccef = 8.4 * soiltemp + 339
            cpsoil = 1 / rowconc * (Wc * 0.6 * Ccef + Wc * 0.4 * Cc + Wa * Ca + Ww * Cw)
        End If

        assignsideproperties() 'gets the form thickness.  This needs to be done after the cure.

        alphaconc = 0.55
        emmconc = 0.92
        ' Steps per 300-second record; with deltatconc 3 this is 100, and with afterform 30 it is
        ' 10. deltatconc and afterform come from constantsfor2d, which has to run first.
        numtimes = 300 / deltatconc
        numtimesform = 300 / afterform
        numtimesblanket = 300 / blankettimestep

        ' Both copies start equal to the concrete step so the original value is kept if deltatconc
        ' is changed later.
        deltatform = deltatconc
        originaldeltat = deltatconc

        assignhydration()

        'end of constants

        'initial conditions...temperatures
        If formtoc.frmGeneral.unittype = 1 Then
            ' The (value - 32) / 1.8 form converts Fahrenheit to Celsius for unittype 1.
            freshtemp = (formtoc.frmConstructionInputs.placementtemp - 32) / 1.8
        Else
            freshtemp = (formtoc.frmConstructionInputs.placementtemp)
        End If


        assignstarttime()


        ' These times are truncated like the removal age in checkinputs, so both comparisons use
        ' the same whole values.
        timeform = CDbl(Decimal.Truncate(formtoc.frmConstructionInputs.removalage))
        timedelay = CDbl(Decimal.Truncate(formtoc.frmConstructionInputs.delay))
        blanketcuretime = CDbl(Decimal.Truncate(formtoc.frmConstructionInputs.blanketcuretime))
        getstrengthcoefficients()

        'initialize chart stuff
        timechart = 0
        timeblanket = 0


        timechart2 = 0
        timetoblanketontop = 0
        timechartblanketontop = 0
        timetoremoval = 0
        timeblanket = 0
    End Sub

    Public Sub assignwatertempsnotpartiallysubmerged()
        If formtoc.frmGeneral.unittype = 1 Then
            ' Same Fahrenheit-to-Celsius rule as the placement temperature.
            soiltemp = (formtoc.frmConstructionInputs.extsoiltemp - 32) / 1.8
        Else
            soiltemp = formtoc.frmConstructionInputs.extsoiltemp
        End If

    End Sub
    Public Sub assignsideproperties()

        If formtoc.frmConstructionInputs.cboformtype.Text = "Wood" Then
            formthick = formtoc.frmConstructionInputs.formthick 'lumber thickness
            If formtoc.frmConstructionInputs.chkcureonsides.Checked = True Then
                If formtoc.frmConstructionInputs.chkprecastblanket.Checked Then
                    ' Form and blanket act as layers in series: k = (L1 + L2) / (L1/k1 + L2/k2).
                    ' Cp and density are thickness-weighted averages. For a form 0.02 thick with k
                    ' 0.1 and a 0.02 blanket with k 0.04, k = 0.04 / 0.7 = 0.057.
                    kform = 1 / (formthick / kform + topblanketthick / topblanketk) * (formthick + topblanketthick) 'k of blanket on form
                    cpform = (formtoc.frmConstructionInputs.cpform * formthick + topblanketcp * topblanketthick) / (formthick + topblanketthick) 'cp of blanket on on form
                    rowform = (formtoc.frmConstructionInputs.rowform * formthick + topblanketrow * topblanketthick) / (formthick + topblanketthick)
                    ' formthick is widened only after the three averages above have used the bare
                    ' lumber thickness.
                    formthick = formtoc.frmConstructionInputs.formthick + topblanketthick

                ElseIf formtoc.frmConstructionInputs.chkprecastwhiteplastic.Checked Or formtoc.frmConstructionInputs.chkprecastblackplastic.Checked Then

                    ' A plastic sheet 0.0001 thick is added as a further series layer, with fixed
                    ' resistance, heat-capacity and density terms.
                    kform = 1 / (formthick / kform + 0.003802281368821293) * (formthick + 0.0001)
                    cpform = (formtoc.frmConstructionInputs.cpform * formthick + 0.1007) / (formthick + 0.0001)
                    rowform = (formtoc.frmConstructionInputs.rowform * formthick + 1161.4 * 0.0001) / (formthick + 0.0001)
                    formthick = formtoc.frmConstructionInputs.formthick + 0.0001
                End If
            End If
        Else 'steel

            ' For steel the form column takes the blanket's thickness and conductivity; with the
            ' blanket box ticked it keeps the form's Cp and density, otherwise it uses the
            ' blanket's.
            If formtoc.frmConstructionInputs.chkprecastblanket.Checked = True Then
                kform = topblanketk
                cpform = formtoc.frmConstructionInputs.cpform
                rowform = formtoc.frmConstructionInputs.rowform
                formthick = topblanketthick
            Else
                cpform = topblanketcp
                rowform = topblanketrow
                kform = topblanketk
                formthick = topblanketthick

            End If
        End If

        ' Absorptivity and emissivity come from the form inputs unless a plastic sheet is ticked;
        ' black plastic is checked last, so it wins over white.
        alphaform = formtoc.frmConstructionInputs.formabs
        emmform = formtoc.frmConstructionInputs.formemm

        If formtoc.frmConstructionInputs.chkprecastwhiteplastic.Checked Then
            alphaform = 0.6F
            emmform = 0.92F
        End If
        If formtoc.frmConstructionInputs.chkprecastblackplastic.Checked Then
            alphaform = 0.65F
            emmform = blackplasticemm
        End If

    End Sub
    Public Sub assignconstants2d()
        constantsfor2d()
        constantsforeverything()
    End Sub

    Public Sub constantsfor2d()
        ' Any other choice leaves M, N, concbottom and the node sizes as they were.
        Select Case formtoc.frmShape.Choice
            Case 11
                ' M is the last row index and N the last column index; rows 2 to concbottom are
                ' concrete and rows concbottom + 1 to M are subbase.
                M = 16
                N = 8
                concbottom = steelheightbetweencrossbraces


                nodesizex = 0.1016
                nodesizey = 0.1016
            Case 13
                M = 16
                N = 10
                concbottom = steelheightbetweencrossbraces


                nodesizex = 0.1016
                nodesizey = 0.1016
            Case 14
                M = 18
                N = 10
                concbottom = 14


                nodesizex = 0.1143
                nodesizey = 0.1016
        End Select
        ' Seconds per step for concrete and after form removal; 300 must divide evenly by each for
        ' whole step counts.
        deltatconc = 3
        afterform = 30
    End Sub

    Public Sub redimarrays2d()
        ReDim deltax(M, N)
        ReDim deltay(M, N)
        ReDim dx(M, N) 'control volume size face to face
        ReDim dy(M, N)
        ReDim deltat(M, N)
        ReDim k2d(M, N)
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
        ' One time slot per 300 seconds; totaltime 3 gives an upper bound of 864, so 865 slots, as
        ' VB bounds are inclusive.
        ReDim T(M + 1, N + 1, totaltime * 24 * 3600 / 300)
        ReDim oldT(M + 1, N + 1)
        ReDim newT(M + 1, N + 1)
        ReDim Tinf(totaltime * 24 * 3600 / 300)
        ReDim Gradient(totaltime * 24 * 3600 / 300)
        ReDim xlocation(M, N)
        ReDim ylocation(M, N)
        ReDim maturity(M + 1, N + 1, totaltime * 24 * 3600 / 300)
        ReDim compressstrength(M + 1, N + 1, totaltime * 24 * 3600 / 300)

    End Sub
    Public Sub constantarrays2d()

        calcxdirectionarrays()
        calcydirectionarrays()

        'location
        Dim i, k As Integer
        Dim xsum, ysum As Double
        ' Positions are found only for concrete nodes, rows 2 to concbottom and columns 4 to N.
        For i = 2 To concbottom
            xsum = 0
            For k = 4 To N
                xlocation(i, k) = xsum 'the 0 position is at the exterior face
                If k = N Then
                    Continue For
                End If
                ' The step adds the half-widths of two neighbouring nodes; interior nodes with
                ' nodesizex 0.1016 sit 0.1016 apart.
                xsum = dx(i, k) + dx(i, k + 1) + xsum
            Next
        Next

        For k = 4 To N
            ysum = 0
            For i = 2 To concbottom
                'the 0 position is at the bottom surface of the concrete
                ylocation(i, k) = ysum
                If i = concbottom Then
                    Continue For
                End If
                ' Vertical positions use the same half-width sum, measured from row 2 upward in
                ' index.
                ysum = dy(i, k) + dy(i + 1, k) + ysum
            Next
        Next
    End Sub
    Public Sub calcxdirectionarrays()
        Dim i, j As Integer


        'deltax
        For i = 0 To M
            ' dx is the distance from a node to its face and deltax is the cell width; in a0 they
            ' give resistance dx / k and conduction face length deltay.
            dx(i, 0) = 0
            deltax(i, 0) = dx(i, 0)
        Next

        'every point is the same
        For i = 0 To concbottom
            ' In concrete rows columns 1 and 2 get zero width, so calca02d takes the
            ' zero-resistance branch there.
            dx(i, 1) = 0
            deltax(i, 1) = dx(i, 0)
            dx(i, 2) = 0
            deltax(i, 2) = dx(i, 0)

        Next
        For i = concbottom + 1 To M
            dx(i, 1) = 0.3048
            deltax(i, 1) = dx(i, 1)
            dx(i, 2) = 0.1524 '6 inches
            deltax(i, 2) = dx(i, 2)
        Next

        For i = 1 To M
            ' Column 3 is the form layer, one cell as thick as formthick from
            ' assignsideproperties.
            dx(i, 3) = formthick
            deltax(i, 3) = formthick
        Next

        For i = 1 To M
            ' Columns 4 and N are half cells at the surfaces, so their cell width is half a node.
            dx(i, 4) = nodesizex / 2
            deltax(i, 4) = nodesizex / 2

            'the node at the end is for the flux
            dx(i, N) = nodesizex / 2
            deltax(i, N) = nodesizex / 2
        Next


        For i = 1 To M
            For j = 5 To N - 1
                dx(i, j) = nodesizex / 2
                ' Interior cells span a full node width with each face half a node from the node.
                deltax(i, j) = nodesizex
            Next
        Next

    End Sub
    Public Sub calcydirectionarrays()
        Dim i, j As Integer


        'deltay
        For j = 3 To N
            'this includes the bottom
            dy(1, j) = formthick
            ' Row 1 takes the form thickness and row 2 is a half cell at the concrete bottom
            ' surface.
            deltay(1, j) = formthick


            dy(2, j) = nodesizey / 2
            deltay(2, j) = nodesizey / 2
            For i = 3 To concbottom - 1
                dy(i, j) = nodesizey / 2
                deltay(i, j) = nodesizey
            Next
            dy(concbottom, j) = nodesizey / 2
            deltay(concbottom, j) = nodesizey / 2
        Next

        For j = 1 To N
            ' The first subbase row spans a full node, with faces half a node away, so it matches
            ' the concrete spacing at the interface.
            dy(concbottom + 1, j) = nodesizey / 2
            deltay(concbottom + 1, j) = nodesizey

            For i = concbottom + 2 To M - 1
                ' Deeper subbase rows are coarser, 0.3048 cells with faces 0.1524 away.
                dy(i, j) = 0.1524 '6 inches
                deltay(i, j) = 0.3048
            Next

            dy(M, j) = nodesizey / 2
            deltay(M, j) = nodesizey
        Next
    End Sub
    Public Sub initializearrays2d()
        Dim i, j As Integer
        For j = 0 To N
            For i = 0 To concbottom
                Qtotal(i, j) = 0
                ' Every column of rows 0 to concbottom, form included, starts at the fresh
                ' concrete temperature.
                oldT(i, j) = freshtemp
                newT(i, j) = freshtemp
                T(i, j, 0) = freshtemp
                oldte(i, j) = 0
            Next
            For i = concbottom + 1 To M
                Qtotal(i, j) = 0
                ' Subbase rows start at a fixed 20 regardless of unit type.
                oldT(i, j) = 20
                newT(i, j) = 20
                T(i, j, 0) = 20
                oldte(i, j) = 0
            Next
        Next

    End Sub
    Public Sub calckandCp2d()
        Dim i, j As Integer
        For i = 0 To M
            For j = 0 To N
                ' Branch order matters: row 1 takes blanket values even in column 3, and columns 0
                ' to 2 of rows 2 to concbottom match no branch and keep earlier values.
                If i = 1 Then 'blanket on top so excluded here.
                    k2d(i, j) = topblanketk
                    Cp(i, j) = topblanketcp
                    row(i, j) = topblanketrow
                ElseIf i > concbottom Then
                    k2d(i, j) = ksoil 'properties of the soil at the bottom
                    Cp(i, j) = cpsoil
                    row(i, j) = rowsoil
                ElseIf i > 1 And i <= concbottom And j > 3 Then
                    ' Conductivity falls from 1.33 * kconc at alpha 0 to kconc at alpha 1; at
                    ' alpha 0.5 it is 1.165 * kconc.
                    k2d(i, j) = kconc * (1.33 - 0.33 * alpha(i, j))
                    ' Ccef follows each node's previous temperature, so Cp has to be recomputed as
                    ' the temperatures change.
                    Ccef = 8.4 * oldT(i, j) + 339
                    Cp(i, j) = 1 / rowconc * (Wc * alpha(i, j) * Ccef + Wc * (1 - alpha(i, j)) * Cc + Wa * Ca + Ww * Cw)
                    row(i, j) = rowconc
                ElseIf j = 3 And i <= concbottom Then
                    k2d(i, j) = kform
                    Cp(i, j) = cpform
                    row(i, j) = rowform
                End If

            Next
        Next

    End Sub

    Public Sub initializeap12d()
        Dim i, j As Integer
        For i = 1 To M
            For j = 1 To N

                ' Storage coefficient rho * Cp * cell area / time step; it uses deltatconc, so it
                ' must be recomputed if the step changes, and after calckandCp2d.
                ap1(i, j) = row(i, j) * Cp(i, j) * deltax(i, j) * deltay(i, j) / deltatconc
            Next
        Next
    End Sub
    Public Sub calca02d()
        Dim i, j As Integer
        Dim ki, ku As Double
        For i = 1 To M
            For j = 1 To N - 1
                Try
                    ' Resistance from each node to the shared face between columns j and j + 1 in
                    ' row i.
                    ki = dx(i, j) / k2d(i, j)
                    ku = dx(i, j + 1) / k2d(i, j + 1)

                Catch err As System.DivideByZeroException
                    MsgBox("You are dividing by zero in a0")
                Finally
                    ' Zero resistance on one side leaves only the other side's term, and both zero
                    ' gives no coupling.
                    If ki = 0 And ku = 0 Then
                        a0(i, j) = 0

                    ElseIf ki = 0 Then
                        a0(i, j) = ku ^ -1 * deltay(i, j)
                    ElseIf ku = 0 Then
                        a0(i, j) = ki ^ -1 * deltay(i, j)
                    Else
                        ' Two interior concrete nodes with dx 0.0508 and k 2 give 0.0254 + 0.0254
                        ' = 0.0508, so a0 = 0.1016 / 0.0508 = 2.
                        a0(i, j) = (ki + ku) ^ -1 * deltay(i, j)
                    End If

                End Try

                If j = N Then
                    a0(i, j) = 0
                End If

                If j < 3 And i <= concbottom Then
                    a0(i, j) = 0 'can ignore the sides because the sides have insulation
                End If

                ' With a bare steel form, the form column is cut off from the first concrete
                ' column. The text match is exact, including case.
                If formtoc.frmConstructionInputs.cboformtype.Text = "Steel" Then
                    If formtoc.frmConstructionInputs.chkprecastblanket.Checked = False Then
                        If j = 3 And i <= concbottom Then
                            a0(i, j) = 0
                        End If
                    End If
                End If

            Next
        Next
    End Sub

End Class
