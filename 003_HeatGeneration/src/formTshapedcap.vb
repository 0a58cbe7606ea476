''' <summary>
''' Keeps four public Double dimensions in step with four text boxes: every text change re-parses
''' its box, and an entry that frmGeneral.checktext flags becomes 0. Other code can read these
''' fields at any time, so they always hold the last accepted values. On entry, the form copies the
''' unit label from frmGeneral into each unit caption, and on load it shows a picture read from a
''' shared stream. Back returns to frmshape and re-checks the option that frmshape.Choice records.
''' Next moves on to frmmixtureproportioninputs, and while frmGeneral.programclose is True, closing
''' only hides the form.
''' </summary>
Public Class formTshapedcap
    Public Tshapewidth As Double
    Public Tshapeheight As Double
    Public Tshapeseatheight As Double
    Public Tshapetopwidth As Double

    ''' <summary>
    ''' The unit text is read again each time the form is entered, so a unit change made elsewhere
    ''' shows up on return.
    ''' </summary>
    Private Sub formTshapedcap_enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        lblunits1.Text = frmGeneral.unitlength
        lblunits2.Text = frmGeneral.unitlength
        lblunits3.Text = frmGeneral.unitlength
        lblunits4.Text = frmGeneral.unitlength
    End Sub


    'Decide what happens when user closes the form
    Private Sub frmTshapedcap_closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If frmGeneral.programclose = True Then
            ' The integer 1 converts to True, so the close is cancelled and the form stays alive,
            ' hidden, with its entered values. When programclose is False, the close goes ahead.
            e.Cancel = 1
            frmTshapedcap.Hide()
        Else
        End If
    End Sub

    Private Sub formTshapedcap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The image is read from the current position of the shared frmGeneral.tbentcap stream.
        imgshape.Image = Image.FromStream(frmGeneral.tbentcap)
    End Sub

    Private Sub cmdback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdback.Click
        Dim choice As Integer
        choice = frmshape.Choice
        frmshape.Show()
        Me.Hide()
        ' Each value from 1 to 15 re-checks one option on frmshape, so the earlier choice still
        ' shows after going back. Any other value checks nothing.
        Select Case choice
            Case 1
                frmshape.rectangularcolumn.Checked = 1
            Case 2
                frmshape.rectangularfooting.Checked = 1
            Case 3
                frmshape.partiallysubmerged.Checked = 1
            Case 4
                frmshape.rectanglecap.Checked = 1
            Case 5
                frmshape.tshapecap.Checked = 1
            Case 6
                frmshape.circularcolumn.Checked = 1
            Case 7
                frmshape.radprecastpanel.Checked = 1
            Case 8
                frmshape.radpandeck.Checked = 1
            Case 9
                frmshape.raddeckwoodforms.Checked = 1
            Case 10
                frmshape.raddeckuserdefined.Checked = 1
            Case 11
                frmshape.radboxbeam.Checked = 1
            Case 12
                frmshape.radtypeIV.Checked = 1
            Case 13
                frmshape.radU40.Checked = 1
            Case 14
                frmshape.radU54.Checked = 1
            ' Choice 15 checks the same option as choice 1.
            Case 15
                frmshape.rectangularcolumn.Checked = 1
        End Select
    End Sub

    Private Sub cmdnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdnext.Click
        'and go to formmixtureproportioninputs
        frmmixtureproportioninputs.Show()
        ' The form is hidden, not closed, so its fields stay readable by the later forms.
        frmTshapedcap.Hide()
    End Sub

    Private Sub txtwidth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtwidth.TextChanged
        ' When checktext returns True, the text is not converted and the width becomes 0. An empty
        ' or rejected box therefore never leaves a stale number behind.
        If frmGeneral.checktext(txtwidth.Text) = True Then
            Tshapewidth = 0
        Else
            ' The implicit String-to-Double conversion makes "12.5" give 12.5.
            Tshapewidth = txtwidth.Text
        End If
    End Sub

    Private Sub txtdepth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdepth.TextChanged
        If frmGeneral.checktext(txtdepth.Text) = True Then
            Tshapeheight = 0
        Else
            Tshapeheight = txtdepth.Text
        End If
    End Sub

    Private Sub txttopwidth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttopwidth.TextChanged
        If frmGeneral.checktext(txttopwidth.Text) = True Then
            Tshapetopwidth = 0
        Else
            Tshapetopwidth = txttopwidth.Text
        End If
    End Sub

    Private Sub txtseatheight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtseatheight.TextChanged
        If frmGeneral.checktext(txtseatheight.Text) = True Then
            Tshapeseatheight = 0
        Else
            Tshapeseatheight = txtseatheight.Text
        End If
    End Sub
End Class
