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
        If formtoc.frmGeneral.defunittype = 1 Then
            flngformatconversion = 1
        Else
            flngformatconversion = 3.280839895013123
        End If
        With formtoc.frmGeneral
            Select Case cboshape.Text
                Case "Rectangular Column" : .defChoice = 1
                Case "Rectangular Footing" : .defChoice = 2
                Case "Part Submerged Rect. Footing" : .defChoice = 3
                Case "Rectangular Cap" : .defChoice = 4
                Case "T-Shaped Cap" : .defChoice = 5
                Case "Circular Column" : .defChoice = 6
            End Select
            .deffrmrectangularcolumnchksubmergedChecked = trueorfalse(cborectcolsubmerged.Text)
            .deffrmrectangularcolumnrectcolwidth = Convert.ToDouble(nudrectcolwidth.Value) / flngformatconversion
            .deffrmrectangularcolumnrectcoldepth = Convert.ToDouble(nudrectcoldepth.Value) / flngformatconversion

            .deffrmrectangularfootingchksoilChecked = trueorfalse(cborectfootsoil.Text)
            .deffrmrectangularfootingchksubmergedChecked = trueorfalse(cborectfootsubmerged.Text)
            .deffrmrectangularfootingrectfootwidth = Convert.ToDouble(nudrectfootwidth.Value) / flngformatconversion
            .deffrmrectangularfootingrectfootdepth = Convert.ToDouble(nudrectfootdepth.Value) / flngformatconversion
            .deffrmrectangularfootingrectfootlength = Convert.ToDouble(nudrectfootlength.Value) / flngformatconversion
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
            If .deffrmconstructioninputsradmanualtemp Then cbofreshconcretetemperature.Text = "User Defined"
            If .deffrmconstructioninputsradconstituenttemp Then cbofreshconcretetemperature.Text = "Constituent Materials"
            If .deffrmconstructioninputsradambienttemp Then cbofreshconcretetemperature.Text = "Ambient Temperature"
            nudplacementtemp.Text = Math.Round(.deffrmconstructioninputsplacementtemp * unitF + unitC, 1)
            cboformtype.Text = .deffrmconstructioninputscboformtypeText
            cboformcolor.Text = .deffrmconstructioninputscboformcolorText
            nudwatertemp.Text = Math.Round(.deffrmconstructioninputsextwatertemp * unitF + unitC, 1)
            nudsoiltemp.Text = Math.Round(.deffrmconstructioninputsextsoiltemp * unitF + unitC, 1)
            cbowhitecure.Text = trueorfalse2(.deffrmconstructioninputschkwhitecure)
            cbowetblanket.Text = trueorfalse2(.deffrmconstructioninputschkwetblanket)
            cboblackplastic.Text = trueorfalse2(.deffrmconstructioninputschkblackplastic)
            cbowhiteplastic.Text = trueorfalse2(.deffrmconstructioninputschkwhiteplastic)
            cbosubbase.Text = .deffrmconstructioninputscbosubbaseText
            cbocapbottom.Text = .deffrmconstructioninputscbocapbottomText
            nudtimebetween.Text = .deffrmconstructioninputstxtdelay
            nudblankettime.Text = .deffrmconstructioninputstxtblankettime
            nudformremovalage.Text = .deffrmconstructioninputstxtremovalage
            nudprecastformthickness.Text = .deffrmconstructioninputstxtformthickness
            cbowhiteplasticwithtopblanket.Text = trueorfalse2(.deffrmconstructioninputschkwhiteplasticwithtopblanket)
            cboblackplasticwithtopblanket.Text = trueorfalse2(.deffrmconstructioninputschkblackplasticwithtopblanket)
            cboformlinerwidth.Text = trueorfalse2(.deffrmconstructioninputschkformlinerwidth)
            cboformlinerdepth.Text = trueorfalse2(.deffrmconstructioninputschkformlinerdepth)
            nudrvalue.Text = Math.Round(.deffrmconstructioninputsnudrvalue * cal, 2)
            cbofootingsidesshaded.Text = trueorfalse2(.deffrmconstructioninputschkfootingsidesshaded)
            bridgeblackplastic.Text = trueorfalse2(.deffrmconstructioninputschkblackbridgeplastic)
            bridgewhiteplastic.Text = trueorfalse2(.deffrmconstructioninputschkwhitebridgeplastic)
            nudbridgeblankettime.Text = .deffrmconstructioninputsnudbridgeblankettime
            nudblanketremovalage.Text = .deffrmconstructioninputsnudblanketremovalage
            nudconcremovalage.Text = .deffrmconstructioninputsnudconcremovalage
            cboprecastsubbase.Text = .deffrmconstructioninputscboprecastsubbase
            nudprecastcuretime.Text = .deffrmconstructioninputsnudprecastcuretime
            precastblackplastic.Text = trueorfalse2(.deffrmconstructioninputschkprecastblackplastic)
            precastwhiteplastic.Text = trueorfalse2(.deffrmconstructioninputschkprecastwhiteplastic)
            precastwetblanket.Text = trueorfalse2(.deffrmconstructioninputschkprecastblanket)
            precastblanketonsides.Text = trueorfalse2(.deffrmconstructioninputschkcureonsides)
            cbopavementcure.Text = .deffrmconstructioninputscbopavementcuretext
            nudapplicationrate.Text = .deffrmconstructioninputsnudapplicationrate
            nudtimedelay.Text = .deffrmconstructioninputsnudtimedelay
            nudcureremoval.Text = .deffrmconstructioninputsnudcureremoval
            cbocuremethodcolor.Text = .deffrmconstructioninputscbocuremethodcolortext
        End With
    End Sub

    ''' <summary>
    ''' Inverse of setaci211inputs; no unit conversion.
    ''' </summary>
    Sub loadaci211inputs()
        With formtoc.frmGeneral
            nudslump.Text = .deffrmaci211nudslump
            nudaircontent.Text = .deffrmaci211nudair
            nudspecifiedstrength.Text = .deffrmaci211nudspecifiedstrength
            cbonumberstddevtests.Text = .deffrmaci211cbonumberstddevtests
            nudstandarddeviation.Text = .deffrmaci211nudstddev
            cbogradation.Text = .deffrmaci211rad57
            nudcfa.Text = .deffrmaci211percentcash
            nudsgcfa.Text = .deffrmaci211sgcash
            nudffa.Text = .deffrmaci211percentfash
            nudsgffa.Text = .deffrmaci211sgfash
            nudslag.Text = .deffrmaci211percentslag
            nudsgslag.Text = .deffrmaci211sgslag
            nudsilica.Text = .deffrmaci211percentsilica
            nudsgsilica.Text = .deffrmaci211sgsilica
            nuduffa.Text = .deffrmaci211percentuffa
            nudsguffa.Text = .deffrmaci211sguffa
            nudsgcement.Text = .deffrmaci211sgcement
            nudsgcoarse.Text = .deffrmaci211sgcoarse
            nudfineness.Text = .deffrmaci211fineness
            nudsgfine.Text = .deffrmaci211sgfine
            nudaireffect.Text = .deffrmaci211aireffect
            nudaggshape.Text = .deffrmaci211aggregateshape
            nudgrading.Text = .deffrmaci211combinedgrading
            nudmineraladmixtures.Text = .deffrmaci211minerals
            nudother.Text = .deffrmaci211other
        End With
    End Sub

    ''' <summary>
    ''' Inverse of setpanelaci211inputs.
    ''' </summary>
    Sub loadpanelaci211inputs()
        With formtoc.frmGeneral
            nudpanelslump.Text = .deffrmprecastpanelaci211nudslump
            nudpanelaircontent.Text = .deffrmprecastpanelaci211nudair
            nudpanelspecifiedstrength.Text = .deffrmprecastpanelaci211nudspecifiedstrength
            cbopanelnumberstddevtests.Text = .deffrmprecastpanelaci211cbonumberstddevtests
            nudpanelstandarddeviation.Text = .deffrmprecastpanelaci211nudstddev
            cbopanelgradation.Text = .deffrmprecastpanelaci211rad57
            nudpanelcfa.Text = .deffrmprecastpanelaci211percentcash
            nudpanelsgcfa.Text = .deffrmprecastpanelaci211sgcash
            nudpanelffa.Text = .deffrmprecastpanelaci211percentfash
            nudpanelsgffa.Text = .deffrmprecastpanelaci211sgfash
            nudpanelslag.Text = .deffrmprecastpanelaci211percentslag
            nudpanelsgslag.Text = .deffrmprecastpanelaci211sgslag
            nudpanelsilica.Text = .deffrmprecastpanelaci211percentsilica
            nudpanelsgsilica.Text = .deffrmprecastpanelaci211sgsilica
            nudpaneluffa.Text = .deffrmprecastpanelaci211percentuffa
            nudpanelsguffa.Text = .deffrmprecastpanelaci211sguffa
            nudpanelsgcement.Text = .deffrmprecastpanelaci211sgcement
            nudpanelsgcoarse.Text = .deffrmprecastpanelaci211sgcoarse
            nudpanelfineness.Text = .deffrmprecastpanelaci211fineness
            nudpanelsgfine.Text = .deffrmprecastpanelaci211sgfine
            nudpanelaireffect.Text = .deffrmprecastpanelaci211aireffect
            nudpanelaggshape.Text = .deffrmprecastpanelaci211aggregateshape
            nudpanelgrading.Text = .deffrmprecastpanelaci211combinedgrading
            nudpanelmineraladmixtures.Text = .deffrmprecastpanelaci211minerals
            nudpanelother.Text = .deffrmprecastpanelaci211other
        End With
    End Sub

    ''' <summary>
    ''' Inverse of setcorrosion, with the same unit rule (frmGeneral.unittype; cover in inches on
    ''' the form).
    ''' </summary>
    Sub loadcorrosion()
        Dim conversionfinal As Double
        If formtoc.frmGeneral.unittype = 1 Then
            conversionfinal = 1
        Else
            conversionfinal = 25.4
        End If
        With formtoc.frmGeneral
            If .deffrmcorrosioninputsradnobarrier Then cbobarrier.Text = "No Barrier"
            If .deffrmcorrosioninputsradmembrane Then cbobarrier.Text = "Membrane"
            If .deffrmcorrosioninputsradsealer Then cbobarrier.Text = "Sealer"
            cboexposureclass.Text = .deffrmcorrosioninputsexposureclass
            cbotypetopmatsteel.Text = .deffrmcorrosioninputstypetopmatsteel
            cbotypebottommatsteel.Text = .deffrmcorrosioninputstypebottommatsteel
            nudsteelcover.Text = .deffrmcorrosioninputssteelcover / conversionfinal
            nudprecastage.Text = .deffrmcorrosioninputsnudprecastage
            nudwarrantyperiod.Text = .deffrmcorrosioninputswarrantyperiod
            nudmembranedegradation.Text = .deffrmcorrosioninputsmembranedegredation
            nudsealerdegradation.Text = .deffrmcorrosioninputssealerdegredation
            nudsealerreapplication.Text = .deffrmcorrosioninputssealerreapplication
        End With
    End Sub

    ''' <summary>
    ''' Inverse of setmaterialtemperatures: a metric default is shown in °F, ice in lb/yd³.
    ''' </summary>
    Sub loadmaterialtemperatures()
        Dim tempconvert As Double
        Dim tempadder As Int32
        Dim beanconvert As Double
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
            nudcementtemp.Text = Math.Round(.deffrmtempinputscementtemp * tempconvert + tempadder, 1)
            nudwatertemperature.Text = Math.Round(.deffrmtempinputswatertemp * tempconvert + tempadder, 1)
            nudice.Text = Math.Round(.deffrmtempinputsiceamount / beanconvert, 1)
            nudcoarsetemp.Text = Math.Round(.deffrmtempinputscoarsetemp * tempconvert + tempadder, 1)
            nudfinetemp.Text = Math.Round(.deffrmtempinputsfinetemp * tempconvert + tempadder, 1)
            nudcoarsemoisture.Text = .deffrmtempinputscoarsepercentmoist
            nudfinemoisture.Text = .deffrmtempinputsfinepercentmoist
            nudcoarseabsorption.Text = .deffrmtempinputscoarseabsorption
            nudfineabsorption.Text = .deffrmtempinputsfineabsorption
        End With
    End Sub

    ''' <summary>
    ''' Inverse of setmaterialproperties.
    ''' </summary>
    Sub loadmaterialproperties()
        With formtoc.frmGeneral
            cbocementtype.Text = .deffrmmaterialinputscbocementtypeText
            nudCO2.Text = .deffrmmaterialinputsnudCO2Text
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
        If formtoc.frmGeneral.defunittype = 1 Then
            edeltaconvert = 1
            btupoundconvert = 1
        Else
            edeltaconvert = 1.8
            btupoundconvert = 145.038
        End If
        With formtoc.frmGeneral
            nudQ.Text = .deffrmmechanicalpropertiesQ * edeltaconvert
            nudTr.Text = .deffrmmechanicalpropertiesTr * edeltaconvert
            cbomaturity.Text = .deffrmmechanicalpropertiesequivalentage
            nuda.Text = .deffrmmechanicalpropertiesa * btupoundconvert
            nudb.Text = .deffrmmechanicalpropertiesb * btupoundconvert / edeltaconvert
            nudfult.Text = .deffrmmechanicalpropertiesnudfult * btupoundconvert
            nudtaus.Text = .deffrmmechanicalpropertiesnudtaus
            nudbetas.Text = .deffrmmechanicalpropertiesnudbetas
            nudEmodcoeff.Text = .deffrmmechanicalpropertiesnudEmodcoeff
            nudEmodexp.Text = .deffrmmechanicalpropertiesnudEmodexp
            nudftcoeff.Text = .deffrmmechanicalpropertiesnudftcoeff
            nudftexp.Text = .deffrmmechanicalpropertiesnudftexp
        End With
    End Sub

    ''' <summary>
    ''' Inverse of setenvironment.
    ''' </summary>
    Sub loadenvironment()
        cbotemppointsperyear.Text = formtoc.frmGeneral.deffrmenvironmentcbotemppointsperyeartext
    End Sub

    ''' <summary>
    ''' Rewrites defaultvalues.dat from the def* fields, in the layout formGeneral.loaddefaultvalues
    ''' reads; IO errors are swallowed as there.
    ''' </summary>
    Sub writedefaultstofile()
        Dim filename As String = formtoc.frmGeneral.appstartuppath & "\defaultvalues.dat"
        Try
            Using sr As System.IO.StreamWriter = System.IO.File.CreateText(filename)
                With formtoc.frmGeneral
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
