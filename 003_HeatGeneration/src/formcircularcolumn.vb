''' <summary>
''' Collects the diameter and the submerged flag for a circular column. The flag goes into
''' frmshape.surrounded both on entry and on each checkbox change. Back reopens the shape form with
''' its earlier choice re-selected, and Next goes to the mixture proportion inputs. While
''' frmGeneral.programclose is set, closing only hides the form.
''' </summary>
Public Class formcircularcolumn
    ''' <summary>
    ''' Diameter in the units shown by lblunits1. It is set to 0 whenever checktext flags the
    ''' textbox text, so other forms read 0 rather than stale text.
    ''' </summary>
    Public circcolumndiameter As Double

    Private Sub formcircularcolumn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.imgshape.Image = Image.FromStream(formtoc.frmGeneral.circularcolumn)
    End Sub


    ''' <summary>
    ''' Copies the checkbox into surrounded on each entry, because CheckedChanged fires only when
    ''' the box changes and surrounded is shared.
    ''' </summary>
    Private Sub formcircularcolumn_enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter
        If chksubmerged.Checked = False Then
            formtoc.frmshape.surrounded = 0
        Else
            formtoc.frmshape.surrounded = 1
        End If
        Me.lblunits1.Text = formtoc.frmGeneral.unitlength
    End Sub

    Private Sub frmcircularcolumn_closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' With programclose set, the close is cancelled and the form is hidden, so the formtoc
        ' instance stays available.
        If formtoc.frmGeneral.programclose Then
            e.Cancel = True
            formtoc.frmcircularcolumn.Hide()
        End If
    End Sub

    Private Sub cmdback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdback.Click
        Dim ii As Integer
        ' Choice maps to a shape radio button. 15 re-selects rectangularcolumn like 1, and any
        ' other value outside 1 to 15 checks nothing here.
        ii = formtoc.frmshape.Choice
        formtoc.frmshape.Show()
        Me.Hide()
        Select Case ii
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
        formtoc.frmcircularcolumn.Hide()
    End Sub


    Private Sub txtdiameter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdiameter.TextChanged
        If formtoc.frmGeneral.checktext(Me.txtdiameter.Text) Then
            circcolumndiameter = 0
        Else
            ' The text is converted implicitly to Double, so "1.5" stores 1.5.
            circcolumndiameter = Me.txtdiameter.Text
        End If
    End Sub

    Private Sub chksubmerged_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chksubmerged.CheckedChanged
        ' Unchecked stores 0 and checked stores 1 in surrounded.
        If chksubmerged.Checked = False Then
            formtoc.frmshape.surrounded = 0
        Else
            formtoc.frmshape.surrounded = 1
        End If
    End Sub

End Class
