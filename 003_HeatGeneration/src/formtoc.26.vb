Partial Public Class formtoc
    Inherits System.Windows.Forms.Form

#Region "Print setup, preview, print and pdf"
    ''' <summary>
    ''' One instance, so its check boxes keep the last choices between visits.
    ''' </summary>
    Private frmprintsetup As New formprintsetup

    ''' <summary>
    ''' The print setup dialog comes first and is shown modally, so its choices are set before the
    ''' page setup dialog opens. The page setup dialog then writes paper size, orientation and
    ''' margins into pd.DefaultPageSettings, which pd_BeginPrint, renderpage and exportpdf all read
    ''' later.
    ''' </summary>
    Private Sub mnuprintsetup_Click(sender As Object, e As EventArgs) Handles mnuprintsetup.Click
        ' What to print first, then the paper and margins of the report document.
        frmprintsetup.ShowDialog()
        ' pd is created on first use here, in preview, in print and in exportpdf, so whichever
        ' runs first creates it and every later job reuses its settings. pd handles BeginPrint
        ' with Handles, so it is a WithEvents field, and assigning a new instance wires
        ' pd_BeginPrint to it automatically.
        If pd Is Nothing Then pd = New System.Drawing.Printing.PrintDocument
        psetup.Document = pd
        psetup.ShowDialog()
    End Sub

    ''' <summary>
    ''' The preview draws through pd's own events, not through the page pictures that mnuprint
    ''' sends. Because pd_BeginPrint handles pd.BeginPrint, each preview, and each print from the
    ''' preview's own button, starts again from page 1.
    ''' </summary>
    Private Sub mnuprintpreview_Click(sender As Object, e As EventArgs) Handles mnuprintpreview.Click
        If pd Is Nothing Then pd = New System.Drawing.Printing.PrintDocument
        ppview2.Document = pd
        ppview2.ShowDialog()
    End Sub

    ''' <summary>
    ''' Printing happens only when the dialog returns OK. The printer chosen there is stored in
    ''' pd.PrinterSettings and copied to the picture document below, so a cancel leaves nothing
    ''' printed.
    ''' </summary>
    Private Sub mnuprint_Click(sender As Object, e As EventArgs) Handles mnuprint.Click
        If pd Is Nothing Then pd = New System.Drawing.Printing.PrintDocument
        PrintDialog.Document = pd
        If PrintDialog.ShowDialog() = DialogResult.OK Then
            ' The printer gets the page pictures of exportpdf: Mono clips printed text in the wrong
            ' units, losing the cells (drawn into rectangles) and all text beyond 595 x 841.
            Dim pages As New System.Drawing.Printing.PrintDocument With {.PrinterSettings = pd.PrinterSettings, .DefaultPageSettings = pd.DefaultPageSettings}
            ' pages is a separate PrintDocument, so pd_BeginPrint must be attached by hand to
            ' reset the page state before the first page. It ignores its sender and reads
            ' pd.DefaultPageSettings, which pages shares, so pwidth and pheight match the sheet
            ' being printed.
            AddHandler pages.BeginPrint, AddressOf pd_BeginPrint
            ' renderpage takes HasMorePages ByRef. Because it is a property, VB copies the value
            ' renderpage writes back into pe.HasMorePages after the call, and that is what ends or
            ' continues the job. Each picture is disposed once it has been drawn.
            AddHandler pages.PrintPage, Sub(s, pe)
                                            Using page As Bitmap = renderpage(pe.HasMorePages)
                                                ' The bitmap is 2 pwidth by 2 pheight pixels, drawn
                                                ' into pwidth by pheight page units. For Letter
                                                ' portrait that is 1700 x 2200 pixels into 850 x
                                                ' 1100 hundredths of an inch, which gives 200 dots
                                                ' per inch on paper.
                                                pe.Graphics.DrawImage(page, 0, 0, pwidth, pheight)
                                            End Using
                                        End Sub
            pages.Print()
        End If
    End Sub

    ''' <summary>
    ''' The file name comes from a save dialog restricted to .pdf. On cancel nothing is written, and
    ''' exportpdf is not called.
    ''' </summary>
    Private Sub mnuexportpdf_Click(sender As Object, e As EventArgs) Handles mnuexportpdf.Click
        Dim savepdf As New SaveFileDialog
        savepdf.DefaultExt = ".pdf"
        savepdf.Filter = "pdf files (*.pdf)|*.pdf"
        If savepdf.ShowDialog() = DialogResult.OK Then
            exportpdf(savepdf.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Every print job (preview, print, the preview's own print button) starts at page 1 with the
    ''' calculated results, then the input tables, then the chosen graphs.
    ''' </summary>
    Private Sub pd_BeginPrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles pd.BeginPrint
        ' pwidth and pheight are the whole sheet in hundredths of an inch, turned for landscape.
        If pd.DefaultPageSettings.Landscape Then
            ' PaperSize gives the sheet in portrait terms, in hundredths of an inch, so landscape
            ' swaps the two. For example, Letter is 850 x 1100, so landscape gives pwidth 1100 and
            ' pheight 850.
            pwidth = pd.DefaultPageSettings.PaperSize.Height
            pheight = pd.DefaultPageSettings.PaperSize.Width
        Else
            pwidth = pd.DefaultPageSettings.PaperSize.Width
            pheight = pd.DefaultPageSettings.PaperSize.Height
        End If
        ' The cell padding and the line cap of the table printers, as in their examples.
        printcolumnpadding = 10
        ' printresultslist caps each cell at printmaxcelllines font heights, so a long cell shows
        ' at most three lines.
        printmaxcelllines = 3
        ' The page counter and the stage flags below are shared with the page printers. Resetting
        ' them here is what makes every job start over rather than continue where the last one
        ' stopped.
        pageno = 0
        ' These flags form a stage machine. Calculated results come first, and printresultslist
        ' clears printcalculatedresults and sets printlistview1 when its list is finished, which
        ' moves the job on to the input tables.
        printcalculatedresults = True
        printlistview1 = False
        printlistview2 = False
        printgraphs = False
        ' Every per-graph flag is cleared, so each chosen chart can be printed once more in this
        ' job.
        graphprinted = False
        tempgraphprinted = False
        maturitygraphprinted = False
        compstrengthgraphprinted = False
        crackingriskgraphprinted = False
        thermocouplegraphprinted = False
        corrosiongraphprinted = False
        corrosionbottomgraphprinted = False
    End Sub

    ''' <summary>
    ''' Writes the pages of pd_printpage into a pdf file, one page-sized picture per page at 200
    ''' dots per inch. The paper and margins are those of pd, as for printing; one drawing unit is
    ''' a hundredth of an inch, as on a printer.
    ''' </summary>
    Public Sub exportpdf(pdffile As String)
        ' morepages starts False, and renderpage sets it after each page. It is the only thing
        ' that ends the loop below.
        Dim morepages As Boolean
        If pd Is Nothing Then pd = New System.Drawing.Printing.PrintDocument
        ' No print job runs during export, so BeginPrint is raised by hand. This must come before
        ' the document is created, because the PDF page size is computed from the pwidth and
        ' pheight that pd_BeginPrint sets.
        pd_BeginPrint(pd, New System.Drawing.Printing.PrintEventArgs)
        ' 100ths of an inch to points.
        Dim document As New iTextSharp.text.Document(New iTextSharp.text.Rectangle(pwidth * 0.72F, pheight * 0.72F), 0, 0, 0, 0)
        ' FileMode.Create replaces an existing file of the same name. document.Close must run
        ' before the Using block closes the stream, because closing the document is what writes
        ' the end of the PDF into it.
        Using pdfstream As New System.IO.FileStream(pdffile, System.IO.FileMode.Create)
            iTextSharp.text.pdf.PdfWriter.GetInstance(document, pdfstream)
            document.Open()
            ' The loop body runs at least once, so even an empty report gives a one-page PDF. The
            ' loop ends when pd_printpage leaves HasMorePages False.
            Do
                Using page As Bitmap = renderpage(morepages)
                    Dim png As New System.IO.MemoryStream
                    ' PNG is lossless, so table lines and text in the page picture reach the PDF
                    ' without compression artifacts.
                    page.Save(png, System.Drawing.Imaging.ImageFormat.Png)
                    Dim pageimage As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(png.ToArray())
                    ' The picture is scaled to the whole PDF page at 0,0, since the document has
                    ' zero margins. For Letter, 1700 x 2200 pixels fill 612 x 792 points, so the
                    ' 200 dots per inch are kept.
                    pageimage.ScaleAbsolute(document.PageSize.Width, document.PageSize.Height)
                    pageimage.SetAbsolutePosition(0, 0)
                    ' NewPage comes before Add, so each page picture is placed on its own page.
                    document.NewPage()
                    document.Add(pageimage)
                End Using
            Loop While morepages
            document.Close()
        End Using
    End Sub

    ''' <summary>
    ''' The next page of pd_printpage as a page-sized picture at 200 dots per inch, for exportpdf
    ''' and for printing; morepages tells whether another page follows.
    ''' </summary>
    Private Function renderpage(ByRef morepages As Boolean) As Bitmap
        ' The margins are in hundredths of an inch, the same unit that renderpage draws in after
        ' the scale transform.
        Dim margins As System.Drawing.Printing.Margins = pd.DefaultPageSettings.Margins
        ' SetResolution(100, 100) makes the graphics report 100 dots per inch. A font sized in
        ' points then measures the same number of units as on a printer, where one unit is a
        ' hundredth of an inch. For example, a 10 pt font is about 13.9 units on both.
        Dim page As New Bitmap(pwidth * 2, pheight * 2)
        page.SetResolution(100, 100)
        Using g As Graphics = Graphics.FromImage(page)
            ' A new Bitmap starts fully transparent, so it is filled white to look like paper in
            ' the PDF and on the printer.
            g.Clear(Color.White)
            ' With the scale doubled, one drawing unit becomes two pixels, so pd_printpage can
            ' draw in hundredths of an inch exactly as on a printer.
            g.ScaleTransform(2, 2)
            ' MarginBounds is the sheet less the four margins, and PageBounds is the whole sheet.
            ' For Letter with 100-unit margins, MarginBounds is (100, 100, 650, 900).
            Dim pageargs As New System.Drawing.Printing.PrintPageEventArgs(g, New Rectangle(margins.Left, margins.Top, pwidth - margins.Left - margins.Right, pheight - margins.Top - margins.Bottom), New Rectangle(0, 0, pwidth, pheight), pd.DefaultPageSettings)
            ' pd_printpage is called directly with pd as sender, so it advances the same stage
            ' flags and counters as a real print job.
            pd_printpage(pd, pageargs)
            morepages = pageargs.HasMorePages
        End Using
        ' The caller owns the returned bitmap and must dispose it, as both callers do with Using.
        Return page
    End Function

    ''' <summary>
    ''' The report header picture in the 100 units left free below the top margin (see
    ''' pd_printpage), placed as on the other report pages.
    ''' </summary>
    Sub printpageheader(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim rect As RectangleF
        ' The header starts 75 units right of the left margin and is 500 wide and 75 tall. With a
        ' 100-unit left margin it spans 175 to 675 across, leaving 25 units of the reserved header
        ' height empty below it.
        rect.X = e.MarginBounds.Left + 75
        rect.Y = e.MarginBounds.Top
        rect.Height = 75
        rect.Width = 500
        ' The stream is read again for every page.
        frmGeneral.printheader.Position = 0
        e.Graphics.DrawImage(Image.FromStream(frmGeneral.printheader), rect)
    End Sub
#End Region

#Region "Print graphs"
    ''' <summary>
    ''' Draws one result chart on the page as printtempgraph does: its tab is selected and the
    ''' chart focused, the chart is saved as a BMP, turned a quarter and stretched over the margins
    ''' below the header space.
    ''' </summary>
    Private Sub printchart(ByVal cht As System.Windows.Forms.DataVisualization.Charting.Chart, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' This requires that the chart sits directly on a TabPage inside a TabControl; otherwise
        ' the CType casts throw. The chart's page is brought to the front and focused before its
        ' picture is saved.
        CType(cht.Parent.Parent, TabControl).SelectedTab = CType(cht.Parent, TabPage)
        cht.Focus()
        Dim oMs As New System.IO.MemoryStream()
        ' SaveImage writes the chart at its on-screen size. The BMP is then read back from the
        ' same stream as a Bitmap.
        cht.SaveImage(oMs, System.Windows.Forms.DataVisualization.Charting.ChartImageFormat.Bmp)
        Dim bild As Bitmap = System.Drawing.Image.FromStream(oMs)
        ' Rotate270 turns the picture a quarter turn counter-clockwise, so a wide chart runs down
        ' the length of a portrait sheet.
        bild.RotateFlip(RotateFlipType.Rotate270FlipNone)
        ' The picture is stretched without keeping its aspect ratio, filling the margin width and
        ' the margin height less the 100 header units. With MarginBounds (100, 100, 650, 900) the
        ' chart fills (100, 200, 650, 800).
        e.Graphics.DrawImage(bild, New RectangleF(e.MarginBounds.Left, e.MarginBounds.Top + 100, e.MarginBounds.Right - e.MarginBounds.Left, e.MarginBounds.Bottom - e.MarginBounds.Top - 100))
    End Sub

    ''' <summary>
    ''' The chart is picked by frmshape.Choice. For shapes 2 and 3 the soil check box of the input
    ''' form decides between the form with soil and the form without. A Choice outside 1 to 15 draws
    ''' nothing on the page.
    ''' </summary>
    Sub printmaturitygraph(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Select Case frmshape.Choice
            Case 1 : printchart(frmrectcolfinite.Chtmature, e)
            Case 2 : printchart(If(frmrectangularfooting.chksoil.Checked, frmrectfootsoilfinite.Chtmature, frmrectfootfinite.chtmature), e)
            Case 3 : printchart(If(frmpartiallysubmerged.chksoil.Checked, frmrectfootsoilfinite.Chtmature, frmrectfootfinite.chtmature), e)
            Case 4 : printchart(frmrectcapfinite.Chtmature, e)
            Case 5 : printchart(frmtshapedfinite.Chtmature, e)
            Case 6 : printchart(frmcircularfinite.Chtmature, e)
            Case 7, 8, 9, 10 : printchart(frm1Dresults.Chtmature, e)
            Case 11, 13, 14 : printchart(frmrectprecastfinite.chtmature, e)
            Case 12 : printchart(frmprecasttypeIV.chtmature, e)
            Case 15 : printchart(frmpavementfinite.chtmaturity, e)
        End Select
    End Sub

    ''' <summary>
    ''' The mapping is the same as for the maturity chart. Only the chart members differ, and shapes
    ''' 12 and 15 use chtcompstrength and chtcompressivestrength.
    ''' </summary>
    Sub printcompstrengthgraph(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Select Case frmshape.Choice
            Case 1 : printchart(frmrectcolfinite.Chtfc, e)
            Case 2 : printchart(If(frmrectangularfooting.chksoil.Checked, frmrectfootsoilfinite.Chtfc, frmrectfootfinite.chtfc), e)
            Case 3 : printchart(If(frmpartiallysubmerged.chksoil.Checked, frmrectfootsoilfinite.Chtfc, frmrectfootfinite.chtfc), e)
            Case 4 : printchart(frmrectcapfinite.Chtfc, e)
            Case 5 : printchart(frmtshapedfinite.Chtfc, e)
            Case 6 : printchart(frmcircularfinite.Chtfc, e)
            Case 7, 8, 9, 10 : printchart(frm1Dresults.Chtfc, e)
            Case 11, 13, 14 : printchart(frmrectprecastfinite.chtfc, e)
            Case 12 : printchart(frmprecasttypeIV.chtcompstrength, e)
            Case 15 : printchart(frmpavementfinite.chtcompressivestrength, e)
        End Select
    End Sub

    ''' <summary>
    ''' Only the column, footing and bent cap results have a cracking risk chart.
    ''' </summary>
    Sub printcrackingriskgraph(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' For Choice 5 and above no case matches, and the page gets no chart.
        Select Case frmshape.Choice
            Case 1 : printchart(frmrectcolfinite.Chtcrack, e)
            Case 2 : printchart(If(frmrectangularfooting.chksoil.Checked, frmrectfootsoilfinite.Chtcrack, frmrectfootfinite.chtcrack), e)
            Case 3 : printchart(If(frmpartiallysubmerged.chksoil.Checked, frmrectfootsoilfinite.Chtcrack, frmrectfootfinite.chtcrack), e)
            Case 4 : printchart(frmrectcapfinite.Chtcrack, e)
        End Select
    End Sub

    ''' <summary>
    ''' Thermocouple charts belong to the mass concrete shapes 1 to 6.
    ''' </summary>
    Sub printthermocouplegraph(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' For Choice 7 and above no case matches, and nothing is drawn.
        Select Case frmshape.Choice
            Case 1 : printchart(frmrectcolfinite.chtthermocouple, e)
            Case 2 : printchart(If(frmrectangularfooting.chksoil.Checked, frmrectfootsoilfinite.chtthermocouple, frmrectfootfinite.chtthermocouple), e)
            Case 3 : printchart(If(frmpartiallysubmerged.chksoil.Checked, frmrectfootsoilfinite.chtthermocouple, frmrectfootfinite.chtthermocouple), e)
            Case 4 : printchart(frmrectcapfinite.chtthermocouple, e)
            Case 5 : printchart(frmtshapedfinite.chtthermocouple, e)
            Case 6 : printchart(frmcircularfinite.chtthermocouple, e)
        End Select
    End Sub

    ''' <summary>
    ''' Chloride at the (top mat of) steel, for mass concrete and bridge decks.
    ''' </summary>
    Sub printtopcorrosiongraph(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' Shapes 1 to 10 have a chart here. Choices 11 to 15 match no case and draw nothing.
        Select Case frmshape.Choice
            Case 1 : printchart(frmrectcolfinite.Chtsteel, e)
            Case 2 : printchart(If(frmrectangularfooting.chksoil.Checked, frmrectfootsoilfinite.Chtsteel, frmrectfootfinite.chtsteel), e)
            Case 3 : printchart(If(frmpartiallysubmerged.chksoil.Checked, frmrectfootsoilfinite.Chtsteel, frmrectfootfinite.chtsteel), e)
            Case 4 : printchart(frmrectcapfinite.Chtsteel, e)
            Case 5 : printchart(frmtshapedfinite.Chtsteel, e)
            Case 6 : printchart(frmcircularfinite.Chtsteel, e)
            Case 7, 8, 9, 10 : printchart(frm1Dresults.Chtsteel, e)
        End Select
    End Sub

    ''' <summary>
    ''' The bottom mat of a bridge deck (its caller checks the shape).
    ''' </summary>
    Sub printbottomcorrosiongraph(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' No Choice is checked here, so the frm1Dresults bottom steel chart is always drawn.
        printchart(frm1Dresults.chtbottomsteel, e)
    End Sub
#End Region

#Region "Precast and pavement results"
    ''' <summary>
    ''' Each of the three wrappers passes its arguments through unchanged, and only the results
    ''' ListView differs.
    ''' </summary>
    Public Sub printrectprecastresults(itm As Integer, startitem As Integer, sitm As Integer, caption As String, itemfont As Font, totwidth As Integer, txtsize As SizeF, sf As SizeF, e As System.Drawing.Printing.PrintPageEventArgs, fmt As StringFormat, itembrush As Brush, rf As RectangleF)
        printresultslist(frmrectprecastfinite.Listresults, itm, startitem, sitm, caption, itemfont, totwidth, txtsize, sf, e, fmt, itembrush, rf)
    End Sub

    Public Sub printprecasttypIVresults(itm As Integer, startitem As Integer, sitm As Integer, caption As String, itemfont As Font, totwidth As Integer, txtsize As SizeF, sf As SizeF, e As System.Drawing.Printing.PrintPageEventArgs, fmt As StringFormat, itembrush As Brush, rf As RectangleF)
        printresultslist(frmprecasttypeIV.Listresults, itm, startitem, sitm, caption, itemfont, totwidth, txtsize, sf, e, fmt, itembrush, rf)
    End Sub

    Public Sub printpavementresults(itm As Integer, startitem As Integer, sitm As Integer, caption As String, itemfont As Font, totwidth As Integer, txtsize As SizeF, sf As SizeF, e As System.Drawing.Printing.PrintPageEventArgs, fmt As StringFormat, itembrush As Brush, rf As RectangleF)
        printresultslist(frmpavementfinite.Listresults, itm, startitem, sitm, caption, itemfont, totwidth, txtsize, sf, e, fmt, itembrush, rf)
    End Sub

    ''' <summary>
    ''' The layout, width sharing, line cap and page break of printrectcolresults, for the given
    ''' results list.
    ''' </summary>
    Private Sub printresultslist(lv As ListView, itm As Integer, startitem As Integer, sitm As Integer, caption As String, itemfont As Font, totwidth As Integer, txtsize As SizeF, sf As SizeF, e As System.Drawing.Printing.PrintPageEventArgs, fmt As StringFormat, itembrush As Brush, rf As RectangleF)
        ' printresultslist overwrites caption, itemfont, txtsize, sf, rf and sitm before reading
        ' them, so they serve only as scratch space. fmt is an object shared with the caller, so
        ' the alignment of the last column drawn stays set on it afterwards. x, y, ytop,
        ' cellwidth, colwidths, pagewidth and vspacing are shared fields.
        Dim j As Integer
        ' Rows start at startitem, so a list broken across pages resumes after the last row
        ' printed. An empty list skips the loop and goes straight to the stage change at the end.
        For itm = startitem To lv.Items.Count - 1
            x = pd.DefaultPageSettings.Margins.Left
            Dim itmheight As Integer = 0

            ' colwidths is indexed by subitem, so it must have an entry for every subitem of the
            ' widest row.
            For sitm = 0 To lv.Items(itm).SubItems.Count - 1
                caption = lv.Items(itm).SubItems(sitm).Text
                ' Widths are shared in proportion to colwidths, after one padding per column of
                ' frminputcheck.ListView1 is taken off. For example, colwidths 100, pagewidth 650,
                ' 5 columns, padding 10 and totwidth 500 give 100 x (650 - 50) / 500 = 120.
                cellwidth = Convert.ToInt32(colwidths(sitm) * (pagewidth - frminputcheck.ListView1.Columns.Count * printcolumnpadding) / totwidth)
                itemfont = lv.Items(itm).Font
                sf = New SizeF(cellwidth, 100)
                txtsize = e.Graphics.MeasureString(caption, itemfont, sf, fmt)
                ' The measured height is capped at printmaxcelllines font heights, and vspacing is
                ' then added. With a 15-unit font and text needing 75 units, the height is min(75,
                ' 45) + vspacing. The row is as tall as its tallest cell.
                txtsize.Height = Math.Min(txtsize.Height, itemfont.GetHeight(e.Graphics) * printmaxcelllines) + vspacing
                If txtsize.Height > itmheight Then itmheight = Convert.ToInt32(txtsize.Height)

                Select Case lv.Columns(sitm).TextAlign
                    Case HorizontalAlignment.Center : fmt.Alignment = StringAlignment.Center
                    Case HorizontalAlignment.Left : fmt.Alignment = StringAlignment.Near
                    Case HorizontalAlignment.Right : fmt.Alignment = StringAlignment.Far
                End Select
                ' The rectangle starts one padding inside the cell and takes vspacing back off the
                ' height. DrawString clips to it, so text beyond three lines is not drawn.
                rf = New RectangleF(x + printcolumnpadding, y, cellwidth - printcolumnpadding, txtsize.Height - vspacing)
                e.Graphics.DrawString(caption, itemfont, itembrush, rf, fmt)
                ' x moves by cellwidth plus padding, while the text rectangle is cellwidth less
                ' padding wide. This leaves a padding-wide gap on both sides of each column line.
                x = x + cellwidth + printcolumnpadding
            Next
            ' y is moved below the row, and a rule is drawn across the full pagewidth under each
            ' row.
            y = y + itmheight + vspacing
            e.Graphics.DrawLine(New Pen(printbordercolor), pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
            ' The break test runs after a row has been drawn, against 95 percent of the distance
            ' from the sheet top to the bottom margin. With pheight 1100 and a 100-unit bottom
            ' margin the limit is 950, so the row that crosses it is still printed on this page.
            If y > 0.95 * (pheight - pd.DefaultPageSettings.Margins.Bottom) Then
                x = pd.DefaultPageSettings.Margins.Left
                ' The column lines run from ytop down to the last rule, with one line per column
                ' of lv. The same proportional widths as the cells place them, and one more line
                ' closes the right edge.
                For j = 0 To lv.Columns.Count - 1
                    e.Graphics.DrawLine(New Pen(printbordercolor), x, ytop, x, y)
                    cellwidth = Convert.ToInt32(colwidths(j) * (pagewidth - frminputcheck.ListView1.Columns.Count * printcolumnpadding) / totwidth)
                    x = x + cellwidth + printcolumnpadding
                Next
                e.Graphics.DrawLine(New Pen(printbordercolor), x, ytop, x, y)
                e.Graphics.DrawLine(New Pen(printbordercolor), pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
                ' The method returns before the stage flags change, so the next page enters the
                ' calculated results stage again.
                e.HasMorePages = True
                startitem = itm + 1
                Return
            End If
        Next
        ' When the list is finished, the job moves to the first input table. HasMorePages is not
        ' set here, so the caller decides whether that starts on a new page.
        printlistview2 = False
        printlistview1 = True
        printcalculatedresults = False
    End Sub
#End Region

#Region "SiteManager"
    ''' <summary>
    ''' The whole SiteManager XML goes to the file chosen here, never to the analysis file.
    ''' </summary>
    Private Sub mnusitemanager_Click(sender As Object, e As EventArgs) Handles mnusitemanager.Click
        ' The extension and filter are set on every click. A cancel writes nothing.
        SaveSiteManager.DefaultExt = ".xml"
        SaveSiteManager.Filter = "xml files (*.xml)|*.xml"
        If SaveSiteManager.ShowDialog() = DialogResult.OK Then
            exportforsitemanager(SaveSiteManager.FileName)
        End If
    End Sub

    ''' <summary>
    ''' WriteElementString takes strings, so numbers, booleans and dates are converted by VB.
    ''' Decimals and dates follow the current culture, for example a comma as the decimal separator,
    ''' and booleans become True or False. Element names are the form and member paths as literal
    ''' text.
    ''' </summary>
    Private Sub sitemanagergeneral(ByVal sitemanagerwriter As System.Xml.XmlWriter)
        sitemanagerwriter.WriteStartElement("General_Inputs")
        sitemanagerwriter.WriteElementString("frmGeneral.unitlength", frmGeneral.unitlength)
        sitemanagerwriter.WriteElementString("frmGeneral.unitweight", frmGeneral.unitweight)
        sitemanagerwriter.WriteElementString("frmGeneral.unittype", frmGeneral.unittype)
        sitemanagerwriter.WriteElementString("frmGeneral.unitdegree", frmGeneral.unitdegree)
        sitemanagerwriter.WriteElementString("frmGeneral.unitH", frmGeneral.unitH)
        sitemanagerwriter.WriteElementString("frmGeneral.unitF", frmGeneral.unitF)
        sitemanagerwriter.WriteElementString("frmGeneral.cbochlorideunits.Text", frmGeneral.cbochlorideunits.Text)
        sitemanagerwriter.WriteElementString("frmGeneral.nudtempduration.Value", frmGeneral.nudtempduration.Value)
        sitemanagerwriter.WriteElementString("frmGeneral.cboreliability.Text", frmGeneral.cboreliability.Text)
        sitemanagerwriter.WriteElementString("frmGeneral.cboplacementtime.Text", frmGeneral.cboplacementtime.Text)
        sitemanagerwriter.WriteElementString("frmGeneral.cbostate.Text", frmGeneral.cbostate.Text)
        sitemanagerwriter.WriteElementString("frmGeneral.cboprojectlocation.Text", frmGeneral.cboprojectlocation.Text)
        sitemanagerwriter.WriteElementString("frmGeneral.MonthCalendar1.SelectionStart", frmGeneral.MonthCalendar1.SelectionStart)
        sitemanagerwriter.WriteEndElement()
    End Sub

    ''' <summary>
    ''' The shape choice and the dimensions of every mass concrete shape, as the analysis file
    ''' holds them.
    ''' </summary>
    Private Sub sitemanagershapes(ByVal sitemanagerwriter As System.Xml.XmlWriter)
        ' Every shape's dimensions are written, whichever shape frmshape.Choice selects, so a
        ' reader receives values for all shapes.
        sitemanagerwriter.WriteStartElement("Shape_Inputs")
        sitemanagerwriter.WriteElementString("frmshape.surrounded", frmshape.surrounded)
        sitemanagerwriter.WriteElementString("frmshape.Choice", frmshape.Choice)
        sitemanagerwriter.WriteElementString("frmmembertype.membertypeid", frmmembertype.membertypeid)
        sitemanagerwriter.WriteElementString("frmrectangularcolumn.chksubmerged.Checked", frmrectangularcolumn.chksubmerged.Checked)
        sitemanagerwriter.WriteElementString("frmrectangularcolumn.rectcolwidth", frmrectangularcolumn.rectcolwidth)
        sitemanagerwriter.WriteElementString("frmrectangularcolumn.rectcoldepth", frmrectangularcolumn.rectcoldepth)
        sitemanagerwriter.WriteElementString("frmrectangularfooting.chksoil.Checked", frmrectangularfooting.chksoil.Checked)
        sitemanagerwriter.WriteElementString("frmrectangularfooting.chksubmerged.Checked", frmrectangularfooting.chksubmerged.Checked)
        sitemanagerwriter.WriteElementString("frmrectangularfooting.rectfootwidth", frmrectangularfooting.rectfootwidth)
        sitemanagerwriter.WriteElementString("frmrectangularfooting.rectfootdepth", frmrectangularfooting.rectfootdepth)
        sitemanagerwriter.WriteElementString("frmrectangularfooting.rectfootlength", frmrectangularfooting.rectfootlength)
        sitemanagerwriter.WriteElementString("frmrectangularfooting.rad2danalysis.Checked", frmrectangularfooting.rad2danalysis.Checked)
        sitemanagerwriter.WriteElementString("frmrectangularfooting.rad3danalysis.Checked", frmrectangularfooting.rad3danalysis.Checked)
        sitemanagerwriter.WriteElementString("frmpartiallysubmerged.chksoil.Checked", frmpartiallysubmerged.chksoil.Checked)
        sitemanagerwriter.WriteElementString("frmpartiallysubmerged.partsubwidth", frmpartiallysubmerged.partsubwidth)
        sitemanagerwriter.WriteElementString("frmpartiallysubmerged.partsubdepth", frmpartiallysubmerged.partsubdepth)
        sitemanagerwriter.WriteElementString("frmpartiallysubmerged.partsubwaterdepth", frmpartiallysubmerged.partsubwaterdepth)
        sitemanagerwriter.WriteElementString("frmpartiallysubmerged.partsublength", frmpartiallysubmerged.partsublength)
        sitemanagerwriter.WriteElementString("frmpartiallysubmerged.rad2danalysis.Checked", frmpartiallysubmerged.rad2danalysis.Checked)
        sitemanagerwriter.WriteElementString("frmpartiallysubmerged.rad3danalysis.Checked", frmpartiallysubmerged.rad3danalysis.Checked)
        sitemanagerwriter.WriteElementString("frmTshapedcap.Tshapewidth", frmTshapedcap.Tshapewidth)
        sitemanagerwriter.WriteElementString("frmTshapedcap.Tshapeheight", frmTshapedcap.Tshapeheight)
        sitemanagerwriter.WriteElementString("frmTshapedcap.Tshapeseatheight", frmTshapedcap.Tshapeseatheight)
        sitemanagerwriter.WriteElementString("frmTshapedcap.Tshapetopwidth", frmTshapedcap.Tshapetopwidth)
        sitemanagerwriter.WriteElementString("frmrectangularcap.rectcapwidth", frmrectangularcap.rectcapwidth)
        sitemanagerwriter.WriteElementString("frmrectangularcap.rectcapdepth", frmrectangularcap.rectcapdepth)
        sitemanagerwriter.WriteElementString("frmrectangularcap.chkdolphin.Checked", frmrectangularcap.chkdolphin.Checked)
        sitemanagerwriter.WriteElementString("frmcircularcolumn.chksubmerged.Checked", frmcircularcolumn.chksubmerged.Checked)
        sitemanagerwriter.WriteElementString("frmcircularcolumn.chksoil.Checked", frmcircularcolumn.chksoil.Checked)
        sitemanagerwriter.WriteElementString("frmcircularcolumn.circcolumndiameter", frmcircularcolumn.circcolumndiameter)
        sitemanagerwriter.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Bridge deck and pavement dimensions.
    ''' </summary>
    Private Sub sitemanagerdeckdimensions(ByVal sitemanagerwriter As System.Xml.XmlWriter)
        ' Deck and pavement inputs share one element, and both are written whatever the chosen
        ' shape.
        sitemanagerwriter.WriteStartElement("Deck_Dimension_Inputs")
        sitemanagerwriter.WriteElementString("frmdeckdimensions.nuddeckthickness.Value", frmdeckdimensions.nuddeckthickness.Value)
        sitemanagerwriter.WriteElementString("frmdeckdimensions.nudcoverdepth.Value", frmdeckdimensions.nudcoverdepth.Value)
        sitemanagerwriter.WriteElementString("frmdeckdimensions.nudnummatssteel.Value", frmdeckdimensions.nudnummatssteel.Value)
        sitemanagerwriter.WriteElementString("frmdeckdimensions.nudbottommatcover.Value", frmdeckdimensions.nudbottommatcover.Value)
        sitemanagerwriter.WriteElementString("frmdeckdimensions.chkprecastpanel.Checked", frmdeckdimensions.chkprecastpanel.Checked)
        sitemanagerwriter.WriteElementString("frmdeckdimensions.nudprecastpanelthickness.Value", frmdeckdimensions.nudprecastpanelthickness.Value)
        sitemanagerwriter.WriteElementString("frmpavementdimensions.nudpavementthickness.Value", frmpavementdimensions.nudpavementthickness.Value)
        sitemanagerwriter.WriteElementString("frmpavementdimensions.nudsubbase1thickness.Value", frmpavementdimensions.nudsubbase1thickness.Value)
        sitemanagerwriter.WriteElementString("frmpavementdimensions.cbosubbase1type.Text", frmpavementdimensions.cbosubbase1type.Text)
        sitemanagerwriter.WriteElementString("frmpavementdimensions.chksecondsubbase.Checked", frmpavementdimensions.chksecondsubbase.Checked)
        sitemanagerwriter.WriteElementString("frmpavementdimensions.cbosubbase2type.Text", frmpavementdimensions.cbosubbase2type.Text)
        sitemanagerwriter.WriteElementString("frmpavementdimensions.nudsubbase2thickness.Value", frmpavementdimensions.nudsubbase2thickness.Value)
        sitemanagerwriter.WriteElementString("frmpavementdimensions.cbosubgrade.Text", frmpavementdimensions.cbosubgrade.Text)
        sitemanagerwriter.WriteEndElement()
    End Sub

    ''' <summary>
    ''' The main and precast panel mixtures share one writer. Only the section name and the element
    ''' prefix differ.
    ''' </summary>
    Private Sub sitemanagermixproportions(ByVal sitemanagerwriter As System.Xml.XmlWriter)
        sitemanagermixform(sitemanagerwriter, "Mixture_Proportion_Inputs", "frmmixtureproportioninputs", frmmixtureproportioninputs)
    End Sub

    Private Sub sitemanagerprecastpanelmixproportions(ByVal sitemanagerwriter As System.Xml.XmlWriter)
        sitemanagermixform(sitemanagerwriter, "Precast_Panel_Mixture_Proportion_Inputs", "frmprecastpanelmixproportions", frmprecastpanelmixproportions)
    End Sub

    ''' <summary>
    ''' One mixture proportion form; the element names start with the form's field name.
    ''' </summary>
    Private Shared Sub sitemanagermixform(ByVal sitemanagerwriter As System.Xml.XmlWriter, section As String, frmname As String, frm As formmixtureproportioninputs)
        ' frm is typed as formmixtureproportioninputs and the method is Shared, so every value
        ' comes from the form passed in. The element order is fixed, and check boxes become True
        ' or False.
        sitemanagerwriter.WriteStartElement(section)
        sitemanagerwriter.WriteElementString(frmname & ".cboclassc.Checked", frm.cboclassc.Checked)
        sitemanagerwriter.WriteElementString(frmname & ".cboclassf.Checked", frm.cboclassf.Checked)
        sitemanagerwriter.WriteElementString(frmname & ".cboslag.Checked", frm.cboslag.Checked)
        sitemanagerwriter.WriteElementString(frmname & ".cbosilicafume.Checked", frm.cbosilicafume.Checked)
        sitemanagerwriter.WriteElementString(frmname & ".chkultrafine.Checked", frm.chkultrafine.Checked)
        sitemanagerwriter.WriteElementString(frmname & ".cementcontent", frm.cementcontent)
        sitemanagerwriter.WriteElementString(frmname & ".watercontent", frm.watercontent)
        sitemanagerwriter.WriteElementString(frmname & ".coarseaggregatecontent", frm.coarseaggregatecontent)
        sitemanagerwriter.WriteElementString(frmname & ".fineaggregatecontent", frm.fineaggregatecontent)
        sitemanagerwriter.WriteElementString(frmname & ".aircontent", frm.aircontent)
        sitemanagerwriter.WriteElementString(frmname & ".classccontent", frm.classccontent)
        sitemanagerwriter.WriteElementString(frmname & ".classcCaO", frm.classcCaO)
        sitemanagerwriter.WriteElementString(frmname & ".classfcontent", frm.classfcontent)
        sitemanagerwriter.WriteElementString(frmname & ".classfCaO", frm.classfCaO)
        sitemanagerwriter.WriteElementString(frmname & ".slagcontent", frm.slagcontent)
        sitemanagerwriter.WriteElementString(frmname & ".silicafumecontent", frm.silicafumecontent)
        sitemanagerwriter.WriteElementString(frmname & ".ultrafinecontent", frm.ultrafinecontent)
        sitemanagerwriter.WriteElementString(frmname & ".chklowrange.Checked", frm.chklowrange.Checked)
        sitemanagerwriter.WriteElementString(frmname & ".chkmidrange.Checked", frm.chkmidrange.Checked)
        sitemanagerwriter.WriteElementString(frmname & ".chkhighrange.Checked", frm.chkhighrange.Checked)
        sitemanagerwriter.WriteElementString(frmname & ".chkpchrwr.Checked", frm.chkpchrwr.Checked)
        sitemanagerwriter.WriteElementString(frmname & ".chkretarder.Checked", frm.chkretarder.Checked)
        sitemanagerwriter.WriteElementString(frmname & ".chkaccelerator.Checked", frm.chkaccelerator.Checked)
        sitemanagerwriter.WriteElementString(frmname & ".chkdci.Checked", frm.chkdci.Checked)
        sitemanagerwriter.WriteElementString(frmname & ".chksra.Checked", frm.chksra.Checked)
        sitemanagerwriter.WriteElementString(frmname & ".sackscement", frm.sackscement)
        sitemanagerwriter.WriteElementString(frmname & ".waterpersack", frm.waterpersack)
        sitemanagerwriter.WriteElementString(frmname & ".watertocement", frm.watertocement)
        sitemanagerwriter.WriteElementString(frmname & ".watertocementitious", frm.watertocementitious)
        sitemanagerwriter.WriteElementString(frmname & ".waterreducertype", frm.waterreducertype)
        sitemanagerwriter.WriteEndElement()
    End Sub

    ''' <summary>
    ''' The main and precast panel ACI 211 forms share one writer and differ only by section name
    ''' and element prefix.
    ''' </summary>
    Private Sub sitemanageraci211(ByVal sitemanagerwriter As System.Xml.XmlWriter)
        sitemanageraci211form(sitemanagerwriter, "ACI211_Inputs", "frmaci211", frmaci211)
    End Sub

    Private Sub sitemanagerprecastpanelaci211(ByVal sitemanagerwriter As System.Xml.XmlWriter)
        sitemanageraci211form(sitemanagerwriter, "Precast_Panel_ACI211_Inputs", "frmprecastpanelaci211", frmprecastpanelaci211)
    End Sub

    ''' <summary>
    ''' One ACI 211 form, with its sieve table (rows 1 to 6, columns 0 to 15) as elements
    ''' aggregatesieve{row}_{column}. Also used by the form's own SiteManager button.
    ''' </summary>
    Friend Shared Sub sitemanageraci211form(ByVal sitemanagerwriter As System.Xml.XmlWriter, section As String, frmname As String, frm As formaci211)
        ' This is Shared and Friend and uses only its arguments, so any formaci211 instance can
        ' write itself into an open writer. The caller must have opened the document and must
        ' close it.
        sitemanagerwriter.WriteStartElement(section)
        sitemanagerwriter.WriteElementString(frmname & ".nudspecifiedstrength.Value", frm.nudspecifiedstrength.Value)
        sitemanagerwriter.WriteElementString(frmname & ".cbonumberstddevtests.Text", frm.cbonumberstddevtests.Text)
        sitemanagerwriter.WriteElementString(frmname & ".nudair.Value", frm.nudair.Value)
        sitemanagerwriter.WriteElementString(frmname & ".nudslump.Value", frm.nudslump.Value)
        sitemanagerwriter.WriteElementString(frmname & ".nudstandarddeviation.Value", frm.nudstandarddeviation.Value)
        ' The default gradation and its optimization method come from the form's getter methods,
        ' not from controls.
        sitemanagerwriter.WriteElementString(frmname & ".defaultgradation", frm.getdefaultgradation())
        sitemanagerwriter.WriteElementString(frmname & ".defaultgradationoptimizationmethod", frm.getdefaultgradationoptimizationmethod())
        sitemanagerwriter.WriteElementString(frmname & ".chkoptimizeaggregates.Checked", frm.chkoptimizeaggregates.Checked)
        sitemanagerwriter.WriteElementString(frmname & ".radnegligible.Checked", frm.radnegligible.Checked)
        sitemanagerwriter.WriteElementString(frmname & ".radmoderate.Checked", frm.radmoderate.Checked)
        sitemanagerwriter.WriteElementString(frmname & ".radsevere.Checked", frm.radsevere.Checked)
        sitemanagerwriter.WriteElementString(frmname & ".radverysevere.Checked", frm.radverysevere.Checked)
        sitemanagerwriter.WriteElementString(frmname & ".chkdeicing.Checked", frm.chkdeicing.Checked)
        sitemanagerwriter.WriteElementString(frmname & ".chkfreezingthawing.Checked", frm.chkfreezingthawing.Checked)
        sitemanagerwriter.WriteElementString(frmname & ".chklowpermeability.Checked", frm.chklowpermeability.Checked)
        sitemanagerwriter.WriteElementString(frmname & ".nudcfa.Value", frm.nudcfa.Value)
        sitemanagerwriter.WriteElementString(frmname & ".nudsgcfa.Value", frm.nudsgcfa.Value)
        sitemanagerwriter.WriteElementString(frmname & ".nudffa.Value", frm.nudffa.Value)
        sitemanagerwriter.WriteElementString(frmname & ".nudsgffa.Value", frm.nudsgffa.Value)
        sitemanagerwriter.WriteElementString(frmname & ".nudslag.Value", frm.nudslag.Value)
        sitemanagerwriter.WriteElementString(frmname & ".nudsgslag.Value", frm.nudsgslag.Value)
        sitemanagerwriter.WriteElementString(frmname & ".nudsilica.Value", frm.nudsilica.Value)
        sitemanagerwriter.WriteElementString(frmname & ".nudsgsilica.Value", frm.nudsgsilica.Value)
        sitemanagerwriter.WriteElementString(frmname & ".nuduffa.Value", frm.nuduffa.Value)
        sitemanagerwriter.WriteElementString(frmname & ".nudsguffa.Value", frm.nudsguffa.Value)
        sitemanagerwriter.WriteElementString(frmname & ".nudsgcement.Value", frm.nudsgcement.Value)
        sitemanagerwriter.WriteElementString(frmname & ".nudsgcoarse.Value", frm.nudsgcoarse.Value)
        sitemanagerwriter.WriteElementString(frmname & ".nuddryrodded.Value", frm.nuddryrodded.Value)
        sitemanagerwriter.WriteElementString(frmname & ".nudfineness.Value", frm.nudfineness.Value)
        sitemanagerwriter.WriteElementString(frmname & ".nudsgfine.Value", frm.nudsgfine.Value)
        sitemanagerwriter.WriteElementString(frmname & ".chktypeA.Checked", frm.chktypeA.Checked)
        sitemanagerwriter.WriteElementString(frmname & ".trktypeA.Value", frm.trktypeA.Value)
        sitemanagerwriter.WriteElementString(frmname & ".chkmidrange.Checked", frm.chkmidrange.Checked)
        sitemanagerwriter.WriteElementString(frmname & ".trkmidrange.Value", frm.trkmidrange.Value)
        sitemanagerwriter.WriteElementString(frmname & ".chktypeF.Checked", frm.chktypeF.Checked)
        sitemanagerwriter.WriteElementString(frmname & ".trktypeF.Value", frm.trktypeF.Value)
        sitemanagerwriter.WriteElementString(frmname & ".trkair.Value", frm.trkair.Value)
        sitemanagerwriter.WriteElementString(frmname & ".trkaggshape.Value", frm.trkaggshape.Value)
        sitemanagerwriter.WriteElementString(frmname & ".trkgrading.Value", frm.trkgrading.Value)
        sitemanagerwriter.WriteElementString(frmname & ".trkmineral.Value", frm.trkmineral.Value)
        sitemanagerwriter.WriteElementString(frmname & ".trkother.Value", frm.trkother.Value)
        sitemanagerwriter.WriteElementString(frmname & ".chkfixwtocm.Checked", frm.chkfixwtocm.Checked)
        sitemanagerwriter.WriteElementString(frmname & ".nudwtob.Value", frm.nudwtob.Value)
        ' The sieve values sit in their own nested element, which the first of the two closing
        ' calls below ends before the section is closed.
        sitemanagerwriter.WriteStartElement("aggregate_sieve_values")
        For sieveselector As Integer = 1 To 6
            For gradingselector As Integer = 0 To 15
                ' The loops write 6 x 16 = 96 elements, such as frmaci211.aggregatesieve3_7 for
                ' row 3, column 7. Row 0 of the array is never written.
                sitemanagerwriter.WriteElementString(frmname & ".aggregatesieve" & sieveselector & "_" & gradingselector, frm.aggregatesieve(sieveselector, gradingselector))
            Next
        Next
        sitemanagerwriter.WriteEndElement()
        sitemanagerwriter.WriteEndElement()
    End Sub

    ''' <summary>
    ''' The same values, in the same order, as savematerialinputs.
    ''' </summary>
    Private Sub sitemanagermaterials(ByVal sitemanagerwriter As System.Xml.XmlWriter)
        ' These are the cement type, composition, hydration parameters, aggregate choices and
        ' thermal inputs of the material form, written in a fixed order under Material_Inputs.
        sitemanagerwriter.WriteStartElement("Material_Inputs")
        sitemanagerwriter.WriteElementString("frmmaterialinputs.cbocementtype.Text", frmmaterialinputs.cbocementtype.Text)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.nudCO2.Value", frmmaterialinputs.nudCO2.Value)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.cbomanualcement.Checked", frmmaterialinputs.cbomanualcement.Checked)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.cbomanualhydration.Checked", frmmaterialinputs.cbomanualhydration.Checked)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.C3S", frmmaterialinputs.C3S)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.C2S", frmmaterialinputs.C2S)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.C3A", frmmaterialinputs.C3A)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.C4AF", frmmaterialinputs.C4AF)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.freeCaO", frmmaterialinputs.freeCaO)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.SO3", frmmaterialinputs.SO3)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.MgO", frmmaterialinputs.MgO)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.blaine", frmmaterialinputs.blaine)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.Na2O", frmmaterialinputs.Na2O)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.K2O", frmmaterialinputs.K2O)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.alite", frmmaterialinputs.alite)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.belite", frmmaterialinputs.belite)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.aluminate", frmmaterialinputs.aluminate)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.ferrite", frmmaterialinputs.ferrite)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.gypsum", frmmaterialinputs.gypsum)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.bassanite", frmmaterialinputs.bassanite)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.anhydrite", frmmaterialinputs.anhydrite)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.periclase", frmmaterialinputs.periclase)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.arcanite", frmmaterialinputs.arcanite)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.calcite", frmmaterialinputs.calcite)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.actenergy", frmmaterialinputs.actenergy)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.tau", frmmaterialinputs.tau)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.beta", frmmaterialinputs.beta)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.alpha", frmmaterialinputs.alpha)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.hu", frmmaterialinputs.hu)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.cbocoarseaggtype.Text", frmmaterialinputs.cbocoarseaggtype.Text)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.cbosecondcoarseagg.Text", frmmaterialinputs.cbosecondcoarseagg.Text)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.cbothirdcoarseagg.Text", frmmaterialinputs.cbothirdcoarseagg.Text)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.cbofineaggtype.Text", frmmaterialinputs.cbofineaggtype.Text)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.cbosecondfineagg.Text", frmmaterialinputs.cbosecondfineagg.Text)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.cbonumcoarseagg.Text", frmmaterialinputs.cbonumcoarseagg.Text)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.cbonumfineagg.Text", frmmaterialinputs.cbonumfineagg.Text)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.nudfirstcoarsepercent.Value", frmmaterialinputs.nudfirstcoarsepercent.Value)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.nudsecondcoarsepercent.Value", frmmaterialinputs.nudsecondcoarsepercent.Value)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.nudthirdcoarsepercent.Value", frmmaterialinputs.nudthirdcoarsepercent.Value)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.nudfirstfinepercent.Value", frmmaterialinputs.nudfirstfinepercent.Value)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.nudsecondfinepercent.Value", frmmaterialinputs.nudsecondfinepercent.Value)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.chkmanualCTE.Checked", frmmaterialinputs.chkmanualCTE.Checked)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.nudCTE.Value", frmmaterialinputs.nudCTE.Value)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.nudconcretek.Value", frmmaterialinputs.nudconcretek.Value)
        sitemanagerwriter.WriteElementString("frmmaterialinputs.nudaggregateCp.Value", frmmaterialinputs.nudaggregateCp.Value)
        sitemanagerwriter.WriteEndElement()
    End Sub
#End Region

End Class
