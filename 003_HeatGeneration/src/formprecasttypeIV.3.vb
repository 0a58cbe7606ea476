' Sets up and drives a two-dimensional transient heat model of a precast section whose inputs come
' from other forms reached through formtoc. checkinputs screens those inputs, then
' assignconstants2d runs constantsfor2d before constantsforeverything, because the latter divides
' 300 by the time steps the former sets. constantsforeverything also runs curing and calcrowconc
' to fill the blanket, form, subbase and concrete properties. After that, redimarrays2d sizes
' every grid and history array from M, N and totaltime, constantarrays2d fills node spacings and
' positions, and initializearrays2d loads the starting temperatures. During the run,
' calcenvironmentadjustments2d refreshes cloud cover and emissivity for the current day, and calls
' calcsolarangles2d to set the two sun-exposure factors.
Imports System.Math
Partial Public Class formprecasttypeIV
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns a signed heat term from cooling the cure water from Ts down to
    ''' finalwatertemperature, built as the product mass, Cp, temperature drop and rho, divided by
    ''' hfg and negated. With Cw = 1, Ts = 20 and a final temperature of 10, it gives -(1 * 1000 *
    ''' 10 * 0.0000630901964) / 18.580608 ≈ -0.034. The result is 0 when the temperatures match and
    ''' positive when the water ends warmer than Ts.
    ''' </summary>
    Public Function calccurewaterheatloss(ByVal finalwatertemperature As Double) As Double
        Dim mass, Cp, rho, hfg, Tinitial, heatloss As Double


        mass = Cw
        Cp = 1000 'j/kg c 
        Tinitial = Ts
        hfg = 18.580608 ' kJ/kg
        rho = 0.0000630901964 'kg/m^3
        heatloss = (-1) * mass * Cp * (Tinitial - finalwatertemperature) * rho / hfg 'kJ

        Return (heatloss)
    End Function

    ''' <summary>
    ''' Per-step environment update. Cloud cover arrives as a percentage for the day and is stored
    ''' as a fraction. When the footing sides are marked shaded, both exposure factors keep whatever
    ''' values they last had.
    ''' </summary>
    Public Sub calcenvironmentadjustments2d()
        Tsapp = Ts
        cloudcoverfraction = newclouddata(cloudday) / 100
        calcairemmissivity()
        If formtoc.frmconstructioninputs.chkfootingsidesshaded.Checked = False Then
            calcsolarangles2d(cloudtemptime, cloudday)
            ' solar / sin(solarbeta) is tested against the day's newminandmax value; when it is
            ' larger, both exposure factors are divided by the ratio. For example, 1200 against a
            ' limit of 800 gives a ratio of 1.5, so a factor of 0.9 becomes 0.6. When solarbeta is
            ' negative, a positive solar gives a negative quotient, so the test fails.
            If (solar / System.Math.Sin(solarbeta * System.Math.PI / 180)) > newminandmax(cloudday) Then
                solarshadedornot = solarshadedornot / ((solar / System.Math.Sin(solarbeta * System.Math.PI / 180)) / newminandmax(cloudday))
                solarshaded2 = solarshaded2 / ((solar / System.Math.Sin(solarbeta * System.Math.PI / 180)) / newminandmax(cloudday))
            End If
        End If
    End Sub
    ''' <summary>
    ''' hours counts from the start of the run and day is the run-day index, so hours - day * 24 is
    ''' the clock hour within the day. Every result is written to shared fields rather than
    ''' returned; later steps read solarbeta and the two exposure factors.
    ''' </summary>
    Public Sub calcsolarangles2d(ByVal hours As Double, ByVal day As Integer)
        Dim temp2, temp3 As Double
        Dim thedate As Integer
        temp2 = solarshadedornot
        thedate = startdate + day
        ' Equation of time in minutes, from four sine pieces over the day ranges ending at
        ' Etrange1 through Etrange4. A thedate beyond Etrange4 matches no branch, so Et keeps its
        ' previous value.
        If thedate <= Etrange1 = True Then
            Et = -14.2 * System.Math.Sin(System.Math.PI * (thedate + 7) / 111)
        ElseIf thedate > Etrange1 And thedate <= Etrange2 Then
            Et = 4 * System.Math.Sin(System.Math.PI * (thedate - Etrange1 - 1) / 59)
        ElseIf thedate > Etrange2 And thedate <= Etrange3 Then
            Et = -6.5 * System.Math.Sin(System.Math.PI * (thedate - Etrange2 - 1) / 80)
        ElseIf thedate > Etrange3 And thedate <= Etrange4 Then
            Et = 16.4 * System.Math.Sin(System.Math.PI * (thedate - Etrange3 - 1) / 113)
        End If
        Et = Et
        ' Declination in degrees uses Etrange4 as the period of the annual sine.
        declination = 23.45 * System.Math.Sin(2 * System.Math.PI * (284 + thedate) / Etrange4)
        temp3 = 0.0578 / (System.Math.Cos(latitude * System.Math.PI / 180) * System.Math.Cos(declination * System.Math.PI / 180) * System.Math.Sin(Acos(System.Math.Tan(latitude * System.Math.PI / 180) * System.Math.Tan(declination * System.Math.PI / 180))))
        ' AST is in minutes measured from solar noon and is positive before noon; dividing by 4
        ' (times 0.25) turns it into the hour angle in degrees. For example, hours = 36 with day =
        ' 1 is clock hour 12, and with the Et, longitude and temp3 terms at zero AST is 0.
        AST = 12 * 60 - (((hours - (day * 24)) * 60) + Et + 4 * (LSM - longitude) - temp3)
        ' Solar altitude in degrees. With latitude 40, declination 0 and AST 0, this is asin(cos
        ' 40°) = 50°.
        solarbeta = (System.Math.Asin(System.Math.Cos(latitude * System.Math.PI / 180) * System.Math.Cos(declination * System.Math.PI / 180) * System.Math.Cos((AST * 0.25) * System.Math.PI / 180) + System.Math.Sin(latitude * System.Math.PI / 180) * System.Math.Sin(declination * System.Math.PI / 180))) * 180 / System.Math.PI
        solarphi = (System.Math.Acos(((System.Math.Sin((solarbeta * System.Math.PI) / 180) * System.Math.Sin(latitude * System.Math.PI / 180)) - System.Math.Sin(declination * System.Math.PI / 180)) / (Cos(solarbeta * System.Math.PI / 180) * System.Math.Cos(latitude * System.Math.PI / 180)))) * 180 / System.Math.PI
        ' Acos only returns 0 to 180 degrees, so the AST sign decides the side; before solar noon
        ' the azimuth is made negative.
        If AST > 0 Then
            solarphi = solarphi * (-1)
        End If
        solarpsiwidth = Convert.ToDouble(formtoc.frmGeneral.NumericUpDown1.Value)
        solargammawidth = solarphi - solarpsiwidth 'the difference between the surface azimuth and the solarphi
        ' solargamma2 is measured against the opposite face, whose azimuth is 180 degrees away and
        ' kept on the same side of zero. For example, a surface azimuth of 30 gives an opposite
        ' face of -150, so solargamma2 = solarphi + 150.
        If solarpsiwidth > 0 Then
            solargamma2 = solarphi - (solarpsiwidth - 180)
        Else
            solargamma2 = solarphi - (solarpsiwidth + 180)
        End If
        ' Exposure factor = cos(gamma) / tan(altitude). It becomes 0 when negative or when |gamma|
        ' lies strictly between 90 and 270, meaning the sun is behind that face. With gamma 0 and
        ' altitude 60°, it is 1 / 1.732 ≈ 0.577.
        temphorizontaltoverticalwidth = System.Math.Cos(solargammawidth * System.Math.PI / 180) / System.Math.Tan(solarbeta * System.Math.PI / 180)
        If temphorizontaltoverticalwidth >= 0 Then
            If (System.Math.Abs(solargammawidth) > 90) And (System.Math.Abs(solargammawidth) < 270) Then
                solarshadedornot = 0
            Else
                solarshadedornot = temphorizontaltoverticalwidth
            End If
        Else
            solarshadedornot = 0
        End If

        temphorizontaltoverticalwidth = System.Math.Cos(solargamma2 * System.Math.PI / 180) / System.Math.Tan(solarbeta * System.Math.PI / 180)
        If temphorizontaltoverticalwidth >= 0 Then
            If (System.Math.Abs(solargamma2) > 90) And (System.Math.Abs(solargamma2) < 270) Then
                solarshaded2 = 0
            Else
                solarshaded2 = temphorizontaltoverticalwidth
            End If
        Else
            solarshaded2 = 0
        End If

    End Sub
    ''' <summary>
    ''' Runs every check, not just the first failure, so several message boxes can appear. It
    ''' returns False when any check fails. It also overwrites the shared totaltime and timeform,
    ''' which constantsforeverything sets again.
    ''' </summary>
    Public Function checkinputs() As Boolean
        Dim inputsvalid As Boolean
        inputsvalid = True
        totaltime = formtoc.frmenvironment.days - 1
        timeform = Decimal.ToDouble(Decimal.Truncate(formtoc.frmconstructioninputs.removalage))

        If formtoc.frmconstructioninputs.placementtemp = 0 Then
            MsgBox("You chose the fresh placement temperature to be 0. Please Re-enter the fresh concrete temperature.", MsgBoxStyle.OkOnly)
            inputsvalid = False

        End If

        If formtoc.frmconstructioninputs.removalage = 0 Then
            MsgBox("You chose the form removal age to be 0.  Please Re-enter the form removal age.", MsgBoxStyle.OkOnly)
            inputsvalid = False
        End If

        ' The delay check depends on specialcure as last set by curing, so it only applies when a
        ' blanket or plastic cure is selected.
        If formtoc.frmconstructioninputs.delay = 0 And specialcure = True Then
            MsgBox("You chose the delay time to be 0.  Please Re-enter the delay time.", MsgBoxStyle.OkOnly)
            inputsvalid = False
        End If

        ' The zero test comes first through ElseIf, so a zero time never also raises the too-long
        ' message. The upper limit is the smaller of the removal age and (days - 1) * 24. For
        ' example, 3 days gives a 48-hour limit, so a time of 50 is rejected.
        If formtoc.frmconstructioninputs.nudprecastcuretime.Value = 0 Then
            MsgBox("You chose the time until a blanket is placed on the top of the footing to be 0.  Please Re-enter the time.", MsgBoxStyle.OkOnly)
            inputsvalid = False
        ElseIf formtoc.frmconstructioninputs.nudprecastcuretime.Value > timeform Or formtoc.frmconstructioninputs.nudprecastcuretime.Value > (totaltime * 24) Then
            MsgBox("You chose the time until a blanket is placed on the top" & _
            " of the footing to be greater than the total time.  A cure method is required.  Please Re-enter the time.", MsgBoxStyle.OkOnly)
            inputsvalid = False

        End If

        If formtoc.frmmixtureproportioninputs.cementcontent = 0 Then
            MsgBox("You chose the cement content to be 0. Please Re-enter the cement content.", MsgBoxStyle.OkOnly)
            inputsvalid = False
        End If

        If formtoc.frmmixtureproportioninputs.watercontent = 0 Then
            MsgBox("You chose the water content to be 0. Please Re-enter the water content.", MsgBoxStyle.OkOnly)
            inputsvalid = False
        End If

        If formtoc.frmmixtureproportioninputs.coarseaggregatecontent = 0 Then
            MsgBox("You chose the coarse aggregate content to be 0. Please Re-enter the coarse aggregate content.", MsgBoxStyle.OkOnly)
            inputsvalid = False
        End If

        If formtoc.frmmixtureproportioninputs.fineaggregatecontent = 0 Then
            MsgBox("You chose the fine aggregate content to be 0. Please Re-enter the fine aggregate content.", MsgBoxStyle.OkOnly)
            inputsvalid = False
        End If

        If formtoc.frmconstructioninputs.extsoiltemp = 0 Then
            MsgBox("You have an invalid exterior soil temperature. Please Re-enter the soil temperature.", MsgBoxStyle.OkOnly)
            inputsvalid = False
        End If

        ' Each CaO range applies only when its fly ash box is checked: class F must be above 0 and
        ' at most 20, and class C must lie from 20 to 30.
        If (formtoc.frmmixtureproportioninputs.classfCaO = 0 Or formtoc.frmmixtureproportioninputs.classfCaO > 20) And formtoc.frmmixtureproportioninputs.cboclassf.Checked = True Then
            MsgBox("You have an invalid fly ash CaO content.  Please Re-enter the fly ash CaO content.", MsgBoxStyle.OkOnly)
            inputsvalid = False
        End If

        If (formtoc.frmmixtureproportioninputs.classcCaO < 20 Or formtoc.frmmixtureproportioninputs.classcCaO > 30) And formtoc.frmmixtureproportioninputs.cboclassc.Checked = True Then

            MsgBox("You have an invalid fly ash CaO content.  Please Re-enter the fly ash CaO content.", MsgBoxStyle.OkOnly)
            inputsvalid = False
        End If

        ' C3S and C2S must be nonzero; the other oxides only need to be nonnegative.
        If formtoc.frmmaterialinputs.C3S = 0 Or formtoc.frmmaterialinputs.C2S = 0 Or formtoc.frmmaterialinputs.C3A < 0 Or formtoc.frmmaterialinputs.C4AF < 0 _
            Or formtoc.frmmaterialinputs.SO3 < 0 Or formtoc.frmmaterialinputs.freeCaO < 0 Or formtoc.frmmaterialinputs.MgO < 0 Then

            MsgBox("You have an invalid Chemical/Physical Property.  Please Re-enter the Chemical/Physical Properties.", MsgBoxStyle.OkOnly)
            inputsvalid = False

        End If
        ' alphau must lie in (0, 1] and hu must be positive; the other three hydration parameters
        ' only need to be nonzero.
        If formtoc.frmmaterialinputs.actenergy = 0 Or formtoc.frmmaterialinputs.beta = 0 Or _
            formtoc.frmmaterialinputs.tau = 0 Or formtoc.frmmaterialinputs.alpha <= 0 Or formtoc.frmmaterialinputs.alpha > 1 _
            Or formtoc.frmmaterialinputs.hu <= 0 Then
            MsgBox("You have an invalid hydration parameter.  Please Re-enter the hydration parameters.", MsgBoxStyle.OkOnly)
            inputsvalid = False
        End If

        Return (inputsvalid)

    End Function
    ''' <summary>
    ''' Resets and refills every blanket and plastic cure flag and property from the check boxes, so
    ''' it can be rerun whenever the choices change. It must run before calcydirectionarrays, which
    ''' takes the top row thickness from topblanketthick.
    ''' </summary>
    Public Sub curing()

        specialcure = False
        hasblanket = False

        topblanketthick = 0.0381 '1.5 inches by default

        ' Blanket conductivity is thickness divided by the R-value, scaled for unit type 1 and
        ' then doubled. In metric, an R-value of 2 gives 0.0381 / 2 = 0.01905, which doubles to
        ' 0.0381. unit1 and unit2 hold the scale and offset used for temperatures, 1.8 and 32 for
        ' unit type 1 and 1 and 0 otherwise.
        If formtoc.frmGeneral.unittype = 1 Then
            topblanketk = (topblanketthick / (Convert.ToDouble(formtoc.frmconstructioninputs.nudrvalue.Value))) * 5.674465899
            unit1 = 1.8
            unit2 = 32
        Else
            unit1 = 1
            unit2 = 0
            topblanketk = (topblanketthick / (Convert.ToDouble(formtoc.frmconstructioninputs.nudrvalue.Value)))
        End If
        topblanketk = 2 * topblanketk

        topblanketrow = 320
        topblanketcp = 2000

        blackplasticemm = blackplasticemm

        topblanketemm = 0.96F
        topblanketabs = 0.65F
        If formtoc.frmconstructioninputs.chkprecastblackplastic.Checked = True Then
            topblanketemm = blackplasticemm
            topblanketabs = 0.65F
        End If

        ' White plastic is checked after black plastic, so when both boxes are ticked the white
        ' values win here and in afterconcemm below.
        If formtoc.frmconstructioninputs.chkprecastwhiteplastic.Checked = True Then
            topblanketemm = 0.92F
            topblanketabs = 0.6F
        End If

        ' A blanket gives the blanket fields a copy of the top blanket values and is the only
        ' place blankettimestep gets set; without a blanket it keeps any earlier value, which
        ' constantsforeverything then divides into 300.
        If formtoc.frmconstructioninputs.chkprecastblanket.Checked = True Then
            specialcure = True
            afterconcemm = 0.949999988079071
            afterconcabs = 0.65F
            hasblanket = True
            blanketk = topblanketk
            blanketthick = topblanketthick
            blanketrow = topblanketrow
            blanketcp = topblanketcp
            blankettimestep = 30
        End If

        plasitconsidesafterremoval = False
        ' The plastic checks run after the blanket block, so a plastic choice replaces the
        ' blanket's afterconcemm and afterconcabs.
        If formtoc.frmconstructioninputs.chkprecastblackplastic.Checked = True Then specialcure = True : afterconcemm = blackplasticemm : afterconcabs = 0.65F : plasitconsidesafterremoval = True
        If formtoc.frmconstructioninputs.chkprecastwhiteplastic.Checked = True Then specialcure = True : afterconcemm = 0.92F : afterconcabs = 0.6F : plasitconsidesafterremoval = True
    End Sub
    ''' <summary>
    ''' Only a and b get the unit-type-1 scaling; fcult, taus and betas are taken straight from the
    ''' controls.
    ''' </summary>
    Public Sub getstrengthcoefficients()

        'this is assigned when the files are read in
        'so if the units are then changed the values 
        'are stale

        If formtoc.frmGeneral.unittype = 1 Then
            a = formtoc.frmmechanicalproperties.a / 145.038
            b = formtoc.frmmechanicalproperties.b / 145.038
        Else
            a = formtoc.frmmechanicalproperties.a
            b = formtoc.frmmechanicalproperties.b
        End If
        fcult = Convert.ToDouble(formtoc.frmmechanicalproperties.nudfult.Value)
        taus = Convert.ToDouble(formtoc.frmmechanicalproperties.nudtaus.Value)
        betas = Convert.ToDouble(formtoc.frmmechanicalproperties.nudbetas.Value)
    End Sub
    ''' <summary>
    ''' Builds the mixture density rowconc as the sum of the per-volume weights of cementitious
    ''' material (Wc), water (Ww) and aggregates (Wa). Those three parts are reused by
    ''' constantsforeverything for a concrete subbase.
    ''' </summary>
    Public Sub calcrowconc()

        Dim y As New generalcalcs
        Dim englishtometric, cofencp As Double
        If formtoc.frmGeneral.unittype = 1 Then
            englishtometric = 1.729577206  ' from btu/in^3 to j/m^3
            cofencp = 4186.8
        Else
            englishtometric = 1
            cofencp = 1
        End If

        'the weight of the cement in pounds (kgs if the metric system is used) 
        'per volume of cement in inches (m^3 if the metric system is used)
        cement = y.getweigthtpervolume(formtoc.frmmixtureproportioninputs.cementcontent, formtoc.frmGeneral.unittype)
        'water
        Ww = y.getweigthtpervolume(formtoc.frmmixtureproportioninputs.watercontent, formtoc.frmGeneral.unittype)

        'aggregates
        coarse = y.getweigthtpervolume(formtoc.frmmixtureproportioninputs.coarseaggregatecontent, formtoc.frmGeneral.unittype)
        fine = y.getweigthtpervolume(formtoc.frmmixtureproportioninputs.fineaggregatecontent, formtoc.frmGeneral.unittype)
        Wa = coarse + fine

        Ca = formtoc.frmmaterialinputs.nudaggregateCp.Value * cofencp
        kconc = formtoc.frmmaterialinputs.nudconcretek.Value * englishtometric

        'the weigths of the ashes
        If formtoc.frmmixtureproportioninputs.classccontent = 0 Then
            flyc = 0
        Else
            flyc = y.getweigthtpervolume(formtoc.frmmixtureproportioninputs.classccontent, formtoc.frmGeneral.unittype)
        End If
        If formtoc.frmmixtureproportioninputs.classfcontent = 0 Then
            flyf = 0
        Else
            flyf = y.getweigthtpervolume(formtoc.frmmixtureproportioninputs.classfcontent, formtoc.frmGeneral.unittype)
        End If
        If formtoc.frmmixtureproportioninputs.slagcontent = 0 Then
            slag = 0
        Else
            slag = y.getweigthtpervolume(formtoc.frmmixtureproportioninputs.slagcontent, formtoc.frmGeneral.unittype)
        End If
        If formtoc.frmmixtureproportioninputs.silicafumecontent = 0 Then
            silica = 0
        Else
            silica = y.getweigthtpervolume(formtoc.frmmixtureproportioninputs.silicafumecontent, formtoc.frmGeneral.unittype)
        End If
        If formtoc.frmmixtureproportioninputs.ultrafinecontent = 0 Then
            ultrafine = 0
        Else
            ultrafine = y.getweigthtpervolume(formtoc.frmmixtureproportioninputs.ultrafinecontent, formtoc.frmGeneral.unittype)
        End If
        Wc = cement + flyc + flyf + slag + silica + ultrafine
        rowconc = Wc + Ww + Wa
    End Sub

    ''' <summary>
    ''' totaltime is one less than the number of environment days, and it sets the length of the
    ''' time dimension in redimarrays2d.
    ''' </summary>
    Public Sub assignstarttime()
        Dim y As New generalcalcs
        totaltime = formtoc.frmenvironment.days - 1
        starttime = y.getstarttime((formtoc.frmGeneral.cboplacementtime.Text))
    End Sub
    Public Sub assignhydration()
        E = formtoc.frmmaterialinputs.actenergy
        Beta = formtoc.frmmaterialinputs.beta
        Tau = formtoc.frmmaterialinputs.tau
        alphau = formtoc.frmmaterialinputs.alpha
        Hu = formtoc.frmmaterialinputs.hu
    End Sub
    ''' <summary>
    ''' Must run after constantsfor2d, because numtimes, numtimesform and deltatform come from the
    ''' deltatconc and afterform set there. Each stored result slice covers 300 seconds, so a
    ''' 30-second step gives numtimes = 10 sub-steps per slice.
    ''' </summary>
    Public Sub constantsforeverything()

        calcstartdayinjulian()

        kform = formtoc.frmconstructioninputs.kform
        cpform = formtoc.frmconstructioninputs.cpform
        rowform = formtoc.frmconstructioninputs.rowform
        rowsoil = formtoc.frmconstructioninputs.subbaserow
        cpsoil = formtoc.frmconstructioninputs.subbasecp
        ksoil = formtoc.frmconstructioninputs.subbasek

        'places the curing items into variables

        Call curing()

        ' calcrowconc must come before the concrete subbase branch, which reads rowconc, kconc,
        ' Wc, Wa and Ww.
        Call calcrowconc()

        ' A concrete subbase takes the concrete density, 1.132 times its conductivity, and a
        ' specific heat that mixes the parts by weight. Ccef depends on soiltemp; at soiltemp 20,
        ' Ccef = 8.4 * 20 + 339 = 507.
        If formtoc.frmconstructioninputs.cbosubbase.Text = "Concrete" Then
            rowsoil = rowconc
            ksoil = kconc * 1.132
            Ccef = (8.4 * soiltemp + 339)
            cpsoil = 1 / rowconc * (Wc * 0.6 * Ccef + Wc * 0.4 * Cc + Wa * Ca + Ww * Cw)

        End If
        formthick = formtoc.frmconstructioninputs.formthick

        'these variables are shown as params in the first place
        'and they are updated without the updatePropertyText.text statement
        'so they need to be reset everytime there is a change
        'really these forms are all one form with two views.

        'they are also in general, but then they were added later
        'so there are these ocassional global addons

        'they were never going to be turning into variables that 
        'could be read ' text boxes, etc. because the form is basically
        'a picture of what is going on.

        alphaform = formtoc.frmconstructioninputs.formabs
        alphaconc = 0.55
        emmform = formtoc.frmconstructioninputs.formemm
        emmconc = 0.92

        numtimes = 300 / deltatconc 'the number of times 
        numtimesform = 300 / afterform
        numtimesblanket = 300 / blankettimestep

        deltatform = deltatconc
        originaldeltat = deltatconc
        Call assignhydration()

        ' For unit type 1, the placement temperature is converted back with the same 32 offset and
        ' 1.8 factor stored in unit2 and unit1.
        If formtoc.frmGeneral.unittype = 1 Then

            freshtemp = (formtoc.frmconstructioninputs.placementtemp - 32) / 1.8
        Else

            freshtemp = formtoc.frmconstructioninputs.placementtemp
        End If

        Call assignstarttime()

        ' Removal age, delay and blanket cure time are truncated to whole numbers.
        timeform = Decimal.ToDouble(Decimal.Truncate(formtoc.frmconstructioninputs.removalage))

        timedelay = Decimal.ToDouble(Decimal.Truncate(formtoc.frmconstructioninputs.delay))

        blanketcuretime = Decimal.ToDouble(Decimal.Truncate(formtoc.frmconstructioninputs.nudprecastcuretime.Value))

        getstrengthcoefficients()
        ' Clears the run's time counters so a new run starts from zero.
        timechart = 0
        timeblanket = 0
        timechart2 = 0
        timetoblanketontop = 0
        timechartblanketontop = 0
        timetoremoval = 0
        timeblanket = 0
    End Sub
    Public Sub assignwatertempsnotpartiallysubmerged()

    End Sub
    ''' <summary>
    ''' Order matters: the grid size and time steps must exist before constantsforeverything divides
    ''' by them.
    ''' </summary>
    Public Sub assignconstants2d()
        Call constantsfor2d()
        Call constantsforeverything()
    End Sub
    ''' <summary>
    ''' Fixes the grid at 20 rows beyond the symmetry row, with rows up to concbottom holding
    ''' concrete and blanket and the rows below holding subbase. It also sets 30-second steps for
    ''' the concrete and for the period after form removal. The column count comes from
    ''' steelheightbetweencrossbraces.
    ''' </summary>
    Public Sub constantsfor2d()

        M = 20          'Horizontal nodes from center to symmetry
        concbottom = 15 'Bottom row of concrete nodes
        N = steelheightbetweencrossbraces   'Vertical nodes
        deltatconc = 30
        afterform = 30

    End Sub
    ''' <summary>
    ''' ReDim without Preserve clears every array, so this must come before the fills in
    ''' constantarrays2d and initializearrays2d. Bounds are inclusive; the a and T arrays get one
    ''' extra index in each direction. The time dimension has one slot per 300 seconds. For example,
    ''' 3 days gives totaltime 2, so 2 * 24 * 3600 / 300 = 576 and indices run from 0 to 576.
    ''' </summary>
    Public Sub redimarrays2d()

        ReDim deltax(M, N), deltay(M, N), dx(M, N), dy(M, N)
        ReDim deltat(M, N), k2d(M, N), Cp(M, N), row(M, N)

        ReDim a0(M + 1, N + 1), a1(M + 1, N + 1), ap(M + 1, N + 1), ap1(M + 1, N + 1)
        ReDim te(M, N), sumte(M, N), oldte(M, N)
        ReDim alpha(M, N), Qtotal(M, N)
        ReDim Qlast(M, N)
        ReDim s(M, N), q(M, N)
        ReDim T(M + 1, N + 1, totaltime * 24 * 3600 / 300)
        ReDim oldT(M + 1, N + 1)
        ReDim newT(M + 1, N + 1)
        ReDim Tinf(totaltime * 24 * 3600 / 300)   'Array for tempereture below the slab 
        ReDim Gradient(totaltime * 24 * 3600 / 300)
        ReDim xlocation(M, N), ylocation(M, N) 'these add dy to ylocation

        ReDim maturity(M + 1, N + 1, totaltime * 24 * 3600 / 300)
        ReDim compressstrength(M + 1, N + 1, totaltime * 24 * 3600 / 300)

    End Sub 
    ''' <summary>
    ''' Node positions accumulate the half spacings of neighbouring nodes, since dx and dy hold half
    ''' widths. Two neighbours with dx 0.0381 sit 0.0762 apart. xlocation is filled from column N -
    ''' 2 down toward column 2, so position 0 is at the high-index side, while ylocation starts at 0
    ''' on row 2 and grows down to concbottom.
    ''' </summary>
    Public Sub constantarrays2d()


        Call calcxdirectionarrays()
        Call calcydirectionarrays()


        Dim i As Integer
        Dim j As Integer
        Dim xtotal As Double
        Dim ytotal As Double

        For i = 2 To concbottom
            xtotal = 0
            For j = 2 To N - 2
                xlocation(i, N - j) = xtotal

                If j = N - 1 Then
                Else
                    xtotal = dx(i, N - j) + dx(i, N - 1 - j) + xtotal
                End If
            Next
        Next

        For j = 2 To N - 2
            ytotal = 0
            For i = 2 To concbottom
                ylocation(i, j) = ytotal

                If i = concbottom Then
                Else
                    ytotal = dy(i, j) + dy(i + 1, j) + ytotal
                End If
            Next
        Next


    End Sub
    ''' <summary>
    ''' Fills columns 0 to 11 for rows 1 to 19. dx is the half width from a node to its
    ''' control-volume face, and deltax is the full control-volume width. Where deltax equals dx,
    ''' the node sits on a boundary, so its volume is only a half cell, for example 0.0381 against
    ''' 0.0762 for an interior node.
    ''' </summary>
    Public Sub calcxdirectionarrays()
        Dim i As Integer

        For i = 1 To 19
            dx(i, 0) = 0
            deltax(i, 0) = deltax(i, 0)
        Next
        For i = 1 To 19
            dx(i, 1) = 0.0381
            deltax(i, 1) = 0.0381
        Next
        For i = 1 To 19
            If i < 12 Then
                dx(i, 2) = 0.0381
                deltax(i, 2) = 0.0381
            Else
                dx(i, 2) = 0.0381
                deltax(i, 2) = 0.0381
            End If
        Next
        For i = 1 To 19
            If i < 12 Then
                dx(i, 3) = 0.0381
                deltax(i, 3) = 0.0381
            Else
                dx(i, 3) = 0.0381
                deltax(i, 3) = 0.0762
            End If
        Next
        For i = 1 To 19
            If i = 6 Or i = 10 Or i = 7 Or i = 8 Or i = 9 Then
                dx(i, 4) = 0.0381
                deltax(i, 4) = 0.0381
            Else
                dx(i, 4) = 0.0381
                deltax(i, 4) = 0.0762
            End If
        Next
        For i = 1 To 19
            If i = 7 Or i = 8 Or i = 9 Then
                dx(i, 5) = 0.0381
                deltax(i, 5) = 0.0381
            Else
                dx(i, 5) = 0.0381
                deltax(i, 5) = 0.0762
            End If
        Next
        ' Column 6 is the wide one, with a half width of 0.0635 and a full width of 0.127.
        For i = 1 To 19
            dx(i, 6) = 0.0635
            deltax(i, 6) = 0.127
        Next
        For i = 1 To 19
            If i = 7 Or i = 8 Or i = 9 Then
                dx(i, 7) = 0.0381
                deltax(i, 7) = 0.0381
            Else
                dx(i, 7) = 0.0381
                deltax(i, 7) = 0.0762
            End If
        Next
        For i = 1 To 19
            If i = 6 Or i = 10 Or i = 7 Or i = 8 Or i = 9 Then
                dx(i, 8) = 0.0381
                deltax(i, 8) = 0.0381
            Else
                dx(i, 8) = 0.0381
                deltax(i, 8) = 0.0762
            End If
        Next
        For i = 1 To 19
            If i < 12 Then
                dx(i, 9) = 0.0381
                deltax(i, 9) = 0.0381
            Else
                dx(i, 9) = 0.0381
                deltax(i, 9) = 0.0762
            End If
        Next
        For i = 1 To 19
            If i < 12 Then
                dx(i, 10) = 0.0381
                deltax(i, 10) = 0.0381
            Else
                dx(i, 10) = 0.0381
                deltax(i, 10) = 0.0381
            End If

        Next
        For i = 1 To 19
            dx(i, 11) = 0.0381
            deltax(i, 11) = 0.0381
        Next
    End Sub
    ''' <summary>
    ''' Fills rows 0 to 20 for columns 1 to 11 with half heights (dy) and full heights (deltay).
    ''' Rows 0 and 20 have zero thickness. Row 1 is the top blanket, so curing must already have set
    ''' topblanketthick. Rows 17 to 19 are the coarse subbase rows, up to a full height of 1 m.
    ''' </summary>
    Public Sub calcydirectionarrays()
        Dim j As Integer
        Dim i As Integer

        For i = 0 To 20

            For j = 1 To 11
                'Top blanket being the first row
                If i = 0 Or i = 20 Then
                    dy(i, j) = 0
                    deltay(i, j) = 0
                End If
                If i = 1 Then
                    dy(i, j) = topblanketthick
                    deltay(i, j) = dy(i, j)
                End If
                If i = 2 Or i = 15 Then
                    dy(i, j) = 0.0762
                    deltay(i, j) = 0.0762
                End If
                ' The pairs of rows with 0.041275 have a full height of 0.08255, twice the half
                ' height.
                If i = 3 Or i = 4 Then
                    dy(i, j) = 0.041275
                    deltay(i, j) = 0.08255
                End If
                If i = 5 Then
                    If j = 3 Or j = 9 Then
                        dy(i, j) = 0.0381
                        deltay(i, j) = 0.0381
                    Else
                        dy(i, j) = 0.0381
                        deltay(i, j) = 0.0762
                    End If
                End If
                If i = 6 Then
                    If j = 4 Or j = 8 Or j = 2 Or j = 10 Then
                        dy(i, j) = 0.0381
                        deltay(i, j) = 0.0381
                    Else
                        dy(i, j) = 0.0381
                        deltay(i, j) = 0.0762
                    End If
                End If
                If i = 7 Or i = 9 Then
                    If j = 3 Or j = 9 Then
                        dy(i, j) = 0.0762
                        deltay(i, j) = 0.0762
                    Else
                        dy(i, j) = 0.0762
                        deltay(i, j) = 0.1524
                    End If
                End If
                If i = 8 Then
                    dy(i, j) = 0.0762
                    deltay(i, j) = 0.1524
                End If

                If i = 10 Then
                    If j = 2 Or j = 4 Or j = 8 Or j = 10 Then
                        dy(i, j) = 0.0381
                        deltay(i, j) = 0.0381
                    Else
                        dy(i, j) = 0.0381
                        deltay(i, j) = 0.0762
                    End If
                End If
                If i = 11 Then
                    If j = 1 Or j = 3 Or j = 9 Or j = 11 Then
                        dy(i, j) = 0.0381
                        deltay(i, j) = 0.0381
                    Else
                        dy(i, j) = 0.0381
                        deltay(i, j) = 0.0762
                    End If
                End If
                If i = 12 Then
                    If j = 2 Or j = 10 Then
                        dy(i, j) = 0.0381
                        deltay(i, j) = 0.0381
                    Else
                        dy(i, j) = 0.0381
                        deltay(i, j) = 0.0762
                    End If
                End If

                If i = 13 Or i = 14 Then
                    dy(i, j) = 0.041275
                    deltay(i, j) = 0.08255
                End If
                If i = 16 Then
                    dy(i, j) = 0.01905
                    deltay(i, j) = 0.0381
                End If
                If i = 17 Or i = 18 Then
                    dy(i, j) = 0.25
                    deltay(i, j) = 0.5
                End If
                If i = 19 Then
                    dy(i, j) = 0.5
                    deltay(i, j) = 1
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Rows 0 to concbottom, including the blanket row, start at the fresh concrete temperature.
    ''' Deeper rows copy into newT and the first time slice whatever oldT holds after
    ''' calcsoiltempprofile runs. Heat totals and equivalent ages start at zero. The loops stop at M
    ''' and N, so the extra M + 1 and N + 1 entries keep the zeros left by ReDim.
    ''' </summary>
    Public Sub initializearrays2d()
        Dim i As Integer
        Dim j As Integer

        Call calcsoiltempprofile()
        For j = 0 To N
            For i = 0 To concbottom
                Qtotal(i, j) = 0
                oldT(i, j) = freshtemp
                newT(i, j) = freshtemp
                T(i, j, 0) = freshtemp
                oldte(i, j) = 0
            Next
            For i = concbottom + 1 To M
                Qtotal(i, j) = 0
                oldT(i, j) = oldT(i, j)
                newT(i, j) = oldT(i, j)
                T(i, j, 0) = oldT(i, j)
                oldte(i, j) = 0
            Next
        Next
    End Sub

End Class
