''' <summary>
''' Shows a license agreement: on load it scans the executing assembly's embedded resource names and
''' loads, as RichText, each one whose second dot-separated segment is "License Agreement"; the OK
''' button just closes the form.
''' </summary>
Public Class formEULA

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub cmdok_Click(sender As System.Object, e As System.EventArgs) Handles cmdok.Click
        Me.Close()
    End Sub

    Private Sub formEULA_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim BaseManifestResourceNames() As String ' shared resources available

        Dim strings() As String = Split(" . ", ".") ' will hold 
        Dim result2 As String 'manifest resource names in String form
        BaseManifestResourceNames = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceNames()
        For Each result2 In BaseManifestResourceNames
            Try
                strings = Split(result2, ".")
            Catch ex As NullReferenceException
            Finally
                ' For example, "App.License Agreement.rtf" splits into "App", "License Agreement"
                ' and "rtf", so segment 1 matches.
                If strings(1) = "License Agreement" Then
                    'at last, we have found EULA!
                    rtxtEULA.LoadFile(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(result2), RichTextBoxStreamType.RichText)

                End If

            End Try

        Next

    End Sub

End Class
