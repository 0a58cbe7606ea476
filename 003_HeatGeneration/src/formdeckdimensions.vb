''' <summary>
''' Steps the user through the deck dimensions page of a wizard: the Next and Back buttons move
''' between this page, the mixture proportion page and the shape page, and other handlers show or
''' hide deck controls on this form and on the corrosion inputs and mixture proportion forms. All
''' state is shared through the form instances held by formtoc: the shape choice on frmshape, the
''' member type on frmmembertype, and the unit type and close flag on frmGeneral. The precast panel
''' box and the number of steel mats decide which bottom-cover, bottom-mat and panel controls
''' appear. A deck thickness change re-runs the corrosion form's interval depth handler. Unit labels
''' are set from frmGeneral.unittype when the form is entered.
''' </summary>
Public Class formdeckdimensions

    Private Sub cmdnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdnext.Click
        ' The shared mixture form instance is shown and this one only hidden, so values typed on
        ' either form stay on those objects for later pages.
        formtoc.frmmixtureproportioninputs.Show()
        Me.Hide()
    End Sub

    Private Sub cmdback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdback.Click
        Dim choice As Integer

        ' The shape choice is read from frmshape, and the Select below checks the radio button
        ' that matches it again. A value outside 1 to 15 leaves every radio button as it is.
        choice = formtoc.frmshape.Choice

        formtoc.frmshape.Show()

        Me.Hide()

        'make sure the choice is correct in case the back button was used
        Select Case choice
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
            Case 7
                formtoc.frmshape.radprecastpanel.Checked = True
            Case 8
                formtoc.frmshape.radpandeck.Checked = True
            Case 9
                formtoc.frmshape.raddeckwoodforms.Checked = True
            Case 10
                formtoc.frmshape.raddeckuserdefined.Checked = True
            Case 11
                formtoc.frmshape.radboxbeam.Checked = True
            Case 12
                formtoc.frmshape.radtypeIV.Checked = True
            Case 13
                formtoc.frmshape.radU40.Checked = True
            Case 14
                formtoc.frmshape.radU54.Checked = True
            Case 15
                ' Choice 15 checks the same button as choice 1.
                formtoc.frmshape.rectangularcolumn.Checked = True
        End Select

    End Sub

    Private Sub frmdeckdimensions_closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' When programclose is True the close is cancelled and the form is hidden, so formtoc
        ' keeps a usable instance. Otherwise the close goes ahead.
        If formtoc.frmGeneral.programclose = True Then
            e.Cancel = True
            Me.Hide()
        End If

    End Sub

    Private Sub chkprecastpanel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkprecastpanel.CheckedChanged
        ' The panel controls appear only when the box is checked and the shape choice is 7
        ' (precast panel) or 10 (user-defined deck). Every other case, including a checked box
        ' with another shape, falls to Else and hides them.
        If chkprecastpanel.Checked = True And (formtoc.frmshape.Choice = 7 Or formtoc.frmshape.Choice = 10) Then
            'user checks precast panel

            'bottom concrete cover
            formtoc.frmcorrosioninputs.frapaneldiffusion.Visible = True

            formtoc.frmcorrosioninputs.lblbottomD.Visible = True
            formtoc.frmcorrosioninputs.lblbottomm.Visible = True
            formtoc.frmcorrosioninputs.lblbottomDunits.Visible = True
            lblpanelthickness.Visible = True
            lblpanelthicknessunits.Visible = True
            formtoc.frmcorrosioninputs.nudbottomD.Visible = True
            formtoc.frmcorrosioninputs.nudbottomm.Visible = True
            nudprecastpanelthickness.Visible = True

            formtoc.frmmixtureproportioninputs.cmdpanelprops.Visible = True

            'chloride penetration for the bottom cover concrete
            formtoc.frmcorrosioninputs.chkmanualprecastpaneldiffusion.Visible = True
            formtoc.frmcorrosioninputs.lblprecastage.Visible = True
            formtoc.frmcorrosioninputs.lblprecastageunits.Visible = True
            formtoc.frmcorrosioninputs.nudprecastage.Visible = True

            'assign the value of the threshold chloride content
            If formtoc.frmcorrosioninputs.cbotypebottommatsteel.Text <> "" And formtoc.frmcorrosioninputs.getsteelClthresshold(formtoc.frmcorrosioninputs.cbotypebottommatsteel.Text, 0, False) <> 0 Then
                formtoc.frmcorrosioninputs.nudbottomClthresshold.Value = formtoc.frmcorrosioninputs.getsteelClthresshold(formtoc.frmcorrosioninputs.cbotypebottommatsteel.Text, 0, False)
            End If
        Else
            'user wants to uncheck precast panel

            formtoc.frmcorrosioninputs.frapaneldiffusion.Visible = False

            'bottom concrete cover
            formtoc.frmcorrosioninputs.lblbottomD.Visible = False
            formtoc.frmcorrosioninputs.lblbottomm.Visible = False
            formtoc.frmcorrosioninputs.lblbottomDunits.Visible = False
            lblpanelthickness.Visible = False
            lblpanelthicknessunits.Visible = False
            formtoc.frmcorrosioninputs.nudbottomD.Visible = False
            formtoc.frmcorrosioninputs.nudbottomm.Visible = False
            nudprecastpanelthickness.Visible = False

            formtoc.frmmixtureproportioninputs.cmdpanelprops.Visible = False

            'chloride penetration for the bottom cover concrete
            formtoc.frmcorrosioninputs.chkmanualprecastpaneldiffusion.Visible = False
            formtoc.frmcorrosioninputs.lblprecastage.Visible = False
            formtoc.frmcorrosioninputs.lblprecastageunits.Visible = False
            formtoc.frmcorrosioninputs.nudprecastage.Visible = False

            ' With no bottom steel type selected, or with manual thresholds, the threshold is left
            ' as it is.
            If formtoc.frmcorrosioninputs.cbotypebottommatsteel.Text <> "" And formtoc.frmcorrosioninputs.chkmanualClthresshold.Checked = False Then
                ' Amine and ester inhibitors use the lookup with dose 0 and True. CNI passes the
                ' dose rounded by CInt, which rounds halves to even, so 2.5 becomes 2. With
                ' neither button checked, the threshold is left unchanged.
                If formtoc.frmcorrosioninputs.radaminesandesters.Checked = True Then
                    formtoc.frmcorrosioninputs.nudbottomClthresshold.Value = formtoc.frmcorrosioninputs.getsteelClthresshold(formtoc.frmcorrosioninputs.cbotypebottommatsteel.Text, 0, True)
                ElseIf formtoc.frmcorrosioninputs.radCNI.Checked = True Then
                    formtoc.frmcorrosioninputs.nudbottomClthresshold.Value = formtoc.frmcorrosioninputs.getsteelClthresshold(formtoc.frmcorrosioninputs.cbotypebottommatsteel.Text, CInt(formtoc.frmcorrosioninputs.nudCNIdose.Value), False)
                End If
            End If
        End If
    End Sub
    Private Sub nudnummatssteel_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudnummatssteel.ValueChanged
        ' One mat hides all bottom-mat controls. Two mats show them only when membertypeid is 2.
        ' Two mats with another member type, or any other count, changes nothing, so the controls
        ' keep their last visibility.
        Dim upanel As Decimal = Me.nudnummatssteel.Value

        Select Case upanel
            Case 1
                'there is only one mat of steel, therefore hide the stuff regarding the bottom mat of steel

                formtoc.frmcorrosioninputs.lbltypebottommatsteel.Visible = False
                formtoc.frmcorrosioninputs.cbotypebottommatsteel.Visible = False
                formtoc.frmcorrosioninputs.nudbottomClthresshold.Visible = False
                formtoc.frmcorrosioninputs.lblbottomClthresshold.Visible = False
                formtoc.frmcorrosioninputs.lblbottomClthressholdunits.Visible = False
                lblbottommatcover.Visible = False
                lblbottommatsteelcoverunits.Visible = False
                nudbottommatcover.Visible = False

            Case 2
                'check if this is a slab or beam
                If formtoc.frmmembertype.membertypeid = 2 Then
                    formtoc.frmcorrosioninputs.lbltypebottommatsteel.Visible = True
                    formtoc.frmcorrosioninputs.cbotypebottommatsteel.Visible = True
                    formtoc.frmcorrosioninputs.nudbottomClthresshold.Visible = True
                    formtoc.frmcorrosioninputs.lblbottomClthresshold.Visible = True
                    formtoc.frmcorrosioninputs.lblbottomClthressholdunits.Visible = True
                    lblbottommatcover.Visible = True
                    lblbottommatsteelcoverunits.Visible = True
                    nudbottommatcover.Visible = True

                End If


        End Select

    End Sub

    Private Sub nuddeckthickness_ValueChanged(sender As Object, e As EventArgs) Handles nuddeckthickness.ValueChanged
        ' The initial chloride profile runs to the deck bottom, so it is laid out again, as for a new interval.
        formtoc.frmcorrosioninputs.nudintervaldepth_ValueChanged(sender, e)
    End Sub

    Private Sub formdeckdimensions_Enter(sender As Object, e As EventArgs) Handles Me.Enter
        ' Only unittype 1 gives inches, and any other value gives mm. Only the label text changes
        ' here: the numeric values in the boxes are not converted.
        If formtoc.frmGeneral.unittype = 1 Then


            Me.lbldeckthicknessunits.Text = "inches"

            Me.lblsteelcoverunits.Text = "inches"

            Me.lblbottommatsteelcoverunits.Text = "inches"

            Me.lblpanelthicknessunits.Text = "inches"

        Else

            Me.lbldeckthicknessunits.Text = "mm"

            Me.lblsteelcoverunits.Text = "mm"

            Me.lblbottommatsteelcoverunits.Text = "mm"

            Me.lblpanelthicknessunits.Text = "mm"

        End If
    End Sub
End Class
