Partial Class formprecasttypeIV
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblentercompstrength As System.Windows.Forms.Label
    Friend WithEvents tabtempanimation As System.Windows.Forms.TabPage
    Friend WithEvents lbltemptime As System.Windows.Forms.Label
    Friend WithEvents chtcompstrength As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents cmdexportexcel As System.Windows.Forms.Button
    Friend WithEvents cmdcomparison As System.Windows.Forms.Button
End Class
