' Collects the dimensions and water depth of a partially submerged footing and keeps them in
' public Double fields, each refreshed whenever its text box changes. The soil checkbox sets
' frmshape.surrounded to 5 when checked and 6 when unchecked, both on Enter and on every toggle,
' and hides the 2D/3D choices while checked. Back returns to the shape form and re-selects the
' radio button for frmshape.Choice, and Next moves on to the mixture proportion inputs. While
' programclose is True, closing only hides the form, so the instance reached through formtoc keeps
' its values.
Imports System.ComponentModel
Public Class formpartiallysubmerged
    ''' <summary>
    ''' Each field starts at 0 and holds 0 again whenever checktext returns True for its box.
    ''' </summary>
    Public partsubwidth, partsubdepth, partsublength, partsubwaterdepth As Double

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub formpartiallysubmerged_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The picture is read from a stream kept on frmGeneral every time the form loads.
        imgshape.Image = Image.FromStream(formtoc.frmGeneral.partiallysubmergedfooting)
    End Sub
    Private Sub formpartiallysubmerged_enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Enter
        'This procedure sets the number of sides that are
        'surrounded by soil


        Dim checkedState As Boolean = True
        ' Case 0 matches False, since 0 converts to False, and checkedState matches True, so
        ' unchecked gives 6 sides and checked gives 5; this repeats the checkbox handler so the
        ' count is set even if the box is never toggled.
        Select Case chksoil.Checked
            Case 0
                formtoc.frmshape.surrounded = 6
            Case checkedState
                formtoc.frmshape.surrounded = 5
        End Select

        ' The labels are refreshed on each Enter, so they show whatever unitlength frmGeneral
        ' holds at that moment.
        lblunits1.Text = formtoc.frmGeneral.unitlength
        lblunits2.Text = formtoc.frmGeneral.unitlength
        lblunits3.Text = formtoc.frmGeneral.unitlength
        lblunits4.Text = formtoc.frmGeneral.unitlength
    End Sub

    Private Sub frmpartiallysubmerged_closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Cancelling and hiding keeps this instance alive for later Show calls; when programclose
        ' is False the close goes ahead.
        If formtoc.frmGeneral.programclose = True Then
            e.Cancel = True
            formtoc.frmpartiallysubmerged.Hide()
        End If
    End Sub

    Private Sub cmdback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdback.Click
        Dim F As Integer

        ' Choice is read from frmshape, and the radio button it maps to is checked again after
        ' that form is shown; 15 maps to rectangularcolumn just as 1 does, and any value outside 1
        ' to 15 leaves every button as it was.
        F = formtoc.frmshape.Choice
        formtoc.frmshape.Show()
        Me.Hide()
        Select Case F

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
                formtoc.frmshape.rectangularcolumn.Checked = True
        End Select

    End Sub

    Private Sub cmdnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdnext.Click
        formtoc.frmmixtureproportioninputs.Show()
        formtoc.frmpartiallysubmerged.Hide()
    End Sub

    Private Sub txtwidth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtwidth.TextChanged
        ' A True result from checktext stores 0; otherwise the text is converted to Double, so
        ' "12.5" gives 12.5.
        If formtoc.frmGeneral.checktext(txtwidth.Text) Then
            partsubwidth = 0
        Else
            partsubwidth = txtwidth.Text
        End If
    End Sub

    Private Sub txtdepth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdepth.TextChanged
        If formtoc.frmGeneral.checktext(txtdepth.Text) Then
            partsubdepth = 0
        Else
            partsubdepth = txtdepth.Text
        End If
    End Sub

    Private Sub txtwaterdepth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtwaterdepth.TextChanged
        ' Water depth follows the same rule as the other dimensions.
        If formtoc.frmGeneral.checktext(txtwaterdepth.Text) Then
            partsubwaterdepth = 0
        Else
            partsubwaterdepth = txtwaterdepth.Text
        End If
    End Sub

    Private Sub txtlength_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlength.TextChanged
        If formtoc.frmGeneral.checktext(txtlength.Text) Then
            partsublength = 0
        Else
            partsublength = txtlength.Text
        End If
    End Sub


    Private Sub chksoil_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chksoil.CheckedChanged
        'This procedure provides 5 as the number of sides surrounded by
        'soil and allows the user to choose either 2D or 3D analysis
        Dim checkedState As Boolean = True

        ' Checking the box hides both analysis buttons and sets 5 sides; unchecking shows them
        ' again and sets 6.
        Select Case chksoil.Checked
            Case 0
                rad2danalysis.Visible = True
                rad3danalysis.Visible = True
                formtoc.frmshape.surrounded = 6
            Case checkedState
                rad2danalysis.Visible = False
                rad3danalysis.Visible = False
                formtoc.frmshape.surrounded = 5
        End Select
    End Sub

End Class
