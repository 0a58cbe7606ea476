Partial Class formGeneral
    Inherits System.Windows.Forms.Form

    Friend WithEvents llbllynchburg As System.Windows.Forms.LinkLabel
    Friend WithEvents llblrichmond As System.Windows.Forms.LinkLabel
    Friend WithEvents llblnorfolkva As System.Windows.Forms.LinkLabel
    Friend WithEvents llblsterling As System.Windows.Forms.LinkLabel
    Friend WithEvents llblseattle As System.Windows.Forms.LinkLabel
    Friend WithEvents llblquillayute As System.Windows.Forms.LinkLabel
    Friend WithEvents llblyakima As System.Windows.Forms.LinkLabel
    Friend WithEvents llblspokane As System.Windows.Forms.LinkLabel
    Friend WithEvents llblcharlestonwv As System.Windows.Forms.LinkLabel
    Friend WithEvents llblelkins As System.Windows.Forms.LinkLabel
    Friend WithEvents llblhuntington As System.Windows.Forms.LinkLabel
    Friend WithEvents llblmadison As System.Windows.Forms.LinkLabel
    Friend WithEvents llblmilwaukee As System.Windows.Forms.LinkLabel
    Friend WithEvents llbllacrosse As System.Windows.Forms.LinkLabel
    Friend WithEvents llbleauclaire As System.Windows.Forms.LinkLabel
    Friend WithEvents llblgreenbay As System.Windows.Forms.LinkLabel
    Friend WithEvents llbllander As System.Windows.Forms.LinkLabel
    Friend WithEvents llblcasper As System.Windows.Forms.LinkLabel
    Friend WithEvents llblcheyenne As System.Windows.Forms.LinkLabel
    Friend WithEvents llblsheridan As System.Windows.Forms.LinkLabel
    Friend WithEvents llblrocksprings As System.Windows.Forms.LinkLabel
    Friend WithEvents llblknoxville As System.Windows.Forms.LinkLabel
    Friend WithEvents llblolympia As System.Windows.Forms.LinkLabel
    Friend WithEvents nudlifecycletime As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbllifecycleduration As System.Windows.Forms.Label
    Friend WithEvents cbochlorideunits As System.Windows.Forms.ComboBox
    Friend WithEvents lblchlorideunits As System.Windows.Forms.Label
End Class
