' Checks the user's entries on the other input forms and turns them into the class-level fields
' that the footing temperature simulation works from. checkinputs shows one message box for each
' bad value and returns False if any check fails. constantsforeverything gathers the subbase,
' curing, density, hydration, start-time and strength values, calling the curing and density
' helpers in a fixed order. It reads soiltemp, so assignwatertempsnotpartiallysubmerged or
' assignwatertempspartiallysubmerged must run before it. For the one-dimensional case,
' assignconstants1d runs constantsfor1d before constantsforeverything, and redimarrays1d then
' sizes the node and time arrays from M, N and totaltime. calcsoiltempprofile gives a starting
' soil temperature at a given depth from the first 24 hours of newweatherdata.
Partial Public Class formrectfootingfinite
    Inherits System.Windows.Forms.Form

#Region "Check Inputs"
    ''' <summary>
    ''' Every check runs even after one fails, so the user sees a message for each bad value, and
    ''' the result is False if any check failed. The function also sets totaltime and timeform,
    ''' which the blanket check below uses.
    ''' </summary>
    Public Function checkinputs() As Boolean
        Dim inputsvalid As Boolean = True

        ' totaltime is one less than the day count: 7 days gives 6, so the blanket limit below is
        ' 6 * 24 = 144.
        totaltime = frmenvironment.days - 1
        ' Fix truncates toward zero, so a removal age of 36.7 is compared as 36.
        timeform = Fix(CDec(frmconstructioninputs.removalage))
        If frmconstructioninputs.placementtemp = 0 Then
            MsgBox("You chose the fresh placement temperature to be 0. Please Re-enter the fresh concrete temperature.")
            inputsvalid = False
        End If

        If frmconstructioninputs.removalage = 0 Then
            MsgBox("You chose the form removal age to be 0.  Please Re-enter the form removal age.")
            inputsvalid = False
        End If
        ' specialcure is set by curing and curingsealslab, so this check reads whatever the last
        ' of those calls left. The delay only has to be nonzero when a special cure is chosen.
        If frmconstructioninputs.delay = 0 And specialcure = True Then
            MsgBox("You chose the delay time to be 0.  Please Re-enter the delay time.")
            inputsvalid = False
        End If
        ' Zero is rejected first. Otherwise the blanket time must not exceed the truncated removal
        ' age or totaltime * 24. Example: removal age 48 and 4 days give limits 48 and 72, so a
        ' blanket time of 60 fails.
        If frmconstructioninputs.blanketcuretime = 0 Then
            MsgBox("You chose the time until a blanket is placed on the top of the footing to be 0.  Please Re-enter the time.")
            inputsvalid = False
        ElseIf frmconstructioninputs.blanketcuretime > timeform Or frmconstructioninputs.blanketcuretime > totaltime * 24 Then
            MsgBox("You chose the time until a blanket is placed on the top of the footing to be greater than the total time.  A cure method is required.  Please Re-enter the time.")
            inputsvalid = False
        End If
        '***********check mix proportions**************
        If frmmixtureproportioninputs.cementcontent = 0 Then
            MsgBox("You chose the cement content to be 0. Please Re-enter the cement content.")
            inputsvalid = False
        End If
        If frmmixtureproportioninputs.watercontent = 0 Then
            MsgBox("You chose the water content to be 0. Please Re-enter the water content.")
            inputsvalid = False
        End If
        If frmmixtureproportioninputs.coarseaggregatecontent = 0 Then
            MsgBox("You chose the coarse aggregate content to be 0. Please Re-enter the coarse aggregate content.")
            inputsvalid = False
        End If

        If frmmixtureproportioninputs.fineaggregatecontent = 0 Then
            MsgBox("You chose the fine aggregate content to be 0. Please Re-enter the fine aggregate content.")
            inputsvalid = False

        End If

        '******************check rectangular footing***********************
        If frmshape.Choice = 2 Then
            If frmGeneral.unittype = 1 Then
                If frmrectangularfooting.rectfootdepth < 3 Or frmrectangularfooting.rectfootwidth < 3 Then
                    MsgBox("You chose a member dimension not allowed.  Please re-enter the member dimensions.")
                    inputsvalid = False

                End If
            Else
                If frmrectangularfooting.rectfootdepth < 0.9144 Or frmrectangularfooting.rectfootwidth < 0.9144 Then
                    MsgBox("You chose a member dimension not allowed.  Please re-enter the member dimensions.")
                    inputsvalid = False
                End If
                ' The length matters only for a 3-D analysis, so it is checked only when that
                ' option is selected.
                If (frmrectangularfooting.rectfootlength < 0.9144 Or frmrectangularfooting.rectfootlength < 0.9144) And frmrectangularfooting.rad3danalysis.Checked = True Then
                    MsgBox("You chose a member dimension not allowed.  Please re-enter the member dimensions.")
                    inputsvalid = False
                End If
            End If

        End If


        '******************check partially submerged***********************
        If frmshape.Choice = 3 Then
            If frmGeneral.unittype = 1 Then
                If frmpartiallysubmerged.partsubdepth < 3 Or frmpartiallysubmerged.partsubwidth < 3 Then
                    MsgBox("You chose a member dimension not allowed.  Please re-enter the member dimensions.")
                    inputsvalid = False
                End If

            Else
                If frmpartiallysubmerged.partsubdepth < 0.9144 Or frmpartiallysubmerged.partsubwidth < 0.9144 Then
                    MsgBox("You chose a member dimension not allowed.  Please re-enter the member dimensions.")
                    inputsvalid = False
                End If
                If (frmpartiallysubmerged.partsublength < 0.9144 Or frmpartiallysubmerged.partsublength < 0.9144) And frmpartiallysubmerged.rad3danalysis.Checked = True Then
                    MsgBox("You chose a member dimension not allowed.  Please re-enter the member dimensions.")
                    inputsvalid = False
                End If
            End If
        End If

        '*****************check exterior temperature, composites*****************
        If frmrectangularfooting.chksubmerged.Checked Then
            If frmconstructioninputs.extwatertemp = 0 Then
                MsgBox("You have an invalid exterior water temperature. Please Re-enter the water temperature.")
                inputsvalid = False
            End If
        End If

        If frmconstructioninputs.extsoiltemp = 0 Then
            MsgBox("You have an invalid exterior soil temperature. Please Re-enter the soil temperature.")
            inputsvalid = False
        End If
        '****************************************************************

        '*****************check exterior temperature, just partially submerged*****************
        If frmrectangularfooting.chksealslabunderwater.Checked Then
            If frmconstructioninputs.extwatertemp = 0 Then
                MsgBox("You have an invalid exterior water temperature. Please Re-enter the water temperature.")
                inputsvalid = False
            End If
        End If

        If frmconstructioninputs.extsoiltemp = 0 Then
            MsgBox("You have an invalid exterior soil temperature. Please Re-enter the soil temperature.")
            inputsvalid = False
        End If
        '****************************************************************

        '*****************check exterior temperature, just partially submerged*****************
        If frmshape.Choice = 3 Then
            If frmconstructioninputs.extwatertemp = 0 Then
                MsgBox("You have an invalid exterior water temperature. Please Re-enter the water temperature.")
                inputsvalid = False
            End If
        End If
        '********************************************************************

        ' **************************check class F************************
        If (frmmixtureproportioninputs.classfCaO = 0 Or frmmixtureproportioninputs.classfCaO > 20) And frmmixtureproportioninputs.cboclassf.Checked Then
            MsgBox("You have an invalid fly ash CaO content.  Please Re-enter the fly ash CaO content.")
            inputsvalid = False
        End If
        '****************************************************************
        ' **************************check class C************************
        If (frmmixtureproportioninputs.classcCaO < 20 Or frmmixtureproportioninputs.classcCaO > 30) And frmmixtureproportioninputs.cboclassc.Checked = True Then
            MsgBox("You have an invalid fly ash CaO content.  Please Re-enter the fly ash CaO content.")
            inputsvalid = False
        End If
        '****************************************************************

        '****************************************************************
        'check chemical and physical properties
        If frmmaterialinputs.C3S = 0 Or frmmaterialinputs.C2S = 0 Or frmmaterialinputs.C3A < 0 Or frmmaterialinputs.C4AF < 0 Or frmmaterialinputs.SO3 < 0 Or frmmaterialinputs.freeCaO < 0 Or frmmaterialinputs.MgO < 0 Then
            MsgBox("You have an invalid Chemical/Physical Property.  Please Re-enter the Chemical/Physical Properties.")
            inputsvalid = False
        End If
        '****************************************************************
        '****************************************************************
        'check hydration parameters
        If frmmaterialinputs.actenergy = 0 Or frmmaterialinputs.beta = 0 Or frmmaterialinputs.tau = 0 Or frmmaterialinputs.alpha <= 0 Or frmmaterialinputs.alpha > 1 Or frmmaterialinputs.hu <= 0 Then
            MsgBox("You have an invalid hydration parameter.  Please Re-enter the hydration parameters.")
            inputsvalid = False
        End If
        '****************************************************************

        Return (inputsvalid)
    End Function
#End Region

    ''' <summary>
    ''' Resets the cure flags and top-blanket defaults, then lets each checked box override them.
    ''' The boxes are checked in a fixed order and later ones overwrite afterconcemm and
    ''' afterconcabs, so if both plastics are checked the clear-plastic values remain.
    ''' </summary>
    Public Sub curing()
        specialcure = False
        hasblanket = False
        topblanketthick = 0.02  'twenty millimeters
        ' The blanket conductivity is thickness divided by the entered R value; for example, 0.02
        ' / 0.5 = 0.04, with an extra factor applied in unit type 1. unit1 and unit2 are the
        ' Celsius-to-Fahrenheit slope and offset (1.8, 32) for unit type 1, and an identity (1, 0)
        ' otherwise.
        If frmGeneral.unittype = 1 Then
            topblanketk = topblanketthick / frmconstructioninputs.nudrvalue.Value * 5.674465899
            unit1 = 1.8
            unit2 = 32
        Else
            unit1 = 1
            unit2 = 0
            topblanketk = topblanketthick / frmconstructioninputs.nudrvalue.Value
        End If

        ' These are the covering's density and heat capacity, which the wet-blanket branch below
        ' copies into the blanket fields.
        topblanketrow = 320.0
        topblanketcp = 2000.0
        blackplasticemm = blackplasticemm
        ' These defaults for the top covering apply unless one of the two footing plastic boxes
        ' below replaces them.
        topblanketemm = 0.96F
        topblanketabs = 0.65F

        If frmconstructioninputs.chkfootblackplastic.Checked = True Then
            topblanketemm = blackplasticemm
            topblanketabs = 0.65F
        End If

        If frmconstructioninputs.chkfootclear.Checked Then
            topblanketemm = 0.92F
            topblanketabs = 0.6F
        End If

        If frmconstructioninputs.chkcure.Checked = True Then
            specialcure = True
            afterconcemm = 0.92F
            afterconcabs = 0.5
        End If

        ' A wet blanket copies every top-blanket property into the blanket fields and sets a
        ' 3-second blanket step, which constantsforeverything turns into 300 / 3 = 100 steps per
        ' 300-second interval.
        If frmconstructioninputs.chkwetblanket.Checked = True Then
            specialcure = True
            afterconcemm = 0.95F
            afterconcabs = 0.65F
            hasblanket = True
            blanketk = topblanketk
            blanketthick = topblanketthick
            blanketrow = topblanketrow
            blanketcp = topblanketcp
            blankettimestep = 3
        End If

        ' The flag is cleared on every call so that a plastic chosen on an earlier run does not
        ' carry over.
        plasitconsidesafterremoval = False
        If frmconstructioninputs.chkblackplastic.Checked = True Then
            specialcure = True
            afterconcemm = blackplasticemm
            afterconcabs = 0.65F
            plasitconsidesafterremoval = True
        End If
        If frmconstructioninputs.chkclearplastic.Checked = True Then
            specialcure = True
            afterconcemm = 0.92F
            afterconcabs = 0.6F
            plasitconsidesafterremoval = True
        End If
    End Sub

    ''' <summary>
    ''' Same steps as curing, except that the wet-blanket step is 30, giving 300 / 30 = 10 blanket
    ''' steps per 300-second interval. constantsforeverything calls this one when a seal slab is
    ''' selected.
    ''' </summary>
    Public Sub curingsealslab()
        specialcure = False
        hasblanket = False
        topblanketthick = 0.02  'twenty millimeters
        If frmGeneral.unittype = 1 Then
            topblanketk = topblanketthick / frmconstructioninputs.nudrvalue.Value * 5.674465899
            unit1 = 1.8
            unit2 = 32
        Else
            unit1 = 1
            unit2 = 0
            topblanketk = topblanketthick / frmconstructioninputs.nudrvalue.Value
        End If

        topblanketrow = 320.0
        topblanketcp = 2000.0
        blackplasticemm = blackplasticemm
        topblanketemm = 0.96F
        topblanketabs = 0.65F

        If frmconstructioninputs.chkfootblackplastic.Checked = True Then
            topblanketemm = blackplasticemm
            topblanketabs = 0.65F
        End If

        If frmconstructioninputs.chkfootclear.Checked Then
            topblanketemm = 0.92F
            topblanketabs = 0.6F
        End If

        If frmconstructioninputs.chkcure.Checked = True Then
            specialcure = True
            afterconcemm = 0.92F
            afterconcabs = 0.5
        End If

        If frmconstructioninputs.chkwetblanket.Checked = True Then
            specialcure = True
            afterconcemm = 0.95F
            afterconcabs = 0.65F
            hasblanket = True
            blanketk = topblanketk
            blanketthick = topblanketthick
            blanketrow = topblanketrow
            blanketcp = topblanketcp
            blankettimestep = 30
        End If

        plasitconsidesafterremoval = False
        If frmconstructioninputs.chkblackplastic.Checked = True Then
            specialcure = True
            afterconcemm = blackplasticemm
            afterconcabs = 0.65F
            plasitconsidesafterremoval = True
        End If
        If frmconstructioninputs.chkclearplastic.Checked = True Then
            specialcure = True
            afterconcemm = 0.92F
            afterconcabs = 0.6F
            plasitconsidesafterremoval = True
        End If
    End Sub

    ''' <summary>
    ''' In unit type 1 the ultimate strength is divided by 145.038, the psi-to-MPa factor, so fcult
    ''' is always stored in MPa. a and b are copied the same way in both branches.
    ''' </summary>
    Public Sub getstrengthcoefficients()
        If frmGeneral.unittype = 1 Then
            fcult = CDbl(frmmechanicalproperties.nudfult.Value) / 145.038
            a = frmmechanicalproperties.a
            b = frmmechanicalproperties.b

        Else
            fcult = CDbl(frmmechanicalproperties.nudfult.Value)
            a = frmmechanicalproperties.a
            b = frmmechanicalproperties.b

        End If
        ' taus and betas are taken as entered, with no unit conversion.
        taus = CDbl(frmmechanicalproperties.nudtaus.Value)
        betas = CDbl(frmmechanicalproperties.nudbetas.Value)
    End Sub


    ''' <summary>
    ''' Turns each mix content into weight per volume using generalcalcs. It then sums the binders
    ''' into Wc and the aggregates into Wa, and sets rowconc = Wc + Ww + Wa. Example: converted
    ''' values of 300 cement, 100 fly ash, 150 water, 1000 coarse and 700 fine give Wc 400, Wa 1700
    ''' and rowconc 2250.
    ''' </summary>
    Public Sub calcrowconc()
        Dim clsgencalcs As New generalcalcs
        Dim unitconvert As Double
        Dim unit3 As Double
        ' Unit type 1 scales the aggregate heat capacity and the concrete conductivity by fixed
        ' factors. Otherwise both factors are 1.
        If frmGeneral.unittype = 1 Then
            unitconvert = 1.729577206
            unit3 = 4186.8
        Else
            unitconvert = 1
            unit3 = 1
        End If

        cement = clsgencalcs.getweigthtpervolume(frmmixtureproportioninputs.cementcontent, frmGeneral.unittype)
        Ww = clsgencalcs.getweigthtpervolume(frmmixtureproportioninputs.watercontent, frmGeneral.unittype)
        coarse = clsgencalcs.getweigthtpervolume(frmmixtureproportioninputs.coarseaggregatecontent, frmGeneral.unittype)
        fine = clsgencalcs.getweigthtpervolume(frmmixtureproportioninputs.fineaggregatecontent, frmGeneral.unittype)

        Wa = coarse + fine
        Ca = frmmaterialinputs.nudaggregateCp.Value * unit3
        kconc = frmmaterialinputs.nudconcretek.Value * unitconvert

        ' An optional binder with zero content is set straight to 0 without calling the
        ' conversion.
        If frmmixtureproportioninputs.classccontent = 0 Then
            flyc = 0
        Else : flyc = clsgencalcs.getweigthtpervolume(frmmixtureproportioninputs.classccontent, frmGeneral.unittype)
        End If

        If frmmixtureproportioninputs.classfcontent = 0 Then
            flyf = 0
        Else
            flyf = clsgencalcs.getweigthtpervolume(frmmixtureproportioninputs.classfcontent, frmGeneral.unittype)
        End If

        If frmmixtureproportioninputs.slagcontent = 0 Then
            slag = 0
        Else
            slag = clsgencalcs.getweigthtpervolume(frmmixtureproportioninputs.slagcontent, frmGeneral.unittype)
        End If

        If frmmixtureproportioninputs.silicafumecontent = 0 Then
            silica = 0
        Else
            silica = clsgencalcs.getweigthtpervolume(frmmixtureproportioninputs.silicafumecontent, frmGeneral.unittype)
        End If

        If frmmixtureproportioninputs.ultrafinecontent = 0 Then
            ultrafine = 0
        Else
            ultrafine = clsgencalcs.getweigthtpervolume(frmmixtureproportioninputs.ultrafinecontent, frmGeneral.unittype)
        End If

        Wc = cement + flyc + flyf + slag + silica + ultrafine
        rowconc = Wc + Ww + Wa
    End Sub

    ''' <summary>
    ''' Repeats calcrowconc for the seal slab, using the precast-panel mix form. The aggregate heat
    ''' capacity and concrete conductivity still come from the same material form as the footing.
    ''' </summary>
    Public Sub calcrowconcsealslab()
        Dim clsgencalcs As New generalcalcs
        Dim unitconvert As Double
        Dim unit3 As Double
        If frmGeneral.unittype = 1 Then
            unitconvert = 1.729577206
            unit3 = 4186.8
        Else
            unitconvert = 1
            unit3 = 1
        End If

        cementsealslab = clsgencalcs.getweigthtpervolume(frmprecastpanelmixproportions.cementcontent, frmGeneral.unittype)
        Wwsealslab = clsgencalcs.getweigthtpervolume(frmprecastpanelmixproportions.watercontent, frmGeneral.unittype)
        coarsesealslab = clsgencalcs.getweigthtpervolume(frmprecastpanelmixproportions.coarseaggregatecontent, frmGeneral.unittype)
        finesealslab = clsgencalcs.getweigthtpervolume(frmprecastpanelmixproportions.fineaggregatecontent, frmGeneral.unittype)

        Wasealslab = coarsesealslab + finesealslab
        Casealslab = frmmaterialinputs.nudaggregateCp.Value * unit3
        kconcsealslab = frmmaterialinputs.nudconcretek.Value * unitconvert

        If frmprecastpanelmixproportions.classccontent = 0 Then
            flycsealslab = 0
        Else : flycsealslab = clsgencalcs.getweigthtpervolume(frmprecastpanelmixproportions.classccontent, frmGeneral.unittype)
        End If

        If frmprecastpanelmixproportions.classfcontent = 0 Then
            flyfsealslab = 0
        Else
            flyfsealslab = clsgencalcs.getweigthtpervolume(frmprecastpanelmixproportions.classfcontent, frmGeneral.unittype)
        End If

        If frmprecastpanelmixproportions.slagcontent = 0 Then
            slagsealslab = 0
        Else
            slagsealslab = clsgencalcs.getweigthtpervolume(frmprecastpanelmixproportions.slagcontent, frmGeneral.unittype)
        End If

        If frmprecastpanelmixproportions.silicafumecontent = 0 Then
            silicasealslab = 0
        Else
            silicasealslab = clsgencalcs.getweigthtpervolume(frmprecastpanelmixproportions.silicafumecontent, frmGeneral.unittype)
        End If

        If frmprecastpanelmixproportions.ultrafinecontent = 0 Then
            ultrafinesealslab = 0
        Else
            ultrafinesealslab = clsgencalcs.getweigthtpervolume(frmprecastpanelmixproportions.ultrafinecontent, frmGeneral.unittype)
        End If

        Wcsealslab = cementsealslab + flycsealslab + flyfsealslab + slagsealslab + silicasealslab + ultrafinesealslab
        rowconcsealslab = Wcsealslab + Wwsealslab + Wasealslab

    End Sub

    ''' <summary>
    ''' Recomputes totaltime the same way checkinputs does. starttime comes from the placement-time
    ''' text and is later used as a row index into newweatherdata in calcsoiltempprofile.
    ''' </summary>
    Public Sub assignstarttime()
        Dim clsgencalcs As New generalcalcs
        totaltime = frmenvironment.days - 1

        starttime = clsgencalcs.getstarttime(frmGeneral.cboplacementtime.Text)
    End Sub
    ''' <summary>
    ''' Copies the footing and seal-slab hydration parameters into the fields the simulation reads.
    ''' Only the footing set is range-checked in checkinputs.
    ''' </summary>
    Public Sub assignhydration()
        E = frmmaterialinputs.actenergy
        Beta = frmmaterialinputs.beta
        Tau = frmmaterialinputs.tau


        alphau = frmmaterialinputs.alpha
        Hu = frmmaterialinputs.hu

        Esealslab = frmmaterialinputs.sealactenergy
        Betasealslab = frmmaterialinputs.sealbeta
        Tausealslab = frmmaterialinputs.sealtau


        alphausealslab = frmmaterialinputs.sealalpha
        Husealslab = frmmaterialinputs.sealhu
    End Sub


    ''' <summary>
    ''' The order of calls matters here. The subbase properties are read first, so the Concrete case
    ''' below can overwrite them. curing or curingsealslab and calcrowconc must run before rowconc,
    ''' Wc, Wa, Ww and kconc are used. deltatconc must already be set by constantsfor1d.
    ''' </summary>
    Public Sub constantsforeverything()

        Call calcstartdayinjulian()

        kform = frmconstructioninputs.kform
        cpform = frmconstructioninputs.cpform
        rowform = frmconstructioninputs.rowform

        rowsoil = frmconstructioninputs.subbaserow
        cpsoil = frmconstructioninputs.subbasecp
        ksoil = frmconstructioninputs.subbasek


        If frmrectangularfooting.chksealslab.Checked Then
            Call curingsealslab()
            Call calcrowconc()
            Call calcrowconcsealslab()
        Else
            Call curing()
            Call calcrowconc()
        End If
        ' A concrete subbase takes the footing's density and 1.132 times its conductivity. Its
        ' heat capacity is a mass-weighted mix: 60% of the binder at Ccef, 40% at Cc, plus
        ' aggregate and water, all divided by rowconc. Ccef depends on soiltemp; for example, 20
        ' gives 8.4 * 20 + 339 = 507.
        If frmconstructioninputs.cbosubbase.Text = "Concrete" Then
            rowsoil = rowconc
            ksoil = kconc * 1.132
            Ccef = 8.4 * soiltemp + 339
            cpsoil = 1 / rowconc * (Wc * 0.6 * Ccef + Wc * 0.4 * Cc + Wa * Ca + Ww * Cw)
        End If

        'hydration analysis constants
        'inputs
        formthick = frmconstructioninputs.formthick

        alphaform = frmconstructioninputs.formabs
        alphaconc = 0.55
        emmform = frmconstructioninputs.formemm
        emmconc = 0.92

        ' These are the counts of sub-steps in each 300-second interval; for example, deltatconc
        ' 60 gives 5. afterform equals deltatconc in the 1-D setup, so numtimesform matches
        ' numtimes.
        numtimes = 300 / deltatconc
        numtimesform = 300 / afterform
        numtimesblanket = 300 / blankettimestep

        deltatform = deltatconc
        originaldeltat = deltatconc

        Call assignhydration()
        ' The placement temperature is stored in Celsius; for example, 68 F gives (68 - 32) / 1.8
        ' = 20.
        If frmGeneral.unittype = 1 Then
            freshtemp = (frmconstructioninputs.placementtemp - 32.0) / 1.8
        Else
            freshtemp = frmconstructioninputs.placementtemp
        End If

        'start time

        Call assignstarttime()
        'form removal time
        timeform = Fix(CDec(frmconstructioninputs.removalage))

        ' Fix truncates the delay and blanket times to whole units before the run.
        timedelay = Fix(CDec(frmconstructioninputs.delay))
        blanketcuretime = Fix(CDec(frmconstructioninputs.blanketcuretime))

        footingonsealslabtime = frmconstructioninputs.nudsealslabage.Value

        Call getstrengthcoefficients()

        ' The chart and blanket counters are zeroed so each run starts from the beginning.
        timechart = 0
        timeblanket = 0
        timechart2 = 0
        timetoblanketontop = 0
        timechartblanketontop = 0
        timetoremoval = 0
        timeblanket = 0


        ' Thermal stresses are computed only when the box is checked. Then either the Nurse-Saul
        ' option with nonzero a and b, or the equivalent-age option, enables them.
        performthermalstressanalysis = False
        If frmmechanicalproperties.chkcalculatethermalstresses.Checked = True Then
            If a <> 0 And b <> 0 And frmmechanicalproperties.radnursesaul.Checked = True Then
                performthermalstressanalysis = True
            End If
            If frmmechanicalproperties.radequivalentage.Checked = True Then
                performthermalstressanalysis = True
            End If
        End If

    End Sub


    ''' <summary>
    ''' Works out the daily maximum, minimum and mean air temperature in Fahrenheit from the first
    ''' 24 rows of newweatherdata, plus average solar radiation and wind. It then evaluates a
    ''' sinusoid in starttime whose amplitude decays as exp(-depth * lamda) and whose phase shifts
    ''' with depth. The result is returned in Celsius.
    ''' </summary>
    Public Function calcsoiltempprofile(ByVal depthbelowsurface As Double) As Double
        Dim maxtwater As Double
        Dim rowsoilenglish As Double
        Dim ksoilenglish As Double
        Dim cpsoilenglish As Double
        Dim mintwater As Double
        Dim maxtwaterindex As Integer
        Dim mintwaterindex As Integer
        Dim solarradiationavg As Double = 0
        Dim windspeedavg As Double
        Dim i As Integer
        Dim watercp As Double
        Dim hf As Double
        Dim u As Double
        Dim avgairtemp As Double
        Dim watersurfacetemp As Double
        Dim amp As Double
        Dim alpha As Double
        Dim lamda As Double
        Dim depthoffoundationinsoil As Double
        Dim fractionofheatconducted As Double = 0.8
        Dim soiltempprofile As Double

        ' With watersurfacetemp at 0, the test below asks whether the Celsius air temperature at
        ' starttime is below freezing. In that case, the solar term is halved and left out of the
        ' amplitude.
        watersurfacetemp = 0

        maxtwater = -1000
        maxtwaterindex = 0
        mintwater = 1000
        mintwaterindex = 0
        avgairtemp = 0


        ' Column 1 is converted with * 1.8 + 32, so the max, min and mean are in Fahrenheit.
        ' Example: hourly values from 10 to 20 C give a max of 68 F, a min of 50 F and an
        ' amplitude of 9 F.
        For i = 0 To 23
            If newweatherdata(i, 1) * 1.8 + 32 > maxtwater Then
                maxtwater = newweatherdata(i, 1) * 1.8 + 32
                maxtwaterindex = i
            End If
            If newweatherdata(i, 1) * 1.8 + 32 < mintwater Then
                mintwater = newweatherdata(i, 1) * 1.8 + 32
                mintwaterindex = i
            End If
            avgairtemp = avgairtemp + (newweatherdata(i, 1) * 1.8 + 32) / 24
        Next
        solarradiationavg = 0
        For i = 0 To 23
            solarradiationavg = solarradiationavg + newweatherdata(i, 0) * 0.3169983305 / 3.68 / 24 / 24
        Next

        windspeedavg = 0
        For i = 0 To 23
            ' Column 3 is multiplied by 2.236936, the m/s-to-mph factor, and averaged over the 24
            ' hours.
            windspeedavg = windspeedavg + newweatherdata(i, 3) * 2.236936 / 24
        Next

        ' The coefficient grows with wind to the 3/4 power; for example, 16 mph gives 16^0.75 = 8,
        ' so 1.3 + 0.62 * 8 = 6.26.
        watercp = 1.3 + 0.62 * CDbl(windspeedavg) ^ (3.0 / 4.0)
        ' The SI soil density, conductivity and heat capacity are converted to English units so
        ' they match the Fahrenheit formula below.
        rowsoilenglish = rowsoil * 0.06242796058
        ksoilenglish = ksoil * 0.5781759824
        cpsoilenglish = cpsoil * 0.000238845896627
        hf = watercp / ksoilenglish
        u = 2.0 / 3.0 * fractionofheatconducted * solarradiationavg / watercp

        If newweatherdata(starttime, 1) < watersurfacetemp Then
            watersurfacetemp = avgairtemp + 0.5 * solarradiationavg
            amp = (maxtwater - mintwater) * 0.5
        Else
            watersurfacetemp = avgairtemp + solarradiationavg
            amp = (maxtwater - mintwater) * 0.5 + 3 * solarradiationavg
        End If

        ' alpha is the soil diffusivity k / (cp * rho). A lower diffusivity makes lamda larger, so
        ' the daily swing fades faster with depth.
        alpha = ksoilenglish / (cpsoilenglish * rowsoilenglish)
        lamda = (0.131 / alpha) ^ 0.5
        depthoffoundationinsoil = depthbelowsurface

        soiltempprofile = watersurfacetemp + amp * (hf * Math.Exp(-1.0 * depthoffoundationinsoil * lamda) / ((hf + lamda) ^ 2 + lamda ^ 2) ^ 0.5) * Math.Sin(0.262 * starttime - depthoffoundationinsoil * lamda - Math.Atan(lamda / (hf + lamda)))
        ' The result is converted back to Celsius. Depths under 0.5 are then held at 5 C or
        ' warmer.
        soiltempprofile = (soiltempprofile - 32) / 1.8


        If depthoffoundationinsoil < 0.5 Then
            If soiltempprofile < 5 Then
                soiltempprofile = 5
            End If
        End If

        Return soiltempprofile
    End Function


    ''' <summary>
    ''' watertemp is set only when the footing is submerged or the seal slab is under water;
    ''' otherwise it keeps its earlier value. soiltemp is always converted, for example 68 F to 20
    ''' C.
    ''' </summary>
    Public Sub assignwatertempsnotpartiallysubmerged()
        If frmrectangularfooting.chksubmerged.Checked Then
            If frmGeneral.unittype = 1 Then
                watertemp = (frmconstructioninputs.extwatertemp - 32.0) / 1.8
            Else
                watertemp = frmconstructioninputs.extwatertemp
            End If
        End If
        If frmrectangularfooting.chksealslabunderwater.Checked Then
            If frmGeneral.unittype = 1 Then
                watertemp = (frmconstructioninputs.extwatertemp - 32.0) / 1.8
            Else
                watertemp = frmconstructioninputs.extwatertemp
            End If
        End If
        If frmGeneral.unittype = 1 Then
            soiltemp = (frmconstructioninputs.extsoiltemp - 32.0) / 1.8
        Else
            soiltemp = frmconstructioninputs.extsoiltemp
        End If
    End Sub

    ''' <summary>
    ''' A partially submerged member always has both water and soil contact, so both temperatures
    ''' are converted unconditionally.
    ''' </summary>
    Public Sub assignwatertempspartiallysubmerged()
        If frmGeneral.unittype = 1 Then
            watertemp = (frmconstructioninputs.extwatertemp - 32.0) / 1.8
        Else
            watertemp = frmconstructioninputs.extwatertemp
        End If

        If frmGeneral.unittype = 1 Then
            soiltemp = (frmconstructioninputs.extsoiltemp - 32.0) / 1.8
        Else
            soiltemp = frmconstructioninputs.extsoiltemp
        End If
    End Sub

#Region "Rectangular only"
    ''' <summary>
    ''' constantsfor1d must run first, because constantsforeverything divides 300 by the deltatconc
    ''' and afterform values that it sets.
    ''' </summary>
    Public Sub assignconstants1d()
        Call constantsfor1d()
        Call constantsforeverything()
    End Sub
    Public Sub constantsfor1d()
        Call assigndimensions1d()

        ' The node size is adjusted so that a whole number of cells exactly fills y. Example: y
        ' 1.2 and node size 0.5 give Fix(2.4) + 2 = 4. The size then becomes 1.2 / 2 = 0.6, and
        ' concbottom is recomputed as 4.
        concbottom = Fix(CDec(y / nodesizey)) + 2
        nodesizey = y / (concbottom - 2)
        concbottom = Fix(CDec(y / nodesizey)) + 2
        'footings always on bottom so no nodes at top of footing use all concrete nodes for bottom two nodes
        M = Fix(CDec(y / nodesizey)) + 2 + Fix(CDec(soildepth / nodesizey))

        ' N is 3 for the one-dimensional layout. redimarrays1d uses it to size the poisson, oldT,
        ' maturity and compressstrength arrays.
        N = 3

        deltatconc = frmconstructioninputs.deltat
        afterform = deltatconc
        ' solarshadedornot is 0 when the footing sides are shaded and 1 when they are exposed.
        If frmconstructioninputs.chkfootingsidesshaded.Checked = True Then
            solarshadedornot = 0
        Else
            solarshadedornot = 1
        End If
    End Sub
    ''' <summary>
    ''' Must run after constantsfor1d and after totaltime is set, since every size comes from M, N
    ''' and totaltime. ReDim without Preserve clears any previous contents.
    ''' </summary>
    Public Sub redimarrays1d()
        ReDim deltax1d(M)
        ReDim deltay1d(M)

        ReDim dx1d(M)
        ReDim dy1d(M)

        ReDim deltat1d(M)
        ReDim k1d(M)
        ReDim Cp1d(M)
        ReDim row1d(M)

        ' The coefficient arrays get one more slot than the per-node property arrays.
        ReDim a11d(M + 1)
        ReDim ap1d(M + 1)
        ReDim ap11d(M + 1)

        ReDim te1d(M)
        ReDim sumte1d(M)
        ReDim oldte1d(M)
        ReDim alpha1d(M)
        ReDim Qtotal1d(M)
        ReDim Qlast1d(M)

        ReDim s1d(M)
        ReDim q1d(M)

        ' The time dimension has one slot per 300 seconds; for example, totaltime 6 gives 6 * 24 *
        ' 3600 / 300 = 1728. T's second index runs from 0 to 3, the same as the 0-to-N range when
        ' N is 3.
        ReDim T(M + 1, 3, totaltime * 24 * 3600 / 300)
        ReDim oldT1d(M + 1)
        ReDim newT1d(M + 1)
        ReDim Tinf(totaltime * 24 * 3600 / 300)
        ReDim poisson(M + 1, N + 1, totaltime * 24 * 3600 / 300)
        ReDim Gradient(totaltime * 24 * 3600 / 300)

        ReDim ylocation(M, 2)
        ReDim xlocation(M, 2)
        ' The two result columns also get 2-D cell sizes for the charts, and oldT takes the side
        ' column that the blanket stage resets.
        ReDim deltax(M, 2), deltay(M, 2), dx(M, 2), dy(M, 2)
        ReDim oldT(M + 1, N + 1)


        ' The maturity and strength histories use the same node and time layout as poisson.
        ReDim maturity(M + 1, N + 1, totaltime * 24 * 3600 / 300)
        ReDim compressstrength(M + 1, N + 1, totaltime * 24 * 3600 / 300)

    End Sub
#End Region


End Class
