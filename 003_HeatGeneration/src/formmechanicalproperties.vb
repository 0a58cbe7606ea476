' Drives the mechanical-properties input page of a multi-form wizard, choosing which input frames
' and fields are visible from the shape choice on frmshape, the temperature duration and unit type
' on frmGeneral, and this form's own check boxes and radio buttons. Entering the form sets the
' thermal-stress check box's visibility, then changematuritymethods picks a show routine per case
' and ends with changestrengthparameterlabels, which sets unit labels and re-syncs the
' equivalent-age and Nurse-Saul frames with the radio buttons. Text boxes copy their parsed values
' into public fields for other code to read, and Back and Next move between neighbouring wizard
' forms.
Imports System.ComponentModel

Public Class formmechanicalproperties
 

    Private Sub formmechancialproperties_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        ' Choices 5, 6 and 11 to 15 never offer thermal stresses; otherwise a duration over 7
        ' keeps the option only for choices 7 to 10, so choice 3 with a duration of 10 hides and
        ' unchecks it, while any duration of 7 or less shows it.
        If frmshape.Choice = 5 Or frmshape.Choice = 6 Or frmshape.Choice = 11 Or _
           frmshape.Choice = 12 Or frmshape.Choice = 13 Or frmshape.Choice = 14 Or _
           frmshape.Choice = 15 Then
            chkcalculatethermalstresses.Visible = False
            ' Unchecking here, when the box was checked, raises its CheckedChanged handler, so
            ' changematuritymethods can run once from that event and again at the end of this
            ' handler.
            chkcalculatethermalstresses.Checked = False
        Else
            If frmGeneral.nudtempduration.Value > 7 Then
                If frmshape.Choice = 7 Or frmshape.Choice = 8 Or frmshape.Choice = 9 Or frmshape.Choice = 10 Then
                    chkcalculatethermalstresses.Visible = True
                Else
                    chkcalculatethermalstresses.Visible = False
                    chkcalculatethermalstresses.Checked = False
                End If
            Else
                chkcalculatethermalstresses.Visible = True
            End If
        End If
        changematuritymethods()
    End Sub

    Private Sub formmechancialproperties_closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        ' While frmGeneral.programclose is set, a close request only hides the form, so its
        ' control values stay available.
        If frmGeneral.programclose Then
            e.Cancel = True
            frmmechanicalproperties.Hide()
        End If
    End Sub

    Private Sub cmdback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdback.Click
        frmmechanicalproperties.Hide()
        frmmaterialinputs.Show()
    End Sub

    Private Sub cmdnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdnext.Click
        frmmechanicalproperties.Hide()
        frmconstructioninputs.Show()
    End Sub

    ''' <summary>
    ''' Public fields filled by the TextChanged handlers below; each holds 0 whenever the matching
    ''' frmGeneral check returns True for the box's text.
    ''' </summary>
    Public equivageQ As Double
    Public equivageTr As Double
    Public a As Double
    Public b As Double

    Private Sub radequivalentage_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radequivalentage.CheckedChanged
        changematuritymethods()
    End Sub
    Private Sub radnursesaul_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radnursesaul.CheckedChanged
        changematuritymethods()
    End Sub

    ''' <summary>
    ''' Routes to one of the show routines from the thermal-stress box, the maturity radio button,
    ''' frmshape.Choice and the duration, e.g. thermal stresses checked, equivalent age, choice 2
    ''' and duration 5 leads to showthermalstressmechanicalinputs. A Choice outside 1 to 15 matches
    ''' no case, so only the label pass at the end runs.
    ''' </summary>
    Private Sub changematuritymethods()
        If chkcalculatethermalstresses.Checked Then
            'show if the temperatures have a duration greater than 7 days, show the equivalent age stuff
            If radequivalentage.Checked Then
                '^if the temperature duration is greater than 7 days, then show the equivalent age information and the unaxial compressive information
                Select Case frmshape.Choice
                    Case 1 '1D slab 
                        If (frmGeneral.nudtempduration.Value > 7) Then
                            showequivageonlycompression()
                        Else
                            showthermalstressmechanicalinputs()
                            showthermalstressmechanicalinputs()
                        End If
                    Case 2 '2d Slab 
                        If (frmGeneral.nudtempduration.Value > 7) Then
                            showequivageonlycompression()
                        Else
                            showthermalstressmechanicalinputs()
                            showthermalstressmechanicalinputs()
                        End If
                    Case 3 '3d slab
                        If (frmGeneral.nudtempduration.Value > 7) Then
                            showequivageonlycompression()
                        Else
                            showthermalstressmechanicalinputs()
                            showthermalstressmechanicalinputs()
                        End If
                    Case 4 '4 block
                        If (frmGeneral.nudtempduration.Value > 7) Then
                            showequivageonlycompression()
                        Else
                            showthermalstressmechanicalinputs()
                            showthermalstressmechanicalinputs()
                        End If
                    Case 5 '6 foundation wall
                        showequivageonlycompression()
                    Case 6 '7 sewer
                        showequivageonlycompression()
                    ' A range case with To covers every value from 11 through 15 inclusive.
                    Case 11 To 15 ' algebraic
                        showequivageonlycompression()
                    Case 7 To 10
                        'bridges to show and update combobox
                        showbridgestressmechanicalinputs()
                        ' Setting Checked from False to True raises
                        ' radequivalentage_CheckedChanged, which calls this routine again before
                        ' the current call finishes.
                        radequivalentage.Checked = True
                        ' Choices 7 to 10 leave only the equivalent-age method selectable.
                        radnursesaul.Visible = False

                End Select
            Else
                'use nurse saul method to use the thermal stress based mechanical inputs
                Select Case frmshape.Choice
                    Case 1 '1D slab 
                        If (frmGeneral.nudtempduration.Value > 7) Then
                            showequivageonlycompression()
                        Else
                            shownursesaulinputs()
                        End If
                    Case 2 '2d Slab 
                        If (frmGeneral.nudtempduration.Value > 7) Then
                            showequivageonlycompression()
                        Else
                            shownursesaulinputs()
                        End If
                    Case 3 '3d slab
                        If (frmGeneral.nudtempduration.Value > 7) Then
                            showequivageonlycompression()
                        Else
                            shownursesaulinputs()
                        End If
                    Case 4 '4 block
                        If (frmGeneral.nudtempduration.Value > 7) Then
                            showequivageonlycompression()
                        Else
                            shownursesaulinputs()
                        End If
                    Case 5, 6, 11 To 15 '6,78 foundation wall and sewer, or algebraic then show contact temperature result and surrounding fluid temperature
                        showequivageonlycompression()
                    Case 7 To 10
                        'bridges to show and update combobox
                        showbridgestressmechanicalinputs()
                        ' Reached while Nurse-Saul is selected, so
                        ' showbridgestressmechanicalinputs has just shown the Nurse-Saul frame;
                        ' switching the radio here re-enters this routine through its
                        ' CheckedChanged handler, which then takes the equivalent-age branch and
                        ' redraws the bridge layout.
                        radequivalentage.Checked = True
                        radnursesaul.Visible = False
                End Select
            End If

        Else
            'show the equivalent age method since thermal stresses aren't being calculated
            showequivageonlycompression()
            ' Restores the Nurse-Saul option that choices 7 to 10 hide when thermal stresses are
            ' checked.
            radnursesaul.Visible = True
        End If

        ' Runs last because it shows or hides the equivalent-age and Nurse-Saul frames again from
        ' the radio buttons, overriding whatever the routine called above set for those two
        ' frames.
        changestrengthparameterlabels()
    End Sub

    ''' <summary>
    ''' Full thermal-stress layout: Q and Tr inputs, equivalent-age, elastic modulus, splitting
    ''' tensile and LLM frames shown, Nurse-Saul frame hidden.
    ''' </summary>
    Private Sub showthermalstressmechanicalinputs()
        lblQ.Visible = True
        lblTr.Visible = True
        txtQ.Visible = True
        txtTr.Visible = True
        lblunitQ.Visible = True
        lblunitTr.Visible = True
        franursesaul.Hide()
        fraequivalentage.Show()
        fraelasticmodulus.Show()
        frasplittingtensile.Show()
        fraLLM.Show()
    End Sub
    ''' <summary>
    ''' Same Q and Tr inputs as the thermal-stress layout but never the LLM frame; the remaining
    ''' frames follow the equivalent-age radio button at the moment of the call.
    ''' </summary>
    Private Sub showbridgestressmechanicalinputs()
        'For the bridge (7-10) Selections
        lblQ.Visible = True
        lblTr.Visible = True
        txtQ.Visible = True
        txtTr.Visible = True
        lblunitQ.Visible = True
        lblunitTr.Visible = True
        fraLLM.Hide()
        If radequivalentage.Checked Then
            franursesaul.Hide()
            fraequivalentage.Show()
            fraelasticmodulus.Show()
            frasplittingtensile.Show()
        Else
            franursesaul.Show()
            fraequivalentage.Hide()
            fraelasticmodulus.Hide()
            frasplittingtensile.Hide()
        End If
    End Sub
    ''' <summary>
    ''' Nurse-Saul layout hides the Q and Tr inputs, which feed only the equivalent-age calculation,
    ''' while keeping the elastic modulus, splitting tensile and LLM frames.
    ''' </summary>
    Private Sub shownursesaulinputs()
        lblQ.Visible = False
        lblTr.Visible = False
        txtQ.Visible = False
        txtTr.Visible = False
        lblunitQ.Visible = False
        lblunitTr.Visible = False
        franursesaul.Show()
        fraequivalentage.Hide()
        fraelasticmodulus.Show()
        frasplittingtensile.Show()
        fraLLM.Show()
    End Sub
    ''' <summary>
    ''' Shows only the maturity inputs for the selected method and always hides the elastic modulus,
    ''' splitting tensile and LLM frames.
    ''' </summary>
    Private Sub showequivageonlycompression()
        ' These settings are overwritten by whichever branch below runs, so the final visibility
        ' follows the radio button.
        lblQ.Visible = True
        lblTr.Visible = True
        txtQ.Visible = True
        txtTr.Visible = True
        lblunitQ.Visible = True
        lblunitTr.Visible = True
        If radequivalentage.Checked Then
            fraequivalentage.Show()
            franursesaul.Hide()
            lblQ.Visible = True
            lblTr.Visible = True
            txtQ.Visible = True
            txtTr.Visible = True
            lblunitQ.Visible = True
            lblunitTr.Visible = True
        Else
            'turn off the inputs to calculate the equivalent age temperature
            lblQ.Visible = False
            lblTr.Visible = False
            txtQ.Visible = False
            txtTr.Visible = False
            lblunitQ.Visible = False
            lblunitTr.Visible = False
            fraequivalentage.Hide()
            franursesaul.Show()
        End If
        fraelasticmodulus.Hide()
        frasplittingtensile.Hide()
        fraLLM.Hide()
    End Sub

    Private Sub txtQ_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtQ.TextChanged
        ' Q uses the check that allows negative input; when it returns True the field falls back
        ' to 0, otherwise the text is converted implicitly to Double.
        If frmGeneral.checktextallownegative(txtQ.Text) Then
            equivageQ = 0
        Else
            equivageQ = txtQ.Text
        End If
    End Sub
    Private Sub txtTr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTr.TextChanged
        ' Tr uses frmGeneral.checktext, the variant without negative input, and is set to 0
        ' whenever that check returns True.
        If frmGeneral.checktext(txtTr.Text) Then
            equivageTr = 0
        Else
            equivageTr = txtTr.Text
        End If
    End Sub
    Private Sub txta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txta.TextChanged
        ' Coefficient a uses the same negative-allowing check as Q.
        If frmGeneral.checktextallownegative(txta.Text) Then
            a = 0
        Else
            a = txta.Text
        End If
    End Sub
    Private Sub txtb_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtb.TextChanged
        ' Coefficient b uses the same check as Tr.
        If frmGeneral.checktext(txtb.Text) Then
            b = 0
        Else
            b = txtb.Text
        End If
    End Sub

    Public Sub changestrengthparameterlabels()
        'changes the labels on the mechanical properties and on the update temperatures 
        If frmGeneral.unittype = 1 Then
            ' Only the labels of the visible method's frame are rewritten: lblfultunits for
            ' equivalent age, lblaunit and lblbunit for Nurse-Saul.
            If radequivalentage.Checked Then
                lblfultunits.Text = "Psi"
                fraequivalentage.Show()
                franursesaul.Hide()
            Else
                lblaunit.Text = "Psi"
                lblbunit.Text = "Psi / °F / Hr"
                fraequivalentage.Hide()
                franursesaul.Show()
            End If
            ' Q and Tr labels change with the unit type whichever maturity method is selected.
            lblunitQ.Text = "°R"
            lblunitTr.Text = "°R"
        Else
            If radequivalentage.Checked Then
                lblfultunits.Text = "Mpa"
                fraequivalentage.Show()
                franursesaul.Hide()
            Else
                lblaunit.Text = "Mpa"
                lblbunit.Text = "Mpa / °C / Hr"
                fraequivalentage.Hide()
                franursesaul.Show()
            End If
            lblunitQ.Text = "°K"
            lblunitTr.Text = "°K"
        End If
    End Sub

    ''' <summary>
    ''' Clearing the manual box restores both elastic modulus inputs to the defaults held on
    ''' frmGeneral before locking them, so manual edits do not persist.
    ''' </summary>
    Private Sub chkmanualEmod_CheckedChanged(sender As Object, e As EventArgs) Handles chkmanualEmod.CheckedChanged
        'check box for elastic modulus manual checked 
        If chkmanualEmod.Checked Then
            nudEmodcoeff.Enabled = True
            nudEmodexp.Enabled = True
        Else
            nudEmodcoeff.Value = frmGeneral.deffrmmechanicalpropertiesnudEmodcoeff
            nudEmodexp.Value = frmGeneral.deffrmmechanicalpropertiesnudEmodexp
            nudEmodcoeff.Enabled = False
            nudEmodexp.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the elastic modulus box: unchecking resets both tensile inputs
    ''' to frmGeneral defaults, then disables them.
    ''' </summary>
    Private Sub chkmanualsplittingtensile_CheckedChanged(sender As Object, e As EventArgs) Handles chkmanualsplittingtensile.CheckedChanged
        'check box for manual input of the split tensile strength
        If chkmanualsplittingtensile.Checked Then
            nudftcoeff.Enabled = True
            nudftexp.Enabled = True
        Else
            nudftcoeff.Value = frmGeneral.deffrmmechanicalpropertiesnudftcoeff
            nudftexp.Value = frmGeneral.deffrmmechanicalpropertiesnudftexp
            nudftcoeff.Enabled = False
            nudftexp.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Unlike the two manual boxes above, unchecking only disables the eleven LLM inputs and leaves
    ''' their current values in place.
    ''' </summary>
    Private Sub chkmanualLLM_CheckedChanged(sender As Object, e As EventArgs) Handles chkmanualLLM.CheckedChanged
        'check box for manual input of the early age modified linear logarithmic model properties
        If chkmanualLLM.Checked Then
            nuddeltat0.Enabled = True
            nuddeltat1.Enabled = True
            nuda1min.Enabled = True
            nuda1max.Enabled = True
            nudta1.Enabled = True
            nudna1.Enabled = True
            nuda2min.Enabled = True
            nuda2max.Enabled = True
            nudta2.Enabled = True
            nudna2.Enabled = True
            nudtempadjfactor.Enabled = True
        Else
            nuddeltat0.Enabled = False
            nuddeltat1.Enabled = False
            nuda1min.Enabled = False
            nuda1max.Enabled = False
            nudta1.Enabled = False
            nudna1.Enabled = False
            nuda2min.Enabled = False
            nuda2max.Enabled = False
            nudta2.Enabled = False
            nudna2.Enabled = False
            nudtempadjfactor.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Both states rerun changematuritymethods, so toggling the box rebuilds the whole layout and
    ''' its unit labels.
    ''' </summary>
    Private Sub chkcalculatethermalstresses_CheckedChanged(sender As Object, e As EventArgs) Handles chkcalculatethermalstresses.CheckedChanged
        'check box for calculating the thermal stresses given a temperature file
        If chkcalculatethermalstresses.Checked Then
            changematuritymethods()
        Else
            changematuritymethods()
        End If
    End Sub

    Private Sub cmdmaturityhelp_Click(sender As Object, e As EventArgs) Handles cmdmaturityhelp.Click
        ' Only shows frmmaturitycalculator; nothing is read back from it here.
        frmmaturitycalculator.Show()
    End Sub
End Class
