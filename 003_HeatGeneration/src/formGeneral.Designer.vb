Partial Class formGeneral
    Inherits System.Windows.Forms.Form

    Friend WithEvents llblsaltlakecity As System.Windows.Forms.LinkLabel
    Friend WithEvents llblcedarcity As System.Windows.Forms.LinkLabel
    Friend WithEvents lblcity As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents llblhuntsville As System.Windows.Forms.LinkLabel
    Friend WithEvents llblbirmingham As System.Windows.Forms.LinkLabel
    Friend WithEvents llblmontgomery As System.Windows.Forms.LinkLabel
    Friend WithEvents llblmobile As System.Windows.Forms.LinkLabel
    Friend WithEvents llblanchorage As System.Windows.Forms.LinkLabel
    Friend WithEvents llblkodiak As System.Windows.Forms.LinkLabel
    Friend WithEvents llblcoldbay As System.Windows.Forms.LinkLabel
    Friend WithEvents llblstpaul As System.Windows.Forms.LinkLabel
    Friend WithEvents llblannette As System.Windows.Forms.LinkLabel
    Friend WithEvents llblbarrow As System.Windows.Forms.LinkLabel
    Friend WithEvents llblbethel As System.Windows.Forms.LinkLabel
    Friend WithEvents llblbettles As System.Windows.Forms.LinkLabel
    Friend WithEvents llblbigdelta As System.Windows.Forms.LinkLabel
    Friend WithEvents llblfairbanks As System.Windows.Forms.LinkLabel
    Friend WithEvents llblgulkana As System.Windows.Forms.LinkLabel
    Friend WithEvents llblkingsalmon As System.Windows.Forms.LinkLabel
    Friend WithEvents llblkotzebue As System.Windows.Forms.LinkLabel
    Friend WithEvents llblmcgrath As System.Windows.Forms.LinkLabel
    Friend WithEvents llblnome As System.Windows.Forms.LinkLabel
    Friend WithEvents llbltalkeetna As System.Windows.Forms.LinkLabel
    Friend WithEvents llblyakutat As System.Windows.Forms.LinkLabel
    Friend WithEvents llblflagstaff As System.Windows.Forms.LinkLabel
    Friend WithEvents llblphoenix As System.Windows.Forms.LinkLabel
    Friend WithEvents llbltucson As System.Windows.Forms.LinkLabel
    Friend WithEvents llblprescott As System.Windows.Forms.LinkLabel
    Friend WithEvents llbllittlerock As System.Windows.Forms.LinkLabel
    Friend WithEvents llblfortsmith As System.Windows.Forms.LinkLabel
    Friend WithEvents llblsacramento As System.Windows.Forms.LinkLabel
    Friend WithEvents llblarcata As System.Windows.Forms.LinkLabel
    Friend WithEvents llblsanfrancisco As System.Windows.Forms.LinkLabel
    Friend WithEvents llblfresno As System.Windows.Forms.LinkLabel
    Friend WithEvents llblbakersfield As System.Windows.Forms.LinkLabel
    Friend WithEvents llbldaggett As System.Windows.Forms.LinkLabel
    Friend WithEvents llbllongbeach As System.Windows.Forms.LinkLabel
    Friend WithEvents llbllosangeles As System.Windows.Forms.LinkLabel
    Friend WithEvents llblsandiego As System.Windows.Forms.LinkLabel
    Friend WithEvents llblsantamaria As System.Windows.Forms.LinkLabel
End Class
