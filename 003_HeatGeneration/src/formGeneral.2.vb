Imports BYOBServiceInputSets
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class formGeneral
    Inherits System.Windows.Forms.Form

End Class
