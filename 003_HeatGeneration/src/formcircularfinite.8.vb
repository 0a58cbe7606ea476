' Exports and plots the circular column's computed temperatures over time in 300-second steps. The
' temperature grid T, indexed by node 1 to M-1 and by step, is written to Excel or to a
' space-separated text file through the export button handler. That export also writes Gradient
' and Tinf per step and dlocation per node. Point picks from PointSelectionControl1 fill coreTemps
' and edgeTemps through GetTempFunctionCircle, recompute their absolute difference and redraw
' chtthermocouple. loadthermocouplepoints must size those three arrays before any pick is handled,
' because the pick handler writes into them by step.
Imports System.Math
Imports UserControls

Partial Public Class formcircularfinite
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds all rows in one Object array and writes it to the sheet with a single range
    ''' assignment at A3, instead of one COM call per cell. Each row holds hours in column 0, then T
    ''' for nodes 1 to M-1 rounded to 2 places, then Gradient, then Tinf. Excel is late-bound
    ''' through CreateObject.
    ''' </summary>
    Public Sub exportrectcolexcel(filenamerectcol As String)
        Dim Positions As Double
        Dim TimeSteps As Double
        Dim xlApp
        Dim xlWorkBook
        Dim xlWorkSheet
        Dim Array(,) As Object
        Dim TimeCount As Integer
        Dim ElementCount As Integer
        Dim PositionCount As Integer

        ' This is the number of 300-second steps in totaltime days; for example, 2 days gives
        ' 2*86400/300 = 576 rows.
        TimeSteps = totaltime * 24 * 3600 / 300
        Positions = M - 1
        xlApp = CreateObject("Excel.application")
        xlWorkBook = xlApp.workbooks.add()
        ' These are upper bounds, so the array is one row and one column larger than the range
        ' resized below; only the first TimeSteps rows and M+2 columns reach the sheet.
        ReDim Array(TimeSteps, Positions + 3)
        For TimeCount = 1 To TimeSteps
            PositionCount = 1
            ' Converts the step count to hours: step 12 gives 12*300/3600 = 1.0.
            Array(TimeCount - 1, 0) = Math.Round(TimeCount * 300 / 3600, 3)
            For ElementCount = 1 To M - 1
                Array(TimeCount - 1, PositionCount) = Math.Round(T(ElementCount, TimeCount), 2)
                PositionCount = PositionCount + 1
            Next
            ' After the node loop PositionCount equals M, so Gradient lands in column M and Tinf
            ' in column M+1.
            Array(TimeCount - 1, PositionCount) = Math.Round(Gradient(TimeCount), 2)
            Array(TimeCount - 1, PositionCount + 1) = Math.Round(Tinf(TimeCount), 2)
        Next
        xlWorkSheet = xlWorkBook.worksheets(1)
        ' Row 1 holds a caption and row 2 the headers, which is why the data block starts at row
        ' 3.
        xlWorkSheet.Cells(1, 1).value = "Distance is from the corner in the width direction/ depth direction"
        xlWorkSheet.Cells(2, 1).value = "Time"
        PositionCount = 2
        For ElementCount = 1 To M - 1
            xlWorkSheet.Cells(2, PositionCount).value = Math.Round(dlocation(ElementCount), 2)
            PositionCount = PositionCount + 1
        Next
        xlWorkSheet.Cells(2, PositionCount).value = "Gradient"
        PositionCount = PositionCount + 1
        xlWorkSheet.Cells(2, PositionCount).value = "Ambient"
        xlWorkSheet.range("A3").resize(TimeSteps, Positions + 3).value = Array
        Try
            xlWorkBook.saveas(filenamerectcol)
        Finally
            ' Runs even if saveas throws, so Excel quits without prompting about the unsaved
            ' workbook.
            xlApp.DisplayAlerts = False
            xlApp.quit()
        End Try
    End Sub
    ''' <summary>
    ''' Cell-by-cell variant that asks for its own file name. Excel and a new worksheet are created
    ''' before the dialog, so Excel starts and quits even when the dialog is cancelled. Unlike
    ''' exportrectcolexcel, node headers are rounded to whole numbers, and hours and Gradient are
    ''' written unrounded.
    ''' </summary>
    Public Sub exportrectexcel2()

        Dim timestep As Integer
        Dim ElementCount As Integer
        Dim rowpos As Integer
        Dim filenamerectcol As String

        rowpos = 1
        Dim SaveFile As New SaveFileDialog

        SaveFile.AddExtension = True
        SaveFile.DefaultExt = ".xls"

        Dim xlApp As New Microsoft.Office.Interop.Excel.Application
        Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim xlChart As Microsoft.Office.Interop.Excel.Chart

        xlWorkSheet = xlApp.Workbooks.Add.Worksheets.Add()

        If SaveFile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try

                With xlWorkSheet

                    .Cells(1, 1).value = "Distance is from the center of the column"
                    .Cells(2, 1).value = "Time"
                    ' Despite its name, rowpos counts columns here: node headers start at column
                    ' 2, after "Time".
                    rowpos = 2
                    For ElementCount = 1 To M - 1
                        .Cells(2, rowpos).value = Math.Round(dlocation(ElementCount))
                        rowpos = rowpos + 1
                    Next
                    .Cells(2, rowpos).value = "Gradient"
                    rowpos = rowpos + 1
                    .Cells(2, rowpos).value = "Ambient"

                    ' Writes one sheet row per step, offset by the two header rows, so step 1 goes
                    ' to row 3.
                    For timestep = 1 To totaltime * 24 * 3600 / 300

                        rowpos = 1
                        .Cells(timestep + 2, rowpos) = timestep * 300 / 3600
                        rowpos = rowpos + 1

                        For ElementCount = 1 To M - 1
                            .Cells(timestep + 2, rowpos) = Math.Round(T(ElementCount, timestep), 2)
                            rowpos = rowpos + 1
                        Next
                        .Cells(timestep + 2, rowpos).value = Gradient(timestep)
                        rowpos = rowpos + 1
                        .Cells(timestep + 2, rowpos).value = Math.Round(Tinf(timestep), 2)
                    Next
                End With

                filenamerectcol = SaveFile.FileName
                ' A locked target file raises IOException, which is reported as an open file;
                ' other exception types are not caught here.
                xlWorkSheet.SaveAs(filenamerectcol)
            Catch exio As IO.IOException
                MsgBox("You have the file already open.  You must close the file in order to write over it.")
            End Try
            xlApp.Workbooks.Close()
        End If
        ' Alerts are turned off before Quit so that Excel closes without a save prompt.
        xlApp.DisplayAlerts = False
        xlApp.Quit()
    End Sub
    ''' <summary>
    ''' Writes the same table as space-separated text on file number 4: a caption line, a header
    ''' line, then one line per step.
    ''' </summary>
    Public Sub exportrectcoltext(filenamerectcol As String)
        'Put all this into a text file.
        Dim positioncount As Integer
        Dim currenttime As Integer
        Dim sData As String

        sData = "Time"
        Try
            FileOpen(4, filenamerectcol, OpenMode.Output)
            PrintLine(4, "Distance is from the center of the column")

            For positioncount = 1 To M - 1
                ' Node distances are rounded to whole numbers, while the temperatures below keep 2
                ' decimals.
                sData = sData & " " & Math.Round(dlocation(positioncount))
            Next
            sData = sData & " Gradient Ambient"
            PrintLine(4, sData)

            For currenttime = 1 To totaltime * 24 * 3600 / 300
                ' Each line starts with the hour value as text; for example, step 6 gives 0.5.
                sData = (currenttime * 300 / 3600)

                For positioncount = 1 To M - 1
                    sData = sData & " " & Math.Round(T(positioncount, currenttime), 2)
                Next
                ' Gradient is written unrounded and Tinf to 2 places.
                sData = sData & " " & Gradient(currenttime) & " " & Math.Round(Tinf(currenttime), 2)

                PrintLine(4, sData)
            Next

            FileClose(4)
        Catch exio As IO.IOException
            MsgBox("You have the file already open.  You must close the file in order to write over it.")
        Finally
            FileClose(4)
        End Try
    End Sub

    ''' <summary>
    ''' The filter the user picks decides the format: index 1 writes Excel through
    ''' exportrectcolexcel, and any other index writes text. Errors from either export are shown in
    ''' a message box.
    ''' </summary>
    Private Sub cmdexportexcel_Click(sender As Object, e As EventArgs) Handles cmdexportexcel.Click
        Dim TimeCount As Integer
        Dim SaveFile As New SaveFileDialog
        TimeCount = 1

        SaveFile.AddExtension = True
        SaveFile.DefaultExt = ".xls"
        SaveFile.Filter = "Excel files (*.xls)|*.xls|text files (*.txt)|*.txt"
        SaveFile.FilterIndex = 1
        SaveFile.RestoreDirectory = True
        If SaveFile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                If SaveFile.FilterIndex = 1 Then
                    exportrectcolexcel(SaveFile.FileName)
                Else
                    exportrectcoltext(SaveFile.FileName)
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally

            End Try
        End If
    End Sub

    Public Sub oldshowcomparisontempdata()
    End Sub
    ''' <summary>
    ''' For each step, finds the highest T over nodes 1 to M-1 and stores it in timecountarray at
    ''' that step's index.
    ''' </summary>
    Public Sub showcomparisontempdata()
        Dim timecount As Integer
        Dim positioncount As Integer
        Dim timecountarray(totaltime * 24 * 3600 / 300) As Double
        Dim temp As Double
        Dim currenttime As Integer
        ' -1000 is the starting floor, which a node replaces only if it is hotter. It is reset
        ' after every step, so maxima never carry over between steps.
        temp = -1000.0
        Dim postdata As New postprocessor
        Dim exceedancepoints As String

        exceedancepoints = postdata.getcomparisoncharttitle(formtoc.frmshape.Choice)

        For timecount = 1 To totaltime * 24 * 3600 / 300
            For positioncount = 1 To M - 1
                If T(positioncount, timecount) > temp Then
                    temp = T(positioncount, timecount)
                End If
            Next
            timecountarray(timecount) = temp
            temp = -1000
        Next
        ' Decimal.Truncate keeps the whole part of the division; for example, 1000 / 3 gives 333.
        currenttime = (Decimal.Truncate(conctimesteps / formtoc.frmGeneral.nudlifecycletime.Value))

    End Sub
    Private Sub cmdcomparison_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcomparison.Click
        showcomparisontempdata()
    End Sub
    ''' <summary>
    ''' Configures PointSelectionControl1 for a circular column of this radius in the current unit
    ''' system. It then reallocates the three pick arrays and calls reloadanalysis with the stored
    ''' core and edge points.
    ''' </summary>
    Public Sub loadthermocouplepoints()

        ' unittype 0 selects metric, and any other value selects English.
        If formtoc.frmGeneral.unittype = 0 Then
            PointSelectionControl1.selectunits("Metric")
        Else
            PointSelectionControl1.selectunits("English")
        End If

        PointSelectionControl1.Coeff_columnWidthLarge = radius
        PointSelectionControl1.selectComboBox("Circular Column")

        ' The upper bound is steps+1, so indices 1 to steps used by the pick handler are valid;
        ' ReDim also resets earlier values to zero.
        ReDim coreTemps(totaltime * 24 * 3600 / 300 + 1)
        ReDim edgeTemps(totaltime * 24 * 3600 / 300 + 1)
        ReDim selectedTempDiff(totaltime * 24 * 3600 / 300 + 1)
        PointSelectionControl1.reloadanalysis(corepoint, edgepoint)

    End Sub


    ''' <summary>
    ''' Runs when a point is picked. It builds a GetTempFunctionCircle for xPoint over T and
    ''' nodeLocation. Then, for each step, it moves that object to the step with updateTime and
    ''' reads GetTemperature into coreTemps or edgeTemps, depending on selectmycore.
    ''' </summary>
    Private Sub PointSelectionControl1_UpdatePointCircle(
                       ByVal xPoint As Double,
                       ByVal selectmycore As Boolean, Metric As Boolean) _
                           Handles PointSelectionControl1.UpdatePointCircle

        Dim timecount As Integer

        Dim getCircularTempObject As New GetTempFunctionCircle(xPoint, 0, T, nodeLocation, True)

        ' Only one of the two arrays changes per event; the other keeps its last values.
        If selectmycore Then

            corepoint.X = PointSelectionControl1.core.X
            corepoint.Y = PointSelectionControl1.core.Y

            For timecount = 1 To totaltime * 24 * 3600 / 300

                getCircularTempObject.updateTime(timecount)

                coreTemps(timecount) = getCircularTempObject.GetTemperature

                If timecount > 1152.0 Then
                    timecount = timecount
                End If

            Next

        ElseIf Not selectmycore Then

            edgepoint.X = PointSelectionControl1.edge.X
            edgepoint.Y = PointSelectionControl1.edge.Y

            For timecount = 1 To totaltime * 24 * 3600 / 300

                getCircularTempObject.updateTime(timecount)
                edgeTemps(timecount) = getCircularTempObject.GetTemperature

            Next

        End If

        ' The difference is recomputed for every step from both arrays, pairing the newest pick
        ' with the other array's stored values. Until the other point is picked, that array still
        ' holds zeros, so the difference equals the absolute picked temperature.
        For timecount = 1 To totaltime * 24 * 3600 / 300
            selectedTempDiff(timecount) = Abs(coreTemps(timecount) - edgeTemps(timecount))
        Next

        updatethermocouplegraph()

    End Sub

    ''' <summary>
    ''' Rebuilds the chart on every call: it clears all series, then adds Core, Edge and Temp. Diff.
    ''' as splines with one point per step.
    ''' </summary>
    Public Sub updatethermocouplegraph()
        Dim timecount As Integer
        Dim factor As Single
        Dim offset As Double
        If chtthermocouple.Series.Count > 0 Then
            chtthermocouple.Series.Clear()
        End If
        ' Clearing first keeps indices 0 to 2 pointing at the three new series.
        chtthermocouple.Series.Add(0)
        chtthermocouple.Series.Add(1)
        chtthermocouple.Series.Add(2)

        chtthermocouple.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        chtthermocouple.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        chtthermocouple.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Spline

        chtthermocouple.Series(0).Name = "Core"
        chtthermocouple.Series(1).Name = "Edge"
        chtthermocouple.Series(2).Name = "Temp. Diff."

        ' unittype 1 converts Celsius to Fahrenheit, so 50 °C becomes 50*1.8+32 = 122 °F.
        If formtoc.frmGeneral.unittype = 1 Then
            factor = 1.8
            offset = 32
            chtthermocouple.ChartAreas(0).AxisY.Title = "Temperature °F"
        Else
            factor = 1.0
            offset = 0
            chtthermocouple.ChartAreas(0).AxisY.Title = "Temperature °C"
        End If

        ' X is in hours: timecount*5/60 equals timecount*300/3600, so step 12 plots at 1 hour.
        For timecount = 1 To totaltime * 24 * 3600 / 300
            chtthermocouple.Series(0).Points.AddXY((timecount * 5 / 60), (coreTemps(timecount) * factor + offset))
            chtthermocouple.Series(1).Points.AddXY((timecount * 5 / 60), (edgeTemps(timecount) * factor + offset))
            ' The difference is scaled but not offset, because the 32 cancels in a difference: a
            ' 10 °C difference plots as 18 °F.
            chtthermocouple.Series(2).Points.AddXY((timecount * 5 / 60), (selectedTempDiff(timecount) * factor))
        Next
        ' Only for this specification string, a fourth series is added with 8 points from rows 0
        ' to 7 of iowatempdifflimits. Column 0 gives x and column 1 gives the limit, scaled like
        ' the difference. Series colors are set only in this branch.
        If formtoc.frmGeneral.specificationtouse = "Iowa DOT 2018" Then
            chtthermocouple.Series.Add(3)
            chtthermocouple.Series(3).ChartType = DataVisualization.Charting.SeriesChartType.Line
            chtthermocouple.Series(3).Name = "Iowa Temp. Diff. Limits"

            For clear As Integer = 0 To 7
                chtthermocouple.Series(3).Points.AddXY(formtoc.frmGeneral.iowatempdifflimits(clear, 0), formtoc.frmGeneral.iowatempdifflimits(clear, 1) * factor)

            Next
            chtthermocouple.Series(0).Color = Color.Orange
            chtthermocouple.Series(1).Color = Color.Blue
            chtthermocouple.Series(2).Color = Color.Purple

            chtthermocouple.Series(3).Color = Color.Red
        End If

        ' The X axis spans 0 to the full run in hours; for example, 2 days gives 48.
        chtthermocouple.ChartAreas(0).AxisX.Maximum = totaltime * 24
        chtthermocouple.ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
        chtthermocouple.ChartAreas(0).AxisX.Minimum = 0
    End Sub

    ''' <summary>
    ''' Uses the same dialog and format choice as the column export, but passes coreTemps and
    ''' edgeTemps to PointSelectionControl1's own export methods.
    ''' </summary>
    Private Sub cmdexportthermocouple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdexportthermocouple.Click

        Dim timecount As Integer
        Dim SaveFile As New SaveFileDialog

        timecount = 1

        SaveFile.AddExtension = True
        SaveFile.DefaultExt = ".xls"
        SaveFile.Filter = "Excel files (*.xls)|*.xls|text files (*.txt)|*.txt"
        SaveFile.FilterIndex = 1
        SaveFile.RestoreDirectory = True
        If SaveFile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                If SaveFile.FilterIndex = 1 Then
                    PointSelectionControl1.exportthermocoupleexcel(coreTemps, edgeTemps, SaveFile.FileName)
                Else
                    PointSelectionControl1.exportthermocoupletext(coreTemps, edgeTemps, SaveFile.FileName)
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally

            End Try
        End If

    End Sub


    Private Sub tab3dchart_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Chtsteel_Click(sender As Object, e As EventArgs) Handles Chtsteel.Click

    End Sub
End Class
