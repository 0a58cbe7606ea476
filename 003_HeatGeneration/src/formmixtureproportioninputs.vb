' Collects a concrete mixture's ingredient amounts, stores them in public Double fields, and
' recalculates the derived results each time an entry changes. Every text box or checkbox handler
' parses its value into a field and then runs a chain of updates. The chain covers fresh
' temperature on the temperature form, calculatemixtureindices for sacks and water ratios, and the
' material form's alpha-beta-tau, CTE and CO2 routines. It ends with calcpiechart, which in turn
' runs calcdiffusion and the corrosion form's surface constants. Other forms read the public
' fields directly, so the form is hidden rather than closed and the values persist across
' navigation. When the cmdnext caption reads "OK", Next, Design and the diffusion results go to a
' different set of targets.
Imports System.ComponentModel
Public Class formmixtureproportioninputs
    ''' <summary>
    ''' Mixture amounts as entered, in the weight unit shown by frmGeneral.unitweight. The CaO,
    ''' alkali, calcium oxide and alumina fields hold the chemistry typed beside each supplementary
    ''' material. The supplementary content fields are forced to zero by their handlers while the
    ''' material's box is unchecked.
    ''' </summary>
    Public cementcontent, watercontent, coarseaggregatecontent, fineaggregatecontent, aircontent, classccontent, classcCaO As Double
    Public classfcontent, classfCaO, slagcontent, slagalkali, slagcalciumoxide, slagalumina, silicafumecontent, ultrafinecontent As Double
    ''' <summary>
    ''' Derived indices written by calculatemixtureindices. They are reset to zero whenever cement
    ''' or water content is zero, so old ratios do not linger for other forms to read.
    ''' </summary>
    Public sackscement, waterpersack, watertocement, watertocementitious As Double
    Public waterreducertype As Integer
    Public closeforms As Boolean = False
    ''' <summary>
    ''' Running total of cement plus every nonzero supplementary content. It is kept as a field
    ''' because calcdiffusion passes it on after calculatemixtureindices has set it.
    ''' </summary>
    Public sackscementtemp As Double = 0

    ''' <summary>
    ''' Refreshes the unit labels from the General form each time this form is entered, so a unit
    ''' change made there shows up here. unittype 1 selects per-yd³ and gallon wording, 0 selects
    ''' per-m³ and liter wording, and any other value leaves those two labels as they were.
    ''' </summary>
    Private Sub frmmixtureproportioninputs_enter(sender As Object, e As EventArgs) Handles Me.Enter
        'assigns template dependent settings
        lblcementunit.Text = formtoc.frmGeneral.unitweight
        lblcoarseunit.Text = formtoc.frmGeneral.unitweight
        lblfineunit.Text = formtoc.frmGeneral.unitweight
        lblwaterunit.Text = formtoc.frmGeneral.unitweight
        lblclasscunit.Text = formtoc.frmGeneral.unitweight
        lblclassfunit.Text = formtoc.frmGeneral.unitweight
        lblslagunit.Text = formtoc.frmGeneral.unitweight
        lblsilicaunit.Text = formtoc.frmGeneral.unitweight
        lblultrafineunits.Text = formtoc.frmGeneral.unitweight
        Select Case formtoc.frmGeneral.unittype
            Case 1
                lblsackscement.Text = "Sacks of Cement/yd³"
                lblwaterper.Text = "Gallons of water/sack of Cement"
            Case 0
                lblsackscement.Text = "Sacks of Cement/m³"
                lblwaterper.Text = "Liters of water/sack"
        End Select
        lblwatertocement.Text = "Water/Cement"
        lblwatertocementitious.Text = "Water/Cementitious"

        ' Acts on the shared frmmixtureproportioninputs instance rather than Me, so it is that
        ' instance's panel button that gets updated, whichever instance raised Enter.
        formtoc.frmmixtureproportioninputs.cmdpanelprops.Show()

        ' The second-mix button applies only to shape choice 7, or to a rectangular footing
        ' (choice 2) with its seal slab box checked. Its caption tells which mix it edits. VB's Or
        ' and And evaluate both sides, so the footing checkbox is read even when Choice is 7.
        If formtoc.frmshape.Choice = 7 Or (formtoc.frmshape.Choice = 2 And formtoc.frmrectangularfooting.chksealslab.Checked) Then

            formtoc.frmmixtureproportioninputs.cmdpanelprops.Visible = True
            If formtoc.frmshape.Choice = 7 Then
                formtoc.frmmixtureproportioninputs.cmdpanelprops.Text = "Click to Change Bottom Panel Mixture Proportions"
            ElseIf formtoc.frmshape.Choice = 2 And formtoc.frmrectangularfooting.chksealslab.Checked Then
                formtoc.frmmixtureproportioninputs.cmdpanelprops.Text = "Click to Change Seal Slab Mixture Proportions"
            End If

        Else
            formtoc.frmmixtureproportioninputs.cmdpanelprops.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Back returns to the dimension screen for the chosen shape. When the caption reads Cancel, it
    ''' returns to the shared mixture form instead.
    ''' </summary>
    Private Sub cmdback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdback.Click

        'based on shape, show input screen
        If cmdback.Text = "Cancel" Then
            formtoc.frmmixtureproportioninputs.Show()
        Else
            Select Case formtoc.frmshape.Choice
                Case 1
                    formtoc.frmrectangularcolumn.Show()
                Case 2
                    formtoc.frmrectangularfooting.Show()
                Case 3
                    formtoc.frmpartiallysubmerged.Show()
                Case 4
                    formtoc.frmrectangularcap.Show()
                Case 5
                    formtoc.frmTshapedcap.Show()
                Case 6
                    formtoc.frmcircularcolumn.Show()
                ' Choices 7 through 10 share the deck dimension screen, while 11 through 14 return
                ' to the shape picker itself.
                Case 7 To 10
                    formtoc.frmdeckdimensions.Show()
                Case 11 To 14
                    ' Choice is copied once here, so the radio button set below matches the shape
                    ' that was selected when Back was clicked.
                    Dim intIndex As Integer = formtoc.frmshape.Choice
                    formtoc.frmshape.Show()
                    'assign the system to automatically mark the checkbox for the choice regardless of current status
                    Select Case intIndex
                        Case 11
                            formtoc.frmshape.radboxbeam.Checked = True
                        Case 12
                            formtoc.frmshape.radtypeIV.Checked = True
                        Case 13
                            formtoc.frmshape.radU40.Checked = True
                        Case 14
                            formtoc.frmshape.radU54.Checked = True
                    End Select

                Case 15
                    'start with pavement slab 
                    formtoc.frmpavementdimensions.Show()
            End Select
        End If
        ' The form is hidden, not closed, so the entered values stay available in the public
        ' fields for other forms.
        Me.Hide()
    End Sub
    ''' <summary>
    ''' When the program itself closes forms (programclose True), the close is cancelled and the
    ''' form is only hidden, keeping this instance and its fields alive. With the flag False, the
    ''' close goes ahead normally.
    ''' </summary>
    Private Sub frmmixtureproportioninputs_closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        'determine if this is the form that is programmatically closed or intentionally exited by user
        If formtoc.frmGeneral.programclose = True Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub
    Private Sub cmdnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdnext.Click
        ' With the OK caption, Next returns to the shared mixture form; otherwise it advances to
        ' the material inputs.
        If cmdnext.Text = "OK" Then
            formtoc.frmmixtureproportioninputs.Show()
        Else
            formtoc.frmmaterialinputs.Show()
        End If
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Opens the proportioning design screen that matches this instance: the precast panel version
    ''' when Next reads OK, or the main one otherwise. The three gradation charts are hidden before
    ''' Show so the screen opens without them.
    ''' </summary>
    Private Sub cmddesign_Click(sender As System.Object, e As System.EventArgs) Handles cmddesign.Click
        formtoc.formhide()
        If cmdnext.Text = "OK" Then
            'start with precast panel assign the data to fresh inputs
            formtoc.frmprecastpanelaci211.chtcoarseness.Visible = False
            formtoc.frmprecastpanelaci211.chtpercentretained.Visible = False
            formtoc.frmprecastpanelaci211.chtpower45.Visible = False
            formtoc.frmprecastpanelaci211.Show()
        Else
            formtoc.frmaci211.chtcoarseness.Visible = False
            formtoc.frmaci211.chtpercentretained.Visible = False
            formtoc.frmaci211.chtpower45.Visible = False
            formtoc.frmaci211.Show()
        End If

    End Sub
    ''' <summary>
    ''' Repeats the Enter handler's visibility test and also titles the second mix form as a precast
    ''' panel or seal slab form. It then shows that form and hides this one.
    ''' </summary>
    Private Sub cmdpanelprops_Click(sender As Object, e As EventArgs) Handles cmdpanelprops.Click
        If formtoc.frmshape.Choice = 7 Or (formtoc.frmshape.Choice = 2 And formtoc.frmrectangularfooting.chksealslab.Checked) Then

            formtoc.frmmixtureproportioninputs.cmdpanelprops.Visible = True
            If formtoc.frmshape.Choice = 7 Then
                formtoc.frmmixtureproportioninputs.cmdpanelprops.Text = "Click to Change Bottom Panel Mixture Proportions"
                formtoc.frmprecastpanelmixproportions.Text = "Precast Panel Mixture Proportions Inputs"
            ElseIf formtoc.frmshape.Choice = 2 And formtoc.frmrectangularfooting.chksealslab.Checked Then
                formtoc.frmmixtureproportioninputs.cmdpanelprops.Text = "Click to Change Seal Slab Mixture Proportions"
                formtoc.frmprecastpanelmixproportions.Text = "Seal Slab Mixture Proportions Inputs"
            End If

        Else
            formtoc.frmmixtureproportioninputs.cmdpanelprops.Visible = False
        End If

        'the mix proportions for the bottom panel can be edited
        formtoc.frmprecastpanelmixproportions.Show()
        Me.Hide()

    End Sub
    Private Sub formmixtureproportioninputs_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Attaches the admixture help text to the help label once, when the form loads.
        tipchemicaladmixtures.SetToolTip(lblchemicaladmixturehelp, "Any chemical listed as more than one admixture should check all boxes that apply.")
    End Sub
    ''' <summary>
    ''' Cement feeds every downstream result, so a change here reruns the full chain. The order
    ''' matters: calculatemixtureindices must run before calcpiechart, because calcpiechart calls
    ''' calcdiffusion, which reads watertocementitious and sackscementtemp.
    ''' </summary>
    Private Sub txtcement_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcement.TextChanged
        'make sure a number
        If formtoc.frmGeneral.checktext(txtcement.Text) = True Then
            cementcontent = 0
        Else
            ' Assigning Text to a Double relies on VB's implicit string-to-number conversion.
            ' checktext is consulted first, and a True result stores zero instead.
            cementcontent = txtcement.Text
        End If
        formtoc.frmtempinputs.freshtempcalc()
        calculatemixtureindices()
        formtoc.frmmaterialinputs.assignalphabetatau()
        formtoc.frmmaterialinputs.assignsealalphabetatau()
        calcpiechart()
        formtoc.frmmaterialinputs.calcCTE()
        formtoc.frmmaterialinputs.CO2Calculator()
    End Sub
    ''' <summary>
    ''' Same chain as cement; water feeds waterpersack and both water ratios.
    ''' </summary>
    Private Sub txtwater_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtwater.TextChanged
        'make sure a number
        If formtoc.frmGeneral.checktext(txtwater.Text) = True Then
            watercontent = 0
        Else
            watercontent = txtwater.Text
        End If
        formtoc.frmtempinputs.freshtempcalc()
        calculatemixtureindices()
        formtoc.frmmaterialinputs.assignalphabetatau()
        formtoc.frmmaterialinputs.assignsealalphabetatau()
        calcpiechart()
        formtoc.frmmaterialinputs.calcCTE()
        formtoc.frmmaterialinputs.CO2Calculator()
    End Sub
    ''' <summary>
    ''' This handler skips both alpha-beta-tau assignments. It refreshes only temperature, the
    ''' indices, the pie chart, CTE and CO2.
    ''' </summary>
    Private Sub txtcoarseagg_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcoarseagg.TextChanged
        'make sure a number
        If formtoc.frmGeneral.checktext(txtcoarseagg.Text) = True Then
            coarseaggregatecontent = 0
        Else
            coarseaggregatecontent = txtcoarseagg.Text
        End If
        formtoc.frmtempinputs.freshtempcalc()
        calculatemixtureindices()
        calcpiechart()
        formtoc.frmmaterialinputs.calcCTE()
        formtoc.frmmaterialinputs.CO2Calculator()
    End Sub
    ''' <summary>
    ''' Same refresh set as the coarse aggregate handler.
    ''' </summary>
    Private Sub txtfineagg_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtfineagg.TextChanged
        'make sure a number
        If formtoc.frmGeneral.checktext(txtfineagg.Text) = True Then
            fineaggregatecontent = 0
        Else
            fineaggregatecontent = txtfineagg.Text
        End If
        formtoc.frmtempinputs.freshtempcalc()
        calculatemixtureindices()
        calcpiechart()
        formtoc.frmmaterialinputs.calcCTE()
        formtoc.frmmaterialinputs.CO2Calculator()
    End Sub
    ''' <summary>
    ''' Air refreshes everything except CO2Calculator. Air content is not part of the pie chart sum,
    ''' so changing it leaves the slice percentages unchanged.
    ''' </summary>
    Private Sub txtair_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtair.TextChanged
        'make sure a number
        If formtoc.frmGeneral.checktext(txtair.Text) = True Then
            aircontent = 0
        Else
            aircontent = txtair.Text
        End If
        formtoc.frmtempinputs.freshtempcalc()
        calculatemixtureindices()
        formtoc.frmmaterialinputs.assignalphabetatau()
        formtoc.frmmaterialinputs.assignsealalphabetatau()
        calcpiechart()
        formtoc.frmmaterialinputs.calcCTE()
    End Sub
    Private Sub txtclassc_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtclassc.TextChanged
        ' Content is read only while the Class C box is checked. Otherwise it is held at zero and
        ' nothing is recalculated here; cboclassc_CheckedChanged runs the chain when the box
        ' itself changes.
        If cboclassc.Checked = True Then
            'make sure a number
            If formtoc.frmGeneral.checktext(txtclassc.Text) = True Then
                classccontent = 0
            Else
                classccontent = txtclassc.Text
            End If
            formtoc.frmtempinputs.freshtempcalc()
            calculatemixtureindices()
            formtoc.frmmaterialinputs.assignalphabetatau()
            formtoc.frmmaterialinputs.assignsealalphabetatau()
            calcpiechart()
            formtoc.frmmaterialinputs.calcCTE()
            formtoc.frmmaterialinputs.CO2Calculator()
        Else
            classccontent = 0
        End If
    End Sub
    ''' <summary>
    ''' The CaO value only feeds the alpha-beta-tau routines, so only those two run. Unlike the
    ''' content box, it is parsed whether or not Class C is checked.
    ''' </summary>
    Private Sub txtclasscCaO_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtclasscCaO.TextChanged
        'make sure a number
        If formtoc.frmGeneral.checktext(txtclasscCaO.Text) = True Then
            classcCaO = 0
        Else
            classcCaO = txtclasscCaO.Text
        End If
        formtoc.frmmaterialinputs.assignalphabetatau()
        formtoc.frmmaterialinputs.assignsealalphabetatau()
    End Sub
    Private Sub txtclassf_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtclassf.TextChanged
        ' Same gate as Class C: the value is read and the chain run only while the Class F box is
        ' checked.
        If cboclassf.Checked = True Then
            'make sure a number
            If formtoc.frmGeneral.checktext(txtclassf.Text) = True Then
                classfcontent = 0
            Else
                classfcontent = txtclassf.Text
            End If
            formtoc.frmtempinputs.freshtempcalc()
            calculatemixtureindices()
            formtoc.frmmaterialinputs.assignalphabetatau()
            formtoc.frmmaterialinputs.assignsealalphabetatau()
            calcpiechart()
            formtoc.frmmaterialinputs.calcCTE()
            formtoc.frmmaterialinputs.CO2Calculator()
        Else
            classfcontent = 0
        End If
    End Sub
    ''' <summary>
    ''' Same as the Class C CaO handler, only alpha-beta-tau is refreshed, whether or not the box is
    ''' checked.
    ''' </summary>
    Private Sub txtclassfCaO_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtclassfCaO.TextChanged
        'make sure a number
        If formtoc.frmGeneral.checktext(txtclassfCaO.Text) = True Then
            classfCaO = 0
        Else
            classfCaO = txtclassfCaO.Text
        End If
        formtoc.frmmaterialinputs.assignalphabetatau()
        formtoc.frmmaterialinputs.assignsealalphabetatau()
    End Sub
    Private Sub txt120slag_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt120slag.TextChanged
        ' Slag content follows the same checked-box gate and full refresh chain as the fly ash
        ' contents.
        If cboslag.Checked = True Then
            'make sure a number
            If formtoc.frmGeneral.checktext(txt120slag.Text) = True Then
                slagcontent = 0
            Else
                slagcontent = txt120slag.Text
            End If
            formtoc.frmtempinputs.freshtempcalc()
            calculatemixtureindices()
            formtoc.frmmaterialinputs.assignalphabetatau()
            formtoc.frmmaterialinputs.assignsealalphabetatau()
            calcpiechart()
            formtoc.frmmaterialinputs.calcCTE()
            formtoc.frmmaterialinputs.CO2Calculator()
        Else
            slagcontent = 0
        End If
    End Sub
    ''' <summary>
    ''' A slag chemistry change reruns temperature, indices, alpha-beta-tau and the pie chart, but
    ''' not CTE or CO2.
    ''' </summary>
    Private Sub txtslagalumina_TextChanged(sender As Object, e As EventArgs) Handles txtslagalumina.TextChanged
        If cboslag.Checked = True Then
            'make sure a number
            If formtoc.frmGeneral.checktext(txtslagalumina.Text) = True Then
                slagalumina = 0
            Else
                slagalumina = txtslagalumina.Text
            End If
            formtoc.frmtempinputs.freshtempcalc()
            calculatemixtureindices()
            formtoc.frmmaterialinputs.assignalphabetatau()
            formtoc.frmmaterialinputs.assignsealalphabetatau()
            calcpiechart()
        Else
            slagcontent = 0
        End If

    End Sub
    ''' <summary>
    ''' Same refresh set as the slag alumina handler.
    ''' </summary>
    Private Sub txtslagalkali_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtslagalkali.TextChanged
        If cboslag.Checked = True Then
            'make sure a number
            If formtoc.frmGeneral.checktext(txtslagalkali.Text) = True Then
                slagalkali = 0
            Else
                slagalkali = txtslagalkali.Text
            End If
            formtoc.frmtempinputs.freshtempcalc()
            calculatemixtureindices()
            formtoc.frmmaterialinputs.assignalphabetatau()
            formtoc.frmmaterialinputs.assignsealalphabetatau()
            calcpiechart()
        Else
            slagcontent = 0
        End If

    End Sub
    ''' <summary>
    ''' Bound to txtslagcalciumoxide, with the same refresh set as the other slag chemistry boxes.
    ''' </summary>
    Private Sub txtcalciumoxide_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtslagcalciumoxide.TextChanged
        If cboslag.Checked = True Then
            'make sure a number
            If formtoc.frmGeneral.checktext(txtslagcalciumoxide.Text) = True Then
                slagcalciumoxide = 0
            Else
                slagcalciumoxide = txtslagcalciumoxide.Text
            End If
            formtoc.frmtempinputs.freshtempcalc()
            calculatemixtureindices()
            formtoc.frmmaterialinputs.assignalphabetatau()
            formtoc.frmmaterialinputs.assignsealalphabetatau()
            calcpiechart()
        Else
            slagcontent = 0
        End If
    End Sub
    Private Sub txtsilicafume_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsilicafume.TextChanged
        ' Silica fume follows the same gate: it is read only while cbosilicafume is checked, and
        ' held at zero otherwise.
        If cbosilicafume.Checked = True Then
            'make sure a number
            If formtoc.frmGeneral.checktext(txtsilicafume.Text) = True Then
                silicafumecontent = 0
            Else
                silicafumecontent = txtsilicafume.Text
            End If
            formtoc.frmtempinputs.freshtempcalc()
            calculatemixtureindices()
            formtoc.frmmaterialinputs.assignalphabetatau()
            formtoc.frmmaterialinputs.assignsealalphabetatau()
            calcpiechart()
            formtoc.frmmaterialinputs.calcCTE()
            formtoc.frmmaterialinputs.CO2Calculator()
        Else
            silicafumecontent = 0
        End If
    End Sub
    Private Sub txtultrafine_TextChanged(sender As Object, e As EventArgs) Handles txtultrafine.TextChanged
        ' Ultrafine content is gated by chkultrafine in the same way.
        If chkultrafine.Checked = True Then
            'make sure a number
            If formtoc.frmGeneral.checktext(txtultrafine.Text) = True Then
                ultrafinecontent = 0
            Else
                ultrafinecontent = txtultrafine.Text
            End If
            formtoc.frmtempinputs.freshtempcalc()
            calculatemixtureindices()
            formtoc.frmmaterialinputs.assignalphabetatau()
            formtoc.frmmaterialinputs.assignsealalphabetatau()
            calcpiechart()
            formtoc.frmmaterialinputs.calcCTE()
            formtoc.frmmaterialinputs.CO2Calculator()
        Else
            ultrafinecontent = 0
        End If
    End Sub

    ''' <summary>
    ''' Any of the eight admixture checkboxes lands here. Only the primary alpha-beta-tau routine is
    ''' rerun, not the seal slab version.
    ''' </summary>
    Private Sub changedachemical(sender As Object, e As EventArgs) Handles chkaccelerator.CheckedChanged, chkretarder.CheckedChanged, chkmidrange.CheckedChanged, chkhighrange.CheckedChanged, chklowrange.CheckedChanged, chkpchrwr.CheckedChanged, chksra.CheckedChanged, chkdci.CheckedChanged
        formtoc.frmmaterialinputs.assignalphabetatau()
    End Sub
    ''' <summary>
    ''' Shows or hides the Class C inputs and syncs the fields. Checking re-reads any text already
    ''' typed; unchecking zeroes both content and CaO. For example, with 100 in the box, unchecking
    ''' sets classccontent to 0 and rechecking restores 100. An empty box leaves the field
    ''' unchanged.
    ''' </summary>
    Private Sub cboclassc_CheckedChanged(sender As Object, e As EventArgs) Handles cboclassc.CheckedChanged
        If cboclassc.Checked = True Then
            txtclassc.Visible = True
            lblclasscunit.Visible = True
            txtclasscCaO.Visible = True
            lblclasscCaO.Visible = True
            'make sure a number
            If txtclassc.Text <> "" Then
                If formtoc.frmGeneral.checktext(txtclassc.Text) = True Then
                    classccontent = 0
                Else
                    classccontent = txtclassc.Text
                End If
            End If

            If txtclasscCaO.Text <> "" Then
                If formtoc.frmGeneral.checktext(txtclasscCaO.Text) = True Then
                    classcCaO = 0
                Else
                    classcCaO = txtclasscCaO.Text
                End If
            End If

        Else
            txtclassc.Visible = False
            lblclasscunit.Visible = False
            txtclasscCaO.Visible = False
            lblclasscCaO.Visible = False
            classccontent = 0
            classcCaO = 0
        End If
        ' Runs outside the If, so both checking and unchecking refresh the results. CTE and CO2
        ' are not rerun by the checkbox handlers.
        formtoc.frmtempinputs.freshtempcalc()
        calculatemixtureindices()
        formtoc.frmmaterialinputs.assignalphabetatau()
        formtoc.frmmaterialinputs.assignsealalphabetatau()
        calcpiechart()

    End Sub
    ''' <summary>
    ''' Same show, hide and sync pattern as Class C, applied to Class F content and CaO.
    ''' </summary>
    Private Sub cboclassf_CheckedChanged(sender As Object, e As EventArgs) Handles cboclassf.CheckedChanged
        If cboclassf.Checked = True Then
            txtclassf.Visible = True
            lblclassfunit.Visible = True
            txtclassfCaO.Visible = True
            lblclassfCaO.Visible = True
            'make sure a number
            If txtclassf.Text <> "" Then
                If formtoc.frmGeneral.checktext(txtclassf.Text) = True Then
                    classfcontent = 0
                Else
                    classfcontent = txtclassf.Text
                End If
            End If

            If txtclassfCaO.Text <> "" Then
                If formtoc.frmGeneral.checktext(txtclassfCaO.Text) = True Then
                    classfCaO = 0
                Else
                    classfCaO = txtclassfCaO.Text
                End If
            End If

        Else
            txtclassf.Visible = False
            lblclassfunit.Visible = False
            txtclassfCaO.Visible = False
            lblclassfCaO.Visible = False
            classfcontent = 0
            classfCaO = 0
        End If
        formtoc.frmtempinputs.freshtempcalc()
        calculatemixtureindices()
        formtoc.frmmaterialinputs.assignalphabetatau()
        formtoc.frmmaterialinputs.assignsealalphabetatau()
        calcpiechart()

    End Sub

    ''' <summary>
    ''' Shows or hides the four slag inputs and re-reads any nonempty slag text when checked.
    ''' </summary>
    Private Sub cboslag_CheckedChanged(sender As Object, e As EventArgs) Handles cboslag.CheckedChanged
        If cboslag.Checked = True Then
            txt120slag.Visible = True
            lblslagunit.Visible = True
            txtslagalkali.Visible = True
            lblslagalkali.Visible = True
            txtslagcalciumoxide.Visible = True
            lblslagcalciumoxide.Visible = True
            txtslagalumina.Visible = True
            lblslagalumina.Visible = True
            'make sure a number
            If txt120slag.Text <> "" Then
                If formtoc.frmGeneral.checktext(txt120slag.Text) = True Then
                    slagcontent = 0
                Else
                    slagcontent = txt120slag.Text
                End If
            End If

            If txtslagalkali.Text <> "" Then
                If formtoc.frmGeneral.checktext(txtslagalkali.Text) = True Then
                    slagalkali = 0
                Else
                    slagalkali = txtslagalkali.Text
                End If
            End If

            If txtslagcalciumoxide.Text <> "" Then
                If formtoc.frmGeneral.checktext(txtslagcalciumoxide.Text) = True Then
                    slagcalciumoxide = 0
                Else
                    slagcalciumoxide = txtslagcalciumoxide.Text
                End If
            End If

            If txtslagalumina.Text <> "" Then
                If formtoc.frmGeneral.checktext(txtslagalumina.Text) = True Then
                    slagalumina = 0
                Else
                    slagalumina = txtslagalumina.Text
                End If
            End If
        Else
            txt120slag.Visible = False
            lblslagunit.Visible = False
            txtslagalkali.Visible = False
            lblslagalkali.Visible = False
            txtslagcalciumoxide.Visible = False
            lblslagcalciumoxide.Visible = False
            txtslagalumina.Visible = False
            lblslagalumina.Visible = False
            ' Unchecking zeroes only slagcontent; slagalkali, slagcalciumoxide and slagalumina
            ' keep their last values.
            slagcontent = 0
        End If
        formtoc.frmtempinputs.freshtempcalc()
        calculatemixtureindices()
        formtoc.frmmaterialinputs.assignalphabetatau()
        formtoc.frmmaterialinputs.assignsealalphabetatau()
        calcpiechart()

    End Sub

    ''' <summary>
    ''' Same pattern for silica fume, with a single content box.
    ''' </summary>
    Private Sub cbosilicafume_CheckedChanged(sender As Object, e As EventArgs) Handles cbosilicafume.CheckedChanged
        If cbosilicafume.Checked = True Then
            txtsilicafume.Visible = True
            lblsilicaunit.Visible = True
            'make sure a number
            If txtsilicafume.Text <> "" Then
                If formtoc.frmGeneral.checktext(txtsilicafume.Text) = True Then
                    silicafumecontent = 0
                Else
                    silicafumecontent = txtsilicafume.Text
                End If
            End If
        Else
            txtsilicafume.Visible = False
            lblsilicaunit.Visible = False
            silicafumecontent = 0
        End If
        formtoc.frmtempinputs.freshtempcalc()
        calculatemixtureindices()
        formtoc.frmmaterialinputs.assignalphabetatau()
        formtoc.frmmaterialinputs.assignsealalphabetatau()
        calcpiechart()
    End Sub

    ''' <summary>
    ''' Same pattern for the ultrafine content box.
    ''' </summary>
    Private Sub chkultrafine_CheckedChanged(sender As Object, e As EventArgs) Handles chkultrafine.CheckedChanged
        If chkultrafine.Checked = True Then
            txtultrafine.Visible = True
            lblultrafineunits.Visible = True
            'make sure a number
            If txtultrafine.Text <> "" Then
                If formtoc.frmGeneral.checktext(txtultrafine.Text) = True Then
                    ultrafinecontent = 0
                Else
                    ultrafinecontent = txtultrafine.Text
                End If
            End If
        Else
            txtultrafine.Visible = False
            lblultrafineunits.Visible = False
            ultrafinecontent = 0
        End If
        formtoc.frmtempinputs.freshtempcalc()
        calculatemixtureindices()
        formtoc.frmmaterialinputs.assignalphabetatau()
        formtoc.frmmaterialinputs.assignsealalphabetatau()
        calcpiechart()
    End Sub
    ''' <summary>
    ''' Derives sacks per volume, water per sack, water/cement and water/cementitious from the
    ''' content fields and writes them to the display boxes. Nothing is derived unless cement is
    ''' nonzero, and the water results also need nonzero water.
    ''' </summary>
    Public Sub calculatemixtureindices()

        ' Reset so that a zero cement content leaves the total at 0 for calcdiffusion, even when
        ' supplementary materials are entered.
        sackscementtemp = 0

        Select Case formtoc.frmGeneral.unittype
            Case 1
                If cementcontent <> 0 Then
                    sackscementtemp = cementcontent
                    If classccontent <> 0 Then
                        sackscementtemp += classccontent
                    End If
                    If classfcontent <> 0 Then
                        sackscementtemp += classfcontent
                    End If
                    If slagcontent <> 0 Then
                        sackscementtemp += slagcontent
                    End If
                    If silicafumecontent <> 0 Then
                        sackscementtemp += silicafumecontent
                    End If
                    If ultrafinecontent <> 0 Then
                        sackscementtemp += ultrafinecontent
                    End If

                    ' Example: cement 470 plus Class F 94 gives 564, and 564 / 94 = 6.0 sacks.
                    ' Math.Round uses banker's rounding by default, so an exact midpoint goes to
                    ' the even digit.
                    sackscement = Math.Round(sackscementtemp / 94, 1)
                    If watercontent <> 0 Then
                        ' Uses the already rounded sack count. Example: water 282 with 6.0 sacks
                        ' gives 282 / 8.342 = 33.80, then / 6.0 = 5.63, shown as 5.6. Water/cement
                        ' is 282 / 470 = 0.60 and water/cementitious is 282 / 564 = 0.50.
                        waterpersack = Math.Round((watercontent / 8.342) / sackscement, 1)
                        watertocement = Math.Round(watercontent / cementcontent, 2)
                        watertocementitious = Math.Round(watercontent / (cementcontent + classccontent + classfcontent + slagcontent + silicafumecontent + ultrafinecontent), 2)
                    End If
                End If
            ' The metric branch differs only in the sack divisor and in dividing water by sacks
            ' directly. Example: a total of 400 and water of 180 give 400 / 42.638 = 9.38, shown
            ' as 9.4 sacks, and 180 / 9.4 = 19.15, shown as 19.1.
            Case 0
                If cementcontent <> 0 Then
                    sackscementtemp = cementcontent
                    If classccontent <> 0 Then
                        sackscementtemp += classccontent
                    End If
                    If classfcontent <> 0 Then
                        sackscementtemp += classfcontent
                    End If
                    If slagcontent <> 0 Then
                        sackscementtemp += slagcontent
                    End If
                    If silicafumecontent <> 0 Then
                        sackscementtemp += silicafumecontent
                    End If
                    If ultrafinecontent <> 0 Then
                        sackscementtemp += ultrafinecontent
                    End If
                    sackscement = Math.Round(sackscementtemp / 42.638, 1)
                    If watercontent <> 0 Then
                        waterpersack = Math.Round(watercontent / sackscement, 1)
                        watertocement = Math.Round(watercontent / cementcontent, 2)
                        watertocementitious = Math.Round(watercontent / (cementcontent + classccontent + classfcontent + slagcontent + silicafumecontent + ultrafinecontent), 2)
                    End If
                End If
        End Select

        ' Boxes show values only when the inputs behind them are nonzero. The fields are zeroed
        ' along with the cleared boxes, so other forms read 0 rather than earlier results.
        If cementcontent <> 0 Then
            txtsacks.Text = sackscement
            If watercontent <> 0 Then
                txtwaterbatch.Text = waterpersack
                txtwatertocement.Text = watertocement
                txtwatertocementitious.Text = watertocementitious
            Else
                waterpersack = 0
                watertocement = 0
                watertocementitious = 0
                txtwaterbatch.Text = ""
                txtwatertocement.Text = ""
                txtwatertocementitious.Text = ""
            End If
        Else
            sackscement = 0
            txtsacks.Text = ""
            waterpersack = 0
            watertocement = 0
            watertocementitious = 0
            txtwaterbatch.Text = ""
            txtwatertocement.Text = ""
            txtwatertocementitious.Text = ""
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds the proportions pie from scratch on every call: one Pie series with nine points in
    ''' a fixed order. Each point is that material's share of the total mass, excluding air.
    ''' </summary>
    Public Sub calcpiechart()
        Dim sum As Double
        Dim i As Integer = 0
        'create pie chart for tracking mix proportions 2/8/21
        If Chart1.Series.Count > 0 Then Chart1.Series.Clear()
        Chart1.Series.Add(0)
        Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pie

        Chart1.Legends.Clear()

        ' Example: cement 500, water 250, coarse 1800 and fine 1200 give a sum of 3750, so cement
        ' is 13.3% and coarse aggregate 48%.
        sum = cementcontent + coarseaggregatecontent + fineaggregatecontent + watercontent + classccontent + classfcontent + slagcontent + silicafumecontent + ultrafinecontent

        Chart1.Series(0).Points.AddY(cementcontent / sum * 100)
        Chart1.Series(0).Points.AddY(watercontent / sum * 100)
        Chart1.Series(0).Points.AddY(coarseaggregatecontent / sum * 100)
        Chart1.Series(0).Points.AddY(fineaggregatecontent / sum * 100)
        Chart1.Series(0).Points.AddY(classccontent / sum * 100)
        Chart1.Series(0).Points.AddY(classfcontent / sum * 100)
        Chart1.Series(0).Points.AddY(slagcontent / sum * 100)
        Chart1.Series(0).Points.AddY(silicafumecontent / sum * 100)
        Chart1.Series(0).Points.AddY(ultrafinecontent / sum * 100)


        Chart1.Legends.Add("Legend1")

        Chart1.Legends(0).Enabled = True

        Chart1.Legends(0).Docking = DataVisualization.Charting.Docking.Right

        Chart1.Legends(0).LegendStyle = DataVisualization.Charting.LegendStyle.Column

        ' Legend texts are assigned by point index, so they must follow the AddY order above.
        Chart1.Series(0).Points(0).LegendText = "cement"
        Chart1.Series(0).Points(0).LegendText = "cement"
        Chart1.Series(0).Points(1).LegendText = "water"
        Chart1.Series(0).Points(2).LegendText = "coarse agg"
        Chart1.Series(0).Points(3).LegendText = "fine agg"
        Chart1.Series(0).Points(4).LegendText = "c ash"
        Chart1.Series(0).Points(5).LegendText = "f ash"
        Chart1.Series(0).Points(6).LegendText = "slag"
        Chart1.Series(0).Points(7).LegendText = "silica fume"
        Chart1.Series(0).Points(8).LegendText = "ultra fine"

        Chart1.Series(0).SmartLabelStyle.Enabled = True
        ' The format shows the value with no decimals and a literal percent sign, so 13.3 appears
        ' as 13%.
        Chart1.Series(0).LabelFormat = "{#'%'}"
        Chart1.Series(0).IsValueShownAsLabel = True

        ' Zero-valued slices get no label, so materials not in the mix print nothing on the chart.
        For Each p As DataVisualization.Charting.DataPoint In Chart1.Series(0).Points
            If p.YValues(0) <> 0 Then
                p.IsValueShownAsLabel = True
            Else
                p.IsValueShownAsLabel = False

            End If
        Next

        ' With nothing entered the sum is 0 and every point is 0/0, so the chart is hidden instead
        ' of drawn.
        If sum = 0 Then
            Chart1.Visible = False
        Else
            Chart1.Visible = True
        End If

        ' Diffusion and the surface constants are chained from here, so every caller of
        ' calcpiechart also refreshes the corrosion inputs. These use the indices left by the
        ' latest calculatemixtureindices call.
        calcdiffusion()
        formtoc.frmcorrosioninputs.assignsurfaceconstants()

    End Sub
    Public Sub calcdiffusion()
        'calculate diffusion and m
        Dim parameter(2) As Double
        ' With the OK caption, results go to the bottom D and m boxes and False is passed as the
        ' last argument. Otherwise they go to the top boxes, the last argument follows the
        ' amines-and-esters radio button, and D is capped, so a returned 620 is shown as 500.
        If cmdnext.Text = "OK" Then
            parameter = formtoc.frmcorrosioninputs.assigndiffusionparameters(watertocementitious, silicafumecontent, sackscementtemp, classccontent, classfcontent, ultrafinecontent, slagcontent, False)
            formtoc.frmcorrosioninputs.nudbottomD.Text = parameter(0)
            formtoc.frmcorrosioninputs.nudbottomm.Text = parameter(1)
        Else
            parameter = formtoc.frmcorrosioninputs.assigndiffusionparameters(watertocementitious, silicafumecontent, sackscementtemp, classccontent, classfcontent, ultrafinecontent, slagcontent, formtoc.frmcorrosioninputs.radaminesandesters.Checked)
            If parameter(0) > 500 Then parameter(0) = 500
            formtoc.frmcorrosioninputs.nudtopD.Text = parameter(0)
            formtoc.frmcorrosioninputs.nudtopm.Text = parameter(1)
        End If

    End Sub
End Class
