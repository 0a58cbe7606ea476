Partial Class formGeneral
    Inherits System.Windows.Forms.Form

    Friend WithEvents llbldodgecity As System.Windows.Forms.LinkLabel
    Friend WithEvents llblgoodland As System.Windows.Forms.LinkLabel
    Friend WithEvents llbltopeka As System.Windows.Forms.LinkLabel
    Friend WithEvents llblwichita As System.Windows.Forms.LinkLabel
    Friend WithEvents llbllexington As System.Windows.Forms.LinkLabel
    Friend WithEvents llblcovington As System.Windows.Forms.LinkLabel
    Friend WithEvents llbllouisville As System.Windows.Forms.LinkLabel
    Friend WithEvents llblshreveport As System.Windows.Forms.LinkLabel
    Friend WithEvents llbllakecharles As System.Windows.Forms.LinkLabel
    Friend WithEvents llblbatonrouge As System.Windows.Forms.LinkLabel
    Friend WithEvents llblneworleans As System.Windows.Forms.LinkLabel
    Friend WithEvents llblcaribou As System.Windows.Forms.LinkLabel
    Friend WithEvents llblportland As System.Windows.Forms.LinkLabel
    Friend WithEvents llblbaltimore As System.Windows.Forms.LinkLabel
    Friend WithEvents llblworcester As System.Windows.Forms.LinkLabel
    Friend WithEvents llblboston As System.Windows.Forms.LinkLabel
    Friend WithEvents llblalpena As System.Windows.Forms.LinkLabel
    Friend WithEvents llblgrandrapids As System.Windows.Forms.LinkLabel
    Friend WithEvents llbllansing As System.Windows.Forms.LinkLabel
    Friend WithEvents llblmuskegon As System.Windows.Forms.LinkLabel
    Friend WithEvents llbldetroit As System.Windows.Forms.LinkLabel
    Friend WithEvents llblsaultstemarie As System.Windows.Forms.LinkLabel
    Friend WithEvents llblduluth As System.Windows.Forms.LinkLabel
    Friend WithEvents llblminneapolis As System.Windows.Forms.LinkLabel
    Friend WithEvents llblrochester As System.Windows.Forms.LinkLabel
    Friend WithEvents llblsaintcloud As System.Windows.Forms.LinkLabel
    Friend WithEvents llblintlfalls As System.Windows.Forms.LinkLabel
    Friend WithEvents llblJackson As System.Windows.Forms.LinkLabel
    Friend WithEvents llblmeridian As System.Windows.Forms.LinkLabel
    Friend WithEvents llblcolumbia As System.Windows.Forms.LinkLabel
    Friend WithEvents llblkansascity As System.Windows.Forms.LinkLabel
    Friend WithEvents llblspringfieldmo As System.Windows.Forms.LinkLabel
    Friend WithEvents llblstlouis As System.Windows.Forms.LinkLabel
    Friend WithEvents llblbillings As System.Windows.Forms.LinkLabel
    Friend WithEvents llbllewistown As System.Windows.Forms.LinkLabel
    Friend WithEvents llblmilescity As System.Windows.Forms.LinkLabel
    Friend WithEvents llblhelena As System.Windows.Forms.LinkLabel
    Friend WithEvents llblgreatfalls As System.Windows.Forms.LinkLabel
    Friend WithEvents llblcutbank As System.Windows.Forms.LinkLabel
    Friend WithEvents llblkalispell As System.Windows.Forms.LinkLabel
End Class
