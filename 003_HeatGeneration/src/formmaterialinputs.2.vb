Partial Public Class formmaterialinputs
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' usebogueequations is set before InitializeComponent so that any Handles routine fired
        ' while the designer code sets control values already sees it as True.
        usebogueequations = True

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when called from the finalizer, so the component container is
        ' released only on an explicit Dispose.
        If disposing Then
            ' This guards against components never having been created.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' This is called on both paths so the base Form always releases its window handle and
        ' child controls, even during finalization.
        MyBase.Dispose(disposing)
    End Sub

End Class
