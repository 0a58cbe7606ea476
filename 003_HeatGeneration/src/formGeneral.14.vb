' Holds default-restoring routines for this form's stored inputs, plus three event handlers that
' keep other forms consistent with changes made here. Each reset routine only assigns fixed
' defaults to deffrm fields, grouped by input screen: construction, material temperatures,
' environment, corrosion, precast panel mixture and precast ACI 211. None of them reads a control
' or calls another routine. The handlers reach the other forms through formtoc and are gated by
' the shared flags changeweather, startnewfile, changeunits and changecorrosioninputsnow. A
' placement time change re-derives the fresh concrete temperature, a chloride unit change rescales
' the corrosion controls between mass per volume and percent of concrete, and a duration change
' marks the weather as changed and caps the slab seal age.
Partial Public Class formGeneral
    Inherits System.Windows.Forms.Form
    'This form handles all the input for general information about the project and specific information about the
    'member being designed

    'New Units
    'If we need to change units on a form then we don't perform the full gamut of steps for force a value
    'Sometimes changes to the corrosion form require the entire hourly temp scheme to be recalculated

    '**************************************************
    'Aci 211 Combo

    '**************************************************
    'Construction Inputs

    'Set Constants

    'Existing Temps

    'Form Type

    'Subbase

    'Pavement stuff

    'SlabSeal Delay
    'Curing Compound
    'Precast

    Public Sub resetconstructiondefaults()
        'Steady State Options
        Me.deffrmconstructioninputsnudrvalue = 2.9083333333333333
        ' Both R value defaults get the same figure, so after a reset they are equal.
        Me.deffrmconstructioninputsnudformrvalue = 2.9083333333333333
        'Reset Air Temp Values
        formtoc.frmGeneral.deffrmconstructioninputsradambienttemp = True
        ' The three air temperature options are reset as a set with only ambient True, so exactly
        ' one source is selected afterwards; these go through formtoc.frmGeneral rather than Me.
        formtoc.frmGeneral.deffrmconstructioninputsradconstituenttemp = False
        formtoc.frmGeneral.deffrmconstructioninputsradmanualtemp = False

        'Reset Boxes
        Me.deffrmconstructioninputsplacementtemp = 75
        ' Placement temperature defaults to 75, below the external water and soil defaults of 80.
        Me.deffrmconstructioninputsextwatertemp = 80
        Me.deffrmconstructioninputsextsoiltemp = 80


        'Reset Form Boxes
        Me.deffrmconstructioninputscboformtypeText = "Steel"
        ' Form type and colour are kept as text rather than as an index, so each default depends
        ' on the exact wording.
        Me.deffrmconstructioninputscboformcolorText = "Red"
        ' All four covering flags start cleared, so a reset applies no covering.
        Me.deffrmconstructioninputschkwhitecure = False
        Me.deffrmconstructioninputschkwetblanket = False
        Me.deffrmconstructioninputschkblackplastic = False
        Me.deffrmconstructioninputschkwhiteplastic = False

        'Reset Subbase Boxes
        Me.deffrmconstructioninputscbosubbaseText = "Limestone"
        Me.deffrmconstructioninputscbocapbottomText = "Steel"

        'Reset Pavement Boxes
        Me.deffrmconstructioninputstxtdelay = 1
        Me.deffrmconstructioninputstxtblankettime = 5
        ' Removal age 96 is reset together with blanket time 5 and delay 1, so after a reset the
        ' removal age is the largest of the three.
        Me.deffrmconstructioninputstxtremovalage = 96
        Me.deffrmconstructioninputstxtformthickness = 2
        Me.deffrmconstructioninputschkwhiteplasticwithtopblanket = False
        Me.deffrmconstructioninputschkblackplasticwithtopblanket = False
        Me.deffrmconstructioninputschkformlinerwidth = False
        Me.deffrmconstructioninputschkformlinerdepth = False
        Me.deffrmconstructioninputschkfootingsidesshaded = False

        'Slab Seal
        Me.deffrmconstructioninputsnudsealslagage = 48
        'Curing Compound
        formtoc.frmGeneral.deffrmconstructioninputscbopavementcuretext = "Double Coat Curing Compound"
        formtoc.frmGeneral.deffrmconstructioninputsnudapplicationrate = 1
        formtoc.frmGeneral.deffrmconstructioninputsnudtimedelay = 1
        ' Curing compound removal and blanket removal both default to 168, and concrete removal
        ' defaults to 200.
        formtoc.frmGeneral.deffrmconstructioninputsnudcureremoval = 168
        formtoc.frmGeneral.deffrmconstructioninputscbocuremethodcolortext = "Light Grey"
        formtoc.frmGeneral.deffrmconstructioninputschkwhitebridgeplastic = False
        formtoc.frmGeneral.deffrmconstructioninputschkblackbridgeplastic = False
        formtoc.frmGeneral.deffrmconstructioninputsnudbridgeblankettime = 1
        formtoc.frmGeneral.deffrmconstructioninputsnudblanketremovalage = 168
        formtoc.frmGeneral.deffrmconstructioninputsnudconcremovalage = 200
        'Precast
        formtoc.frmGeneral.deffrmconstructioninputscboprecastsubbase = "Clay"
        ' Every precast covering flag is cleared, while the precast subbase default of Clay
        ' differs from the Limestone subbase default set above.
        formtoc.frmGeneral.deffrmconstructioninputschkprecastwhiteplastic = False
        formtoc.frmGeneral.deffrmconstructioninputschkprecastblackplastic = False
        formtoc.frmGeneral.deffrmconstructioninputschkprecastblanket = False
        formtoc.frmGeneral.deffrmconstructioninputschkcureonsides = False
        formtoc.frmGeneral.deffrmconstructioninputsnudprecastcuretime = 1


    End Sub

    '**************************************************
    'Material Temps

    'Material Temps

    Public Sub resetmaterialtempsdefaults()
        ' Cement, coarse and fine default to 90 and water to 80; an ice amount of 0 means a reset
        ' adds no ice.
        deffrmtempinputscementtemp = 90
        deffrmtempinputswatertemp = 80
        deffrmtempinputsiceamount = 0
        deffrmtempinputscoarsetemp = 90
        deffrmtempinputsfinetemp = 90
        ' Each aggregate's moisture default is above its absorption default (coarse 1 against 0.6,
        ' fine 2 against 0.8).
        deffrmtempinputscoarsepercentmoist = 1
        deffrmtempinputsfinepercentmoist = 2
        deffrmtempinputscoarseabsorption = 0.6
        deffrmtempinputsfineabsorption = 0.8

    End Sub

    Public Sub resetenvironmentdefaults()
        ' Twelve points per year is the only environment value this routine restores.
        deffrmenvironmentcbotemppointsperyeartext = 12
    End Sub


    '**************************************************
    'Corrosion Inputs

    Public Sub resetcorrosiondefaults()
        ' Top and bottom mats get identical D and m defaults, so the two mats start symmetric.
        deffrmcorrosioninputsnudtopD = 70
        deffrmcorrosioninputsnudtopm = 0.2
        deffrmcorrosioninputsnudbottomD = 70
        deffrmcorrosioninputsnudbottomm = 0.2
        deffrmcorrosioninputstypetopmatsteel = "Black Steel"
        deffrmcorrosioninputstypebottommatsteel = "Black Steel"
        ' The threshold values of 0.07 are assigned even though the manual threshold flag is
        ' cleared.
        deffrmcorrosioninputschkmanualClthresshold = False
        deffrmcorrosioninputstopClthresshold = 0.07
        deffrmcorrosioninputsbottomClthresshold = 0.07
        deffrmcorrosioninputschkmanualprecastdiffusion = False
        deffrmcorrosioninputschkmanualcastinplacediffusion = False
        deffrmcorrosioninputsnudprecastage = 28
        deffrmcorrosioninputschkmanualinitialCl = False
        deffrmcorrosioninputsnudintervaldepth = 0.25
        ' Only the no-barrier option is True, so exactly one barrier choice is active after a
        ' reset.
        deffrmcorrosioninputsradnobarrier = True
        deffrmcorrosioninputsradmembrane = False
        deffrmcorrosioninputsradsealer = False
        deffrmcorrosioninputsexposureclass = "Urban Road"
        deffrmcorrosioninputssteelcover = 2
        deffrmcorrosioninputswarrantyperiod = 10
        deffrmcorrosioninputsmembranedegredation = 10
        deffrmcorrosioninputssealerdegredation = 5
        deffrmcorrosioninputssealerreapplication = 5
        ' Only the no-inhibitor option is True; the CNI dose of 2 is still set while CNI is off.
        deffrmcorrosioninputsradnocorosioninhibitor = True
        deffrmcorrosioninputsradCNI = False
        deffrmcorrosioninputsradaminesandesters = False
        deffrmcorrosioninputsnudCNIdose = 2

    End Sub

    '**************************************************
    'PrecastPanelMixtureProportions

    Public Sub resetprecastpanelmixturedefaults()
        ' Cement, water, coarse and fine contents get fixed defaults, and every supplementary
        ' content below starts at 0 with its check cleared.
        deffrmprecastpanelmixproportionscementcontent = 564
        deffrmprecastpanelmixproportionswatercontent = 220
        deffrmprecastpanelmixproportionscoarseaggregatecontent = 1800
        deffrmprecastpanelmixproportionsfineaggregatecontent = 1100
        deffrmprecastpanelmixproportionsaircontent = 5
        deffrmprecastpanelmixproportionsclassccontent = 0
        ' The CaO defaults (29 for class C, 19 for class F) are kept even though both class
        ' contents are 0.
        deffrmprecastpanelmixproportionsclasscCaO = 29
        deffrmprecastpanelmixproportionsclassfcontent = 0
        deffrmprecastpanelmixproportionsclassfCaO = 19
        deffrmprecastpanelmixproportionsslagcontent = 0
        deffrmprecastpanelmixproportionssilicafumecontent = 0
        deffrmprecastpanelmixproportionsultrafinecontent = 0
        deffrmprecastpanelmixproportionschklowrangeChecked = False
        deffrmprecastpanelmixproportionschkmidrangeChecked = False
        deffrmprecastpanelmixproportionschkhighrangeChecked = False
        deffrmprecastpanelmixproportionschkpchighrangeChecked = False
        deffrmprecastpanelmixproportionschkretarderChecked = False
        deffrmprecastpanelmixproportionschkacceleratorChecked = False
        deffrmprecastpanelmixproportionschkdcichecked = False
        deffrmprecastpanelmixproportionschksrachecked = False
        deffrmprecastpanelmixproportionsclasscchecked = False
        deffrmprecastpanelmixproportionsclassfchecked = False
        deffrmprecastpanelmixproportionsslagchecked = False
        deffrmprecastpanelmixproportionssilicafumechecked = False
        deffrmprecastpanelmixproportionsuffachecked = False
        ' Sacks, water per sack and both ratios are zeroed rather than computed from the contents
        ' above.
        deffrmprecastpanelmixproportionssackscement = 0
        deffrmprecastpanelmixproportionswaterpersack = 0
        deffrmprecastpanelmixproportionswatertocement = 0
        deffrmprecastpanelmixproportionswatertocementitious = 0
    End Sub

    '****************************************************************************************
    'ACI211

    Public Sub resetfrmprecastpanelaci211defaults()
        ' Specified strength 3000 is paired with a standard deviation of 500 and the "30 or more"
        ' test count.
        deffrmprecastpanelaci211nudspecifiedstrength = 3000
        deffrmprecastpanelaci211cbonumberstddevtests = "30 or more"
        deffrmprecastpanelaci211nudstddev = 500
        deffrmprecastpanelaci211nudair = 6
        deffrmprecastpanelaci211nudslump = 5
        deffrmprecastpanelaci211rad57 = 57
        deffrmprecastpanelaci211radoptimize = 1
        deffrmprecastpanelaci211chkoptimize = False
        'A1-14.4.1
        deffrmprecastpanelaci211radnegligible = True
        deffrmprecastpanelaci211chklowpermeability = False
        deffrmprecastpanelaci211chkfreezingthawing = False
        deffrmprecastpanelaci211chkdeicing = False
        ' Each supplementary material is reset to 0 percent but keeps a specific gravity, so its
        ' percent can later be raised without the gravity being re-entered.
        deffrmprecastpanelaci211percentcash = 0
        deffrmprecastpanelaci211sgcash = 2.7
        deffrmprecastpanelaci211percentfash = 0
        deffrmprecastpanelaci211sgfash = 2.4
        deffrmprecastpanelaci211percentslag = 0
        deffrmprecastpanelaci211sgslag = 2.87
        deffrmprecastpanelaci211percentsilica = 0
        deffrmprecastpanelaci211sgsilica = 2.2
        deffrmprecastpanelaci211percentuffa = 0
        deffrmprecastpanelaci211sguffa = 2.57
        deffrmprecastpanelaci211sgcement = 3.15
        deffrmprecastpanelaci211sgcoarse = 2.65
        deffrmprecastpanelaci211fineness = 2.6
        deffrmprecastpanelaci211sgfine = 2.65
        ' All five adjustment terms reset to 0.
        deffrmprecastpanelaci211aireffect = 0
        deffrmprecastpanelaci211aggregateshape = 0
        deffrmprecastpanelaci211combinedgrading = 0
        deffrmprecastpanelaci211minerals = 0
        deffrmprecastpanelaci211other = 0
        deffrmaci211chkwtocm = False
    End Sub



    ''' <summary>
    ''' Re-derives fresh concrete temperature when the placement time changes.
    ''' </summary>
    Private Sub cboplacementtime_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboplacementtime.SelectedIndexChanged
        ' Recomputes only when weather is not being changed and a new file is being started; VB's
        ' And evaluates both operands.
        If Not formtoc.frmenvironment.changeweather And formtoc.frmmembertype.startnewfile Then
            formtoc.frmconstructioninputs.calcfreshtemperaturefromambient()
        End If
    End Sub

    ''' <summary>
    ''' Rescales the chloride values on the corrosion form when the unit choice changes text, then
    ''' refreshes that form's labels.
    ''' </summary>
    Private Sub cbochlorideunits_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbochlorideunits.TextChanged
        Dim targetconcmass As Double
        Dim conversion As Double
        If formtoc.frmGeneral.unittype = 1 Then
            conversion = 1.685554936
        Else
            conversion = 1
        End If

        ' targetconcmass is the figure used to convert between percent of concrete and mass per
        ' volume in both directions.
        targetconcmass = formtoc.frmcorrosioninputs.calcrowconcchlorides()
        ' Values are rescaled only when changeunits is True; otherwise only the labels at the end
        ' are refreshed.
        If formtoc.frmGeneral.changeunits = True Then
            ' With a manual surface chloride, nudmaxCs is rescaled as well; otherwise only the two
            ' thresholds are rescaled, followed by assignsurfaceconstants.
            If formtoc.frmcorrosioninputs.chkmanualchloridesurface.Checked = True Then
                Select Case cbochlorideunits.Text
                    Case "Mass/Volume"
                        ' Maximum is raised before Value is written, because a NumericUpDown
                        ' rejects a Value above its Maximum; 0.2 × targetconcmass is the mass
                        ' equivalent of the 20 percent cap, for example 780 when targetconcmass is
                        ' 3900.
                        formtoc.frmcorrosioninputs.nudmaxCs.Maximum = 0.2 * targetconcmass
                        ' Mass/volume is value / 100 × targetconcmass, cut (not rounded) to four
                        ' decimals, e.g. 0.05374 % of 3900 = 2.09586, stored as 2.0958.
                        formtoc.frmcorrosioninputs.nudmaxCs.Value = Math.Truncate(formtoc.frmcorrosioninputs.nudmaxCs.Value * targetconcmass * 100) / 100 / 100
                        formtoc.frmcorrosioninputs.nudtopClthresshold.Maximum = 0.2 * targetconcmass
                        formtoc.frmcorrosioninputs.nudtopClthresshold.Value = Math.Truncate(formtoc.frmcorrosioninputs.nudtopClthresshold.Value * targetconcmass * 100) / 100 / 100
                        formtoc.frmcorrosioninputs.nudbottomClthresshold.Maximum = 0.2 * targetconcmass
                        formtoc.frmcorrosioninputs.nudbottomClthresshold.Value = Math.Truncate(formtoc.frmcorrosioninputs.nudbottomClthresshold.Value * targetconcmass * 100) / 100 / 100
                    Case "Percent of Concrete"
                        ' Percent is mass / targetconcmass × 100, for example 2.0958 / 3900 × 100
                        ' ≈ 0.05374. Value is written before Maximum drops to 20, so the larger
                        ' mass-scale value never meets the smaller cap.
                        formtoc.frmcorrosioninputs.nudmaxCs.Value = formtoc.frmcorrosioninputs.nudmaxCs.Value / targetconcmass * 100
                        formtoc.frmcorrosioninputs.nudmaxCs.Maximum = 20
                        formtoc.frmcorrosioninputs.nudtopClthresshold.Value = formtoc.frmcorrosioninputs.nudtopClthresshold.Value / targetconcmass * 100
                        formtoc.frmcorrosioninputs.nudtopClthresshold.Maximum = 20
                        formtoc.frmcorrosioninputs.nudbottomClthresshold.Value = formtoc.frmcorrosioninputs.nudbottomClthresshold.Value / targetconcmass * 100
                        formtoc.frmcorrosioninputs.nudbottomClthresshold.Maximum = 20
                End Select
            Else
                Select Case cbochlorideunits.Text
                    Case "Mass/Volume"
                        ' Same conversion as the manual branch, but nudmaxCs is left untouched.
                        formtoc.frmcorrosioninputs.nudtopClthresshold.Maximum = 0.2 * targetconcmass
                        formtoc.frmcorrosioninputs.nudtopClthresshold.Value = Math.Truncate(formtoc.frmcorrosioninputs.nudtopClthresshold.Value * targetconcmass * 100) / 100 / 100
                        formtoc.frmcorrosioninputs.nudbottomClthresshold.Maximum = 0.2 * targetconcmass
                        formtoc.frmcorrosioninputs.nudbottomClthresshold.Value = Math.Truncate(formtoc.frmcorrosioninputs.nudbottomClthresshold.Value * targetconcmass * 100) / 100 / 100
                    Case "Percent of Concrete"
                        formtoc.frmcorrosioninputs.nudtopClthresshold.Value = formtoc.frmcorrosioninputs.nudtopClthresshold.Value / targetconcmass * 100
                        formtoc.frmcorrosioninputs.nudtopClthresshold.Maximum = 20
                        formtoc.frmcorrosioninputs.nudbottomClthresshold.Value = formtoc.frmcorrosioninputs.nudbottomClthresshold.Value / targetconcmass * 100
                        formtoc.frmcorrosioninputs.nudbottomClthresshold.Maximum = 20

                End Select
                ' Surface constants are reassigned only in the non-manual branch, after both
                ' thresholds are in the new units.
                formtoc.frmcorrosioninputs.assignsurfaceconstants()
            End If


        End If
        ' Runs on every text change, including when changeunits is False, so the labels always
        ' follow the selected unit.
        formtoc.frmcorrosioninputs.assignchloridelabels()

    End Sub

    ''' <summary>
    ''' Limits the slab seal age to the temperature duration and flags the weather for
    ''' recalculation.
    ''' </summary>
    Private Sub nudtempduration_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudtempduration.ValueChanged
        ' Does nothing unless changecorrosioninputsnow is set.
        If changecorrosioninputsnow Then
            ' Setting changeweather also blocks the placement time handler's fresh temperature
            ' recalculation while it stays True.
            formtoc.frmenvironment.changeweather = True
            ' Maximum = duration × 24 − 1 − blanket time; for example, a duration of 7 and a
            ' blanket time of 5 give 168 − 1 − 5 = 162.
            formtoc.frmconstructioninputs.nudsealslabage.Maximum = nudtempduration.Value * 24 - 1 - formtoc.frmconstructioninputs.nudblankettime.Value


        End If


    End Sub
End Class
