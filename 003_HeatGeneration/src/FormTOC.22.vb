' Prints the rows of several results ListViews as ruled table rows inside a PrintPage handler,
' with one method per results form and the same layout logic in each. Each method starts at a
' given row and sizes every cell from the shared colwidths array, scaled to the page width. It
' draws the cell text and moves the shared y cursor down row by row. When y passes 95 percent of
' the usable page height, the method closes the page with vertical rules from ytop down to y, sets
' HasMorePages and returns; after the last row it sets the printlistview1, printlistview2 and
' printcalculatedresults flags instead. The form fields x, y, ytop, pd, colwidths, pagewidth and
' pheight must be prepared before any of these methods runs.
Imports System.Drawing.Printing

Partial Public Class formtoc
    Inherits System.Windows.Forms.Form

#Region "Rect Column"

    ''' <summary>
    ''' Draws the rectangular column results list from startitem onward. itm, sitm, caption,
    ''' itemfont, txtsize, sf and rf arrive as parameters but are overwritten before they are read,
    ''' so they act only as working variables. The cells fill pagewidth exactly only when totwidth
    ''' equals the sum of the colwidths entries used.
    ''' </summary>
    Public Sub printrectcolresults(itm As Integer, startitem As Integer, sitm As Integer, caption As String, itemfont As Font, totwidth As Integer, txtsize As SizeF, sf As SizeF, e As PrintPageEventArgs, fmt As StringFormat, itembrush As Brush, rf As RectangleF)
        Dim j As Integer
        ' One pen draws every rule in this call and is disposed on both exits: the page-break
        ' return and the normal end.
        Dim borderpen As New Pen(printbordercolor)
        For itm = startitem To frmrectcolfinite.Listresults.Items.Count - 1
            ' Every row starts at the left margin, and x then moves right by cellwidth plus
            ' printcolumnpadding for each cell.
            x = pd.DefaultPageSettings.Margins.Left
            ' Holds the tallest capped cell height in this row, including vspacing; it decides how
            ' far y moves.
            Dim itmheight As Integer = 0

            For sitm = 0 To frmrectcolfinite.Listresults.Items(itm).SubItems.Count - 1
                caption = frmrectcolfinite.Listresults.Items(itm).SubItems(sitm).Text
                ' Scales the stored column width to the printable width after taking off one
                ' padding per column. With colwidths(sitm)=100, pagewidth=700, 5 columns, padding
                ' 4 and totwidth 500: (700-20)=680, and 100*680/500=136.
                cellwidth = Convert.ToInt32(colwidths(sitm) * (pagewidth - frminputcheck.ListView1.Columns.Count * printcolumnpadding) / totwidth)
                itemfont = frmrectcolfinite.Listresults.Items(itm).Font
                ' The width makes MeasureString wrap the text inside the cell; the real limit on
                ' height is applied on the next line.
                sf = New SizeF(cellwidth, 100)
                txtsize = e.Graphics.MeasureString(caption, itemfont, sf, fmt)
                ' Caps the height at printmaxcelllines lines and then adds vspacing. With a
                ' measured height of 45, a line height of 15, 2 maximum lines and vspacing 5:
                ' Min(45,30)+5=35.
                txtsize.Height = Math.Min(txtsize.Height, itemfont.GetHeight(e.Graphics) * printmaxcelllines) + vspacing
                ' Convert.ToInt32 rounds to the nearest whole number and sends ties to even, so
                ' 34.5 becomes 34 and 35.5 becomes 36.
                If txtsize.Height > itmheight Then itmheight = Convert.ToInt32(txtsize.Height)

                ' Alignment comes from this column's TextAlign. HorizontalAlignment has only these
                ' three values, so every column sets fmt before DrawString.
                Select Case frmrectcolfinite.Listresults.Columns(sitm).TextAlign
                    Case HorizontalAlignment.Center : fmt.Alignment = StringAlignment.Center
                    Case HorizontalAlignment.Left : fmt.Alignment = StringAlignment.Near
                    Case HorizontalAlignment.Right : fmt.Alignment = StringAlignment.Far
                End Select
                ' The text box is inset by printcolumnpadding from the cell's left edge, and its
                ' height is the capped text height with vspacing removed again. DrawString clips
                ' any text beyond printmaxcelllines lines.
                rf = New RectangleF(x + printcolumnpadding, y, cellwidth - printcolumnpadding, txtsize.Height - vspacing)
                e.Graphics.DrawString(caption, itemfont, itembrush, rf, fmt)
                x = x + cellwidth + printcolumnpadding
            Next
            ' vspacing counts twice in this step, once inside itmheight and once here. With
            ' itmheight 35 and vspacing 5, y moves down 40.
            y = y + itmheight + vspacing
            ' Both orientations draw the same horizontal rule under the row, across the full
            ' pagewidth from the left margin.
            If pd.DefaultPageSettings.Landscape Then
                e.Graphics.DrawLine(borderpen, pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
            Else
                e.Graphics.DrawLine(borderpen, pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
            End If
            ' Checks the page break after the row is drawn, so the row that crosses the threshold
            ' still prints on this page. With pheight 1100 and a bottom margin of 100, the
            ' threshold is 0.95*1000=950.
            If y > 0.95 * (pheight - pd.DefaultPageSettings.Margins.Bottom) Then
                x = pd.DefaultPageSettings.Margins.Left
                ' Vertical rules are drawn only when a page is closed. With N columns this loop
                ' draws N lines, one at each column's left edge, and the line after the loop adds
                ' the right edge.
                For j = 0 To frmrectcolfinite.Listresults.Columns.Count - 1
                    e.Graphics.DrawLine(borderpen, x, ytop, x, y)
                    cellwidth = Convert.ToInt32(colwidths(j) * (pagewidth - frminputcheck.ListView1.Columns.Count * printcolumnpadding) / totwidth)
                    x = x + cellwidth + printcolumnpadding
                Next
                e.Graphics.DrawLine(borderpen, x, ytop, x, y)
                ' Repeats the bottom rule at the final y so that the page's table is closed below
                ' the last row.
                e.Graphics.DrawLine(borderpen, pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
                ' HasMorePages makes the PrintDocument raise PrintPage again for another page.
                e.HasMorePages = True
                startitem = itm + 1
                ' Disposed here because Return skips the Dispose call after the loop.
                borderpen.Dispose()
                Return
            End If
        Next
        borderpen.Dispose()
        ' Reached only when every remaining row fits on this page. These three flags are left for
        ' the print handler to decide what it prints next.
        printlistview2 = False
        printlistview1 = True
        printcalculatedresults = False
    End Sub
#End Region
#Region "Rect Foot Soil"

    ''' <summary>
    ''' Uses the same row layout as printrectcolresults, applied to the rect foot soil results list.
    ''' Here each rule creates its own Pen instead of sharing one.
    ''' </summary>
    Public Sub printrectfootsoilresults(itm As Integer, startitem As Integer, sitm As Integer, caption As String, itemfont As Font, totwidth As Integer, txtsize As SizeF, sf As SizeF, e As PrintPageEventArgs, fmt As StringFormat, itembrush As Brush, rf As RectangleF)
        Dim j As Integer
        For itm = startitem To frmrectfootsoilfinite.Listresults.Items.Count - 1
            x = pd.DefaultPageSettings.Margins.Left
            Dim itmheight As Integer = 0

            For sitm = 0 To frmrectfootsoilfinite.Listresults.Items(itm).SubItems.Count - 1
                caption = frmrectfootsoilfinite.Listresults.Items(itm).SubItems(sitm).Text
                ' Column widths are read from colwidths by subitem position, so a row with more
                ' subitems than colwidths has entries raises an index error.
                cellwidth = Convert.ToInt32(colwidths(sitm) * (pagewidth - frminputcheck.ListView1.Columns.Count * printcolumnpadding) / totwidth)
                itemfont = frmrectfootsoilfinite.Listresults.Items(itm).Font
                sf = New SizeF(cellwidth, 100)
                txtsize = e.Graphics.MeasureString(caption, itemfont, sf, fmt)
                ' printmaxcelllines times the font's line height on this Graphics caps each cell,
                ' so a long entry cannot stretch the row past that many lines.
                txtsize.Height = Math.Min(txtsize.Height, itemfont.GetHeight(e.Graphics) * printmaxcelllines) + vspacing
                If txtsize.Height > itmheight Then itmheight = Convert.ToInt32(txtsize.Height)

                Select Case frmrectfootsoilfinite.Listresults.Columns(sitm).TextAlign
                    Case HorizontalAlignment.Center : fmt.Alignment = StringAlignment.Center
                    Case HorizontalAlignment.Left : fmt.Alignment = StringAlignment.Near
                    Case HorizontalAlignment.Right : fmt.Alignment = StringAlignment.Far
                End Select
                rf = New RectangleF(x + printcolumnpadding, y, cellwidth - printcolumnpadding, txtsize.Height - vspacing)
                e.Graphics.DrawString(caption, itemfont, itembrush, rf, fmt)
                x = x + cellwidth + printcolumnpadding
            Next
            ' The next row, or the closing rule, starts directly below this row's spacing.
            y = y + itmheight + vspacing
            If pd.DefaultPageSettings.Landscape Then
                e.Graphics.DrawLine(New Pen(printbordercolor), pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
            Else
                e.Graphics.DrawLine(New Pen(printbordercolor), pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
            End If
            ' The page-break test compares against the bottom margin only; the top margin is
            ' already included in y through ytop and the earlier rows.
            If y > 0.95 * (pheight - pd.DefaultPageSettings.Margins.Bottom) Then
                x = pd.DefaultPageSettings.Margins.Left
                ' Walks every column of this list, recomputing each width the same way as the
                ' cells, so the vertical rules line up with the cell edges.
                For j = 0 To frmrectfootsoilfinite.Listresults.Columns.Count - 1
                    e.Graphics.DrawLine(New Pen(printbordercolor), x, ytop, x, y)
                    cellwidth = Convert.ToInt32(colwidths(j) * (pagewidth - frminputcheck.ListView1.Columns.Count * printcolumnpadding) / totwidth)
                    x = x + cellwidth + printcolumnpadding
                Next
                e.Graphics.DrawLine(New Pen(printbordercolor), x, ytop, x, y)
                e.Graphics.DrawLine(New Pen(printbordercolor), pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
                ' Tells the print system that another page follows; rows after itm are left for
                ' that page.
                e.HasMorePages = True
                startitem = itm + 1
                Return
            End If
        Next
        printlistview2 = False
        printlistview1 = True
        printcalculatedresults = False
    End Sub
#End Region
#Region "Rect Cap"

    ''' <summary>
    ''' Prints the rect cap results list with the same cell sizing, page-break test and closing
    ''' flags as the other table methods.
    ''' </summary>
    Public Sub printrectcapresults(itm As Integer, startitem As Integer, sitm As Integer, caption As String, itemfont As Font, totwidth As Integer, txtsize As SizeF, sf As SizeF, e As PrintPageEventArgs, fmt As StringFormat, itembrush As Brush, rf As RectangleF)
        Dim j As Integer
        ' If startitem is at or past the item count, no row is drawn and the method goes straight
        ' to setting the flags without a page break.
        For itm = startitem To frmrectcapfinite.Listresults.Items.Count - 1
            x = pd.DefaultPageSettings.Margins.Left
            Dim itmheight As Integer = 0

            For sitm = 0 To frmrectcapfinite.Listresults.Items(itm).SubItems.Count - 1
                caption = frmrectcapfinite.Listresults.Items(itm).SubItems(sitm).Text
                ' The printable width subtracts one padding per column of frminputcheck.ListView1,
                ' not of this list, so the scale depends on that column count.
                cellwidth = Convert.ToInt32(colwidths(sitm) * (pagewidth - frminputcheck.ListView1.Columns.Count * printcolumnpadding) / totwidth)
                itemfont = frmrectcapfinite.Listresults.Items(itm).Font
                sf = New SizeF(cellwidth, 100)
                txtsize = e.Graphics.MeasureString(caption, itemfont, sf, fmt)
                ' The row height measured here later sets both the text box height and how far y
                ' advances.
                txtsize.Height = Math.Min(txtsize.Height, itemfont.GetHeight(e.Graphics) * printmaxcelllines) + vspacing
                If txtsize.Height > itmheight Then itmheight = Convert.ToInt32(txtsize.Height)

                ' fmt is shared by all cells, so each cell overwrites the alignment that the
                ' previous cell left behind.
                Select Case frmrectcapfinite.Listresults.Columns(sitm).TextAlign
                    Case HorizontalAlignment.Center : fmt.Alignment = StringAlignment.Center
                    Case HorizontalAlignment.Left : fmt.Alignment = StringAlignment.Near
                    Case HorizontalAlignment.Right : fmt.Alignment = StringAlignment.Far
                End Select
                rf = New RectangleF(x + printcolumnpadding, y, cellwidth - printcolumnpadding, txtsize.Height - vspacing)
                e.Graphics.DrawString(caption, itemfont, itembrush, rf, fmt)
                x = x + cellwidth + printcolumnpadding
            Next
            y = y + itmheight + vspacing
            If pd.DefaultPageSettings.Landscape Then
                e.Graphics.DrawLine(New Pen(printbordercolor), pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
            Else
                e.Graphics.DrawLine(New Pen(printbordercolor), pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
            End If
            ' A single tall row can push y well past the threshold, because the check happens only
            ' after the whole row is drawn.
            If y > 0.95 * (pheight - pd.DefaultPageSettings.Margins.Bottom) Then
                x = pd.DefaultPageSettings.Margins.Left
                For j = 0 To frmrectcapfinite.Listresults.Columns.Count - 1
                    e.Graphics.DrawLine(New Pen(printbordercolor), x, ytop, x, y)
                    cellwidth = Convert.ToInt32(colwidths(j) * (pagewidth - frminputcheck.ListView1.Columns.Count * printcolumnpadding) / totwidth)
                    x = x + cellwidth + printcolumnpadding
                Next
                ' Right edge of the last column; x has moved past every column width and its
                ' padding.
                e.Graphics.DrawLine(New Pen(printbordercolor), x, ytop, x, y)
                e.Graphics.DrawLine(New Pen(printbordercolor), pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
                e.HasMorePages = True
                startitem = itm + 1
                Return
            End If
        Next
        ' Sets the same three print-state flags as the other table methods once all rows of this
        ' list are drawn.
        printlistview2 = False
        printlistview1 = True
        printcalculatedresults = False
    End Sub
#End Region
#Region "T Shaped"

    ''' <summary>
    ''' Prints the T shaped results list with the layout shared by the other methods in this class.
    ''' </summary>
    Public Sub printtshapedresults(itm As Integer, startitem As Integer, sitm As Integer, caption As String, itemfont As Font, totwidth As Integer, txtsize As SizeF, sf As SizeF, e As PrintPageEventArgs, fmt As StringFormat, itembrush As Brush, rf As RectangleF)
        Dim j As Integer
        For itm = startitem To frmtshapedfinite.Listresults.Items.Count - 1
            x = pd.DefaultPageSettings.Margins.Left
            ' Reset for every row so that the height of a tall row does not carry over into the
            ' next one.
            Dim itmheight As Integer = 0

            For sitm = 0 To frmtshapedfinite.Listresults.Items(itm).SubItems.Count - 1
                caption = frmtshapedfinite.Listresults.Items(itm).SubItems(sitm).Text
                cellwidth = Convert.ToInt32(colwidths(sitm) * (pagewidth - frminputcheck.ListView1.Columns.Count * printcolumnpadding) / totwidth)
                itemfont = frmtshapedfinite.Listresults.Items(itm).Font
                sf = New SizeF(cellwidth, 100)
                txtsize = e.Graphics.MeasureString(caption, itemfont, sf, fmt)
                txtsize.Height = Math.Min(txtsize.Height, itemfont.GetHeight(e.Graphics) * printmaxcelllines) + vspacing
                ' Only the tallest cell matters, so shorter cells in the same row leave empty
                ' space under their text.
                If txtsize.Height > itmheight Then itmheight = Convert.ToInt32(txtsize.Height)

                Select Case frmtshapedfinite.Listresults.Columns(sitm).TextAlign
                    Case HorizontalAlignment.Center : fmt.Alignment = StringAlignment.Center
                    Case HorizontalAlignment.Left : fmt.Alignment = StringAlignment.Near
                    Case HorizontalAlignment.Right : fmt.Alignment = StringAlignment.Far
                End Select
                rf = New RectangleF(x + printcolumnpadding, y, cellwidth - printcolumnpadding, txtsize.Height - vspacing)
                e.Graphics.DrawString(caption, itemfont, itembrush, rf, fmt)
                ' The extra printcolumnpadding keeps a gap between this cell's box and the next
                ' cell's inset.
                x = x + cellwidth + printcolumnpadding
            Next
            y = y + itmheight + vspacing
            If pd.DefaultPageSettings.Landscape Then
                e.Graphics.DrawLine(New Pen(printbordercolor), pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
            Else
                e.Graphics.DrawLine(New Pen(printbordercolor), pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
            End If

            ' The threshold uses pheight, so the same rows break at different points in landscape
            ' and portrait whenever pheight differs.
            If y > 0.95 * (pheight - pd.DefaultPageSettings.Margins.Bottom) Then
                x = pd.DefaultPageSettings.Margins.Left
                For j = 0 To frmtshapedfinite.Listresults.Columns.Count - 1
                    e.Graphics.DrawLine(New Pen(printbordercolor), x, ytop, x, y)
                    cellwidth = Convert.ToInt32(colwidths(j) * (pagewidth - frminputcheck.ListView1.Columns.Count * printcolumnpadding) / totwidth)
                    x = x + cellwidth + printcolumnpadding
                Next
                ' Closes the grid on the right at the summed width of all the columns.
                e.Graphics.DrawLine(New Pen(printbordercolor), x, ytop, x, y)
                e.Graphics.DrawLine(New Pen(printbordercolor), pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
                ' Returning here leaves the remaining rows undrawn in this call; the flags further
                ' down stay as they were.
                e.HasMorePages = True
                startitem = itm + 1
                Return
            End If
        Next
        ' Set only after the last row is drawn without triggering a page break.
        printlistview2 = False
        printlistview1 = True
        printcalculatedresults = False

    End Sub
#End Region
#Region "Rect Footing"

    ''' <summary>
    ''' Prints the rect footing results list using the same layout, drawing and page-break logic.
    ''' </summary>
    Public Sub printrectfootingresults(itm As Integer, startitem As Integer, sitm As Integer, caption As String, itemfont As Font, totwidth As Integer, txtsize As SizeF, sf As SizeF, e As PrintPageEventArgs, fmt As StringFormat, itembrush As Brush, rf As RectangleF)
        Dim j As Integer
        ' Iterates through the footing list's items; its columns must match colwidths position by
        ' position.
        For itm = startitem To frmrectfootfinite.Listresults.Items.Count - 1
            x = pd.DefaultPageSettings.Margins.Left
            Dim itmheight As Integer = 0

            For sitm = 0 To frmrectfootfinite.Listresults.Items(itm).SubItems.Count - 1
                caption = frmrectfootfinite.Listresults.Items(itm).SubItems(sitm).Text
                ' With colwidths(sitm)=50, pagewidth=600, 4 columns, padding 5 and totwidth 250:
                ' (600-20)=580 and 50*580/250=116.
                cellwidth = Convert.ToInt32(colwidths(sitm) * (pagewidth - frminputcheck.ListView1.Columns.Count * printcolumnpadding) / totwidth)
                itemfont = frmrectfootfinite.Listresults.Items(itm).Font
                sf = New SizeF(cellwidth, 100)
                txtsize = e.Graphics.MeasureString(caption, itemfont, sf, fmt)
                ' Line height comes from the row's own font, so rows in a larger font get a higher
                ' cap.
                txtsize.Height = Math.Min(txtsize.Height, itemfont.GetHeight(e.Graphics) * printmaxcelllines) + vspacing
                If txtsize.Height > itmheight Then itmheight = Convert.ToInt32(txtsize.Height)

                Select Case frmrectfootfinite.Listresults.Columns(sitm).TextAlign
                    Case HorizontalAlignment.Center : fmt.Alignment = StringAlignment.Center
                    Case HorizontalAlignment.Left : fmt.Alignment = StringAlignment.Near
                    Case HorizontalAlignment.Right : fmt.Alignment = StringAlignment.Far
                End Select
                ' Width is cellwidth minus printcolumnpadding, which keeps the text off the cell's
                ' right edge.
                rf = New RectangleF(x + printcolumnpadding, y, cellwidth - printcolumnpadding, txtsize.Height - vspacing)
                e.Graphics.DrawString(caption, itemfont, itembrush, rf, fmt)
                x = x + cellwidth + printcolumnpadding
            Next
            y = y + itmheight + vspacing
            If pd.DefaultPageSettings.Landscape Then
                e.Graphics.DrawLine(New Pen(printbordercolor), pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
            Else
                e.Graphics.DrawLine(New Pen(printbordercolor), pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
            End If
            ' Both sides are converted and compared as Double, so fractional margins are compared
            ' exactly.
            If y > 0.95 * (pheight - pd.DefaultPageSettings.Margins.Bottom) Then
                x = pd.DefaultPageSettings.Margins.Left
                For j = 0 To frmrectfootfinite.Listresults.Columns.Count - 1
                    e.Graphics.DrawLine(New Pen(printbordercolor), x, ytop, x, y)
                    cellwidth = Convert.ToInt32(colwidths(j) * (pagewidth - frminputcheck.ListView1.Columns.Count * printcolumnpadding) / totwidth)
                    x = x + cellwidth + printcolumnpadding
                Next
                e.Graphics.DrawLine(New Pen(printbordercolor), x, ytop, x, y)
                e.Graphics.DrawLine(New Pen(printbordercolor), pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
                ' The vertical rules and bottom line are already drawn, so the next page starts a
                ' new grid.
                e.HasMorePages = True
                startitem = itm + 1
                Return
            End If
        Next
        ' Flags mark this list as completely printed.
        printlistview2 = False
        printlistview1 = True
        printcalculatedresults = False
    End Sub
#End Region
#Region "Circular Column"

    ''' <summary>
    ''' Prints the circular column results list with the shared row layout.
    ''' </summary>
    Public Sub printcircularcolumnresults(itm As Integer, startitem As Integer, sitm As Integer, caption As String, itemfont As Font, totwidth As Integer, txtsize As SizeF, sf As SizeF, e As PrintPageEventArgs, fmt As StringFormat, itembrush As Brush, rf As RectangleF)
        Dim j As Integer
        For itm = startitem To frmcircularfinite.Listresults.Items.Count - 1
            x = pd.DefaultPageSettings.Margins.Left
            Dim itmheight As Integer = 0

            For sitm = 0 To frmcircularfinite.Listresults.Items(itm).SubItems.Count - 1
                caption = frmcircularfinite.Listresults.Items(itm).SubItems(sitm).Text
                ' cellwidth is a form field, so its last value is still there after this method
                ' returns.
                cellwidth = Convert.ToInt32(colwidths(sitm) * (pagewidth - frminputcheck.ListView1.Columns.Count * printcolumnpadding) / totwidth)
                itemfont = frmcircularfinite.Listresults.Items(itm).Font
                sf = New SizeF(cellwidth, 100)
                txtsize = e.Graphics.MeasureString(caption, itemfont, sf, fmt)
                txtsize.Height = Math.Min(txtsize.Height, itemfont.GetHeight(e.Graphics) * printmaxcelllines) + vspacing
                ' Convert.ToInt32 can round the height down, by less than half a unit.
                If txtsize.Height > itmheight Then itmheight = Convert.ToInt32(txtsize.Height)

                Select Case frmcircularfinite.Listresults.Columns(sitm).TextAlign
                    Case HorizontalAlignment.Center : fmt.Alignment = StringAlignment.Center
                    Case HorizontalAlignment.Left : fmt.Alignment = StringAlignment.Near
                    Case HorizontalAlignment.Right : fmt.Alignment = StringAlignment.Far
                End Select
                rf = New RectangleF(x + printcolumnpadding, y, cellwidth - printcolumnpadding, txtsize.Height - vspacing)
                e.Graphics.DrawString(caption, itemfont, itembrush, rf, fmt)
                x = x + cellwidth + printcolumnpadding
            Next
            y = y + itmheight + vspacing
            If pd.DefaultPageSettings.Landscape Then
                e.Graphics.DrawLine(New Pen(printbordercolor), pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
            Else
                e.Graphics.DrawLine(New Pen(printbordercolor), pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
            End If
            ' The 0.95 factor leaves a margin above the bottom margin for the closing rules.
            If y > 0.95 * (pheight - pd.DefaultPageSettings.Margins.Bottom) Then
                x = pd.DefaultPageSettings.Margins.Left
                For j = 0 To frmcircularfinite.Listresults.Columns.Count - 1
                    e.Graphics.DrawLine(New Pen(printbordercolor), x, ytop, x, y)
                    cellwidth = Convert.ToInt32(colwidths(j) * (pagewidth - frminputcheck.ListView1.Columns.Count * printcolumnpadding) / totwidth)
                    x = x + cellwidth + printcolumnpadding
                Next
                ' Closing vertical line at the grid's right edge.
                e.Graphics.DrawLine(New Pen(printbordercolor), x, ytop, x, y)
                e.Graphics.DrawLine(New Pen(printbordercolor), pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
                e.HasMorePages = True
                startitem = itm + 1
                Return
            End If
        Next
        ' Reached when rows run out before the page is full.
        printlistview2 = False
        printlistview1 = True
        printcalculatedresults = False
    End Sub
#End Region

    ''' <summary>
    ''' Prints the frm1Dresults list with the same row layout, sharing one disposable pen as
    ''' printrectcolresults does.
    ''' </summary>
    Public Sub printbridgeresults(itm As Integer, startitem As Integer, sitm As Integer, caption As String, itemfont As Font, totwidth As Integer, txtsize As SizeF, sf As SizeF, e As PrintPageEventArgs, fmt As StringFormat, itembrush As Brush, rf As RectangleF)
        Dim j As Integer
        Dim borderpen As New Pen(printbordercolor)
        ' Rows are taken from startitem to the end of frm1Dresults.Listresults.
        For itm = startitem To frm1Dresults.Listresults.Items.Count - 1
            x = pd.DefaultPageSettings.Margins.Left
            Dim itmheight As Integer = 0

            For sitm = 0 To frm1Dresults.Listresults.Items(itm).SubItems.Count - 1
                caption = frm1Dresults.Listresults.Items(itm).SubItems(sitm).Text
                ' Uses the same width formula as the other tables, so every table follows the same
                ' colwidths and totwidth rules.
                cellwidth = Convert.ToInt32(colwidths(sitm) * (pagewidth - frminputcheck.ListView1.Columns.Count * printcolumnpadding) / totwidth)
                itemfont = frm1Dresults.Listresults.Items(itm).Font
                sf = New SizeF(cellwidth, 100)
                txtsize = e.Graphics.MeasureString(caption, itemfont, sf, fmt)
                txtsize.Height = Math.Min(txtsize.Height, itemfont.GetHeight(e.Graphics) * printmaxcelllines) + vspacing
                If txtsize.Height > itmheight Then itmheight = Convert.ToInt32(txtsize.Height)

                Select Case frm1Dresults.Listresults.Columns(sitm).TextAlign
                    Case HorizontalAlignment.Center : fmt.Alignment = StringAlignment.Center
                    Case HorizontalAlignment.Left : fmt.Alignment = StringAlignment.Near
                    Case HorizontalAlignment.Right : fmt.Alignment = StringAlignment.Far
                End Select
                rf = New RectangleF(x + printcolumnpadding, y, cellwidth - printcolumnpadding, txtsize.Height - vspacing)
                e.Graphics.DrawString(caption, itemfont, itembrush, rf, fmt)
                x = x + cellwidth + printcolumnpadding
            Next
            ' y moves by the tallest cell plus vspacing, which is the gap between rows.
            y = y + itmheight + vspacing
            If pd.DefaultPageSettings.Landscape Then
                e.Graphics.DrawLine(borderpen, pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
            Else
                e.Graphics.DrawLine(borderpen, pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
            End If
            ' A page break here ends the grid at the current y and leaves the rest for the next
            ' PrintPage call.
            If y > 0.95 * (pheight - pd.DefaultPageSettings.Margins.Bottom) Then
                x = pd.DefaultPageSettings.Margins.Left
                For j = 0 To frm1Dresults.Listresults.Columns.Count - 1
                    e.Graphics.DrawLine(borderpen, x, ytop, x, y)
                    cellwidth = Convert.ToInt32(colwidths(j) * (pagewidth - frminputcheck.ListView1.Columns.Count * printcolumnpadding) / totwidth)
                    x = x + cellwidth + printcolumnpadding
                Next
                e.Graphics.DrawLine(borderpen, x, ytop, x, y)
                e.Graphics.DrawLine(borderpen, pd.DefaultPageSettings.Margins.Left, y, pd.DefaultPageSettings.Margins.Left + pagewidth, y)
                e.HasMorePages = True
                startitem = itm + 1
                ' Disposed before Return, because this exit skips the Dispose call after the loop.
                borderpen.Dispose()
                Return
            End If
        Next
        ' Normal exit: all rows are drawn, and the pen is released before the flags are set.
        borderpen.Dispose()
        ' The same flag values are set at the end of every table method in this class.
        printlistview2 = False
        printlistview1 = True
        printcalculatedresults = False
    End Sub


End Class
