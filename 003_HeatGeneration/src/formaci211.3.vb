' Collects the inputs for a concrete mixture proportioning calculation (specified strength,
' exposure conditions, slump, maximum aggregate size or gradation, admixture and adjustment
' sliders, supplementary cementitious amounts and specific gravities) and keeps the derived mix
' weights current as they change. Almost every control's change handler re-runs part of one
' calculation chain. calcminfc raises the strength floor and lowers the water-to-binder cap, then
' runs calctargetstrength, calcwatertocement and calccementitiousweights. calcbasicwater feeds
' calcwateradjustment and then calccoarseagg. The results live in class-level fields such as
' cementweight, adjustedwater, coarseweight and fineweight, shared by all these methods. OK copies
' those fields, unit-converted, to one of two other forms chosen by this form's caption.
Partial Public Class formaci211
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' When formtoc.frmGeneral.programclose is True, the close is cancelled and the form is only
    ''' hidden, so the same instance and its control values can be shown again later. Otherwise the
    ''' close goes ahead normally.
    ''' </summary>
    Private Sub formaci211_closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        If formtoc.frmGeneral.programclose = True Then
            Me.Hide()
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' The target form is chosen by an exact match on this form's caption; any other caption,
    ''' including a changed spelling, sends the values to the precast panel form.
    ''' </summary>
    Private Sub cmdok_Click() Handles cmdok.Click

        'if called from form mix proportions then show the text of form mix proportions
        If Me.Text = "Design of Mixture Proportion" Then
            showmixproportions()  'calls a subroutine to fill in appropriate values on the form mix proportions
        Else
            'else called from form precast panel mix proportions then show the  text for that form
            showprecastpanelmixproportions()
        End If

        ' Hiding happens after the transfer method has already hidden the table of contents and
        ' shown the target form.
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Pushes the current mix weights to the mixture proportion input form, scaled by one unit
    ''' factor and rounded to one decimal. The five material check boxes are cleared first, so a
    ''' material whose weight is zero or negative ends up unchecked. Its text box is not written in
    ''' that case and keeps whatever text it had before.
    ''' </summary>
    Public Sub showmixproportions()

        Dim lbfttoyd As Double

        ' A unittype of 1 keeps the weights as calculated; every other unittype value takes the
        ' second factor.
        If formtoc.frmGeneral.unittype = 1 Then
            lbfttoyd = 1 'US customary units
        Else
            lbfttoyd = 0.5932764  'SI units
        End If

        'start all check boxes unchecked
        formtoc.frmmixtureproportioninputs.cboclassc.Checked = False
        formtoc.frmmixtureproportioninputs.cboclassf.Checked = False
        formtoc.frmmixtureproportioninputs.cbosilicafume.Checked = False
        formtoc.frmmixtureproportioninputs.cboslag.Checked = False
        formtoc.frmmixtureproportioninputs.chkultrafine.Checked = False

        'transfer the new mix proportioning to the mix proportion input sheet
        formtoc.frmmixtureproportioninputs.txtcement.Text = CStr(Math.Round((cementweight * lbfttoyd), 1)) 'cement weight
        formtoc.frmmixtureproportioninputs.txtwater.Text = CStr(Math.Round((adjustedwater * lbfttoyd), 1)) 'water weight
        formtoc.frmmixtureproportioninputs.txtcoarseagg.Text = CStr(Math.Round((coarseweight * lbfttoyd), 1)) 'coarse agg weight
        formtoc.frmmixtureproportioninputs.txtfineagg.Text = CStr(Math.Round((fineweight * lbfttoyd), 1)) 'fine agg weight
        ' Air is a percentage, so it is rounded but not scaled by the unit factor.
        formtoc.frmmixtureproportioninputs.txtair.Text = CStr(Math.Round((nudair.Value), 1)) 'air percent

        'check item to add weights
        If cfashweight > 0 Then
            formtoc.frmmixtureproportioninputs.txtclassc.Text = CStr(Math.Round((cfashweight * lbfttoyd), 1))
            formtoc.frmmixtureproportioninputs.cboclassc.Checked = True

        End If
        If ffashweight > 0 Then
            formtoc.frmmixtureproportioninputs.txtclassf.Text = CStr(Math.Round((ffashweight * lbfttoyd), 1))
            formtoc.frmmixtureproportioninputs.cboclassf.Checked = True

        End If
        If slagweight > 0 Then
            formtoc.frmmixtureproportioninputs.txt120slag.Text = CStr(Math.Round((slagweight * lbfttoyd), 1))
            formtoc.frmmixtureproportioninputs.cboslag.Checked = True

        End If
        If silicaweight > 0 Then
            formtoc.frmmixtureproportioninputs.txtsilicafume.Text = CStr(Math.Round((silicaweight * lbfttoyd), 1))
            formtoc.frmmixtureproportioninputs.cbosilicafume.Checked = True

        End If
        If uffaweight > 0 Then
            formtoc.frmmixtureproportioninputs.txtultrafine.Text = CStr(Math.Round((uffaweight * lbfttoyd), 1))
            formtoc.frmmixtureproportioninputs.chkultrafine.Checked = True

        End If

        'transfer range of expected cement content selected and if calc complete
        If chktypeA.Checked Then
            formtoc.frmmixtureproportioninputs.chklowrange.Checked = True
        Else
            formtoc.frmmixtureproportioninputs.chklowrange.Checked = False
        End If

        If chkmidrange.Checked Then
            formtoc.frmmixtureproportioninputs.chkmidrange.Checked = True
        Else
            formtoc.frmmixtureproportioninputs.chkmidrange.Checked = False
        End If

        If chktypeF.Checked Then
            formtoc.frmmixtureproportioninputs.chkhighrange.Checked = True
        Else
            formtoc.frmmixtureproportioninputs.chkhighrange.Checked = False
        End If

        ' The table of contents form is hidden before the target form is shown, so only the target
        ' remains visible once this form hides itself.
        My.Forms.formtoc.formhide()
        formtoc.frmmixtureproportioninputs.Show()
    End Sub

    ''' <summary>
    ''' Performs the same transfer as showmixproportions, but into the precast panel form, with the
    ''' same unit factor, rounding, check box reset and admixture mapping. A change to either method
    ''' must be repeated in the other to keep the two destinations consistent.
    ''' </summary>
    Public Sub showprecastpanelmixproportions()

        Dim lbfttoyd As Double

        If formtoc.frmGeneral.unittype = 1 Then
            lbfttoyd = 1 'US customary units
        Else
            lbfttoyd = 0.5932764  'SI units
        End If

        'start all check boxes unchecked
        formtoc.frmprecastpanelmixproportions.cboclassc.Checked = False
        formtoc.frmprecastpanelmixproportions.cboclassf.Checked = False
        formtoc.frmprecastpanelmixproportions.cbosilicafume.Checked = False
        formtoc.frmprecastpanelmixproportions.cboslag.Checked = False
        formtoc.frmprecastpanelmixproportions.chkultrafine.Checked = False

        'transfer the new mix proportioning to the mix proportion input sheet
        formtoc.frmprecastpanelmixproportions.txtcement.Text = CStr(Math.Round((cementweight * lbfttoyd), 1)) 'cement weight
        formtoc.frmprecastpanelmixproportions.txtwater.Text = CStr(Math.Round((adjustedwater * lbfttoyd), 1)) 'water weight
        formtoc.frmprecastpanelmixproportions.txtcoarseagg.Text = CStr(Math.Round((coarseweight * lbfttoyd), 1)) 'coarse agg weight
        formtoc.frmprecastpanelmixproportions.txtfineagg.Text = CStr(Math.Round((fineweight * lbfttoyd), 1)) 'fine agg weight
        formtoc.frmprecastpanelmixproportions.txtair.Text = CStr(Math.Round((nudair.Value), 1)) 'air percent

        'check item to add weights
        If cfashweight > 0 Then
            formtoc.frmprecastpanelmixproportions.txtclassc.Text = CStr(Math.Round((cfashweight * lbfttoyd), 1))
            formtoc.frmprecastpanelmixproportions.cboclassc.Checked = True

        End If
        If ffashweight > 0 Then
            formtoc.frmprecastpanelmixproportions.txtclassf.Text = CStr(Math.Round((ffashweight * lbfttoyd), 1))
            formtoc.frmprecastpanelmixproportions.cboclassf.Checked = True

        End If
        If slagweight > 0 Then
            formtoc.frmprecastpanelmixproportions.txt120slag.Text = CStr(Math.Round((slagweight * lbfttoyd), 1))
            formtoc.frmprecastpanelmixproportions.cboslag.Checked = True

        End If
        If silicaweight > 0 Then
            formtoc.frmprecastpanelmixproportions.txtsilicafume.Text = CStr(Math.Round((silicaweight * lbfttoyd), 1))
            formtoc.frmprecastpanelmixproportions.cbosilicafume.Checked = True

        End If
        If uffaweight > 0 Then
            formtoc.frmprecastpanelmixproportions.txtultrafine.Text = CStr(Math.Round((uffaweight * lbfttoyd), 1))
            formtoc.frmprecastpanelmixproportions.chkultrafine.Checked = True

        End If

        'transfer range of expected cement content selected and if calc complete
        If chktypeA.Checked Then
            formtoc.frmprecastpanelmixproportions.chklowrange.Checked = True
        Else
            formtoc.frmprecastpanelmixproportions.chklowrange.Checked = False
        End If

        If chkmidrange.Checked Then
            formtoc.frmprecastpanelmixproportions.chkmidrange.Checked = True
        Else
            formtoc.frmprecastpanelmixproportions.chkmidrange.Checked = False
        End If

        If chktypeF.Checked Then
            formtoc.frmprecastpanelmixproportions.chkhighrange.Checked = True
        Else
            formtoc.frmprecastpanelmixproportions.chkhighrange.Checked = False
        End If

        My.Forms.formtoc.formhide()
        formtoc.frmprecastpanelmixproportions.Show()
    End Sub

    ''' <summary>
    ''' Cancel transfers nothing. It hides this form and re-shows the caller, picked by the same
    ''' caption test as OK, so the caller's fields keep their earlier values.
    ''' </summary>
    Private Sub cmdcancel_Click() Handles cmdcancel.Click

        Me.Hide()

        'if called from form mix proportions then show the the form mix proportions
        If Me.Text = "Design of Mixture Proportion" Then
            formtoc.frmmixtureproportioninputs.Show()
        Else
            'else called form precast panel mix proportions then show the that form
            formtoc.frmprecastpanelmixproportions.Show()
        End If

    End Sub

    ''' <summary>
    ''' Maps codes 1, 2 and 3 to the power-45, coarseness and percent-retained radio buttons. Any
    ''' other code matches no case and leaves the current selection as it is.
    ''' </summary>
    Public Sub assigndefaultgradationoptimizationmethod(defaultgradationoptimizationmethod As Integer)

        Select Case defaultgradationoptimizationmethod
            Case 1
                radoptimizepower45.Checked = True
            Case 2
                radoptimizecoarseness.Checked = True
            Case 3
                radoptimizepercentretained.Checked = True
        End Select

    End Sub

    ''' <summary>
    ''' Inverse of assigndefaultgradationoptimizationmethod. With no button checked, the function
    ''' exits without assignment and returns 0, which assigndefaultgradationoptimizationmethod would
    ''' ignore.
    ''' </summary>
    Public Function getdefaultgradationoptimizationmethod() As Single

        If radoptimizepower45.Checked = True Then
            getdefaultgradationoptimizationmethod = 1
        ElseIf radoptimizecoarseness.Checked = True Then
            getdefaultgradationoptimizationmethod = 2
        ElseIf radoptimizepercentretained.Checked = True Then
            getdefaultgradationoptimizationmethod = 3
        Else
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Codes are either gradation numbers (357, 4, 467, 5, 56, 57, 6, 67, 7, 8, 89) or maximum
    ''' sizes (2, 1.5, 1, 0.75, 0.5, 0.375). The fractional Single values are exact in binary, so
    ''' equality matching works. Checking a button raises its CheckedChanged, which re-runs
    ''' calcbasicwater.
    ''' </summary>
    Public Sub assigndefaultgradation(gradation As Single)

        Select Case gradation
            Case 357
                rad357.Checked = True
            Case 4
                rad4.Checked = True
            Case 467
                rad467.Checked = True
            Case 5
                rad5.Checked = True
            Case 56
                rad56.Checked = True
            Case 57
                rad57.Checked = True
            Case 6
                rad6.Checked = True
            Case 67
                rad67.Checked = True
            Case 7
                rad7.Checked = True
            Case 8
                rad8.Checked = True
            Case 89
                rad89.Checked = True
            Case 2
                radtwo.Checked = True
            Case 1.5F
                radonepointfive.Checked = True
            Case 1
                radone.Checked = True
            Case 0.75F
                radpoint75.Checked = True
            Case 0.5F
                radpoint5.Checked = True
            Case 0.375F
                radpoint375.Checked = True
        End Select

    End Sub

    ''' <summary>
    ''' Buttons are tested in a fixed order and the first checked one decides the result. If none is
    ''' checked, the function returns 0, which assigndefaultgradation does not match.
    ''' </summary>
    Public Function getdefaultgradation() As Single

        If rad357.Checked = True Then
            getdefaultgradation = 357
        ElseIf rad4.Checked = True Then
            getdefaultgradation = 4
        ElseIf rad467.Checked = True Then
            getdefaultgradation = 467
        ElseIf rad5.Checked = True Then
            getdefaultgradation = 5
        ElseIf rad56.Checked = True Then
            getdefaultgradation = 56
        ElseIf rad57.Checked = True Then
            getdefaultgradation = 57
        ElseIf rad6.Checked = True Then
            getdefaultgradation = 6
        ElseIf rad67.Checked = True Then
            getdefaultgradation = 67
        ElseIf rad7.Checked = True Then
            getdefaultgradation = 7
        ElseIf rad8.Checked = True Then
            getdefaultgradation = 8
        ElseIf rad89.Checked = True Then
            getdefaultgradation = 89
        ElseIf radtwo.Checked = True Then
            getdefaultgradation = 2
        ElseIf radonepointfive.Checked = True Then
            getdefaultgradation = 1.5
        ElseIf radone.Checked = True Then
            getdefaultgradation = 1
        ElseIf radpoint75.Checked = True Then
            getdefaultgradation = 0.75
        ElseIf radpoint5.Checked = True Then
            getdefaultgradation = 0.5
        ElseIf radpoint375.Checked = True Then
            getdefaultgradation = 0.375
        Else
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Specific gravity, dry-rodded and fineness inputs only change volumes and aggregate amounts,
    ''' so they re-run calccoarseagg alone. The binder and water fields are not recalculated by
    ''' these handlers.
    ''' </summary>
    Private Sub nudsgcement_ValueChanged() Handles nudsgcement.ValueChanged

        calccoarseagg()

    End Sub


    Private Sub nudsgcoarse_ValueChanged() Handles nudsgcoarse.ValueChanged

        calccoarseagg()

    End Sub

    Private Sub nuddryrodded_ValueChanged() Handles nuddryrodded.ValueChanged

        calccoarseagg()

    End Sub
    Private Sub nudsgfine_ValueChanged() Handles nudsgfine.ValueChanged

        calccoarseagg()

    End Sub

    Private Sub nudsgcfa_ValueChanged() Handles nudsgcfa.ValueChanged

        calccoarseagg()

    End Sub

    Private Sub nudsgffa_ValueChanged() Handles nudsgffa.ValueChanged

        calccoarseagg()

    End Sub

    Private Sub nudsgslag_ValueChanged() Handles nudsgslag.ValueChanged

        calccoarseagg()

    End Sub

    Private Sub nudsgsilica_ValueChanged() Handles nudsgsilica.ValueChanged

        calccoarseagg()

    End Sub

    Private Sub nudsguffa_ValueChanged() Handles nudsguffa.ValueChanged

        calccoarseagg()

    End Sub


    ''' <summary>
    ''' Appending a line feed guarantees the assigned Text differs from the current text, so the
    ''' assignment is never a no-op. Every numeric input's Leave handler in this class uses the same
    ''' pattern.
    ''' </summary>
    Private Sub nudsgcement_Leave() Handles nudsgcement.Leave

        nudsgcement.Text = nudsgcement.Text + vbLf

    End Sub


    Private Sub nudsgcoarse_Leave() Handles nudsgcoarse.Leave

        nudsgcoarse.Text = nudsgcoarse.Text + vbLf

    End Sub

    Private Sub nuddryrodded_Leave() Handles nuddryrodded.Leave

        nuddryrodded.Text = nuddryrodded.Text + vbLf

    End Sub
    Private Sub nudsgfine_Leave() Handles nudsgfine.Leave

        nudsgfine.Text = nudsgfine.Text + vbLf

    End Sub

    Private Sub nudsgcfa_Leave() Handles nudsgcfa.Leave

        nudsgcfa.Text = nudsgcfa.Text + vbLf

    End Sub

    Private Sub nudsgffa_Leave() Handles nudsgffa.Leave

        nudsgffa.Text = nudsgffa.Text + vbLf

    End Sub

    Private Sub nudsgslag_Leave() Handles nudsgslag.Leave

        nudsgslag.Text = nudsgslag.Text + vbLf

    End Sub

    Private Sub nudsgsilica_Leave() Handles nudsgsilica.Leave

        nudsgsilica.Text = nudsgsilica.Text + vbLf

    End Sub

    Private Sub nudsguffa_Leave() Handles nudsguffa.Leave

        nudsguffa.Text = nudsguffa.Text + vbLf

    End Sub
    ''' <summary>
    ''' Fineness feeds the aggregate split, so it re-runs calccoarseagg just as the specific gravity
    ''' inputs do.
    ''' </summary>
    Private Sub nudfineness_ValueChanged() Handles nudfineness.ValueChanged

        calccoarseagg()

    End Sub


    Private Sub nudfineness_LEave() Handles nudfineness.Leave

        nudfineness.Text = nudfineness.Text + vbLf

    End Sub

    ''' <summary>
    ''' Every size and gradation button re-runs calcbasicwater. CheckedChanged fires for the button
    ''' being unchecked as well as the one being checked, so a single selection change can run the
    ''' calculation twice.
    ''' </summary>
    Private Sub radtwo_CheckedChanged() Handles radtwo.CheckedChanged

        calcbasicwater()

    End Sub

    Private Sub radonepointfive_CheckedChanged() Handles radonepointfive.CheckedChanged

        calcbasicwater()

    End Sub

    Private Sub radone_CheckedChanged() Handles radone.CheckedChanged

        calcbasicwater()

    End Sub

    Private Sub radpoint75_CheckedChanged() Handles radpoint75.CheckedChanged

        calcbasicwater()

    End Sub

    Private Sub radpoint5_CheckedChanged() Handles radpoint5.CheckedChanged

        calcbasicwater()

    End Sub

    Private Sub radpoint375_CheckedChanged() Handles radpoint375.CheckedChanged

        calcbasicwater()

    End Sub

    Private Sub rad357_CheckedChanged() Handles rad357.CheckedChanged

        calcbasicwater()

    End Sub

    Private Sub rad4_CheckedChanged() Handles rad4.CheckedChanged

        calcbasicwater()

    End Sub

    Private Sub rad467_CheckedChanged() Handles rad467.CheckedChanged

        calcbasicwater()

    End Sub

    Private Sub rad5_CheckedChanged() Handles rad5.CheckedChanged

        calcbasicwater()

    End Sub

    Private Sub rad56_CheckedChanged() Handles rad56.CheckedChanged

        calcbasicwater()

    End Sub

    Private Sub rad89_CheckedChanged() Handles rad89.CheckedChanged

        calcbasicwater()

    End Sub

    Private Sub rad57_CheckedChanged() Handles rad57.CheckedChanged

        calcbasicwater()

    End Sub

    Private Sub rad6_CheckedChanged() Handles rad6.CheckedChanged

        calcbasicwater()

    End Sub

    Private Sub rad67_CheckedChanged() Handles rad67.CheckedChanged

        calcbasicwater()

    End Sub

    Private Sub rad7_CheckedChanged() Handles rad7.CheckedChanged

        calcbasicwater()

    End Sub

    Private Sub rad8_CheckedChanged() Handles rad8.CheckedChanged

        calcbasicwater()

    End Sub

    ''' <summary>
    ''' The combo text chooses the method: "Less than 15" uses the fixed additions and hides the
    ''' standard deviation controls. The four other listed ranges scale the standard deviation by
    ''' 1.16, 1.08, 1.03 or 1.0 and show those controls. Text matching none of the cases leaves
    ''' targetstrength at its previous value, which is still written to the text box.
    ''' </summary>
    Public Sub calctargetstrength()


        Select Case cbonumberstddevtests.Text
            Case "Less than 15"

                targetstrength = usesimpleadditiontofc()

                lblstandard.Visible = False
                lblstandarddeviation.Visible = False
                nudstandarddeviation.Visible = False


            Case "15-19"

                ' Worked example for "20-24" with minfc 4000 and a standard deviation of 500: the
                ' scaled deviation is 540, giving 4723.6 and 4758.2, so the target is 4758.2.
                targetstrength = calctargetstrengthfromstddev(1.16)

                lblstandard.Visible = True
                lblstandarddeviation.Visible = True
                nudstandarddeviation.Visible = True

            Case "20-24"

                targetstrength = calctargetstrengthfromstddev(1.08)

                lblstandard.Visible = True
                lblstandarddeviation.Visible = True
                nudstandarddeviation.Visible = True

            Case "25-29"

                targetstrength = calctargetstrengthfromstddev(1.03)

                lblstandard.Visible = True
                lblstandarddeviation.Visible = True
                nudstandarddeviation.Visible = True

            Case "30 or more"

                targetstrength = calctargetstrengthfromstddev(1)

                lblstandard.Visible = True
                lblstandarddeviation.Visible = True
                nudstandarddeviation.Visible = True

        End Select

        txttargetstrength.Text = CStr(targetstrength)

    End Sub

    ''' <summary>
    ''' Three bands on minfc: below 3000 adds 1000; 3000 through 5000 inclusive adds 1200; above
    ''' 5000 uses 1.1 times minfc plus 700, e.g. 6000 becomes 7300. Every path assigns a result, so
    ''' the initial 0.0 is always replaced.
    ''' </summary>
    Public Function usesimpleadditiontofc() As Double


        usesimpleadditiontofc = 0.0

        'per ACI211.1, Section 6.2.2.1
        If minfc < 3000 Then
            usesimpleadditiontofc = minfc + 1000
        ElseIf minfc >= 3000 And minfc <= 5000 Then
            usesimpleadditiontofc = minfc + 1200
        Else : usesimpleadditiontofc = 1.1 * minfc + 700
        End If

    End Function

    ''' <summary>
    ''' Computes two candidate strengths from minfc and the scaled standard deviation read live from
    ''' nudstandarddeviation, and returns the larger one. Up to 5000 the second candidate subtracts
    ''' 500. Above 5000 it starts from 0.9 times minfc instead.
    ''' </summary>
    Public Function calctargetstrengthfromstddev(stddevmodificationfactor As Double) As Double

        Dim targetstrength1_ As Double
        Dim targetstrength2_ As Double


        If minfc <= 5000 Then

            targetstrength1_ = minfc + 1.34 * CDbl(nudstandarddeviation.Value) * stddevmodificationfactor
            targetstrength2_ = minfc + (2.33 * CDbl(nudstandarddeviation.Value) * stddevmodificationfactor - 500)

        Else

            targetstrength1_ = minfc + 1.34 * CDbl(nudstandarddeviation.Value) * stddevmodificationfactor
            targetstrength2_ = 0.9 * minfc + 2.33 * CDbl(nudstandarddeviation.Value) * stddevmodificationfactor


        End If

        If targetstrength1_ > targetstrength2_ Then
            calctargetstrengthfromstddev = targetstrength1_
        Else
            calctargetstrengthfromstddev = targetstrength2_
        End If

    End Function

    ''' <summary>
    ''' A new specified strength may change minfc and the water-to-binder cap, so the whole
    ''' calcminfc chain runs.
    ''' </summary>
    Private Sub nudspecifiedstrength_ValueChanged() Handles nudspecifiedstrength.ValueChanged

        calcminfc()

    End Sub

    Private Sub txtminstrength_TextChanged() Handles txtminstrength.TextChanged

        Exit Sub

    End Sub

    ''' <summary>
    ''' The standard deviation affects only the target strength, so minfc is left alone. The three
    ''' remaining steps run in the same order calcminfc uses at its end.
    ''' </summary>
    Private Sub nudstandarddeviation_ValueChanged() Handles nudstandarddeviation.ValueChanged

        calctargetstrength()
        calcwatertocement()
        calccementitiousweights()

    End Sub

    Private Sub nudair_ValueChanged() Handles nudair.ValueChanged

        'when air content changed always recalculate the water to cement ratio and cementitious materials
        'since both instances are influenced by this variable

        calcwatertocement()
        calccementitiousweights()


    End Sub
    ''' <summary>
    ''' Overrides the calculated water-to-binder ratio with the user's value and derives cement from
    ''' adjustedwater divided by that ratio, rounded to a whole number (e.g. 300 / 0.45 = 666.67
    ''' gives 667). The new cement value is stored before calccementitiousweights runs.
    ''' </summary>
    Private Sub nudwtob_ValueChanged() Handles nudwtob.ValueChanged

        'for change in WC ratio value as proposed by the user, calc the volume of cement and all the resultant variables
        minwb = CDbl(nudwtob.Value)
        cement = Math.Round(adjustedwater / minwb)
        txtcement.Text = CStr(cement)

        calccementitiousweights()


    End Sub
    Private Sub nudspecifiedstrength_Leave() Handles nudspecifiedstrength.Leave

        nudspecifiedstrength.Text = nudspecifiedstrength.Text + vbLf

    End Sub

    Private Sub nudstandarddeviation_Leave() Handles nudstandarddeviation.Leave

        nudstandarddeviation.Text = nudstandarddeviation.Text + vbLf

    End Sub

    Private Sub nudair_Leave() Handles nudair.Leave

        nudair.Text = nudair.Text + vbLf

    End Sub

    Private Sub nudwtob_Leave() Handles nudwtob.Leave

        nudwtob.Text = nudwtob.Text + vbLf

    End Sub

    ''' <summary>
    ''' Slump is an input to the basic water curve, so the full water and aggregate recalculation
    ''' runs.
    ''' </summary>
    Private Sub nudslump_ValueChanged() Handles nudslump.ValueChanged

        calcbasicwater()

    End Sub

    Private Sub nudslump_Leave() Handles nudslump.Leave

        nudslump.Text = nudslump.Text + vbLf

    End Sub

    ''' <summary>
    ''' The adjustment sliders and admixture boxes re-run calcwateradjustment alone. Unlike
    ''' calcbasicwater, these handlers do not themselves call calccoarseagg afterwards.
    ''' </summary>
    Private Sub trktypeA_Scroll() Handles trktypeA.Scroll

        calcwateradjustment()

    End Sub

    Private Sub trkmidrange_Scroll() Handles trkmidrange.Scroll

        calcwateradjustment()

    End Sub

    Private Sub trktypeF_Scroll() Handles trktypeF.Scroll

        calcwateradjustment()

    End Sub

    Private Sub trkair_Scroll() Handles trkair.Scroll

        calcwateradjustment()

    End Sub

    Private Sub trkaggshape_Scroll() Handles trkaggshape.Scroll

        calcwateradjustment()

    End Sub

    Private Sub trkgrading_Scroll() Handles trkgrading.Scroll

        calcwateradjustment()

    End Sub

    Private Sub trkmineral_Scroll() Handles trkmineral.Scroll

        calcwateradjustment()

    End Sub

    Private Sub trkother_Scroll() Handles trkother.Scroll

        calcwateradjustment()

    End Sub

    Private Sub chktypeA_CheckedChanged() Handles chktypeA.CheckedChanged

        calcwateradjustment()

    End Sub

    Private Sub chkmidrange_CheckedChanged() Handles chkmidrange.CheckedChanged

        calcwateradjustment()

    End Sub

    Private Sub chktypeF_CheckedChanged() Handles chktypeF.CheckedChanged

        calcwateradjustment()

    End Sub

    ''' <summary>
    ''' Exposure and durability choices can raise minfc and lower the water-to-binder cap, so each
    ''' runs calcminfc.
    ''' </summary>
    Private Sub chklowpermeability_CheckedChanged() Handles chklowpermeability.CheckedChanged

        calcminfc()

    End Sub

    Private Sub chkfreezingthawing_CheckedChanged() Handles chkfreezingthawing.CheckedChanged

        calcminfc()

    End Sub

    Private Sub chkdeicing_CheckedChanged() Handles chkdeicing.CheckedChanged

        calcminfc()

    End Sub

    Private Sub radnegligible_CheckedChanged() Handles radnegligible.CheckedChanged

        calcminfc()

    End Sub

    Private Sub radsevere_CheckedChanged() Handles radsevere.CheckedChanged

        calcminfc()

    End Sub

    Private Sub radmoderate_CheckedChanged() Handles radmoderate.CheckedChanged

        calcminfc()

    End Sub

    Private Sub radverysevere_CheckedChanged() Handles radverysevere.CheckedChanged

        calcminfc()

    End Sub

    ''' <summary>
    ''' Supplementary cementitious amounts re-run only the cementitious weight step; strength and
    ''' water are unaffected.
    ''' </summary>
    Private Sub nudcfa_ValueChanged() Handles nudcfa.ValueChanged

        calccementitiousweights()

    End Sub

    Private Sub nudffa_ValueChanged() Handles nudffa.ValueChanged

        calccementitiousweights()

    End Sub

    Private Sub nudslag_ValueChanged() Handles nudslag.ValueChanged

        calccementitiousweights()

    End Sub

    Private Sub nudsilica_ValueChanged() Handles nudsilica.ValueChanged

        calccementitiousweights()

    End Sub

    Private Sub nuduffa_ValueChanged() Handles nuduffa.ValueChanged

        calccementitiousweights()

    End Sub

    Private Sub nudcfa_Leave() Handles nudcfa.Leave

        nudcfa.Text = nudcfa.Text + vbLf

    End Sub

    Private Sub nudffa_Leave() Handles nudffa.Leave

        nudffa.Text = nudffa.Text + vbLf

    End Sub

    Private Sub nudslag_Leave() Handles nudslag.Leave

        nudslag.Text = nudslag.Text + vbLf

    End Sub

    Private Sub nudsilica_Leave() Handles nudsilica.Leave

        nudsilica.Text = nudsilica.Text + vbLf

    End Sub

    Private Sub nuduffa_Leave() Handles nuduffa.Leave

        nuduffa.Text = nuduffa.Text + vbLf

    End Sub

    ''' <summary>
    ''' Builds the required strength as the largest of the specified strength and the floor of each
    ''' checked condition. Each test only raises minfc, so their order does not matter. For example,
    ''' 3500 specified with freezing-thawing and moderate exposure gives 4500.
    ''' </summary>
    Public Sub calcminfc()

        'determine minimum strength required based on the application 

        minfc = CDbl(nudspecifiedstrength.Value)

        If chklowpermeability.Checked = True And minfc < 4000 Then
            minfc = 4000
        End If

        If chkfreezingthawing.Checked = True And minfc < 4500 Then
            minfc = 4500
        End If

        If chkdeicing.Checked = True And minfc < 5000 Then
            minfc = 5000
        End If

        If radmoderate.Checked = True And minfc < 4000 Then
            minfc = 4000
        End If

        If radsevere.Checked = True And minfc < 4500 Then
            minfc = 4500
        End If

        If radverysevere.Checked = True And minfc < 4500 Then
            minfc = 4500
        End If


        'determine maximum watertocement needed based on durability considerations

        minwbtemp = 1.0

        ' minwbtemp starts at 1.0, and each checked condition can only lower it, so the result is
        ' the smallest cap that applies. Deicing with moderate exposure gives 0.4. With nothing
        ' checked it stays 1.0.
        If chklowpermeability.Checked = True Then

            If minwbtemp > 0.5 Then
                minwbtemp = 0.5
            End If

        End If

        If chkfreezingthawing.Checked = True Then

            If minwbtemp > 0.45 Then
                minwbtemp = 0.45
            End If

        End If

        If chkdeicing.Checked = True Then

            If minwbtemp > 0.4 Then
                minwbtemp = 0.4
            End If

        End If

        If radmoderate.Checked = True Then

            If minwbtemp > 0.5 Then
                minwbtemp = 0.5
            End If

        End If

        If radsevere.Checked = True Then

            If minwbtemp > 0.45 Then
                minwbtemp = 0.45
            End If

        End If

        If radverysevere.Checked = True Then

            If minwbtemp > 0.45 Then
                minwbtemp = 0.45
            End If

        End If

        ' The text box is written before the chain runs. calctargetstrength must follow the minfc
        ' computation above because both of its strength methods read minfc.
        txtminstrength.Text = CStr(minfc)

        calctargetstrength()
        calcwatertocement()
        calccementitiousweights()

    End Sub

    ''' <summary>
    ''' Basic water is a natural-log curve in slump, and each size or gradation picks one of six
    ''' coefficient pairs: 2 and 357; 1.5, 4 and 467; 1, 5, 56 and 57; 0.75, 6 and 67; 0.5 and 7;
    ''' 0.375, 8 and 89. For slump 3 with size 1, 27.411 × ln 3 + 289.41 = 319.52, stored as 319.5.
    ''' </summary>
    Public Sub calcbasicwater()

        'given the slump and maximum aggregate size, determine the basic water content
        Dim lcendslump As Single

        lcendslump = CSng(nudslump.Value)

        ' The tests are independent Ifs, so when several buttons are checked the last one tested
        ' wins. When none is checked, basicwater keeps its previous value.
        If radtwo.Checked = True Then
            basicwater = 27.411 * Math.Log(lcendslump) + 249.41
        End If

        If rad357.Checked = True Then
            basicwater = 27.411 * Math.Log(lcendslump) + 249.41
        End If

        If radonepointfive.Checked = True Then
            basicwater = 27.411 * Math.Log(lcendslump) + 264.41
        End If

        If rad4.Checked = True Then
            basicwater = 27.411 * Math.Log(lcendslump) + 264.41
        End If

        If rad467.Checked = True Then
            basicwater = 27.411 * Math.Log(lcendslump) + 264.41
        End If

        If radone.Checked = True Then
            basicwater = 27.411 * Math.Log(lcendslump) + 289.41
        End If

        If rad5.Checked = True Then
            basicwater = 27.411 * Math.Log(lcendslump) + 289.41
        End If

        If rad56.Checked = True Then
            basicwater = 27.411 * Math.Log(lcendslump) + 289.41
        End If

        If rad57.Checked = True Then
            basicwater = 27.411 * Math.Log(lcendslump) + 289.41
        End If

        If radpoint75.Checked = True Then
            basicwater = 30.618 * Math.Log(lcendslump) + 302.31
        End If

        If rad6.Checked = True Then
            basicwater = 30.618 * Math.Log(lcendslump) + 302.31
        End If

        If rad67.Checked = True Then
            basicwater = 30.618 * Math.Log(lcendslump) + 302.31
        End If

        If radpoint5.Checked = True Then
            basicwater = 34.176 * Math.Log(lcendslump) + 321.45
        End If

        If rad7.Checked = True Then
            basicwater = 34.176 * Math.Log(lcendslump) + 321.45
        End If

        If radpoint375.Checked = True Then
            basicwater = 40.941 * Math.Log(lcendslump) + 333.49
        End If

        If rad8.Checked = True Then
            basicwater = 40.941 * Math.Log(lcendslump) + 333.49
        End If

        If rad89.Checked = True Then
            basicwater = 40.941 * Math.Log(lcendslump) + 333.49
        End If

        ' Rounding to one decimal happens before any adjustment is applied, so the adjustments
        ' start from the rounded figure.
        basicwater = Math.Round(basicwater, 1)

        ' calcwateradjustment runs before calccoarseagg, which reads adjustedwater and the binder
        ' weight fields to size the aggregate volume.
        calcwateradjustment()
        calccoarseagg()

    End Sub

    ''' <summary>
    ''' Two paths: with aggregate optimization off, the work goes entirely to calccoarseaggACI211.
    ''' With it on, the aggregate volume is split by the five percentages in optimizedgradation, and
    ''' the weights, labels, charts and aggregate properties are refreshed.
    ''' </summary>
    Public Sub calccoarseagg()
        'this caluclation aims to determine the coarse and fine aggregate
        'note that the coarse aggregate has components of crushed concrete, gravel, slag, expanded shale and other material
        'note also that the quantity of fine agg is determined and the sand component is differntiate after the moisture calc
        'other material may be gravel, in this procedure grading parameter is considered 20mm-10mm (3/4 - 3/8)


        If chkoptimizeaggregates.Checked = True Then

            ' optimizedgradation is recomputed only when the optimizegradation flag is set, and
            ' the flag is cleared afterwards. Any code that changes a gradation input must set the
            ' flag again, or the previous percentages keep being used.
            If optimizegradation = True Then


                'before calculating either the coarse agg or the fine agg the optimum gradation must be determined.  This
                'occurs in 1 of 3 ways.  1) assumption of the power law gradation equation with coarseness factor as 45 and
                'gradient as 0.5, 2) based on the coarseness factor specified as per Shilstone Method or 3) based on the
                'percent retained on the coarser sieve as per Shilstone Method.  If any of these has changed then the
                'optimum gradation must be recalculated

                If radoptimizecoarseness.Checked = True Then
                    optimizedgradation = calcoptimizecoarseness()
                ElseIf radoptimizepercentretained.Checked = True Then
                    optimizedgradation = calcoptimizepercentretained()
                ElseIf radoptimizepower45.Checked = True Then
                    optimizedgradation = calcoptimizepower45()
                End If

                optimizegradation = False  'no need to reperform this operation until required

            End If


            Dim lm3ofagg As Double

            ' Aggregate volume is the rest of 27 cubic feet after the absolute volumes of water
            ' (specific gravity 1) and each binder (weight over specific gravity times 62.4 lb per
            ' cubic foot) plus air. For example, 300 lb water, 600 lb cement at 3.15 and 6% air
            ' take 4.81 + 3.05 + 1.62 cubic feet, leaving 17.52. An unused binder adds nothing
            ' while its specific gravity is non-zero.
            lm3ofagg = 27 - (adjustedwater / (1 * 62.4) + cementweight / (CDbl(nudsgcement.Value) * 62.4) + _
                cfashweight / (CDbl(nudsgcfa.Value) * 62.4) + ffashweight / (CDbl(nudsgffa.Value) * 62.4) + _
                silicaweight / (CDbl(nudsgsilica.Value) * 62.4) + slagweight / (CDbl(nudsgslag.Value) * 62.4) + _
                uffaweight / (CDbl(nudsguffa.Value) * 62.4) + CDbl((nudair.Value / 100) * 27))

            ' Entries 0 to 2 of optimizedgradation are the coarse fractions and entries 3 and 4
            ' the fine fractions, all in percent. The two volumes add up to lm3ofagg only when the
            ' five percentages total 100.
            coarsevol = lm3ofagg * (optimizedgradation(0) + optimizedgradation(1) + optimizedgradation(2)) / 100
            finevol = lm3ofagg * (optimizedgradation(3) + optimizedgradation(4)) / 100

            ' Each fraction's weight is its share of the volume times column 15 of its
            ' aggregatesieve row (rows 1 to 3 coarse, 4 and 5 fine), used as a specific gravity on
            ' the 62.4 unit weight of water.
            coarseweight = (lm3ofagg * optimizedgradation(0) * (aggregatesieve(1, 15) * 62.4) + _
            lm3ofagg * optimizedgradation(1) * (aggregatesieve(2, 15) * 62.4) + _
            lm3ofagg * optimizedgradation(2) * (aggregatesieve(3, 15) * 62.4)) / 100

            fineweight = (lm3ofagg * (optimizedgradation(3) * aggregatesieve(4, 15) * 62.4) + _
            lm3ofagg * (optimizedgradation(4) * aggregatesieve(5, 15) * 62.4)) / 100

            ' The sieve tables are reloaded only after both aggregate weights are set, so they
            ' reflect the new split.
            reloadsievecoarsedata()
            reloadsievefinedata()

            ' Labels show the stored weights rounded to one decimal, without the unit factor
            ' applied on transfer.
            lblcementweight2.Text = CStr(Math.Round(cementweight, 1))
            lblwaterweight2.Text = CStr(Math.Round(adjustedwater, 1))
            lblcashweight2.Text = CStr(Math.Round(cfashweight, 1))
            lblfashweight2.Text = CStr(Math.Round(ffashweight, 1))
            lblslagweight2.Text = CStr(Math.Round(slagweight, 1))
            lblsilicaweight2.Text = CStr(Math.Round(silicaweight, 1))
            lbluffaweight2.Text = CStr(Math.Round(uffaweight, 1))
            lblcoarseweight2.Text = CStr(Math.Round(coarseweight, 1))
            lblfineweight2.Text = CStr(Math.Round(fineweight, 1))


            ' Charts and aggregate properties are refreshed last, after every weight and label has
            ' its new value.
            calcpiechartbyvolume()
            calcpastepiechartbyvolume()
            updateaggregateproperties()

        Else
            calccoarseaggACI211()
        End If

    End Sub

End Class
