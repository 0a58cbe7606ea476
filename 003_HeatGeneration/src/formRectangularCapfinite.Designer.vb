Partial Class formRectangularCapfinite
    Inherits System.Windows.Forms.Form

    Friend WithEvents tabmixchecks As TabPage
    Friend WithEvents tabmaxmin As TabPage
    Friend WithEvents frachoseanimate As GroupBox
    Friend WithEvents radcompstrength As RadioButton
    Friend WithEvents radmaturity As RadioButton
    Friend WithEvents radtemp As RadioButton
    Friend WithEvents cmdstop As Button
    Friend WithEvents cmdanimate As Button
    Friend WithEvents tabmaturity As TabPage
    Friend WithEvents tabcompstrength As TabPage
    Friend WithEvents lblentercompstrength As Label
    Friend WithEvents cmdexportexcel As Button
    Friend WithEvents Listresults As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents prgcalculating As ProgressBar
    Friend WithEvents lblcalculating As Label
End Class
