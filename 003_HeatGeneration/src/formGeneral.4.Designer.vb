Imports System.Windows.Forms.DataVisualization.Charting

Partial Class formGeneral
    Inherits System.Windows.Forms.Form


    Friend WithEvents llbldayton As System.Windows.Forms.LinkLabel
    Friend WithEvents llbltoledo As System.Windows.Forms.LinkLabel
    Friend WithEvents llblcleveland As System.Windows.Forms.LinkLabel
    Friend WithEvents llblakron As System.Windows.Forms.LinkLabel
    Friend WithEvents llblyoungstown As System.Windows.Forms.LinkLabel
    Friend WithEvents llbloklahomacity As System.Windows.Forms.LinkLabel
    Friend WithEvents llbltulsa As System.Windows.Forms.LinkLabel
    Friend WithEvents llblastoria As System.Windows.Forms.LinkLabel
    Friend WithEvents llblportlandor As System.Windows.Forms.LinkLabel
    Friend WithEvents llblsalem As System.Windows.Forms.LinkLabel
    Friend WithEvents llbleugene As System.Windows.Forms.LinkLabel
    Friend WithEvents llblmedford As System.Windows.Forms.LinkLabel
    Friend WithEvents llblburns As System.Windows.Forms.LinkLabel
    Friend WithEvents llblpendleton As System.Windows.Forms.LinkLabel
    Friend WithEvents llblnorthbend As System.Windows.Forms.LinkLabel
    Friend WithEvents llblerie As System.Windows.Forms.LinkLabel
    Friend WithEvents llblbradford As System.Windows.Forms.LinkLabel
    Friend WithEvents llblpittsburgh As System.Windows.Forms.LinkLabel
    Friend WithEvents llblphiladelphia As System.Windows.Forms.LinkLabel
    Friend WithEvents llblharrisburg As System.Windows.Forms.LinkLabel
    Friend WithEvents llblallentown As System.Windows.Forms.LinkLabel
    Friend WithEvents llblwilliamsport As System.Windows.Forms.LinkLabel
    Friend WithEvents llblwilkesbarre As System.Windows.Forms.LinkLabel
    Friend WithEvents llblsanjuan As System.Windows.Forms.LinkLabel
    Friend WithEvents llblbinghamton As System.Windows.Forms.LinkLabel
    Friend WithEvents llblredmond As System.Windows.Forms.LinkLabel
    Friend WithEvents llblprovidence As System.Windows.Forms.LinkLabel
    Friend WithEvents llblcharleston As System.Windows.Forms.LinkLabel
    Friend WithEvents llblcolumbiasc As System.Windows.Forms.LinkLabel
    Friend WithEvents llblgreenville As System.Windows.Forms.LinkLabel
    Friend WithEvents llblsiouxfalls As System.Windows.Forms.LinkLabel
    Friend WithEvents llblhuron As System.Windows.Forms.LinkLabel
    Friend WithEvents llblpierre As System.Windows.Forms.LinkLabel
    Friend WithEvents llblrapidcity As System.Windows.Forms.LinkLabel
    Friend WithEvents llblmemphis As System.Windows.Forms.LinkLabel
    Friend WithEvents llblnashville As System.Windows.Forms.LinkLabel
    Friend WithEvents llblchattanooga As System.Windows.Forms.LinkLabel
    Friend WithEvents llblbristol As System.Windows.Forms.LinkLabel
    Friend WithEvents llblburlington As System.Windows.Forms.LinkLabel
    Friend WithEvents llblroanoke As LinkLabel
End Class
