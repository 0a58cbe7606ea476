Partial Class formaci211
    Inherits System.Windows.Forms.Form

    Friend WithEvents rad357 As System.Windows.Forms.RadioButton
    Friend WithEvents frapaste As System.Windows.Forms.GroupBox
    Friend WithEvents txtwater As System.Windows.Forms.TextBox
    Friend WithEvents txtcement As System.Windows.Forms.TextBox
    Friend WithEvents lblcementunit As System.Windows.Forms.Label
    Friend WithEvents lblwaterunit As System.Windows.Forms.Label
    Friend WithEvents lblcement As System.Windows.Forms.Label
    Friend WithEvents lblwater As System.Windows.Forms.Label
    Friend WithEvents tabcoarseness As System.Windows.Forms.TabPage
    Friend WithEvents tabpercentretained As System.Windows.Forms.TabPage
    Friend WithEvents Label14 As System.Windows.Forms.Label
End Class
