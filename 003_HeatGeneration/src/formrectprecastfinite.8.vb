' Charts the stored maturity and compressive-strength histories for the concrete section, lists
' temperature and ASR results in the Listresults view, and writes the temperature history to a
' space-separated text file. The chart methods scan node arrays indexed by row, column and time
' step, and plot each step's extremes against time in hours. The list methods add one row at a
' time, with a counter c holding the 1-based position of the next row. Rows are found again as
' Items(c - 1), which is correct only while c stays one more than the row count. listasr reads
' passedasr, which listshowresults2d sets, so it depends on that routine having run first.
Option Explicit On
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class formrectprecastfinite
    Inherits System.Windows.Forms.Form
    'this form displays the results for the heat of hydration model
    'for a rectangular shape heat to show the max temp. difference

    'Variables to save the values for the max temp difference at time of highest temperature

    'save the current index to add to the listresults box on the form to fix labeling to
    'occur conistently

    Public Sub showmaturity()
        'show the maturity in the concrete
        Dim maxmat, minmat As Double
        ' The first time step compares against these starting values; later steps reset to -1000
        ' and 1000000 at the end of each pass.
        maxmat = 0
        minmat = 1000
        ' Form-level maxmaturity holds the largest per-step maximum and is later overwritten with
        ' the rounded axis limit.
        maxmaturity = 0
        Dim i, j, k As Integer
        Dim unitft, unitc As Single
        If formtoc.frmGeneral.unittype = 1 Then
            unitft = 1.8
            unitc = 32
        Else
            unitft = 1
            unitc = 0
        End If
        ' Clearing first keeps repeated calls from stacking extra series on the chart.
        If chtmature.Series.Count > 0 Then chtmature.Series.Clear()

        chtmature.Series.Add(0)
        chtmature.Series.Add(1)
        chtmature.Series.Add(2)
        chtmature.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        chtmature.Series.Item(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        chtmature.Series.Item(2).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        chtmature.Series.Item(0).Name = "Max Maturity in member"
        chtmature.Series.Item(1).Name = "Min Maturity in member"
        chtmature.Series.Item(2).Name = "Max Maturity Difference in x-section"

        ' Each curve starts at the origin, since time step 1 is plotted at 0.25 hours, not 0.
        chtmature.Series(0).Points.AddXY(0, 0)
        chtmature.Series(1).Points.AddXY(0, 0)
        chtmature.Series(2).Points.AddXY(0, 0)

        ' Each time index is treated as a 900-second (15-minute) step, so i / 4 is hours: with
        ' totaltime = 3 the loop runs 288 steps and ends at 72 hours.
        For i = 1 To totaltime * 24 * 3600 / 900
            ' Only rows 2..concbottom and columns 4..N are scanned, so nodes outside this range
            ' never affect the plotted extremes.
            For j = 2 To concbottom
                For k = 4 To N
                    If maturity(j, k, i) < minmat Then minmat = maturity(j, k, i)
                    If maturity(j, k, i) > maxmat Then maxmat = maturity(j, k, i)
                Next k
            Next j
            ' calculate time in hours, plot the values, then reset them
            chtmature.Series(0).Points.AddXY(i / 4, maxmat)
            ' The third series is max minus min at the same step, which shows the spread across
            ' the section at that moment.
            chtmature.Series(1).Points.AddXY(i / 4, minmat)
            'dont multiply by 3/5 because the conversion doesnt need
            'to be scaled by 3/5.  It is already scaled
            chtmature.Series(2).Points.AddXY(i / 4, (maxmat - minmat))
            If maxmat > maxmaturity Then maxmaturity = maxmat
            ' These reset values are wide enough that the next step's first node replaces both.
            maxmat = -1000
            minmat = 1000000
        Next i
        With chtmature
            .ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
            .ChartAreas(0).AxisX.Minimum = 0
            ' The x-axis length matches the loop's end time, because totaltime * 24 hours equals
            ' the last i / 4.
            .ChartAreas(0).AxisX.Maximum = totaltime * 24
            .ChartAreas(0).AxisY.Minimum = 0
            .ChartAreas(0).AxisY.MajorTickMark.Enabled = True
            ' A 24-hour interval places one tick per day.
            .ChartAreas(0).AxisX.MajorTickMark.Interval = 24
            If formtoc.frmGeneral.unittype = 1 Then
                If formtoc.frmmechanicalproperties.radequivalentage.Checked = True Then
                    ' Rounds the peak up to the next hundred for the axis top: 347 gives
                    ' Truncate(3.47) = 3, so 3 * 100 + 100 = 400. A value already on a hundred,
                    ' such as 300, still gains 100.
                    .ChartAreas(0).AxisY.Maximum = Decimal.Truncate(maxmaturity / 100) * 100 + 100
                    maxmaturity = Decimal.Truncate(maxmaturity / 100) * 100 + 100
                    .ChartAreas(0).AxisY.Title = "Equivalent Age (hrs)"
                Else
                    ' The time-temperature factor rounds up to the next thousand: 1234 gives 1 *
                    ' 1000 + 1000 = 2000.
                    .ChartAreas(0).AxisY.Maximum = Decimal.Truncate(maxmaturity / 1000) * 1000 + 1000
                    maxmaturity = Decimal.Truncate(maxmaturity / 1000) * 1000 + 1000
                    .ChartAreas(0).AxisY.Title = "Time-Temp. Factor (°F-hrs)"
                End If
            Else
                If formtoc.frmmechanicalproperties.radequivalentage.Checked = True Then
                    .ChartAreas(0).AxisY.Maximum = Decimal.Truncate(maxmaturity / 100) * 100 + 100
                    maxmaturity = Decimal.Truncate(maxmaturity / 100) * 100 + 100
                    .ChartAreas(0).AxisY.Title = "Equivalent Age (hrs)"
                Else
                    .ChartAreas(0).AxisY.Maximum = Decimal.Truncate(maxmaturity / 1000) * 1000 + 1000
                    maxmaturity = Decimal.Truncate(maxmaturity / 1000) * 1000 + 1000
                    .ChartAreas(0).AxisY.Title = "Time-Temp. Factor (°C-hrs)"
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Plots max, min and area-weighted average strength per 15-minute step, scanning the same node
    ''' range and time indexing as showmaturity.
    ''' </summary>
    Public Sub showcompstrength()
        'variables for finding the ave. compressive strength
        Dim maxfc As Double ' max strength throughout the x-section
        Dim minfc As Double ' min strength throughout the x-section
        Dim sumfc As Double ' total strength in x-section
        Dim sumar As Double ' total area in x-section
        Dim avefc As Double ' ave. strength in x-section
        maxfc = 0
        minfc = 10000
        sumfc = 0
        sumar = 0
        avefc = 0
        maxcompstrength = 0
        sumar = x * y
        Dim i, j, k As Integer
        Dim unitft, unitc As Single
        If formtoc.frmGeneral.unittype = 1 Then
            unitft = 1.8
            unitc = 32
        Else
            unitft = 1
            unitc = 0
        End If
        If chtfc.Series.Count > 0 Then chtfc.Series.Clear()
        chtfc.Series.Add(0)
        chtfc.Series.Add(1)
        chtfc.Series.Add(2)
        chtfc.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        chtfc.Series.Item(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        chtfc.Series.Item(2).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        chtfc.Series.Item(0).Name = "Max Comp. Strength in x-section"
        chtfc.Series.Item(1).Name = "Min Comp. Strength in x-section"
        chtfc.Series.Item(2).Name = "Ave. Comp. Strength in x-section"

        chtfc.Series(0).Points.AddXY(0, 0)
        chtfc.Series(1).Points.AddXY(0, 0)
        chtfc.Series(2).Points.AddXY(0, 0)

        For i = 1 To totaltime * 24 * 3600 / 900
            For j = 2 To concbottom
                For k = 4 To N
                    If compressstrength(j, k, i) < minfc Then minfc = compressstrength(j, k, i)
                    If compressstrength(j, k, i) > maxfc Then maxfc = compressstrength(j, k, i)
                    ' Each node's strength is weighted by its cell area deltax * deltay, so the
                    ' plotted average is sumfc / sumar. For cells of 3000 over area 1 and 4000
                    ' over area 3, the average is (3000 + 12000) / 4 = 3750.
                    sumfc = compressstrength(j, k, i) * deltax(j, k) * deltay(j, k) + sumfc
                    sumar = deltax(j, k) * deltay(j, k) + sumar
                Next k
            Next j
            ' calculate time in hours, plot the values, then reset them
            chtfc.Series(0).Points.AddXY(i / 4, maxfc)
            chtfc.Series(1).Points.AddXY(i / 4, minfc)
            'dont multiply by 3/5 because the conversion doesnt need
            'to be scaled by 3/5.  It is already scaled
            chtfc.Series(2).Points.AddXY(i / 4, sumfc / sumar)
            If maxfc > maxcompstrength Then maxcompstrength = maxfc
            ' All four accumulators are reset so that each time step is summed independently.
            maxfc = -1000
            minfc = 1000000
            sumfc = 0
            sumar = 0
        Next i
        With chtfc
            .ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
            .ChartAreas(0).AxisX.Minimum = 0
            .ChartAreas(0).AxisX.Maximum = totaltime * 24
            .ChartAreas(0).AxisY.Minimum = 0
            .ChartAreas(0).AxisY.MajorTickMark.Enabled = True
            .ChartAreas(0).AxisX.MajorTickMark.Interval = 24
            If formtoc.frmGeneral.unittype = 1 Then
                ' In psi the axis top rounds up to the next 1000, so 4370 becomes 5000, with ticks
                ' every 1000.
                .ChartAreas(0).AxisY.Maximum = Decimal.Truncate(maxcompstrength / 1000) * 1000 + 1000
                maxcompstrength = Decimal.Truncate(maxcompstrength / 1000) * 1000 + 1000
                .ChartAreas(0).AxisY.Title = "Compressive Strength (psi)"
                .ChartAreas(0).AxisY.MajorTickMark.Interval = 1000
                .ChartAreas(0).AxisY.MinorTickMark.Interval = 1000
            Else
                ' In MPa the rounding is to the next 10, so 27.3 becomes 30.
                .ChartAreas(0).AxisY.Maximum = Decimal.Truncate(maxcompstrength / 10) * 10 + 10
                maxcompstrength = Decimal.Truncate(maxcompstrength / 10) * 10 + 10
                .ChartAreas(0).AxisY.Title = "Compressive Strength (MPa)"
            End If
        End With
    End Sub
    ''' <summary>
    ''' Adds one ASR verdict row using the form-level counter c, and marks the row red when
    ''' passedasr is False.
    ''' </summary>
    Public Sub listasr()
        Dim dlg As New postprocessor
        If passedasr = False Then
            ' The new row lands at index c - 1, so the sub-item is added to that row.
            Listresults.Items.Add("This mix is ASR susceptable as defined by:", c)
            Listresults.Items(c - 1).SubItems.Add("TxDOT")
            ' Runs before c is incremented, so numrows = 1 points at the row just added.
            Call questionablevalues(1)
        Else
            Listresults.Items.Add("This mix is not ASR susceptable as defined by:", c)
            Listresults.Items(c - 1).SubItems.Add("TxDOT")
        End If
        ' Advances c so the next row added goes below this one.
        c += 1
    End Sub
    ''' <summary>
    ''' Highlights the row numrows back from c; callers pass 1 before incrementing c so the latest
    ''' row is coloured.
    ''' </summary>
    Sub questionablevalues(ByVal numrows As Integer)
        'Color text red to show questionable v alue as outside of spec
        Listresults.Items(c - numrows).BackColor = Color.Red
        Listresults.Items(c - numrows).ForeColor = Color.White
    End Sub
    Public Sub listshowresults2d()
        'list the max temp. diff. and the location at the moment the
        'max temp. is reached in the x-section
        Dim dlg As New postprocessor
        ' Keeps the list's current style and adds bold and underline for the heading row.
        Dim BoldFont As New Font(Listresults.Font, _
                                                    Listresults.Font.Style _
                                                    Or FontStyle.Bold _
                                                    Or FontStyle.Underline)
        ' This local c shadows the form-level counter, so the form-level c is left unchanged here.
        Dim c As Integer = 1
        Listresults.Items.Clear()
        Listresults.Items.Add("Results", c)
        Listresults.Items.Item(c - 1).Font = BoldFont
        c += 1
        ' The postprocessor methods take the next row position and return the updated one, which
        ' keeps c in step across calls.
        c = dlg.listtemps(Listresults, c, maxdiff, maximum, cement, Wc, False, Gradient)
        ' passedasr is stored on the form, where listasr reads it.
        passedasr = dlg.passasrspec(cement, flyf, flyc, slag, silica, ultrafine)
        specused = dlg.specname
        ' The ASR rows are listed after passasrspec and specname have been read.
        c = dlg.listasr(Listresults, c, cement, flyf, flyc, slag, silica, ultrafine)
        ' The trailing blank row separates the results from anything added later.
        Listresults.Items.Add("", c)
        c += 1
    End Sub
    ''' <summary>
    ''' Builds the same list using the form's own listtemps2d and listasr and the form-level c,
    ''' which is reset to 1 before the heading row.
    ''' </summary>
    Public Sub listshowresults2dold()
        'list the max temp. diff. and the location at the moment the
        'max temp. is reached in the x-section
        c = 1
        ' Clearing the list together with resetting c keeps the invariant that c is one more than
        ' the row count.
        Listresults.Items.Clear()
        Listresults.Items.Add("Results", c)
        Listresults.Items.Item(c - 1).Font = New Font(Listresults.Font, _
                                                    Listresults.Font.Style _
                                                    Or FontStyle.Bold _
                                                    Or FontStyle.Underline)
        c += 1
        'list memeber temps
        Call listtemps2d()
        ' listasr uses whatever passedasr holds when it is called.
        Call listasr()
        Listresults.Items.Add("", c)
        c += 1
    End Sub
    ''' <summary>
    ''' Values are shown as stored when unittype is 0. Otherwise lengths are divided by 0.3048 and
    ''' temperatures converted with * 1.8 (+ 32 for absolute values), so the stored values are
    ''' treated as metres and °C.
    ''' </summary>
    Public Sub listtemps2d()
        'list the max temp. diff. at time of max temp. at all locations in the x-section
        Listresults.Items.Add("At Time of Max Temp. Difference", c)
        c += 1
        ' Both branches add the same nine rows in the same order, so c advances by 9.
        If formtoc.frmGeneral.unittype = 0 Then
            Listresults.Items.Add("Max Temp. Location: width", c)
            Listresults.Items(c - 1).SubItems.Add(CStr(Math.Round(maxloc(0), 2)))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1
            Listresults.Items.Add("Max Temp. Location: depth", c)
            Listresults.Items(c - 1).SubItems.Add(CStr(Math.Round(maxloc(1), 2)))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1
            Listresults.Items.Add("Min Temp. Location: width", c)
            Listresults.Items(c - 1).SubItems.Add(CStr(Math.Round(minloc(0), 2)))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1
            Listresults.Items.Add("Min Temp. Location: depth", c)
            Listresults.Items(c - 1).SubItems.Add(CStr(Math.Round(minloc(1), 2)))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1
            Listresults.Items.Add("Max Temp. Difference", c)
            ' Truncate drops the fraction without rounding, so 19.9 shows as 19. The check that
            ' follows flags a difference over 35 once converted to °F: 20 gives 36, which is
            ' flagged.
            Listresults.Items(c - 1).SubItems.Add(CStr(Decimal.Truncate(maxdiff)))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
            'check chart
            If maxdiff * 1.8 > 35 Then Call questionablevalues(1)
            c += 1
            ' The maximum is flagged when its °F value is strictly above 158: 70 gives exactly 158
            ' and is not flagged, while 71 gives 159.8 and is.
            Listresults.Items.Add("Max Temp. in Cap", c)
            Listresults.Items(c - 1).SubItems.Add(CStr(Decimal.Truncate(maximum)))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
            'Check Chart
            If (maximum * 1.8 + 32) > 158 Then Call questionablevalues(1)
            c += 1
            Listresults.Items.Add("Max Temp. Location: width", c)
            Listresults.Items(c - 1).SubItems.Add(CStr(Math.Round(maxtemplocx, 2)))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1
            Listresults.Items.Add("Max Temp. Location: depth", c)
            Listresults.Items(c - 1).SubItems.Add(CStr(Math.Round(maxtemplocy, 2)))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1

        Else
            ' Unlike the first branch, lengths here are divided by 0.3048 before rounding to two
            ' decimals.
            Listresults.Items.Add("Max Temp. Location: width", c)
            Listresults.Items(c - 1).SubItems.Add(CStr(Math.Round(maxloc(0) / 0.3048, 2)))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1
            Listresults.Items.Add("Max Temp. Location: depth", c)
            Listresults.Items(c - 1).SubItems.Add(CStr(Math.Round(maxloc(1) / 0.3048, 2)))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1
            Listresults.Items.Add("Min Temp. Location: width", c)
            Listresults.Items(c - 1).SubItems.Add(CStr(Math.Round(minloc(0) / 0.3048, 2)))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1
            Listresults.Items.Add("Min Temp. Location: depth", c)
            Listresults.Items(c - 1).SubItems.Add(CStr(Math.Round(minloc(1) / 0.3048, 2)))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1
            Listresults.Items.Add("Max Temp. Difference", c)
            ' A difference converts with * 1.8 only, without the 32 offset used for absolute
            ' temperatures.
            Listresults.Items(c - 1).SubItems.Add(CStr(Decimal.Truncate(maxdiff * 1.8)))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
            'check chart
            If maxdiff * 1.8 > 35 Then Call questionablevalues(1)
            c += 1
            Listresults.Items.Add("Max Temp. in Cap", c)
            ' The absolute maximum uses the full conversion, * 1.8 + 32, before truncation.
            Listresults.Items(c - 1).SubItems.Add(CStr(Decimal.Truncate(maximum * 1.8 + 32)))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
            'Check Chart
            If (maximum * 1.8 + 32) > 158 Then Call questionablevalues(1)
            c += 1
            Listresults.Items.Add("Max Temp. Location: width", c)
            Listresults.Items(c - 1).SubItems.Add(CStr(Math.Round(maxtemplocx / 0.3048, 2)))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1
            Listresults.Items.Add("Max Temp. Location: depth", c)
            Listresults.Items(c - 1).SubItems.Add(CStr(Math.Round(maxtemplocy / 0.3048, 2)))
            Listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            c += 1
        End If
    End Sub
    ''' <summary>
    ''' Writes one header row of node coordinates and then one row per time step, with node columns
    ''' in the same row-then-column order as the header.
    ''' </summary>
    Public Sub exportrectcoltext(ByVal filenamerectcol As String)
        Dim r, m, a As Integer
        Dim linedata As String = "Time"
        Try
            ' File number 4 is opened for output, which replaces any existing file of that name.
            FileOpen(4, filenamerectcol, OpenMode.Output)
            PrintLine(4, "Distance is from the upper corner in the width direction/ depth direction")
            ' The header loops must match the data loops below in range and order, or the columns
            ' would not line up with their labels.
            For m = 2 To concbottom
                For a = 4 To N
                    linedata = linedata & " " & CStr(Math.Round(xlocation(m, a), 2)) & "/" & CStr(Math.Round(ylocation(m, a), 2))
                Next
            Next m
            linedata = linedata & " Gradient Ambient"
            PrintLine(4, linedata)

            ' Here each T time index is treated as a 300-second (5-minute) step, three per
            ' maturity step.
            For r = 1 To totaltime * 24 * 3600 / 300
                ' The time column is in hours: r = 6 gives 6 * 300 / 3600 = 0.5.
                linedata = CStr(r * 300 / 3600)
                For m = 2 To concbottom
                    For a = 4 To N
                        linedata = linedata & " " & CStr(Math.Round(T(m, a, r), 2))
                    Next
                Next

                ' The last two columns match the " Gradient Ambient" header labels.
                linedata = linedata & " " & Gradient(r) & " " & CStr(Math.Round(Tinf(r), 2))
                PrintLine(4, linedata)
            Next r
            FileClose(4)
        Catch ex As System.IO.IOException
            ' Only IOException is caught, and FileClose is not reached on that path.
            MsgBox("Error 6. You have the file already open.  You must close the file in order to write over it.")
        End Try
    End Sub
End Class
