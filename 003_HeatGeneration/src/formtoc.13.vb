' Restores saved project inputs into the program's input forms from the sequential file opened as
' file number 1. Each routine calls Input in a fixed order, so the routines and the statements
' inside them must run in the order the file was written; one reordered or missing read shifts
' every later value onto the wrong field. The routines also drive the display: the shape and
' member-type choices check radio buttons and build member panels, and the deck, pavement and
' strength limits are rescaled for the unit system before any value is loaded. The ACI 211 reader
' fills a gradation array and then rebuilds both sieve tables from it.
Partial Public Class formtoc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the shape choice and member type and sets up the matching radio button and member
    ''' display. It then reads the dimension block of every shape form in turn, not only the chosen
    ''' one, so the file carries values for all shapes and each block must be read to keep the later
    ''' reads aligned.
    ''' </summary>
    Public Sub openmembershapeinputsversion2_0_6()
        'opens form Surrounded chkSoil
        Input(1, frmshape.surrounded)
        surroundtemp = frmshape.surrounded
        'opens radio buttons for shape of the member.
        Input(1, frmshape.Choice)
        ' optshape receives the choice that was just read, before the matching radio button is
        ' checked below.
        frmshape.optshape(frmshape.Choice)
        ' Choices 1 through 14 each check a different radio button, and 15 checks the rectangular
        ' column button again. Any other value leaves every button as it was.
        Select Case frmshape.Choice
            Case 1
                frmshape.rectangularcolumn.Checked = True
            Case 2
                frmshape.rectangularfooting.Checked = True
            Case 3
                frmshape.partiallysubmerged.Checked = True
            Case 4
                frmshape.rectanglecap.Checked = True
            Case 5
                frmshape.tshapecap.Checked = True
            Case 6
                frmshape.circularcolumn.Checked = True
            Case 7
                frmshape.radprecastpanel.Checked = True
            Case 8
                frmshape.radpandeck.Checked = True
            Case 9
                frmshape.raddeckwoodforms.Checked = True
            Case 10
                frmshape.raddeckuserdefined.Checked = True
            Case 11
                frmshape.radboxbeam.Checked = True
            Case 12
                frmshape.radtypeIV.Checked = True
            Case 13
                frmshape.radU40.Checked = True
            Case 14
                frmshape.radU54.Checked = True
            Case 15
                frmshape.rectangularcolumn.Checked = True
        End Select

        ' The member type id comes right after the shape choice in the file and selects which
        ' display set is built below.
        Input(1, frmmembertype.membertypeid)

        'Trying to make sure screen is cleared so that member types can hide and show
        toolBarbridgedeck.Visible = False
        ' All three toolbars are hidden before the setup routine for the chosen member type runs.
        toolBar1.Visible = False
        toolbarprecastbeams.Visible = False
        ' All members types are hidden so that the correct member type is shown.
        frmmembertype.hideallnotincommon()
        ' Ids 1 to 4 pick the mass concrete, bridge deck, precast and pavement setups, and bridge
        ' deck (2) also calls newcorrosioninputs. Any other id gets only the hide step above and
        ' the duration choices below.
        Select Case frmmembertype.membertypeid
            Case 1
                frmmembertype.setupmassconcretedisplay()
            Case 2
                frmmembertype.setupbridgedeckdisplay()
                frmmembertype.newcorrosioninputs()
            Case 3
                frmmembertype.setupprecastconcretedisplay()
            Case 4
                frmmembertype.setuppavementdisplay()
        End Select
        ' Runs for every member type, after the type-specific setup.
        frmmembertype.addtemperatureanalysisdurationchoices()

        'sets it so correct member type is displayed when a new file is created.
        frmmembertype.membertypeselected = True
        frmmembertype.startnewfile = True
        showmembertypes()


        'frmRectangularColumn Options
        Input(1, frmrectangularcolumn.chksubmerged.Checked)
        Input(1, frmrectangularcolumn.rectcolwidth)
        Input(1, frmrectangularcolumn.rectcoldepth)

        'frmRectangularFooting Options
        Input(1, frmrectangularfooting.chksoil.Checked)
        Input(1, frmrectangularfooting.chksubmerged.Checked)
        Input(1, frmrectangularfooting.rectfootwidth)
        Input(1, frmrectangularfooting.rectfootdepth)
        Input(1, frmrectangularfooting.rectfootlength)
        ' The 2D and 3D radio states are stored as two separate values, 2D first.
        Input(1, frmrectangularfooting.rad2danalysis.Checked)
        Input(1, frmrectangularfooting.rad3danalysis.Checked)

        'frmPartiallySubmerged Options
        Input(1, frmpartiallysubmerged.chksoil.Checked)
        Input(1, frmpartiallysubmerged.partsubwidth)
        Input(1, frmpartiallysubmerged.partsubdepth)
        Input(1, frmpartiallysubmerged.partsubwaterdepth)
        Input(1, frmpartiallysubmerged.partsublength)
        Input(1, frmpartiallysubmerged.rad2danalysis.Checked)
        Input(1, frmpartiallysubmerged.rad3danalysis.Checked)

        'frmTShapedCap Options
        Input(1, frmTshapedcap.Tshapewidth)
        Input(1, frmTshapedcap.Tshapeheight)
        Input(1, frmTshapedcap.Tshapeseatheight)
        Input(1, frmTshapedcap.Tshapetopwidth)

        'frmRectangularCap Options
        Input(1, frmrectangularcap.rectcapwidth)
        Input(1, frmrectangularcap.rectcapdepth)
        Input(1, frmrectangularcap.chkdolphin.Checked)

        'frmCircularColumn Options
        Input(1, frmcircularcolumn.chksubmerged.Checked)
        Input(1, frmcircularcolumn.chksoil.Checked)
        Input(1, frmcircularcolumn.circcolumndiameter)


    End Sub

    ''' <summary>
    ''' Sets unit-dependent limits on the strength, deck and pavement spinners, then reads six deck
    ''' values from the file whose number is held in counter. The limits must be in place before any
    ''' Value is assigned, because NumericUpDown throws when a value falls outside Minimum to
    ''' Maximum.
    ''' </summary>
    Public Sub opendeckdimensionsversion2_0_6()
        Dim counter As Integer
        'deckthickness, cover depth, number of mats of steel, bottom cover
        'precast panel, precast panel thickness
        Dim ftToMeters As Double
        Dim mToMeters As Double
        Dim inchToMM As Double
        Dim ksiToMPa As Double
        Dim psiTokPa As Double
        Dim round As Integer

        counter = 1
        ' The converted limits are rounded to 4 decimal places.
        round = 4
        ' A unittype of 1 leaves every factor at 1, so the limits keep their inch and psi numbers.
        ' Any other unittype applies the factors below.
        If frmGeneral.unittype = 1 Then

            ' metric is same as metric
            ' Note that not all of these conversions are used but they are here
            ' in case needed in the future.

            ftToMeters = 1
            mToMeters = 1
            inchToMM = 1
            ksiToMPa = 1
            psiTokPa = 1

        Else

            ' This block of code converts from one system to metric
            ' Note that not all of these conversions are used but they are here
            ' in case needed in the future.

            ftToMeters = 0.5932764
            mToMeters = 0.3048
            inchToMM = 25.4
            ksiToMPa = 0.17622803939595935
            psiTokPa = 0.006894744825494008

        End If

        ' Worked example for a unittype other than 1: 15000 * 0.006894744825494008 = 103.42117...,
        ' rounded to 4 places gives 103.4212. With unittype 1 the limit stays 15000.
        frmmechanicalproperties.nudfult.Maximum = 15000 '2175 'These are the maxima per ACI
        ' the maximum must be done in english first and then converted to see what the maximum really equals.
        frmmechanicalproperties.nudfult.Maximum = Math.Round(Convert.ToDouble(frmmechanicalproperties.nudfult.Maximum) * psiTokPa, round)


        '  The minima are set here and can perhaps be done arbitarily in english.
        frmdeckdimensions.nuddeckthickness.Minimum = 3
        frmdeckdimensions.nudprecastpanelthickness.Minimum = 2
        frmdeckdimensions.nudcoverdepth.Minimum = 0.5D
        frmdeckdimensions.nudbottommatcover.Minimum = 2

        '  The maxima are set here in english
        frmdeckdimensions.nuddeckthickness.Maximum = 14
        frmdeckdimensions.nudprecastpanelthickness.Maximum = 8
        frmdeckdimensions.nudcoverdepth.Maximum = 4
        frmdeckdimensions.nudbottommatcover.Maximum = 13

        '  The maxima and minima are now converted to metric
        frmdeckdimensions.nuddeckthickness.Maximum = Math.Round(Convert.ToDouble(frmdeckdimensions.nuddeckthickness.Maximum) * inchToMM, round)
        frmdeckdimensions.nudcoverdepth.Maximum = Math.Round(Convert.ToDouble(frmdeckdimensions.nudcoverdepth.Maximum) * inchToMM, round)
        frmdeckdimensions.nudbottommatcover.Maximum = Math.Round(Convert.ToDouble(frmdeckdimensions.nudbottommatcover.Maximum) * inchToMM, round)
        frmdeckdimensions.nudprecastpanelthickness.Maximum = Math.Round(Convert.ToDouble(frmdeckdimensions.nudprecastpanelthickness.Maximum) * inchToMM, round)

        ' Pavement limits follow the same scheme. The minima stay as written, and each maximum of
        ' 24 becomes 609.6 when the factor is 25.4.
        frmpavementdimensions.nudpavementthickness.Minimum = 4
        frmpavementdimensions.nudsubbase1thickness.Minimum = 1
        frmpavementdimensions.nudsubbase2thickness.Minimum = 1

        frmpavementdimensions.nudpavementthickness.Maximum = 24
        frmpavementdimensions.nudsubbase1thickness.Maximum = 24
        frmpavementdimensions.nudsubbase2thickness.Maximum = 24

        frmpavementdimensions.nudpavementthickness.Maximum = Math.Round(Convert.ToDouble(frmpavementdimensions.nudpavementthickness.Maximum) * inchToMM, round)
        frmpavementdimensions.nudsubbase1thickness.Maximum = Math.Round(Convert.ToDouble(frmpavementdimensions.nudsubbase1thickness.Maximum) * inchToMM, round)
        frmpavementdimensions.nudsubbase2thickness.Maximum = Math.Round(Convert.ToDouble(frmpavementdimensions.nudsubbase2thickness.Maximum) * inchToMM, round)

        ' Six deck values are read in this order. nudnummatssteel keeps whatever limits it already
        ' had, because this routine does not change them.
        Input(counter, frmdeckdimensions.nuddeckthickness.Value)
        Input(counter, frmdeckdimensions.nudcoverdepth.Value)
        Input(counter, frmdeckdimensions.nudnummatssteel.Value)
        Input(counter, frmdeckdimensions.nudbottommatcover.Value)
        Input(counter, frmdeckdimensions.chkprecastpanel.Checked)
        Input(counter, frmdeckdimensions.nudprecastpanelthickness.Value)
        'old version had 0 for metric values and 1 for US.
    End Sub

    ''' <summary>
    ''' Reads the mixture form's 30 fields: five mineral admixture flags, twelve content values,
    ''' eight chemical admixture flags, then five sack, water and ratio values. The sequence must
    ''' match the file exactly.
    ''' </summary>
    Public Sub openmixtureproportioninputsversion2_0_6()
        'chkClassC, chkClassF, chkSlag, chkSilicaFume, chkUltrafine, txtbxCementContent, txtbxWaterContent, txtbxCoarseAggContent, txtbxFIneAggContent
        'txtbxAirContent, txtbxClassCContent, txtbxClassCCaO, txtbxClassFContent, txtbxClassFCaO, txtbxSlagContent
        'txtbxSilicaFumeContent, txtbxUltrafineContent, chklowrange, chkMidrange, chkhighrange, chkPchrwr, chkretarder
        'chkAccelerator,chkDCI (false), chkSRA (false), txtbxLBsSacksCement, txtbxWaterPerSack, txtbxWaterToCement
        'txtbxWaterToCementItious, txtbxWaterReducerType
        Input(1, frmmixtureproportioninputs.cboclassc.Checked)
        Input(1, frmmixtureproportioninputs.cboclassf.Checked)
        Input(1, frmmixtureproportioninputs.cboslag.Checked)
        Input(1, frmmixtureproportioninputs.cbosilicafume.Checked)
        Input(1, frmmixtureproportioninputs.chkultrafine.Checked)
        Input(1, frmmixtureproportioninputs.cementcontent)
        Input(1, frmmixtureproportioninputs.watercontent)
        Input(1, frmmixtureproportioninputs.coarseaggregatecontent)
        Input(1, frmmixtureproportioninputs.fineaggregatecontent)
        Input(1, frmmixtureproportioninputs.aircontent)
        Input(1, frmmixtureproportioninputs.classccontent)
        Input(1, frmmixtureproportioninputs.classcCaO)
        Input(1, frmmixtureproportioninputs.classfcontent)
        Input(1, frmmixtureproportioninputs.classfCaO)
        Input(1, frmmixtureproportioninputs.slagcontent)
        Input(1, frmmixtureproportioninputs.silicafumecontent)
        Input(1, frmmixtureproportioninputs.ultrafinecontent)
        Input(1, frmmixtureproportioninputs.chklowrange.Checked)
        Input(1, frmmixtureproportioninputs.chkmidrange.Checked)
        Input(1, frmmixtureproportioninputs.chkhighrange.Checked)
        Input(1, frmmixtureproportioninputs.chkpchrwr.Checked)
        Input(1, frmmixtureproportioninputs.chkretarder.Checked)
        Input(1, frmmixtureproportioninputs.chkaccelerator.Checked)
        Input(1, frmmixtureproportioninputs.chkdci.Checked)
        Input(1, frmmixtureproportioninputs.chksra.Checked)

        Input(1, frmmixtureproportioninputs.sackscement)
        Input(1, frmmixtureproportioninputs.waterpersack)
        Input(1, frmmixtureproportioninputs.watertocement)
        Input(1, frmmixtureproportioninputs.watertocementitious)
        Input(1, frmmixtureproportioninputs.waterreducertype)


    End Sub
    ''' <summary>
    ''' Reads the same 30 fields in the same order into the precast panel form, so its block in the
    ''' file has the same layout as the main mixture block.
    ''' </summary>
    Public Sub openprecastpanelmixproportioninputsversion2_0_6()

        Input(1, frmprecastpanelmixproportions.cboclassc.Checked)
        Input(1, frmprecastpanelmixproportions.cboclassf.Checked)
        Input(1, frmprecastpanelmixproportions.cboslag.Checked)
        Input(1, frmprecastpanelmixproportions.cbosilicafume.Checked)
        Input(1, frmprecastpanelmixproportions.chkultrafine.Checked)
        Input(1, frmprecastpanelmixproportions.cementcontent)
        Input(1, frmprecastpanelmixproportions.watercontent)
        Input(1, frmprecastpanelmixproportions.coarseaggregatecontent)
        Input(1, frmprecastpanelmixproportions.fineaggregatecontent)
        Input(1, frmprecastpanelmixproportions.aircontent)
        Input(1, frmprecastpanelmixproportions.classccontent)
        Input(1, frmprecastpanelmixproportions.classcCaO)
        Input(1, frmprecastpanelmixproportions.classfcontent)
        Input(1, frmprecastpanelmixproportions.classfCaO)
        Input(1, frmprecastpanelmixproportions.slagcontent)
        Input(1, frmprecastpanelmixproportions.silicafumecontent)
        Input(1, frmprecastpanelmixproportions.ultrafinecontent)
        Input(1, frmprecastpanelmixproportions.chklowrange.Checked)
        Input(1, frmprecastpanelmixproportions.chkmidrange.Checked)
        Input(1, frmprecastpanelmixproportions.chkhighrange.Checked)
        Input(1, frmprecastpanelmixproportions.chkpchrwr.Checked)
        Input(1, frmprecastpanelmixproportions.chkretarder.Checked)
        Input(1, frmprecastpanelmixproportions.chkaccelerator.Checked)
        Input(1, frmprecastpanelmixproportions.chkdci.Checked)
        Input(1, frmprecastpanelmixproportions.chksra.Checked)

        Input(1, frmprecastpanelmixproportions.sackscement)
        Input(1, frmprecastpanelmixproportions.waterpersack)
        Input(1, frmprecastpanelmixproportions.watertocement)
        Input(1, frmprecastpanelmixproportions.watertocementitious)
        Input(1, frmprecastpanelmixproportions.waterreducertype)

    End Sub
    ''' <summary>
    ''' Reads the ACI 211 inputs, including the gradation choice and the sieve array, from the file
    ''' numbered by counter, which is 1.
    ''' </summary>
    Public Sub openfrmaci211inputsversion2_0_6()
        Dim counter As Integer
        Dim i As Integer
        Dim j As Integer
        Dim defaultgradation As Integer
        counter = 1
        Input(counter, frmaci211.nudspecifiedstrength.Value)
        ' The standard deviation test count is restored through the combo box Text, not a Value.
        Input(counter, frmaci211.cbonumberstddevtests.Text)
        Input(counter, frmaci211.nudair.Value)
        Input(counter, frmaci211.nudslump.Value)
        Input(counter, frmaci211.nudstandarddeviation.Value)
        ' The gradation index is read into a local variable and applied at once through
        ' assigndefaultgradation, before any of the fields that follow it are read.
        Input(counter, defaultgradation)
        frmaci211.assigndefaultgradation(defaultgradation)
        Input(counter, frmaci211.radnegligible.Checked)
        Input(counter, frmaci211.chkdeicing.Checked)
        Input(counter, frmaci211.chkfreezingthawing.Checked)
        Input(counter, frmaci211.chklowpermeability.Checked)
        Input(counter, frmaci211.nudcfa.Value)
        Input(counter, frmaci211.nudsgcfa.Value)
        Input(counter, frmaci211.nudffa.Value)
        Input(counter, frmaci211.nudsgffa.Value)
        Input(counter, frmaci211.nudslag.Value)
        Input(counter, frmaci211.nudsgslag.Value)
        Input(counter, frmaci211.nudsilica.Value)
        Input(counter, frmaci211.nudsgsilica.Value)
        Input(counter, frmaci211.nuduffa.Value)
        Input(counter, frmaci211.nudsguffa.Value)
        Input(counter, frmaci211.nudsgcement.Value)
        Input(counter, frmaci211.nudsgcoarse.Value)
        Input(counter, frmaci211.nudfineness.Value)
        Input(counter, frmaci211.nudsgfine.Value)
        Input(counter, frmaci211.trkair.Value)
        Input(counter, frmaci211.trkaggshape.Value)
        Input(counter, frmaci211.trkgrading.Value)
        Input(counter, frmaci211.trkmineral.Value)
        Input(counter, frmaci211.trkother.Value)
        Input(counter, frmaci211.chkfixwtocm.Checked)

        ' Fills rows 1 to 6 with 16 entries each, row by row, for 96 values in all. Index 0 of the
        ' first dimension is never read here.
        For i = 1 To 6
            'Does not display 1st column which is used for calculation purposes
            For j = 0 To 15
                Input(1, frmaci211.aggregatesieve(i, j))
            Next
        Next

        ' Both sieve displays are reloaded only after the whole array has been filled from the
        ' file.
        frmaci211.reloadsievecoarsedata()
        frmaci211.reloadsievefinedata()

    End Sub

End Class
