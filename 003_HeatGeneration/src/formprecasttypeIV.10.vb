' Exports the computed node temperature history T(row, column, step), along with the Gradient and
' ambient Tinf series, to a text file or an Excel workbook, and opens a comparison chart of
' maximum temperatures. The export button's handler picks the writer from the save dialog's filter
' index. Each writer walks time in 300-second steps, totaltime*24*3600/300 of them, which treats
' totaltime as days. All routines read the form's shared arrays and counts (concbottom, N, T,
' Gradient, Tinf, maxtemp), so these must be filled before export.
Imports System.Math
Partial Public Class formprecasttypeIV
    Inherits System.Windows.Forms.Form
#Region "declarations"
#End Region

    Public Sub exportrectcoltext(ByVal filenamerectcol As String)
        Dim k, j, m As Integer
        Dim texti As String
        texti = "Time"
        Try
            ' Output mode overwrites an existing file. Only an IOException, such as a file locked
            ' by another program, is caught below; other exceptions pass up to the caller.
            FileOpen(4, filenamerectcol, OpenMode.Output)
            PrintLine(4, "Node Number corresponds to the node row/column")
            j = 0
            ' Header labels run row-major over rows 2..concbottom and columns 1..N-1, in the same
            ' order as the data loops below, so each value sits under its label, e.g. "2/1 2/2
            ' ...".
            For m = 2 To concbottom
                For k = 1 To N - 1
                    texti = texti + " " + CStr(m) + "/" + CStr(k)
                Next
            Next
            texti = texti + " Gradient Ambient"
            PrintLine(4, texti)
            For j = 1 To totaltime * 24 * 3600 / 300
                ' Converts step j to hours, so j=12 gives 1 and j=1 gives 0.0833…; assigning the
                ' number to the string starts a fresh line.
                texti = j * 300 / 3600
                For m = 2 To concbottom
                    For k = 1 To N - 1
                        texti = texti + " " + CStr(Round(T(m, k, j), 2))
                    Next
                Next
                ' Gradient is written unrounded, while ambient is rounded to 2 decimals.
                texti = texti + " " + CStr(Gradient(j)) + " " + CStr(Round(Tinf(j), 2))
                PrintLine(4, texti)
            Next
            FileClose(4)
        Catch ex As IO.IOException

            MsgBox("Error 6. You have the file already open.  You must close the file in order to write over it.")

        End Try
    End Sub
    Sub exportrectcolexcel(ByVal filenamerectcol As String)
        Dim xcl, oBooks, oSheets As Object
        Dim k, m, colnode, o As Integer
        ' Late binding through COM, so Excel must be installed and member names are resolved only
        ' at run time.
        xcl = CreateObject("Excel.application")
        oBooks = xcl.workbooks.add
        Dim row, col As Double
        row = totaltime * 24 * 3600 / 300
        col = (concbottom - 1) * (N - 1)
        ' VB bounds are upper bounds, so the array has one spare row and column. The whole block
        ' is sent in one range assignment instead of cell-by-cell writes.
        Dim data(Round(row), Round(col + 3)) As Object
        For k = 1 To row
            o = 1
            data(k - 1, 0) = Round(k * 300 / 3600, 3)
            For m = 2 To concbottom
                ' Only a subset of nodes is exported: every column 2..N-2 for rows 12 and up, and
                ' fewer columns in rows below 12. For example, at m=7, columns 3 and 9 (dropped
                ' for rows 6..10) and 4 and 8 (dropped for rows 7..9) are skipped, but 5, 6 and 7
                ' are kept. Columns 1 and N-1 never appear.
                For colnode = 2 To N - 2
                    If m >= 12 Then
                        data(k - 1, o) = Round(T(m, colnode, k), 2)
                        o += 1
                    End If
                    If (colnode = 3 Or colnode = 9) And (m < 6 Or m > 10) And m < 12 Then
                        data(k - 1, o) = Round(T(m, colnode, k), 2)
                        o += 1
                    End If
                    If (colnode = 4 Or colnode = 8) And (m < 7 Or m > 9) And m < 12 Then
                        data(k - 1, o) = Round(T(m, colnode, k), 2)
                        o += 1
                    End If
                    If (colnode = 5 Or colnode = 6 Or colnode = 7) And m < 12 Then
                        data(k - 1, o) = Round(T(m, colnode, k), 2)
                        o += 1
                    End If
                Next
            Next
            ' After the node loop, o is the next free column, so Gradient and ambient follow the
            ' last exported node.
            data(k - 1, o) = Round(Gradient(k), 2)
            data(k - 1, o + 1) = Round(Tinf(k), 2)
        Next

        oSheets = oBooks.worksheets(1)
        oSheets.Cells(1, 1).value = "Node Number corresponds to the node row/ column"
        oSheets.Cells(2, 1).value = "Time"
        ' Column 1 holds Time, so labels start at column 2. These conditions must stay identical
        ' to the data loop above, or the labels will shift against their values.
        o = 2
        For m = 2 To concbottom
            For colnode = 2 To N - 2
                If m >= 12 Then
                    oSheets.Cells(2, o).value = CStr(m) + "/-" + CStr(colnode)
                    o += 1
                End If
                If (colnode = 3 Or colnode = 9) And (m < 6 Or m > 10) And m < 12 Then
                    oSheets.Cells(2, o).value = CStr(m) + "/-" + CStr(colnode)
                    o += 1
                End If
                If (colnode = 4 Or colnode = 8) And (m < 7 Or m > 9) And m < 12 Then
                    oSheets.Cells(2, o).value = CStr(m) + "/-" + CStr(colnode)
                    o += 1
                End If
                If (colnode = 5 Or colnode = 6 Or colnode = 7) And m < 12 Then
                    oSheets.Cells(2, o).value = CStr(m) + "/-" + CStr(colnode)
                    o += 1
                End If
            Next
        Next
        oSheets.Cells(2, o).value = "Gradient"
        o += 1
        oSheets.Cells(2, o).value = "Ambient"
        ' The range is col+3 columns wide, but the filtering fills fewer, so the trailing cells
        ' stay blank. Only row rows are taken, so the array's spare row is dropped.
        oSheets.range("A3").resize(row, col + 3).value = data

        Try
            oBooks.SaveAs(filenamerectcol)
        Finally
            ' Runs even if SaveAs throws, so the Excel instance is closed without prompts. The
            ' exception still reaches the Catch in cmdexportexcel_Click.
            xcl.DisplayAlerts = False
            xcl.quit()
        End Try

    End Sub

    Public Sub exportrectcolexcel2()
        Dim k, j, m, i As Integer
        Dim filename As String
        j = 1
        Dim SaveFileDialog1 As New SaveFileDialog()
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.DefaultExt = ".xls"
        Dim xlApp As Microsoft.Office.Interop.Excel.Application
        Dim xlWorkSheet1 As Microsoft.Office.Interop.Excel.Worksheet
        Dim xlWorkBooktwo As Microsoft.Office.Interop.Excel.Chart
        xlApp = New Microsoft.Office.Interop.Excel.Application
        ' Excel and the workbook are created before the dialog is shown, so the cleanup at the end
        ' runs whether or not the user cancels.
        xlWorkSheet1 = xlApp.Workbooks.Add(Type.Missing).Worksheets.Add(Type.Missing, Type.Missing, Type.Missing, Type.Missing)

        If (SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet = xlWorkSheet1
            Try
                xlWorkSheet.Cells(1, 1).value = "Distance is from the upper corner in the width direction/ depth direction"
                xlWorkSheet.Cells(2, 1).value = "Time"
                j = 2
                For m = 2 To concbottom
                    For k = 1 To N - 1
                        ' Header labels are the node's x and y positions, each rounded to 2
                        ' decimals, rather than row/column numbers.
                        xlWorkSheet.Cells(2, j).value = Round(xlocation(m, k), 2) & "/" & Round(ylocation(m, k), 2)
                        j = j + 1
                    Next
                Next
                xlWorkSheet.Cells(2, j).value = "Gradient"
                j = j + 1
                xlWorkSheet.Cells(2, j).value = "Ambient"
                For i = 1 To totaltime * 24 * 3600 / 300
                    j = 1
                    ' Same hour formula as the text export; values are written one cell at a time.
                    xlWorkSheet.Cells(i + 2, j) = i * 300 / 3600
                    j = j + 1
                    For m = 2 To concbottom
                        For k = 1 To N - 1
                            xlWorkSheet.Cells(i + 2, j) = Round(T(m, k, i), 2)
                            j = j + 1
                        Next
                    Next
                    xlWorkSheet.Cells(i + 2, j).value = Gradient(i)
                    j = j + 1
                    xlWorkSheet.Cells(i + 2, j).value = Round(Tinf(i), 2)
                Next
                xlWorkSheet = Nothing
                filename = SaveFileDialog1.FileName
                xlWorkSheet1.SaveAs(filename)
            Catch ex As IO.IOException
                MsgBox("Error 7. You have the file already open.  You must close the file in order to write over it.")

            End Try
        End If
        xlApp.DisplayAlerts = False
        xlApp.Workbooks.Close()
        xlApp.Quit()
    End Sub
    Private Sub cmdexportexcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdexportexcel.Click
        Dim SaveFileDialog1 As New SaveFileDialog()
        Dim filetype As Integer = 1
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.DefaultExt = ".xls"
        SaveFileDialog1.Filter = "Excel files (*.xls)|*.xls|text files (*.txt)|*.txt"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.RestoreDirectory = True

        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                Try
                    ' Filter index 1 is the .xls entry; any other index writes plain text.
                    If SaveFileDialog1.FilterIndex = 1 Then
                        exportrectcolexcel(SaveFileDialog1.FileName)
                    Else

                        exportrectcoltext(SaveFileDialog1.FileName)
                    End If
                Catch ex As Exception
                    ' Catches any exception from either writer, including Excel save failures that
                    ' pass through its Finally block.
                    MsgBox(ex.Message)
                End Try
            Finally

            End Try
        End If
    End Sub


    Sub showcomparisontempdata()
        Dim xchartname As String
        Dim tempdata As postprocessor
        tempdata = New postprocessor
        ' The chart title depends on the shape choice held by formtoc.frmshape, and the chart is
        ' given maxtemp.
        xchartname = tempdata.getcomparisoncharttitle(formtoc.frmshape.Choice)
        tempdata.showcomparisonchart(xchartname, maxtemp)
    End Sub
    Private Sub cmdcomparison_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcomparison.Click
        showcomparisontempdata()
    End Sub


End Class
