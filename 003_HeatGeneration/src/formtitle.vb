''' <summary>
''' Title screen, an MDI child of formtoc. Its BackgroundImage is the title picture, which the
''' print routines print where the shape has no chart.
''' </summary>
Public Class formtitle
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formtitle))
        Me.SuspendLayout()
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Name = "formtitle"
        Me.ResumeLayout(False)
    End Sub

End Class
