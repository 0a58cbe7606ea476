Option Strict Off
Option Explicit On

Imports BYOBServiceInputSets

Partial Public Class formRectangularCapfinite
	Inherits System.Windows.Forms.Form

	'Variables needed outside class:


	'Variables internal to this module

	'Variables needed outside the class (cement content)

	'Location

	'Starting Date


	' ---- Steel Crossbracing -------
	'Crossbracing (C-12 x 20.7)
	'Dimensions for a C-12x20.7 crossbracing
	'height
	'distance between footing and crossbracing
	'width of the crossbrace

	'View factors



	'Different geometry variables

	'looped outside of the class ----------------------

	'assigned temporary variables

	'Variables that are constant for a time step

	'Variables that depend on the temp and tempchanges and have to be updated
	'with each time step.

	'Assign Properties

	'Blanket thickness and abs


	'Variables needed outside the class (steel formwork)


	'Poisson Ratio's

	'Maturity
	'Compressive Strength

	Public Sub assignconstants()

		' T*unit1 + unit2 turns Celsius into Fahrenheit for English units and is the identity in
		' SI.
		If formtoc.frmGeneral.unittype = 1 Then
			unit1 = 1.8
			unit2 = 32
		Else
			unit1 = 1
			unit2 = 0
		End If

		calcstartdayinjulian()

		'deltat is the smallest delta/2 for steel forms
		Dim deltatsteel As Double
		Dim deltatwidthseperated As Double


		'Determine if the forms are steel
		'if the forms are steel the view factor will be needed and dependent on crossbracing
		'Time increment is 60 seconds so delta/4 is greater than 60
		' deltat usually turns out to be 60 seconds.

		If formtoc.frmconstructioninputs.cboformtype.Text = "Steel" Then
			usewidthform = False
			deltatwidthseperated = 60
			steelformsonside = True
			' calcsteelviewfactors overwrites the shared steelviewfactor, so its value is copied
			' right after each call.
			calcsteelviewfactors()
			steelviewfactorsides = steelviewfactor
		Else
			usewidthform = True
			steelformsonside = False
			steelviewfactorsides = 0
			deltatwidthseperated = formtoc.frmconstructioninputs.deltat
		End If

		If formtoc.frmconstructioninputs.cbocapbottom.Text = "Steel" Then
			steelformsonbottom = True
			deltatsteel = 60
			usebottomform = False
			calcsteelviewfactors()
			steelviewfactorbottom = steelviewfactor
		Else
			deltatsteel = formtoc.frmconstructioninputs.deltatbottom
			steelformsonbottom = False
			usebottomform = True
			steelviewfactorbottom = 0

		End If

		' The smaller of the side and bottom steps is used for the whole grid. A steel side or a
		' steel bottom caps it at 60 s.
		If deltatsteel < deltatwidthseperated Then
			deltat = deltatsteel
		Else
			deltat = deltatwidthseperated
		End If

		'Assign form properties
		ksideform = formtoc.frmconstructioninputs.kform
		cpsideform = formtoc.frmconstructioninputs.cpform
		rowsideform = formtoc.frmconstructioninputs.rowform
		kbottomform = formtoc.frmconstructioninputs.kbottomform
		cpbottomform = formtoc.frmconstructioninputs.cpbottomform
		rowbottomform = formtoc.frmconstructioninputs.rowbottomform

		' Order matters here. curing sets the blanket thickness and blankettimestep. calcrowconc
		' sets the densities and kconc. assigndimensions sets x, y and the target spacings before
		' M and N are derived below.
		curing()
		calcrowconc()
		assigndimensions()
		If formtoc.frmrectangularcap.chkdolphin.Checked Then
			assignwatertemps()
		End If

		'Assign form thickness
		formsidethick = formtoc.frmconstructioninputs.formthick
		alphasideform = formtoc.frmconstructioninputs.formabs
		formbottomthick = formtoc.frmconstructioninputs.formbottomthick
		alphabottomform = formtoc.frmconstructioninputs.formbottomabs
		emmbottomform = formtoc.frmconstructioninputs.formbottomemm
		alphaconc = 0.55

		emmform = formtoc.frmconstructioninputs.formemm
		emmconc = 0.92

		'Assign concrete placement temperature (convert to celcius)
		If formtoc.frmGeneral.unittype = 1 Then
			freshtemp = (formtoc.frmconstructioninputs.placementtemp - 32) / 1.8
		Else
			freshtemp = formtoc.frmconstructioninputs.placementtemp
		End If

		'Setting the properties for the Gradient Calculations for the bottom cap not imbedded
		If formtoc.frmconstructioninputs.cbocapbottom.Text = "Precast Concrete" Then
			' A precast bottom takes the concrete's own properties. calcrowconc must already have
			' set kconc, rowconc, Wc, Ww and Wa, and freshtemp or watertemp must already be in
			' Celsius.
			kbottomform = kconc
			If formtoc.frmrectangularcap.chkdolphin.Checked Then
				' This is the mass-weighted Cp of the mix, where 60% of the binder uses a
				' temperature-dependent term. Example: Wc 400, Ww 160, Wa 1850, Ca 800, rowconc
				' 2410 and T 20 C give (121680 + 182400 + 1480000 + 669920)/2410 ≈ 1018.
				cpbottomform = (1 / rowconc) * (Wc * 0.6 * (8.4 * watertemp + 339) + Wc * 0.4 * Cc + _
			Wa * Ca + Ww * Cw)
			Else
				cpbottomform = (1 / rowconc) * (Wc * 0.6 * (8.4 * freshtemp + 339) + Wc * 0.4 * Cc + _
			Wa * Ca + Ww * Cw)
			End If

			rowbottomform = rowconc
			If formtoc.frmGeneral.unittype = 1 Then
				' The English bottom thickness is in feet and becomes meters here.
				formbottomthick = formtoc.frmconstructioninputs.formbottomthick * 0.3048
			Else
				formbottomthick = formtoc.frmconstructioninputs.formbottomthick
			End If

		End If

		'------Nodes in the middle

		'add 2 for the thermal couple nodes
		M = Decimal.Truncate(CDec(y / nodesizey)) + 3
		'add one for the thermal couple node and one for the center line node
		N = Decimal.Truncate(CDec(x / 2 / nodesizex)) + 2

		' Spacings are refitted so whole cells span the member exactly: x/2 = (N-2)*nodesizex and
		' y = (M-3)*nodesizey. Example: x = 3 m at 0.2 gives N = 9 and nodesizex = 3/14 = 0.2143
		' m; y = 2.5 m at 0.3 gives M = 11 and nodesizey = 2.5/8 = 0.3125 m.
		nodesizex = (x / (2 * N - 4))
		nodesizey = (y / (M - 3))

		afterform = 20
		' This is the number of solver steps per stored 300 s record; a 60 s step gives 5.
		' numtimesform is fixed at 300/20 = 15. numtimesblanket relies on the blankettimestep set
		' in curing().
		numtimes = 300 / deltat
		numtimesform = 300 / afterform
		numtimesblanket = 300 / blankettimestep
		originaldeltat = deltat
		assignhydration()

		assignstarttime()

		'These are to be in hours
		timeform = Decimal.Truncate(CDec(formtoc.frmconstructioninputs.removalage))
		timedelay = Decimal.Truncate(CDec(formtoc.frmconstructioninputs.delay))
		blanketcuretime = Decimal.Truncate(CDec(formtoc.frmconstructioninputs.blanketcuretime))

		'get the width of the susbstructure element so the viewfactors for the
		'solar is set correctly
		solarpsiwidth = CDbl(formtoc.frmGeneral.NumericUpDown1.Value)

		'Get the a and b for the maturity and compressive strength.
		getstrengthcoefficients()

		performthermalstressanalysis = False
		' Nurse-Saul needs nonzero a and b. Equivalent age runs with any a and b.
		If formtoc.frmmechanicalproperties.chkcalculatethermalstresses.Checked = True Then
			If a <> 0 And b <> 0 And formtoc.frmmechanicalproperties.radnursesaul.Checked Then performthermalstressanalysis = True
			If formtoc.frmmechanicalproperties.radequivalentage.Checked Then performthermalstressanalysis = True
		End If


	End Sub
	Public Sub getstrengthcoefficients()
		'this gets the a and b value for the ultimate strength, and the taus and betas used in the modified Freiesleben Hansen and Pedersen
		'Units
		'a - fcult - MPa or psi
		'b - no units
		'taus - hours
		'betas - no units but the heat actvation energy, used
		'        to find how the rate of strength gain with temp
		'        is different than the maturity curve, was calc'd
		'        from setting the Ea = 40000 j/mol and the Ea
		'        calc'd from Concrete/Basic mat slope.
		'
		'                if the user is only looking for the maturity curve
		'                then the value contained in the workbook is from
		'                the standard Portland Cement so they don't need
		'                to input a tau and beta.  They need to put in Ea.
		'
		'                If they are using the compressive strength values
		'                and is not using the "Rapid Hardening and Slow Hardening
		'                then the tau and betas are calculated.


		If formtoc.frmGeneral.unittype = 1 Then
			' psi are converted to MPa.
			fcult = CDbl(formtoc.frmmechanicalproperties.nudfult.Value) / 145.038
			a = formtoc.frmmechanicalproperties.a
			b = formtoc.frmmechanicalproperties.b
		Else
			fcult = CDbl(formtoc.frmmechanicalproperties.nudfult.Value)
			a = formtoc.frmmechanicalproperties.a
			b = formtoc.frmmechanicalproperties.b
		End If

		taus = formtoc.frmmechanicalproperties.nudtaus.Value
		betas = formtoc.frmmechanicalproperties.nudbetas.Value

	End Sub


	''' <summary>
	''' Every check runs without stopping, so each bad input gets its own message, and the function
	''' returns False if any check fails. The delay check reads specialcure, so curing() must have
	''' run first.
	''' </summary>
	Public Function checkinputs() As Boolean

		'Assign form removal age.  Input time must be more than the form removal age.
		timeform = Decimal.Truncate(CDec(formtoc.frmconstructioninputs.removalage))
		timedelay = Decimal.Truncate(CDec(formtoc.frmconstructioninputs.delay))
		totaltime = formtoc.frmenvironment.days - 1
		blanketcuretime = Decimal.Truncate(CDec(formtoc.frmconstructioninputs.blanketcuretime))

		Dim loopagain As Boolean
		loopagain = True

		If formtoc.frmconstructioninputs.placementtemp = 0 Then
			MsgBox("You chose the fresh placement temperature to be 0. Please Re-enter the fresh concrete temperature.")
			loopagain = False
		End If
		If formtoc.frmconstructioninputs.removalage = 0 Then
			MsgBox("You chose the form removal age to be 0.  Please Re-enter the form removal age.")
			loopagain = False
		End If
		If formtoc.frmconstructioninputs.delay = 0 And specialcure Then
			MsgBox("You chose the delay time to be 0.  Please Re-enter the delay time.")
			loopagain = False
		End If
		If formtoc.frmconstructioninputs.blanketcuretime = 0 Then
			MsgBox("You chose the time until a blanket is placed on the top of the " & _
				  "footing to be 0.  Please Re-enter the time.")
			loopagain = False

		ElseIf formtoc.frmconstructioninputs.blanketcuretime > timeform Or _
		  formtoc.frmconstructioninputs.blanketcuretime > totaltime * 24 Then
			MsgBox("You chose the time until a blanket is placed on the top of the " & _
				  "footing to be greater than the total time.  A cure method is required.  " & _
				   "Please Re-enter the time.")
			loopagain = False
		End If

		If formtoc.frmconstructioninputs.formthick = 0 Then
			MsgBox("You chose the side form thickness to be 0. Please Re-enter the side form thickness.")
			loopagain = False
		End If

		If formtoc.frmmixtureproportioninputs.cementcontent = 0 Then
			MsgBox("You chose the cement content to be 0. Please Re-enter the cement content.")
			loopagain = False
		End If

		If formtoc.frmmixtureproportioninputs.watercontent = 0 Then
			MsgBox("You chose the water content to be 0. Please Re-enter the water content.")
			loopagain = False
		End If

		If formtoc.frmmixtureproportioninputs.coarseaggregatecontent = 0 Then
			MsgBox("You chose the coarse aggregate content to be 0. Please Re-enter the coarse aggregate content.")
			loopagain = False
		End If

		If formtoc.frmmixtureproportioninputs.fineaggregatecontent = 0 Then
			MsgBox("You chose the fine aggregate content to be 0. Please Re-enter the fine aggregate content.")
			loopagain = False
		End If

		If formtoc.frmGeneral.unittype = 1 Then
			If formtoc.frmrectangularcap.rectcapwidth < 1 Or formtoc.frmrectangularcap.rectcapdepth < 1 Then
				MsgBox("You chose a member dimension not allowed.  Please re-enter the member dimensions.")
				loopagain = False
			End If
		Else
			If formtoc.frmrectangularcap.rectcapwidth < 0.9144 Or formtoc.frmrectangularcap.rectcapdepth < 0.9144 Then
				MsgBox("You chose a member dimension not allowed.  Please re-enter the member dimensions.")
				loopagain = False
			End If
		End If

		If formtoc.frmrectangularcap.chkdolphin.Checked = True Then

			If formtoc.frmconstructioninputs.extwatertemp = 0 Then
				MsgBox("You have an invalid exterior water temperature. Please Re-enter the water temperature.")
				loopagain = False
			End If

		End If

		' Class F CaO must be above 0 and at most 20, and Class C must lie between 20 and 30
		' inclusive. Each check applies only when that ash is selected.
		If (formtoc.frmmixtureproportioninputs.classfCaO = 0 Or formtoc.frmmixtureproportioninputs.classfCaO > 20) And formtoc.frmmixtureproportioninputs.cboclassf.Checked = True Then
			MsgBox("You have an invalid fly ash CaO content.  Please Re-enter the fly ash CaO content.")
			loopagain = False

		End If

		If (formtoc.frmmixtureproportioninputs.classcCaO < 20 Or formtoc.frmmixtureproportioninputs.classcCaO > 30) And formtoc.frmmixtureproportioninputs.cboclassc.Checked = True Then
			MsgBox("You have an invalid fly ash CaO content.  Please Re-enter the fly ash CaO content.")
			loopagain = False
		End If


		' C3S and C2S must be nonzero. The other oxides may be zero but not negative.
		If (formtoc.frmmaterialinputs.C3S = 0 Or formtoc.frmmaterialinputs.C2S = 0 Or _
		formtoc.frmmaterialinputs.C3A < 0 Or formtoc.frmmaterialinputs.C4AF < 0 Or _
		formtoc.frmmaterialinputs.SO3 < 0 Or formtoc.frmmaterialinputs.freeCaO < 0 Or formtoc.frmmaterialinputs.MgO < 0) Then
			MsgBox("You have an invalid Chemical/Physical Property.  Please Re-enter the Chemical/Physical Properties.")
			loopagain = False
		End If

		' The ultimate degree of hydration must lie in (0, 1], and Hu must be positive.
		If formtoc.frmmaterialinputs.actenergy = 0 Or formtoc.frmmaterialinputs.beta = 0 Or formtoc.frmmaterialinputs.tau = 0 Or _
		 (formtoc.frmmaterialinputs.alpha <= 0 Or formtoc.frmmaterialinputs.alpha > 1) Or formtoc.frmmaterialinputs.hu <= 0 Then
			MsgBox("You have an invalid hydration parameter.  Please Re-enter the hydration parameters.")
			loopagain = False
		End If

		checkinputs = loopagain
	End Function

	''' <summary>
	''' Later checkboxes override earlier ones. On the sides, clear plastic wins over black plastic,
	''' which wins over the wet blanket and the curing compound. On the top, clear wins over black.
	''' </summary>
	Public Sub curing()

		specialcure = False
		hasblanket = False
		'Insulation
		topblanketthick = 0.02
		If formtoc.frmGeneral.unittype = 1 Then
			'document depended on K,C,cp,r or Resistance, for the k  English units for
			'insulation is k = c/r	where c = 1/r
			'Then Resistance for an insulation is an R value per inch.
			' so (units: R value per inch *inch / BTU*in/(s*sqft*F)
			topblanketk = (topblanketthick / CDbl(formtoc.frmconstructioninputs.nudrvalue.Value)) * 5.674465899
		Else
			' for SI units: R value per 0.3048m / W/(m*K)
			topblanketk = topblanketthick / CDbl(formtoc.frmconstructioninputs.nudrvalue.Value)
		End If
		topblanketrow = 320
		topblanketcp = 2000
		topblanketemm = 0.95F
		topblanketabs = 0.65F
		If formtoc.frmconstructioninputs.chkfootblackplastic.Checked = True Then
			topblanketemm = 0.96F
			topblanketabs = 0.65F
		End If
		If formtoc.frmconstructioninputs.chkfootclear.Checked = True Then
			topblanketemm = 0.92F
			topblanketabs = 0.6F
		End If

		If formtoc.frmconstructioninputs.chkcure.Checked = True Then
			specialcure = True
			afterconcemm = 0.92F
			afterconcabs = 0.5
		End If

		If formtoc.frmconstructioninputs.chkwetblanket.Checked = True Then
			specialcure = True
			afterconcemm = 0.95F
			afterconcabs = 0.65F
			' A wet blanket reuses the top blanket's properties and gets a 30 s step.
			hasblanket = True
			blanketk = topblanketk
			blanketthick = topblanketthick
			blanketrow = topblanketrow
			blanketcp = topblanketcp

			blankettimestep = 30

		End If

		'Plastic Sheets
		plasitconsidesafterremoval = False
		' Plastic stays on the sides after form removal.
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

	''' <summary>
	''' Density is the sum of the masses per unit volume. The binder mass Wc includes every
	''' cementitious material. Zero contents skip the conversion and stay 0.
	''' </summary>
	Public Sub calcrowconc()
		Dim unitcorrection As Double
		Dim cpcorrection As Double
		Dim general As New generalcalcs

		'cement
		If formtoc.frmGeneral.unittype = 1 Then
			' English k and Cp entries are scaled to the SI values used by the solver; SI entries
			' pass through unchanged.
			unitcorrection = 1.729577206
			cpcorrection = 4186.8
		Else
			unitcorrection = 1
			cpcorrection = 1
		End If
		'these are all in kg/m3 eventhough that isn't our base unit -- lb/yd3
		'Just saying kg/m3 because it will work itself out.  W=Rho*volume
		cement = general.getweigthtpervolume(formtoc.frmmixtureproportioninputs.cementcontent, formtoc.frmGeneral.unittype)

		'water
		Ww = general.getweigthtpervolume(formtoc.frmmixtureproportioninputs.watercontent, formtoc.frmGeneral.unittype)

		'aggregate
		coarse = general.getweigthtpervolume(formtoc.frmmixtureproportioninputs.coarseaggregatecontent, formtoc.frmGeneral.unittype)
		fine = general.getweigthtpervolume(formtoc.frmmixtureproportioninputs.fineaggregatecontent, formtoc.frmGeneral.unittype)
		Wa = coarse + fine

		'Cp
		Ca = formtoc.frmmaterialinputs.nudaggregateCp.Value * cpcorrection
		'kconc
		kconc = formtoc.frmmaterialinputs.nudconcretek.Value * unitcorrection

		'fly concrete
		If formtoc.frmmixtureproportioninputs.classccontent = 0 Then
			flyc = 0
		Else
			flyc = general.getweigthtpervolume(formtoc.frmmixtureproportioninputs.classccontent, formtoc.frmGeneral.unittype)
		End If

		If formtoc.frmmixtureproportioninputs.classfcontent = 0 Then
			flyf = 0
		Else
			flyf = general.getweigthtpervolume(formtoc.frmmixtureproportioninputs.classfcontent, formtoc.frmGeneral.unittype)
		End If

		If formtoc.frmmixtureproportioninputs.slagcontent = 0 Then
			slag = 0
		Else
			slag = general.getweigthtpervolume(formtoc.frmmixtureproportioninputs.slagcontent, formtoc.frmGeneral.unittype)
		End If

		If formtoc.frmmixtureproportioninputs.silicafumecontent = 0 Then
			silica = 0
		Else
			silica = general.getweigthtpervolume(formtoc.frmmixtureproportioninputs.silicafumecontent, formtoc.frmGeneral.unittype)
		End If

		If formtoc.frmmixtureproportioninputs.ultrafinecontent = 0 Then
			ultrafine = 0
		Else
			ultrafine = general.getweigthtpervolume(formtoc.frmmixtureproportioninputs.ultrafinecontent, formtoc.frmGeneral.unittype)
		End If

		Wc = cement + flyc + flyf + slag + silica + ultrafine


		'Density
		rowconc = Wc + Ww + Wa

	End Sub

	Public Sub assigndimensions()
		Dim general As New generalcalcs

		nodesizex = 0.2
		nodesizey = 0.3

		x = general.getlength(formtoc.frmrectangularcap.rectcapwidth, formtoc.frmGeneral.unittype)
		y = general.getlength(formtoc.frmrectangularcap.rectcapdepth, formtoc.frmGeneral.unittype)

		' Members under 2 m get half the spacing so they still span several cells.
		If x < 2 Then nodesizex = 0.1
		If y < 2 Then nodesizey = 0.15
	End Sub
	Public Sub assignwatertemps()

		If formtoc.frmrectangularcap.chkdolphin.Checked Then
			'water temperature converted to celcius
			If formtoc.frmGeneral.unittype = 1 Then
				watertemp = (formtoc.frmconstructioninputs.extwatertemp - 32) / 1.8
			Else
				watertemp = formtoc.frmconstructioninputs.extwatertemp
			End If

		End If
	End Sub
	Public Sub assignhydration()

		'get the activation energy from the input table
		E = formtoc.frmmaterialinputs.actenergy

		'Degree of Hydration
		Beta = formtoc.frmmaterialinputs.beta
		Tau = formtoc.frmmaterialinputs.tau
		alphau = formtoc.frmmaterialinputs.alpha
		Hu = formtoc.frmmaterialinputs.hu

	End Sub
	Public Sub assignstarttime()
		Dim general As New generalcalcs
		totaltime = formtoc.frmenvironment.days - 1

		starttime = general.getstarttime(formtoc.frmGeneral.cboplacementtime.Text)
	End Sub

	Public Sub redimarrays()
		ReDim deltax(CInt(M), CInt(N))
		ReDim deltay(CInt(M), CInt(N))
		ReDim dx(CInt(M), CInt(N))
		ReDim dy(CInt(M), CInt(N))

		ReDim k(CInt(M), CInt(N))
		ReDim Cp(CInt(M), CInt(N))
		ReDim row(CInt(M), CInt(N))

		' ReDim bounds are inclusive. These coefficient arrays therefore run 0..M+1 and 0..N+1,
		' matching the extra boundary row and column of T.
		ReDim a0(CInt(M + 1), CInt(N + 1))
		ReDim a1(CInt(M + 1), CInt(N + 1))
		ReDim ap(CInt(M + 1), CInt(N + 1))
		ReDim ap1(CInt(M + 1), CInt(N + 1))
		ReDim te(CInt(M), CInt(N))
		ReDim sumte(CInt(M), CInt(N))
		ReDim oldte(CInt(M), CInt(N))

		ReDim alpha(CInt(M), CInt(N))
		ReDim Qtotal(CInt(M), CInt(N))
		ReDim Qlast(CInt(M), CInt(N))

		ReDim s(CInt(M), CInt(N))
		ReDim q(CInt(M), CInt(N))

		'There is one space added to each m and n to show the boundaries
		' on each end of the geometry.  These are the points calculated
		' for the thermal couples that are place at various locations
		ReDim T(CInt(M + 1), CInt(N + 1), CInt(totaltime * 24 * 3600 / 300))

		'these are used to find the location of the center of the concrete
		' which is the first node within the mm and nn do loops.
		ReDim oldT(CInt(M + 1), CInt(N + 1))
		ReDim newT(CInt(M + 1), CInt(N + 1))

		ReDim Tinf(CInt(totaltime * 24 * 3600 / 300))

		ReDim poisson(CInt(M), CInt(N), CInt(totaltime * 24 * 3600 / 300))

		ReDim Gradient(CInt(totaltime * 24 * 3600 / 300))

		ReDim xlocation(CInt(M), CInt(N))
		ReDim ylocation(CInt(M), CInt(N))

		ReDim maturity(CInt(M + 1), CInt(N + 1), CInt(totaltime * 24 * 3600 / 300))
		ReDim compressstrength(CInt(M + 1), CInt(N + 1), CInt(totaltime * 24 * 3600 / 300))

	End Sub

	Public Sub constantarrays()
		Dim lengthconstant As Double
		Dim depthconstant As Double
		Dim mm As Integer
		Dim nn As Integer

		For mm = 1 To M

			deltax(mm, 0) = 0

			' dx holds the node-to-face distance. It equals the full width for the half cells at
			' the edges and half the width for interior cells. Column 0 has zero width.
			dx(mm, 0) = deltax(mm, 0)
			' Because of the refit, cells 1 and N-1 come out as half cells of nodesizex/2, and
			' nodes 1 and N-1 lie on the half-width boundaries. With N-3 full cells between them,
			' the row sums to x/2.
			deltax(mm, 1) = (x / 2 - nodesizex * (N - 3)) / 2

			dx(mm, 1) = deltax(mm, 1)

			For nn = 2 To N - 2
				deltax(mm, nn) = nodesizex
				dx(mm, nn) = deltax(mm, nn) / 2
			Next nn

			deltax(mm, N - 1) = (x / 2 - nodesizex * (N - 3)) / 2

			dx(mm, N - 1) = deltax(mm, N - 1)

			' Column N is the side form layer, one cell as thick as the form.
			deltax(mm, N) = formsidethick

			dx(mm, N) = deltax(mm, N)

		Next mm
		For nn = 1 To N
			deltay(0, nn) = 0

			dy(0, nn) = deltay(0, nn)

			' Row 1 is the top blanket layer and row M is the bottom form, each one cell thick.
			' Rows 2 to M-1 are concrete, with half cells at rows 2 and M-1, so they total y.
			deltay(1, nn) = topblanketthick
			dy(1, nn) = deltay(1, nn)

			deltay(2, nn) = (y - (M - 4) * nodesizey) / 2

			dy(2, nn) = deltay(2, nn)

			For mm = 3 To M - 2
				deltay(mm, nn) = nodesizey
				dy(mm, nn) = deltay(mm, nn) / 2
			Next mm

			deltay(M - 1, nn) = (y - (M - 4) * nodesizey) / 2

			dy(M - 1, nn) = deltay(M - 1, nn)

			deltay(M, nn) = formbottomthick

			dy(M, nn) = deltay(M, nn)
		Next nn

		'in the loops below the square notes with the locations are calculated
		'this is for plotting later
		' Column Position using 'm' control
		For mm = 2 To M - 1
			lengthconstant = 0

			' Positions run from the form face inward. Node N-1 is at 0 and each step adds two
			' half widths, so node 1 ends at x/2 (1.5 m in the 3 m example). Only concrete rows 2
			' to M-1 get positions.
			For nn = 1 To N - 1
				xlocation(mm, N - nn) = lengthconstant
				' After the last node there is no further neighbour, so the running sum is not
				' advanced.
				If nn = N - 1 Then GoTo nexts
				lengthconstant = dx(mm, N - nn) + dx(mm, N - 1 - nn) + lengthconstant
nexts:
			Next nn
		Next mm

		' Row Position using 'n' control
		For nn = 1 To N - 1
			depthconstant = 0

			' Depths run from the top concrete node (row 2, at 0) down to row M-1, which ends at
			' y.
			For mm = 2 To M - 1
				ylocation(mm, nn) = depthconstant
				If mm = M - 1 Then GoTo nextm
				depthconstant = dy(mm, nn) + dy(mm + 1, nn) + depthconstant
nextm:
			Next mm
		Next nn
	End Sub
	Public Sub initializearrays()
		Dim mm As Integer
		Dim nn As Integer

		' Initializations
		' m are the loops in the width direction
		' n are the most recent depth of the slab
		' time is the total time 0,1 - total time,total time for an index

		For nn = 0 To N
			For mm = 0 To M
				Qtotal(mm, nn) = 0
				' Every node, including the form and blanket cells, starts at the placement
				' temperature.
				oldT(mm, nn) = freshtemp
				newT(mm, nn) = freshtemp
				T(mm, nn, 0) = freshtemp  ' All temperatures start out at this temperature
				oldte(mm, nn) = 0
			Next mm
		Next nn
	End Sub


	Public Sub initializeap1()
		Dim mm As Integer
		Dim nn As Integer

		' In this section all the small nodes are calculated ap1.
		' These are not changed with respect to time.
		For mm = 1 To M
			For nn = 1 To N
				' Transient coefficient rho*Cp*area/deltat. It uses full cell widths, so half
				' cells carry half the capacity. deltat is taken as it stands at the call, so ap1
				' must be rebuilt if deltat changes.
				ap1(mm, nn) = row(mm, nn) * Cp(mm, nn) * deltax(mm, nn) * deltay(mm, nn) / deltat
			Next nn
		Next mm
	End Sub
	Public Sub getweatherdata()
		'Transfer data from weatherfile to variables
		'This needs to be the newdata they have and will use
		Dim j As Integer
		Dim k As Integer
		' Weather holds hourly records, days*24 rows of four values each. Clouds and the min/max
		' slice hold one value per day.
		For j = 0 To formtoc.frmenvironment.days * 24 - 1
			For k = 0 To 3

				newweatherdata(j, k) = formtoc.frmenvironment.newweatherdata(j, k)
			Next k
		Next j

		'Cloud cover
		For j = 0 To formtoc.frmenvironment.days - 1
			newclouddata(j) = formtoc.frmenvironment.clouddata(j)
		Next j

		For j = 0 To formtoc.frmenvironment.days - 1
			newminandmax(j) = formtoc.frmenvironment.newminandmaxes(0, j, 0)
		Next j

		latitude = formtoc.frmenvironment.latitude
		longitude = formtoc.frmenvironment.longitude
		LSM = formtoc.frmenvironment.LSM

	End Sub

	'This will calculate the viewfactors from the crossbracing to the footing is crossbracing
	' is steel, The information is stored as globals in the beginning of the class
	Public Sub calcsteelviewfactors()

		'Simulates an 1/8 of a circle and a plate (used as solar reflective surfaces)

		'Outside of the loop because we do not expect the size of
		' the crossbraces or their location between the footings to change
		' with sizes of the footings as long as we are using rectangular

		'Assume view factor between a stiffener and a solar band is
		'insignificant due to low film coefficients and rapid change of solar intensity

		Dim d As Double
		Dim circletoplate As Double
		Dim G As Double
		Dim h As Double
		Dim i As Double
		Dim j As Double

		'Units are inches
		'Simulates a 1/8 of a circle
		Dim solarstiffenerdiameter As Double
		solarstiffenerdiameter = 0.8125

		'Distance between the 1/8 circle and the solar band
		Dim gapbewteenconcreteandsolarband As Double
		gapbewteenconcreteandsolarband = 3

		'GlobalVariables
		Dim solarbandwidth As Double
		Dim crossbracingheight As Double
		Dim heightbetweencrossbraces As Double


		solarbandwidth = 4
		crossbracingheight = steelcrossbracingheight
		heightbetweencrossbraces = steelheightbetweencrossbraces

		h = gapbewteenconcreteandsolarband
		G = solarbandwidth
		j = heightbetweencrossbraces
		i = crossbracingheight

		'View Factor - Circle to Parallel Plate
		circletoplate = (1 + 1 / h - ((1 + ((1 / h) ^ 2)) ^ 0.5)) / 2

		'Adjacent Plate F view Factor (vertical plate to vertical plate)
		'May also be dx(1,m) to A1 to same thing if we put in the dx instead of Es
		'This is the shorter height of the stiffener (stiffener is seen by only 1 side)

		'Base on C-12x20.7 Dimensions
		'Reflective width: 3.25 inches, Gap Inbetween: 12 inches

		'Adjacent Plate F view Factor (horizontal plate to horizontal plate)
		'May also be dx(1,m) to A1 to same thing if we put in the dx instead of Es
		'This is the shorter height of the stiffener (stiffener is seen by only 1 side)
		'should be about the same as d if factors track through the inputs

		d = (((G ^ 2 + i ^ 2) ^ 0.5) + ((j ^ 2 + G ^ 2) ^ 0.5) - (G) - ((j - i) ^ 2 + G ^ 2) ^ 0.5) / (2 * i)

		'Dimensions for a C-12x20.7 crossbracing
		'height = 3.25
		'distance between footing and crossbracing = 12

		'total solar band = 4
		'Assume to be square for viewfactor calcs even thought it is not in steel
		'concrete width = NodeSizey
		'concrete depth = NodeSizex
		Dim nodevertical As Double
		Dim nodehorizontal As Double
		nodevertical = 0.2708333333333333
		nodehorizontal = 1 / 3
		' The fixed inputs in inches give d ≈ 0.643 and circletoplate ≈ 0.140. So steelviewfactor
		' ≈ 0.2708*0.643 + 2*0.140/3 ≈ 0.267 on every call, regardless of the member size.
		steelviewfactor = nodevertical * d + 2 * circletoplate * nodehorizontal

	End Sub

	Public Sub calcstartdayinjulian()
		'Calculate the first day in Julian
		startdate = formtoc.frmGeneral.MonthCalendar1.SelectionStart.DayOfYear

		' Day-of-year boundaries shift by one in a leap year. Etrange4 is the number of days in
		' the year.
		If System.DateTime.IsLeapYear(formtoc.frmGeneral.MonthCalendar1.SelectionStart.Year) Then
			Etrange1 = 107
			Etrange2 = 167
			Etrange3 = 247
			Etrange4 = 366
		Else
			Etrange1 = 106
			Etrange2 = 166
			Etrange3 = 246
			Etrange4 = 366 - 1
		End If
	End Sub


End Class
