' Collects the size of a rectangular footing and an optional seal slab, and the choices for how
' the footing is surrounded and analysed. Text boxes and numeric spinners both write into the same
' public dimension fields, so whichever control changed last sets the stored value. The spinners
' also enforce nesting: the footing length cannot go below the footing width, and the seal slab
' must be larger than the footing. The soil and submerged check boxes are turned into a single
' code in frmshape.surrounded. The form is hidden rather than destroyed, so its state survives
' moving between screens.
Imports System.ComponentModel

Public Class formrectangularfooting

    ''' <summary>
    ''' Dimension fields are written by both the txt and nud handlers and read by other forms; a
    ''' blank or rejected text entry stores 0.
    ''' </summary>
    Public rectfootwidth As Double
    Public rectfootdepth As Double
    Public rectfootlength As Double
    Public rectsealfootwidth As Double
    Public rectsealfootdepth As Double
    Public rectsealfootlength As Double

    Private Sub frmrectangularfooting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The picture comes from a stream held on frmGeneral, so that stream must be loaded before
        ' this form first loads.
        imgshape.Image = Image.FromStream(frmGeneral.rectangularfooting)
    End Sub

    ''' <summary>
    ''' Recomputes the surrounded code each time the form is entered, so the code is correct even if
    ''' the check boxes did not change since the last visit. The codes are 7 for neither box, 2 for
    ''' soil only, 4 for submerged only and 3 for both.
    ''' </summary>
    Private Sub frmrectangularfooting_enter(sender As Object, e As EventArgs) Handles MyBase.Enter
        If chksubmerged.Checked = False Then
            If chksoil.Checked = False Then
                frmshape.surrounded = 7
            Else
                frmshape.surrounded = 2
            End If
        Else
            If chksoil.Checked = False Then
                frmshape.surrounded = 4
            Else
                frmshape.surrounded = 3
            End If
        End If
        lblunits1.Text = frmGeneral.unitlength
        lblunits2.Text = frmGeneral.unitlength
        lblunit3.Text = frmGeneral.unitlength
    End Sub

    Private Sub cmdback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdback.Click
        ' Choice is read before frmshape is shown. The matching radio button is then checked, so
        ' the shape screen reopens with the same selection. Choice 15 selects the same button as
        ' 1, and values outside 1 to 15 leave the selection as it is.
        Dim shapechoice As Integer = frmshape.Choice
        frmshape.Show()
        Me.Hide()
        Select Case shapechoice
            Case 1
                frmshape.rectangularcolumn.Checked = True
            Case 2
                frmshape.rectangularfooting.Checked = True
            Case 3
                frmshape.partiallysubmerged.Checked = True
            Case 4
                frmshape.rectanglecap.Checked = True
            Case 5
                frmshape.tshapecap.Checked = True
            Case 6
                frmshape.circularcolumn.Checked = True
            Case 7
                frmshape.radprecastpanel.Checked = True
            Case 8
                frmshape.radpandeck.Checked = True
            Case 9
                frmshape.raddeckwoodforms.Checked = True
            Case 10
                frmshape.raddeckuserdefined.Checked = True
            Case 11
                frmshape.radboxbeam.Checked = True
            Case 12
                frmshape.radtypeIV.Checked = True
            Case 13
                frmshape.radU40.Checked = True
            Case 14
                frmshape.radU54.Checked = True
            Case 15
                frmshape.rectangularcolumn.Checked = True
        End Select
    End Sub

    Private Sub frmrectangularfooting_closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' While programclose is true, closing is cancelled and the form is only hidden, so its
        ' entered values stay available.
        If (frmGeneral.programclose = True) Then
            e.Cancel = True
            frmrectangularfooting.Hide()
        End If
    End Sub

    Private Sub cmdnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdnext.Click
        frmmixtureproportioninputs.Show()
        Me.Hide()
    End Sub

    Private Sub txtwidth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtwidth.TextChanged
        ' When checktext returns True the field falls back to 0. Otherwise the text is converted
        ' implicitly to Double.
        If frmGeneral.checktext(txtwidth.Text) = True Then
            rectfootwidth = 0
        Else
            rectfootwidth = txtwidth.Text
        End If
    End Sub

    Private Sub txtdepth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdepth.TextChanged
        If frmGeneral.checktext(txtdepth.Text) = True Then
            rectfootdepth = 0
        Else
            rectfootdepth = txtdepth.Text
        End If
    End Sub

    ''' <summary>
    ''' Applies the same four-way mapping as the enter handler, keyed on the submerged box first.
    ''' </summary>
    Private Sub chksubmerged_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chksubmerged.CheckedChanged
        If chksubmerged.Checked = False Then
            If chksoil.Checked = False Then
                frmshape.surrounded = 7
            Else
                frmshape.surrounded = 2
            End If
        Else
            If chksoil.Checked = False Then
                frmshape.surrounded = 4
            Else
                frmshape.surrounded = 3
            End If
        End If
    End Sub

    Private Sub chksoil_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chksoil.CheckedChanged
        ' The result uses the same codes as the enter handler. Checked hides the analysis choices.
        ' Unchecked shows them.
        If chksoil.Checked = False Then
            rad1danalysis.Visible = True
            rad2danalysis.Visible = True
            rad3danalysis.Visible = True
            If chksubmerged.Checked = False Then
                frmshape.surrounded = 7
            Else
                frmshape.surrounded = 4
            End If
        Else
            rad1danalysis.Visible = False
            rad2danalysis.Visible = False
            rad3danalysis.Visible = False
            If chksubmerged.Checked = False Then
                frmshape.surrounded = 2
            Else
                frmshape.surrounded = 3
            End If
        End If
    End Sub

    Private Sub txtlength_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlength.TextChanged
        If frmGeneral.checktext(txtlength.Text) = True Then
            rectfootlength = 0
        Else
            rectfootlength = txtlength.Text
        End If
    End Sub

    ''' <summary>
    ''' When the 1D analysis is chosen the soil and submerged options are hidden, but their checked
    ''' state and the surrounded code stay as they were.
    ''' </summary>
    Private Sub rad1danalysis_CheckedChanged(sender As Object, e As EventArgs) Handles rad1danalysis.CheckedChanged
        If rad1danalysis.Checked = True Then
            chksoil.Visible = False
            chksubmerged.Visible = False
        Else
            chksoil.Visible = True
            chksubmerged.Visible = True
        End If
    End Sub

    Private Sub chksealslab_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chksealslab.CheckedChanged
        ' Adding a seal slab removes the 3D option. If 3D was selected, 2D is checked first so
        ' that a hidden option is never the active one. Unchecking the box shows 3D again but does
        ' not restore the earlier selection.
        If chksealslab.Checked = True Then
            frasealslab.Visible = True
            If rad3danalysis.Checked = True Then
                rad2danalysis.Checked = True
            End If
            lblsides.Visible = False
            chksoil.Visible = False
            chksubmerged.Visible = False
            rad3danalysis.Visible = False
            ' This also shows the seal hydration inputs on the material inputs form, so that form
            ' mirrors this check box.
            frmmaterialinputs.frasealhydrationparameters.Visible = True
            chksealslabunderwater.Visible = True
        Else
            frasealslab.Visible = False
            lblsides.Visible = True
            chksoil.Visible = True
            chksubmerged.Visible = True
            rad3danalysis.Visible = True
            frmmaterialinputs.frasealhydrationparameters.Visible = False
            chksealslabunderwater.Visible = False
        End If
    End Sub

    Private Sub txtsealwidth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsealwidth.TextChanged
        If frmGeneral.checktext(txtsealwidth.Text) = True Then
            rectsealfootwidth = 0
        Else
            rectsealfootwidth = txtsealwidth.Text
        End If

    End Sub

    Private Sub txtseallength_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtseallength.TextChanged
        If frmGeneral.checktext(txtseallength.Text) = True Then
            rectsealfootlength = 0
        Else
            rectsealfootlength = txtseallength.Text
        End If

    End Sub

    Private Sub txtsealdepth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsealdepth.TextChanged
        If frmGeneral.checktext(txtsealdepth.Text) = True Then
            rectsealfootdepth = 0
        Else
            rectsealfootdepth = txtsealdepth.Text
        End If

    End Sub

    Private Sub nudwidth_ValueChanged(sender As Object, e As EventArgs) Handles nudwidth.ValueChanged
        ' Setting a NumericUpDown Minimum above its current Value raises the Value to the new
        ' Minimum, which fires the dependent handler. For example, setting the width to 10 makes
        ' the length at least 10 and the seal width at least 11. The seal width of 11 then makes
        ' the seal length at least 11.
        rectfootwidth = nudwidth.Value
        nudlength.Minimum = rectfootwidth
        nudsealwidth.Minimum = rectfootwidth + 1
    End Sub

    Private Sub nudlength_ValueChanged(sender As Object, e As EventArgs) Handles nudlength.ValueChanged
        rectfootlength = nudlength.Value
        ' nudseallength.Minimum is also written by the seal width handler, so the most recent
        ' write wins. For example, with a seal width of 12, changing the length to 15 raises the
        ' minimum to 15. A later seal width change to 13 then lowers that minimum to 13, which is
        ' below the footing length.
        nudseallength.Minimum = rectfootlength
    End Sub

    Private Sub nuddepth_ValueChanged(sender As Object, e As EventArgs) Handles nuddepth.ValueChanged
        ' Depths have no cross-limits; only width and length are chained.
        rectfootdepth = nuddepth.Value
    End Sub

    Private Sub nudsealwidth_ValueChanged(sender As Object, e As EventArgs) Handles nudsealwidth.ValueChanged
        rectsealfootwidth = nudsealwidth.Value
        ' Keeps the seal slab's length at least its width, the same rule applied to the footing by
        ' nudwidth.
        nudseallength.Minimum = rectsealfootwidth
    End Sub

    Private Sub nudseallength_ValueChanged(sender As Object, e As EventArgs) Handles nudseallength.ValueChanged
        rectsealfootlength = nudseallength.Value
    End Sub

    Private Sub nudsealdepth_ValueChanged(sender As Object, e As EventArgs) Handles nudsealdepth.ValueChanged
        rectsealfootdepth = nudsealdepth.Value
    End Sub

    Private Sub chksealslabunderwater_CheckedChanged(sender As Object, e As EventArgs) Handles chksealslabunderwater.CheckedChanged
    End Sub
End Class
