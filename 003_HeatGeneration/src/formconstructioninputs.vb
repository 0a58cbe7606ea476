' Windows Forms page that collects construction inputs for a concrete member: form material and
' colour, cap-bottom form, subbase, curing choices, delays, and placement, soil and water
' temperatures. Text and value change handlers turn each choice into numbers held in public
' fields, such as conductivity, heat capacity, row, thickness, emissivity and absorptivity. The
' Enter handler rebuilds which controls are visible from selections held on other forms (frmshape,
' frmrectangularfooting, frmpartiallysubmerged, frmcircularcolumn, frmdeckdimensions). It can also
' refresh weather data first. Placement temperature comes from one of three sources: typed by
' hand, read from weather data at the placement hour, or calculated by frmtempinputs.
Option Explicit On
Imports System.ComponentModel

Public Class formconstructioninputs
    Public removalage As Double
    ''' <summary>
    ''' Set by calcrvalue to 3, 4 or 5 according to the form colour, not computed from any thermal
    ''' value.
    ''' </summary>
    Public rvalue As Double
    ''' <summary>
    ''' Filled by the placement text box or, in ambient mode, by calcfreshtemperaturefromambient,
    ''' which also writes the rounded value back into that box.
    ''' </summary>
    Public placementtemp As Double
    Public extwatertemp As Double
    Public extsoiltemp As Double
    ''' <summary>
    ''' Conductivity of the side form. It is a table constant for steel and wood; for insulated
    ''' steel it is derived from the form R-value box.
    ''' </summary>
    Public kform As Double
    Public cpform As Double
    Public rowform As Double
    Public formthick As Double
    ''' <summary>
    ''' Set to 1 for steel and insulated steel forms and to 3 for wood in calcrvalue; the
    ''' bottom-form counterpart deltatbottom is 3 for every cap-bottom type.
    ''' </summary>
    Public deltat As Double
    Public formemm As Double
    Public formabs As Double
    Public formbottomemm As Double
    Public formbottomabs As Double
    ''' <summary>
    ''' The subbase trio (k, cp, row) is filled only by cbosubbase_TextChanged; an unlisted subbase
    ''' text leaves the previous numbers in place.
    ''' </summary>
    Public subbasek As Double
    Public subbasecp As Double
    Public subbaserow As Double
    Public delay As Double
    Public blanketcuretime As Double
    Public kbottomform As Double
    Public cpbottomform As Double
    Public rowbottomform As Double
    Public deltatbottom As Double
    Public precastthickness As Double
    Public formbottomthick As Double
    ''' <summary>
    ''' Surface emissivity and absorptivity pairs used by calcrvalue and the cap-bottom handler; the
    ''' wood pair is declared as public fields rather than constants, so it can be changed at run
    ''' time.
    ''' </summary>
    Const redsteelemm As Double = 0.95
    Const redsteelabs As Double = 0.75
    Const yellowsteelemm As Double = 0.92
    Const yellowsteelabs As Double = 0.72
    Public woodemm As Double = 0.92
    Public woodabs As Double = 0.6
    Const concemm As Double = 0.92
    Const concabs As Double = 0.55

    ''' <summary>
    ''' When frmGeneral.programclose is True, the close is cancelled and the form is only hidden, so
    ''' its field values and control states survive for later pages; otherwise the close goes ahead.
    ''' </summary>
    Private Sub frmconstructioninputs_closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        If frmGeneral.programclose = True Then
            e.Cancel = True 'for exiting program
            frmconstructioninputs.Hide()   'use when close 'X' clicked
        End If
    End Sub


    ''' <summary>
    ''' Runs each time the form gains focus. It first restores a baseline layout, then applies rules
    ''' for the member shape in sequence. Later blocks override earlier ones, so the order of the If
    ''' blocks decides the final visibility. For example, with Choice 2 and the submerged box
    ''' ticked, the footing block hides nothing about water, and the block further down shows the
    ''' water temperature row.
    ''' </summary>
    Private Sub formconstructioninputs_enter(sender As Object, e As EventArgs) Handles Me.Enter
        lbltempunits.Text = frmGeneral.unitdegree
        lbltempunits2.Text = frmGeneral.unitdegree
        lbltempunits3.Text = frmGeneral.unitdegree
        lblrvalueunits.Text = frmGeneral.rvalueunit
        lblformRvalueunits.Text = frmGeneral.rvalueunit
        fraformliner.Visible = False
        lblsoiltemp.Visible = True
        lblwatertemp.Visible = True
        lbltempunits2.Visible = True
        lbltempunits3.Visible = True
        txtsoiltemp.Visible = True
        txtwatertemp.Visible = True
        lbltopcure.Visible = True
        chkfootclear.Visible = True
        chkfootblackplastic.Visible = True
        lblblankettime.Visible = True
        nudblankettime.Visible = True
        lblblankettimeunits.Visible = True
        chkfootingsidesshaded.Visible = True
        frasurrounding.Visible = False
        frablanketrvalue.Visible = True

        ' surrounded 0 hides both ambient temperature rows, 1 keeps only water, and 2 or 7 keep
        ' only soil.
        Select Case frmshape.surrounded
            Case 0
                frasurrounding.Visible = False
                lblsoiltemp.Visible = False
                lbltempunits2.Visible = False
                txtsoiltemp.Visible = False
                lblwatertemp.Visible = False
                lbltempunits3.Visible = False
                txtwatertemp.Visible = False
            Case 1
                lblsoiltemp.Visible = False
                lbltempunits2.Visible = False
                txtsoiltemp.Visible = False
            Case 2
                lblwatertemp.Visible = False
                lbltempunits3.Visible = False
                txtwatertemp.Visible = False
            Case 7
                lblwatertemp.Visible = False
                lbltempunits3.Visible = False
                txtwatertemp.Visible = False
        End Select
        frafootinginputs.Visible = False
        frastage1.Visible = True
        cbocapbottom.Visible = False
        lblcapbottom.Visible = False
        ' The seal-slab age row appears only for Choice 2 with the seal-slab option ticked on the
        ' rectangular footing form.
        If (frmshape.Choice = 2) And (frmrectangularfooting.chksealslab.Checked = True) Then
            lblsealslabage.Visible = True
            nudsealslabage.Visible = True
            lblsealslabageunits.Visible = True
        Else
            lblsealslabage.Visible = False
            nudsealslabage.Visible = False
            lblsealslabageunits.Visible = False
        End If

        ' Choices 4 and 5 get the bent-cap layout, with a cap-bottom form picker and no subbase.
        ' Choice 2 gets the footing layout, with a subbase picker. A footing cast against soil
        ' also hides the stage-one and after-stripping frames.
        If (frmshape.Choice = 2) Or (frmshape.Choice = 4) Or (frmshape.Choice = 5) Then
            frafootinginputs.Visible = True
            If (frmshape.Choice = 4) Or (frmshape.Choice = 5) Then 'Caps
                frafootinginputs.Text = "Bent Cap Inputs"
                lblsoiltemp.Visible = False
                lbltempunits2.Visible = False
                txtsoiltemp.Visible = False
                lblsubbase.Visible = False
                cbosubbase.Visible = False
                cbocapbottom.Visible = True
                lblcapbottom.Visible = True
                lbltopcure.Text = "Select the correct combination of curing methods for the top of the Bent Cap"
            Else 'Footings
                lblsoiltemp.Visible = False
                lbltempunits2.Visible = False
                txtsoiltemp.Visible = False
                frafootinginputs.Text = "Footing Inputs"
                lblsubbase.Visible = True
                cbosubbase.Visible = True
                lbltopcure.Text = "Select the correct combination of curing methods for the top of the footing"
            End If
            If (frmrectangularfooting.chksoil.Checked = True) And (frmshape.Choice = 2) Then
                lblsoiltemp.Visible = False
                lbltempunits2.Visible = False
                txtsoiltemp.Visible = False
                fraafterstripped.Visible = False
                frastage1.Visible = False
            End If
            If (frmrectangularfooting.chksoil.Checked = False) And (frmshape.Choice = 2) Then
                lblsoiltemp.Visible = False
                lbltempunits2.Visible = False
                txtsoiltemp.Visible = False
                fraafterstripped.Visible = True
                frastage1.Visible = True
            End If
        ElseIf frmshape.Choice = 3 Then
            frafootinginputs.Visible = True
            frafootinginputs.Text = "Footing Inputs"
            lblsoiltemp.Visible = False
            lbltempunits2.Visible = False
            txtsoiltemp.Visible = False
            lblsubbase.Visible = True
            cbosubbase.Visible = True
            frasurrounding.Visible = True
            lbltopcure.Text = "Select the correct combination of curing methods for the top of the footing"
            If (frmpartiallysubmerged.chksoil.Checked = True) And (frmshape.Choice = 3) Then
                frasurrounding.Visible = True
                fraafterstripped.Visible = False
                frastage1.Visible = False
            Else
                fraafterstripped.Visible = True
                frastage1.Visible = True
            End If
        End If

        ' These two blocks run after the footing block, so a submerged footing or an underwater
        ' seal slab brings the water temperature row back after it was hidden above.
        If (frmshape.Choice = 2) And (frmrectangularfooting.chksubmerged.Checked = True) Then
            frasurrounding.Visible = True
            lblwatertemp.Visible = True
            lbltempunits3.Visible = True
            txtwatertemp.Visible = True
        End If
        If (frmshape.Choice = 2) And (frmrectangularfooting.chksealslabunderwater.Checked = True) Then
            frasurrounding.Visible = True
            lblwatertemp.Visible = True
            lbltempunits3.Visible = True
            txtwatertemp.Visible = True
        End If
        ' The sides-shaded option is offered only to a footing (Choice 2 or 3) whose soil box is
        ' clear. Every other shape, including non-footings, has it hidden here.
        If ((frmshape.Choice = 2) And (frmrectangularfooting.chksoil.Checked = False)) Or ((frmshape.Choice = 3) And (frmpartiallysubmerged.chksoil.Checked = False)) Then
            chkfootingsidesshaded.Visible = True
            lblsoiltemp.Visible = False
            lbltempunits2.Visible = False
            txtsoiltemp.Visible = False
        Else
            chkfootingsidesshaded.Visible = False
        End If
        If frmshape.Choice = 1 Then fraformliner.Visible = True
        ' A Choice 4 cap with the dolphin option is treated as surrounded by water: water
        ' temperature is shown and soil temperature is hidden.
        If (frmshape.Choice = 4) And (frmrectangularcap.chkdolphin.Checked = True) Then
            frasurrounding.Visible = True
            lblwatertemp.Visible = True
            lbltempunits3.Visible = True
            txtwatertemp.Visible = True
            lblsoiltemp.Visible = False
            lbltempunits2.Visible = False
            txtsoiltemp.Visible = False
        End If

        ' Concrete is offered as a subbase only for footings not cast against soil. The Contains
        ' test keeps repeated Enter events from adding a second Concrete entry. In every other
        ' case the subbase text is reset to the default held in frmGeneral, and Concrete is
        ' removed.
        If ((frmshape.Choice = 2) And (frmrectangularfooting.chksoil.Checked = False)) Or ((frmshape.Choice = 3) And (frmpartiallysubmerged.chksoil.Checked = False)) Then
            If cbosubbase.Items.Contains("Concrete") = True Then
            Else
                cbosubbase.Items.Add("Concrete")
            End If
        Else
            cbosubbase.Text = frmGeneral.deffrmconstructioninputscbosubbaseText
            cbosubbase.Items.Remove("Concrete")
        End If
        ' The label is reset here on every Enter so that a Choice 6 shaft, relabelled just below,
        ' does not leave Soil Type behind when the shape changes.
        lblsubbase.Text = "Type of footing subbase"


        ' A Choice 6 column in soil switches to the drilled-shaft layout. The relabel must follow
        ' the reset to the footing label above.
        If (frmshape.Choice = 6) And (frmcircularcolumn.chksoil.Checked = True) Then
            constructdrilledshaft()
            lblsubbase.Text = "Soil Type"
        End If
        If (frmshape.Choice = 6) And (frmcircularcolumn.chksoil.Checked = False) Then
            fraafterstripped.Visible = True
            frastage1.Visible = True
        End If
        If frmshape.Choice = 12 Then
            frasurrounding.Visible = False
            lblwatertemp.Visible = False
            lbltempunits3.Visible = False
            txtwatertemp.Visible = False
            lblsoiltemp.Visible = False
            lbltempunits2.Visible = False
            txtsoiltemp.Visible = False
        End If
        ' Shapes 7 to 10 never show the stage-one frame.
        If (frmshape.Choice = 7) Or (frmshape.Choice = 8) Or (frmshape.Choice = 9) Or (frmshape.Choice = 10) Then frastage1.Visible = False
        If (frmshape.Choice = 9) Or (frmshape.Choice = 10) And (frmdeckdimensions.chkprecastpanel.Checked = False) Then
            nudconcremovalage.Visible = True
            lblformremovalage.Visible = True
            lblformremovalageunits.Visible = True
        Else
            nudconcremovalage.Visible = False
            lblformremovalage.Visible = False
            lblformremovalageunits.Visible = False
        End If
        ' Choice 15 hides stage one and applies the pavement curing layout for whatever cure
        ' method is already selected.
        If frmshape.Choice = 15 Then
            frastage1.Visible = False
            changepavementcureinputs()
        End If
        ' The weather is recalculated only when frmenvironment flags a change. The flag is cleared
        ' only after calcweather returns, so if it throws, the empty Catch swallows the exception
        ' and the recalculation is tried again on the next Enter. For a new file, the placement
        ' temperature is then refreshed from the new weather.
        Try
            If frmenvironment.changeweather = True Then
                frmenvironment.calcweather()
                frmenvironment.changeweather = False
                If frmmembertype.startnewfile = True Then frmconstructioninputs.calcfreshtemperaturefromambient()
            End If
        Catch ex As Exception
        Finally
        End Try

    End Sub


    ''' <summary>
    ''' Fills the three pickers once at load. Concrete is not added to the subbase list here; the
    ''' Enter handler adds or removes it according to the shape.
    ''' </summary>
    Private Sub formconstructioninputs_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cboformtype.Items.Add("Steel")
        cboformtype.Items.Add("Wood")
        cboformtype.Items.Add("Insulated Steel")
        cbosubbase.Items.Add("Clay")
        cbosubbase.Items.Add("Granite")
        cbosubbase.Items.Add("Limestone")
        cbosubbase.Items.Add("Marble")
        cbosubbase.Items.Add("Quartzite")
        cbosubbase.Items.Add("Sandstone")
        cbosubbase.Items.Add("Sand")
        cbosubbase.Items.Add("Top Soil")
        cbocapbottom.Items.Add("Steel")
        cbocapbottom.Items.Add("Wood")
        cbocapbottom.Items.Add("Precast Concrete")

    End Sub

    ''' <summary>
    ''' Steps back to the mechanical properties page, hiding this form instead of closing it.
    ''' </summary>
    Private Sub cmdback_Click(sender As Object, e As EventArgs) Handles cmdback.Click
        frmmechanicalproperties.Show()
        frmconstructioninputs.Hide()
    End Sub

    ''' <summary>
    ''' Steps forward to the environment page; this form stays loaded with its values.
    ''' </summary>
    Private Sub cmdnext_Click(sender As Object, e As EventArgs) Handles cmdnext.Click
        Me.Hide()
        frmenvironment.Show()
    End Sub
    ''' <summary>
    ''' Drilled-shaft layout: shows the surrounding frame with soil temperature only. It hides
    ''' top-surface curing, blankets, stage one, and the after-stripping frame, since none of these
    ''' apply to a shaft cast in soil.
    ''' </summary>
    Private Sub constructdrilledshaft()
        frafootinginputs.Visible = True
        lbltopcure.Visible = False
        chkfootclear.Visible = False
        chkfootblackplastic.Visible = False
        lblblankettime.Visible = False
        nudblankettime.Visible = False
        lblblankettimeunits.Visible = False
        chkfootingsidesshaded.Visible = False
        frasurrounding.Visible = True
        lblsoiltemp.Visible = True
        txtsoiltemp.Visible = True
        frastage1.Visible = False
        frablanketrvalue.Visible = False
        fraafterstripped.Visible = False

    End Sub


    ''' <summary>
    ''' Only opens frmtempinputs; the fresh temperature itself is computed there.
    ''' </summary>
    Private Sub cmdcalc_Click(sender As Object, e As EventArgs) Handles cmdcalc.Click
        'if  calculate concrete freshtemperature button is clicked the form tempinputs opens.  form tempinputs contains inputs for cementituous materials for the calculation
        frmtempinputs.Show()
    End Sub

    Private Sub txtsoiltemp_TextChanged(sender As Object, e As EventArgs) Handles txtsoiltemp.TextChanged

        ' When the check returns True the field is set to 0 instead of being parsed; otherwise
        ' CDbl converts the text, and negative values are accepted.
        If frmGeneral.checktextallownegative(txtsoiltemp.Text) = True Then
            extsoiltemp = 0
        Else
            extsoiltemp = CDbl(txtsoiltemp.Text)
        End If
    End Sub

    Private Sub txtwatertemp_TextChanged(sender As Object, e As EventArgs) Handles txtwatertemp.TextChanged
        ' Same rule as the soil box: a True check stores 0, otherwise the parsed value, negatives
        ' included.
        If frmGeneral.checktextallownegative(txtwatertemp.Text) = True Then
            extwatertemp = 0
        Else
            extwatertemp = CDbl(txtwatertemp.Text)
        End If
    End Sub

    Private Sub txtplacementtemp_TextChanged(sender As Object, e As EventArgs) Handles txtplacementtemp.TextChanged
        ' A True result stores 0; below-zero temperatures are allowed, as in the soil and water boxes.
        If frmGeneral.checktextallownegative(txtplacementtemp.Text) = True Then
            placementtemp = 0
        Else
            placementtemp = CDbl(txtplacementtemp.Text)
        End If
    End Sub

    'calculates the correct value for R-value, kform, cpform, rowform, formthick, deltat
    'corresponding to form type and form color data currently used
    Public Sub calcrvalue()
        ' Each form type sets its fixed conductivity, heat capacity, row, thickness and deltat,
        ' and the colour then picks the emissivity, absorptivity and rvalue code. A form type or
        ' colour that matches no case leaves the previous values untouched.
        Select Case cboformtype.Text

            Case Is = "Steel"
                kform = 60.5
                cpform = 434
                rowform = 7854
                formthick = 0.00476
                deltat = 1
                ' The colour picker for steel is filled with Yellow and Red only, so a steel form
                ' normally reaches one of the first two cases.
                Select Case cboformcolor.Text
                    Case Is = "Yellow"
                        formemm = 0.92
                        formabs = yellowsteelabs
                        rvalue = 3
                    Case Is = "Red"
                        formemm = redsteelemm
                        formabs = redsteelabs
                        rvalue = 4
                    Case Is = "Natural Wood"
                        formemm = woodemm
                        formabs = woodabs
                        rvalue = 5
                End Select
            Case Is = "Wood"
                kform = 0.12
                cpform = 1215
                rowform = 545
                formthick = 0.019
                deltat = 3
                Select Case cboformcolor.Text
                    Case Is = "Natural Wood"
                        formemm = woodemm
                        formabs = woodabs
                        rvalue = 5
                End Select
            ' For insulated steel, kform is the form thickness divided by the R-value from
            ' nudformRvalue, scaled by the constant factor when unittype is 1. With R = 5: 0.019 /
            ' 5 = 0.0038, and under unittype 1 that becomes about 0.02156. An R-value of 0 gives a
            ' Double division by zero, which yields infinity rather than an exception.
            Case Is = "Insulated Steel"
                'formemm should equal 0.7 and formabs should equal 0.75 according to an industry website.  However, the textbook that provided the values for formemm and formabs is dated and the heatflow program computer does not calculate the heatflow using formemm and formabs.
                '       The formemm and formabs both need to equal .92 for emmissivity and absorptivity according to the design inputs
                cpform = 2000
                rowform = 320
                formthick = 0.019
                deltat = 1
                If frmGeneral.unittype = 1 Then
                    kform = (formthick / CDbl(frmconstructioninputs.nudformRvalue.Value)) * 5.674465899
                Else
                    kform = (formthick / CDbl(frmconstructioninputs.nudformRvalue.Value))
                End If
                Select Case cboformcolor.Text
                    Case Is = "Yellow"
                        formemm = 0.92
                        formabs = yellowsteelabs
                        rvalue = 3
                    Case Is = "Red"
                        formemm = redsteelemm
                        formabs = redsteelabs
                        rvalue = 4
                    Case Is = "Natural Wood"
                        formemm = woodemm
                        formabs = woodabs
                        rvalue = 5
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' calcrvalue runs first with the old colour text. The colour list is then rebuilt, and setting
    ''' cboformcolor.Text raises that box's TextChanged when the text differs, which runs calcrvalue
    ''' again with the new colour. The R-value controls are shown only for insulated steel, since
    ''' only that type reads them.
    ''' </summary>
    Private Sub cboformtype_textChanged(sender As Object, e As EventArgs) Handles cboformtype.TextChanged
        'determines what should go on the color drop down box corresponding to the form type chosen.Wood - woodemm, woodabs,  natural wood; Insulated Steel -> yellow and red,R-Value of form fills in;  Steel -> yellow and red

        nudformRvalue.Visible = False
        lblformRvalueunits.Visible = False
        lblforminsulation.Visible = False
        calcrvalue()
        ' Wood offers only Natural Wood. Insulated steel defaults to Yellow. Steel and any other
        ' text default to Red.
        If cboformtype.Text = "Wood" Then
            cboformcolor.Items.Clear()
            cboformcolor.Items.Add("Natural Wood")
            cboformcolor.Text = "Natural Wood"
        ElseIf cboformtype.Text = "Insulated Steel" Then
            cboformcolor.Items.Clear()
            cboformcolor.Items.Add("Yellow")
            cboformcolor.Items.Add("Red")
            cboformcolor.Text = "Yellow"
            nudformRvalue.Visible = True
            lblformRvalueunits.Visible = True
            lblforminsulation.Visible = True
        Else
            cboformcolor.Items.Clear()
            cboformcolor.Items.Add("Yellow")
            cboformcolor.Items.Add("Red")
            cboformcolor.Text = "Red"
        End If

    End Sub

    ''' <summary>
    ''' Any colour change recomputes the form properties, so emissivity, absorptivity and rvalue
    ''' follow the visible selection.
    ''' </summary>
    Private Sub cboformcolor_textChanged(sender As Object, e As EventArgs) Handles cboformcolor.TextChanged
        calcrvalue()
    End Sub

    ''' <summary>
    ''' All three placement-mode radios share this handler. It runs for the radio being cleared as
    ''' well as the one being set, and each run reads the current Checked states, so the final mode
    ''' wins.
    ''' </summary>
    Private Sub radmanualplacement_CheckedChanged(sender As Object, e As EventArgs) Handles radambienttemperature.CheckedChanged, radconstituenttemperatures.CheckedChanged, radmanualplacement.CheckedChanged
        calcfreshtemperaturefromambient()
    End Sub
    ''' <summary>
    ''' Chooses the placement temperature source from the radios. Manual mode only enables the text
    ''' box. Ambient mode reads the weather table at the placement hour. Constituent mode hands the
    ''' calculation to frmtempinputs.freshtempcalc. The text box is disabled in both calculated
    ''' modes so the computed value is not overwritten by hand.
    ''' </summary>
    Sub calcfreshtemperaturefromambient()
        Dim tempslopeconversion As Single
        Dim tempynintconversion As Integer
        Dim starttime As Integer
        Dim generalfuncts As New generalcalcs
        If radmanualplacement.Checked = True Then
            'if user manually entered concrete placement temperature then allow manual input with no calculations

            txtplacementtemp.Enabled = True
        ElseIf radambienttemperature.Checked = True Then

            'use the weather data at the placement time as placement temperature
            txtplacementtemp.Enabled = False
            ' Weather values are mapped linearly as value * slope + intercept. With unittype 1
            ' this is x * 1.8 + 32, the Celsius-to-Fahrenheit formula, so 20 becomes 68.0;
            ' otherwise the value passes through unchanged.
            If frmGeneral.unittype = 1 Then
                tempslopeconversion = 1.8F
                tempynintconversion = 32
            Else
                tempslopeconversion = 1
                tempynintconversion = 0
            End If
            ' For a new file the weather table is reloaded and recalculated before it is read, so
            ' the lookup below uses current data.
            If frmmembertype.startnewfile = True Then
                frmenvironment.gettempdatafromdatatable()
                frmenvironment.recalcweatherdata(1, tempslopeconversion, tempynintconversion)
            End If
            starttime = generalfuncts.getstarttime(frmGeneral.cboplacementtime.Text)
            ' getstarttime's result is treated as 1-based against the table's 0-based rows, so a
            ' start time of 8 reads row 7, column 1, rounded to one decimal. Writing the box
            ' afterwards raises its TextChanged, which parses the same number back into
            ' placementtemp.
            placementtemp = Math.Round(frmenvironment.newweatherdata(starttime - 1, 1) * tempslopeconversion + tempynintconversion, 1)
            frmconstructioninputs.txtplacementtemp.Text = CStr(frmconstructioninputs.placementtemp)

        ElseIf radconstituenttemperatures.Checked = True Then

            'if user checked to make calculated concrete placement temperature button then allow button (shown in frmtempinputs) to change cementitous material inputs 
            txtplacementtemp.Enabled = False
            frmtempinputs.freshtempcalc()

        End If

    End Sub
    Private Sub txtdelay_TextChanged(sender As Object, e As EventArgs) Handles txtdelay.TextChanged
        ' Uses checktext rather than the allow-negative check used by the temperature boxes; a
        ' True result stores a delay of 0.
        If frmGeneral.checktext(txtdelay.Text) = True Then
            delay = 0
        Else
            delay = CDbl(txtdelay.Text)
        End If
    End Sub

    ''' <summary>
    ''' Unchecking the other box raises its own handler, but that handler acts only on a True state,
    ''' so the pair cannot bounce back and forth.
    ''' </summary>
    Private Sub chkblackplastic_CheckedChanged(sender As Object, e As EventArgs) Handles chkblackplastic.CheckedChanged
        'if check box for black plastic is checked, then white/clear plastic check box is unchecked
        If chkblackplastic.Checked = True Then chkclearplastic.Checked = False
    End Sub

    Private Sub chkclearplastic_CheckedChanged(sender As Object, e As EventArgs) Handles chkclearplastic.CheckedChanged
        'if check box for white/clear plastic is checked, then black plastic check box is unchecked

        If chkclearplastic.Checked = True Then chkblackplastic.Checked = False

    End Sub

    ''' <summary>
    ''' Maps the subbase name to fixed row, conductivity and heat capacity. Concrete is reachable
    ''' only when the Enter handler has added it to the list.
    ''' </summary>
    Private Sub cbosubbase_TextChanged(sender As Object, e As EventArgs) Handles cbosubbase.TextChanged
        Select Case cbosubbase.Text
            Case Is = "Clay"
                subbaserow = 1460.0
                subbasek = 1.3
                subbasecp = 880.0
            Case Is = "Granite"
                subbaserow = 2630.0
                subbasek = 2.79
                subbasecp = 775.0
            Case Is = "Limestone"
                subbaserow = 2320.0
                subbasek = 2.15
                subbasecp = 810.0
            Case Is = "Marble"
                subbaserow = 2680.0
                subbasek = 2.8
                subbasecp = 830.0
            Case Is = "Quartzite"
                subbaserow = 2640.0
                subbasek = 5.38
                subbasecp = 1105.0
            Case Is = "Sandstone"
                subbaserow = 2150.0
                subbasek = 2.9
                subbasecp = 745.0
            Case Is = "Sand"
                subbaserow = 1515.0
                subbasek = 0.27
                subbasecp = 800.0
            Case Is = "Top Soil"
                subbaserow = 2050.0
                subbasek = 0.52
                subbasecp = 1840.0
            Case Is = "Concrete"
                subbaserow = 2000.0
                subbasek = 1.0
                subbasecp = 1800.0

        End Select
    End Sub

    ''' <summary>
    ''' Sets the cap-bottom form properties. Steel and wood use the same table values as the side
    ''' forms, with deltatbottom fixed at 3. Precast concrete shows a thickness box and uses the
    ''' concrete surface pair. Precast leaves kbottomform, cpbottomform and rowbottomform as they
    ''' were.
    ''' </summary>
    Private Sub cbocapbottom_textChanged(sender As Object, e As EventArgs) Handles cbocapbottom.TextChanged
        Select Case cbocapbottom.Text

            Case Is = "Steel"
                kbottomform = 60.5
                cpbottomform = 434
                rowbottomform = 7854
                formbottomthick = 0.00476
                deltatbottom = 3
                lblprecastformthickness.Visible = False
                txtprecastformthickness.Visible = False
                lblprecastformthicknessunits.Visible = False
                formbottomemm = redsteelemm
                formbottomabs = redsteelabs

            Case Is = "Wood"
                kbottomform = 0.12
                cpbottomform = 1215
                rowbottomform = 545
                formbottomthick = 0.019
                deltatbottom = 3
                lblprecastformthickness.Visible = False
                txtprecastformthickness.Visible = False
                lblprecastformthicknessunits.Visible = False
                formbottomemm = woodemm
                formbottomabs = woodabs

            Case Is = "Precast Concrete"
                deltatbottom = 3
                lblprecastformthickness.Visible = True
                txtprecastformthickness.Visible = True
                lblprecastformthicknessunits.Visible = True
                ' Writing the default thickness raises txtprecastformthickness_TextChanged, which
                ' already sets formbottomthick because the picker now reads Precast Concrete. The
                ' check below then assigns the same value again.
                txtprecastformthickness.Text = CStr(frmGeneral.deffrmconstructioninputstxtformthickness)
                If frmGeneral.checktext(txtprecastformthickness.Text) = True Then
                    formbottomthick = 0
                Else
                    formbottomthick = CDbl(txtprecastformthickness.Text)
                End If
                formbottomemm = concemm
                formbottomabs = concabs


            Case Else

        End Select
    End Sub

    Private Sub chkfootblackplastic_CheckedChanged(sender As Object, e As EventArgs) Handles chkfootblackplastic.CheckedChanged
        If chkfootblackplastic.Checked = True Then chkfootclear.Checked = False
    End Sub

    Private Sub chkfootclear_CheckedChanged(sender As Object, e As EventArgs) Handles chkfootclear.CheckedChanged
        If chkfootclear.Checked = True Then chkfootblackplastic.Checked = False
    End Sub
    ''' <summary>
    ''' Typed thickness counts only while the cap bottom is precast concrete; steel and wood keep
    ''' their fixed thickness. A True check stores 0.
    ''' </summary>
    Private Sub txtprecastformthickness_TextChanged(sender As Object, e As EventArgs) Handles txtprecastformthickness.TextChanged
        If cbocapbottom.Text = "Precast Concrete" Then
            If frmGeneral.checktext(txtprecastformthickness.Text) = True Then
                formbottomthick = 0
            Else
                formbottomthick = CDbl(txtprecastformthickness.Text)
            End If
        End If
    End Sub
    ''' <summary>
    ''' On leaving, the text is reassigned with a trailing line feed; the R-value itself is read
    ''' elsewhere from the control's Value.
    ''' </summary>
    Private Sub nudrvalue_Leave(sender As Object, e As EventArgs) Handles nudrvalue.Leave
        nudrvalue.Text = nudrvalue.Text & vbLf
    End Sub

    ''' <summary>
    ''' Same text reassignment, after which calcrvalue reruns so an insulated steel form's kform
    ''' follows the R-value just entered.
    ''' </summary>
    Private Sub nudformrvalue_Leave(sender As Object, e As EventArgs) Handles nudformRvalue.Leave
        nudformRvalue.Text = nudformRvalue.Text & vbLf
        calcrvalue()
    End Sub

    ''' <summary>
    ''' Keeps cure removal at least one unit after the application delay. A delay of 12 sets the
    ''' removal minimum to 13, and the control raises its Value to the new Minimum if the Value was
    ''' lower.
    ''' </summary>
    Private Sub nudtimedelay_ValueChanged(sender As Object, e As EventArgs) Handles nudtimedelay.ValueChanged
        nudcureremoval.Minimum = nudtimedelay.Value + 1
    End Sub

    ''' <summary>
    ''' Wired to TextChanged despite its name, so typed text as well as list picks re-run the
    ''' layout.
    ''' </summary>
    Private Sub cbopavementcure_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbopavementcure.TextChanged
        changepavementcureinputs()
    End Sub

    ''' <summary>
    ''' Hides every pavement curing control, then shows only those the chosen method uses. Compounds
    ''' need a delay and a colour. Plastic sheeting needs a delay and a removal time. A blanket also
    ''' needs the R-value frame. None, or an unlisted text, leaves everything hidden.
    ''' </summary>
    Private Sub changepavementcureinputs()
        nudapplicationrate.Visible = False
        lblapplicationrate.Visible = False
        lblapplicationrateunits.Visible = False
        nudtimedelay.Visible = False
        lbltimedelay.Visible = False
        lbltimedelayunits.Visible = False
        nudcureremoval.Visible = False
        lblcureremoval.Visible = False
        lblcureremovalunits.Visible = False
        lblcuremethodcolor.Visible = False
        cbocuremethodcolor.Visible = False
        frablanketrvalue.Visible = False

        Select Case cbopavementcure.Text
            Case Is = "None"
            Case Is = "Monomolecular Compound"
                nudtimedelay.Visible = True
                lbltimedelay.Visible = True
                lbltimedelayunits.Visible = True
                lblcuremethodcolor.Visible = True
                cbocuremethodcolor.Visible = True
            Case Is = "Single Coat Curing Compound"
                nudtimedelay.Visible = True
                lbltimedelay.Visible = True
                lbltimedelayunits.Visible = True
                lblcuremethodcolor.Visible = True
                cbocuremethodcolor.Visible = True
            Case Is = "Double Coat Curing Compound"
                nudtimedelay.Visible = True
                lbltimedelay.Visible = True
                lbltimedelayunits.Visible = True
                lblcuremethodcolor.Visible = True
                cbocuremethodcolor.Visible = True
            Case Is = "Clear Plastic Sheeting"
                nudtimedelay.Visible = True
                lbltimedelay.Visible = True
                lbltimedelayunits.Visible = True
                nudcureremoval.Visible = True
                lblcureremoval.Visible = True
                lblcureremovalunits.Visible = True
            Case Is = "Black Plastic Sheeting"
                nudtimedelay.Visible = True
                lbltimedelay.Visible = True
                lbltimedelayunits.Visible = True
                nudcureremoval.Visible = True
                lblcureremoval.Visible = True
                lblcureremovalunits.Visible = True
            Case Is = "Blanket"
                nudtimedelay.Visible = True
                lbltimedelay.Visible = True
                lbltimedelayunits.Visible = True
                nudcureremoval.Visible = True
                lblcureremoval.Visible = True
                lblcureremovalunits.Visible = True
                frablanketrvalue.Visible = True
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' These Leave handlers reassign each box's text with a trailing line feed when focus moves
    ''' away.
    ''' </summary>
    Private Sub nudbridgeblankettime_Leave(sender As Object, e As EventArgs) Handles nudbridgeblankettime.Leave
        nudbridgeblankettime.Text = nudbridgeblankettime.Text & vbLf
    End Sub
    Private Sub nudconcremovalage_Leave(sender As Object, e As EventArgs) Handles nudconcremovalage.Leave
        nudconcremovalage.Text = nudconcremovalage.Text & vbLf
    End Sub
    Private Sub nudblanketremovalage_Leave(sender As Object, e As EventArgs) Handles nudblanketremovalage.Leave
        nudblanketremovalage.Text = nudblanketremovalage.Text & vbLf
    End Sub
    ''' <summary>
    ''' Blanket removal must come at least one unit after the blanket time. For example, a time of
    ''' 24 gives a removal minimum of 25, and a lower current Value is raised to match.
    ''' </summary>
    Private Sub nudbridgeblankettime_ValueChanged(sender As Object, e As EventArgs) Handles nudbridgeblankettime.ValueChanged
        nudblanketremovalage.Minimum = nudbridgeblankettime.Value + 1
    End Sub
    ''' <summary>
    ''' removalage mirrors the box's Value on every change.
    ''' </summary>
    Private Sub nudremovalage_ValueChanged(sender As Object, e As EventArgs) Handles nudremovalage.ValueChanged
        removalage = CDbl(nudremovalage.Value)
    End Sub
    ''' <summary>
    ''' Besides storing the blanket time, it caps the seal-slab age when
    ''' frmGeneral.changecorrosioninputsnow is set. The cap is the duration in hours minus 1 minus
    ''' the blanket time, so 7 days and 24 gives 7 * 24 - 1 - 24 = 143.
    ''' </summary>
    Private Sub nudblankettime_ValueChanged(sender As Object, e As EventArgs) Handles nudblankettime.ValueChanged
        blanketcuretime = CDbl(nudblankettime.Value)
        If frmGeneral.changecorrosioninputsnow = True Then
            frmconstructioninputs.nudsealslabage.Maximum = (frmGeneral.nudtempduration.Value * 24) - 1 - frmconstructioninputs.nudblankettime.Value
        End If
    End Sub


End Class
