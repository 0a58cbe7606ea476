' While programclose is set, closing this window is cancelled and formtoc.frmprogress is only
' hidden instead.
Imports System.ComponentModel

Public Class Progress
    Private Sub frmprogress_closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing

        If formtoc.frmGeneral.programclose Then
            e.Cancel = True
            formtoc.frmprogress.Hide()
        End If

    End Sub
End Class
