''' <summary>
''' Empty class with no members, fields or behavior.
''' </summary>
Public Class testme
End Class
