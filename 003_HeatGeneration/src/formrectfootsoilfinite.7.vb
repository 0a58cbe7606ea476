Partial Public Class formrectfootsoilfinite
    Inherits System.Windows.Forms.Form

#Region "thermocouple points"
    Sub loadthermocouplepoints()
        ' A unittype of 0 puts the point control in metric units. Any other value puts it in
        ' English units.
        If formtoc.frmGeneral.unittype = 0 Then
            PointSelectionControl1.selectunits("Metric")
        Else
            PointSelectionControl1.selectunits("English")
        End If
        PointSelectionControl1.Coeff_columnWidthLarge = x
        PointSelectionControl1.Coeff_columnHeightLarge = y
        ' Shape choice 3 selects the partially submerged footing entry on the point control. Every
        ' other choice selects the plain rectangular footing.
        If formtoc.frmshape.Choice = 3 Then
            PointSelectionControl1.selectComboBox("Partially Submerged Rectangular Footing")
        Else
            PointSelectionControl1.selectComboBox("Rectangular Footing")
        End If
        ' Steps are 300 s long, so each day gives 86400 / 300 = 288 steps. For example, 7 days
        ' give 2016 steps and upper bounds of 2017. The loops use indexes 1 to 2016, and index 0
        ' stays unused. ReDim without Preserve zeroes all three arrays, so temperatures from an
        ' earlier point choice are dropped.
        ReDim coreTemps(totaltime * 24 * 3600 / 300 + 1)
        ReDim edgeTemps(totaltime * 24 * 3600 / 300 + 1)
        ReDim selectedTempDiff(totaltime * 24 * 3600 / 300 + 1)
        ' The core and edge points stored by the UpdatePoint handler are handed back to the
        ' control here.
        PointSelectionControl1.reloadanalysis(corepoint, edgepoint)
    End Sub

    ''' <summary>
    ''' The point is measured from the middle of the footing and down from its top, as xlocation
    ''' and ylocation of this form are.
    ''' </summary>
    Private Sub PointSelectionControl1_UpdatePoint(xPoint As Double, yPoint As Double, selectmycore As Boolean, Metric As Boolean) Handles PointSelectionControl1.UpdatePoint
        Dim i As Integer
        ' One reader serves the whole loop. It is built for the chosen point over T and the node
        ' coordinate arrays, and updateTime moves it from one 300 s step to the next.
        Dim gt As New UserControls.GetTempFunction(xPoint, yPoint, 0, T, xlocation, ylocation, True)

        ' Only the array of the point that changed is recomputed, and the other array keeps its
        ' last values. Right after loadthermocouplepoints, the point not yet chosen still holds
        ' zeros, so the difference equals the temperature of the one chosen point.
        If selectmycore = True Then
            ' The point is copied from the control so that loadthermocouplepoints can pass it back
            ' through reloadanalysis.
            corepoint.X = PointSelectionControl1.core.X
            corepoint.Y = PointSelectionControl1.core.Y
            For i = 1 To totaltime * 24 * 3600 / 300
                gt.updateTime(i)
                coreTemps(i) = gt.GetTemperatureRectCap
            Next
        Else
            edgepoint.X = PointSelectionControl1.edge.X
            edgepoint.Y = PointSelectionControl1.edge.Y
            For i = 1 To totaltime * 24 * 3600 / 300
                gt.updateTime(i)
                edgeTemps(i) = gt.GetTemperatureRectCap
            Next
        End If

        ' The absolute value makes the difference independent of which point is hotter. For
        ' example, a core of 45 with an edge of 38 and a core of 38 with an edge of 45 both give
        ' 7.
        For i = 1 To totaltime * 24 * 3600 / 300
            selectedTempDiff(i) = Math.Abs(coreTemps(i) - edgeTemps(i))
        Next
        ' The graph is redrawn once, after every step of both arrays is current.
        updatethermocouplegraph()
    End Sub
#End Region

#Region "comparison and export"
    Sub showcomparisontempdata()
        Dim comparisoncharttitle As String
        Dim plotter As New postprocessor

        comparisoncharttitle = plotter.getcomparisoncharttitle(formtoc.frmshape.Choice)
        ' stepmaxima is given T, the concrete node bounds and the step count, and its result is
        ' what the comparison chart shows.
        plotter.showcomparisonchart(comparisoncharttitle, plotter.stepmaxima(T, concbottom, concside, totaltime * 24 * 3600 / 300))
    End Sub

    Private Sub cmdcomparison_Click(sender As Object, e As EventArgs) Handles cmdcomparison.Click
        showcomparisontempdata()
    End Sub

    Private Sub cmdexportexcel_Click(sender As Object, e As EventArgs) Handles cmdexportexcel.Click
        Dim dlgSave As New SaveFileDialog
        dlgSave.AddExtension = True
        dlgSave.DefaultExt = ".xls"
        dlgSave.Filter = "Excel files (*.xls)|*.xls|text files (*.txt)|*.txt"
        dlgSave.FilterIndex = 1
        dlgSave.RestoreDirectory = True

        If dlgSave.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                ' The chosen filter decides the format, not the typed extension. A name ending in
                ' .txt that is saved with the Excel filter still goes through Excel.
                If dlgSave.FilterIndex = 1 Then
                    exportrectcolexcel(dlgSave.FileName)
                Else
                    exportrectcoltext(dlgSave.FileName)
                End If
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' One row per 300 s step: the time in hours, the temperature of every concrete node (rows 2
    ''' to concbottom, columns 1 to concside), the gradient and the ambient temperature.
    ''' </summary>
    Sub exportrectcolexcel(ByVal filenamerectcol As String)
        Dim xlapp As Object
        Dim xlwkbk As Object
        Dim xlwksh As Object
        ' This is the step count, 288 per day. For example, 7 days give 2016 data rows.
        Dim actualcells As Double = totaltime * 24.0# * 3600.0# / 300.0#
        ' These are the node columns: rows 2 to concbottom times concside. For example, a
        ' concbottom of 11 and a concside of 5 give 50 node columns. Adding time, gradient and
        ' ambient makes 53 columns in all.
        Dim actualcolumn As Double = (concbottom - 1) * concside
        Dim cellsgood(,) As Object
        Dim i, j, xx, counter As Integer

        ' The Excel automation is late-bound, so Excel must be installed, and every member call on
        ' these objects is resolved at run time.
        xlapp = CreateObject("Excel.application")
        xlwkbk = xlapp.workbooks.add
        ' These upper bounds are 0-based, so the array has one spare row and column. The final
        ' range assignment takes only the first actualcells rows and actualcolumn + 3 columns.
        ReDim cellsgood(CInt(actualcells), CInt(actualcolumn + 3))

        For xx = 1 To actualcells
            counter = 1
            ' The row is xx - 1 because steps start at 1 and the array starts at 0. Time is
            ' written in hours: step 1 gives 0.083 and step 12 gives 1.
            cellsgood(xx - 1, 0) = Math.Round(xx * 300 / 3600.0#, 3)
            ' The counter restarts at 1 on each row because column 0 holds the time. Row 1 of T is
            ' never exported.
            For i = 2 To CInt(concbottom)
                For j = 1 To CInt(concside)
                    cellsgood(xx - 1, counter) = Math.Round(T(i, j, xx), 2)
                    counter += 1
                Next
            Next
            ' After the node loops, counter equals the node columns plus 1, so gradient and
            ' ambient fill the last two columns.
            cellsgood(xx - 1, counter) = Math.Round(Gradient(xx), 2)
            cellsgood(xx - 1, counter + 1) = Math.Round(Tinf(xx), 2)
        Next
        xlwksh = xlwkbk.worksheets(1)
        xlwksh.Cells(1, 1).value = "Distance is from the top corner of the footing in the width direction/ depth direction"
        xlwksh.Cells(2, 1).value = "Time"
        ' The labels start in column 2, above the first node column, and follow the same i, j
        ' order as the data. Each label is a node's x/y coordinate.
        counter = 2
        For i = 2 To CInt(concbottom)
            For j = 1 To CInt(concside)
                xlwksh.Cells(2, counter).value = Math.Round(xlocation(i, j), 2) & "/" & Math.Round(ylocation(i, j), 2)
                counter += 1
            Next
        Next
        xlwksh.Cells(2, counter).value = "Gradient"
        counter += 1
        xlwksh.Cells(2, counter).value = "Ambient"

        ' The whole table is written in one assignment at row 3, below the note in row 1 and the
        ' labels in row 2. Writing cell by cell would take one automation call per value.
        xlwksh.range("A3").resize(actualcells, actualcolumn + 3).value = cellsgood

        xlwkbk.saveas(filenamerectcol)
        ' Quit closes the Excel instance started above, after the workbook is saved.
        xlapp.quit()
    End Sub

    Sub exportrectcoltext(ByVal filenamerectcol As String)
        Dim i, j, currenttime As Integer
        Dim sData As String

        sData = "Time"
        Try
            ' The text layout follows the Excel one: a note line, a label line, then one
            ' space-separated line per step.
            FileOpen(4, filenamerectcol, OpenMode.Output)
            PrintLine(4, "Distance is from the top corner of the footing in the width direction/ depth direction")
            For i = 2 To CInt(concbottom)
                For j = 1 To CInt(concside)
                    sData = sData & " " & Math.Round(xlocation(i, j), 2) & "/" & Math.Round(ylocation(i, j), 2)
                Next
            Next
            sData = sData & " Gradient Ambient"
            PrintLine(4, sData)

            For currenttime = 1 To totaltime * 24 * 3600 / 300
                ' Each step's line starts with the time in hours, rounded to three decimals.
                sData = Math.Round(currenttime * 300 / 3600, 3)
                For i = 2 To CInt(concbottom)
                    For j = 1 To CInt(concside)
                        sData = sData & " " & Math.Round(T(i, j, currenttime), 2)
                    Next
                Next
                sData = sData & " " & Math.Round(Gradient(currenttime), 2) & " " & Math.Round(Tinf(currenttime), 2)
                PrintLine(4, sData)
            Next

            FileClose(4)
        Catch exio As IO.IOException
            MsgBox("You have the file already open.  You must close the file in order to write over it.")
        End Try
    End Sub
#End Region

#Region "results list"
    Sub listtemps()
        ' c is passed in and replaced by the value the postprocessor returns, and listasr does the
        ' same.
        c = New postprocessor().listtemps(Listresults, c, maxdiff, maximum, cement, Wc, True, Gradient)
    End Sub

    Sub listasr()
        c = New postprocessor().listasr(Listresults, c, cement, flyf, flyc, slag, silica, ultrafine)
    End Sub
#End Region

End Class
