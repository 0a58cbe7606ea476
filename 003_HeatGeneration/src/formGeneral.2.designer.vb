Partial Class formGeneral
    Inherits System.Windows.Forms.Form

    Friend WithEvents llblalamosa As System.Windows.Forms.LinkLabel
    Friend WithEvents llblboulder As System.Windows.Forms.LinkLabel
    Friend WithEvents llblcoloradosprings As System.Windows.Forms.LinkLabel
    Friend WithEvents llbleagle As System.Windows.Forms.LinkLabel
    Friend WithEvents llblgrandjunction As System.Windows.Forms.LinkLabel
    Friend WithEvents llblpueblo As System.Windows.Forms.LinkLabel
    Friend WithEvents llblhartford As System.Windows.Forms.LinkLabel
    Friend WithEvents llblbridgeport As System.Windows.Forms.LinkLabel
    Friend WithEvents llblwilmington As System.Windows.Forms.LinkLabel
    Friend WithEvents llbltallahassee As System.Windows.Forms.LinkLabel
    Friend WithEvents llbljacksonville As System.Windows.Forms.LinkLabel
    Friend WithEvents llbltampa As System.Windows.Forms.LinkLabel
    Friend WithEvents llbldaytonabeach As System.Windows.Forms.LinkLabel
    Friend WithEvents llblkeywest As System.Windows.Forms.LinkLabel
    Friend WithEvents llblmiami As System.Windows.Forms.LinkLabel
    Friend WithEvents llblwestpalmbeach As System.Windows.Forms.LinkLabel
    Friend WithEvents llblathens As System.Windows.Forms.LinkLabel
    Friend WithEvents llblatlanta As System.Windows.Forms.LinkLabel
    Friend WithEvents llblaugusta As System.Windows.Forms.LinkLabel
    Friend WithEvents llblcolumbus As System.Windows.Forms.LinkLabel
    Friend WithEvents llblmacon As System.Windows.Forms.LinkLabel
    Friend WithEvents llblsavannah As System.Windows.Forms.LinkLabel
    Friend WithEvents llblhilo As System.Windows.Forms.LinkLabel
    Friend WithEvents llblhonolulu As System.Windows.Forms.LinkLabel
    Friend WithEvents llbllihue As System.Windows.Forms.LinkLabel
    Friend WithEvents llblkahului As System.Windows.Forms.LinkLabel
    Friend WithEvents llblboise As System.Windows.Forms.LinkLabel
    Friend WithEvents llblpocatello As System.Windows.Forms.LinkLabel
    Friend WithEvents llblchicago As System.Windows.Forms.LinkLabel
    Friend WithEvents llblpeoria As System.Windows.Forms.LinkLabel
    Friend WithEvents llblspringfield As System.Windows.Forms.LinkLabel
    Friend WithEvents llblrockford As System.Windows.Forms.LinkLabel
    Friend WithEvents llblevansville As System.Windows.Forms.LinkLabel
    Friend WithEvents llblfortwayne As System.Windows.Forms.LinkLabel
    Friend WithEvents llblindianapolis As System.Windows.Forms.LinkLabel
    Friend WithEvents llblsouthbend As System.Windows.Forms.LinkLabel
    Friend WithEvents llblwaterloo As System.Windows.Forms.LinkLabel
    Friend WithEvents llbldesmoines As System.Windows.Forms.LinkLabel
    Friend WithEvents llblmasoncity As System.Windows.Forms.LinkLabel
    Friend WithEvents llblsiouxcity As System.Windows.Forms.LinkLabel
End Class
