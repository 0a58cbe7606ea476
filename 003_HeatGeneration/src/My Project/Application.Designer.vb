Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' The main window is formtoc. Started with the argument "stress", the program opens the
        ''' stand-alone thermal stress window Main instead.
        ''' </summary>
        Protected Overrides Sub OnCreateMainForm()
            If My.Application.CommandLineArgs.Count > 0 AndAlso My.Application.CommandLineArgs(0).ToLower() = "stress" Then
                Me.MainForm = New Global.HeatGeneration.Main
            Else
                Me.MainForm = Global.HeatGeneration.formtoc
            End If
        End Sub

    End Class

End Namespace
