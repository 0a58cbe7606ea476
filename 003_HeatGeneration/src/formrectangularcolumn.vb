''' <summary>
''' Gathers the width and depth of a rectangular column and whether it is submerged, keeping the
''' dimensions in public fields and writing the submerged state into formtoc.frmshape.surrounded.
''' Navigation goes through the shared form instances on formtoc. Back returns to the shape form and
''' re-selects its previous choice, and Next shows the mixture proportion inputs. When programclose
''' is set, closing hides the form instead of destroying it.
''' </summary>
Public Class formrectangularcolumn
    Public rectcolwidth As Double
    Public rectcoldepth As Double

    Private Sub frmrectangularcolumn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The picture is rebuilt from the stream held in frmGeneral.rectangularcolumn each time
        ' the form loads.
        imgshape.Image = Image.FromStream(formtoc.frmGeneral.rectangularcolumn)

    End Sub

    Private Sub frmrectangularcolumn_enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        'force the submerged check to be called
        If chksubmerged.Checked = False Then
            ' CheckedChanged fires only when the box changes, so the flag is also pushed here on
            ' entry; unchecked gives 0 and checked gives 1.
            formtoc.frmshape.surrounded = 0
        Else
            formtoc.frmshape.surrounded = 1
        End If

        lblunits1.Text = formtoc.frmGeneral.unitlength
        lblunits2.Text = formtoc.frmGeneral.unitlength
    End Sub

    Private Sub frmrectangularcolumn_closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Cancelling and hiding keeps this formtoc instance alive, so its entered values survive
        ' for later reuse.
        If formtoc.frmGeneral.programclose = True Then
            e.Cancel = True
            formtoc.frmrectangularcolumn.Hide()
        End If
    End Sub

    Private Sub cmdback_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdback.Click
        Dim shapechoice As Integer
        ' Each Choice value re-checks its matching radio button. Choice 15 maps to
        ' rectangularcolumn, the same as 1, and a value outside 1 to 15 leaves every button
        ' untouched.
        shapechoice = formtoc.frmshape.Choice
        formtoc.frmshape.Show()
        Me.Hide()
        Select Case shapechoice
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

    Private Sub cmdnext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdnext.Click
        formtoc.frmmixtureproportioninputs.Show()
        Me.Hide()
    End Sub

    Private Sub txtwidth_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtwidth.TextChanged
        ' When checktext returns True the width becomes 0; otherwise CDbl converts the text, so
        ' "12.5" gives 12.5.
        If formtoc.frmGeneral.checktext(txtwidth.Text) Then
            rectcolwidth = 0
        Else
            rectcolwidth = CDbl(txtwidth.Text)
        End If
    End Sub

    Private Sub txtdepth_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdepth.TextChanged
        ' Depth follows the same rule as width.
        If formtoc.frmGeneral.checktext(txtdepth.Text) Then
            rectcoldepth = 0
        Else
            rectcoldepth = CDbl(txtdepth.Text)
        End If
    End Sub

    Private Sub chksubmerged_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chksubmerged.CheckedChanged
        ' This uses the same 0/1 mapping as the Enter handler, so both paths leave surrounded in
        ' the same state.
        If chksubmerged.Checked = False Then
            formtoc.frmshape.surrounded = 0
        Else
            formtoc.frmshape.surrounded = 1
        End If
    End Sub
End Class
