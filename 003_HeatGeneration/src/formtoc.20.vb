' Restores a saved analysis onto the input forms and draws report pages for printing. The
' open…version2_2_1 routines read values one after another from file number 1 with Input, and each
' value lands directly on a control or field of another form. The reads must therefore follow the
' order in which the values were written. Construction inputs must be read before temperature
' inputs, because tempplacementtemp is shared between them. The print handlers draw a header image
' from frmGeneral.printheader and a footer with the report number, and PrintDocument2 adds a
' rotated chart. printinput places text in three columns, using the shared count and yPos, which
' each handler resets per page.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports dbAutoTrack.PDFWriter
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports UserControls
Imports System.Runtime.InteropServices

Partial Public Class formtoc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the construction section in the file's fixed order. Each Input call takes the next
    ''' field of file number 1, so adding, dropping or reordering a line shifts every later field
    ''' onto the wrong control.
    ''' </summary>
    Sub openconstructioninputsversion2_2_1()
        Input(1, frmconstructioninputs.cboformcolor.Text)
        Input(1, frmconstructioninputs.cboformtype.Text)
        Input(1, frmconstructioninputs.removalage)
        ' These bounds are set before the Values are read because assigning a NumericUpDown a
        ' Value outside Minimum..Maximum throws ArgumentOutOfRangeException.
        frmconstructioninputs.nudrvalue.Maximum = 11.348931798D
        frmconstructioninputs.nudrvalue.Minimum = 0.0440570098489898D
        frmconstructioninputs.nudformRvalue.Maximum = 11.348931798D
        frmconstructioninputs.nudformRvalue.Minimum = 0.0440570098489898D
        Input(1, frmconstructioninputs.nudrvalue.Value)
        Input(1, frmconstructioninputs.nudformRvalue.Value)
        Input(1, frmconstructioninputs.radconstituenttemperatures.Checked)
        Input(1, frmconstructioninputs.radambienttemperature.Checked)
        Input(1, frmconstructioninputs.radmanualplacement.Checked)
        Input(1, frmconstructioninputs.placementtemp)
        ' Kept so opentempinputsversion2_2_1 can put it back after the constituent temperatures
        ' are read. The saved placement temperature wins over whatever those reads leave in
        ' placementtemp.
        tempplacementtemp = frmconstructioninputs.placementtemp
        Input(1, frmconstructioninputs.extwatertemp)
        Input(1, frmconstructioninputs.extsoiltemp)
        Input(1, frmconstructioninputs.chkblackplastic.Checked)
        Input(1, frmconstructioninputs.chkclearplastic.Checked)
        Input(1, frmconstructioninputs.chkcure.Checked)
        Input(1, frmconstructioninputs.chkwetblanket.Checked)
        Input(1, frmconstructioninputs.delay)
        Input(1, frmconstructioninputs.cbosubbase.Text)
        Input(1, frmconstructioninputs.blanketcuretime)
        Input(1, frmconstructioninputs.chkfootblackplastic.Checked)
        Input(1, frmconstructioninputs.chkfootclear.Checked)
        Input(1, frmconstructioninputs.cbocapbottom.Text)
        Input(1, frmconstructioninputs.chkdepthformliner.Checked)
        Input(1, frmconstructioninputs.chkwidthformliner.Checked)
        Input(1, frmconstructioninputs.formbottomthick)
        Input(1, frmconstructioninputs.chkfootingsidesshaded.Checked)
        ' A seal age saved with a longer duration than the one now in place must fit.
        frmconstructioninputs.nudsealslabage.Maximum = 336
        Input(1, frmconstructioninputs.nudsealslabage.Value)
        Input(1, frmconstructioninputs.cbopavementcure.Text)
        Input(1, frmconstructioninputs.nudapplicationrate.Value)
        Input(1, frmconstructioninputs.nudtimedelay.Value)
        Input(1, frmconstructioninputs.nudcureremoval.Value)
        Input(1, frmconstructioninputs.cbocuremethodcolor.Text)
        Input(1, frmconstructioninputs.chkwhitebridgeplastic.Checked)
        Input(1, frmconstructioninputs.chkblackbridgeplastic.Checked)
        Input(1, frmconstructioninputs.nudbridgeblankettime.Value)
        Input(1, frmconstructioninputs.nudblanketremovalage.Value)
        Input(1, frmconstructioninputs.nudconcremovalage.Value)
        Input(1, frmconstructioninputs.cboprecastsubbase.Text)
        Input(1, frmconstructioninputs.cboprecastsubbase.Text)
        Input(1, frmconstructioninputs.chkprecastwhiteplastic.Checked)
        Input(1, frmconstructioninputs.chkprecastblackplastic.Checked)
        Input(1, frmconstructioninputs.chkprecastblanket.Checked)
        Input(1, frmconstructioninputs.chkcureonsides.Checked)
        Input(1, frmconstructioninputs.nudprecastcuretime.Value)

    End Sub
    ''' <summary>
    ''' Must run after openconstructioninputsversion2_2_1, which fills tempplacementtemp.
    ''' </summary>
    Sub opentempinputsversion2_2_1()
        Input(1, frmtempinputs.cementtemp)
        Input(1, frmtempinputs.watertemp)
        Input(1, frmtempinputs.iceamount)
        Input(1, frmtempinputs.coarsetemp)
        Input(1, frmtempinputs.finetemp)
        Input(1, frmtempinputs.coarsepercentmoist)
        Input(1, frmtempinputs.finepercentmoist)
        Input(1, frmtempinputs.coarseabsorption)
        Input(1, frmtempinputs.fineabsorption)
        frmconstructioninputs.placementtemp = tempplacementtemp
    End Sub
    ''' <summary>
    ''' Reads the environment section in this order: the manual flags, then per-day weather arrays
    ''' for only the flags that are set, then form setup, then the yearly temperature points. The
    ''' flags decide how many fields follow, so the file holds each array only when its flag was
    ''' saved checked.
    ''' </summary>
    Sub openenvironmentinputsversion2_2_1()
        Dim starty As Integer
        Dim i As Integer
        frmenvironment.calcweather()
        Input(1, frmenvironment.chkmanualtemp.Checked)
        Input(1, frmenvironment.chkmanualhumidity.Checked)
        Input(1, frmenvironment.chkmanualwind.Checked)
        Input(1, frmenvironment.chkmanualcloud.Checked)
        Input(1, frmenvironment.chkmanualyearlytemp.Checked)
        ' calcweather runs again once the restored manual flags are in place.
        frmenvironment.calcweather()

        ' The day count includes day 0. A duration of 3 gives starty 4, and the loops below fill
        ' indices 0 to 3.
        starty = frmGeneral.nudtempduration.Value + 1

        If frmenvironment.chkmanualtemp.Checked = True Then
            For i = 1 To starty
                ' Temperature rows use first index 1, with the day's minimum in slot 0 and the
                ' maximum in slot 1. Humidity uses index 2 the same way.
                Input(1, frmenvironment.newminandmaxes(1, i - 1, 0))
                Input(1, frmenvironment.newminandmaxes(1, i - 1, 1))
            Next
            frmenvironment.reloadtempdata()
        End If

        If frmenvironment.chkmanualhumidity.Checked = True Then
            For i = 1 To starty
                Input(1, frmenvironment.newminandmaxes(2, i - 1, 0))
                Input(1, frmenvironment.newminandmaxes(2, i - 1, 1))
            Next
            frmenvironment.reloadhumiditydata()
        End If

        If frmenvironment.chkmanualwind.Checked = True Then
            For i = 1 To starty
                ' Wind takes one value per day, in slot 0 only.
                Input(1, frmenvironment.newminandmaxes(3, i - 1, 0))
            Next
            frmenvironment.reloadwinddata()
        End If

        If frmenvironment.chkmanualcloud.Checked = True Then
            For i = 1 To starty
                ' Cloud data is a flat array with one value per day.
                Input(1, frmenvironment.clouddata(i - 1))
            Next

            frmenvironment.reloadclouddata(True)
        End If

        Controls.Add(toolBar1)
        formhide()
        ' Setting the box True then False raises CheckedChanged twice and leaves it unchecked, so
        ' its handlers run even though the saved state stays unchecked. A box that is already
        ' checked is left alone.
        If frmmaterialinputs.cbomanualhydration.Checked = False Then
            frmmaterialinputs.cbomanualhydration.Checked = True
            frmmaterialinputs.cbomanualhydration.Checked = False
        End If
        If frmmaterialinputs.chksealmanualhydration.Checked = False Then
            frmmaterialinputs.chksealmanualhydration.Checked = True
            frmmaterialinputs.chksealmanualhydration.Checked = False
        End If
        frmGeneral.Show()
        frmenvironment.changeweather = False
        ' The points-per-year text is read even when manual yearly data is off, so this field is
        ' present either way.
        Input(1, frmenvironment.cbotemppointsperyear.Text)

        If frmenvironment.chkmanualyearlytemp.Checked = True Then

            Dim temppoints As Integer  'The number of data points for the previous year
            ' Any text other than the four listed leaves temppoints at 0, and the loop below then
            ' reads a single value.
            Select Case frmenvironment.cbotemppointsperyear.Text
                Case "12"
                    temppoints = 12
                Case "24"
                    temppoints = 24
                Case "52"
                    temppoints = 52
                Case "365"
                    temppoints = 365
            End Select

            frmenvironment.getyeartempdatafromdatatable()
            ' The loop is inclusive: 12 points reads 13 values into Tconc(1, 0) through Tconc(1,
            ' 12). These overwrite whatever getyeartempdatafromdatatable just placed at those
            ' indices.
            For i = 0 To temppoints
                Input(1, frmenvironment.Tconc(1, (i)))
            Next
        End If



    End Sub
    ''' <summary>
    ''' Reads the corrosion section. The interval depth is restored before the initial chloride
    ''' profile because it sets how many profile values follow. The unit-dependent bounds on depth,
    ''' cover and dose are widened before each read and narrowed after it.
    ''' </summary>
    Private Sub opencorrosioninputsversion2_2_1()
        Dim depth As Integer
        Input(1, frmcorrosioninputs.chkmanualClthresshold.Checked)
        Input(1, frmcorrosioninputs.chkmanualClthresshold.Checked)
        Input(1, frmcorrosioninputs.chkmanualprecastpaneldiffusion.Checked)
        Input(1, frmcorrosioninputs.chkmanualcastinplaceDiffusion.Checked)
        Input(1, frmcorrosioninputs.nudtopD.Value)
        Input(1, frmcorrosioninputs.nudtopm.Value)
        Input(1, frmcorrosioninputs.nudbottomD.Value)
        Input(1, frmcorrosioninputs.nudbottomm.Value)
        Input(1, frmcorrosioninputs.cbotypetopmatsteel.Text)
        Input(1, frmcorrosioninputs.cbotypebottommatsteel.Text)
        Input(1, frmcorrosioninputs.nudtopClthresshold.Value)
        Input(1, frmcorrosioninputs.nudbottomClthresshold.Value)
        Input(1, frmcorrosioninputs.nudprecastage.Value)
        Input(1, frmcorrosioninputs.nudagefirstexposure.Value)
        Input(1, frmcorrosioninputs.chkmanualinitialCl.Checked)
        Input(1, frmcorrosioninputs.chkexistingstructure.Checked)
        ' As for the steel cover below, the bound the other units may have left is loosened before
        ' the read and the other one set after it (0.25 in to 25.5 in, 6.35 mm to 647.7 mm).
        If frmGeneral.unittype = 1 Then frmcorrosioninputs.nudintervaldepth.Minimum = 0.25D Else frmcorrosioninputs.nudintervaldepth.Maximum = 647.7D
        Input(1, frmcorrosioninputs.nudintervaldepth.Value)
        If frmGeneral.unittype = 1 Then frmcorrosioninputs.nudintervaldepth.Maximum = 25.5D Else frmcorrosioninputs.nudintervaldepth.Minimum = 6.35D
        Input(1, frmcorrosioninputs.nudexistingstructureage.Value)

        ' Only shape choices 7 to 10 have an initial chloride profile in the file.
        If frmshape.Choice = 7 Or frmshape.Choice = 8 Or frmshape.Choice = 9 Or frmshape.Choice = 10 Then
            ' The count follows the deck thickness and interval just read, as when it was saved;
            ' the form's own handlers skip this while no analysis is open yet.
            frmcorrosioninputs.numinitialdepthintervals = CInt(Fix(frmdeckdimensions.nuddeckthickness.Value / frmcorrosioninputs.nudintervaldepth.Value) + 1)
            ' Example: a deck thickness of 8 with an interval of 0.5 gives Fix(16) + 1 = 17, so
            ' the array becomes (2, 17) and the loop reads 18 values, depths 0 through 17. ReDim
            ' without Preserve clears the array, and resetinitialCl runs before the reads, so the
            ' file's values are written over what it sets.
            ReDim frmcorrosioninputs.initialCl(2, frmcorrosioninputs.numinitialdepthintervals)
            frmcorrosioninputs.resetinitialCl()
            For depth = 0 To frmcorrosioninputs.numinitialdepthintervals
                Input(1, frmcorrosioninputs.initialCl(1, depth))
            Next
            frmcorrosioninputs.reloadinitialCldata()
        End If

        Input(1, frmcorrosioninputs.radnobarrier.Checked)
        Input(1, frmcorrosioninputs.radmembrane.Checked)
        Input(1, frmcorrosioninputs.radsealer.Checked)
        Input(1, frmcorrosioninputs.cboexposureclass.Text)
        ' Before cover and dose are read, US units lower the minimums and metric units raise the
        ' maximums, so a value saved in either system fits. The dose itself is read further down,
        ' after the inhibitor choice.
        If frmGeneral.unittype = 1 Then
            frmcorrosioninputs.nudsteelcover.Minimum = 0.5D
            frmcorrosioninputs.nudCNIdose.Minimum = 2D
            frmcorrosioninputs.nudCNIdose.Increment = 1D
        Else
            frmcorrosioninputs.nudsteelcover.Maximum = 76.2D
            frmcorrosioninputs.nudCNIdose.Maximum = 30
        End If
        Input(1, frmcorrosioninputs.nudsteelcover.Value)

        Input(1, frmcorrosioninputs.radnocorrosioninhibitor.Checked)
        Input(1, frmcorrosioninputs.radCNI.Checked)
        Input(1, frmcorrosioninputs.radaminesandesters.Checked)
        Input(1, frmcorrosioninputs.nudCNIdose.Value)

        ' The other bound is tightened only after the read. A NumericUpDown pulls Value into range
        ' when its bounds move past it, so a saved metric cover of 10 ends as 12.7. The unit labels
        ' follow the file's units.
        If frmGeneral.unittype = 1 Then
            frmcorrosioninputs.nudsteelcover.Maximum = 3
            frmcorrosioninputs.nudCNIdose.Maximum = 6D
        Else
            frmcorrosioninputs.nudsteelcover.Minimum = 12.7D
            frmcorrosioninputs.nudCNIdose.Increment = 5
            frmcorrosioninputs.nudCNIdose.Minimum = 10
        End If
        frmcorrosioninputs.assignchloridelabels()

    End Sub
    ''' <summary>
    ''' Draws page 1: the header image in a 500 by 75 box set 75 right of the left margin, and the
    ''' report number at x 600 on the bottom margin. count is reset so that printinput starts again
    ''' from the top row.
    ''' </summary>
    Private Sub PrintDocument_PrintPage(ByVal sender As Object, ByVal e As  _
     PrintPageEventArgs) Handles PrintDocument.PrintPage
        count = 0
        Dim startprinty As Integer
        Dim myfont As System.Drawing.Font
        Dim rect As RectangleF
        rect.X = e.MarginBounds.Left + 75
        rect.Y = e.MarginBounds.Top
        rect.Height = 75
        rect.Width = 500
        myfont = New System.Drawing.Font("Arial", 10)
        e.Graphics.DrawImage(Image.FromStream(frmGeneral.printheader), rect)

        e.Graphics.DrawString("Report # " & reportnum & " Page 1", myfont, Brushes.Black, 600, e.MarginBounds.Bottom)
    End Sub 'PrintDocument_PrintPage

    ''' <summary>
    ''' Same layout as page 1, with a Page 2 footer.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As  _
        PrintPageEventArgs) Handles PrintDocument1.PrintPage 'the OUTPUTS section page
        count = 0 'count resets to 0 for next page
        Dim startprinty As Integer
        Dim myfont As System.Drawing.Font
        Dim rect As RectangleF
        rect.X = e.MarginBounds.Left + 75
        rect.Y = e.MarginBounds.Top
        rect.Height = 75
        rect.Width = 500
        myfont = New System.Drawing.Font("Arial", 10)
        e.Graphics.DrawImage(Image.FromStream(frmGeneral.printheader), rect)

        e.Graphics.DrawString("Report # " & reportnum & " Page 2", myfont, Brushes.Black, 600, e.MarginBounds.Bottom)
    End Sub 'PrintDocument1_PrintPage

    ''' <summary>
    ''' Draws a chart page. mybitmap starts as the title form's background. For shape choices 1 to 6
    ''' it is replaced by that shape's chart, saved as a BMP into mystream, and a bitmap on the
    ''' clipboard replaces the chart in turn. Any other choice prints the title background.
    ''' </summary>
    Private Sub PrintDocument2_PrintPage(ByVal sender As Object, ByVal e As  _
        PrintPageEventArgs) Handles PrintDocument2.PrintPage
        count = 0 'count resets to 0 for next page 'this subroutine is for making graphs for the printing
        Dim startprinty As Integer
        Dim myfont As System.Drawing.Font
        Dim rect As RectangleF
        Dim mybitmap As Bitmap
        Dim mystream As New MemoryStream()
        Dim iData As IDataObject
        mybitmap =  _
           CType(frmtitle.BackgroundImage, Bitmap)
        ' The clipboard is read once, before any chart is saved, so the check in each case tests
        ' what was on it when the page began.
        iData = Clipboard.GetDataObject()


        Select Case frmshape.Choice
            Case 1
                frmrectcolfinite.Chtmaxmin.Focus()
                frmrectcolfinite.Chtmaxmin.SaveImage(mystream, ChartImageFormat.Bmp)
                mybitmap =  _
           CType(Image.FromStream(mystream), Bitmap)

                If (iData.GetDataPresent(DataFormats.Bitmap)) Then

                    mybitmap =  _
                        CType(iData.GetData(DataFormats.Bitmap), Bitmap)

                End If

            Case 2
                ' For choices 2 and 3, the soil or non-soil chart form is picked by the chksoil
                ' box. Choice 3 uses the same two chart forms as choice 2 but reads the box on
                ' frmpartiallysubmerged.
                If frmrectangularfooting.chksoil.Checked = False Then
                    frmrectfootfinite.Chttemp.Focus()
                    frmrectfootfinite.Chttemp.SaveImage(mystream, ChartImageFormat.Bmp)
                    mybitmap =  _
                      CType(Image.FromStream(mystream), Bitmap)
                    If (iData.GetDataPresent(DataFormats.Bitmap)) Then
                        mybitmap =  _
                            CType(iData.GetData(DataFormats.Bitmap), Bitmap)
                    End If
                Else
                    frmrectfootsoilfinite.Chttemp.Focus()
                    frmrectfootsoilfinite.Chttemp.SaveImage(mystream, ChartImageFormat.Bmp)
                    mybitmap =  _
                      CType(Image.FromStream(mystream), Bitmap)
                    If (iData.GetDataPresent(DataFormats.Bitmap)) Then
                        mybitmap =  _
                            CType(iData.GetData(DataFormats.Bitmap), Bitmap)
                    End If
                End If
            Case 3
                If frmpartiallysubmerged.chksoil.Checked = False Then
                    frmrectfootfinite.Chttemp.Focus()
                    frmrectfootfinite.Chttemp.SaveImage(mystream, ChartImageFormat.Bmp)
                    mybitmap =  _
                      CType(Image.FromStream(mystream), Bitmap)
                    If (iData.GetDataPresent(DataFormats.Bitmap)) Then
                        mybitmap =  _
                            CType(iData.GetData(DataFormats.Bitmap), Bitmap)
                    End If
                Else
                    frmrectfootsoilfinite.Chttemp.Focus()
                    frmrectfootsoilfinite.Chttemp.SaveImage(mystream, ChartImageFormat.Bmp)
                    mybitmap =  _
                      CType(Image.FromStream(mystream), Bitmap)
                    If (iData.GetDataPresent(DataFormats.Bitmap)) Then
                        mybitmap =  _
                            CType(iData.GetData(DataFormats.Bitmap), Bitmap)
                    End If
                End If
            Case 4
                frmrectcapfinite.Chtmaxmin.Focus()
                frmrectcapfinite.Chtmaxmin.SaveImage(mystream, ChartImageFormat.Bmp)

                mybitmap =  _
           CType(Image.FromStream(mystream), Bitmap)

                If (iData.GetDataPresent(DataFormats.Bitmap)) Then

                    mybitmap =  _
                        CType(iData.GetData(DataFormats.Bitmap), Bitmap)

                End If
            Case 5
                frmtshapedfinite.Chttemp.Focus()
                frmtshapedfinite.Chttemp.SaveImage(mystream, ChartImageFormat.Bmp)
                mybitmap =  _
                  CType(Image.FromStream(mystream), Bitmap)
                If (iData.GetDataPresent(DataFormats.Bitmap)) Then
                    mybitmap =  _
                        CType(iData.GetData(DataFormats.Bitmap), Bitmap)
                End If
            Case 6
                frmcircularfinite.Chtmaxmin.Focus()
                frmcircularfinite.Chtmaxmin.SaveImage(mystream, ChartImageFormat.Bmp)
                mybitmap =  _
                  CType(Image.FromStream(mystream), Bitmap)
                If (iData.GetDataPresent(DataFormats.Bitmap)) Then
                    mybitmap =  _
                        CType(iData.GetData(DataFormats.Bitmap), Bitmap)
                End If
        End Select

        rect.X = e.MarginBounds.Left + 75
        rect.Y = e.MarginBounds.Top
        rect.Height = 75
        rect.Width = 500
        myfont = New System.Drawing.Font("Arial", 10)
        Using headerimage As Image = Image.FromStream(frmGeneral.printheader)
            e.Graphics.DrawImage(headerimage, rect)
        End Using

        rect.X = e.MarginBounds.Left
        rect.Y = e.MarginBounds.Top + 100
        ' If no chart replaced it, mybitmap is still the title form's background, so it is cloned
        ' first. Without this, the RotateFlip and Dispose below would rotate and destroy the image
        ' the title form still shows.
        If mybitmap Is frmtitle.BackgroundImage Then
            mybitmap = CType(mybitmap.Clone(), Bitmap)
        End If
        ' Rotating 270 degrees turns the landscape chart to run up the portrait page. The box
        ' fills the margins below the header: with a margin top of 100 and bottom of 1000, it
        ' starts at y 200 and is 800 tall.
        mybitmap.RotateFlip(RotateFlipType.Rotate270FlipNone)
        rect.Height = e.MarginBounds.Bottom - e.MarginBounds.Top - 100
        rect.Width = e.MarginBounds.Right - e.MarginBounds.Left
        e.Graphics.DrawImage(mybitmap, rect)

        e.Graphics.DrawString("Report # " & reportnum & " Page 2", myfont, Brushes.Black, 600, e.MarginBounds.Bottom)
        mybitmap.Dispose()
        mystream.Dispose()
        myfont.Dispose()
    End Sub 'PrintDocument2_PrintPage

    'Subroutine for printing values, three columns and changable for count reset and the added space after writing inputs 
    Public Sub printinput(ByVal ev As System.Drawing.Printing.PrintPageEventArgs, ByVal line As String, ByVal col As Integer, ByVal add As Integer)


        Dim font As Font
        font = New Font(Me.Font, FontStyle.Regular)
        Dim leftMargin As Single
        Dim TopMargin As Single
        Dim linecount As Integer
        Dim mywidth As Single

        leftMargin = ev.MarginBounds.Left
        TopMargin = ev.MarginBounds.Top

        linecount = ev.MarginBounds.Height / font.GetHeight(ev.Graphics) 'lines printed on each page

        font = New System.Drawing.Font("Arial", 10)
        Select Case col
            Case 1
                mywidth = leftMargin
            Case 2
                mywidth = leftMargin + 200
            Case 3
                mywidth = leftMargin + 450
        End Select
        ' Rows start 80 below the top margin. At count 3 with a line height of 16, the text sits
        ' at top margin + 48 + 80.
        yPos = TopMargin + (count * font.GetHeight(ev.Graphics)) + 80
        ' After drawing, count advances by add. Passing 0 keeps further columns on the same row,
        ' and passing 1 moves down a row. The PrintPage handlers put count back to 0 for each
        ' page.
        ev.Graphics.DrawString(line, font, _
       Brushes.Black, mywidth, yPos, New StringFormat)
        '80 brings the printing 80 down from the top, this value of yPos was established through many tests

        count = count + add

    End Sub

End Class
