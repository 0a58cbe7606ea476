' Resets every input form to its stored defaults when the user picks a member type and starts a
' new analysis, then copies the reset values into the forms' text and spin boxes. cmdok_Click
' hides the type-specific frames and shows those for the chosen type. It records membertypeid (1
' to 4) and runs newfile, which calls the new* methods in a fixed order: general inputs and units
' come first, since every later unit branch reads frmGeneral.unittype, and setdata comes last. All
' state lives on the forms reached through formtoc, and the def* fields on frmGeneral are the only
' source of defaults. Several steps toggle a check box back and forth, or set spin-box limits in a
' set order, so that change handlers run and no Value falls outside its range.
Imports System.ComponentModel
Public Class formmembertype
    ''' <summary>
    ''' membertypeselected is set True by both the OK path and the cancelled-close path.
    ''' startnewfile is True only after cmdok_Click has run newfile, and False after the close path,
    ''' which resets nothing.
    ''' </summary>
    Public membertypeselected, startnewfile As Boolean
    ''' <summary>
    ''' Holding fields for values that setdata must write back after its control updates have raised
    ''' change events: the five hydration parameters from frmmaterialinputs, the placement
    ''' temperature and the construction R value. newmaterialinputs and
    ''' newmassconcreteconstructioninputs fill some of them, but setdata reads all of them again at
    ''' its start, so only setdata's copies reach the forms.
    ''' </summary>
    Dim tempalpha, temptau, tempbeta, temphu, tempactenergy, tempplacementtemp, tempRvalue As Double
    ''' <summary>
    ''' Keeps frmshape.surrounded while setdata checks the unit radios; it is read and written back
    ''' only inside setdata.
    ''' </summary>
    Dim surroundtemp As Integer
    ''' <summary>
    ''' Set in cmdok_Click from the checked radio: 1 mass concrete, 2 bridge deck, 3 precast beam, 4
    ''' pavement. It is 0 until OK is first pressed, and it keeps its last value if no radio is
    ''' checked. addtemperatureanalysisdurationchoices and newmassconcretedimensions branch on it,
    ''' so it must be set before newfile runs.
    ''' </summary>
    Public membertypeid As Integer

    ''' <summary>
    ''' When frmGeneral.programclose is set, the close is cancelled and the form is only hidden, so
    ''' this instance and its membertypeid stay reachable through formtoc. The flags then record a
    ''' chosen type with no new file started. When the flag is clear, the close goes ahead untouched
    ''' and neither flag changes.
    ''' </summary>
    Private Sub formmembertype_closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        If formtoc.frmGeneral.programclose = True Then
            e.Cancel = True
            Me.Hide()
            membertypeselected = True
            startnewfile = False
        End If
    End Sub
    ''' <summary>
    ''' Resets the general inputs. Units go first because the R-value unit label here, and every
    ''' unit-dependent branch in the later new* methods, read frmGeneral.unittype. Location,
    ''' duration, reliability, placement time, start date and life-cycle time follow, all taken from
    ''' def* fields.
    ''' </summary>
    Private Sub newgeneralinputs()
        'Set Default Info
        setunits()
        ' The English unit type gets the hr-ft²-°F/BTU label; any other unit type gets the SI
        ' label.
        If formtoc.frmGeneral.unittype = unittypeenum.english Then formtoc.frmGeneral.rvalueunit = "hr-ft²-°F/BTU" Else formtoc.frmGeneral.rvalueunit = "m²-°C/W"
        Dim location() As String
        ' deflocation is the "ST, City" entry of the location list; the state box takes the part
        ' before the comma and a space.
        location = Split(formtoc.frmGeneral.deflocation, ", ")
        ' If deflocation holds no comma-space, Split returns a one-element array and the state box
        ' gets the whole entry.
        formtoc.frmGeneral.cbostate.Text = location(0)
        formtoc.frmGeneral.cboprojectlocation.Text = formtoc.frmGeneral.deflocation
        ' The member type's Maximum is set before the default duration is assigned, so a default
        ' above the previous type's Maximum (3 for precast) fits; for precast a larger default is
        ' clamped to 3 by Maximum.
        addtemperatureanalysisdurationchoices()
        ' Worked example: with defduration 7, mass concrete gives Min(7, 60) = 7, while precast
        ' gives Min(7, 3) = 3, which the precast line below then replaces with 1. Assigning a
        ' spin-box Value above its Maximum throws ArgumentOutOfRangeException, and the Min keeps
        ' the default inside the limit.
        formtoc.frmGeneral.nudtempduration.Value = Math.Min(formtoc.frmGeneral.defduration, formtoc.frmGeneral.nudtempduration.Maximum)
        formtoc.frmGeneral.cboreliability.Text = formtoc.frmGeneral.defreliability
        formtoc.frmGeneral.cboplacementtime.Text = formtoc.frmGeneral.deftime
        formtoc.frmGeneral.MonthCalendar1.SelectionStart = formtoc.frmGeneral.defmonthcalendar
        formtoc.frmGeneral.nudlifecycletime.Value = formtoc.frmGeneral.defnudlifecycletime
        ' For precast (type 3) the duration then starts at 1. The id is read through
        ' formtoc.frmmembertype rather than this instance's own field.
        If formtoc.frmmembertype.membertypeid = 3 Then formtoc.frmGeneral.nudtempduration.Value = 1
    End Sub
    ''' <summary>
    ''' Copies the default length, weight, degree, H and F units and the default unit type into the
    ''' live unit fields. newunittype is set to the same type as unittype, so the two agree after a
    ''' reset.
    ''' </summary>
    Private Sub setunits()
        formtoc.frmGeneral.unitlength = formtoc.frmGeneral.defunitlength
        formtoc.frmGeneral.unitweight = formtoc.frmGeneral.defunitweight
        formtoc.frmGeneral.unitdegree = formtoc.frmGeneral.defunitdegree
        formtoc.frmGeneral.unitH = formtoc.frmGeneral.defunitH
        formtoc.frmGeneral.unitF = formtoc.frmGeneral.defunitF
        formtoc.frmGeneral.unittype = formtoc.frmGeneral.defunittype
        formtoc.frmGeneral.newunittype = formtoc.frmGeneral.defunittype
    End Sub
    ''' <summary>
    ''' Only ids 1 to 4 change the limit. Any other value, such as 0 before the first OK, leaves
    ''' Maximum as it was. When Maximum drops below the current Value, the spin box lowers Value to
    ''' match, so a duration of 14 becomes 3 on switching to precast.
    ''' </summary>
    Public Sub addtemperatureanalysisdurationchoices()
        Select Case membertypeid
            Case 1, 2, 4
                formtoc.frmGeneral.nudtempduration.Maximum = 60
            Case 3
                formtoc.frmGeneral.nudtempduration.Maximum = 3
        End Select
    End Sub
    ''' <summary>
    ''' Picks the default shape Choice for the current membertypeid, checks its radio and passes
    ''' Choice to frmshape.optshape. It then loads default dimensions into every mass-concrete shape
    ''' form, whichever member type is active. It must run after cmdok_Click has set membertypeid.
    ''' </summary>
    Private Sub newmassconcretedimensions()
        ' A baseline check of one radio in each shape, deck and precast group runs before the
        ' per-type Select below, so a default Choice with no matching Case still leaves these
        ' radios in a known state.
        formtoc.frmshape.rectanglecap.Checked = True
        formtoc.frmshape.rectangularfooting.Checked = True
        formtoc.frmshape.raddeckwoodforms.Checked = True
        formtoc.frmshape.radpandeck.Checked = True
        formtoc.frmshape.radtypeIV.Checked = True
        formtoc.frmshape.radU54.Checked = True

        formtoc.frmshape.surrounded = formtoc.frmGeneral.defsurrounded 'Set surrounded to surrend the footing before it has been shown to user.
        ' Choice numbering: 1 to 6 are the mass-concrete shapes, 7 to 10 the deck types and 11 to
        ' 14 the precast sections. Pavement takes its default Choice without checking any radio. A
        ' default outside a type's Cases checks nothing extra but still reaches optshape below.
        Select Case membertypeid
            Case 1
                formtoc.frmshape.Choice = formtoc.frmGeneral.defChoice
                Select Case formtoc.frmshape.Choice
                    Case 1
                        formtoc.frmshape.rectangularcolumn.Checked = True
                    Case 2
                        formtoc.frmshape.rectangularfooting.Checked = True
                    Case 3
                        formtoc.frmshape.partiallysubmerged.Checked = True
                    Case 4
                        formtoc.frmshape.rectanglecap.Checked = True
                    Case 5
                        formtoc.frmshape.tshapecap.Checked = True
                    Case 6
                        formtoc.frmshape.circularcolumn.Checked = True
                End Select
            Case 2
                formtoc.frmshape.Choice = formtoc.frmGeneral.defbridgedeckchoice
                Select Case formtoc.frmshape.Choice
                    Case 7
                        formtoc.frmshape.radprecastpanel.Checked = True
                    Case 8
                        formtoc.frmshape.radpandeck.Checked = True
                    Case 9
                        formtoc.frmshape.raddeckwoodforms.Checked = True
                    Case 10
                        formtoc.frmshape.raddeckuserdefined.Checked = True
                End Select
            Case 3
                formtoc.frmshape.Choice = formtoc.frmGeneral.defprecastchoice
                Select Case formtoc.frmshape.Choice
                    Case 11
                        formtoc.frmshape.radboxbeam.Checked = True
                    Case 12
                        formtoc.frmshape.radtypeIV.Checked = True
                    Case 13
                        formtoc.frmshape.radU40.Checked = True
                    Case 14
                        formtoc.frmshape.radU54.Checked = True
                End Select
            Case 4
                formtoc.frmshape.Choice = formtoc.frmGeneral.defpavementchoice
        End Select
        ' optshape receives whatever Choice ended up set, including one with no matching radio.
        ' With membertypeid outside 1 to 4, Choice keeps the value left by the previous analysis.
        formtoc.frmshape.optshape(formtoc.frmshape.Choice)

        formtoc.frmrectangularcolumn.chksubmerged.Checked = formtoc.frmGeneral.deffrmrectangularcolumnchksubmergedChecked
        formtoc.frmrectangularcolumn.rectcolwidth = formtoc.frmGeneral.deffrmrectangularcolumnrectcolwidth
        formtoc.frmrectangularcolumn.rectcoldepth = formtoc.frmGeneral.deffrmrectangularcolumnrectcoldepth

        formtoc.frmrectangularfooting.chksoil.Checked = formtoc.frmGeneral.deffrmrectangularfootingchksoilChecked
        formtoc.frmrectangularfooting.chksubmerged.Checked = formtoc.frmGeneral.deffrmrectangularfootingchksubmergedChecked
        formtoc.frmrectangularfooting.rectfootwidth = formtoc.frmGeneral.deffrmrectangularfootingrectfootwidth
        formtoc.frmrectangularfooting.rectfootdepth = formtoc.frmGeneral.deffrmrectangularfootingrectfootdepth
        formtoc.frmrectangularfooting.rectfootlength = formtoc.frmGeneral.deffrmrectangularfootingrectfootlength
        ' The seal footing has no defaults of its own. It is seeded from the footing's default
        ' depth, width and length, so the two start out the same size.
        formtoc.frmrectangularfooting.rectsealfootdepth = formtoc.frmGeneral.deffrmrectangularfootingrectfootdepth
        formtoc.frmrectangularfooting.rectsealfootwidth = formtoc.frmGeneral.deffrmrectangularfootingrectfootwidth
        formtoc.frmrectangularfooting.rectsealfootlength = formtoc.frmGeneral.deffrmrectangularfootingrectfootlength
        'radios need to be separated in different groups to work properly.  When originally added to form, they formed one group.
        Select Case formtoc.frmGeneral.deffrmrectangularfootingnumberdimensions
            ' Only the strings "2" and "3" select a radio. Any other default leaves both analysis
            ' radios as they were in the previous analysis.
            Case "2"
                formtoc.frmrectangularfooting.rad2danalysis.Checked = True
            Case "3"
                formtoc.frmrectangularfooting.rad3danalysis.Checked = True
        End Select

        formtoc.frmpartiallysubmerged.chksoil.Checked = formtoc.frmGeneral.deffrmpartiallysubmergedchksoilChecked
        formtoc.frmpartiallysubmerged.partsubwidth = formtoc.frmGeneral.deffrmpartiallysubmergedpartsubwidth
        formtoc.frmpartiallysubmerged.partsubdepth = formtoc.frmGeneral.deffrmpartiallysubmergedpartsubdepth
        formtoc.frmpartiallysubmerged.partsubwaterdepth = formtoc.frmGeneral.deffrmpartiallysubmergedpartsubwaterdepth
        formtoc.frmpartiallysubmerged.partsublength = formtoc.frmGeneral.deffrmpartiallysubmergedpartsublength
        'radios need to be separated in different groups to work properly.  When originally added to form, they formed one group.
        Select Case formtoc.frmGeneral.deffrmpartiallysubmergedpartsubnumberdimensions
            ' Same string rule as the footing: "2" or "3" checks a radio, and anything else leaves
            ' the pair unchanged.
            Case "2"
                formtoc.frmpartiallysubmerged.rad2danalysis.Checked = True
            Case "3"
                formtoc.frmpartiallysubmerged.rad3danalysis.Checked = True
        End Select

        formtoc.frmTshapedcap.Tshapewidth = formtoc.frmGeneral.deffrmTshapedcapTshapewidth
        formtoc.frmTshapedcap.Tshapeheight = formtoc.frmGeneral.deffrmTshapedcapTshapeheight
        formtoc.frmTshapedcap.Tshapeseatheight = formtoc.frmGeneral.deffrmTshapedcapTshapeseatheight
        formtoc.frmTshapedcap.Tshapetopwidth = formtoc.frmGeneral.deffrmTshapedcapTshapetopwidth

        formtoc.frmrectangularcap.rectcapwidth = formtoc.frmGeneral.deffrmrectangularcaprectcapwidth
        formtoc.frmrectangularcap.rectcapdepth = formtoc.frmGeneral.deffrmrectangularcaprectcapdepth

        formtoc.frmcircularcolumn.chksubmerged.Checked = formtoc.frmGeneral.deffrmcircularcolumnchksubmergedChecked
        formtoc.frmcircularcolumn.chksoil.Checked = formtoc.frmGeneral.deffrmcircularcolumnchksoilchecked
        formtoc.frmcircularcolumn.circcolumndiameter = formtoc.frmGeneral.deffrmcircularcolumncirccolumndiameter
    End Sub
    ''' <summary>
    ''' Loads the default mix and drives the supplementary-material check boxes through their change
    ''' handlers. It then works out the dependent results in order: fresh temperature, mixture
    ''' indices, assignalphabetatau on frmmaterialinputs, and the pie chart. newfile runs it before
    ''' newmaterialinputs, which then reads actenergy, beta, tau, alpha and hu from
    ''' frmmaterialinputs.
    ''' </summary>
    Private Sub newmixtureproportions()
        formtoc.frmmixtureproportioninputs.chklowrange.Checked = formtoc.frmGeneral.deffrmmixtureproportioninputschklowrangeChecked
        formtoc.frmmixtureproportioninputs.chkmidrange.Checked = formtoc.frmGeneral.deffrmmixtureproportioninputschkmidrangeChecked
        formtoc.frmmixtureproportioninputs.chkhighrange.Checked = formtoc.frmGeneral.deffrmmixtureproportioninputschkhighrangeChecked
        formtoc.frmmixtureproportioninputs.chkretarder.Checked = formtoc.frmGeneral.deffrmmixtureproportioninputschkretarderChecked
        formtoc.frmmixtureproportioninputs.chkaccelerator.Checked = formtoc.frmGeneral.deffrmmixtureproportioninputschkacceleratorChecked
        formtoc.frmmixtureproportioninputs.chkdci.Checked = formtoc.frmGeneral.deffrmmixtureproportioninputschkdcichecked
        formtoc.frmmixtureproportioninputs.chksra.Checked = formtoc.frmGeneral.deffrmmixtureproportioninputschksrachecked

        formtoc.frmmixtureproportioninputs.classccontent = formtoc.frmGeneral.deffrmmixtureproportioninputsclassccontent
        formtoc.frmmixtureproportioninputs.classcCaO = formtoc.frmGeneral.deffrmmixtureproportioninputsclasscCaO
        formtoc.frmmixtureproportioninputs.classfcontent = formtoc.frmGeneral.deffrmmixtureproportioninputsclassfcontent
        formtoc.frmmixtureproportioninputs.classfCaO = formtoc.frmGeneral.deffrmmixtureproportioninputsclassfCaO
        formtoc.frmmixtureproportioninputs.slagcontent = formtoc.frmGeneral.deffrmmixtureproportioninputsslagcontent
        formtoc.frmmixtureproportioninputs.silicafumecontent = formtoc.frmGeneral.deffrmmixtureproportioninputssilicafumecontent
        formtoc.frmmixtureproportioninputs.ultrafinecontent = formtoc.frmGeneral.deffrmmixtureproportioninputsultrafinecontent

        'kluge to get the form set up with the correct items hidden by group and not visible
        formtoc.frmmixtureproportioninputs.cboclassc.Checked = True
        ' Setting Checked raises CheckedChanged only when the value actually changes. True
        ' followed by False therefore makes the class C handler run for the unchecked state even
        ' if the box was already clear. The three boxes after it are simply cleared, and each
        ' raises an event only if it was checked.
        formtoc.frmmixtureproportioninputs.cboclassc.Checked = False
        formtoc.frmmixtureproportioninputs.cboclassf.Checked = False
        formtoc.frmmixtureproportioninputs.cboslag.Checked = False
        ' The slag chemistry is written while slag is still unchecked, before the default check
        ' states below are applied.
        formtoc.frmmixtureproportioninputs.slagalkali = formtoc.frmGeneral.deffrmmixtureproportioninputsslagalkalicontent
        formtoc.frmmixtureproportioninputs.slagcalciumoxide = formtoc.frmGeneral.deffrmmixtureproportioninputsslagcalciumoxidecontent
        formtoc.frmmixtureproportioninputs.slagalumina = formtoc.frmGeneral.deffrmmixtureproportioninputsslagaluminacontent
        formtoc.frmmixtureproportioninputs.cbosilicafume.Checked = False
        formtoc.frmmixtureproportioninputs.chkultrafine.Checked = False

        ' The final check states come from the defaults. A default of True raises each handler
        ' again, this time for the checked state.
        formtoc.frmmixtureproportioninputs.cboclassc.Checked = formtoc.frmGeneral.deffrmmixtureproportioninputsclasscchecked
        formtoc.frmmixtureproportioninputs.cboclassf.Checked = formtoc.frmGeneral.deffrmmixtureproportioninputsclassfchecked
        formtoc.frmmixtureproportioninputs.cboslag.Checked = formtoc.frmGeneral.deffrmmixtureproportioninputsslagchecked
        formtoc.frmmixtureproportioninputs.cbosilicafume.Checked = formtoc.frmGeneral.deffrmmixtureproportioninputssilicafumechecked
        formtoc.frmmixtureproportioninputs.chkultrafine.Checked = formtoc.frmGeneral.deffrmmixtureproportioninputsuffachecked

        formtoc.frmmixtureproportioninputs.cementcontent = formtoc.frmGeneral.deffrmmixtureproportioninputscementcontent
        formtoc.frmmixtureproportioninputs.watercontent = formtoc.frmGeneral.deffrmmixtureproportioninputswatercontent
        formtoc.frmmixtureproportioninputs.coarseaggregatecontent = formtoc.frmGeneral.deffrmmixtureproportioninputscoarseaggregatecontent
        formtoc.frmmixtureproportioninputs.fineaggregatecontent = formtoc.frmGeneral.deffrmmixtureproportioninputsfineaggregatecontent
        formtoc.frmmixtureproportioninputs.aircontent = formtoc.frmGeneral.deffrmmixtureproportioninputsaircontent
        ' freshtempcalc runs here with the new proportions but before newfreshtemperatureinputs
        ' has loaded the default constituent temperatures. At this point it sees whatever
        ' temperatures frmtempinputs still holds. newenvironmentinputs later calls
        ' calcfreshtemperaturefromambient.
        formtoc.frmtempinputs.freshtempcalc()

        ' The mixture indices are worked out before assignalphabetatau and calcpiechart run.
        ' setdata calls calcpiechart again before it reads the sacks and water-ratio fields.
        formtoc.frmmixtureproportioninputs.calculatemixtureindices()
        formtoc.frmmaterialinputs.assignalphabetatau()
        formtoc.frmmixtureproportioninputs.calcpiechart()
    End Sub
    ''' <summary>
    ''' Loads the default proportioning inputs onto frmaci211. These cover strength, test count,
    ''' air, slump, standard deviation, gradation and optimisation choices, exposure flags,
    ''' supplementary-material percentages and specific gravities, and the slider positions. Every
    ''' spin box or slider assigned here throws if its default falls outside the control's limits.
    ''' </summary>
    Private Sub newaci211inputs()
        formtoc.frmaci211.nudspecifiedstrength.Value = formtoc.frmGeneral.deffrmaci211nudspecifiedstrength
        formtoc.frmaci211.cbonumberstddevtests.Text = formtoc.frmGeneral.deffrmaci211cbonumberstddevtests
        formtoc.frmaci211.nudair.Value = formtoc.frmGeneral.deffrmaci211nudair
        formtoc.frmaci211.nudslump.Value = formtoc.frmGeneral.deffrmaci211nudslump
        formtoc.frmaci211.nudstandarddeviation.Value = formtoc.frmGeneral.deffrmaci211nudstddev
        formtoc.frmaci211.assigndefaultgradation(formtoc.frmGeneral.deffrmaci211rad57)
        formtoc.frmaci211.assigndefaultgradationoptimizationmethod(formtoc.frmGeneral.deffrmaci211radoptimize)
        ' True then False makes the optimize handler run for the unchecked state even when the box
        ' was already clear. The default assignment that follows raises it again only if the
        ' default is True.
        formtoc.frmaci211.chkoptimizeaggregates.Checked = True: formtoc.frmaci211.chkoptimizeaggregates.Checked = False  'to get correct case to appear
        formtoc.frmaci211.chkoptimizeaggregates.Checked = formtoc.frmGeneral.deffrmaci211chkoptimize
        formtoc.frmaci211.radnegligible.Checked = formtoc.frmGeneral.deffrmaci211radnegligible
        formtoc.frmaci211.chkdeicing.Checked = formtoc.frmGeneral.deffrmaci211chkdeicing
        formtoc.frmaci211.chkfreezingthawing.Checked = formtoc.frmGeneral.deffrmaci211chkfreezingthawing
        formtoc.frmaci211.chklowpermeability.Checked = formtoc.frmGeneral.deffrmaci211chklowpermeability
        formtoc.frmaci211.nudcfa.Value = formtoc.frmGeneral.deffrmaci211percentcash
        formtoc.frmaci211.nudsgcfa.Value = formtoc.frmGeneral.deffrmaci211sgcash
        formtoc.frmaci211.nudffa.Value = formtoc.frmGeneral.deffrmaci211percentfash
        formtoc.frmaci211.nudsgffa.Value = formtoc.frmGeneral.deffrmaci211sgfash
        formtoc.frmaci211.nudslag.Value = formtoc.frmGeneral.deffrmaci211percentslag
        formtoc.frmaci211.nudsgslag.Value = formtoc.frmGeneral.deffrmaci211sgslag
        formtoc.frmaci211.nudsilica.Value = formtoc.frmGeneral.deffrmaci211percentsilica
        formtoc.frmaci211.nudsgsilica.Value = formtoc.frmGeneral.deffrmaci211sgsilica
        formtoc.frmaci211.nuduffa.Value = formtoc.frmGeneral.deffrmaci211percentuffa
        formtoc.frmaci211.nudsguffa.Value = formtoc.frmGeneral.deffrmaci211sguffa
        formtoc.frmaci211.nudsgcement.Value = formtoc.frmGeneral.deffrmaci211sgcement
        formtoc.frmaci211.nudsgcoarse.Value = formtoc.frmGeneral.deffrmaci211sgcoarse
        formtoc.frmaci211.nudfineness.Value = formtoc.frmGeneral.deffrmaci211fineness
        formtoc.frmaci211.nudsgfine.Value = formtoc.frmGeneral.deffrmaci211sgfine
        formtoc.frmaci211.trkair.Value = formtoc.frmGeneral.deffrmaci211aireffect
        formtoc.frmaci211.trkaggshape.Value = formtoc.frmGeneral.deffrmaci211aggregateshape
        formtoc.frmaci211.trkgrading.Value = formtoc.frmGeneral.deffrmaci211combinedgrading
        formtoc.frmaci211.trkmineral.Value = formtoc.frmGeneral.deffrmaci211minerals
        formtoc.frmaci211.trkother.Value = formtoc.frmGeneral.deffrmaci211other
        formtoc.frmaci211.chkfixwtocm.Checked = formtoc.frmGeneral.deffrmaci211chkwtocm
        ' newFileSelected is called last, after every default above is in place.
        formtoc.frmaci211.newFileSelected()
    End Sub
    ''' <summary>
    ''' Sets the cement and aggregate types and clears the three manual hydration and cement boxes.
    ''' It then recomputes aggregate thermal properties and copies the hydration parameters into the
    ''' holding fields.
    ''' </summary>
    Private Sub newmaterialinputs()
        'MaterialInputs
        formtoc.frmmaterialinputs.cbocementtype.Text = formtoc.frmGeneral.deffrmmaterialinputscbocementtypeText
        ' The CO2 default is stored as text. CDec converts it to the spin box's Decimal, and text
        ' that is not a number throws InvalidCastException here.
        formtoc.frmmaterialinputs.nudCO2.Value = CDec(formtoc.frmGeneral.deffrmmaterialinputsnudCO2Text)
        formtoc.frmmaterialinputs.cbomanualcement.Checked = False
        formtoc.frmmaterialinputs.cbomanualhydration.Checked = False
        formtoc.frmmaterialinputs.chksealmanualhydration.Checked = False
        formtoc.frmmaterialinputs.cbofineaggtype.Text = formtoc.frmGeneral.deffrmmaterialinputscbofineaggtypeText
        formtoc.frmmaterialinputs.cbosecondfineagg.Text = formtoc.frmGeneral.deffrmmaterialinputscbosecondfineaggtypeText
        formtoc.frmmaterialinputs.cbocoarseaggtype.Text = formtoc.frmGeneral.deffrmmaterialinputscbocoarseaggtypeText
        formtoc.frmmaterialinputs.cbosecondcoarseagg.Text = formtoc.frmGeneral.deffrmmaterialinputscbosecondcoarseaggtypeText
        formtoc.frmmaterialinputs.cbothirdcoarseagg.Text = formtoc.frmGeneral.deffrmmaterialinputscbothirdcoarseaggtypeText
        ' Unchanged aggregate types raise no change event, so k and Cp are worked out again here in
        ' the new analysis's units.
        formtoc.frmmaterialinputs.calcaggthermalprops()
        ' These copies are replaced at the start of setdata, which reads the same five fields
        ' again before any control events fire.
        tempactenergy = formtoc.frmmaterialinputs.actenergy
        tempbeta = formtoc.frmmaterialinputs.beta
        temptau = formtoc.frmmaterialinputs.tau
        tempalpha = formtoc.frmmaterialinputs.alpha
        temphu = formtoc.frmmaterialinputs.hu
    End Sub
    ''' <summary>
    ''' Sets the unit-dependent limits, the maturity-method radio, the equivalent-age and curve
    ''' constants, and every mechanical-property spin box from its default. nudfult's range is
    ''' changed in two stages around its Value. The English path raises Maximum to 15000 before the
    ''' Value is set, and the SI path lowers Maximum only afterwards, at the end of this method.
    ''' </summary>
    Private Sub newmechanicalproperties()
        Dim tempconverttokpa As Double
        If formtoc.frmGeneral.unittype = unittypeenum.english Then tempconverttokpa = 1 Else tempconverttokpa = 0.006894757293  '0.006895 Metric=>kpa; Mpci=>kPa
        'MechanicalProperties
        If formtoc.frmGeneral.unittype = unittypeenum.english Then
            formtoc.frmmechanicalproperties.nudfult.Maximum = 15000
            formtoc.frmpavementdimensions.nudpavementthickness.Minimum = 4
            formtoc.frmpavementdimensions.nudsubbase1thickness.Minimum = 1
            formtoc.frmpavementdimensions.nudsubbase2thickness.Minimum = 1
        Else
            formtoc.frmpavementdimensions.nudpavementthickness.Maximum = 609.6
            formtoc.frmpavementdimensions.nudsubbase1thickness.Maximum = 609.6
            formtoc.frmpavementdimensions.nudsubbase2thickness.Maximum = 609.6
        End If

        ' Only a default equal to the string "Nurse-Saul" checks radnursesaul. Any other value
        ' checks radequivalentage.
        If formtoc.frmGeneral.deffrmmechanicalpropertiesequivalentage = "Nurse-Saul" Then
            formtoc.frmmechanicalproperties.radnursesaul.Checked = True
        Else
            formtoc.frmmechanicalproperties.radequivalentage.Checked = True
        End If
        formtoc.frmmechanicalproperties.equivageQ = formtoc.frmGeneral.deffrmmechanicalpropertiesQ
        formtoc.frmmechanicalproperties.equivageTr = formtoc.frmGeneral.deffrmmechanicalpropertiesTr
        formtoc.frmmechanicalproperties.a = formtoc.frmGeneral.deffrmmechanicalpropertiesa
        formtoc.frmmechanicalproperties.b = formtoc.frmGeneral.deffrmmechanicalpropertiesb

        formtoc.frmmechanicalproperties.chkcalculatethermalstresses.Checked = formtoc.frmGeneral.deffrmmechanicalpropertieschkcalculatethermalstresses
        formtoc.frmmechanicalproperties.chkmanualLLM.Checked = formtoc.frmGeneral.deffrmmechanicalpropertieschkmanualLLM
        ' In SI, nudfult's Maximum here is still whatever the previous analysis left. Coming from
        ' English, that is 15000, so any SI default fits before the Maximum is narrowed below.
        formtoc.frmmechanicalproperties.nudfult.Value = formtoc.frmGeneral.deffrmmechanicalpropertiesnudfult
        formtoc.frmmechanicalproperties.nudtaus.Value = formtoc.frmGeneral.deffrmmechanicalpropertiesnudtaus
        formtoc.frmmechanicalproperties.nudbetas.Value = formtoc.frmGeneral.deffrmmechanicalpropertiesnudbetas
        formtoc.frmmechanicalproperties.nudEmodcoeff.Value = formtoc.frmGeneral.deffrmmechanicalpropertiesnudEmodcoeff
        formtoc.frmmechanicalproperties.nudEmodexp.Value = formtoc.frmGeneral.deffrmmechanicalpropertiesnudEmodexp
        formtoc.frmmechanicalproperties.nudftcoeff.Value = formtoc.frmGeneral.deffrmmechanicalpropertiesnudftcoeff
        formtoc.frmmechanicalproperties.nudftexp.Value = formtoc.frmGeneral.deffrmmechanicalpropertiesnudftexp
        formtoc.frmmechanicalproperties.nuddeltat0.Value = formtoc.frmGeneral.deffrmmechanicalpropertiesnuddeltat0
        formtoc.frmmechanicalproperties.nuddeltat1.Value = formtoc.frmGeneral.deffrmmechanicalpropertiesnuddeltat1
        formtoc.frmmechanicalproperties.nuda1min.Value = formtoc.frmGeneral.deffrmmechanicalpropertiesnuda1min
        formtoc.frmmechanicalproperties.nuda1max.Value = formtoc.frmGeneral.deffrmmechanicalpropertiesnuda1max
        formtoc.frmmechanicalproperties.nudta1.Value = formtoc.frmGeneral.deffrmmechanicalpropertiesnudta1
        formtoc.frmmechanicalproperties.nudna1.Value = formtoc.frmGeneral.deffrmmechanicalpropertiesnudna1
        formtoc.frmmechanicalproperties.nuda2min.Value = formtoc.frmGeneral.deffrmmechanicalpropertiesnuda2min
        formtoc.frmmechanicalproperties.nuda2max.Value = formtoc.frmGeneral.deffrmmechanicalpropertiesnuda2max
        formtoc.frmmechanicalproperties.nudta2.Value = formtoc.frmGeneral.deffrmmechanicalpropertiesnudta2
        formtoc.frmmechanicalproperties.nudna2.Value = formtoc.frmGeneral.deffrmmechanicalpropertiesnudna2
        formtoc.frmmechanicalproperties.nudtempadjfactor.Value = formtoc.frmGeneral.deffrmmechanicalpropertiesnudtempadjfactor
        ' The English branch has nothing left to do because its Maximum was raised before the
        ' Value was set. SI narrows Maximum only now, once the default is in.
        If formtoc.frmGeneral.unittype = unittypeenum.english Then
        Else
            formtoc.frmmechanicalproperties.nudfult.Maximum = 103.42117238241D
        End If
    End Sub
    ''' <summary>
    ''' Loads default construction and curing settings into every member type's frames at once,
    ''' whichever of them are currently visible. These cover form liners, temperature source,
    ''' exposure temperatures, form type, plastic and blanket curing, R values, seal slab, deck,
    ''' pavement cure and precast cure.
    ''' </summary>
    Private Sub newmassconcreteconstructioninputs()
        'ConstructionInputs
        formtoc.frmconstructioninputs.chkwidthformliner.Checked = formtoc.frmGeneral.deffrmconstructioninputschkformlinerwidth
        formtoc.frmconstructioninputs.chkdepthformliner.Checked = formtoc.frmGeneral.deffrmconstructioninputschkformlinerdepth
        formtoc.frmconstructioninputs.radambienttemperature.Checked = formtoc.frmGeneral.deffrmconstructioninputsradambienttemp
        formtoc.frmconstructioninputs.radconstituenttemperatures.Checked = formtoc.frmGeneral.deffrmconstructioninputsradconstituenttemp
        formtoc.frmconstructioninputs.radmanualplacement.Checked = formtoc.frmGeneral.deffrmconstructioninputsradmanualtemp
        ' The placement temperature is written to the form only when manual placement ends up
        ' checked. The holding field gets the default either way, though setdata replaces it with
        ' the form's current value before using it.
        If formtoc.frmconstructioninputs.radmanualplacement.Checked = True Then formtoc.frmconstructioninputs.placementtemp = formtoc.frmGeneral.deffrmconstructioninputsplacementtemp
        tempplacementtemp = formtoc.frmGeneral.deffrmconstructioninputsplacementtemp
        formtoc.frmconstructioninputs.extwatertemp = formtoc.frmGeneral.deffrmconstructioninputsextwatertemp
        formtoc.frmconstructioninputs.extsoiltemp = formtoc.frmGeneral.deffrmconstructioninputsextsoiltemp
        formtoc.frmconstructioninputs.cboformtype.Text = formtoc.frmGeneral.deffrmconstructioninputscboformtypeText
        formtoc.frmconstructioninputs.cboformcolor.Text = formtoc.frmGeneral.deffrmconstructioninputscboformcolorText
        formtoc.frmconstructioninputs.cbocapbottom.Text = formtoc.frmGeneral.deffrmconstructioninputscbocapbottomText
        formtoc.frmconstructioninputs.cbosubbase.Text = formtoc.frmGeneral.deffrmconstructioninputscbosubbaseText
        formtoc.frmconstructioninputs.chkblackplastic.Checked = formtoc.frmGeneral.deffrmconstructioninputschkblackplastic
        formtoc.frmconstructioninputs.chkclearplastic.Checked = formtoc.frmGeneral.deffrmconstructioninputschkwhiteplastic
        formtoc.frmconstructioninputs.chkcure.Checked = formtoc.frmGeneral.deffrmconstructioninputschkwhitecure
        formtoc.frmconstructioninputs.chkwetblanket.Checked = formtoc.frmGeneral.deffrmconstructioninputschkwetblanket
        formtoc.frmconstructioninputs.delay = formtoc.frmGeneral.deffrmconstructioninputstxtdelay
        formtoc.frmconstructioninputs.blanketcuretime = formtoc.frmGeneral.deffrmconstructioninputstxtblankettime
        formtoc.frmconstructioninputs.removalage = formtoc.frmGeneral.deffrmconstructioninputstxtremovalage
        formtoc.frmconstructioninputs.txtprecastformthickness.Text = formtoc.frmGeneral.deffrmconstructioninputstxtformthickness
        formtoc.frmconstructioninputs.chkfootclear.Checked = formtoc.frmGeneral.deffrmconstructioninputschkwhiteplasticwithtopblanket
        formtoc.frmconstructioninputs.chkfootblackplastic.Checked = formtoc.frmGeneral.deffrmconstructioninputschkblackplasticwithtopblanket
        ' Widen, write, narrow. In English the range 0.25 to 11.348931798 is reached by raising
        ' Maximum first, since coming from SI it was 2, then writing the default, then raising
        ' Minimum. A default of 4 would throw if written while Maximum was still 2.
        If formtoc.frmGeneral.unittype = unittypeenum.english Then
            formtoc.frmconstructioninputs.nudrvalue.Maximum = 11.348931798D
            formtoc.frmconstructioninputs.nudrvalue.Value = formtoc.frmGeneral.deffrmconstructioninputsnudrvalue
            formtoc.frmconstructioninputs.nudrvalue.Minimum = 0.25
            formtoc.frmconstructioninputs.nudformRvalue.Maximum = 11.348931798D
            formtoc.frmconstructioninputs.nudformRvalue.Value = formtoc.frmGeneral.deffrmconstructioninputsnudformrvalue
            formtoc.frmconstructioninputs.nudformRvalue.Minimum = 0.25
        Else
            ' In SI the order is reversed, toward a range of 0.0440570098489898 to 2. Minimum is
            ' lowered first, the default is written while the English Maximum still holds, and
            ' Maximum is lowered last.
            formtoc.frmconstructioninputs.nudrvalue.Minimum = 0.0440570098489898D
            'Kluge to fix probelm with control giving a value higher than the maximum allowed.
            formtoc.frmconstructioninputs.nudrvalue.Value = formtoc.frmGeneral.deffrmconstructioninputsnudrvalue
            formtoc.frmconstructioninputs.nudrvalue.Maximum = 2
            formtoc.frmconstructioninputs.nudformRvalue.Minimum = 0.0440570098489898D
            formtoc.frmconstructioninputs.nudformRvalue.Value = formtoc.frmGeneral.deffrmconstructioninputsnudformrvalue
            formtoc.frmconstructioninputs.nudformRvalue.Maximum = 2
        End If


        ' The seal age's designer range comes back first: a shorter duration in the previous
        ' analysis may have lowered Maximum (and Minimum with it) below the default.
        formtoc.frmconstructioninputs.nudsealslabage.Maximum = 336
        ' Worked example: if an earlier limit had pulled both bounds down to 12, restoring Maximum
        ' 336 and then Minimum 22 gives a range of 22 to 336 again, and the default is written
        ' inside it.
        formtoc.frmconstructioninputs.nudsealslabage.Minimum = 22
        formtoc.frmconstructioninputs.nudsealslabage.Value = formtoc.frmGeneral.deffrmconstructioninputsnudsealslagage
        formtoc.frmconstructioninputs.chkwhitebridgeplastic.Checked = formtoc.frmGeneral.deffrmconstructioninputschkwhitebridgeplastic
        formtoc.frmconstructioninputs.chkblackbridgeplastic.Checked = formtoc.frmGeneral.deffrmconstructioninputschkblackbridgeplastic
        formtoc.frmconstructioninputs.nudbridgeblankettime.Value = formtoc.frmGeneral.deffrmconstructioninputsnudbridgeblankettime
        formtoc.frmconstructioninputs.nudblanketremovalage.Value = formtoc.frmGeneral.deffrmconstructioninputsnudblanketremovalage
        formtoc.frmconstructioninputs.nudconcremovalage.Value = formtoc.frmGeneral.deffrmconstructioninputsnudconcremovalage

        formtoc.frmconstructioninputs.cbopavementcure.Text = formtoc.frmGeneral.deffrmconstructioninputscbopavementcuretext
        formtoc.frmconstructioninputs.nudapplicationrate.Value = formtoc.frmGeneral.deffrmconstructioninputsnudapplicationrate
        formtoc.frmconstructioninputs.nudtimedelay.Value = formtoc.frmGeneral.deffrmconstructioninputsnudtimedelay
        formtoc.frmconstructioninputs.nudcureremoval.Value = formtoc.frmGeneral.deffrmconstructioninputsnudcureremoval

        formtoc.frmconstructioninputs.cbocuremethodcolor.Text = formtoc.frmGeneral.deffrmconstructioninputscbocuremethodcolortext
        formtoc.frmconstructioninputs.cboprecastsubbase.Text = formtoc.frmGeneral.deffrmconstructioninputscboprecastsubbase
        formtoc.frmconstructioninputs.chkprecastwhiteplastic.Checked = formtoc.frmGeneral.deffrmconstructioninputschkprecastwhiteplastic
        formtoc.frmconstructioninputs.chkprecastblackplastic.Checked = formtoc.frmGeneral.deffrmconstructioninputschkprecastblackplastic
        formtoc.frmconstructioninputs.chkprecastblanket.Checked = formtoc.frmGeneral.deffrmconstructioninputschkprecastblanket
        formtoc.frmconstructioninputs.chkcureonsides.Checked = formtoc.frmGeneral.deffrmconstructioninputschkcureonsides
        formtoc.frmconstructioninputs.nudprecastcuretime.Value = formtoc.frmGeneral.deffrmconstructioninputsnudprecastcuretime

    End Sub
    ''' <summary>
    ''' Writes the default constituent temperatures, ice amount, moisture and absorption into
    ''' frmtempinputs fields only. Their text boxes are filled later by setdata, which leaves any
    ''' zero field blank.
    ''' </summary>
    Private Sub newfreshtemperatureinputs()
        'TempInputs
        formtoc.frmtempinputs.cementtemp = formtoc.frmGeneral.deffrmtempinputscementtemp
        formtoc.frmtempinputs.watertemp = formtoc.frmGeneral.deffrmtempinputswatertemp
        formtoc.frmtempinputs.iceamount = formtoc.frmGeneral.deffrmtempinputsiceamount
        formtoc.frmtempinputs.coarsetemp = formtoc.frmGeneral.deffrmtempinputscoarsetemp
        formtoc.frmtempinputs.finetemp = formtoc.frmGeneral.deffrmtempinputsfinetemp
        formtoc.frmtempinputs.coarsepercentmoist = formtoc.frmGeneral.deffrmtempinputscoarsepercentmoist
        formtoc.frmtempinputs.finepercentmoist = formtoc.frmGeneral.deffrmtempinputsfinepercentmoist
        formtoc.frmtempinputs.coarseabsorption = formtoc.frmGeneral.deffrmtempinputscoarseabsorption
        formtoc.frmtempinputs.fineabsorption = formtoc.frmGeneral.deffrmtempinputsfineabsorption
    End Sub
    ''' <summary>
    ''' Clears all five manual weather overrides so calcweather runs with none of them set, then
    ''' clears changeweather. The temperatures are then converted to the active units, and the fresh
    ''' temperature is derived from the ambient values.
    ''' </summary>
    Private Sub newenvironmentinputs()
        formtoc.frmenvironment.chkmanualtemp.Checked = False
        formtoc.frmenvironment.chkmanualhumidity.Checked = False
        formtoc.frmenvironment.chkmanualwind.Checked = False
        formtoc.frmenvironment.chkmanualcloud.Checked = False
        formtoc.frmenvironment.chkmanualyearlytemp.Checked = False

        formtoc.frmenvironment.calcweather()
        formtoc.frmenvironment.changeweather = False

        'change weather data to proper units->
        Dim unittemp As Single
        Dim unittemp2 As Integer
        If formtoc.frmGeneral.unittype = unittypeenum.english Then
            unittemp = 1.8
            unittemp2 = 32
        Else
            unittemp = 1
            unittemp2 = 0
        End If

        formtoc.frmenvironment.gettempdatafromdatatable()
        formtoc.frmenvironment.recalcweatherdata(1, unittemp, unittemp2)
        ' Runs only after the weather is in the chosen units and after
        ' newmassconcreteconstructioninputs has loaded the construction defaults.
        formtoc.frmconstructioninputs.calcfreshtemperaturefromambient()

        formtoc.frmenvironment.cbotemppointsperyear.Text = formtoc.frmGeneral.deffrmenvironmentcbotemppointsperyeartext
    End Sub
    ''' <summary>
    ''' Follows the same pattern as newmixtureproportions for the second mix, with three
    ''' differences. The five supplementary boxes are only cleared, without a True-then-False
    ''' toggle. The contents are loaded after the check states. No fresh-temperature or hydration
    ''' step follows, only the indices and the chart.
    ''' </summary>
    Private Sub newprecastpanelmixproportions()
        formtoc.frmprecastpanelmixproportions.chklowrange.Checked = formtoc.frmGeneral.deffrmprecastpanelmixproportionschklowrangeChecked
        formtoc.frmprecastpanelmixproportions.chkmidrange.Checked = formtoc.frmGeneral.deffrmprecastpanelmixproportionschkmidrangeChecked
        formtoc.frmprecastpanelmixproportions.chkhighrange.Checked = formtoc.frmGeneral.deffrmprecastpanelmixproportionschkhighrangeChecked
        formtoc.frmprecastpanelmixproportions.chkretarder.Checked = formtoc.frmGeneral.deffrmprecastpanelmixproportionschkretarderChecked
        formtoc.frmprecastpanelmixproportions.chkaccelerator.Checked = formtoc.frmGeneral.deffrmprecastpanelmixproportionschkacceleratorChecked
        formtoc.frmprecastpanelmixproportions.chkdci.Checked = formtoc.frmGeneral.deffrmprecastpanelmixproportionschkdcichecked
        formtoc.frmprecastpanelmixproportions.chksra.Checked = formtoc.frmGeneral.deffrmprecastpanelmixproportionschksrachecked

        'Kluge to get the form set up with the correct items hidden by group and not visible
        formtoc.frmprecastpanelmixproportions.cboclassc.Checked = False
        formtoc.frmprecastpanelmixproportions.cboclassf.Checked = False
        formtoc.frmprecastpanelmixproportions.cboslag.Checked = False
        formtoc.frmprecastpanelmixproportions.cbosilicafume.Checked = False
        formtoc.frmprecastpanelmixproportions.chkultrafine.Checked = False

        formtoc.frmprecastpanelmixproportions.cboclassc.Checked = formtoc.frmGeneral.deffrmprecastpanelmixproportionsclasscchecked
        formtoc.frmprecastpanelmixproportions.cboclassf.Checked = formtoc.frmGeneral.deffrmprecastpanelmixproportionsclassfchecked
        formtoc.frmprecastpanelmixproportions.cboslag.Checked = formtoc.frmGeneral.deffrmprecastpanelmixproportionsslagchecked
        formtoc.frmprecastpanelmixproportions.slagalkali = formtoc.frmGeneral.deffrmprecastpanelmixproportionsslagalkalicontent
        formtoc.frmprecastpanelmixproportions.slagcalciumoxide = formtoc.frmGeneral.deffrmprecastpanelmixproportionsslagcalciumoxidecontent
        formtoc.frmprecastpanelmixproportions.slagalumina = formtoc.frmGeneral.deffrmprecastpanelmixproportionsslagaluminacontent
        formtoc.frmprecastpanelmixproportions.cbosilicafume.Checked = formtoc.frmGeneral.deffrmprecastpanelmixproportionssilicafumechecked
        formtoc.frmprecastpanelmixproportions.chkultrafine.Checked = formtoc.frmGeneral.deffrmprecastpanelmixproportionsuffachecked

        formtoc.frmprecastpanelmixproportions.cementcontent = formtoc.frmGeneral.deffrmprecastpanelmixproportionscementcontent
        formtoc.frmprecastpanelmixproportions.watercontent = formtoc.frmGeneral.deffrmprecastpanelmixproportionswatercontent
        formtoc.frmprecastpanelmixproportions.coarseaggregatecontent = formtoc.frmGeneral.deffrmprecastpanelmixproportionscoarseaggregatecontent
        formtoc.frmprecastpanelmixproportions.fineaggregatecontent = formtoc.frmGeneral.deffrmprecastpanelmixproportionsfineaggregatecontent
        formtoc.frmprecastpanelmixproportions.aircontent = formtoc.frmGeneral.deffrmprecastpanelmixproportionsaircontent
        formtoc.frmprecastpanelmixproportions.classccontent = formtoc.frmGeneral.deffrmprecastpanelmixproportionsclassccontent
        formtoc.frmprecastpanelmixproportions.classcCaO = formtoc.frmGeneral.deffrmprecastpanelmixproportionsclasscCaO
        formtoc.frmprecastpanelmixproportions.classfcontent = formtoc.frmGeneral.deffrmprecastpanelmixproportionsclassfcontent
        formtoc.frmprecastpanelmixproportions.classfCaO = formtoc.frmGeneral.deffrmprecastpanelmixproportionsclassfCaO
        formtoc.frmprecastpanelmixproportions.slagcontent = formtoc.frmGeneral.deffrmprecastpanelmixproportionsslagcontent
        formtoc.frmprecastpanelmixproportions.silicafumecontent = formtoc.frmGeneral.deffrmprecastpanelmixproportionssilicafumecontent
        formtoc.frmprecastpanelmixproportions.ultrafinecontent = formtoc.frmGeneral.deffrmprecastpanelmixproportionsultrafinecontent

        formtoc.frmprecastpanelmixproportions.calculatemixtureindices()
        formtoc.frmprecastpanelmixproportions.calcpiechart()

    End Sub
    ''' <summary>
    ''' Mirrors newaci211inputs for frmprecastpanelaci211, but it has no optimize-aggregates toggle
    ''' and no closing newFileSelected call.
    ''' </summary>
    Private Sub newprecastpanelaci211()
        formtoc.frmprecastpanelaci211.nudspecifiedstrength.Value = formtoc.frmGeneral.deffrmprecastpanelaci211nudspecifiedstrength
        formtoc.frmprecastpanelaci211.cbonumberstddevtests.Text = formtoc.frmGeneral.deffrmprecastpanelaci211cbonumberstddevtests
        formtoc.frmprecastpanelaci211.nudair.Value = formtoc.frmGeneral.deffrmprecastpanelaci211nudair
        formtoc.frmprecastpanelaci211.nudslump.Value = formtoc.frmGeneral.deffrmprecastpanelaci211nudslump
        formtoc.frmprecastpanelaci211.nudstandarddeviation.Value = formtoc.frmGeneral.deffrmprecastpanelaci211nudstddev
        formtoc.frmprecastpanelaci211.assigndefaultgradation(formtoc.frmGeneral.deffrmprecastpanelaci211rad57)
        formtoc.frmprecastpanelaci211.assigndefaultgradationoptimizationmethod(formtoc.frmGeneral.deffrmprecastpanelaci211radoptimize)
        formtoc.frmprecastpanelaci211.chkoptimizeaggregates.Checked = formtoc.frmGeneral.deffrmprecastpanelaci211chkoptimize
        formtoc.frmprecastpanelaci211.radnegligible.Checked = formtoc.frmGeneral.deffrmprecastpanelaci211radnegligible
        formtoc.frmprecastpanelaci211.chkdeicing.Checked = formtoc.frmGeneral.deffrmprecastpanelaci211chkdeicing
        formtoc.frmprecastpanelaci211.chkfreezingthawing.Checked = formtoc.frmGeneral.deffrmprecastpanelaci211chkfreezingthawing
        formtoc.frmprecastpanelaci211.chklowpermeability.Checked = formtoc.frmGeneral.deffrmprecastpanelaci211chklowpermeability
        formtoc.frmprecastpanelaci211.nudcfa.Value = formtoc.frmGeneral.deffrmprecastpanelaci211percentcash
        formtoc.frmprecastpanelaci211.nudsgcfa.Value = formtoc.frmGeneral.deffrmprecastpanelaci211sgcash
        formtoc.frmprecastpanelaci211.nudffa.Value = formtoc.frmGeneral.deffrmprecastpanelaci211percentfash
        formtoc.frmprecastpanelaci211.nudsgffa.Value = formtoc.frmGeneral.deffrmprecastpanelaci211sgfash
        formtoc.frmprecastpanelaci211.nudslag.Value = formtoc.frmGeneral.deffrmprecastpanelaci211percentslag
        formtoc.frmprecastpanelaci211.nudsgslag.Value = formtoc.frmGeneral.deffrmprecastpanelaci211sgslag
        formtoc.frmprecastpanelaci211.nudsilica.Value = formtoc.frmGeneral.deffrmprecastpanelaci211percentsilica
        formtoc.frmprecastpanelaci211.nudsgsilica.Value = formtoc.frmGeneral.deffrmprecastpanelaci211sgsilica
        formtoc.frmprecastpanelaci211.nuduffa.Value = formtoc.frmGeneral.deffrmprecastpanelaci211percentuffa
        formtoc.frmprecastpanelaci211.nudsguffa.Value = formtoc.frmGeneral.deffrmprecastpanelaci211sguffa
        formtoc.frmprecastpanelaci211.nudsgcement.Value = formtoc.frmGeneral.deffrmprecastpanelaci211sgcement
        formtoc.frmprecastpanelaci211.nudsgcoarse.Value = formtoc.frmGeneral.deffrmprecastpanelaci211sgcoarse
        formtoc.frmprecastpanelaci211.nudfineness.Value = formtoc.frmGeneral.deffrmprecastpanelaci211fineness
        formtoc.frmprecastpanelaci211.nudsgfine.Value = formtoc.frmGeneral.deffrmprecastpanelaci211sgfine
        formtoc.frmprecastpanelaci211.trkair.Value = formtoc.frmGeneral.deffrmprecastpanelaci211aireffect
        formtoc.frmprecastpanelaci211.trkaggshape.Value = formtoc.frmGeneral.deffrmprecastpanelaci211aggregateshape
        formtoc.frmprecastpanelaci211.trkgrading.Value = formtoc.frmGeneral.deffrmprecastpanelaci211combinedgrading
        formtoc.frmprecastpanelaci211.trkmineral.Value = formtoc.frmGeneral.deffrmprecastpanelaci211minerals
        formtoc.frmprecastpanelaci211.trkother.Value = formtoc.frmGeneral.deffrmprecastpanelaci211other
        formtoc.frmprecastpanelaci211.chkfixwtocm.Checked = formtoc.frmGeneral.deffrmprecastpanelaci211chkwtocm

    End Sub
    ''' <summary>
    ''' Uses the same widen, write, narrow order as the other unit ranges. Deck thickness is 3 to 14
    ''' in English and 76.2 to 355.6 in SI, each bound times 25.4. Coming from SI, Minimum drops to
    ''' 3 while Maximum is still 355.6, so an English default of 8 fits; Maximum then drops to 14.
    ''' nudfult follows the same two-stage rule as in newmechanicalproperties.
    ''' </summary>
    Private Sub newdeckdimensions()
        If formtoc.frmGeneral.unittype = unittypeenum.english Then
            formtoc.frmmechanicalproperties.nudfult.Maximum = 15000
            formtoc.frmdeckdimensions.nuddeckthickness.Minimum = 3
            formtoc.frmdeckdimensions.nudprecastpanelthickness.Minimum = 2
            formtoc.frmdeckdimensions.nudcoverdepth.Minimum = 0.5
            formtoc.frmdeckdimensions.nudbottommatcover.Minimum = 2
        Else
            formtoc.frmdeckdimensions.nuddeckthickness.Maximum = 355.6
            formtoc.frmdeckdimensions.nudprecastpanelthickness.Maximum = 203.2
            formtoc.frmdeckdimensions.nudcoverdepth.Maximum = 101.6
            formtoc.frmdeckdimensions.nudbottommatcover.Maximum = 330.2
        End If
        'DeckDimensions
        formtoc.frmdeckdimensions.nuddeckthickness.Value = formtoc.frmGeneral.deffrmdeckdimensionsnuddeckthickness
        formtoc.frmdeckdimensions.nudcoverdepth.Value = formtoc.frmGeneral.deffrmdeckdimensionsnudtopcover
        formtoc.frmdeckdimensions.nudnummatssteel.Value = formtoc.frmGeneral.deffrmdeckdimensionsnudmatssteel
        formtoc.frmdeckdimensions.chkprecastpanel.Checked = formtoc.frmGeneral.deffrmdeckdimensionschkprecastpanel
        formtoc.frmdeckdimensions.nudprecastpanelthickness.Value = formtoc.frmGeneral.deffrmdeckdimensionsnudpanelthickness
        ' The bottom-mat cover default depends on the precast-panel box set just above. Checked
        ' takes the precast default, and unchecked takes the cast-in-place default.
        If formtoc.frmdeckdimensions.chkprecastpanel.Checked = True Then formtoc.frmdeckdimensions.nudbottommatcover.Value = formtoc.frmGeneral.deffrmdeckdimensionsprecastnudbottomcover Else formtoc.frmdeckdimensions.nudbottommatcover.Value = formtoc.frmGeneral.deffrmdeckdimensionscastinplacenudbottomcover

        If formtoc.frmGeneral.unittype = unittypeenum.english Then
            formtoc.frmdeckdimensions.nuddeckthickness.Maximum = 14
            formtoc.frmdeckdimensions.nudprecastpanelthickness.Maximum = 8
            formtoc.frmdeckdimensions.nudcoverdepth.Maximum = 4
            formtoc.frmdeckdimensions.nudbottommatcover.Maximum = 13
        Else
            formtoc.frmmechanicalproperties.nudfult.Maximum = 103.42117238241D
            formtoc.frmdeckdimensions.nuddeckthickness.Minimum = 76.2
            formtoc.frmdeckdimensions.nudprecastpanelthickness.Minimum = 50.8
            formtoc.frmdeckdimensions.nudcoverdepth.Minimum = 12.7
            formtoc.frmdeckdimensions.nudbottommatcover.Minimum = 50.8
        End If
    End Sub
    ''' <summary>
    ''' Repeats the widening from newmechanicalproperties, loads the pavement and subbase defaults,
    ''' and then narrows. English ends with Maximums of 24, and SI ends with Minimums of 101.6 and
    ''' 25.4 (4 and 1 times 25.4).
    ''' </summary>
    Private Sub newpavementdimensions()
        If formtoc.frmGeneral.unittype = unittypeenum.english Then
            formtoc.frmpavementdimensions.nudpavementthickness.Minimum = 4
            formtoc.frmpavementdimensions.nudsubbase1thickness.Minimum = 1
            formtoc.frmpavementdimensions.nudsubbase2thickness.Minimum = 1
        Else
            formtoc.frmpavementdimensions.nudpavementthickness.Maximum = 609.6
            formtoc.frmpavementdimensions.nudsubbase1thickness.Maximum = 609.6
            formtoc.frmpavementdimensions.nudsubbase2thickness.Maximum = 609.6
        End If
        'PavementDimensions
        formtoc.frmpavementdimensions.nudpavementthickness.Value = formtoc.frmGeneral.deffrmpavementdimensionspavementthickness
        formtoc.frmpavementdimensions.nudsubbase1thickness.Value = formtoc.frmGeneral.deffrmpavementdimensionssubbase1thickness
        formtoc.frmpavementdimensions.cbosubbase1type.Text = formtoc.frmGeneral.deffrmpavementdimensionscbosubbase1type
        formtoc.frmpavementdimensions.chksecondsubbase.Checked = formtoc.frmGeneral.deffrmpavementdimensionschksubbase1
        formtoc.frmpavementdimensions.cbosubbase2type.Text = formtoc.frmGeneral.deffrmpavementdimensionscbosubbase2type
        formtoc.frmpavementdimensions.nudsubbase2thickness.Value = formtoc.frmGeneral.deffrmpavementdimensionsnudsubbase2thickness
        formtoc.frmpavementdimensions.cbosubgrade.Text = formtoc.frmGeneral.deffrmpavementdimensionscbosubbgrade
        If formtoc.frmGeneral.unittype = unittypeenum.english Then
            formtoc.frmpavementdimensions.nudpavementthickness.Maximum = 24
            formtoc.frmpavementdimensions.nudsubbase1thickness.Maximum = 24
            formtoc.frmpavementdimensions.nudsubbase2thickness.Maximum = 24
        Else
            formtoc.frmpavementdimensions.nudpavementthickness.Minimum = 101.6
            formtoc.frmpavementdimensions.nudsubbase1thickness.Minimum = 25.4
            formtoc.frmpavementdimensions.nudsubbase2thickness.Minimum = 25.4
        End If
    End Sub
    ''' <summary>
    ''' Loads the diffusion, chloride-threshold, barrier, exposure, cover and inhibitor defaults,
    ''' converting interval depth, cover and dose to SI where needed. It zeroes the stored initial
    ''' chloride profile and finishes with assignchloridelabels. It is the only public new* method
    ''' in this class, and newfile calls it right after setting the chloride units.
    ''' </summary>
    Public Sub newcorrosioninputs()
        'CorrosionInputs 
        formtoc.frmcorrosioninputs.nudtopD.Value = formtoc.frmGeneral.deffrmcorrosioninputsnudtopD
        formtoc.frmcorrosioninputs.nudtopm.Value = formtoc.frmGeneral.deffrmcorrosioninputsnudtopm
        formtoc.frmcorrosioninputs.nudbottomD.Value = formtoc.frmGeneral.deffrmcorrosioninputsnudbottomD
        formtoc.frmcorrosioninputs.nudbottomm.Value = formtoc.frmGeneral.deffrmcorrosioninputsnudbottomm

        formtoc.frmcorrosioninputs.cbotypetopmatsteel.Text = formtoc.frmGeneral.deffrmcorrosioninputstypetopmatsteel
        formtoc.frmcorrosioninputs.cbotypebottommatsteel.Text = formtoc.frmGeneral.deffrmcorrosioninputstypebottommatsteel
        formtoc.frmcorrosioninputs.chkmanualClthresshold.Checked = formtoc.frmGeneral.deffrmcorrosioninputschkmanualClthresshold
        formtoc.frmcorrosioninputs.nudtopClthresshold.Value = formtoc.frmGeneral.deffrmcorrosioninputstopClthresshold
        formtoc.frmcorrosioninputs.nudbottomClthresshold.Value = formtoc.frmGeneral.deffrmcorrosioninputsbottomClthresshold

        'kluge to show frames in corect alignment
        formtoc.frmcorrosioninputs.chkmanualprecastpaneldiffusion.Checked = False
        formtoc.frmcorrosioninputs.chkmanualprecastpaneldiffusion.Checked = True
        formtoc.frmcorrosioninputs.chkmanualcastinplaceDiffusion.Checked = False
        formtoc.frmcorrosioninputs.chkmanualcastinplaceDiffusion.Checked = True

        formtoc.frmcorrosioninputs.chkmanualprecastpaneldiffusion.Checked = formtoc.frmGeneral.deffrmcorrosioninputschkmanualprecastdiffusion
        formtoc.frmcorrosioninputs.chkmanualcastinplaceDiffusion.Checked = formtoc.frmGeneral.deffrmcorrosioninputschkmanualcastinplacediffusion
        formtoc.frmcorrosioninputs.nudprecastage.Value = formtoc.frmGeneral.deffrmcorrosioninputsnudprecastage
        formtoc.frmcorrosioninputs.chkmanualinitialCl.Checked = formtoc.frmGeneral.deffrmcorrosioninputschkmanualinitialCl

        If formtoc.frmGeneral.unittype = unittypeenum.english Then
            formtoc.frmcorrosioninputs.nudintervaldepth.Minimum = 0.25
            ' English range 0.25 to 25.5. Minimum is lowered first, from the SI value of 6.35,
            ' before the default is written.
            formtoc.frmcorrosioninputs.nudintervaldepth.Value = formtoc.frmGeneral.deffrmcorrosioninputsnudintervaldepth
            formtoc.frmcorrosioninputs.nudintervaldepth.Maximum = 25.5
        Else
            formtoc.frmcorrosioninputs.nudintervaldepth.Maximum = 647.7
            ' The default is scaled by 25.4 in SI whatever defunittype is, unlike the steel cover
            ' below. A default of 1 becomes 25.4, and the SI bounds 647.7 and 6.35 are 25.5 and
            ' 0.25 times 25.4.
            formtoc.frmcorrosioninputs.nudintervaldepth.Value = formtoc.frmGeneral.deffrmcorrosioninputsnudintervaldepth * 25.4
            formtoc.frmcorrosioninputs.nudintervaldepth.Minimum = 6.35
        End If

        ' Only runs once the array exists. It zeroes row 1 across columns 0 to
        ' numinitialdepthintervals inclusive, so the array's second dimension must hold at least
        ' numinitialdepthintervals + 1 entries.
        If formtoc.frmcorrosioninputs.initialCl IsNot Nothing Then
            For i = 0 To formtoc.frmcorrosioninputs.numinitialdepthintervals
                formtoc.frmcorrosioninputs.initialCl(1, i) = 0.0#
            Next
        End If
        formtoc.frmcorrosioninputs.radnobarrier.Checked = formtoc.frmGeneral.deffrmcorrosioninputsradnobarrier
        formtoc.frmcorrosioninputs.radmembrane.Checked = formtoc.frmGeneral.deffrmcorrosioninputsradmembrane
        formtoc.frmcorrosioninputs.radsealer.Checked = formtoc.frmGeneral.deffrmcorrosioninputsradsealer
        formtoc.frmcorrosioninputs.cboexposureclass.Text = formtoc.frmGeneral.deffrmcorrosioninputsexposureclass

        If formtoc.frmGeneral.unittype = unittypeenum.english Then
            formtoc.frmcorrosioninputs.nudsteelcover.Minimum = 0.5
            ' The cover default is converted according to the unit system it was stored in. An
            ' English default is used as is, and an SI one is divided by 25.4, so 50.8 gives 2.
            ' The English range is 0.5 to 3.
            formtoc.frmcorrosioninputs.nudsteelcover.Value = formtoc.frmGeneral.deffrmcorrosioninputssteelcover / If(formtoc.frmGeneral.defunittype = unittypeenum.english, 1, 25.4)
            formtoc.frmcorrosioninputs.nudsteelcover.Maximum = 3
            formtoc.frmcorrosioninputs.radaminesandesters.Text = "Amines and Esters (1 gal/yd³)"
            formtoc.frmcorrosioninputs.lblCNIdoseunits.Text = "gal/yd³"
            formtoc.frmcorrosioninputs.nudCNIdose.Minimum = 2
            formtoc.frmcorrosioninputs.nudCNIdose.Increment = 1
            formtoc.frmcorrosioninputs.nudCNIdose.Value = formtoc.frmGeneral.deffrmcorrosioninputsnudCNIdose
            formtoc.frmcorrosioninputs.nudCNIdose.Maximum = 6
        Else
            formtoc.frmcorrosioninputs.nudsteelcover.Maximum = 76.2
            ' The reverse conversion: an English default is multiplied by 25.4, so 2 gives 50.8,
            ' and an SI one is used as is. The range 12.7 to 76.2 is 0.5 to 3 times 25.4.
            formtoc.frmcorrosioninputs.nudsteelcover.Value = formtoc.frmGeneral.deffrmcorrosioninputssteelcover * If(formtoc.frmGeneral.defunittype = unittypeenum.english, 25.4, 1)
            formtoc.frmcorrosioninputs.nudsteelcover.Minimum = 12.7
            formtoc.frmcorrosioninputs.radaminesandesters.Text = "Amines and Esters (5 L/m³)"
            formtoc.frmcorrosioninputs.lblCNIdoseunits.Text = "L/m³"
            formtoc.frmcorrosioninputs.nudCNIdose.Maximum = 30
            ' In SI the dose is the default times 5, with steps of 5 and a range of 10 to 30,
            ' which is 5 times the English 2 to 6. A default of 4 gives 20. Maximum is raised
            ' before the Value, and Minimum is raised after it.
            formtoc.frmcorrosioninputs.nudCNIdose.Value = formtoc.frmGeneral.deffrmcorrosioninputsnudCNIdose * 5
            formtoc.frmcorrosioninputs.nudCNIdose.Increment = 5
            formtoc.frmcorrosioninputs.nudCNIdose.Minimum = 10
        End If
        ' Three radios are set from three separate defaults. In a shared group, any radio set True
        ' unchecks the others.
        formtoc.frmcorrosioninputs.radnocorrosioninhibitor.Checked = formtoc.frmGeneral.deffrmcorrosioninputsradnocorosioninhibitor
        formtoc.frmcorrosioninputs.radCNI.Checked = formtoc.frmGeneral.deffrmcorrosioninputsradCNI
        formtoc.frmcorrosioninputs.radaminesandesters.Checked = formtoc.frmGeneral.deffrmcorrosioninputsradaminesandesters

        'kluge to get labels to show correctly
        formtoc.frmcorrosioninputs.assignchloridelabels()
    End Sub
    ''' <summary>
    ''' Runs the full reset. changeunits and changecorrosioninputsnow stay False while the defaults
    ''' load and are set True only after setdata. newgeneralinputs must come first because the later
    ''' unit branches read unittype, newmixtureproportions must precede newmaterialinputs, and
    ''' setdata must come last.
    ''' </summary>
    Private Sub newfile()
        formtoc.frmGeneral.changeunits = False
        formtoc.frmGeneral.changecorrosioninputsnow = False
        newgeneralinputs()
        newmassconcretedimensions()
        newmixtureproportions()
        newaci211inputs()
        newmaterialinputs()
        newmechanicalproperties()
        newmassconcreteconstructioninputs()
        newfreshtemperatureinputs()
        newenvironmentinputs()
        newprecastpanelmixproportions()
        newprecastpanelaci211()
        newdeckdimensions()
        newpavementdimensions()
        ' The chloride units are set just before newcorrosioninputs, whose last step is
        ' assignchloridelabels.
        formtoc.frmGeneral.cbochlorideunits.Text = formtoc.frmGeneral.deffrmgeneralcbochlorideunits
        newcorrosioninputs()
        ' setdata runs after every default is on its form, so the boxes it fills show the new
        ' analysis.
        setdata()
        formtoc.frmGeneral.changeunits = True
        ' From here on a new location or duration on General Inputs marks the weather and
        ' the chloride inputs for renewal.
        formtoc.frmGeneral.changecorrosioninputsnow = True
        formtoc.frmenvironment.changetab = True
    End Sub
    ''' <summary>
    ''' Public. It copies the field values held on every form into their text boxes and spin boxes.
    ''' For each Double, 0 leaves the text box empty, and any other value is turned into text by
    ''' VB's implicit conversion under the current culture. Values that control events might change
    ''' are read into the holding fields first and written back once the events have fired.
    ''' </summary>
    Public Sub setdata()
        'used to save and reload a file with current settings
        tempactenergy = formtoc.frmmaterialinputs.actenergy
        tempbeta = formtoc.frmmaterialinputs.beta
        temptau = formtoc.frmmaterialinputs.tau
        tempalpha = formtoc.frmmaterialinputs.alpha
        temphu = formtoc.frmmaterialinputs.hu
        tempplacementtemp = formtoc.frmconstructioninputs.placementtemp
        surroundtemp = formtoc.frmshape.surrounded
        tempRvalue = formtoc.frmconstructioninputs.rvalue

        'General 
        formtoc.frmGeneral.initialize = 0
        ' The English unit type checks optenglish, and SI checks optmetric. Any other unittype
        ' leaves both radios untouched.
        If formtoc.frmGeneral.unittype = unittypeenum.english Then
            formtoc.frmGeneral.optmetric.Checked = False
            formtoc.frmGeneral.optenglish.Checked = True
        Else
            If formtoc.frmGeneral.unittype = unittypeenum.SI Then
                formtoc.frmGeneral.optmetric.Checked = True
                formtoc.frmGeneral.optenglish.Checked = False
            End If
        End If
        ' Restores the surround value captured at entry, whatever the unit radios' handlers did to
        ' it.
        formtoc.frmshape.surrounded = surroundtemp

        'RectangularColumn 
        If formtoc.frmrectangularcolumn.rectcoldepth = 0 Then
            formtoc.frmrectangularcolumn.txtdepth.Text = ""
        Else
            formtoc.frmrectangularcolumn.txtdepth.Text = formtoc.frmrectangularcolumn.rectcoldepth
        End If
        If formtoc.frmrectangularcolumn.rectcolwidth = 0 Then
            formtoc.frmrectangularcolumn.txtwidth.Text = ""
        Else
            formtoc.frmrectangularcolumn.txtwidth.Text = formtoc.frmrectangularcolumn.rectcolwidth
        End If


        'RectangularFooting
        If formtoc.frmrectangularfooting.rectfootdepth = 0 Then
            formtoc.frmrectangularfooting.txtdepth.Text = ""
        Else
            formtoc.frmrectangularfooting.txtdepth.Text = formtoc.frmrectangularfooting.rectfootdepth
        End If
        If formtoc.frmrectangularfooting.rectfootwidth = 0 Then
            formtoc.frmrectangularfooting.txtwidth.Text = ""
        Else
            formtoc.frmrectangularfooting.txtwidth.Text = formtoc.frmrectangularfooting.rectfootwidth
        End If
        If formtoc.frmrectangularfooting.rectfootlength = 0 Then
            formtoc.frmrectangularfooting.txtlength.Text = ""
        Else
            formtoc.frmrectangularfooting.txtlength.Text = formtoc.frmrectangularfooting.rectfootlength
        End If


        'PartiallySubmerged
        If formtoc.frmpartiallysubmerged.partsubdepth = 0 Then
            formtoc.frmpartiallysubmerged.txtdepth.Text = ""
        Else
            formtoc.frmpartiallysubmerged.txtdepth.Text = formtoc.frmpartiallysubmerged.partsubdepth
        End If
        If formtoc.frmpartiallysubmerged.partsubwaterdepth = 0 Then
            formtoc.frmpartiallysubmerged.txtwaterdepth.Text = ""
        Else
            formtoc.frmpartiallysubmerged.txtwaterdepth.Text = formtoc.frmpartiallysubmerged.partsubwaterdepth
        End If
        If formtoc.frmpartiallysubmerged.partsubwidth = 0 Then
            formtoc.frmpartiallysubmerged.txtwidth.Text = ""
        Else
            formtoc.frmpartiallysubmerged.txtwidth.Text = formtoc.frmpartiallysubmerged.partsubwidth
        End If
        If formtoc.frmpartiallysubmerged.partsublength = 0 Then
            formtoc.frmpartiallysubmerged.txtlength.Text = ""
        Else
            formtoc.frmpartiallysubmerged.txtlength.Text = formtoc.frmpartiallysubmerged.partsublength
        End If


        'TShapedCap
        If formtoc.frmTshapedcap.Tshapeheight = 0 Then
            formtoc.frmTshapedcap.txtdepth.Text = ""
        Else
            formtoc.frmTshapedcap.txtdepth.Text = formtoc.frmTshapedcap.Tshapeheight
        End If

        If formtoc.frmTshapedcap.Tshapeseatheight = 0 Then
            formtoc.frmTshapedcap.txtseatheight.Text = ""
        Else
            formtoc.frmTshapedcap.txtseatheight.Text = formtoc.frmTshapedcap.Tshapeseatheight
        End If
        If formtoc.frmTshapedcap.Tshapetopwidth = 0 Then
            formtoc.frmTshapedcap.txttopwidth.Text = ""
        Else
            formtoc.frmTshapedcap.txttopwidth.Text = formtoc.frmTshapedcap.Tshapetopwidth
        End If
        If formtoc.frmTshapedcap.Tshapewidth = 0 Then
            formtoc.frmTshapedcap.txtwidth.Text = ""
        Else
            formtoc.frmTshapedcap.txtwidth.Text = formtoc.frmTshapedcap.Tshapewidth
        End If


        'RectangularCap 
        If formtoc.frmrectangularcap.rectcapdepth = 0 Then
            formtoc.frmrectangularcap.txtdepth.Text = ""
        Else
            formtoc.frmrectangularcap.txtdepth.Text = formtoc.frmrectangularcap.rectcapdepth
        End If
        If formtoc.frmrectangularcap.rectcapwidth = 0 Then
            formtoc.frmrectangularcap.txtwidth.Text = ""
        Else
            formtoc.frmrectangularcap.txtwidth.Text = formtoc.frmrectangularcap.rectcapwidth
        End If

        'CircularColumn
        If formtoc.frmcircularcolumn.circcolumndiameter = 0 Then
            formtoc.frmcircularcolumn.txtdiameter.Text = ""
        Else
            formtoc.frmcircularcolumn.txtdiameter.Text = formtoc.frmcircularcolumn.circcolumndiameter
        End If

        'MixtureProportions 
        If formtoc.frmmixtureproportioninputs.cementcontent = 0 Then
            formtoc.frmmixtureproportioninputs.txtcement.Text = ""
        Else
            formtoc.frmmixtureproportioninputs.txtcement.Text = formtoc.frmmixtureproportioninputs.cementcontent
        End If
        If formtoc.frmmixtureproportioninputs.watercontent = 0 Then
            formtoc.frmmixtureproportioninputs.txtwater.Text = ""
        Else
            formtoc.frmmixtureproportioninputs.txtwater.Text = formtoc.frmmixtureproportioninputs.watercontent
        End If
        If formtoc.frmmixtureproportioninputs.coarseaggregatecontent = 0 Then
            formtoc.frmmixtureproportioninputs.txtcoarseagg.Text = ""
        Else
            formtoc.frmmixtureproportioninputs.txtcoarseagg.Text = formtoc.frmmixtureproportioninputs.coarseaggregatecontent
        End If
        If formtoc.frmmixtureproportioninputs.fineaggregatecontent = 0 Then
            formtoc.frmmixtureproportioninputs.txtfineagg.Text = ""
        Else
            formtoc.frmmixtureproportioninputs.txtfineagg.Text = formtoc.frmmixtureproportioninputs.fineaggregatecontent
        End If
        If formtoc.frmmixtureproportioninputs.aircontent = 0 Then
            formtoc.frmmixtureproportioninputs.txtair.Text = ""
        Else
            formtoc.frmmixtureproportioninputs.txtair.Text = formtoc.frmmixtureproportioninputs.aircontent
        End If
        If formtoc.frmmixtureproportioninputs.classccontent = 0 Then
            formtoc.frmmixtureproportioninputs.txtclassc.Text = ""
        Else
            formtoc.frmmixtureproportioninputs.txtclassc.Text = formtoc.frmmixtureproportioninputs.classccontent
        End If
        If formtoc.frmmixtureproportioninputs.classcCaO = 0 Then
            formtoc.frmmixtureproportioninputs.txtclasscCaO.Text = ""
        Else
            formtoc.frmmixtureproportioninputs.txtclasscCaO.Text = formtoc.frmmixtureproportioninputs.classcCaO
        End If
        If formtoc.frmmixtureproportioninputs.classfcontent = 0 Then
            formtoc.frmmixtureproportioninputs.txtclassf.Text = ""
        Else
            formtoc.frmmixtureproportioninputs.txtclassf.Text = formtoc.frmmixtureproportioninputs.classfcontent
        End If
        If formtoc.frmmixtureproportioninputs.classfCaO = 0 Then
            formtoc.frmmixtureproportioninputs.txtclassfCaO.Text = ""
        Else
            formtoc.frmmixtureproportioninputs.txtclassfCaO.Text = formtoc.frmmixtureproportioninputs.classfCaO
        End If
        If formtoc.frmmixtureproportioninputs.slagcontent = 0 Then
            formtoc.frmmixtureproportioninputs.txt120slag.Text = ""
        Else
            formtoc.frmmixtureproportioninputs.txt120slag.Text = formtoc.frmmixtureproportioninputs.slagcontent
        End If
        If formtoc.frmmixtureproportioninputs.slagalkali = 0 Then
            formtoc.frmmixtureproportioninputs.txtslagalkali.Text = ""
        Else
            formtoc.frmmixtureproportioninputs.txtslagalkali.Text = formtoc.frmmixtureproportioninputs.slagalkali
        End If
        If formtoc.frmmixtureproportioninputs.slagcalciumoxide = 0 Then
            formtoc.frmmixtureproportioninputs.txtslagcalciumoxide.Text = ""
        Else
            formtoc.frmmixtureproportioninputs.txtslagcalciumoxide.Text = formtoc.frmmixtureproportioninputs.slagcalciumoxide
        End If
        If formtoc.frmmixtureproportioninputs.slagalumina = 0 Then
            formtoc.frmmixtureproportioninputs.txtslagalumina.Text = ""
        Else
            formtoc.frmmixtureproportioninputs.txtslagalumina.Text = formtoc.frmmixtureproportioninputs.slagalumina
        End If
        If formtoc.frmmixtureproportioninputs.silicafumecontent = 0 Then
            formtoc.frmmixtureproportioninputs.txtsilicafume.Text = ""
        Else
            formtoc.frmmixtureproportioninputs.txtsilicafume.Text = formtoc.frmmixtureproportioninputs.silicafumecontent
        End If
        If formtoc.frmmixtureproportioninputs.ultrafinecontent = 0 Then
            formtoc.frmmixtureproportioninputs.txtultrafine.Text = ""
        Else
            formtoc.frmmixtureproportioninputs.txtultrafine.Text = formtoc.frmmixtureproportioninputs.ultrafinecontent
        End If
        ' calcpiechart runs before the sacks, water-per-sack and water-ratio boxes are filled, so
        ' those boxes show the field values present after it has run.
        formtoc.frmmixtureproportioninputs.calcpiechart()
        If formtoc.frmmixtureproportioninputs.sackscement = 0 Then
            formtoc.frmmixtureproportioninputs.txtsacks.Text = ""
        Else
            formtoc.frmmixtureproportioninputs.txtsacks.Text = formtoc.frmmixtureproportioninputs.sackscement

        End If
        If formtoc.frmmixtureproportioninputs.waterpersack = 0 Then
            formtoc.frmmixtureproportioninputs.txtwaterbatch.Text = ""
        Else
            formtoc.frmmixtureproportioninputs.txtwaterbatch.Text = formtoc.frmmixtureproportioninputs.waterpersack

        End If
        If formtoc.frmmixtureproportioninputs.watertocement = 0 Then
            formtoc.frmmixtureproportioninputs.txtwatertocement.Text = ""
        Else
            formtoc.frmmixtureproportioninputs.txtwatertocement.Text = formtoc.frmmixtureproportioninputs.watertocement
        End If
        If formtoc.frmmixtureproportioninputs.watertocementitious = 0 Then
            formtoc.frmmixtureproportioninputs.txtwatertocementitious.Text = ""
        Else
            formtoc.frmmixtureproportioninputs.txtwatertocementitious.Text = formtoc.frmmixtureproportioninputs.watertocementitious
        End If

        'MaterialInputs 
        If formtoc.frmmaterialinputs.cbomanualcement.Checked = False Then
            formtoc.frmmaterialinputs.cbomanualcement.Checked = True
            formtoc.frmmaterialinputs.cbomanualcement.Checked = False
        End If
        If formtoc.frmmaterialinputs.cbomanualhydration.Checked = False Then
            formtoc.frmmaterialinputs.cbomanualhydration.Checked = True
            formtoc.frmmaterialinputs.cbomanualhydration.Checked = False
        End If
        If formtoc.frmmaterialinputs.chksealmanualhydration.Checked = False Then
            formtoc.frmmaterialinputs.chksealmanualhydration.Checked = True
            formtoc.frmmaterialinputs.chksealmanualhydration.Checked = False
        End If
        If formtoc.frmmaterialinputs.C3S <> 0 Then
            formtoc.frmmaterialinputs.txtC3S.Text = formtoc.frmmaterialinputs.C3S
        Else
            formtoc.frmmaterialinputs.txtC3S.Text = ""
        End If
        If formtoc.frmmaterialinputs.C2S <> 0 Then
            formtoc.frmmaterialinputs.txtC2S.Text = formtoc.frmmaterialinputs.C2S
        Else
            formtoc.frmmaterialinputs.txtC2S.Text = ""
        End If
        If formtoc.frmmaterialinputs.C3A <> 0 Then
            formtoc.frmmaterialinputs.txtC3A.Text = formtoc.frmmaterialinputs.C3A
        Else
            formtoc.frmmaterialinputs.txtC3A.Text = ""
        End If
        If formtoc.frmmaterialinputs.C4AF <> 0 Then
            formtoc.frmmaterialinputs.txtC4AF.Text = formtoc.frmmaterialinputs.C4AF
        Else
            formtoc.frmmaterialinputs.txtC4AF.Text = ""
        End If
        If formtoc.frmmaterialinputs.freeCaO <> 0 Then
            formtoc.frmmaterialinputs.txtCaO.Text = formtoc.frmmaterialinputs.freeCaO
        Else
            formtoc.frmmaterialinputs.txtCaO.Text = ""
        End If
        If formtoc.frmmaterialinputs.SO3 <> 0 Then
            formtoc.frmmaterialinputs.txtSO3.Text = formtoc.frmmaterialinputs.SO3
        Else
            formtoc.frmmaterialinputs.txtSO3.Text = ""
        End If
        If formtoc.frmmaterialinputs.MgO <> 0 Then
            formtoc.frmmaterialinputs.txtMgO.Text = formtoc.frmmaterialinputs.MgO
        Else
            formtoc.frmmaterialinputs.txtMgO.Text = ""
        End If
        If formtoc.frmmaterialinputs.blaine <> 0 Then
            formtoc.frmmaterialinputs.txtblaine.Text = formtoc.frmmaterialinputs.blaine
        Else
            formtoc.frmmaterialinputs.txtblaine.Text = ""
        End If
        If formtoc.frmmaterialinputs.Na2O <> 0 Then
            formtoc.frmmaterialinputs.txtNa2O.Text = formtoc.frmmaterialinputs.Na2O
        Else
            formtoc.frmmaterialinputs.txtNa2O.Text = ""
        End If
        If formtoc.frmmaterialinputs.K2O <> 0 Then
            formtoc.frmmaterialinputs.txtK2O.Text = formtoc.frmmaterialinputs.K2O
        Else
            formtoc.frmmaterialinputs.txtK2O.Text = ""
        End If

        ' Writes back the hydration values captured at entry, replacing anything the toggles'
        ' handlers changed.
        formtoc.frmmaterialinputs.actenergy = tempactenergy
        formtoc.frmmaterialinputs.beta = tempbeta
        formtoc.frmmaterialinputs.tau = temptau
        formtoc.frmmaterialinputs.hu = temphu
        formtoc.frmmaterialinputs.alpha = tempalpha
        ' Spin boxes take 0 as an ordinary value rather than being blanked. Assigning a value
        ' outside a spin box's Minimum to Maximum throws ArgumentOutOfRangeException.
        If formtoc.frmmaterialinputs.actenergy <> 0 Then
            formtoc.frmmaterialinputs.nudactivationenergy.Value = formtoc.frmmaterialinputs.actenergy
        Else
            formtoc.frmmaterialinputs.nudactivationenergy.Value = 0
        End If
        If formtoc.frmmaterialinputs.beta <> 0 Then
            formtoc.frmmaterialinputs.nudbeta.Value = formtoc.frmmaterialinputs.beta
        Else
            formtoc.frmmaterialinputs.nudbeta.Value = 0
        End If
        If formtoc.frmmaterialinputs.tau <> 0 Then
            formtoc.frmmaterialinputs.nudtau.Value = formtoc.frmmaterialinputs.tau
        Else
            formtoc.frmmaterialinputs.nudtau.Value = 0
        End If
        If formtoc.frmmaterialinputs.alpha <> 0 Then
            formtoc.frmmaterialinputs.nudalpha.Value = formtoc.frmmaterialinputs.alpha
        Else
            formtoc.frmmaterialinputs.nudalpha.Value = 0
        End If
        If formtoc.frmmaterialinputs.hu <> 0 Then
            formtoc.frmmaterialinputs.nudHu.Value = formtoc.frmmaterialinputs.hu
        Else
            formtoc.frmmaterialinputs.nudHu.Value = 0
        End If
        ' The seal values are not kept in holding fields, so they are shown as frmmaterialinputs
        ' holds them after the toggles above.
        If formtoc.frmmaterialinputs.sealbeta <> 0 Then
            formtoc.frmmaterialinputs.nudsealbeta.Value = formtoc.frmmaterialinputs.sealbeta
        Else
            formtoc.frmmaterialinputs.nudsealbeta.Value = 0
        End If
        If formtoc.frmmaterialinputs.sealtau <> 0 Then
            formtoc.frmmaterialinputs.nudsealtau.Value = formtoc.frmmaterialinputs.sealtau
        Else
            formtoc.frmmaterialinputs.nudsealtau.Value = 0
        End If
        If formtoc.frmmaterialinputs.sealalpha <> 0 Then
            formtoc.frmmaterialinputs.nudsealalphau.Value = formtoc.frmmaterialinputs.sealalpha
        Else
            formtoc.frmmaterialinputs.nudsealalphau.Value = 0
        End If
        If formtoc.frmmaterialinputs.sealhu <> 0 Then
            formtoc.frmmaterialinputs.nudsealHu.Value = formtoc.frmmaterialinputs.sealhu
        Else
            formtoc.frmmaterialinputs.nudsealHu.Value = 0
        End If

        'MechanicalProperties 
        If formtoc.frmmechanicalproperties.equivageQ <> 0 Then
            formtoc.frmmechanicalproperties.txtQ.Text = formtoc.frmmechanicalproperties.equivageQ
        Else
            formtoc.frmmechanicalproperties.txtQ.Text = ""
        End If
        If formtoc.frmmechanicalproperties.equivageTr <> 0 Then
            formtoc.frmmechanicalproperties.txtTr.Text = formtoc.frmmechanicalproperties.equivageTr
        Else
            formtoc.frmmechanicalproperties.txtTr.Text = ""
        End If
        If formtoc.frmmechanicalproperties.a <> 0 Then
            formtoc.frmmechanicalproperties.txta.Text = formtoc.frmmechanicalproperties.a
        Else
            formtoc.frmmechanicalproperties.txta.Text = ""
        End If
        If formtoc.frmmechanicalproperties.b <> 0 Then
            formtoc.frmmechanicalproperties.txtb.Text = formtoc.frmmechanicalproperties.b
        Else
            formtoc.frmmechanicalproperties.txtb.Text = ""
        End If

        'TempInputs 
        If formtoc.frmtempinputs.cementtemp <> 0 Then
            formtoc.frmtempinputs.txtcementtemp.Text = formtoc.frmtempinputs.cementtemp
        Else
            formtoc.frmtempinputs.txtcementtemp.Text = ""
        End If
        If formtoc.frmtempinputs.watertemp <> 0 Then
            formtoc.frmtempinputs.txtwatertemp.Text = formtoc.frmtempinputs.watertemp
        Else
            formtoc.frmtempinputs.txtwatertemp.Text = ""
        End If
        If formtoc.frmtempinputs.iceamount <> 0 Then
            formtoc.frmtempinputs.txticeamount.Text = formtoc.frmtempinputs.iceamount
        Else
            formtoc.frmtempinputs.txticeamount.Text = ""
        End If
        If formtoc.frmtempinputs.coarsetemp <> 0 Then
            formtoc.frmtempinputs.txtcoarsetemp.Text = formtoc.frmtempinputs.coarsetemp
        Else
            formtoc.frmtempinputs.txtcoarsetemp.Text = ""
        End If
        If formtoc.frmtempinputs.finetemp <> 0 Then
            formtoc.frmtempinputs.txtfinetemp.Text = formtoc.frmtempinputs.finetemp
        Else
            formtoc.frmtempinputs.txtfinetemp.Text = ""
        End If
        If formtoc.frmtempinputs.coarsepercentmoist <> 0 Then
            formtoc.frmtempinputs.txtcoarsepercentmoist.Text = formtoc.frmtempinputs.coarsepercentmoist
        Else
            formtoc.frmtempinputs.txtcoarsepercentmoist.Text = ""
        End If
        If formtoc.frmtempinputs.finepercentmoist <> 0 Then
            formtoc.frmtempinputs.txtfinepercentmoist.Text = formtoc.frmtempinputs.finepercentmoist
        Else
            formtoc.frmtempinputs.txtfinepercentmoist.Text = ""
        End If
        If formtoc.frmtempinputs.coarseabsorption <> 0 Then
            formtoc.frmtempinputs.txtcoarseabsorption.Text = formtoc.frmtempinputs.coarseabsorption
        Else
            formtoc.frmtempinputs.txtcoarseabsorption.Text = ""
        End If
        If formtoc.frmtempinputs.fineabsorption <> 0 Then
            formtoc.frmtempinputs.txtfineabsorption.Text = formtoc.frmtempinputs.fineabsorption
        Else
            formtoc.frmtempinputs.txtfineabsorption.Text = ""
        End If

        'ConstructionInputs 
        formtoc.frmconstructioninputs.placementtemp = tempplacementtemp
        If formtoc.frmconstructioninputs.placementtemp <> 0 Then
            formtoc.frmconstructioninputs.txtplacementtemp.Text = formtoc.frmconstructioninputs.placementtemp
        Else
            formtoc.frmconstructioninputs.txtplacementtemp.Text = ""

        End If
        If formtoc.frmconstructioninputs.removalage <> 0 Then
            formtoc.frmconstructioninputs.nudremovalage.Text = formtoc.frmconstructioninputs.removalage
        Else
            formtoc.frmconstructioninputs.nudremovalage.Text = ""
        End If
        ' The R value is written back to its field only; no box is filled from it in this block.
        formtoc.frmconstructioninputs.rvalue = tempRvalue
        If formtoc.frmconstructioninputs.extwatertemp <> 0 Then
            formtoc.frmconstructioninputs.txtwatertemp.Text = formtoc.frmconstructioninputs.extwatertemp
        Else
            formtoc.frmconstructioninputs.txtwatertemp.Text = ""
        End If
        If formtoc.frmconstructioninputs.extsoiltemp <> 0 Then
            formtoc.frmconstructioninputs.txtsoiltemp.Text = formtoc.frmconstructioninputs.extsoiltemp
        Else
            formtoc.frmconstructioninputs.txtsoiltemp.Text = ""
        End If
        If formtoc.frmconstructioninputs.delay <> 0 Then
            formtoc.frmconstructioninputs.txtdelay.Text = formtoc.frmconstructioninputs.delay
        Else
            formtoc.frmconstructioninputs.txtdelay.Text = ""
        End If
        If formtoc.frmconstructioninputs.blanketcuretime <> 0 Then
            formtoc.frmconstructioninputs.nudblankettime.Text = formtoc.frmconstructioninputs.blanketcuretime
        Else
            formtoc.frmconstructioninputs.nudblankettime.Text = 0
        End If
        If formtoc.frmconstructioninputs.removalage <> 0 Then
            formtoc.frmconstructioninputs.nudremovalage.Text = formtoc.frmconstructioninputs.removalage
        Else
            formtoc.frmconstructioninputs.nudremovalage.Text = ""
        End If
        ' newmassconcreteconstructioninputs filled this box straight from a text default. Here it
        ' is overwritten from formbottomthick, or emptied when that field is 0.
        If formtoc.frmconstructioninputs.formbottomthick <> 0 Then
            formtoc.frmconstructioninputs.txtprecastformthickness.Text = formtoc.frmconstructioninputs.formbottomthick
        Else
            formtoc.frmconstructioninputs.txtprecastformthickness.Text = ""
        End If

        'PrecastPanelMixProportions 
        If formtoc.frmprecastpanelmixproportions.cementcontent = 0 Then
            formtoc.frmprecastpanelmixproportions.txtcement.Text = ""
        Else
            formtoc.frmprecastpanelmixproportions.txtcement.Text = formtoc.frmprecastpanelmixproportions.cementcontent
        End If
        If formtoc.frmprecastpanelmixproportions.watercontent = 0 Then
            formtoc.frmprecastpanelmixproportions.txtwater.Text = ""
        Else
            formtoc.frmprecastpanelmixproportions.txtwater.Text = formtoc.frmprecastpanelmixproportions.watercontent
        End If
        If formtoc.frmprecastpanelmixproportions.coarseaggregatecontent = 0 Then
            formtoc.frmprecastpanelmixproportions.txtcoarseagg.Text = ""
        Else
            formtoc.frmprecastpanelmixproportions.txtcoarseagg.Text = formtoc.frmprecastpanelmixproportions.coarseaggregatecontent
        End If
        If formtoc.frmprecastpanelmixproportions.fineaggregatecontent = 0 Then
            formtoc.frmprecastpanelmixproportions.txtfineagg.Text = ""
        Else
            formtoc.frmprecastpanelmixproportions.txtfineagg.Text = formtoc.frmprecastpanelmixproportions.fineaggregatecontent
        End If
        If formtoc.frmprecastpanelmixproportions.aircontent = 0 Then
            formtoc.frmprecastpanelmixproportions.txtair.Text = ""
        Else
            formtoc.frmprecastpanelmixproportions.txtair.Text = formtoc.frmprecastpanelmixproportions.aircontent
        End If
        If formtoc.frmprecastpanelmixproportions.classccontent = 0 Then
            formtoc.frmprecastpanelmixproportions.txtclassc.Text = ""
        Else
            formtoc.frmprecastpanelmixproportions.txtclassc.Text = formtoc.frmprecastpanelmixproportions.classccontent
        End If
        If formtoc.frmprecastpanelmixproportions.classcCaO = 0 Then
            formtoc.frmprecastpanelmixproportions.txtclasscCaO.Text = ""
        Else
            formtoc.frmprecastpanelmixproportions.txtclasscCaO.Text = formtoc.frmprecastpanelmixproportions.classcCaO
        End If
        If formtoc.frmprecastpanelmixproportions.classfcontent = 0 Then
            formtoc.frmprecastpanelmixproportions.txtclassf.Text = ""
        Else
            formtoc.frmprecastpanelmixproportions.txtclassf.Text = formtoc.frmprecastpanelmixproportions.classfcontent
        End If
        If formtoc.frmprecastpanelmixproportions.classfCaO = 0 Then
            formtoc.frmprecastpanelmixproportions.txtclassfCaO.Text = ""
        Else
            formtoc.frmprecastpanelmixproportions.txtclassfCaO.Text = formtoc.frmprecastpanelmixproportions.classfCaO
        End If
        If formtoc.frmprecastpanelmixproportions.slagcontent = 0 Then
            formtoc.frmprecastpanelmixproportions.txt120slag.Text = ""
        Else
            formtoc.frmprecastpanelmixproportions.txt120slag.Text = formtoc.frmprecastpanelmixproportions.slagcontent
        End If
        If formtoc.frmprecastpanelmixproportions.slagalkali = 0 Then
            formtoc.frmprecastpanelmixproportions.txtslagalkali.Text = ""
        Else
            formtoc.frmprecastpanelmixproportions.txtslagalkali.Text = formtoc.frmprecastpanelmixproportions.slagalkali
        End If
        If formtoc.frmprecastpanelmixproportions.slagcalciumoxide = 0 Then
            formtoc.frmprecastpanelmixproportions.txtslagcalciumoxide.Text = ""
        Else
            formtoc.frmprecastpanelmixproportions.txtslagcalciumoxide.Text = formtoc.frmprecastpanelmixproportions.slagcalciumoxide
        End If
        If formtoc.frmprecastpanelmixproportions.slagalumina = 0 Then
            formtoc.frmprecastpanelmixproportions.txtslagalumina.Text = ""
        Else
            formtoc.frmprecastpanelmixproportions.txtslagalumina.Text = formtoc.frmprecastpanelmixproportions.slagalumina
        End If
        If formtoc.frmprecastpanelmixproportions.silicafumecontent = 0 Then
            formtoc.frmprecastpanelmixproportions.txtsilicafume.Text = ""
        Else
            formtoc.frmprecastpanelmixproportions.txtsilicafume.Text = formtoc.frmprecastpanelmixproportions.silicafumecontent
        End If
        If formtoc.frmprecastpanelmixproportions.ultrafinecontent = 0 Then
            formtoc.frmprecastpanelmixproportions.txtultrafine.Text = ""
        Else
            formtoc.frmprecastpanelmixproportions.txtultrafine.Text = formtoc.frmprecastpanelmixproportions.ultrafinecontent
        End If
        ' As with the main mix, the chart is recalculated before the sacks and water-ratio boxes
        ' of the panel mix are read.
        formtoc.frmprecastpanelmixproportions.calcpiechart()
        If formtoc.frmprecastpanelmixproportions.sackscement = 0 Then
            formtoc.frmprecastpanelmixproportions.txtsacks.Text = ""
        Else
            formtoc.frmprecastpanelmixproportions.txtsacks.Text = formtoc.frmprecastpanelmixproportions.sackscement

        End If
        If formtoc.frmprecastpanelmixproportions.waterpersack = 0 Then
            formtoc.frmprecastpanelmixproportions.txtwaterbatch.Text = ""
        Else
            formtoc.frmprecastpanelmixproportions.txtwaterbatch.Text = formtoc.frmprecastpanelmixproportions.waterpersack

        End If
        If formtoc.frmprecastpanelmixproportions.watertocement = 0 Then
            formtoc.frmprecastpanelmixproportions.txtwatertocement.Text = ""
        Else
            formtoc.frmprecastpanelmixproportions.txtwatertocement.Text = formtoc.frmprecastpanelmixproportions.watertocement
        End If
        If formtoc.frmprecastpanelmixproportions.watertocementitious = 0 Then
            formtoc.frmprecastpanelmixproportions.txtwatertocementitious.Text = ""
        Else
            formtoc.frmprecastpanelmixproportions.txtwatertocementitious.Text = formtoc.frmprecastpanelmixproportions.watertocementitious
        End If

        'kluge to set default chloride diffussion values
        formtoc.frmcorrosioninputs.updatediffusionparameters()

    End Sub
    ''' <summary>
    ''' Builds the display for the chosen member type and then resets all inputs. hideallnotincommon
    ''' clears the type-specific controls, one setup method shows those for the checked radio, and
    ''' membertypeid is recorded. chloridetabs and newfile both read membertypeid, so they run only
    ''' after it is set.
    ''' </summary>
    Private Sub cmdok_Click(sender As Object, e As EventArgs) Handles cmdok.Click
        hideallnotincommon()

        ' Each setup method runs before membertypeid is updated, so anything it reads, such as
        ' frmshape.Choice in setupbridgedeckdisplay, still holds the previous analysis's value. If
        ' no radio is checked, nothing is shown again and membertypeid keeps its old value.
        If radmassconcrete.Checked = True Then
            setupmassconcretedisplay()
            membertypeid = 1
        End If
        If radbridgedeck.Checked = True Then
            setupbridgedeckdisplay()
            membertypeid = 2
        End If
        If radprecastconcretebeam.Checked = True Then
            setupprecastconcretedisplay()
            membertypeid = 3
        End If
        If radpavement.Checked = True Then
            setuppavementdisplay()
            membertypeid = 4
        End If
        ' chloridetabs reads the id through formtoc.frmmembertype, so it must come after the
        ' assignments above.
        chloridetabs()

        ' The flags are set only after newfile returns, and only then are the member-type view and
        ' the general form shown.
        newfile()
        membertypeselected = True
        startnewfile = True
        formtoc.showmembertypes()
        formtoc.frmGeneral.Show()
    End Sub
    ''' <summary>
    ''' Shows the mass-concrete shape frame, life-cycle and chloride-unit controls, exposure class,
    ''' and stage and stripping frames. It hides the bottom-mat, panel-diffusion and initial-profile
    ''' controls, relabels the single steel layer, and refills the cement list. The list is refilled
    ''' before newfile, whose newmaterialinputs then sets cbocementtype.Text to the default.
    ''' </summary>
    Public Sub setupmassconcretedisplay()
        formtoc.frmshape.framassconcreteshapes.Show()
        formtoc.frmGeneral.nudlifecycletime.Show()
        formtoc.frmGeneral.cbochlorideunits.Show()
        formtoc.frmGeneral.lblchlorideunits.Show()
        formtoc.frmcorrosioninputs.cboexposureclass.Show()
        formtoc.frmcorrosioninputs.lblexposureclass.Show()
        formtoc.frmGeneral.lbllifecycleduration.Show()
        formtoc.frmconstructioninputs.fraafterstripped.Show()
        formtoc.frmconstructioninputs.frastage1.Show()
        formtoc.frmconstructioninputs.frablanketrvalue.Show()
        formtoc.frmcorrosioninputs.frapaneldiffusion.Hide()
        formtoc.frmcorrosioninputs.cbotypebottommatsteel.Hide()
        formtoc.frmcorrosioninputs.nudbottomClthresshold.Hide()
        formtoc.frmcorrosioninputs.lblbottomClthresshold.Hide()
        formtoc.frmcorrosioninputs.lblbottomClthressholdunits.Hide()
        formtoc.frmcorrosioninputs.lbltypebottommatsteel.Hide()
        formtoc.frmcorrosioninputs.lbltypetopmatsteel.Text = "Type of Steel Used"
        formtoc.frmcorrosioninputs.lbltopClthresshold.Text = "Steel Cl Thresshold"
        formtoc.frmcorrosioninputs.frainitialClprofile.Hide()
        formtoc.frmcorrosioninputs.chtgraphs.Hide()
        formtoc.frmcorrosioninputs.cmdinitialCl.Hide()
        formtoc.frmcorrosioninputs.nudsteelcover.Show()
        formtoc.frmcorrosioninputs.lblsteelcover.Show()
        formtoc.frmcorrosioninputs.lblsteelcoverunits.Show()
        ' Clearing and refilling the list makes it match the member type. Only the precast setup
        ' adds Type III.
        formtoc.frmmaterialinputs.cbocementtype.Items.Clear()
        formtoc.frmmaterialinputs.cbocementtype.Items.Add("Type I/II")
        formtoc.frmmaterialinputs.cbocementtype.Items.Add("Type I")
        formtoc.frmmaterialinputs.cbocementtype.Items.Add("Type II")
        formtoc.frmmaterialinputs.cbocementtype.Items.Add("Type V")
    End Sub
    ''' <summary>
    ''' Shows the deck frame and the top and bottom mat controls, panel diffusion and the initial
    ''' chloride profile. It hides the steel cover box and refills the cement list.
    ''' </summary>
    Public Sub setupbridgedeckdisplay()
        formtoc.frmcorrosioninputs.frapaneldiffusion.Show()
        formtoc.frmcorrosioninputs.cbotypebottommatsteel.Show()
        formtoc.frmcorrosioninputs.nudbottomClthresshold.Show()
        formtoc.frmcorrosioninputs.lblbottomClthresshold.Show()
        formtoc.frmcorrosioninputs.lblbottomClthressholdunits.Show()
        formtoc.frmcorrosioninputs.lbltypebottommatsteel.Show()
        formtoc.frmcorrosioninputs.lbltypetopmatsteel.Text = "Type of Steel Used in Top Mat of Steel"
        formtoc.frmcorrosioninputs.lbltopClthresshold.Text = "Top Steel Cl Thresshold"
        formtoc.frmcorrosioninputs.frainitialClprofile.Show()
        formtoc.frmcorrosioninputs.chtgraphs.Show()
        formtoc.frmcorrosioninputs.cmdinitialCl.Show()

        formtoc.frmshape.frabridgedecktypes.Show()
        formtoc.frmcorrosioninputs.cboexposureclass.Show()
        formtoc.frmGeneral.nudlifecycletime.Show()
        formtoc.frmcorrosioninputs.lblexposureclass.Show()
        formtoc.frmGeneral.lbllifecycleduration.Show()
        formtoc.frmGeneral.cbochlorideunits.Show()
        formtoc.frmGeneral.lblchlorideunits.Show()
        formtoc.frmmixtureproportioninputs.cmdpanelprops.Show()
        ' Choice here is the value left by the previous analysis, because newfile has not yet run.
        ' For example, Choice 7 shows the button for the bottom panel mix, Choice 2 with the
        ' seal-slab box checked shows it for the seal slab, and any other Choice hides it.
        If formtoc.frmshape.Choice = 7 Or (formtoc.frmshape.Choice = 2 And formtoc.frmrectangularfooting.chksealslab.Checked = True) Then
            formtoc.frmmixtureproportioninputs.cmdpanelprops.Visible = True
            If formtoc.frmshape.Choice = 7 Then formtoc.frmmixtureproportioninputs.cmdpanelprops.Text = "Click to Change Bottom Panel Mixture Proportions" Else If formtoc.frmshape.Choice = 2 And formtoc.frmrectangularfooting.chksealslab.Checked = True Then formtoc.frmmixtureproportioninputs.cmdpanelprops.Text = "Click to Change Seal Slab Mixture Proportions"

        Else
            formtoc.frmmixtureproportioninputs.cmdpanelprops.Visible = False
        End If
        formtoc.frmconstructioninputs.frablanketrvalue.Show()
        formtoc.frmconstructioninputs.frabridgedeckinputs.Show()
        formtoc.frmcorrosioninputs.nudsteelcover.Hide()
        formtoc.frmcorrosioninputs.lblsteelcover.Hide()
        formtoc.frmcorrosioninputs.lblsteelcoverunits.Hide()
        formtoc.frmmaterialinputs.cbocementtype.Items.Clear()
        formtoc.frmmaterialinputs.cbocementtype.Items.Add("Type I/II")
        formtoc.frmmaterialinputs.cbocementtype.Items.Add("Type I")
        formtoc.frmmaterialinputs.cbocementtype.Items.Add("Type II")
        formtoc.frmmaterialinputs.cbocementtype.Items.Add("Type V")
    End Sub
    ''' <summary>
    ''' Shows the precast shape and construction frames and the stage and blanket frames. The cement
    ''' list here is the only one that includes Type III.
    ''' </summary>
    Public Sub setupprecastconcretedisplay()
        formtoc.frmshape.fraprecast.Show()
        formtoc.frmconstructioninputs.frastage1.Show()
        formtoc.frmconstructioninputs.frablanketrvalue.Show()
        formtoc.frmconstructioninputs.fraprecast.Show()
        formtoc.frmmaterialinputs.cbocementtype.Items.Clear()
        formtoc.frmmaterialinputs.cbocementtype.Items.Add("Type I/II")
        formtoc.frmmaterialinputs.cbocementtype.Items.Add("Type I")
        formtoc.frmmaterialinputs.cbocementtype.Items.Add("Type II")
        formtoc.frmmaterialinputs.cbocementtype.Items.Add("Type III")
        formtoc.frmmaterialinputs.cbocementtype.Items.Add("Type V")
    End Sub
    ''' <summary>
    ''' Sets Choice to the pavement default before newfile does the same, and shows the pavement
    ''' cure frame.
    ''' </summary>
    Public Sub setuppavementdisplay()
        formtoc.frmshape.Choice = formtoc.frmGeneral.defpavementchoice
        formtoc.frmconstructioninputs.frapavementcure.Show()
        formtoc.frmmaterialinputs.cbocementtype.Items.Clear()
        formtoc.frmmaterialinputs.cbocementtype.Items.Add("Type I/II")
        formtoc.frmmaterialinputs.cbocementtype.Items.Add("Type I")
        formtoc.frmmaterialinputs.cbocementtype.Items.Add("Type II")
        formtoc.frmmaterialinputs.cbocementtype.Items.Add("Type V")
    End Sub
    ''' <summary>
    ''' Public. It hides every frame and control used by only some member types, so each setup
    ''' method can show just its own. The reliability box and label are hidden here, and none of the
    ''' four setup methods shows them again.
    ''' </summary>
    Public Sub hideallnotincommon()
        formtoc.frmshape.frabridgedecktypes.Hide()
        formtoc.frmshape.framassconcreteshapes.Hide()
        formtoc.frmshape.fraprecast.Hide()
        formtoc.frmcorrosioninputs.cboexposureclass.Hide()

        formtoc.frmGeneral.cboreliability.Hide()
        formtoc.frmGeneral.nudlifecycletime.Hide()
        formtoc.frmcorrosioninputs.lblexposureclass.Hide()
        formtoc.frmGeneral.lbllifecycleduration.Hide()
        formtoc.frmGeneral.lblreliability.Hide()

        formtoc.frmmixtureproportioninputs.cmdpanelprops.Hide()
        formtoc.frmconstructioninputs.frabridgedeckinputs.Hide()
        formtoc.frmconstructioninputs.fraafterstripped.Hide()

        formtoc.frmconstructioninputs.frastage1.Hide()
        formtoc.frmconstructioninputs.frapavementcure.Hide()
        formtoc.frmconstructioninputs.frablanketrvalue.Hide()

        formtoc.frmconstructioninputs.fraprecast.Hide()

        formtoc.frmGeneral.cbochlorideunits.Hide()
        formtoc.frmGeneral.lblchlorideunits.Hide()
    End Sub
    ''' <summary>
    ''' hideallnotincommon leaves the initial-profile controls alone, and the precast and pavement
    ''' setups do not touch them. For those two types, this method is what hides them. Only id 2
    ''' shows them.
    ''' </summary>
    Private Sub chloridetabs()
        If formtoc.frmmembertype.membertypeid = 2 Then
            formtoc.frmcorrosioninputs.frainitialClprofile.Show()
            formtoc.frmcorrosioninputs.cmdinitialCl.Show()
            formtoc.frmcorrosioninputs.chtgraphs.Show()
        Else
            formtoc.frmcorrosioninputs.frainitialClprofile.Hide()
            formtoc.frmcorrosioninputs.cmdinitialCl.Hide()
            formtoc.frmcorrosioninputs.chtgraphs.Hide()
        End If
    End Sub

End Class
