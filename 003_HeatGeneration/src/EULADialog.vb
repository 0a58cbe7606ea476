''' <summary>
''' Accept/decline EULA dialog: I ACCEPT returns OK, while I DO NOT ACCEPT or Esc returns Cancel,
''' since CancelButton is Cancel_Button.
''' </summary>
Public Class EULADialog

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub EULADialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Best way to load the EULA from this assembly no matter what the final
        ' output filename is...

        Dim BaseManifestResourceNames() As String ' shared resources available

        ' now find EULA...(rtx format)
        Dim strings() As String = Split(" . ", ".") ' will hold 
        Dim result2 As String ' manifest resource names in String form
        BaseManifestResourceNames = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceNames()
        For Each result2 In BaseManifestResourceNames

            Try
                ' this code simply finds the file of interst (EULA) without 
                ' knowing its internal name
                strings = Split(result2, ".")

            Catch ex As NullReferenceException
            Finally
                ' strings starts as a two-element array, and if Split throws it keeps the previous
                ' name's parts, so this check still runs on every pass.
                If strings(1) = "License Agreement" Then
                    ' at last, we have found EULA!
                    rtxtEULA.LoadFile(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(result2), RichTextBoxStreamType.RichText)
                End If
            End Try

        Next

    End Sub

End Class
