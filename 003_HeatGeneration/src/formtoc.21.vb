' Prints a multi-page report through the PrintPage handler of the print document pd, calling it
' once per page. Each page gets a header, a footer with the report and page numbers, and a header
' row built from frminputcheck.ListView1. The content follows a fixed order: the
' calculated-results block for the chosen shape, then the rows of ListView1 and ListView2, then
' one graph per page. Form-level flags, page counters and a static row index carry the position
' from one call to the next. Once everything is printed, the last call resets that state for the
' next print job.
Imports GeneralMatrix.tmatrix
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports dbAutoTrack.PDFWriter
Imports HeatGeneration.subroutines

Partial Public Class formtoc
    Inherits Form

#Region "Variables, functions,subs,dims"

#End Region

#Region "Printing"
    ''' <summary>
    ''' Runs once per printed page; e.HasMorePages tells the print system whether to call it again,
    ''' and every early Exit Sub leaves the shared flags and boxstart pointing at where the next
    ''' page must resume.
    ''' </summary>
    Sub pd_printpage(sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pd.PrintPage
        ' pageno is never reset within a job, only at the end of the job, so it counts pages
        ' across all calls for the footer.
        pageno += 1

        ' Printable area is the stored paper size minus the default margins; pagewidth is what the
        ' table columns are scaled to fit.
        pagewidth = pwidth - (pd.DefaultPageSettings.Margins.Left + pd.DefaultPageSettings.Margins.Right)
        pageheight = pheight - (pd.DefaultPageSettings.Margins.Top + pd.DefaultPageSettings.Margins.Bottom)

        x = pd.DefaultPageSettings.Margins.Left
        ' Content starts 100 units below the top margin, leaving room for what printpageheader
        ' draws above it.
        y = pd.DefaultPageSettings.Margins.Top + 100
        Dim myfont As Font = New Font(frminputcheck.ListView1.Font, FontStyle.Regular)

        Dim colcount As Integer, totalwidth As Integer
        ' Column widths are re-read from ListView1 on every page, so the printed proportions
        ' follow the on-screen widths; totalwidth is their sum and the divisor for scaling.
        For colcount = 0 To frminputcheck.ListView1.Columns.Count - 1
            colwidths(colcount) = frminputcheck.ListView1.Columns(colcount).Width
            totalwidth += colwidths(colcount)
        Next

        printpageheader(e)

        Dim cellText As String = " "
        Dim columnheaderfont As Font = New Font(frminputcheck.ListView1.Font, frminputcheck.ListView1.Font.Style Or FontStyle.Bold)
        Dim itemfont As Font = New Font(frminputcheck.ListView1.Font, frminputcheck.ListView1.Font.Style Or FontStyle.Regular)

        Dim columnheaderbrush As New SolidBrush(Color.Black)
        Dim cellbrush As Brush = Brushes.Black
        Dim cellpen As Pen = New Pen(Color.Blue, 1)
        Dim borderpen As Pen = New Pen(printbordercolor)
        ' createditemfont keeps a handle to the font created here, because itemfont is later
        ' reassigned to fonts owned by ListView items, which must not be disposed.
        Dim createditemfont As Font = itemfont


        Dim stringformat As StringFormat = New StringFormat()
        stringformat.Trimming = StringTrimming.EllipsisCharacter

        ' ytop marks the top of the table so the vertical grid lines drawn later span from here
        ' down to the last row printed on this page.
        ytop = y

        If pd.DefaultPageSettings.Landscape And printgraphs = False Then
            e.Graphics.DrawLine(borderpen, pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
        Else
            e.Graphics.DrawLine(borderpen, pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
        End If

        ' Footer text is drawn at a fixed x of 600 on the bottom margin line, independent of page
        ' width.
        e.Graphics.DrawString("Report # " & reportnum & " Page " & pageno, myfont, Brushes.Black, 600, e.MarginBounds.Bottom)

        Dim colcounter As Integer, itemsize As SizeF, rowcounter As Integer, cellsize As SizeF
        Dim newtextrect As RectangleF


        For colcounter = 0 To frminputcheck.ListView1.Columns.Count - 1

            cellText = frminputcheck.ListView1.Columns(colcounter).Text
            ' Each column gets its share of the page width after padding is removed. For example,
            ' with widths 100, 200 and 100 (total 400), a pagewidth of 700 and padding 10, the
            ' space left is 670, so the columns are 168, 335 and 168, each followed by 10 units of
            ' padding.
            cellwidth = Convert.ToInt32(colwidths(colcounter) * (pagewidth - ((frminputcheck.ListView1.Columns.Count - 0) * printcolumnpadding)) / totalwidth)
            itemsize = e.Graphics.MeasureString(cellText, columnheaderfont)
            ' The header height is capped at printmaxcelllines lines of the bold font, so a long
            ' header text cannot push the table down arbitrarily.
            itemsize.Height = Math.Min(itemsize.Height, columnheaderfont.GetHeight(e.Graphics) * printmaxcelllines)
            cellheight = Convert.ToInt32(itemsize.Height)
            Dim cellrect As Rectangle = New Rectangle(x, y, cellwidth + printcolumnpadding, cellheight)

            newtextrect = New RectangleF(x + printcolumnpadding, y + 2, cellwidth - printcolumnpadding, cellheight)
            stringformat.Alignment = StringAlignment.Center
            e.Graphics.DrawString(cellText, columnheaderfont, columnheaderbrush, newtextrect, stringformat)

            x += cellwidth + printcolumnpadding
        Next


        ' The next row starts below the tallest header plus spacing, with an extra 8 units so the
        ' separator line clears the header text.
        y += cellheight + vspacing + 8

        If pd.DefaultPageSettings.Landscape And printgraphs = False Then
            e.Graphics.DrawLine(borderpen, pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
        Else
            e.Graphics.DrawLine(borderpen, pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
        End If

        stringformat.Trimming = StringTrimming.EllipsisCharacter

        '*********************************************************printing other results************************************************************
        Static boxstart As Integer
        Dim boxend As Integer, tempcolcount As Integer
        ' boxstart is Static, so it survives between PrintPage calls and holds the row to resume
        ' at. It is passed to the results printer together with the current layout objects.
        If printcalculatedresults = True Then
            ' The shape choice selects the results printer. Choices 7 to 10 share the bridge
            ' printer and 11, 13 and 14 share the rectangular precast one. For choices 2 and 3 the
            ' soil checkbox on the matching input form decides between the soil and the plain
            ' footing variant.
            Select Case frmshape.Choice
                Case 1
                    printrectcolresults(rowcounter, boxstart, boxend, cellText, itemfont, totalwidth, itemsize, cellsize, e, stringformat, cellbrush, newtextrect)
                Case 2
                    If frmrectangularfooting.chksoil.Checked = True Then
                        printrectfootsoilresults(rowcounter, boxstart, boxend, cellText, itemfont, totalwidth, itemsize, cellsize, e, stringformat, cellbrush, newtextrect)
                    Else
                        printrectfootingresults(rowcounter, boxstart, boxend, cellText, itemfont, totalwidth, itemsize, cellsize, e, stringformat, cellbrush, newtextrect)
                    End If
                Case 3
                    If frmpartiallysubmerged.chksoil.Checked = True Then
                        printrectfootsoilresults(rowcounter, boxstart, boxend, cellText, itemfont, totalwidth, itemsize, cellsize, e, stringformat, cellbrush, newtextrect)
                    Else
                        printrectfootingresults(rowcounter, boxstart, boxend, cellText, itemfont, totalwidth, itemsize, cellsize, e, stringformat, cellbrush, newtextrect)
                    End If
                Case 4
                    printrectcapresults(rowcounter, boxstart, boxend, cellText, itemfont, totalwidth, itemsize, cellsize, e, stringformat, cellbrush, newtextrect)
                Case 5
                    printtshapedresults(rowcounter, boxstart, boxend, cellText, itemfont, totalwidth, itemsize, cellsize, e, stringformat, cellbrush, newtextrect)
                Case 6
                    printcircularcolumnresults(rowcounter, boxstart, boxend, cellText, itemfont, totalwidth, itemsize, cellsize, e, stringformat, cellbrush, newtextrect)
                Case 7
                    printbridgeresults(rowcounter, boxstart, boxend, cellText, itemfont, totalwidth, itemsize, cellsize, e, stringformat, cellbrush, newtextrect)
                Case 8
                    printbridgeresults(rowcounter, boxstart, boxend, cellText, itemfont, totalwidth, itemsize, cellsize, e, stringformat, cellbrush, newtextrect)
                Case 9
                    printbridgeresults(rowcounter, boxstart, boxend, cellText, itemfont, totalwidth, itemsize, cellsize, e, stringformat, cellbrush, newtextrect)
                Case 10
                    printbridgeresults(rowcounter, boxstart, boxend, cellText, itemfont, totalwidth, itemsize, cellsize, e, stringformat, cellbrush, newtextrect)
                Case 11
                    printrectprecastresults(rowcounter, boxstart, boxend, cellText, itemfont, totalwidth, itemsize, cellsize, e, stringformat, cellbrush, newtextrect)
                Case 12
                    printprecasttypIVresults(rowcounter, boxstart, boxend, cellText, itemfont, totalwidth, itemsize, cellsize, e, stringformat, cellbrush, newtextrect)
                Case 13
                    printrectprecastresults(rowcounter, boxstart, boxend, cellText, itemfont, totalwidth, itemsize, cellsize, e, stringformat, cellbrush, newtextrect)
                Case 14
                    printrectprecastresults(rowcounter, boxstart, boxend, cellText, itemfont, totalwidth, itemsize, cellsize, e, stringformat, cellbrush, newtextrect)
                Case 15
                    printpavementresults(rowcounter, boxstart, boxend, cellText, itemfont, totalwidth, itemsize, cellsize, e, stringformat, cellbrush, newtextrect)
            End Select
        End If
        '*********************************************************printing inputs************************************************************

        If printlistview1 = True Then
            ' Resumes at boxstart, which is 0 for a fresh list or the row after the last one that
            ' fitted on the previous page.
            For rowcounter = boxstart To frminputcheck.ListView1.Items.Count - 1

                x = pd.DefaultPageSettings.Margins.Left
                Dim maxheight As Integer = 0
                ' Cells are laid out left to right from the left margin, using the same
                ' proportional widths as the header row so the columns line up.
                For colcounter = 0 To frminputcheck.ListView1.Items(rowcounter).SubItems.Count - 1

                    cellText = frminputcheck.ListView1.Items(rowcounter).SubItems(colcounter).Text
                    cellwidth = Convert.ToInt32(colwidths(colcounter) * (pagewidth - frminputcheck.ListView1.Columns.Count * printcolumnpadding) / totalwidth)
                    itemfont = frminputcheck.ListView1.Items(rowcounter).Font
                    ' Measuring against a box cellwidth wide lets MeasureString wrap the text and
                    ' report its wrapped height. The 100-unit height is only the measuring limit.
                    Dim maxsize As New SizeF(cellwidth, 100)
                    itemsize = e.Graphics.MeasureString(cellText, itemfont, maxsize, stringformat)
                    ' The height is capped at printmaxcelllines lines of the row's font, then
                    ' vspacing is added. maxheight keeps the tallest cell so the whole row
                    ' advances by one common height.
                    itemsize.Height = Math.Min(itemsize.Height, itemfont.GetHeight(e.Graphics) * printmaxcelllines) + vspacing
                    If itemsize.Height > maxheight Then maxheight = Convert.ToInt32(itemsize.Height)

                    ' Horizontal alignment copies the on-screen column alignment. The StringFormat
                    ' is shared, so each cell sets it before drawing; alignments outside these
                    ' three keep the previous value.
                    Select Case frminputcheck.ListView1.Columns(colcounter).TextAlign
                        Case HorizontalAlignment.Center
                            stringformat.Alignment = StringAlignment.Center
                        Case HorizontalAlignment.Left
                            stringformat.Alignment = StringAlignment.Near
                        Case HorizontalAlignment.Right
                            stringformat.Alignment = StringAlignment.Far
                    End Select

                    ' The vspacing that was added for row spacing is taken off again, so the text
                    ' box itself is only as tall as the capped text.
                    newtextrect = New RectangleF(x + printcolumnpadding, y, cellwidth - printcolumnpadding, itemsize.Height - vspacing)
                    e.Graphics.DrawString(cellText, itemfont, cellbrush, newtextrect, stringformat)
                    x += cellwidth + printcolumnpadding

                Next colcounter

                ' The row is finished: y moves below its tallest cell and a separator line is
                ' drawn across the full page width.
                y += maxheight + vspacing
                If pd.DefaultPageSettings.Landscape = True Then
                    e.Graphics.DrawLine(borderpen, pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
                Else
                    e.Graphics.DrawLine(borderpen, pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
                End If

                ' A page break occurs once y passes 95% of the area above the bottom margin. With
                ' pheight 1100 and a bottom margin of 100 that is 950. The check runs only after a
                ' row is drawn, so the last row on the page may extend up to that point.
                If y > 0.95 * (pheight - pd.DefaultPageSettings.Margins.Bottom) Then
                    x = pd.DefaultPageSettings.Margins.Left
                    ' Before the page is closed, vertical grid lines are drawn at each column's
                    ' left edge from ytop to the current y. Their positions come from the same
                    ' width formula as the cells.
                    For tempcolcount = 0 To frminputcheck.ListView1.Columns.Count - 1
                        e.Graphics.DrawLine(borderpen, x, ytop, x, y)

                        cellwidth = Convert.ToInt32(colwidths(tempcolcount) * (pagewidth - frminputcheck.ListView1.Columns.Count * printcolumnpadding) / totalwidth)
                        x += cellwidth + printcolumnpadding
                    Next

                    ' Closing right-hand border at the x reached after the last column, followed
                    ' by the bottom border of the table.
                    e.Graphics.DrawLine(borderpen, x, ytop, x, y)
                    e.Graphics.DrawLine(borderpen, pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)


                    ' Asks for another page and stores the next unprinted row. The per-page
                    ' drawing objects are disposed before leaving, because each call creates its
                    ' own.
                    e.HasMorePages = True
                    boxstart = rowcounter + 1
                    disposeprintobjects(myfont, columnheaderfont, createditemfont, columnheaderbrush, cellpen, borderpen, stringformat)
                    Exit Sub
                End If
            Next

            ' ListView1 is exhausted, so the flags hand over to ListView2 from its first row. The
            ' ListView1 block is skipped on later pages.
            printlistview1 = False
            printlistview2 = True
            boxstart = 0

        End If

        If printlistview2 = True Then
            ' Same row loop as ListView1, resuming from boxstart across pages.
            For rowcounter = boxstart To frminputcheck.ListView2.Items.Count - 1

                x = pd.DefaultPageSettings.Margins.Left
                Dim maxheight As Integer = 0
                For colcounter = 0 To frminputcheck.ListView2.Items(rowcounter).SubItems.Count - 1

                    cellText = frminputcheck.ListView2.Items(rowcounter).SubItems(colcounter).Text
                    ' ListView2 cells are sized with ListView1's column widths and column count,
                    ' so its columns are expected to match ListView1's by index.
                    cellwidth = Convert.ToInt32(colwidths(colcounter) * (pagewidth - frminputcheck.ListView1.Columns.Count * printcolumnpadding) / totalwidth)
                    itemfont = frminputcheck.ListView2.Items(rowcounter).Font
                    Dim maxsize As New SizeF(cellwidth, 100)
                    itemsize = e.Graphics.MeasureString(cellText, itemfont, maxsize, stringformat)
                    itemsize.Height = Math.Min(itemsize.Height, itemfont.GetHeight(e.Graphics) * printmaxcelllines) + vspacing
                    If itemsize.Height > maxheight Then maxheight = Convert.ToInt32(itemsize.Height)

                    Select Case frminputcheck.ListView2.Columns(colcounter).TextAlign
                        Case HorizontalAlignment.Center
                            stringformat.Alignment = StringAlignment.Center
                        Case HorizontalAlignment.Left
                            stringformat.Alignment = StringAlignment.Near
                        Case HorizontalAlignment.Right
                            stringformat.Alignment = StringAlignment.Far
                    End Select

                    newtextrect = New RectangleF(x + printcolumnpadding, y, cellwidth - printcolumnpadding, itemsize.Height - vspacing)
                    e.Graphics.DrawString(cellText, itemfont, cellbrush, newtextrect, stringformat)
                    x += cellwidth + printcolumnpadding

                Next colcounter

                y += maxheight + vspacing
                If pd.DefaultPageSettings.Landscape = True Then
                    e.Graphics.DrawLine(borderpen, pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
                Else
                    e.Graphics.DrawLine(borderpen, pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
                End If

                If y > 0.95 * (pheight - pd.DefaultPageSettings.Margins.Bottom) Then
                    x = pd.DefaultPageSettings.Margins.Left
                    For tempcolcount = 0 To frminputcheck.ListView2.Columns.Count - 1
                        e.Graphics.DrawLine(borderpen, x, ytop, x, y)

                        cellwidth = Convert.ToInt32(colwidths(tempcolcount) * (pagewidth - frminputcheck.ListView1.Columns.Count * printcolumnpadding) / totalwidth)
                        x += cellwidth + printcolumnpadding
                    Next

                    e.Graphics.DrawLine(borderpen, x, ytop, x, y)
                    e.Graphics.DrawLine(borderpen, pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)


                    e.HasMorePages = True
                    boxstart = rowcounter + 1
                    disposeprintobjects(myfont, columnheaderfont, createditemfont, columnheaderbrush, cellpen, borderpen, stringformat)
                    Exit Sub
                End If
            Next
            ' Both tables are done; from here on only graphs remain, so later calls skip straight
            ' to the graph section.
            printlistview1 = False
            printlistview2 = False
            printgraphs = True
        End If

        '************************************************************************printing graphs and graph data****************************************************************************************

        x = pd.DefaultPageSettings.Margins.Left
        ' Closes the table grid on the current page: vertical lines from ytop to y at each column
        ' edge, then the right edge and a bottom line. This also runs on pages that print only
        ' graphs.
        For tempcolcount = 0 To frminputcheck.ListView1.Columns.Count - 1
            e.Graphics.DrawLine(borderpen, x, ytop, x, y)

            cellwidth = Convert.ToInt32(colwidths(tempcolcount) * (pagewidth - (frminputcheck.ListView1.Columns.Count - 0) * printcolumnpadding) / totalwidth)
            x += cellwidth + printcolumnpadding
        Next

        e.Graphics.DrawLine(borderpen, x, ytop, x, y)

        e.Graphics.DrawLine(borderpen, pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth - printcolumnpadding, y)

        ' Each enabled graph uses the same two-step pattern with graphprinted. On the first visit
        ' it sets graphprinted, requests a new page and exits. On the next call it prints the
        ' graph, marks that graph done and clears graphprinted, so each graph gets a page of its
        ' own.
        If printgraphs = True Then

            ' The temperature graph is printed only when requested on frmGeneral and not yet
            ' printed in this job.
            If frmGeneral.printtemp = True And tempgraphprinted = False Then
                If graphprinted = False Then
                    graphprinted = True
                    e.HasMorePages = True
                    disposeprintobjects(myfont, columnheaderfont, createditemfont, columnheaderbrush, cellpen, borderpen, stringformat)
                    Exit Sub
                End If
                printtempgraph(e)
                tempgraphprinted = True
                graphprinted = False
            End If

            If frmGeneral.printmaturity = True And maturitygraphprinted = False Then
                If graphprinted = False Then
                    graphprinted = True
                    e.HasMorePages = True
                    disposeprintobjects(myfont, columnheaderfont, createditemfont, columnheaderbrush, cellpen, borderpen, stringformat)
                    Exit Sub
                End If
                printmaturitygraph(e)
                maturitygraphprinted = True
                graphprinted = False
            End If

            ' The compressive strength graph needs either the Nurse-Saul option with nonzero a and
            ' b, or the equivalent-age option. Otherwise it is skipped entirely.
            If frmGeneral.printcompstrength = True And compstrengthgraphprinted = False And ((frmmechanicalproperties.a <> 0 And frmmechanicalproperties.b <> 0 And frmmechanicalproperties.radnursesaul.Checked = True) Or frmmechanicalproperties.radequivalentage.Checked = True) Then
                If graphprinted = False Then
                    graphprinted = True
                    e.HasMorePages = True
                    disposeprintobjects(myfont, columnheaderfont, createditemfont, columnheaderbrush, cellpen, borderpen, stringformat)
                    Exit Sub
                End If
                printcompstrengthgraph(e)
                compstrengthgraphprinted = True
                graphprinted = False
            End If

            ' The cracking-risk graph also needs crackingriskcalculated to be set, so nothing is
            ' printed before that calculation has run.
            If frmGeneral.printcrackingrisk = True And crackingriskgraphprinted = False And frmGeneral.crackingriskcalculated = True Then
                If graphprinted = False Then
                    graphprinted = True
                    e.HasMorePages = True
                    disposeprintobjects(myfont, columnheaderfont, createditemfont, columnheaderbrush, cellpen, borderpen, stringformat)
                    Exit Sub
                End If
                printcrackingriskgraph(e)
                crackingriskgraphprinted = True
                graphprinted = False
            End If

            ' The thermocouple graph is limited to membertypeid 1. Printing it also sets
            ' crackingriskgraphprinted, so the cracking-risk graph will not come after it in the
            ' same job.
            If frmGeneral.printthermocouple = True And thermocouplegraphprinted = False And frmmembertype.membertypeid = 1 Then
                If graphprinted = False Then
                    graphprinted = True
                    e.HasMorePages = True
                    disposeprintobjects(myfont, columnheaderfont, createditemfont, columnheaderbrush, cellpen, borderpen, stringformat)
                    Exit Sub
                End If
                printthermocouplegraph(e)
                crackingriskgraphprinted = True
                thermocouplegraphprinted = True
                graphprinted = False
            End If

            ' The top corrosion graph applies to membertypeid 1 or 2.
            If frmGeneral.printcorrosion = True And corrosiongraphprinted = False And (frmmembertype.membertypeid = 1 Or frmmembertype.membertypeid = 2) Then
                If graphprinted = False Then
                    graphprinted = True
                    e.HasMorePages = True
                    disposeprintobjects(myfont, columnheaderfont, createditemfont, columnheaderbrush, cellpen, borderpen, stringformat)
                    Exit Sub
                End If
                printtopcorrosiongraph(e)
                corrosiongraphprinted = True
                graphprinted = False
            End If
            ' The bottom corrosion graph applies to shape choices 7, 8 and 9, or to choice 10 when
            ' the deck has two steel mats.
            If frmGeneral.printcorrosion = True And corrosionbottomgraphprinted = False And ((frmshape.Choice = 10 And frmdeckdimensions.nudnummatssteel.Value = 2) Or frmshape.Choice = 7 Or frmshape.Choice = 8 Or frmshape.Choice = 9) Then
                If graphprinted = False Then
                    graphprinted = True
                    e.HasMorePages = True
                    disposeprintobjects(myfont, columnheaderfont, createditemfont, columnheaderbrush, cellpen, borderpen, stringformat)
                    Exit Sub
                End If
                printbottomcorrosiongraph(e)
                corrosionbottomgraphprinted = True
                graphprinted = False
            End If
        End If

        ' Reaching this point means nothing is left to print, so the job ends and the shared state
        ' returns to its starting values. printcalculatedresults goes back to True, so the next
        ' job starts with the results block again.
        e.HasMorePages = False
        boxstart = 0
        pageno = 0
        printlistview1 = False
        printlistview2 = False
        printgraphs = False
        printcalculatedresults = True
        graphprinted = False

        ' Only the temperature, maturity and compressive strength flags are cleared here. The
        ' cracking-risk, thermocouple and corrosion flags are not reset in this method.
        tempgraphprinted = False
        maturitygraphprinted = False
        compstrengthgraphprinted = False
        disposeprintobjects(myfont, columnheaderfont, createditemfont, columnheaderbrush, cellpen, borderpen, stringformat)



    End Sub
#End Region

#Region "Print Temp graph "
    ''' <summary>
    ''' Captures the max/min temperature chart for the current shape choice as a bitmap and draws
    ''' it, rotated, across the page area below the header.
    ''' </summary>
    Sub printtempgraph(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim bild As Bitmap
        ' frmtitle's background image is the fallback when no case below matches. That is why it
        ' is kept out of the Dispose call at the end.
        bild = CType(frmtitle.BackgroundImage, Bitmap)

        Dim objData As IDataObject

        objData = Clipboard.GetDataObject()
        ' The chart is saved as a BMP into this in-memory stream and read back as an Image. The
        ' stream is disposed only after the image has been drawn, because an image loaded from a
        ' stream needs the stream while it is in use.
        Dim oMs As System.IO.MemoryStream = New System.IO.MemoryStream()

        ' Each choice brings the chart's tab to the front and focuses the chart before saving it.
        ' Choices 2 and 3 pick the soil or plain footing results form from the soil checkbox on
        ' their input form.
        Select Case frmshape.Choice
            Case 1
                frmrectcolfinite.TabControl1.SelectedTab = frmrectcolfinite.tabmaxmin
                frmrectcolfinite.Chtmaxmin.Focus()
                frmrectcolfinite.Chtmaxmin.SaveImage(oMs, System.Windows.Forms.DataVisualization.Charting.ChartImageFormat.Bmp)
                bild = System.Drawing.Image.FromStream(oMs)
            Case 2
                If frmrectangularfooting.chksoil.Checked = False Then
                    frmrectfootfinite.TabControl1.SelectedTab = frmrectfootfinite.tabmaxmin
                    frmrectfootfinite.Chttemp.Focus()
                    frmrectfootfinite.Chttemp.SaveImage(oMs, System.Windows.Forms.DataVisualization.Charting.ChartImageFormat.Bmp)
                    bild = System.Drawing.Image.FromStream(oMs)
                Else
                    frmrectfootsoilfinite.TabControl1.SelectedTab = frmrectfootsoilfinite.tabmaxmin
                    frmrectfootsoilfinite.Chttemp.Focus()
                    frmrectfootsoilfinite.Chttemp.SaveImage(oMs, System.Windows.Forms.DataVisualization.Charting.ChartImageFormat.Bmp)
                    bild = System.Drawing.Image.FromStream(oMs)
                End If
            Case 3
                If frmpartiallysubmerged.chksoil.Checked = False Then
                    frmrectfootfinite.TabControl1.SelectedTab = frmrectfootfinite.tabmaxmin
                    frmrectfootfinite.Chttemp.Focus()
                    frmrectfootfinite.Chttemp.SaveImage(oMs, System.Windows.Forms.DataVisualization.Charting.ChartImageFormat.Bmp)
                    bild = System.Drawing.Image.FromStream(oMs)
                Else
                    frmrectfootsoilfinite.TabControl1.SelectedTab = frmrectfootsoilfinite.tabmaxmin
                    frmrectfootsoilfinite.Chttemp.Focus()
                    frmrectfootsoilfinite.Chttemp.SaveImage(oMs, System.Windows.Forms.DataVisualization.Charting.ChartImageFormat.Bmp)
                    bild = System.Drawing.Image.FromStream(oMs)
                End If
            Case 4
                frmrectcapfinite.TabControl1.SelectedTab = frmrectcapfinite.tabmaxmin
                frmrectcapfinite.Chtmaxmin.Focus()
                frmrectcapfinite.Chtmaxmin.SaveImage(oMs, System.Windows.Forms.DataVisualization.Charting.ChartImageFormat.Bmp)
                bild = System.Drawing.Image.FromStream(oMs)
            Case 5
                frmtshapedfinite.TabControl1.SelectedTab = frmtshapedfinite.tabmaxmin
                frmtshapedfinite.Chttemp.Focus()
                frmtshapedfinite.Chttemp.SaveImage(oMs, System.Windows.Forms.DataVisualization.Charting.ChartImageFormat.Bmp)
                bild = System.Drawing.Image.FromStream(oMs)
            Case 6
                frmcircularfinite.TabControl1.SelectedTab = frmcircularfinite.tabmaxmin
                frmcircularfinite.Chtmaxmin.Focus()
                frmcircularfinite.Chtmaxmin.SaveImage(oMs, System.Windows.Forms.DataVisualization.Charting.ChartImageFormat.Bmp)
                bild = System.Drawing.Image.FromStream(oMs)
            ' All four choices that share the bridge results printer also take their chart from
            ' frm1Dresults.
            Case 7, 8, 9, 10
                frm1Dresults.Tab1Dresults.SelectedTab = frm1Dresults.tabmaxmintemp
                frm1Dresults.Chtmaxmin.Focus()
                frm1Dresults.Chtmaxmin.SaveImage(oMs, System.Windows.Forms.DataVisualization.Charting.ChartImageFormat.Bmp)
                bild = System.Drawing.Image.FromStream(oMs)
            Case 11
                frmrectprecastfinite.TabControl1.SelectedTab = frmrectprecastfinite.tabmaxmin
                frmrectprecastfinite.Chttemp.Focus()
                frmrectprecastfinite.Chttemp.SaveImage(oMs, System.Windows.Forms.DataVisualization.Charting.ChartImageFormat.Bmp)
                bild = System.Drawing.Image.FromStream(oMs)
            Case 12
                frmprecasttypeIV.TabControl1.SelectedTab = frmprecasttypeIV.tabmaxmin
                frmprecasttypeIV.chttemp.Focus()
                frmprecasttypeIV.chttemp.SaveImage(oMs, System.Windows.Forms.DataVisualization.Charting.ChartImageFormat.Bmp)
                bild = System.Drawing.Image.FromStream(oMs)
            Case 13
                frmrectprecastfinite.TabControl1.SelectedTab = frmrectprecastfinite.tabmaxmin
                frmrectprecastfinite.Chttemp.Focus()
                frmrectprecastfinite.Chttemp.SaveImage(oMs, System.Windows.Forms.DataVisualization.Charting.ChartImageFormat.Bmp)
                bild = System.Drawing.Image.FromStream(oMs)
            Case 14
                frmrectprecastfinite.TabControl1.SelectedTab = frmrectprecastfinite.tabmaxmin
                frmrectprecastfinite.Chttemp.Focus()
                frmrectprecastfinite.Chttemp.SaveImage(oMs, System.Windows.Forms.DataVisualization.Charting.ChartImageFormat.Bmp)
                bild = System.Drawing.Image.FromStream(oMs)
            Case 15
                frmpavementfinite.Tab1Dresults.SelectedTab = frmpavementfinite.tabmaxmintemp
                frmpavementfinite.chttemp.Focus()
                frmpavementfinite.chttemp.SaveImage(oMs, System.Windows.Forms.DataVisualization.Charting.ChartImageFormat.Bmp)
                bild = System.Drawing.Image.FromStream(oMs)
        End Select

        ' The target box starts at the left margin, 100 units below the top margin, and fills the
        ' rest of the margin area. DrawImage stretches the bitmap to fit it.
        Dim targetRectangle As RectangleF

        targetRectangle.X = e.MarginBounds.Left
        targetRectangle.Y = e.MarginBounds.Top + 100
        ' The bitmap is turned by 270 degrees so the wide chart runs along the long side of the
        ' page.
        bild.RotateFlip(RotateFlipType.Rotate270FlipNone)
        targetRectangle.Height = e.MarginBounds.Bottom - e.MarginBounds.Top - 100
        targetRectangle.Width = e.MarginBounds.Right - e.MarginBounds.Left

        e.Graphics.DrawImage(bild, targetRectangle)
        ' Only a bitmap loaded from the stream belongs to this method. The title form's background
        ' image is still in use by that form, so it is not disposed.
        If bild IsNot frmtitle.BackgroundImage Then bild.Dispose()
        oMs.Dispose()
    End Sub

    ''' <summary>
    ''' Disposes every object passed in. Callers pass only the fonts, pens, brush and StringFormat
    ''' created in pd_printpage, and leave out stock Brushes.Black and the ListView item fonts.
    ''' </summary>
    Private Sub disposeprintobjects(ByVal ParamArray objs() As IDisposable)
        For Each obj As IDisposable In objs
            obj.Dispose()
        Next
    End Sub

#End Region
End Class
