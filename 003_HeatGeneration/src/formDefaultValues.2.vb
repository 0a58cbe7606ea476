' Copies the entries on this defaults form into default fields held on formtoc.frmGeneral, with
' one set method per input group, so those fields are the state every set method shares. Most
' groups are copied as entered. The temperature, mechanical-property and corrosion methods apply
' unit factors: the first two pick them from cbounitsystem, and the corrosion method picks them
' from the stored defunittype, which must already be set. ValueChanged handlers cap dependent
' dimension boxes below their parent dimension, the maturity handler relabels the a and b units,
' and each numeric box appends a line feed to its text when focus leaves it.
Partial Public Class formDefaultValues
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies each mix-design control into its matching default field on formtoc.frmGeneral with no
    ''' unit conversion, so the stored numbers are in whatever units the boxes currently show.
    ''' Numeric boxes pass their Decimal Value, and the two combo boxes pass their displayed Text
    ''' rather than a selected index.
    ''' </summary>
    Public Sub setaci211inputs()
        formtoc.frmGeneral.deffrmaci211nudslump = nudslump.Value
        formtoc.frmGeneral.deffrmaci211nudair = nudaircontent.Value
        formtoc.frmGeneral.deffrmaci211nudspecifiedstrength = nudspecifiedstrength.Value
        ' The number-of-tests choice is stored as text, not as a count, so anything reading this
        ' default gets the combo's string.
        formtoc.frmGeneral.deffrmaci211cbonumberstddevtests = cbonumberstddevtests.Text
        formtoc.frmGeneral.deffrmaci211nudstddev = nudstandarddeviation.Value
        ' The field named rad57 receives the gradation combo's text, not a radio-button state.
        formtoc.frmGeneral.deffrmaci211rad57 = cbogradation.Text
        formtoc.frmGeneral.deffrmaci211percentcash = nudcfa.Value
        formtoc.frmGeneral.deffrmaci211sgcash = nudsgcfa.Value
        formtoc.frmGeneral.deffrmaci211percentfash = nudffa.Value
        formtoc.frmGeneral.deffrmaci211sgfash = nudsgffa.Value
        formtoc.frmGeneral.deffrmaci211percentslag = nudslag.Value
        formtoc.frmGeneral.deffrmaci211sgslag = nudsgslag.Value
        formtoc.frmGeneral.deffrmaci211percentsilica = nudsilica.Value
        formtoc.frmGeneral.deffrmaci211sgsilica = nudsgsilica.Value
        formtoc.frmGeneral.deffrmaci211percentuffa = nuduffa.Value
        formtoc.frmGeneral.deffrmaci211sguffa = nudsguffa.Value
        formtoc.frmGeneral.deffrmaci211sgcement = nudsgcement.Value
        formtoc.frmGeneral.deffrmaci211sgcoarse = nudsgcoarse.Value
        formtoc.frmGeneral.deffrmaci211fineness = nudfineness.Value
        formtoc.frmGeneral.deffrmaci211sgfine = nudsgfine.Value
        formtoc.frmGeneral.deffrmaci211aireffect = nudaireffect.Value
        formtoc.frmGeneral.deffrmaci211aggregateshape = nudaggshape.Value
        formtoc.frmGeneral.deffrmaci211combinedgrading = nudgrading.Value
        formtoc.frmGeneral.deffrmaci211minerals = nudmineraladmixtures.Value
        formtoc.frmGeneral.deffrmaci211other = nudother.Value
    End Sub
    ''' <summary>
    ''' Mirrors setaci211inputs field for field, but it reads the panel-prefixed controls and writes
    ''' the precastpanel defaults, so the two sets are independent. Changing a value on one tab
    ''' never alters the other. Like its counterpart, it does no unit conversion.
    ''' </summary>
    Public Sub setpanelaci211inputs()
        formtoc.frmGeneral.deffrmprecastpanelaci211nudslump = nudpanelslump.Value
        formtoc.frmGeneral.deffrmprecastpanelaci211nudair = nudpanelaircontent.Value
        formtoc.frmGeneral.deffrmprecastpanelaci211nudspecifiedstrength = nudpanelspecifiedstrength.Value
        formtoc.frmGeneral.deffrmprecastpanelaci211cbonumberstddevtests = cbopanelnumberstddevtests.Text
        formtoc.frmGeneral.deffrmprecastpanelaci211nudstddev = nudpanelstandarddeviation.Value
        formtoc.frmGeneral.deffrmprecastpanelaci211rad57 = cbopanelgradation.Text
        formtoc.frmGeneral.deffrmprecastpanelaci211percentcash = nudpanelcfa.Value
        formtoc.frmGeneral.deffrmprecastpanelaci211sgcash = nudpanelsgcfa.Value
        formtoc.frmGeneral.deffrmprecastpanelaci211percentfash = nudpanelffa.Value
        formtoc.frmGeneral.deffrmprecastpanelaci211sgfash = nudpanelsgffa.Value
        formtoc.frmGeneral.deffrmprecastpanelaci211percentslag = nudpanelslag.Value
        formtoc.frmGeneral.deffrmprecastpanelaci211sgslag = nudpanelsgslag.Value
        formtoc.frmGeneral.deffrmprecastpanelaci211percentsilica = nudpanelsilica.Value
        formtoc.frmGeneral.deffrmprecastpanelaci211sgsilica = nudpanelsgsilica.Value
        formtoc.frmGeneral.deffrmprecastpanelaci211percentuffa = nudpaneluffa.Value
        formtoc.frmGeneral.deffrmprecastpanelaci211sguffa = nudpanelsguffa.Value
        formtoc.frmGeneral.deffrmprecastpanelaci211sgcement = nudpanelsgcement.Value
        formtoc.frmGeneral.deffrmprecastpanelaci211sgcoarse = nudpanelsgcoarse.Value
        formtoc.frmGeneral.deffrmprecastpanelaci211fineness = nudpanelfineness.Value
        formtoc.frmGeneral.deffrmprecastpanelaci211sgfine = nudpanelsgfine.Value
        formtoc.frmGeneral.deffrmprecastpanelaci211aireffect = nudpanelaireffect.Value
        formtoc.frmGeneral.deffrmprecastpanelaci211aggregateshape = nudpanelaggshape.Value
        formtoc.frmGeneral.deffrmprecastpanelaci211combinedgrading = nudpanelgrading.Value
        formtoc.frmGeneral.deffrmprecastpanelaci211minerals = nudpanelmineraladmixtures.Value
        formtoc.frmGeneral.deffrmprecastpanelaci211other = nudpanelother.Value
    End Sub

    ''' <summary>
    ''' Picks three factors from the unit-system combo and applies them to each temperature and to
    ''' the ice amount. The English branch uses identity factors, so values pass through unchanged
    ''' apart from rounding to one decimal.
    ''' </summary>
    Public Sub setmaterialtemperatures()
        Dim tempconvert As Double
        Dim tempadder As Int32
        Dim beanconvert As Double
        ' Only the exact text "Metric" selects the conversion. Any other text takes the identity
        ' branch.
        If cbounitsystem.Text = "Metric" Then
            tempconvert = 5 / 9
            tempadder = 32
            beanconvert = 0.5932764
        Else
            tempconvert = 1
            tempadder = 0
            beanconvert = 1
        End If
        ' Each temperature is (Value - tempadder) * tempconvert, rounded to one decimal. The
        ' subtraction is done in Decimal before the Double conversion. Under Metric, a box reading
        ' 86 gives (86 - 32) * 5 / 9 = 30.0. Under English, 86 stays 86.0. Math.Round with a digit
        ' count rounds exact midpoints to even.
        formtoc.frmGeneral.deffrmtempinputscementtemp = Math.Round(Convert.ToDouble(nudcementtemp.Value - tempadder) * tempconvert, 1)
        formtoc.frmGeneral.deffrmtempinputswatertemp = Math.Round(Convert.ToDouble(nudwatertemperature.Value - tempadder) * tempconvert, 1)
        ' The ice amount is scaled but not offset. Under Metric, 10 becomes 10 * 0.5932764 =
        ' 5.932764, which is stored as 5.9.
        formtoc.frmGeneral.deffrmtempinputsiceamount = Math.Round(Convert.ToDouble(nudice.Value) * beanconvert, 1)
        formtoc.frmGeneral.deffrmtempinputscoarsetemp = Math.Round(Convert.ToDouble(nudcoarsetemp.Value - tempadder) * tempconvert, 1)
        formtoc.frmGeneral.deffrmtempinputsfinetemp = Math.Round(Convert.ToDouble(nudfinetemp.Value - tempadder) * tempconvert, 1)
        ' Moisture and absorption percentages are copied as Doubles, with no conversion or
        ' rounding in either unit system.
        formtoc.frmGeneral.deffrmtempinputscoarsepercentmoist = Convert.ToDouble(nudcoarsemoisture.Value)
        formtoc.frmGeneral.deffrmtempinputsfinepercentmoist = Convert.ToDouble(nudfinemoisture.Value)
        formtoc.frmGeneral.deffrmtempinputscoarseabsorption = Convert.ToDouble(nudcoarseabsorption.Value)
        formtoc.frmGeneral.deffrmtempinputsfineabsorption = Convert.ToDouble(nudfineabsorption.Value)
    End Sub

    ''' <summary>
    ''' Copies the cement and aggregate type selections as their displayed text, plus the CO2 value.
    ''' Nothing here depends on the unit system.
    ''' </summary>
    Public Sub setmaterialproperties()
        formtoc.frmGeneral.deffrmmaterialinputscbocementtypeText = cbocementtype.Text
        ' Stores the CO2 box's numeric Value, not its Text, even though the field name ends in
        ' Text. The parentheses have no effect.
        formtoc.frmGeneral.deffrmmaterialinputsnudCO2Text = (nudCO2.Value)
        formtoc.frmGeneral.deffrmmaterialinputscbocoarseaggtypeText = cbocoarseaggtype.Text
        formtoc.frmGeneral.deffrmmaterialinputscbosecondcoarseaggtypeText = cbocoarse2aggtype.Text
        formtoc.frmGeneral.deffrmmaterialinputscbothirdcoarseaggtypeText = cbocoarse3aggtype.Text
        formtoc.frmGeneral.deffrmmaterialinputscbofineaggtypeText = cbofineaggtype.Text
        formtoc.frmGeneral.deffrmmaterialinputscbosecondfineaggtypeText = cbofine2aggtype.Text
    End Sub

    ''' <summary>
    ''' Chooses two factors from the unit-system combo: edeltaconvert divides Q and Tr, and
    ''' btupoundconvert divides a, b and fult. Under English both are 1, so every value is stored
    ''' exactly as entered.
    ''' </summary>
    Public Sub setmechanicalproperties()
        Dim edeltaconvert As Double
        Dim btupoundconvert As Double
        If cbounitsystem.Text = "Metric" Then
            edeltaconvert = 1.8
            btupoundconvert = 145.038
        Else
            edeltaconvert = 1
            btupoundconvert = 1
        End If
        ' Q and Tr are divided by edeltaconvert without rounding. A metric Q of 4000 is stored as
        ' 4000 / 1.8 ≈ 2222.2.
        formtoc.frmGeneral.deffrmmechanicalpropertiesQ = Convert.ToDouble(nudQ.Value) / edeltaconvert
        formtoc.frmGeneral.deffrmmechanicalpropertiesTr = Convert.ToDouble(nudTr.Value) / edeltaconvert
        ' The maturity choice is stored as text before the branch below reads the same combo to
        ' decide whether a and b are written.
        formtoc.frmGeneral.deffrmmechanicalpropertiesequivalentage = cbomaturity.Text
        ' a and b are only written when the text is exactly "Nurse-Saul". For any other choice,
        ' their default fields keep whatever they held before this call.
        If cbomaturity.Text = "Nurse-Saul" Then
            formtoc.frmGeneral.deffrmmechanicalpropertiesa = Convert.ToDouble(nuda.Value) / btupoundconvert
            ' b gets both factors: it is divided by btupoundconvert and then multiplied by
            ' edeltaconvert. A metric b of 1 becomes 1 / 145.038 * 1.8 ≈ 0.01241.
            formtoc.frmGeneral.deffrmmechanicalpropertiesb = (Convert.ToDouble(nudb.Value) / btupoundconvert) * edeltaconvert
        Else
        End If
        ' fult uses the same divisor as a, whatever the maturity choice. A metric 40 is stored as
        ' 40 / 145.038 ≈ 0.2758.
        formtoc.frmGeneral.deffrmmechanicalpropertiesnudfult = Convert.ToDouble(nudfult.Value) / btupoundconvert
        ' The remaining taus, betas, modulus and ft coefficients and exponents are copied without
        ' conversion in both unit systems.
        formtoc.frmGeneral.deffrmmechanicalpropertiesnudtaus = Convert.ToDouble(nudtaus.Value)
        formtoc.frmGeneral.deffrmmechanicalpropertiesnudbetas = Convert.ToDouble(nudbetas.Value)
        formtoc.frmGeneral.deffrmmechanicalpropertiesnudEmodcoeff = Convert.ToDouble(nudEmodcoeff.Value)
        formtoc.frmGeneral.deffrmmechanicalpropertiesnudEmodexp = Convert.ToDouble(nudEmodexp.Value)
        formtoc.frmGeneral.deffrmmechanicalpropertiesnudftcoeff = Convert.ToDouble(nudftcoeff.Value)
        formtoc.frmGeneral.deffrmmechanicalpropertiesnudftexp = Convert.ToDouble(nudftexp.Value)
    End Sub

    ''' <summary>
    ''' Stores the temperature-points-per-year choice as text, with no parsing into a number.
    ''' </summary>
    Public Sub setenvironment()
        formtoc.frmGeneral.deffrmenvironmentcbotemppointsperyeartext = cbotemppointsperyear.Text
    End Sub

    ''' <summary>
    ''' Unlike the other set methods, this one is private and reads the unit system from
    ''' formtoc.frmGeneral.defunittype rather than cbounitsystem. It converts only the steel cover,
    ''' and it multiplies rather than divides.
    ''' </summary>
    Private Sub setcorrosion()
        Dim conversionfinal As Double
        ' The unit system is the default one that setgeneraldefaults has just stored. Any value
        ' other than 1 is treated as metric.
        If formtoc.frmGeneral.defunittype = 1 Then 'english
            conversionfinal = 1
        Else '2 metric
            conversionfinal = 25.4
        End If
        ' All three barrier flags are cleared first, so at most one is True afterwards. If the
        ' barrier text matches none of the three cases, all three stay False.
        formtoc.frmGeneral.deffrmcorrosioninputsradnobarrier = False
        formtoc.frmGeneral.deffrmcorrosioninputsradmembrane = False
        formtoc.frmGeneral.deffrmcorrosioninputsradsealer = False
        Select Case cbobarrier.Text
            Case "No Barrier"
                formtoc.frmGeneral.deffrmcorrosioninputsradnobarrier = True
            Case "Membrane"
                formtoc.frmGeneral.deffrmcorrosioninputsradmembrane = True
            Case "Sealer"
                formtoc.frmGeneral.deffrmcorrosioninputsradsealer = True
        End Select
        formtoc.frmGeneral.deffrmcorrosioninputsexposureclass = cboexposureclass.Text
        formtoc.frmGeneral.deffrmcorrosioninputstypetopmatsteel = cbotypetopmatsteel.Text
        formtoc.frmGeneral.deffrmcorrosioninputstypebottommatsteel = cbotypebottommatsteel.Text
        ' The steel cover is scaled by conversionfinal. A cover of 2 is stored as 2 when
        ' defunittype is 1, and as 50.8 for any other unit type.
        formtoc.frmGeneral.deffrmcorrosioninputssteelcover = Convert.ToDouble(nudsteelcover.Value) * conversionfinal
        ' The precast age, warranty period, degradation and reapplication values are stored
        ' unconverted.
        formtoc.frmGeneral.deffrmcorrosioninputsnudprecastage = nudprecastage.Value
        formtoc.frmGeneral.deffrmcorrosioninputswarrantyperiod = nudwarrantyperiod.Value
        formtoc.frmGeneral.deffrmcorrosioninputsmembranedegredation = nudmembranedegradation.Value
        formtoc.frmGeneral.deffrmcorrosioninputssealerdegredation = nudsealerdegradation.Value
        formtoc.frmGeneral.deffrmcorrosioninputssealerreapplication = nudsealerreapplication.Value
    End Sub

    ''' <summary>
    ''' Keeps the submerged water depth below the total depth by capping its maximum 0.1 under it: a
    ''' depth of 10 allows a water depth of up to 9.9. The Double result is converted implicitly to
    ''' the Decimal Maximum. NumericUpDown lowers its Value when a new Maximum falls below it, so a
    ''' water depth already above the cap is pulled down.
    ''' </summary>
    Private Sub nudpartsubdepth_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudpartsubdepth.ValueChanged
        nudpartsubwaterdepth.Maximum = Convert.ToDouble(nudpartsubdepth.Value) - 0.1
    End Sub

    ''' <summary>
    ''' Caps the top width 1.5 below the overall T width. A width of 24 allows a top width of up to
    ''' 22.5, and a larger current top width is lowered to that cap.
    ''' </summary>
    Private Sub nudtshapedwidth_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudtshapedwidth.ValueChanged
        nudtshapedtopwidth.Maximum = Convert.ToDouble(nudtshapedwidth.Value) - 1.5
    End Sub

    ''' <summary>
    ''' Applies the same rule to height. A height of 36 caps the corbel height at 34.5.
    ''' </summary>
    Private Sub nudtshapedheight_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudtshapedheight.ValueChanged
        nudtshapedcorbelheight.Maximum = Convert.ToDouble(nudtshapedheight.Value) - 1.5
    End Sub

    ''' <summary>
    ''' The a unit reads "Psi" in both branches. Only the b unit changes, taking the per-degree form
    ''' for every choice other than "Equivalent Age".
    ''' </summary>
    Private Sub cbomaturity_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbomaturity.SelectedIndexChanged
        ' The labels switch to the per-degree form for any choice other than "Equivalent Age".
        ' However, setmechanicalproperties only writes a and b when the text is "Nurse-Saul", so
        ' the label rule and the storage rule are tested against different strings.
        If cbomaturity.Text = "Equivalent Age" Then
            lblaunit.Text = "Psi"
            lblbunit.Text = "Psi / Hr"
        Else
            lblaunit.Text = "Psi"
            lblbunit.Text = "Psi / °F / Hr"
        End If
    End Sub

    ''' <summary>
    ''' Appends a line feed to the box's Text each time focus leaves it. A trailing line feed is
    ''' white space, which parsing the text back to a Decimal allows. The same one-line pattern
    ''' repeats for every numeric box below. Each handler is bound only by its Handles clause, so a
    ''' new box needs its own handler, or its event added to an existing Handles list.
    ''' </summary>
    Private Sub nudcement_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudcement.Leave
        nudcement.Text = nudcement.Text & vbLf
    End Sub

    Private Sub nudwater_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudwater.Leave
        nudwater.Text = nudwater.Text & vbLf
    End Sub

    Private Sub nudcoarse_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudcoarse.Leave
        nudcoarse.Text = nudcoarse.Text & vbLf
    End Sub

    Private Sub nudfine_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudfine.Leave
        nudfine.Text = nudfine.Text & vbLf
    End Sub

    Private Sub nudair_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudair.Leave
        nudair.Text = nudair.Text & vbLf
    End Sub

    ''' <summary>
    ''' The content and CaO boxes for each admixture follow the same leave pattern. The lowercase
    ''' leave in some method names has no effect, because Handles binds the event.
    ''' </summary>
    Private Sub nudcashcontent_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudcashcontent.Leave
        nudcashcontent.Text = nudcashcontent.Text & vbLf
    End Sub

    Private Sub nudcashCaO_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudcashCaO.Leave
        nudcashCaO.Text = nudcashCaO.Text & vbLf
    End Sub

    Private Sub nudfashcontent_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudfashcontent.Leave
        nudfashcontent.Text = nudfashcontent.Text & vbLf
    End Sub

    Private Sub nudfashCaO_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudfashCaO.Leave
        nudfashCaO.Text = nudfashCaO.Text & vbLf
    End Sub

    Private Sub nudslagcontent_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudslagcontent.Leave
        nudslagcontent.Text = nudslagcontent.Text & vbLf
    End Sub

    Private Sub nudsilicacontent_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudsilicacontent.Leave
        nudsilicacontent.Text = nudsilicacontent.Text & vbLf
    End Sub

    Private Sub nuduffacontent_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nuduffacontent.Leave
        nuduffacontent.Text = nuduffacontent.Text & vbLf
    End Sub

    ''' <summary>
    ''' From here through the type V group, the handlers are grouped by cement type. Each type has
    ''' the same set of oxide, Blaine and Na2O boxes.
    ''' </summary>
    Private Sub nudtypeIc3s_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeIc3s.Leave
        nudtypeIc3s.Text = nudtypeIc3s.Text & vbLf
    End Sub

    Private Sub nudtypeIc2s_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeIc2s.Leave
        nudtypeIc2s.Text = nudtypeIc2s.Text & vbLf
    End Sub

    Private Sub nudtypeIc3a_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeIc3a.Leave
        nudtypeIc3a.Text = nudtypeIc3a.Text & vbLf
    End Sub

    Private Sub nudtypeIc4af_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeIc4af.Leave
        nudtypeIc4af.Text = nudtypeIc4af.Text & vbLf
    End Sub

    Private Sub nudtypeIfreecao_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeIfreecao.Leave
        nudtypeIfreecao.Text = nudtypeIfreecao.Text & vbLf
    End Sub

    Private Sub nudtypeIso3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeIso3.Leave
        nudtypeIso3.Text = nudtypeIso3.Text & vbLf
    End Sub

    Private Sub nudtypeImgo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeImgo.Leave
        nudtypeImgo.Text = nudtypeImgo.Text & vbLf
    End Sub

    Private Sub nudtypeIblaine_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeIblaine.Leave
        nudtypeIblaine.Text = nudtypeIblaine.Text & vbLf
    End Sub

    ''' <summary>
    ''' The method is named alkali but is bound to nudTypeINa2O. The Handles clause, not the name,
    ''' decides which control fires it, and the same naming holds for the Na2O handlers of types II,
    ''' I_II, III and V.
    ''' </summary>
    Private Sub nudtypeIalkali_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTypeINa2O.Leave
        nudTypeINa2O.Text = nudTypeINa2O.Text & vbLf
    End Sub

    Private Sub nudtypeIIc3s_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeIIc3s.Leave
        nudtypeIIc3s.Text = nudtypeIIc3s.Text & vbLf
    End Sub

    Private Sub nudtypeIIc2s_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeIIc2s.Leave
        nudtypeIIc2s.Text = nudtypeIIc2s.Text & vbLf
    End Sub

    Private Sub nudtypeIIc3a_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeIIc3a.Leave
        nudtypeIIc3a.Text = nudtypeIIc3a.Text & vbLf
    End Sub

    Private Sub nudtypeIIc4af_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeIIc4af.Leave
        nudtypeIIc4af.Text = nudtypeIIc4af.Text & vbLf
    End Sub

    Private Sub nudtypeIIfreecao_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeIIfreecao.Leave
        nudtypeIIfreecao.Text = nudtypeIIfreecao.Text & vbLf
    End Sub

    Private Sub nudtypeIIso3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeIIso3.Leave
        nudtypeIIso3.Text = nudtypeIIso3.Text & vbLf
    End Sub

    Private Sub nudtypeIImgo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeIImgo.Leave
        nudtypeIImgo.Text = nudtypeIImgo.Text & vbLf
    End Sub

    Private Sub nudtypeIIblaine_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeIIblaine.Leave
        nudtypeIIblaine.Text = nudtypeIIblaine.Text & vbLf
    End Sub

    ''' <summary>
    ''' Bound to nudtypeIINa2O through Handles, despite the alkali in its name.
    ''' </summary>
    Private Sub nudtypeIIalkali_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeIINa2O.Leave
        nudtypeIINa2O.Text = nudtypeIINa2O.Text & vbLf
    End Sub

    Private Sub nudtypeI_IIc3s_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeI_IIc3s.Leave
        nudtypeI_IIc3s.Text = nudtypeI_IIc3s.Text & vbLf
    End Sub

    Private Sub nudtypeI_IIc2s_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeI_IIc2s.Leave
        nudtypeI_IIc2s.Text = nudtypeI_IIc2s.Text & vbLf
    End Sub

    Private Sub nudtypeI_IIc3a_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeI_IIc3a.Leave
        nudtypeI_IIc3a.Text = nudtypeI_IIc3a.Text & vbLf
    End Sub

    Private Sub nudtypeI_IIc4af_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeI_IIc4af.Leave
        nudtypeI_IIc4af.Text = nudtypeI_IIc4af.Text & vbLf
    End Sub

    Private Sub nudtypeI_IIfreecao_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeI_IIfreecao.Leave
        nudtypeI_IIfreecao.Text = nudtypeI_IIfreecao.Text & vbLf
    End Sub

    Private Sub nudtypeI_IIso3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeI_IIso3.Leave
        nudtypeI_IIso3.Text = nudtypeI_IIso3.Text & vbLf
    End Sub

    Private Sub nudtypeI_IImgo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeI_IImgo.Leave
        nudtypeI_IImgo.Text = nudtypeI_IImgo.Text & vbLf
    End Sub

    Private Sub nudtypeI_IIblaine_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeI_IIblaine.Leave
        nudtypeI_IIblaine.Text = nudtypeI_IIblaine.Text & vbLf
    End Sub

    ''' <summary>
    ''' Bound to nudtypeI_IINa2O. The underscore belongs to the control name, so it must match
    ''' exactly in the Handles clause.
    ''' </summary>
    Private Sub nudtypeI_IIalkali_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeI_IINa2O.Leave
        nudtypeI_IINa2O.Text = nudtypeI_IINa2O.Text & vbLf
    End Sub

    Private Sub nudtypeIIIc3s_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeIIIc3s.Leave
        nudtypeIIIc3s.Text = nudtypeIIIc3s.Text & vbLf
    End Sub

    Private Sub nudtypeIIIc2s_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeIIIc2s.Leave
        nudtypeIIIc2s.Text = nudtypeIIIc2s.Text & vbLf
    End Sub

    Private Sub nudtypeIIIc3a_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeIIIc3a.Leave
        nudtypeIIIc3a.Text = nudtypeIIIc3a.Text & vbLf
    End Sub

    Private Sub nudtypeIIIc4af_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeIIIc4af.Leave
        nudtypeIIIc4af.Text = nudtypeIIIc4af.Text & vbLf
    End Sub

    Private Sub nudtypeIIIfreecao_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeIIIfreecao.Leave
        nudtypeIIIfreecao.Text = nudtypeIIIfreecao.Text & vbLf
    End Sub

    Private Sub nudtypeIIIso3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeIIIso3.Leave
        nudtypeIIIso3.Text = nudtypeIIIso3.Text & vbLf
    End Sub

    Private Sub nudtypeIIImgo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeIIImgo.Leave
        nudtypeIIImgo.Text = nudtypeIIImgo.Text & vbLf
    End Sub

    Private Sub nudtypeIIIblaine_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeIIIblaine.Leave
        nudtypeIIIblaine.Text = nudtypeIIIblaine.Text & vbLf
    End Sub

    ''' <summary>
    ''' Bound to nudtypeIIINa2O through Handles.
    ''' </summary>
    Private Sub nudtypeIIIalkali_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeIIINa2O.Leave
        nudtypeIIINa2O.Text = nudtypeIIINa2O.Text & vbLf
    End Sub

    Private Sub nudtypeVc3s_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeVc3s.Leave
        nudtypeVc3s.Text = nudtypeVc3s.Text & vbLf
    End Sub

    Private Sub nudtypeVc2s_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeVc2s.Leave
        nudtypeVc2s.Text = nudtypeVc2s.Text & vbLf
    End Sub

    Private Sub nudtypeVc3a_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeVc3a.Leave
        nudtypeVc3a.Text = nudtypeVc3a.Text & vbLf
    End Sub

    Private Sub nudtypeVc4af_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeVc4af.Leave
        nudtypeVc4af.Text = nudtypeVc4af.Text & vbLf
    End Sub

    Private Sub nudtypeVfreecao_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeVfreecao.Leave
        nudtypeVfreecao.Text = nudtypeVfreecao.Text & vbLf
    End Sub

    Private Sub nudtypeVso3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeVso3.Leave
        nudtypeVso3.Text = nudtypeVso3.Text & vbLf
    End Sub

    Private Sub nudtypeVmgo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeVmgo.Leave
        nudtypeVmgo.Text = nudtypeVmgo.Text & vbLf
    End Sub

    Private Sub nudtypeVblaine_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeVblaine.Leave
        nudtypeVblaine.Text = nudtypeVblaine.Text & vbLf
    End Sub

    ''' <summary>
    ''' Bound to nudtypeVNa2O through Handles. This is the last of the cement-type groups.
    ''' </summary>
    Private Sub nudtypeValkali_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtypeVNa2O.Leave
        nudtypeVNa2O.Text = nudtypeVNa2O.Text & vbLf
    End Sub

    ''' <summary>
    ''' Q, Tr, a and b are the boxes that setmechanicalproperties divides by its unit factors.
    ''' Leaving one only rewrites its text and performs no conversion.
    ''' </summary>
    Private Sub nudQ_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudQ.Leave
        nudQ.Text = nudQ.Text & vbLf
    End Sub

    Private Sub nudTr_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTr.Leave
        nudTr.Text = nudTr.Text & vbLf
    End Sub

    Private Sub nuda_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nuda.Leave
        nuda.Text = nuda.Text & vbLf
    End Sub

    Private Sub nudb_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudb.Leave
        nudb.Text = nudb.Text & vbLf
    End Sub

    ''' <summary>
    ''' setmaterialproperties reads this box's Value, not the rewritten Text.
    ''' </summary>
    Private Sub nudCO2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCO2.Leave
        nudCO2.Text = nudCO2.Text & vbLf
    End Sub

    Private Sub nudpartsubwidth_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudpartsubwidth.Leave
        nudpartsubwidth.Text = nudpartsubwidth.Text & vbLf
    End Sub

    ''' <summary>
    ''' The depth box has both this leave handler and the ValueChanged handler that caps
    ''' nudpartsubwaterdepth. The cap comes from Value, not from the text rewritten here.
    ''' </summary>
    Private Sub nudpartsubdepth_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudpartsubdepth.Leave
        nudpartsubdepth.Text = nudpartsubdepth.Text & vbLf
    End Sub

    Private Sub nudpartsublength_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudpartsublength.Leave
        nudpartsublength.Text = nudpartsublength.Text & vbLf
    End Sub

    ''' <summary>
    ''' This box's upper bound is set by the depth box's ValueChanged handler, always 0.1 below the
    ''' current depth.
    ''' </summary>
    Private Sub nudpartsubwaterdepth_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudpartsubwaterdepth.Leave
        nudpartsubwaterdepth.Text = nudpartsubwaterdepth.Text & vbLf
    End Sub

    Private Sub nudrectfootwidth_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudrectfootwidth.Leave
        nudrectfootwidth.Text = nudrectfootwidth.Text & vbLf
    End Sub

    Private Sub nudrectfootdepth_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudrectfootdepth.Leave
        nudrectfootdepth.Text = nudrectfootdepth.Text & vbLf
    End Sub

    Private Sub nudrectfootlength_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudrectfootlength.Leave
        nudrectfootlength.Text = nudrectfootlength.Text & vbLf
    End Sub

    Private Sub nudrectcolwidth_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudrectcolwidth.Leave
        nudrectcolwidth.Text = nudrectcolwidth.Text & vbLf
    End Sub

    Private Sub nudrectcoldepth_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudrectcoldepth.Leave
        nudrectcoldepth.Text = nudrectcoldepth.Text & vbLf
    End Sub

    Private Sub nudcirccoldiameter_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudcirccoldiameter.Leave
        nudcirccoldiameter.Text = nudcirccoldiameter.Text & vbLf
    End Sub

    ''' <summary>
    ''' The T width also drives the maximum of nudtshapedtopwidth through its ValueChanged handler.
    ''' </summary>
    Private Sub nudtshapedwidth_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtshapedwidth.Leave
        nudtshapedwidth.Text = nudtshapedwidth.Text & vbLf
    End Sub

    ''' <summary>
    ''' The T height also drives the maximum of nudtshapedcorbelheight through its ValueChanged
    ''' handler.
    ''' </summary>
    Private Sub nudtshapedheight_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtshapedheight.Leave
        nudtshapedheight.Text = nudtshapedheight.Text & vbLf
    End Sub

    ''' <summary>
    ''' The top width and corbel height are the capped boxes, each limited to 1.5 below its parent
    ''' dimension.
    ''' </summary>
    Private Sub nudtshapedtopwidth_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtshapedtopwidth.Leave
        nudtshapedtopwidth.Text = nudtshapedtopwidth.Text & vbLf
    End Sub

    Private Sub nudtshapedcorbelheight_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtshapedcorbelheight.Leave
        nudtshapedcorbelheight.Text = nudtshapedcorbelheight.Text & vbLf
    End Sub

    Private Sub nudrectcapwidth_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudrectcapwidth.Leave
        nudrectcapwidth.Text = nudrectcapwidth.Text & vbLf
    End Sub

    Private Sub nudrectcapdepth_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudrectcapdepth.Leave
        nudrectcapdepth.Text = nudrectcapdepth.Text & vbLf
    End Sub

    Private Sub nudplacementtemp_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudplacementtemp.Leave
        nudplacementtemp.Text = nudplacementtemp.Text & vbLf
    End Sub

    Private Sub nudformremovalage_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudformremovalage.Leave
        nudformremovalage.Text = nudformremovalage.Text & vbLf
    End Sub

    Private Sub nudsoiltemp_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudsoiltemp.Leave
        nudsoiltemp.Text = nudsoiltemp.Text & vbLf
    End Sub

    ''' <summary>
    ''' nudwatertemp is a different control from nudwatertemperature, which setmaterialtemperatures
    ''' converts. Editing this one does not change the mixing-water default.
    ''' </summary>
    Private Sub nudwatertemp_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudwatertemp.Leave
        nudwatertemp.Text = nudwatertemp.Text & vbLf
    End Sub

    Private Sub nudtimebetween_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudtimebetween.Leave
        nudtimebetween.Text = nudtimebetween.Text & vbLf
    End Sub

    Private Sub nudprecastformthickness_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudprecastformthickness.Leave
        nudprecastformthickness.Text = nudprecastformthickness.Text & vbLf
    End Sub

    Private Sub nudblankettime_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudblankettime.Leave
        nudblankettime.Text = nudblankettime.Text & vbLf
    End Sub

    Private Sub nudrvalue_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudrvalue.Leave
        nudrvalue.Text = nudrvalue.Text & vbLf
    End Sub

    ''' <summary>
    ''' The slump, air content, strength and standard deviation boxes from here on are read by
    ''' setaci211inputs as Values, and they are stored without conversion.
    ''' </summary>
    Private Sub nudslump_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudslump.Leave
        nudslump.Text = nudslump.Text & vbLf
    End Sub

    Private Sub nudaircontent_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudaircontent.Leave
        nudaircontent.Text = nudaircontent.Text & vbLf
    End Sub

    Private Sub nudspecifiedstrength_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudspecifiedstrength.Leave
        nudspecifiedstrength.Text = nudspecifiedstrength.Text & vbLf
    End Sub

    Private Sub nudstandarddeviation_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudstandarddeviation.Leave
        nudstandarddeviation.Text = nudstandarddeviation.Text & vbLf
    End Sub

    ''' <summary>
    ''' The percentage boxes for each admixture feed the percent fields in setaci211inputs. cfa maps
    ''' to percentcash and ffa to percentfash.
    ''' </summary>
    Private Sub nudcfa_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudcfa.Leave
        nudcfa.Text = nudcfa.Text & vbLf
    End Sub

    Private Sub nudffa_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudffa.Leave
        nudffa.Text = nudffa.Text & vbLf
    End Sub

    Private Sub nudslag_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudslag.Leave
        nudslag.Text = nudslag.Text & vbLf
    End Sub

    Private Sub nudsilica_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudsilica.Leave
        nudsilica.Text = nudsilica.Text & vbLf
    End Sub

    Private Sub nuduffa_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nuduffa.Leave
        nuduffa.Text = nuduffa.Text & vbLf
    End Sub

    ''' <summary>
    ''' The sg boxes are copied unconverted by setaci211inputs into the matching sg default fields.
    ''' </summary>
    Private Sub nudsgcfa_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudsgcfa.Leave
        nudsgcfa.Text = nudsgcfa.Text & vbLf
    End Sub

    Private Sub nudsgffa_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudsgffa.Leave
        nudsgffa.Text = nudsgffa.Text & vbLf
    End Sub

    Private Sub nudsgslag_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudsgslag.Leave
        nudsgslag.Text = nudsgslag.Text & vbLf
    End Sub

    Private Sub nudsgsilica_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudsgsilica.Leave
        nudsgsilica.Text = nudsgsilica.Text & vbLf
    End Sub

    Private Sub nudsguffa_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudsguffa.Leave
        nudsguffa.Text = nudsguffa.Text & vbLf
    End Sub

    Private Sub nudsgcement_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudsgcement.Leave
        nudsgcement.Text = nudsgcement.Text & vbLf
    End Sub

    Private Sub nudsgcoarse_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudsgcoarse.Leave
        nudsgcoarse.Text = nudsgcoarse.Text & vbLf
    End Sub

    Private Sub nudsgfine_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudsgfine.Leave
        nudsgfine.Text = nudsgfine.Text & vbLf
    End Sub

    Private Sub nuddryrodded_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nuddryrodded.Leave
        nuddryrodded.Text = nuddryrodded.Text & vbLf
    End Sub

    ''' <summary>
    ''' nudfineness, nudaireffect, nudaggshape and nudgrading are also read by setaci211inputs, into
    ''' the fineness, aireffect, aggregateshape and combinedgrading fields respectively.
    ''' </summary>
    Private Sub nudfineness_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudfineness.Leave
        nudfineness.Text = nudfineness.Text & vbLf
    End Sub

    Private Sub nudaireffect_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudaireffect.Leave
        nudaireffect.Text = nudaireffect.Text & vbLf
    End Sub

    Private Sub nudaggshape_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudaggshape.Leave
        nudaggshape.Text = nudaggshape.Text & vbLf
    End Sub

    ''' <summary>
    ''' The last handler in the file. It rewrites the grading box's text exactly as the handlers
    ''' above do.
    ''' </summary>
    Private Sub nudgrading_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudgrading.Leave
        nudgrading.Text = nudgrading.Text & vbLf
    End Sub


End Class
