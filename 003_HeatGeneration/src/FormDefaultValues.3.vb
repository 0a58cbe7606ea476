' Part of the default-values form that reacts when focus leaves its numeric input controls: each
' Leave handler reads that control's current Text and writes it back with a line feed, Chr(10),
' added at the end. The handlers share no state and none calls another, so the order in which a
' user moves between controls does not matter; each touches only the control named in its Handles
' clause.
Partial Public Class formDefaultValues
    Inherits System.Windows.Forms.Form

    Private Sub nudmineraladmixtures_leave(sender As Object, e As EventArgs) Handles nudmineraladmixtures.Leave
        ' The new Text is built from whatever Text holds at the moment focus leaves, joined to the
        ' line feed with the string + operator.
        nudmineraladmixtures.Text = nudmineraladmixtures.Text + Chr(10)
    End Sub

    Private Sub nudother_leave(sender As Object, e As EventArgs) Handles nudother.Leave
        nudother.Text = nudother.Text + Chr(10)
    End Sub

    Private Sub nudcementtemp_leave(sender As Object, e As EventArgs) Handles nudcementtemp.Leave
        nudcementtemp.Text = nudcementtemp.Text + Chr(10)
    End Sub

    Private Sub nudwatertemperature_leave(sender As Object, e As EventArgs) Handles nudwatertemperature.Leave
        nudwatertemperature.Text = nudwatertemperature.Text + Chr(10)
    End Sub

    Private Sub nudcoarsetemp_leave(sender As Object, e As EventArgs) Handles nudcoarsetemp.Leave
        nudcoarsetemp.Text = nudcoarsetemp.Text + Chr(10)
    End Sub

    Private Sub nudfinetemp_leave(sender As Object, e As EventArgs) Handles nudfinetemp.Leave
        nudfinetemp.Text = nudfinetemp.Text + Chr(10)
    End Sub

    Private Sub nudcoarsemoisture_leave(sender As Object, e As EventArgs) Handles nudcoarsemoisture.Leave
        nudcoarsemoisture.Text = nudcoarsemoisture.Text + Chr(10)
    End Sub

    Private Sub nudfinemoisture_leave(sender As Object, e As EventArgs) Handles nudfinemoisture.Leave
        nudfinemoisture.Text = nudfinemoisture.Text + Chr(10)
    End Sub

    Private Sub nudcoarseabsorption_leave(sender As Object, e As EventArgs) Handles nudcoarseabsorption.Leave
        nudcoarseabsorption.Text = nudcoarseabsorption.Text + Chr(10)
    End Sub

    Private Sub nudfineabsorption_leave(sender As Object, e As EventArgs) Handles nudfineabsorption.Leave
        nudfineabsorption.Text = nudfineabsorption.Text + Chr(10)
    End Sub

    Private Sub nudice_leave(sender As Object, e As EventArgs) Handles nudice.Leave
        ' Like every handler here, this ignores sender and e and refers to its control by name.
        nudice.Text = nudice.Text + Chr(10)
    End Sub

    Private Sub NumericUpDown3_ValueChanged(sender As Object, e As EventArgs) Handles nudslagaluminacontent.ValueChanged

    End Sub

    Private Sub nudpanelalumina_ValueChanged(sender As Object, e As EventArgs) Handles nudpanelslagalumina.ValueChanged

    End Sub

End Class
