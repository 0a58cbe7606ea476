Partial Public Class formDefaultValues
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Inverse of trueorfalse2: only the exact text "True" gives True.
    ''' </summary>
    Function trueorfalse(ByVal text As String) As Boolean
        Return text = "True"
    End Function

    ''' <summary>
    ''' Inverse of loadmemberdefaultvalues: the form shows feet, and a metric default is stored in
    ''' metres. Runs after setgeneraldefaults, so defunittype is the unit system just chosen.
    ''' </summary>
    Sub setmemberdefaults()
        Dim flngformatconversion As Double
        ' The form values are divided by this factor. With unit type 1 they are kept as they are;
        ' otherwise feet become metres, so 10 ft / 3.2808 gives 3.048 m.
        If formtoc.frmGeneral.defunittype = 1 Then
            flngformatconversion = 1
        Else
            flngformatconversion = 3.280839895013123
        End If
        With formtoc.frmGeneral
            ' Text that matches none of the six cases leaves defChoice as it was.
            Select Case cboshape.Text
                Case "Rectangular Column" : .defChoice = 1
                Case "Rectangular Footing" : .defChoice = 2
                Case "Part Submerged Rect. Footing" : .defChoice = 3
                Case "Rectangular Cap" : .defChoice = 4
                Case "T-Shaped Cap" : .defChoice = 5
                Case "Circular Column" : .defChoice = 6
            End Select
            ' Submerged and soil flags come from combo texts through trueorfalse, so any text
            ' other than "True" stores False.
            .deffrmrectangularcolumnchksubmergedChecked = trueorfalse(cborectcolsubmerged.Text)
            .deffrmrectangularcolumnrectcolwidth = Convert.ToDouble(nudrectcolwidth.Value) / flngformatconversion
            .deffrmrectangularcolumnrectcoldepth = Convert.ToDouble(nudrectcoldepth.Value) / flngformatconversion

            .deffrmrectangularfootingchksoilChecked = trueorfalse(cborectfootsoil.Text)
            .deffrmrectangularfootingchksubmergedChecked = trueorfalse(cborectfootsubmerged.Text)
            .deffrmrectangularfootingrectfootwidth = Convert.ToDouble(nudrectfootwidth.Value) / flngformatconversion
            .deffrmrectangularfootingrectfootdepth = Convert.ToDouble(nudrectfootdepth.Value) / flngformatconversion
            .deffrmrectangularfootingrectfootlength = Convert.ToDouble(nudrectfootlength.Value) / flngformatconversion
            ' The number of dimensions is stored as the combo text, with no conversion.
            .deffrmrectangularfootingnumberdimensions = cborectfootdimensions.Text

            .deffrmpartiallysubmergedchksoilChecked = trueorfalse(cbopartsubsoil.Text)
            .deffrmpartiallysubmergedpartsubwidth = Convert.ToDouble(nudpartsubwidth.Value) / flngformatconversion
            .deffrmpartiallysubmergedpartsubdepth = Convert.ToDouble(nudpartsubdepth.Value) / flngformatconversion
            .deffrmpartiallysubmergedpartsubwaterdepth = Convert.ToDouble(nudpartsubwaterdepth.Value) / flngformatconversion
            .deffrmpartiallysubmergedpartsublength = Convert.ToDouble(nudpartsublength.Value) / flngformatconversion
            .deffrmpartiallysubmergedpartsubnumberdimensions = cbopartsubdimensions.Text

            .deffrmTshapedcapTshapewidth = Convert.ToDouble(nudtshapedwidth.Value) / flngformatconversion
            .deffrmTshapedcapTshapeheight = Convert.ToDouble(nudtshapedheight.Value) / flngformatconversion
            .deffrmTshapedcapTshapetopwidth = Convert.ToDouble(nudtshapedtopwidth.Value) / flngformatconversion
            .deffrmTshapedcapTshapeseatheight = Convert.ToDouble(nudtshapedcorbelheight.Value) / flngformatconversion

            .deffrmrectangularcaprectcapwidth = Convert.ToDouble(nudrectcapwidth.Value) / flngformatconversion
            .deffrmrectangularcaprectcapdepth = Convert.ToDouble(nudrectcapdepth.Value) / flngformatconversion
            ' The dolphin flag is read from a checkbox rather than from a True/False combo.
            .deffrmrectangularcapchkdolphin = chkdolphin.Checked

            .deffrmcircularcolumnchksubmergedChecked = trueorfalse(cbocirccolsubmerged.Text)
            .deffrmcircularcolumnchksoilchecked = trueorfalse(cbodrilledshaft.Text)
            .deffrmcircularcolumncirccolumndiameter = Convert.ToDouble(nudcirccoldiameter.Value) / flngformatconversion
        End With
    End Sub

    ''' <summary>
    ''' Inverse of setconstructioninputs: temperatures are shown in °F and R-values per the form's
    ''' units, converted back from the stored unit system.
    ''' </summary>
    Sub loadconstructioninputs()
        Dim unitF As Single
        Dim unitC As Integer
        Dim cal As Integer
        ' With unit type 1 the stored values are shown as they are. Otherwise °C becomes °F (20 °C
        ' gives 68.0) and the R-value is multiplied by 6.
        If formtoc.frmGeneral.defunittype = 1 Then
            unitF = 1
            unitC = 0
            cal = 1
        Else
            unitF = 1.8
            unitC = 32
            cal = 6
        End If
        With formtoc.frmGeneral
            ' Three separate flags pick the combo text. If more than one is set, the last matching
            ' one wins; if none is set, the combo keeps its current text.
            If .deffrmconstructioninputsradmanualtemp Then cbofreshconcretetemperature.Text = "User Defined"
            If .deffrmconstructioninputsradconstituenttemp Then cbofreshconcretetemperature.Text = "Constituent Materials"
            If .deffrmconstructioninputsradambienttemp Then cbofreshconcretetemperature.Text = "Ambient Temperature"
            ' Value takes a Decimal. A rounded result outside the control's Minimum and Maximum
            ' raises ArgumentOutOfRangeException and stops the load at this control.
            nudplacementtemp.Value = Math.Round(.deffrmconstructioninputsplacementtemp * unitF + unitC, 1)
            cboformtype.Text = .deffrmconstructioninputscboformtypeText
            cboformcolor.Text = .deffrmconstructioninputscboformcolorText
            nudwatertemp.Value = Math.Round(.deffrmconstructioninputsextwatertemp * unitF + unitC, 1)
            nudsoiltemp.Value = Math.Round(.deffrmconstructioninputsextsoiltemp * unitF + unitC, 1)
            ' trueorfalse2 turns each stored Boolean back into the combo text that trueorfalse
            ' reads.
            cbowhitecure.Text = trueorfalse2(.deffrmconstructioninputschkwhitecure)
            cbowetblanket.Text = trueorfalse2(.deffrmconstructioninputschkwetblanket)
            cboblackplastic.Text = trueorfalse2(.deffrmconstructioninputschkblackplastic)
            cbowhiteplastic.Text = trueorfalse2(.deffrmconstructioninputschkwhiteplastic)
            cbosubbase.Text = .deffrmconstructioninputscbosubbaseText
            cbocapbottom.Text = .deffrmconstructioninputscbocapbottomText
            ' Delays, blanket times, removal ages and form thickness are copied without unit
            ' conversion.
            nudtimebetween.Value = .deffrmconstructioninputstxtdelay
            nudblankettime.Value = .deffrmconstructioninputstxtblankettime
            nudformremovalage.Value = .deffrmconstructioninputstxtremovalage
            nudprecastformthickness.Value = .deffrmconstructioninputstxtformthickness
            cbowhiteplasticwithtopblanket.Text = trueorfalse2(.deffrmconstructioninputschkwhiteplasticwithtopblanket)
            cboblackplasticwithtopblanket.Text = trueorfalse2(.deffrmconstructioninputschkblackplasticwithtopblanket)
            cboformlinerwidth.Text = trueorfalse2(.deffrmconstructioninputschkformlinerwidth)
            cboformlinerdepth.Text = trueorfalse2(.deffrmconstructioninputschkformlinerdepth)
            ' The R-value is scaled and rounded to 2 places, so 0.5 stored is shown as 3.00 for a
            ' metric default.
            nudrvalue.Value = Math.Round(.deffrmconstructioninputsnudrvalue * cal, 2)
            cbofootingsidesshaded.Text = trueorfalse2(.deffrmconstructioninputschkfootingsidesshaded)
            bridgeblackplastic.Text = trueorfalse2(.deffrmconstructioninputschkblackbridgeplastic)
            bridgewhiteplastic.Text = trueorfalse2(.deffrmconstructioninputschkwhitebridgeplastic)
            nudbridgeblankettime.Value = .deffrmconstructioninputsnudbridgeblankettime
            nudblanketremovalage.Value = .deffrmconstructioninputsnudblanketremovalage
            nudconcremovalage.Value = .deffrmconstructioninputsnudconcremovalage
            cboprecastsubbase.Text = .deffrmconstructioninputscboprecastsubbase
            nudprecastcuretime.Value = .deffrmconstructioninputsnudprecastcuretime
            precastblackplastic.Text = trueorfalse2(.deffrmconstructioninputschkprecastblackplastic)
            precastwhiteplastic.Text = trueorfalse2(.deffrmconstructioninputschkprecastwhiteplastic)
            precastwetblanket.Text = trueorfalse2(.deffrmconstructioninputschkprecastblanket)
            precastblanketonsides.Text = trueorfalse2(.deffrmconstructioninputschkcureonsides)
            ' The pavement and curing method texts go straight into their combos.
            cbopavementcure.Text = .deffrmconstructioninputscbopavementcuretext
            nudapplicationrate.Value = .deffrmconstructioninputsnudapplicationrate
            nudtimedelay.Value = .deffrmconstructioninputsnudtimedelay
            nudcureremoval.Value = .deffrmconstructioninputsnudcureremoval
            cbocuremethodcolor.Text = .deffrmconstructioninputscbocuremethodcolortext
        End With
    End Sub

    ''' <summary>
    ''' Inverse of setaci211inputs; no unit conversion.
    ''' </summary>
    Sub loadaci211inputs()
        With formtoc.frmGeneral
            ' The mix inputs are copied unconverted in either unit system. Each value must lie
            ' within its control's range.
            nudslump.Value = .deffrmaci211nudslump
            nudaircontent.Value = .deffrmaci211nudair
            nudspecifiedstrength.Value = .deffrmaci211nudspecifiedstrength
            cbonumberstddevtests.Text = .deffrmaci211cbonumberstddevtests
            nudstandarddeviation.Value = .deffrmaci211nudstddev
            ' The stored gradation is combo text, not a radio flag.
            cbogradation.Text = .deffrmaci211rad57
            nudcfa.Value = .deffrmaci211percentcash
            nudsgcfa.Value = .deffrmaci211sgcash
            nudffa.Value = .deffrmaci211percentfash
            nudsgffa.Value = .deffrmaci211sgfash
            nudslag.Value = .deffrmaci211percentslag
            nudsgslag.Value = .deffrmaci211sgslag
            nudsilica.Value = .deffrmaci211percentsilica
            nudsgsilica.Value = .deffrmaci211sgsilica
            nuduffa.Value = .deffrmaci211percentuffa
            nudsguffa.Value = .deffrmaci211sguffa
            nudsgcement.Value = .deffrmaci211sgcement
            nudsgcoarse.Value = .deffrmaci211sgcoarse
            nudfineness.Value = .deffrmaci211fineness
            nudsgfine.Value = .deffrmaci211sgfine
            nudaireffect.Value = .deffrmaci211aireffect
            nudaggshape.Value = .deffrmaci211aggregateshape
            nudgrading.Value = .deffrmaci211combinedgrading
            nudmineraladmixtures.Value = .deffrmaci211minerals
            nudother.Value = .deffrmaci211other
        End With
    End Sub

    ''' <summary>
    ''' Inverse of setpanelaci211inputs.
    ''' </summary>
    Sub loadpanelaci211inputs()
        With formtoc.frmGeneral
            ' These are the same inputs as in loadaci211inputs, read from the separate precast
            ' panel fields, so the panel mix keeps its own defaults.
            nudpanelslump.Value = .deffrmprecastpanelaci211nudslump
            nudpanelaircontent.Value = .deffrmprecastpanelaci211nudair
            nudpanelspecifiedstrength.Value = .deffrmprecastpanelaci211nudspecifiedstrength
            cbopanelnumberstddevtests.Text = .deffrmprecastpanelaci211cbonumberstddevtests
            nudpanelstandarddeviation.Value = .deffrmprecastpanelaci211nudstddev
            cbopanelgradation.Text = .deffrmprecastpanelaci211rad57
            nudpanelcfa.Value = .deffrmprecastpanelaci211percentcash
            nudpanelsgcfa.Value = .deffrmprecastpanelaci211sgcash
            nudpanelffa.Value = .deffrmprecastpanelaci211percentfash
            nudpanelsgffa.Value = .deffrmprecastpanelaci211sgfash
            nudpanelslag.Value = .deffrmprecastpanelaci211percentslag
            nudpanelsgslag.Value = .deffrmprecastpanelaci211sgslag
            nudpanelsilica.Value = .deffrmprecastpanelaci211percentsilica
            nudpanelsgsilica.Value = .deffrmprecastpanelaci211sgsilica
            nudpaneluffa.Value = .deffrmprecastpanelaci211percentuffa
            nudpanelsguffa.Value = .deffrmprecastpanelaci211sguffa
            nudpanelsgcement.Value = .deffrmprecastpanelaci211sgcement
            nudpanelsgcoarse.Value = .deffrmprecastpanelaci211sgcoarse
            nudpanelfineness.Value = .deffrmprecastpanelaci211fineness
            nudpanelsgfine.Value = .deffrmprecastpanelaci211sgfine
            nudpanelaireffect.Value = .deffrmprecastpanelaci211aireffect
            nudpanelaggshape.Value = .deffrmprecastpanelaci211aggregateshape
            nudpanelgrading.Value = .deffrmprecastpanelaci211combinedgrading
            nudpanelmineraladmixtures.Value = .deffrmprecastpanelaci211minerals
            nudpanelother.Value = .deffrmprecastpanelaci211other
        End With
    End Sub

    ''' <summary>
    ''' Inverse of setcorrosion: a metric default cover is stored in mm and shown in inches.
    ''' </summary>
    Sub loadcorrosion()
        Dim conversionfinal As Double
        ' A metric cover is divided by 25.4, so 50.8 mm is shown as 2 in. This value is not
        ' rounded, unlike the temperatures.
        If formtoc.frmGeneral.defunittype = 1 Then
            conversionfinal = 1
        Else
            conversionfinal = 25.4
        End If
        With formtoc.frmGeneral
            ' As with the construction inputs, if several barrier flags are set the last one wins,
            ' and if none is set the combo is unchanged.
            If .deffrmcorrosioninputsradnobarrier Then cbobarrier.Text = "No Barrier"
            If .deffrmcorrosioninputsradmembrane Then cbobarrier.Text = "Membrane"
            If .deffrmcorrosioninputsradsealer Then cbobarrier.Text = "Sealer"
            cboexposureclass.Text = .deffrmcorrosioninputsexposureclass
            cbotypetopmatsteel.Text = .deffrmcorrosioninputstypetopmatsteel
            cbotypebottommatsteel.Text = .deffrmcorrosioninputstypebottommatsteel
            nudsteelcover.Value = .deffrmcorrosioninputssteelcover / conversionfinal
            ' Precast age, warranty, degradation and reapplication values are copied without
            ' conversion.
            nudprecastage.Value = .deffrmcorrosioninputsnudprecastage
            nudwarrantyperiod.Value = .deffrmcorrosioninputswarrantyperiod
            nudmembranedegradation.Value = .deffrmcorrosioninputsmembranedegredation
            nudsealerdegradation.Value = .deffrmcorrosioninputssealerdegredation
            nudsealerreapplication.Value = .deffrmcorrosioninputssealerreapplication
        End With
    End Sub

    ''' <summary>
    ''' Inverse of setmaterialtemperatures: a metric default is shown in °F, ice in lb/yd³.
    ''' </summary>
    Sub loadmaterialtemperatures()
        Dim tempconvert As Double
        Dim tempadder As Int32
        Dim beanconvert As Double
        ' Temperatures use 9/5 plus 32, so 10 °C gives 50.0 °F. Ice is divided by 0.5932764, so 30
        ' stored is shown as about 50.6.
        If formtoc.frmGeneral.defunittype = 1 Then
            tempconvert = 1
            tempadder = 0
            beanconvert = 1
        Else
            tempconvert = 9 / 5
            tempadder = 32
            beanconvert = 0.5932764
        End If
        With formtoc.frmGeneral
            nudcementtemp.Value = Math.Round(.deffrmtempinputscementtemp * tempconvert + tempadder, 1)
            nudwatertemperature.Value = Math.Round(.deffrmtempinputswatertemp * tempconvert + tempadder, 1)
            nudice.Value = Math.Round(.deffrmtempinputsiceamount / beanconvert, 1)
            nudcoarsetemp.Value = Math.Round(.deffrmtempinputscoarsetemp * tempconvert + tempadder, 1)
            nudfinetemp.Value = Math.Round(.deffrmtempinputsfinetemp * tempconvert + tempadder, 1)
            ' Moisture and absorption percentages are copied as stored.
            nudcoarsemoisture.Value = .deffrmtempinputscoarsepercentmoist
            nudfinemoisture.Value = .deffrmtempinputsfinepercentmoist
            nudcoarseabsorption.Value = .deffrmtempinputscoarseabsorption
            nudfineabsorption.Value = .deffrmtempinputsfineabsorption
        End With
    End Sub

    ''' <summary>
    ''' Inverse of setmaterialproperties.
    ''' </summary>
    Sub loadmaterialproperties()
        With formtoc.frmGeneral
            ' The cement and aggregate types are stored as combo texts and restored unchanged,
            ' including the second and third aggregate choices.
            cbocementtype.Text = .deffrmmaterialinputscbocementtypeText
            nudCO2.Value = .deffrmmaterialinputsnudCO2Text
            cbocoarseaggtype.Text = .deffrmmaterialinputscbocoarseaggtypeText
            cbocoarse2aggtype.Text = .deffrmmaterialinputscbosecondcoarseaggtypeText
            cbocoarse3aggtype.Text = .deffrmmaterialinputscbothirdcoarseaggtypeText
            cbofineaggtype.Text = .deffrmmaterialinputscbofineaggtypeText
            cbofine2aggtype.Text = .deffrmmaterialinputscbosecondfineaggtypeText
        End With
    End Sub

    ''' <summary>
    ''' Inverse of setmechanicalproperties: a metric default is shown per °F and in psi.
    ''' </summary>
    Sub loadmechanical()
        Dim edeltaconvert As Double
        Dim btupoundconvert As Double
        ' For a metric default, Q and Tr are scaled by 1.8, while a and fult are multiplied by
        ' 145.038, so 1 MPa becomes 145.038.
        If formtoc.frmGeneral.defunittype = 1 Then
            edeltaconvert = 1
            btupoundconvert = 1
        Else
            edeltaconvert = 1.8
            btupoundconvert = 145.038
        End If
        With formtoc.frmGeneral
            nudQ.Value = .deffrmmechanicalpropertiesQ * edeltaconvert
            nudTr.Value = .deffrmmechanicalpropertiesTr * edeltaconvert
            cbomaturity.Text = .deffrmmechanicalpropertiesequivalentage
            nuda.Value = .deffrmmechanicalpropertiesa * btupoundconvert
            ' b gets both factors, multiplied by 145.038 and divided by 1.8, so 1.8 stored is
            ' shown as 145.038. None of these values is rounded.
            nudb.Value = .deffrmmechanicalpropertiesb * btupoundconvert / edeltaconvert
            nudfult.Value = .deffrmmechanicalpropertiesnudfult * btupoundconvert
            ' The remaining coefficients and exponents are copied unconverted.
            nudtaus.Value = .deffrmmechanicalpropertiesnudtaus
            nudbetas.Value = .deffrmmechanicalpropertiesnudbetas
            nudEmodcoeff.Value = .deffrmmechanicalpropertiesnudEmodcoeff
            nudEmodexp.Value = .deffrmmechanicalpropertiesnudEmodexp
            nudftcoeff.Value = .deffrmmechanicalpropertiesnudftcoeff
            nudftexp.Value = .deffrmmechanicalpropertiesnudftexp
        End With
    End Sub

    ''' <summary>
    ''' Inverse of setenvironment.
    ''' </summary>
    Sub loadenvironment()
        ' Only the number of temperature points per year is stored for the environment, and it is
        ' kept as text.
        cbotemppointsperyear.Text = formtoc.frmGeneral.deffrmenvironmentcbotemppointsperyeartext
    End Sub

    ''' <summary>
    ''' Rewrites defaultvalues.dat from the def* fields, in the layout formGeneral.loaddefaultvalues
    ''' reads; IO errors are swallowed as there.
    ''' </summary>
    Sub writedefaultstofile()
        ' The file lives in the application startup folder, where the reader looks for it.
        Dim filename As String = formtoc.frmGeneral.appstartuppath & "\defaultvalues.dat"
        ' Only IOException and UnauthorizedAccessException are swallowed. After such a failure the
        ' file may be missing or partly written, and any other exception propagates to the caller.
        Try
            ' CreateText creates the file or truncates an existing one, so every section is
            ' rewritten. Using closes the writer even when a section throws.
            Using sr As System.IO.StreamWriter = System.IO.File.CreateText(filename)
                With formtoc.frmGeneral
                    ' The sections are written in a fixed order that the reader follows. Each
                    ' writer gets both the file name and the shared open writer, so sections must
                    ' be added in the same position on both sides.
                    .createdefaultfilegeneral(filename, sr)
                    .createdefaultfilemembershape(filename, sr)
                    .createdefaultfiledeckdimensions(filename, sr)
                    .createdefaultfilepavementdimensions(filename, sr)
                    .createdefaultfilemixtureproportions(filename, sr)
                    .createdefaultfilecementproperties(filename, sr)
                    .createdefaultfileconstructioninputs(filename, sr)
                    .createdefaultfileaci211inputs(filename, sr)
                    .createdefaultfileprecastpanelmixtureproportions(filename, sr)
                    .createdefaultfileprecastpanelaci211inputs(filename, sr)
                    .createdefaultfilematerialtemperatures(filename, sr)
                    .createdefaultfilematerialproperties(filename, sr)
                    .createdefaultfilemechanicalproperties(filename, sr)
                    .createdefaultfileenvironment(filename, sr)
                    .createdefaultfilecorrosioninputs(filename, sr)
                End With
            End Using
        Catch e As System.IO.IOException
        Catch ex As UnauthorizedAccessException
        End Try
    End Sub

End Class
