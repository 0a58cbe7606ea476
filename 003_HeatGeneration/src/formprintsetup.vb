''' <summary>
''' Stores the user's print choices as six Boolean flags on the shared formtoc.frmGeneral object
''' when OK is clicked, one flag per checkbox, and then closes the dialog. Cancel closes without
''' writing anything, so those flags keep whatever values they already held.
''' </summary>
Public Class formprintsetup

    ''' <summary>
    ''' Every flag is written on each OK, unchecked boxes included, so the six stored values always
    ''' match the dialog's checkboxes afterwards.
    ''' </summary>
    Private Sub cmdok_Click(sender As Object, e As EventArgs) Handles cmdok.Click
        If chkprinttemp.Checked Then
            formtoc.frmGeneral.printtemp = True
        Else
            formtoc.frmGeneral.printtemp = False
        End If
        If chkprintmaturity.Checked Then
            formtoc.frmGeneral.printmaturity = True
        Else
            formtoc.frmGeneral.printmaturity = False
        End If
        If chkprintcompstrength.Checked Then
            formtoc.frmGeneral.printcompstrength = True
        Else
            formtoc.frmGeneral.printcompstrength = False
        End If
        If chkcrackingrisk.Checked Then
            formtoc.frmGeneral.printcrackingrisk = True
        Else
            formtoc.frmGeneral.printcrackingrisk = False
        End If
        If chkthermocouple.Checked Then
            formtoc.frmGeneral.printthermocouple = True
        Else
            formtoc.frmGeneral.printthermocouple = False
        End If
        If chkcorrosion.Checked Then
            formtoc.frmGeneral.printcorrosion = True
        Else
            formtoc.frmGeneral.printcorrosion = False
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' The print flags are left unchanged here.
    ''' </summary>
    Private Sub cmdcancel_Click(sender As Object, e As EventArgs) Handles cmdcancel.Click
        Me.Close()
    End Sub
End Class
