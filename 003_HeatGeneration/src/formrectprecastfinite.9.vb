' Exports the form's computed temperature history to Excel: one column per grid point (rows 2 to
' concbottom, columns 4 to N), then gradient and ambient, with one row per 300-second step. The
' export button asks for a path and, depending on the file type chosen, calls the bulk Excel
' writer or exportrectcoltext. exportrectcolexcel2 is a variant that opens its own dialog and
' fills cells one at a time. Both writers read the shared arrays T, Gradient, Tinf, xlocation and
' ylocation, which must already be filled.
Option Strict Off
Imports System.IO
Imports GeneralMatrix.Miscellaneous
Imports DataGridViewAutoFilter
Imports System.Math
Imports DataGridViewAutoFilter.DataGridViewAutoFilterColumnFilterHandler
Imports Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices

Partial Public Class formrectprecastfinite
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the result grid in memory, writes it to the sheet in one range assignment, then saves
    ''' to the given path. Excel is quit in Finally whether or not the save succeeds, and errors
    ''' propagate to the caller.
    ''' </summary>
    Public Sub exportrectcolexcel(filenamerectcol As String)
        Dim objExcel As Object
        Dim objBook As Object
        Dim xlsheet As Object
        Dim i, j, k, col As Integer
        Dim rows, cols As Double
        ' Row count is the number of 300-second steps, totaltime * 86400 / 300, so totaltime = 1
        ' gives 288 rows.
        rows = totaltime * 24 * 3600 / 300
        cols = (concbottom - 1) * (N - 1)
        'writing the column data
        objExcel = CreateObject("Excel.application")
        Try
        objBook = objExcel.workbooks.add
        ' VB array bounds are upper limits, so the array holds one more row and column than the
        ' range written below.
        Dim arrData(CInt(rows), CInt(cols + 3)) As Object
        For i = 1 To rows
            col = 1
            ' Time step i is shown in hours: i = 1 gives 300/3600 = 0.083.
            arrData(i - 1, 0) = Math.Round(i * 300 / 3600, 3)
            For j = 2 To concbottom
                For k = 4 To N
                    ' The j-then-k order here must match the header loop below so that each
                    ' temperature sits under its location label.
                    arrData(i - 1, col) = Math.Round(T(j, k, i), 2)
                    col = col + 1
                Next
            Next
            ' After the nested loops, col is the first free column, so gradient and ambient follow
            ' the last grid point.
            arrData(i - 1, col) = Math.Round(Gradient(i), 2)
            arrData(i - 1, col + 1) = Math.Round(Tinf(i), 2)
        Next
        xlsheet = objBook.worksheets(1)

        xlsheet.Cells(1, 1).value = "Distance is from the corner in the width direction/ depth direction"
        xlsheet.Cells(2, 1).value = "Time"



        col = 2
        For j = 2 To concbottom
            For k = 4 To N

                ' Each column is labelled with its x/y location rounded to two decimals.
                xlsheet.Cells(2, col).value = Math.Round(xlocation(j, k), 2) & "/" & Math.Round(ylocation(j, k), 2)
                col = col + 1
            Next
        Next
        xlsheet.Cells(2, col).value = "Gradient"
        col = col + 1
        xlsheet.Cells(2, col).value = "Ambient"
        ' Data starts at A3, below the note in row 1 and the labels in row 2. A single bulk
        ' assignment avoids one COM call per cell.
        xlsheet.range("A3").resize(rows, cols + 3).value = arrData
        objBook.saveas(filenamerectcol)
        Finally
        ' Suppresses Excel's prompts so that Quit does not wait on a save dialog.
        objExcel.DisplayAlerts = False
        ' Quitting here, after the save or a failure, stops the Excel process from staying open.
        objExcel.quit()
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same layout as exportrectcolexcel, but each cell is written through its own COM
    ''' call. IO and COM errors show a message about the file being open.
    ''' </summary>
    Public Sub exportrectcolexcel2()
        ' define variables.
        Dim i, j, k, l As Integer
        Dim FileName As String
        i = 1
        ' define the save file dialog.
        Dim dialog As New SaveFileDialog()
        ' enable the AddExtension dialog.
        dialog.AddExtension = True
        ' set the default extension to be .xls.
        dialog.DefaultExt = ".xls"

        ' create instances of the application,worksheet and chart.
        Dim excelapp As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim excelworksheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim excelchart As Microsoft.Office.Interop.Excel.Chart
        ' display the dialog.

        If (dialog.ShowDialog() = DialogResult.OK) Then
            Try
                excelapp = New Microsoft.Office.Interop.Excel.Application
                ' create a new workbook.
                excelworksheet = excelapp.Workbooks.Add.Worksheets.Add
                With excelworksheet
                    .Cells(1, 1).value = "Distance is from the upper corner in the width direction/ depth direction"
                    .Cells(2, 1).value = "Time"
                    i = 2
                    For j = 2 To concbottom
                        For k = 4 To N

                            .Cells(2, i).value = Math.Round(xlocation(j, k), 2) & "/" & Math.Round(ylocation(j, k), 2)
                            i = i + 1
                        Next
                    Next
                    .Cells(2, i).value = "Gradient"
                    i = i + 1
                    .Cells(2, i).value = "Ambient"

                    For j = 1 To totaltime * 24 * 3600 / 300

                        i = 1
                        ' Time is written in hours without rounding; for example, j = 6 gives 0.5.
                        .Cells(j + 2, i) = j * 300 / 3600
                        i = i + 1
                        For k = 2 To concbottom
                            For l = 4 To N
                                .Cells(j + 2, i) = Math.Round(T(k, l, j), 2)
                                i = i + 1
                            Next
                        Next

                        .Cells(j + 2, i).value = Gradient(j)
                        i = i + 1
                        .Cells(j + 2, i).value = Math.Round(Tinf(j), 2)
                    Next
                End With
                ' specify the name and the path of the file to save.
                FileName = dialog.FileName
                '     now, save the workbook.
                excelworksheet.SaveAs(FileName)

            Catch ex As IOException
                ' IOException and COMException are caught here, so other errors still leave this method.
                MsgBox("Error 7. You have the file already open.  You must close the file in order to write over it.")
            Catch ex As COMException
                MsgBox("Error 7. You have the file already open.  You must close the file in order to write over it.")
            Finally
                ' close the workbook.
                If excelapp IsNot Nothing Then
                    ' Turning alerts off first lets Close and Quit discard the workbook without a
                    ' prompt, even after a failed save.
                    excelapp.DisplayAlerts = False
                    excelapp.Workbooks.Close()
                    excelapp.Quit()
                End If
            End Try
        End If
    End Sub
    Private Sub cmdexportexcel_Click(sender As System.Object, e As System.EventArgs) Handles cmdexportexcel.Click
        ' define variables.
        Dim i As Integer = 1
        ' define the save file dialog.
        Dim dialog As New SaveFileDialog()
        ' enable the AddExtension dialog.
        dialog.AddExtension = True
        ' set the default extension to be .xls.
        dialog.DefaultExt = ".xls"
        dialog.Filter = "Excel files (*.xls)|*.xls|text files (*.txt)|*.txt"
        '' FilterIndex property represents the default file extension.
        dialog.FilterIndex = 1
        dialog.RestoreDirectory = True
        If (dialog.ShowDialog() = DialogResult.OK) Then
            Try

                ' FilterIndex, read after the dialog closes, gives the type the user picked: 1
                ' means Excel, and any other value goes to the text writer.
                If (dialog.FilterIndex = 1) Then
                    exportrectcolexcel(dialog.FileName)
                Else
                    exportrectcoltext(dialog.FileName)
                End If
            Catch ex As Exception
                ' Any exception from either writer is shown as a message instead of leaving the
                ' click handler.
                MsgBox(ex.Message)
            Finally

            End Try

        End If
    End Sub
    Public Sub showcomparisontempdata()
        Dim processor As New postprocessor
        Dim title As String
        ' The chart title depends on the Choice value on formtoc.frmshape, and maxtemp supplies
        ' the plotted data.
        title = processor.getcomparisoncharttitle(formtoc.frmshape.Choice)
        processor.showcomparisonchart(title, maxtemp)
    End Sub
    Private Sub cmdcomparison_Click(sender As System.Object, e As System.EventArgs) Handles cmdcomparison.Click
        showcomparisontempdata()
    End Sub

End Class
