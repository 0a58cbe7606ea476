' Switches the unit-bearing inputs on many of the program's input forms, all reached through the
' shared formtoc container, between English and metric units in one pass. The single method picks
' a set of conversion factors from its argument. It rescales spin-control values and text boxes,
' and moves each spin control's Minimum and Maximum so the rescaled value stays inside its limits.
' It also calls routines on other forms (converttoenglish or converttometric, calcCTE, the
' environment reloads and changechloridesurfaceunits) and rewrites mixture, geometry and thermal
' fields from numbers those forms keep. A spin control rejects a Value outside its range, so the
' order of bound and value assignments matters throughout.
Imports System.Windows.Forms.DataVisualization.Charting
Imports GeneralMatrix


Partial Public Class formGeneral
    Inherits Form
#Region "Adjust Spin Controls"
	''' <summary>
	''' When e is 1 every factor converts metric numbers into English ones; any other value converts
	''' English into metric. The material-property block near the end does not look at e: it
	''' branches on formtoc.frmGeneral.unittype, where 0 selects English labels and factors, so that
	''' part depends on the field's value at call time.
	''' </summary>
	Public Sub initializedata(ByVal e As Integer)
		' rounddigits (4 places) is used for strengths and dimensions; roundCC (1 place) is used
		' for the mixture and ice masses and is passed on to converttoenglish and converttometric.
		Dim rounddigits As Integer = 4
		Dim roundCC As Integer = 1

		'0 is english
		'1 is metric
		Dim convfactor_kgm3lbyd3 As Double
		' Holds a length factor: 3.2808 turns meters into feet in the English branch and 0.3048
		' turns feet into meters in the metric branch. It is applied to the structure geometry
		' text boxes and the form thickness.
		Dim convfactor_fttomtopixels As Double
		Dim convfactor_intomm As Double
		Dim convfactor_BTUhrftFtoJsmK As Double
		Dim convfactor_psitoMPa As Double

		' English direction. Each factor multiplies a metric value, e.g. 1 MPa × 145.038 gives
		' 145.038 psi and 25.4 mm × 0.03937 gives 1 in.
		If e = 1 Then
			convfactor_kgm3lbyd3 = 1.6855549959512968
			convfactor_fttomtopixels = 3.280839895013123
			convfactor_intomm = 0.03937007874015748
			convfactor_BTUhrftFtoJsmK = 5.674465899
			convfactor_psitoMPa = 145.038

			' The Maximum is raised to 15000 before the value is multiplied. Otherwise a strength
			' such as 30 MPa would become 4351.14 psi, above the metric ceiling of about 103.42,
			' and the assignment would throw.
			formtoc.frmmechanicalproperties.nudfult.Maximum = 15000
			formtoc.frmmechanicalproperties.nudfult.Value = Math.Round(Convert.ToDouble(formtoc.frmmechanicalproperties.nudfult.Value) * convfactor_psitoMPa, rounddigits)
			' The pair of text boxes is converted only when both hold text, because CDbl fails on
			' an empty string. If either box is blank, both are left as they are.
			If (formtoc.frmmechanicalproperties.txta.Text = "" Or formtoc.frmmechanicalproperties.txtb.Text = "") Then
			Else
				formtoc.frmmechanicalproperties.txta.Text = Math.Round(CDbl(formtoc.frmmechanicalproperties.txta.Text) * convfactor_psitoMPa, rounddigits)
				formtoc.frmmechanicalproperties.txtb.Text = Math.Round(CDbl(formtoc.frmmechanicalproperties.txtb.Text) * convfactor_psitoMPa, rounddigits)
			End If

			' Minimums are lowered to inch values before the values shrink by 0.03937. A 200 mm
			' deck becomes 7.874 in, which is far below its old metric minimum of 76.2. The
			' Maximums are lowered only afterwards, once every value is already in inches.
			formtoc.frmdeckdimensions.nuddeckthickness.Minimum = 3
			formtoc.frmdeckdimensions.nudprecastpanelthickness.Minimum = 2
			formtoc.frmdeckdimensions.nudcoverdepth.Minimum = 0.5D
			formtoc.frmdeckdimensions.nudbottommatcover.Minimum = 2

			'Deck dimensions in
			formtoc.frmdeckdimensions.nuddeckthickness.Value = Math.Round(Convert.ToDouble(formtoc.frmdeckdimensions.nuddeckthickness.Value) * convfactor_intomm, rounddigits)
			formtoc.frmdeckdimensions.nudcoverdepth.Value = Math.Round(Convert.ToDouble(formtoc.frmdeckdimensions.nudcoverdepth.Value) * convfactor_intomm, rounddigits)
			formtoc.frmdeckdimensions.nudbottommatcover.Value = Math.Round(Convert.ToDouble(formtoc.frmdeckdimensions.nudbottommatcover.Value) * convfactor_intomm, rounddigits)
			formtoc.frmdeckdimensions.nudprecastpanelthickness.Value = Math.Round(Convert.ToDouble(formtoc.frmdeckdimensions.nudprecastpanelthickness.Value) * convfactor_intomm, rounddigits)

			formtoc.frmdeckdimensions.nuddeckthickness.Maximum = 14
			formtoc.frmdeckdimensions.nudprecastpanelthickness.Maximum = 8
			formtoc.frmdeckdimensions.nudcoverdepth.Maximum = 4
			formtoc.frmdeckdimensions.nudbottommatcover.Maximum = 13

			'Pavement dimensions
			formtoc.frmpavementdimensions.nudpavementthickness.Minimum = 4
			formtoc.frmpavementdimensions.nudsubbase1thickness.Minimum = 1
			formtoc.frmpavementdimensions.nudsubbase2thickness.Minimum = 1

			' Pavement and subbase thicknesses follow the same order: minimums lowered first, then
			' values rescaled, then maximums set to 24 in.
			formtoc.frmpavementdimensions.nudpavementthickness.Value = Math.Round(Convert.ToDouble(formtoc.frmpavementdimensions.nudpavementthickness.Value) * convfactor_intomm, rounddigits)
			formtoc.frmpavementdimensions.nudsubbase1thickness.Value = Math.Round(Convert.ToDouble(formtoc.frmpavementdimensions.nudsubbase1thickness.Value) * convfactor_intomm, rounddigits)
			formtoc.frmpavementdimensions.nudsubbase2thickness.Value = Math.Round(Convert.ToDouble(formtoc.frmpavementdimensions.nudsubbase2thickness.Value) * convfactor_intomm, rounddigits)

			formtoc.frmpavementdimensions.nudpavementthickness.Maximum = 24
			formtoc.frmpavementdimensions.nudsubbase1thickness.Maximum = 24
			formtoc.frmpavementdimensions.nudsubbase2thickness.Maximum = 24

			'construction inputs
			formtoc.frmconstructioninputs.nudrvalue.Maximum = 11.348931798D
			' The ceiling 11.3489 is the metric maximum of 2 multiplied by 5.674466. The converted
			' value is rounded to two places and then capped with Math.Min so rounding cannot push
			' it past the new Maximum, e.g. 1.5 becomes 8.51.
			formtoc.frmconstructioninputs.nudrvalue.Value = Math.Min(Math.Round(Convert.ToDouble(formtoc.frmconstructioninputs.nudrvalue.Value) * convfactor_BTUhrftFtoJsmK, 2), Convert.ToDouble(formtoc.frmconstructioninputs.nudrvalue.Maximum))
			formtoc.frmconstructioninputs.nudformRvalue.Maximum = 11.348931798D
			formtoc.frmconstructioninputs.nudformRvalue.Value = Math.Min(Math.Round(Convert.ToDouble(formtoc.frmconstructioninputs.nudformRvalue.Value) * convfactor_BTUhrftFtoJsmK, 2), Convert.ToDouble(formtoc.frmconstructioninputs.nudformRvalue.Maximum))
			' The 0.25 floor is applied after the value. It matches the metric floor of 0.0440570
			' divided by 0.17623.
			formtoc.frmconstructioninputs.nudrvalue.Minimum = 0.25D
			'Now convert the constriction input data

			converttoenglish(roundCC)

			'change data that is not affected by convert to english for some reason
			formtoc.frmcorrosioninputs.nudsteelcover.Minimum = 0.5D
			' Steel cover goes from millimeters to inches to one place (50.8 gives 2.0), and
			' interval depth to two places. In each case the Minimum is lowered first and the
			' Maximum set last.
			formtoc.frmcorrosioninputs.nudsteelcover.Value = Math.Round(Convert.ToDouble(formtoc.frmcorrosioninputs.nudsteelcover.Value) / 25.4, 1)
			formtoc.frmcorrosioninputs.nudsteelcover.Maximum = 3
			formtoc.frmcorrosioninputs.nudintervaldepth.Minimum = 0.25D
			formtoc.frmcorrosioninputs.nudintervaldepth.Value = Math.Round(Convert.ToDouble(formtoc.frmcorrosioninputs.nudintervaldepth.Value) / 25.4, 2)
			formtoc.frmcorrosioninputs.nudintervaldepth.Maximum = 25.5D
			formtoc.frmcorrosioninputs.radaminesandesters.Text = "Amines and Esters (1 gal/yd³)"
			formtoc.frmcorrosioninputs.lblCNIdoseunits.Text = "gal/yd³"
			' The dose uses a factor of 5 between the metric and English units, matching the two
			' label texts. A metric dose of 15 becomes 3, after the floor has dropped from 10 to
			' 2.
			formtoc.frmcorrosioninputs.nudCNIdose.Minimum = 2
			formtoc.frmcorrosioninputs.nudCNIdose.Increment = 1
			formtoc.frmcorrosioninputs.nudCNIdose.Value = formtoc.frmcorrosioninputs.nudCNIdose.Value / 5
			formtoc.frmcorrosioninputs.nudCNIdose.Maximum = 6


		Else
            ' Metric direction. These are the reciprocals of the English factors, e.g. 1 psi ×
            ' 0.0068947 gives 0.0068947 MPa, and 1 in × 25.4 gives 25.4 mm.
            convfactor_kgm3lbyd3 = 0.5932764
            convfactor_fttomtopixels = 0.3048
            convfactor_intomm = 25.4
            convfactor_BTUhrftFtoJsmK = 0.17622803939595935
            convfactor_psitoMPa = 0.006894744825494008


            ' Here the value shrinks, so it still fits the old psi Maximum. The Maximum is then
            ' cut to 103.42 MPa, which is 15000 psi converted.
            formtoc.frmmechanicalproperties.nudfult.Value = Math.Round(Convert.ToDouble(formtoc.frmmechanicalproperties.nudfult.Value) * convfactor_psitoMPa, rounddigits) '(MPa)
            If (formtoc.frmmechanicalproperties.txta.Text = "" Or formtoc.frmmechanicalproperties.txtb.Text = "") Then
            Else
                formtoc.frmmechanicalproperties.txta.Text = Math.Round(CDbl(formtoc.frmmechanicalproperties.txta.Text) * convfactor_psitoMPa, rounddigits)
                formtoc.frmmechanicalproperties.txtb.Text = Math.Round(CDbl(formtoc.frmmechanicalproperties.txtb.Text) * convfactor_psitoMPa, rounddigits)
            End If

            formtoc.frmmechanicalproperties.nudfult.Maximum = 103.42117238241D '(MPa)

			'Deck dimensions in millimeters (not allowing user to change units)
			formtoc.frmdeckdimensions.nuddeckthickness.Maximum = 14 * convfactor_intomm
			formtoc.frmdeckdimensions.nudprecastpanelthickness.Maximum = 8 * convfactor_intomm
			formtoc.frmdeckdimensions.nudcoverdepth.Maximum = 4 * convfactor_intomm
			formtoc.frmdeckdimensions.nudbottommatcover.Maximum = 13 * convfactor_intomm

			formtoc.frmdeckdimensions.nuddeckthickness.Value = Math.Round(Convert.ToDouble(formtoc.frmdeckdimensions.nuddeckthickness.Value) * convfactor_intomm, rounddigits)
			formtoc.frmdeckdimensions.nudcoverdepth.Value = Math.Round(Convert.ToDouble(formtoc.frmdeckdimensions.nudcoverdepth.Value) * convfactor_intomm, rounddigits)
			formtoc.frmdeckdimensions.nudbottommatcover.Value = Math.Round(Convert.ToDouble(formtoc.frmdeckdimensions.nudbottommatcover.Value) * convfactor_intomm, rounddigits)
			formtoc.frmdeckdimensions.nudprecastpanelthickness.Value = Math.Round(Convert.ToDouble(formtoc.frmdeckdimensions.nudprecastpanelthickness.Value) * convfactor_intomm, rounddigits)

			' Floors in millimeters: 3 in becomes 76.2 mm and 0.5 in becomes 12.7 mm.
			formtoc.frmdeckdimensions.nuddeckthickness.Minimum = 3 * convfactor_intomm
			formtoc.frmdeckdimensions.nudprecastpanelthickness.Minimum = 2 * convfactor_intomm
			formtoc.frmdeckdimensions.nudcoverdepth.Minimum = 0.5 * convfactor_intomm
			formtoc.frmdeckdimensions.nudbottommatcover.Minimum = 2 * convfactor_intomm

			'Pavement dimensions millimeters (not allowing user to change units)
			formtoc.frmpavementdimensions.nudpavementthickness.Maximum = 24 * convfactor_intomm
			formtoc.frmpavementdimensions.nudsubbase1thickness.Maximum = 24 * convfactor_intomm
			formtoc.frmpavementdimensions.nudsubbase2thickness.Maximum = 24 * convfactor_intomm

			' Pavement values are multiplied only after their maximums were raised to 609.6 mm,
			' and their minimums are raised afterwards.
			formtoc.frmpavementdimensions.nudpavementthickness.Value = Math.Round(Convert.ToDouble(formtoc.frmpavementdimensions.nudpavementthickness.Value) * convfactor_intomm, rounddigits)
			formtoc.frmpavementdimensions.nudsubbase1thickness.Value = Math.Round(Convert.ToDouble(formtoc.frmpavementdimensions.nudsubbase1thickness.Value) * convfactor_intomm, rounddigits)
			formtoc.frmpavementdimensions.nudsubbase2thickness.Value = Math.Round(Convert.ToDouble(formtoc.frmpavementdimensions.nudsubbase2thickness.Value) * convfactor_intomm, rounddigits)

			formtoc.frmpavementdimensions.nudpavementthickness.Minimum = 4 * convfactor_intomm
			formtoc.frmpavementdimensions.nudsubbase1thickness.Minimum = 1 * convfactor_intomm
			formtoc.frmpavementdimensions.nudsubbase2thickness.Minimum = 1 * convfactor_intomm

			'construction inputs
			formtoc.frmconstructioninputs.nudrvalue.Minimum = 0.0440570098489898D  'r value
			formtoc.frmconstructioninputs.nudrvalue.Value = Math.Max(Math.Round(Convert.ToDouble(formtoc.frmconstructioninputs.nudrvalue.Value) * convfactor_BTUhrftFtoJsmK, 2), Convert.ToDouble(formtoc.frmconstructioninputs.nudrvalue.Minimum)) '(°C*m²/W)
			formtoc.frmconstructioninputs.nudrvalue.Maximum = 2
			formtoc.frmconstructioninputs.nudformRvalue.Minimum = 0.0440570098489898D  'r value
			formtoc.frmconstructioninputs.nudformRvalue.Value = Math.Max(Math.Round(Convert.ToDouble(formtoc.frmconstructioninputs.nudformRvalue.Value) * convfactor_BTUhrftFtoJsmK, 2), Convert.ToDouble(formtoc.frmconstructioninputs.nudformRvalue.Minimum)) '(°C*m²/W)
			formtoc.frmconstructioninputs.nudformRvalue.Maximum = 2

            'change data that is not affected by convert to metric for some reason
            formtoc.frmcorrosioninputs.nudsteelcover.Maximum = 76.2D
            formtoc.frmcorrosioninputs.nudsteelcover.Value = Math.Round(Convert.ToDouble(formtoc.frmcorrosioninputs.nudsteelcover.Value) * 25.4, 1)
            formtoc.frmcorrosioninputs.nudsteelcover.Minimum = 12.7D
            formtoc.frmcorrosioninputs.nudintervaldepth.Maximum = 647.7D
            formtoc.frmcorrosioninputs.nudintervaldepth.Value = Math.Round(Convert.ToDouble(formtoc.frmcorrosioninputs.nudintervaldepth.Value) * 25.4, 2)
            formtoc.frmcorrosioninputs.nudintervaldepth.Minimum = 6.35D

            ' In this branch the conversion routine runs after the corrosion inputs, while the
            ' English branch calls converttoenglish before them.
            converttometric(roundCC)

			formtoc.frmcorrosioninputs.radaminesandesters.Text = "Amines and Esters (5 L/m³)"
			formtoc.frmcorrosioninputs.lblCNIdoseunits.Text = "L/m³"
			' The dose ceiling is raised to 30 first, then the value is multiplied by 5 (3 gives
			' 15), the step becomes 5, and the floor rises to 10 last.
			formtoc.frmcorrosioninputs.nudCNIdose.Maximum = 6 * 5
			formtoc.frmcorrosioninputs.nudCNIdose.Value = formtoc.frmcorrosioninputs.nudCNIdose.Value * 5
			formtoc.frmcorrosioninputs.nudCNIdose.Increment = 5
			formtoc.frmcorrosioninputs.nudCNIdose.Minimum = 2 * 5
		End If
		' Everything from here on runs for both directions, using the factors chosen above.
		formtoc.frmmaterialinputs.calcCTE()


		' The environment data is reloaded through the environment form's own routines after the
		' unit change; what they read is not visible here.
		formtoc.frmenvironment.reloadtempdata()
		formtoc.frmenvironment.reloadwinddata()
		With formtoc.frmmixtureproportioninputs
			' Each mix text box is rebuilt from the form's stored content field times the mass
			' factor, rounded to one place, not from the box's current text. Zero content leaves
			' the box as it is. For example, 600 × 0.5932764 = 355.96, shown as 356.
			If formtoc.frmmixtureproportioninputs.cementcontent <> 0 Then
				formtoc.frmmixtureproportioninputs.txtcement.Text = Math.Round(formtoc.frmmixtureproportioninputs.cementcontent * convfactor_kgm3lbyd3, roundCC)
			End If
			If formtoc.frmmixtureproportioninputs.watercontent <> 0 Then
				formtoc.frmmixtureproportioninputs.txtwater.Text = Math.Round(formtoc.frmmixtureproportioninputs.watercontent * convfactor_kgm3lbyd3, roundCC)
			End If
			If formtoc.frmmixtureproportioninputs.coarseaggregatecontent <> 0 Then
				formtoc.frmmixtureproportioninputs.txtcoarseagg.Text = Math.Round(formtoc.frmmixtureproportioninputs.coarseaggregatecontent * convfactor_kgm3lbyd3, roundCC)
			End If
			If formtoc.frmmixtureproportioninputs.fineaggregatecontent <> 0 Then
				formtoc.frmmixtureproportioninputs.txtfineagg.Text = Math.Round(formtoc.frmmixtureproportioninputs.fineaggregatecontent * convfactor_kgm3lbyd3, roundCC)
			End If
			If formtoc.frmmixtureproportioninputs.classccontent <> 0 Then
				formtoc.frmmixtureproportioninputs.txtclassc.Text = Math.Round(formtoc.frmmixtureproportioninputs.classccontent * convfactor_kgm3lbyd3, roundCC)
			End If
			If formtoc.frmmixtureproportioninputs.classfcontent <> 0 Then
				formtoc.frmmixtureproportioninputs.txtclassf.Text = Math.Round(formtoc.frmmixtureproportioninputs.classfcontent * convfactor_kgm3lbyd3, roundCC)
			End If
			If formtoc.frmmixtureproportioninputs.slagcontent <> 0 Then
				formtoc.frmmixtureproportioninputs.txt120slag.Text = Math.Round(formtoc.frmmixtureproportioninputs.slagcontent * convfactor_kgm3lbyd3, roundCC)
			End If
			If formtoc.frmmixtureproportioninputs.silicafumecontent <> 0 Then
				formtoc.frmmixtureproportioninputs.txtsilicafume.Text = Math.Round(formtoc.frmmixtureproportioninputs.silicafumecontent * convfactor_kgm3lbyd3, roundCC)
			End If
			If formtoc.frmmixtureproportioninputs.ultrafinecontent <> 0 Then
				formtoc.frmmixtureproportioninputs.txtultrafine.Text = Math.Round(formtoc.frmmixtureproportioninputs.ultrafinecontent * convfactor_kgm3lbyd3, roundCC)
			End If
		End With

		With formtoc.frmprecastpanelmixproportions
			' The precast panel mix follows the same rule as the main mixture: stored content
			' times the factor, one decimal place, and zero leaves the box unchanged.
			If formtoc.frmprecastpanelmixproportions.cementcontent <> 0 Then
				formtoc.frmprecastpanelmixproportions.txtcement.Text = Math.Round(formtoc.frmprecastpanelmixproportions.cementcontent * convfactor_kgm3lbyd3, roundCC)
			End If
			If formtoc.frmprecastpanelmixproportions.watercontent <> 0 Then
				formtoc.frmprecastpanelmixproportions.txtwater.Text = Math.Round(formtoc.frmprecastpanelmixproportions.watercontent * convfactor_kgm3lbyd3, roundCC)
			End If
			If formtoc.frmprecastpanelmixproportions.coarseaggregatecontent <> 0 Then
				formtoc.frmprecastpanelmixproportions.txtcoarseagg.Text = Math.Round(formtoc.frmprecastpanelmixproportions.coarseaggregatecontent * convfactor_kgm3lbyd3, roundCC)
			End If
			If formtoc.frmprecastpanelmixproportions.fineaggregatecontent <> 0 Then
				formtoc.frmprecastpanelmixproportions.txtfineagg.Text = Math.Round(formtoc.frmprecastpanelmixproportions.fineaggregatecontent * convfactor_kgm3lbyd3, roundCC)
			End If
			If formtoc.frmprecastpanelmixproportions.classccontent <> 0 Then
				formtoc.frmprecastpanelmixproportions.txtclassc.Text = Math.Round(formtoc.frmprecastpanelmixproportions.classccontent * convfactor_kgm3lbyd3, roundCC)
			End If
			If formtoc.frmprecastpanelmixproportions.classfcontent <> 0 Then
				formtoc.frmprecastpanelmixproportions.txtclassf.Text = Math.Round(formtoc.frmprecastpanelmixproportions.classfcontent * convfactor_kgm3lbyd3, roundCC)
			End If
			If formtoc.frmprecastpanelmixproportions.slagcontent <> 0 Then
				formtoc.frmprecastpanelmixproportions.txt120slag.Text = Math.Round(formtoc.frmprecastpanelmixproportions.slagcontent * convfactor_kgm3lbyd3, roundCC)
			End If
			If formtoc.frmprecastpanelmixproportions.silicafumecontent <> 0 Then
				formtoc.frmprecastpanelmixproportions.txtsilicafume.Text = Math.Round(formtoc.frmprecastpanelmixproportions.silicafumecontent * convfactor_kgm3lbyd3, roundCC)
			End If
			If formtoc.frmprecastpanelmixproportions.ultrafinecontent <> 0 Then
				formtoc.frmprecastpanelmixproportions.txtultrafine.Text = Math.Round(formtoc.frmprecastpanelmixproportions.ultrafinecontent * convfactor_kgm3lbyd3, roundCC)
			End If
		End With

		'Change deck and pavement surface forms
		changechloridesurfaceunits(e, False)

        With formtoc.frmtempinputs
            ' The ice amount uses the same mass-per-volume factor and one-place rounding as the
            ' mix quantities, and is skipped when zero.
            If formtoc.frmtempinputs.iceamount <> 0 Then
                formtoc.frmtempinputs.txticeamount.Text = Math.Round(formtoc.frmtempinputs.iceamount * convfactor_kgm3lbyd3, roundCC)
            End If
        End With

        'Height units
        If formtoc.frmrectangularcolumn.rectcoldepth <> 0 Then formtoc.frmrectangularcolumn.txtdepth.Text = Math.Round(formtoc.frmrectangularcolumn.rectcoldepth * convfactor_fttomtopixels, rounddigits)
		'Width units
		If formtoc.frmrectangularcolumn.rectcolwidth <> 0 Then formtoc.frmrectangularcolumn.txtwidth.Text = Math.Round(formtoc.frmrectangularcolumn.rectcolwidth * convfactor_fttomtopixels, rounddigits)


		'Height units
		If formtoc.frmrectangularfooting.rectfootdepth <> 0 Then formtoc.frmrectangularfooting.txtdepth.Text = Math.Round(formtoc.frmrectangularfooting.rectfootdepth * convfactor_fttomtopixels, rounddigits)
		'Width units
		If formtoc.frmrectangularfooting.rectfootwidth <> 0 Then formtoc.frmrectangularfooting.txtwidth.Text = Math.Round(formtoc.frmrectangularfooting.rectfootwidth * convfactor_fttomtopixels, rounddigits)
		'Length Units
		If formtoc.frmrectangularfooting.rectfootlength <> 0 Then formtoc.frmrectangularfooting.txtlength.Text = Math.Round(formtoc.frmrectangularfooting.rectfootlength * convfactor_fttomtopixels, rounddigits)

		'Depth units
		If formtoc.frmpartiallysubmerged.partsubdepth <> 0 Then formtoc.frmpartiallysubmerged.txtdepth.Text = Math.Round(formtoc.frmpartiallysubmerged.partsubdepth * convfactor_fttomtopixels, rounddigits)
		'WaterDepth units
		If formtoc.frmpartiallysubmerged.partsubwaterdepth <> 0 Then formtoc.frmpartiallysubmerged.txtwaterdepth.Text = Math.Round(formtoc.frmpartiallysubmerged.partsubwaterdepth * convfactor_fttomtopixels, rounddigits)
		'Width Units
		If formtoc.frmpartiallysubmerged.partsubwidth <> 0 Then formtoc.frmpartiallysubmerged.txtwidth.Text = Math.Round(formtoc.frmpartiallysubmerged.partsubwidth * convfactor_fttomtopixels, rounddigits)
		'Length Unit
		If formtoc.frmpartiallysubmerged.partsublength <> 0 Then formtoc.frmpartiallysubmerged.txtlength.Text = Math.Round(formtoc.frmpartiallysubmerged.partsublength * convfactor_fttomtopixels, rounddigits)

		'Height Units
		If formtoc.frmrectangularcap.rectcapdepth <> 0 Then formtoc.frmrectangularcap.txtdepth.Text = Math.Round(formtoc.frmrectangularcap.rectcapdepth * convfactor_fttomtopixels, rounddigits)
		'Width Unit
		If formtoc.frmrectangularcap.rectcapwidth <> 0 Then formtoc.frmrectangularcap.txtwidth.Text = Math.Round(formtoc.frmrectangularcap.rectcapwidth * convfactor_fttomtopixels, rounddigits)

		'Height Units
		If formtoc.frmTshapedcap.Tshapeheight <> 0 Then formtoc.frmTshapedcap.txtdepth.Text = Math.Round(formtoc.frmTshapedcap.Tshapeheight * convfactor_fttomtopixels, rounddigits)
		'Seat Height Units
		If formtoc.frmTshapedcap.Tshapeseatheight <> 0 Then formtoc.frmTshapedcap.txtseatheight.Text = Math.Round(formtoc.frmTshapedcap.Tshapeseatheight * convfactor_fttomtopixels, rounddigits)
		'Top Width Units
		If formtoc.frmTshapedcap.Tshapetopwidth <> 0 Then formtoc.frmTshapedcap.txttopwidth.Text = Math.Round(formtoc.frmTshapedcap.Tshapetopwidth * convfactor_fttomtopixels, rounddigits)
		'Width Unit
		If formtoc.frmTshapedcap.Tshapewidth <> 0 Then formtoc.frmTshapedcap.txtwidth.Text = Math.Round(formtoc.frmTshapedcap.Tshapewidth * convfactor_fttomtopixels, rounddigits)

		'Diameter unit
		If formtoc.frmcircularcolumn.circcolumndiameter <> 0 Then formtoc.frmcircularcolumn.txtdiameter.Text = Math.Round(formtoc.frmcircularcolumn.circcolumndiameter * convfactor_fttomtopixels, rounddigits)

		'analysis engine factors
		If formtoc.frmGeneral.unittype = 0 Then 'english
			' The branch is chosen by formtoc.frmGeneral.unittype, not by e. The labels are set
			' first, then the CTE, specific heat and conductivity values and bounds are rescaled.
			formtoc.frmmaterialinputs.lblCTEunits.Text = "10^-6/°F"
			formtoc.frmmaterialinputs.lblkunits.Text = "BTU/hr/ft/°F"
			formtoc.frmmaterialinputs.lblCpunits.Text = "BTU/lb/°F"

			' These are the reciprocals of the metric factors: 1/1.7296 for conductivity and
			' 1/4186.8 for specific heat.
			Dim convfactor_JsmK_BTUhrftF As Double = 0.5781759824
			Dim convfactor_JkgK_BTUlbF As Double = 0.0002388458966
			' The expansion coefficient per °C is divided by 1.8 to give a value per °F, e.g. 9.9
			' becomes 5.5. No bounds are changed for it here.
			formtoc.frmmaterialinputs.nudCTE.Value = Convert.ToDouble(formtoc.frmmaterialinputs.nudCTE.Value) / 1.8

			' Floors are lowered before any value changes: 400 J/kg/°C becomes 0.0955 and 0.001
			' W/m/°C becomes 0.000578.
			formtoc.frmmaterialinputs.nudaggregateCp.Minimum = 400 * convfactor_JkgK_BTUlbF
			formtoc.frmmaterialinputs.nudconcretek.Minimum = 0.001 * convfactor_JsmK_BTUhrftF

			' The value is converted only when its converted form lies strictly between the
			' current Maximum and the new Minimum. A value outside that band keeps its unconverted
			' number.
			If Convert.ToDouble(formtoc.frmmaterialinputs.nudconcretek.Value) * convfactor_JsmK_BTUhrftF < Convert.ToDouble(formtoc.frmmaterialinputs.nudconcretek.Maximum) And Convert.ToDouble(formtoc.frmmaterialinputs.nudconcretek.Value) * convfactor_JsmK_BTUhrftF > Convert.ToDouble(formtoc.frmmaterialinputs.nudconcretek.Minimum) Then _
  formtoc.frmmaterialinputs.nudconcretek.Value = Convert.ToDouble(formtoc.frmmaterialinputs.nudconcretek.Value) * convfactor_JsmK_BTUhrftF

			If Convert.ToDouble(formtoc.frmmaterialinputs.nudaggregateCp.Value) * convfactor_JkgK_BTUlbF < Convert.ToDouble(formtoc.frmmaterialinputs.nudaggregateCp.Maximum) And Convert.ToDouble(formtoc.frmmaterialinputs.nudaggregateCp.Value) * convfactor_JkgK_BTUlbF > Convert.ToDouble(formtoc.frmmaterialinputs.nudaggregateCp.Minimum) Then _
formtoc.frmmaterialinputs.nudaggregateCp.Value = Convert.ToDouble(formtoc.frmmaterialinputs.nudaggregateCp.Value) * convfactor_JkgK_BTUlbF
			' Ceilings are cut last, after the values are already in English units: 1300 becomes
			' 0.3105 and 5 becomes 2.891.
			formtoc.frmmaterialinputs.nudaggregateCp.Maximum = 1300 * convfactor_JkgK_BTUlbF
			formtoc.frmmaterialinputs.nudconcretek.Maximum = 5 * convfactor_JsmK_BTUhrftF

		Else 'metric
			formtoc.frmmaterialinputs.lblCTEunits.Text = "10^-6/°C"
			formtoc.frmmaterialinputs.lblkunits.Text = "W/m/°C"
			formtoc.frmmaterialinputs.lblCpunits.Text = "J/kg/°C"

			' Metric factors, e.g. 1.5 BTU/hr/ft/°F × 1.7296 gives 2.594 W/m/°C, and 0.22
			' BTU/lb/°F × 4186.8 gives 921.1 J/kg/°C.
			Dim convfactor_JsmK_BTUhrftF As Double = 1.729577206
			Dim convfactor_JkgK_BTUlbF As Double = 4186.8
			' Ceilings go up to their metric limits before the values grow, so the in-range checks
			' below compare against 1300 and 5.
			formtoc.frmmaterialinputs.nudaggregateCp.Maximum = 1300
			formtoc.frmmaterialinputs.nudconcretek.Maximum = 5
			' Conductivity is converted only if the result falls strictly inside the current
			' bounds. Otherwise the old number is kept.
			If Convert.ToDouble(formtoc.frmmaterialinputs.nudconcretek.Value) * convfactor_JsmK_BTUhrftF < Convert.ToDouble(formtoc.frmmaterialinputs.nudconcretek.Maximum) And Convert.ToDouble(formtoc.frmmaterialinputs.nudconcretek.Value) * convfactor_JsmK_BTUhrftF > Convert.ToDouble(formtoc.frmmaterialinputs.nudconcretek.Minimum) Then _
 formtoc.frmmaterialinputs.nudconcretek.Value = Convert.ToDouble(formtoc.frmmaterialinputs.nudconcretek.Value) * convfactor_JsmK_BTUhrftF
			' CTE per °F times 1.8 gives CTE per °C, e.g. 5.5 becomes 9.9.
			formtoc.frmmaterialinputs.nudCTE.Value = Convert.ToDouble(formtoc.frmmaterialinputs.nudCTE.Value) * 1.8

			If Convert.ToDouble(formtoc.frmmaterialinputs.nudaggregateCp.Value) * convfactor_JkgK_BTUlbF < Convert.ToDouble(formtoc.frmmaterialinputs.nudaggregateCp.Maximum) And Convert.ToDouble(formtoc.frmmaterialinputs.nudaggregateCp.Value) * convfactor_JkgK_BTUlbF > Convert.ToDouble(formtoc.frmmaterialinputs.nudaggregateCp.Minimum) Then _
formtoc.frmmaterialinputs.nudaggregateCp.Value = Convert.ToDouble(formtoc.frmmaterialinputs.nudaggregateCp.Value) * convfactor_JkgK_BTUlbF
			' Floors are raised last, after the values have grown. Raising them first would pull a
			' still-English value up to 400 or 0.001 before conversion.
			formtoc.frmmaterialinputs.nudaggregateCp.Minimum = 400
			formtoc.frmmaterialinputs.nudconcretek.Minimum = 0.001D
		End If

		'Construction Inputs Tab
		If formtoc.frmconstructioninputs.formbottomthick <> 0 Then formtoc.frmconstructioninputs.txtprecastformthickness.Text = Math.Round(formtoc.frmconstructioninputs.formbottomthick * convfactor_fttomtopixels, rounddigits)
	End Sub
#End Region
End Class
