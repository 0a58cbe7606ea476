' Writes the project's inputs from the material, mechanical, construction, temperature,
' environment and corrosion forms to file number 3, one value per PrintLine, and runs the routines
' that read a version-1 file back in. Each save routine reads straight from its form's controls
' and public fields, so those forms must hold current data, and file 3 must already be open for
' output. The order of lines is the file layout: adding, removing or moving any value shifts every
' later value for a reader taking lines in sequence. Several blocks depend on checkboxes or on
' counts held in form state, so the file's length varies with the inputs.
Option Strict Off
Option Explicit On

Imports System.Math

Partial Public Class formtoc
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Writes the material form's cement choice, chemistry, mineral phases, hydration parameters,
	''' aggregate selections and percentages, and thermal settings as one fixed-length block.
	''' </summary>
	Private Sub savematerialinputs()
		'for opening files
		PrintLine(3, frmmaterialinputs.cbocementtype.Text)
		PrintLine(3, frmmaterialinputs.nudCO2.Value)
        ' Both manual flags and every composition value are written whatever the flags are, so the
        ' line count does not depend on these checkboxes.
        PrintLine(3, frmmaterialinputs.cbomanualcement.Checked)
		PrintLine(3, frmmaterialinputs.cbomanualhydration.Checked)
		Call PrintLine(3, frmmaterialinputs.C3S)
		Call PrintLine(3, frmmaterialinputs.C2S)
		Call PrintLine(3, frmmaterialinputs.C3A)
		Call PrintLine(3, frmmaterialinputs.C4AF)
		Call PrintLine(3, frmmaterialinputs.freeCaO)
		Call PrintLine(3, frmmaterialinputs.SO3)
		Call PrintLine(3, frmmaterialinputs.MgO)
        Call PrintLine(3, frmmaterialinputs.blaine)
		Call PrintLine(3, frmmaterialinputs.Na2O)
		Call PrintLine(3, frmmaterialinputs.K2O)
		PrintLine(3, frmmaterialinputs.alite)
		PrintLine(3, frmmaterialinputs.belite)
		PrintLine(3, frmmaterialinputs.aluminate)
		PrintLine(3, frmmaterialinputs.ferrite)
		PrintLine(3, frmmaterialinputs.gypsum)
		PrintLine(3, frmmaterialinputs.bassanite)
		PrintLine(3, frmmaterialinputs.anhydrite)
		PrintLine(3, frmmaterialinputs.periclase)
        PrintLine(3, frmmaterialinputs.arcanite)
		PrintLine(3, frmmaterialinputs.calcite)
		PrintLine(3, frmmaterialinputs.actenergy)
		PrintLine(3, frmmaterialinputs.tau)
		PrintLine(3, frmmaterialinputs.beta)
		PrintLine(3, frmmaterialinputs.alpha)
		PrintLine(3, frmmaterialinputs.hu)
		
		' All three coarse and both fine aggregate names are written even when the count boxes
		' written just after select fewer, which keeps this block a fixed length.
		PrintLine(3, frmmaterialinputs.cbocoarseaggtype.Text)
		PrintLine(3, frmmaterialinputs.cbosecondcoarseagg.Text)
		PrintLine(3, frmmaterialinputs.cbothirdcoarseagg.Text)
		
		PrintLine(3, frmmaterialinputs.cbofineaggtype.Text)
		PrintLine(3, frmmaterialinputs.cbosecondfineagg.Text)
		
		
		PrintLine(3, frmmaterialinputs.cbonumcoarseagg.Text)
		PrintLine(3, frmmaterialinputs.cbonumfineagg.Text)
		
		' All five percentages are written whatever the aggregate counts are, so unused slots
		' still take a line each.
		PrintLine(3, frmmaterialinputs.nudfirstcoarsepercent.Value)
		PrintLine(3, frmmaterialinputs.nudsecondcoarsepercent.Value)
		PrintLine(3, frmmaterialinputs.nudthirdcoarsepercent.Value)
		PrintLine(3, frmmaterialinputs.nudfirstfinepercent.Value)
		PrintLine(3, frmmaterialinputs.nudsecondfinepercent.Value)
        PrintLine(3, frmmaterialinputs.chkmanualCTE.Checked)
        PrintLine(3, frmmaterialinputs.nudCTE.Value)
        PrintLine(3, frmmaterialinputs.nudconcretek.Value)
        PrintLine(3, frmmaterialinputs.nudaggregateCp.Value)

	End Sub

    Private Sub savemechanicalproperties()
        ' The radio state goes first because it decides whether the next two lines exist. When it
        ' is checked, the two equivalent-age values are skipped and the block is two lines
        ' shorter.
        PrintLine(3, frmmechanicalproperties.radnursesaul.Checked)
        If frmmechanicalproperties.radnursesaul.Checked = True Then

        Else
            PrintLine(3, frmmechanicalproperties.equivageQ)

            PrintLine(3, frmmechanicalproperties.equivageTr)
        End If
        PrintLine(3, frmmechanicalproperties.a)
        Call PrintLine(3, frmmechanicalproperties.b)
        PrintLine(3, frmmechanicalproperties.chkcalculatethermalstresses.Checked)

        PrintLine(3, frmmechanicalproperties.chkmanualEmod.Checked)

        PrintLine(3, frmmechanicalproperties.chkmanualsplittingtensile.Checked)
        Call PrintLine(3, frmmechanicalproperties.chkmanualLLM.Checked)

        ' From here on every value is written whatever the manual checkboxes above are set to.
        PrintLine(3, frmmechanicalproperties.nudfult.Value)
        PrintLine(3, frmmechanicalproperties.nudtaus.Value)
        PrintLine(3, frmmechanicalproperties.nudbetas.Value)

        PrintLine(3, frmmechanicalproperties.nudEmodcoeff.Value)
        Call PrintLine(3, frmmechanicalproperties.nudEmodexp.Value)

        PrintLine(3, frmmechanicalproperties.nudftcoeff.Value)
        Call PrintLine(3, frmmechanicalproperties.nudftexp.Value)

        PrintLine(3, frmmechanicalproperties.nuddeltat0.Value)
        Call PrintLine(3, frmmechanicalproperties.nuddeltat1.Value)

        PrintLine(3, frmmechanicalproperties.nuda1min.Value)
        Call PrintLine(3, frmmechanicalproperties.nuda1max.Value)
        PrintLine(3, frmmechanicalproperties.nudta1.Value)
        Call PrintLine(3, frmmechanicalproperties.nudna1.Value)

        PrintLine(3, frmmechanicalproperties.nuda2min.Value)
        Call PrintLine(3, frmmechanicalproperties.nuda2max.Value)
        PrintLine(3, frmmechanicalproperties.nudta2.Value)
        Call PrintLine(3, frmmechanicalproperties.nudna2.Value)

        PrintLine(3, frmmechanicalproperties.nudtempadjfactor.Value)
    End Sub

    ''' <summary>
    ''' Writes the construction form's values. None is conditional, so this block always has the
    ''' same number of lines.
    ''' </summary>
    Private Sub saveconstructioninputs()
		
		PrintLine(3, frmconstructioninputs.cboformcolor.Text)
		PrintLine(3, frmconstructioninputs.cboformtype.Text)
		Call PrintLine(3, frmconstructioninputs.removalage)
		PrintLine(3, frmconstructioninputs.nudrvalue.Value)
		PrintLine(3, frmconstructioninputs.nudformRvalue.Value)
		PrintLine(3, frmconstructioninputs.radconstituenttemperatures.Checked)
		PrintLine(3, frmconstructioninputs.radambienttemperature.Checked)
		PrintLine(3, frmconstructioninputs.radmanualplacement.Checked)
		PrintLine(3, frmconstructioninputs.placementtemp)
		PrintLine(3, frmconstructioninputs.extwatertemp)
		PrintLine(3, frmconstructioninputs.extsoiltemp)
        PrintLine(3, frmconstructioninputs.chkblackplastic.Checked)
        PrintLine(3, frmconstructioninputs.chkclearplastic.Checked)
		PrintLine(3, frmconstructioninputs.chkcure.Checked)
        PrintLine(3, frmconstructioninputs.chkwetblanket.Checked)
        PrintLine(3, frmconstructioninputs.delay)
        PrintLine(3, frmconstructioninputs.cbosubbase.Text)
        PrintLine(3, frmconstructioninputs.blanketcuretime)

        PrintLine(3, frmconstructioninputs.chkfootblackplastic.Checked)
        PrintLine(3, frmconstructioninputs.chkfootclear.Checked)
		
		PrintLine(3, frmconstructioninputs.cbocapbottom.Text)
		PrintLine(3, frmconstructioninputs.chkdepthformliner.Checked)
		PrintLine(3, frmconstructioninputs.chkwidthformliner.Checked)
		PrintLine(3, frmconstructioninputs.formbottomthick)
		PrintLine(3, frmconstructioninputs.chkfootingsidesshaded.Checked)

        PrintLine(3, frmconstructioninputs.nudsealslabage.Value)
        PrintLine(3, frmconstructioninputs.cbopavementcure.Text)
        PrintLine(3, frmconstructioninputs.nudapplicationrate.Value)
        PrintLine(3, frmconstructioninputs.nudtimedelay.Value)
        PrintLine(3, frmconstructioninputs.nudcureremoval.Value)
        PrintLine(3, frmconstructioninputs.cbocuremethodcolor.Text)
        PrintLine(3, frmconstructioninputs.chkwhitebridgeplastic.Checked)
        PrintLine(3, frmconstructioninputs.chkblackbridgeplastic.Checked)
        PrintLine(3, frmconstructioninputs.nudbridgeblankettime.Value)
        PrintLine(3, frmconstructioninputs.nudblanketremovalage.Value)
        PrintLine(3, frmconstructioninputs.nudconcremovalage.Value)
        ' The precast subbase text is written on two consecutive lines, so the layout holds two
        ' slots for it.
        PrintLine(3, frmconstructioninputs.cboprecastsubbase.Text)
        PrintLine(3, frmconstructioninputs.cboprecastsubbase.Text)
        PrintLine(3, frmconstructioninputs.chkprecastwhiteplastic.Checked)
        PrintLine(3, frmconstructioninputs.chkprecastblackplastic.Checked)
        PrintLine(3, frmconstructioninputs.chkprecastblanket.Checked)
        PrintLine(3, frmconstructioninputs.chkcureonsides.Checked)
        PrintLine(3, frmconstructioninputs.nudprecastcuretime.Value)
	End Sub
	
	''' <summary>
	''' Writes the nine constituent temperature, ice, moisture and absorption values in a fixed
	''' order.
	''' </summary>
	Private Sub savetempinputs()
		'for opening files
		PrintLine(3, frmtempinputs.cementtemp)
		PrintLine(3, frmtempinputs.watertemp)
		PrintLine(3, frmtempinputs.iceamount)
		PrintLine(3, frmtempinputs.coarsetemp)
		PrintLine(3, frmtempinputs.finetemp)
		PrintLine(3, frmtempinputs.coarsepercentmoist)
		PrintLine(3, frmtempinputs.finepercentmoist)
		PrintLine(3, frmtempinputs.coarseabsorption)
		PrintLine(3, frmtempinputs.fineabsorption)
	End Sub
	
	''' <summary>
	''' Writes the five manual-weather flags, then a per-day block for each manual series that is
	''' on, then the yearly temperature points. Which blocks appear depends on the flags written
	''' first.
	''' </summary>
	Private Sub saveenvironmentinputs()
		
		Dim modelDay, yearJ As Integer
		PrintLine(3, frmenvironment.chkmanualtemp.Checked)
		PrintLine(3, frmenvironment.chkmanualhumidity.Checked)
		PrintLine(3, frmenvironment.chkmanualwind.Checked)
		PrintLine(3, frmenvironment.chkmanualcloud.Checked)
		PrintLine(3, frmenvironment.chkmanualyearlytemp.Checked)
		
		Dim oldweatherchange As Boolean
		' The current changeweather value is kept here and restored after the per-day blocks, so
		' the save leaves it as it found it.
		oldweatherchange = frmenvironment.changeweather
		frmenvironment.changeweather = False
		Dim temptypeconstant As Double
		Dim temptypeadd As Double
		Dim windtypeconstant As Double
		If frmGeneral.unittype = 1 Then
			temptypeadd = 32
			temptypeconstant = 1.8
			windtypeconstant = 2.23694
		Else
			temptypeadd = 0
			temptypeconstant = 1
			windtypeconstant = 1
		End If
		
		'assume minandmaxhumids, yeartemp gotten previously
		'with openproject(), but doing anyway
		Call frmenvironment.gettempdatafromdatatable()
		' These refresh calls run before any loop below that writes newminandmaxes or clouddata.
		Call frmenvironment.gethumiditydatafromdatatable()
		Call frmenvironment.getclouddatafromdatatable()
		Call frmenvironment.getwinddatafromdatatable()
		
		
		' Temperature (first index 1) and humidity (first index 2) each write a minimum (last
		' index 0) and a maximum (last index 1) per model day. With days = 3, each block adds 6
		' lines.
		If frmenvironment.chkmanualtemp.Checked = True Then
			' The range 0 To days - 1 covers exactly days entries. When days is 0, nothing is
			' written.
			For modelDay = 0 To frmenvironment.days - 1
				With frmenvironment
					PrintLine(3, .newminandmaxes(1, modelDay, 0))
                    PrintLine(3, .newminandmaxes(1, modelDay, 1))
				End With 'frmenvironment
			Next modelDay
		End If
		
		If frmenvironment.chkmanualhumidity.Checked = True Then
			For modelDay = 0 To frmenvironment.days - 1
				With frmenvironment
                    PrintLine(3, .newminandmaxes(2, modelDay, 0))
					PrintLine(3, .newminandmaxes(2, modelDay, 1))
				End With 'frmenvironment
			Next modelDay
		End If
		
		' Wind writes only last index 0, one line per day. With days = 3 that is 3 lines.
		If frmenvironment.chkmanualwind.Checked = True Then
			For modelDay = 0 To frmenvironment.days - 1
				With frmenvironment
                    PrintLine(3, .newminandmaxes(3, modelDay, 0))
				End With
			Next modelDay
		End If
		
		' Cloud cover writes one clouddata value per model day.
		If frmenvironment.chkmanualcloud.Checked = True Then
			Call frmenvironment.getclouddatafromdatatable()
			
			For modelDay = 0 To frmenvironment.days - 1
				With frmenvironment
					
                    PrintLine(3, .clouddata(modelDay))
					
				End With
			Next modelDay
		End If
		frmenvironment.changeweather = oldweatherchange
		
		' The points-per-year text is written whether or not manual yearly temperature is on.
		PrintLine(3, frmenvironment.cbotemppointsperyear.Text)
		
		Dim temppointsperyear As Integer
		If frmenvironment.chkmanualyearlytemp.Checked = True Then
            ' Only these four texts set a count. Any other text leaves temppointsperyear at 0, and
            ' the loop below still writes one value, Tconc(1, 0).
            Select Case frmenvironment.cbotemppointsperyear.Text
                Case "12"
                    temppointsperyear = 12
                Case "24"
                    temppointsperyear = 24
                Case "52"
                    temppointsperyear = 52
                Case "365"
                    temppointsperyear = 365
            End Select
			
			Call frmenvironment.getyeartempdatafromdatatable()
			
			'frmenvironment assumed open
			For yearJ = 0 To temppointsperyear
				
					' The loop bound is inclusive, so 12 points per year write 13 values, Tconc(1,
					' 0) through Tconc(1, 12).
					PrintLine(3, frmenvironment.Tconc(1, yearJ))
					
			Next yearJ
		End If
		
	End Sub
	
	''' <summary>
	''' Writes corrosion settings, an initial chloride profile for some member shapes, and the
	''' barrier and inhibitor choices.
	''' </summary>
	Private Sub savecorrosioninputs()
        ' The manual chloride threshold flag is written on two consecutive lines, so the layout
        ' holds it twice.
        PrintLine(3, frmcorrosioninputs.chkmanualClthresshold.Checked)
        PrintLine(3, frmcorrosioninputs.chkmanualClthresshold.Checked)
        PrintLine(3, frmcorrosioninputs.chkmanualprecastpaneldiffusion.Checked)
        PrintLine(3, frmcorrosioninputs.chkmanualcastinplaceDiffusion.Checked)
		PrintLine(3, frmcorrosioninputs.nudtopD.Value)
		PrintLine(3, frmcorrosioninputs.nudtopm.Value)
		PrintLine(3, frmcorrosioninputs.nudbottomD.Value)
		PrintLine(3, frmcorrosioninputs.nudbottomm.Value)
		PrintLine(3, frmcorrosioninputs.cbotypetopmatsteel.Text)
		PrintLine(3, frmcorrosioninputs.cbotypebottommatsteel.Text)
		PrintLine(3, frmcorrosioninputs.nudtopClthresshold.Value)
		PrintLine(3, frmcorrosioninputs.nudbottomClthresshold.Value)
		PrintLine(3, frmcorrosioninputs.nudprecastage.Value)
		PrintLine(3, frmcorrosioninputs.nudagefirstexposure.Value)
		PrintLine(3, frmcorrosioninputs.chkmanualinitialCl.Checked)
		PrintLine(3, frmcorrosioninputs.chkexistingstructure.Checked)
		PrintLine(3, frmcorrosioninputs.nudintervaldepth.Value)
		PrintLine(3, frmcorrosioninputs.nudexistingstructureage.Value)
		
		Dim intervalI As Integer
		' The initial chloride profile is written only for shape choices 7 through 10. The choice
		' itself is not among this routine's lines, so a reader must know the shape to know
		' whether this block is present.
		If (frmshape.Choice = 7 Or frmshape.Choice = 8 Or frmshape.Choice = 9 Or frmshape.Choice = 10) Then
			Call frmcorrosioninputs.getinitialCldatafromdatatable()
			' The bound is inclusive. With numinitialdepthintervals = 4, five values are written,
			' initialCl(1, 0) through initialCl(1, 4).
			For intervalI = 0 To frmcorrosioninputs.numinitialdepthintervals
                PrintLine(3, frmcorrosioninputs.initialCl(1, intervalI))
            Next intervalI
		End If
		
		' Each radio button in a group gets its own line, rather than one line naming the selected
		' option.
		PrintLine(3, frmcorrosioninputs.radnobarrier.Checked)
		PrintLine(3, frmcorrosioninputs.radmembrane.Checked)
		PrintLine(3, frmcorrosioninputs.radsealer.Checked)
        PrintLine(3, frmcorrosioninputs.cboexposureclass.Text)
		PrintLine(3, frmcorrosioninputs.nudsteelcover.Value)
		PrintLine(3, frmcorrosioninputs.radnocorrosioninhibitor.Checked)
		PrintLine(3, frmcorrosioninputs.radCNI.Checked)
		PrintLine(3, frmcorrosioninputs.radaminesandesters.Checked)
        PrintLine(3, frmcorrosioninputs.nudCNIdose.Value)
    End Sub
	
	''' <summary>
	''' Loads a version-1 file by calling the open routines in a fixed sequence: general, member
	''' shape, mixture proportions, frmaci211 inputs, material properties, construction, temperature
	''' and environment.
	''' </summary>
	Public Sub openfileversion1()
		
        Call opengeneralinputsversion1_0_4()
        Call openmembershapeinputsversion1_0_4()
		Call openmixtureproportioninputsversion1_0_4()
		Call openfrmaci211inputsversion1_0_4()
        Call openmaterialpropertiesinputsversion1()
		Call openconstructioninputsversion1_0_4()
		Call opentempinputsversion1_0_4()
		Call openenvironmentinputsversion1()
			
        ' The save button is enabled and shown only when no file has been opened before. Setting
        ' filebeenopened afterwards makes later opens skip this step.
        If frmGeneral.filebeenopened = False Then
            ToolBarButtonSave.Enabled = True
            ToolBarButtonSave.Visible = True
        End If
        frmGeneral.filebeenopened = True
		
	End Sub
	
End Class
