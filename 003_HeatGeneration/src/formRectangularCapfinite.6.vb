' Handlers for a rectangular bent cap's results: export, a chart of peak temperature against time,
' and core and edge temperature histories at points picked on a point-selection control. Every
' method walks the same 5-minute steps, totaltime * 24 * 3600 / 300 of them, so 1 day gives 288
' steps. T is indexed as (j, i, step). loadthermocouplepoints must run first: it sizes and clears
' coreTemps, edgeTemps and selectedTempDiff. The UpdatePoint handler then fills them and redraws
' the chart from them, and the thermocouple export writes them out.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class formRectangularCapfinite
    Inherits System.Windows.Forms.Form


    Private Sub cmdexportexcel_Click(sender As Object, e As EventArgs) Handles cmdexportexcel.Click
        Dim i As Integer = 1
        Dim SaveFileDialog As New System.Windows.Forms.SaveFileDialog
        SaveFileDialog.AddExtension = True
        SaveFileDialog.DefaultExt = ".xls"
        SaveFileDialog.Filter = "Excel files (*.xls)|*.xls|text files (*.txt)|*.txt"
        SaveFileDialog.FilterIndex = 1
        SaveFileDialog.RestoreDirectory = True

        ' Filter index 1 is the .xls entry and any other index is the .txt entry. Any exception
        ' from the export is shown in a message box and does not propagate.
        If SaveFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                If SaveFileDialog.FilterIndex = 1 Then
                    Call exportrectcolexcel(SaveFileDialog.FileName)
                Else
                    Call exportrectcoltext(SaveFileDialog.FileName)
                End If
            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show(ex.Message, "Export")
            Finally

            End Try
        End If
    End Sub
    Sub showcomparisontempdata()
        ' Element 0 is never written, because steps are counted from 1.
        Dim maxtinval(totaltime * 24 * 3600 / 300) As Double
        Dim hour As Integer
        Dim i As Integer
        Dim j As Integer
        Dim maxt As Double = -1000
        Dim showequivalentage As Boolean
        Dim returnchar As String
        Dim postprocess As New postprocessor
        returnchar = postprocess.getcomparisoncharttitle(formtoc.frmshape.Choice)

        ' Each pass takes the largest temperature over rows 2 to M-1 and columns 1 to N-1 for one
        ' 5-minute step. In spite of its name, hour holds that step number.
        For hour = 1 To totaltime * 24 * 3600 / 300
            For j = 2 To M - 1
                For i = 1 To N - 1
                    If T(j, i, hour) > maxt Then
                        maxt = T(j, i, hour)
                    End If
                Next

            Next

            maxtinval(hour) = maxt

            ' This resets the sentinel so that each step's maximum is found on its own and does
            ' not carry over from earlier steps.
            maxt = -1000
        Next
        If formtoc.frmmechanicalproperties.chkcalculatethermalstresses.Checked And formtoc.frmmechanicalproperties.radequivalentage.Checked = True Then
            showequivalentage = True
        Else
            showequivalentage = False
        End If
        postprocess.showcomparisonchart(returnchar, maxtinval)
    End Sub
    Private Sub cmdcomparison_Click(sender As Object, e As EventArgs) Handles cmdcomparison.Click
        showcomparisontempdata()
    End Sub

    Sub loadthermocouplepoints()
        Dim i As Integer
        Dim j As Integer
        If formtoc.frmGeneral.unittype = 0 Then
            PointSelectionControl1.selectunits("Metric")
        Else
            PointSelectionControl1.selectunits("English")
        End If
        ' The cap's x and y dimensions are passed to the control as its large column width and
        ' height.
        PointSelectionControl1.Coeff_columnWidthLarge = x
        PointSelectionControl1.Coeff_columnHeightLarge = y
        PointSelectionControl1.selectComboBox("Rectangular Bent Cap")
        ' ReDim without Preserve drops any earlier histories and fills these arrays with zeros,
        ' one slot per step plus one.
        ReDim coreTemps(totaltime * 24 * 3600 / 300 + 1)
        ReDim edgeTemps(totaltime * 24 * 3600 / 300 + 1)
        ReDim selectedTempDiff(totaltime * 24 * 3600 / 300 + 1)
        PointSelectionControl1.reloadanalysis(corepoint, edgepoint)
    End Sub

    Private Sub PointSelectionControl1_UpdatePoint(xPoint As Double, yPoint As Double, selectmycore As Boolean, Metric As Boolean) Handles PointSelectionControl1.UpdatePoint
        Dim i As Integer

        ' find temps based on requested analysis

        Dim gt As New UserControls.GetTempFunction(xPoint, yPoint, 0, T, xlocation, ylocation, True)

        ' A pick replaces only the history for the point that changed. The other array keeps its
        ' earlier values, or its zeros.
        If selectmycore = True Then
            corepoint.X = PointSelectionControl1.core.X
            corepoint.Y = PointSelectionControl1.core.Y
            ' collect info for core temps
            For i = 1 To totaltime * 24 * 3600 / 300
                gt.updateTime(i)
                coreTemps(i) = gt.GetTemperatureRectCap
            Next
        ElseIf selectmycore = False Then
            edgepoint.X = PointSelectionControl1.edge.X
            edgepoint.Y = PointSelectionControl1.edge.Y
            'collect info for edge temps
            For i = 1 To totaltime * 24 * 3600 / 300
                gt.updateTime(i)
                edgeTemps(i) = gt.GetTemperatureRectCap
            Next
        End If


        ' This recomputes the difference over all steps after either pick. Until both points have
        ' been picked since the ReDim, one array is still zeros, so the difference equals the
        ' magnitude of the other temperature.
        For i = 1 To totaltime * 24 * 3600 / 300
            selectedTempDiff(i) = Math.Abs(coreTemps(i) - edgeTemps(i))
        Next
        updatethermocouplegraph()


    End Sub


    Sub updatethermocouplegraph()
        Dim i As Integer
        Dim temperaturefactor As Single
        Dim temperadd As Double
        ' The series are cleared and rebuilt so that a repeated call draws one set of curves
        ' rather than adding more.
        If chtthermocouple.Series.Count > 0 Then
            chtthermocouple.Series.Clear()
        End If


        'create the core temp series, Core series number = 0 and add to chart
        chtthermocouple.Series.Add(0)
        'create the Edge temp series, Edge series number = 1 and add to chart
        chtthermocouple.Series.Add(1)
        'create the temp diff series, temp diff series number = 2 and add to chart
        chtthermocouple.Series.Add(2)


        'Core chart setup
        chtthermocouple.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        'Edge chart setup
        chtthermocouple.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        'temp diff chart setup
        chtthermocouple.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Spline

        'Core chart setup
        chtthermocouple.Series(0).Name = "Core"
        'Edge chart setup
        chtthermocouple.Series(1).Name = "Edge"
        'temp diff chart setup
        chtthermocouple.Series(2).Name = "Temp. Diff."


        'Allows chart to use correct units
        If formtoc.frmGeneral.unittype = 1 Then
            ' This converts Celsius to Fahrenheit, so 20 °C plots as 20 * 1.8 + 32 = 68 °F.
            temperaturefactor = 1.8
            temperadd = 32
            chtthermocouple.ChartAreas(0).AxisY.Title = "Temperature °F"
        Else
            temperaturefactor = 1
            temperadd = 0
            chtthermocouple.ChartAreas(0).AxisY.Title = "Temperature °C"
        End If


        For i = 1 To totaltime * 24 * 3600 / 300
            ' Step i is i * 5 minutes, so dividing by 60 gives hours. For example, step 12 plots
            ' at 1 hour.
            chtthermocouple.Series(0).Points.AddXY((i * 5) / 60, coreTemps(i) * temperaturefactor + temperadd)
            chtthermocouple.Series(1).Points.AddXY(((i * 5)) / 60, edgeTemps(i) * temperaturefactor + temperadd)
            ' A difference is converted with the scale factor alone, because the +32 offset
            ' cancels. A 10 °C difference plots as 18 °F.
            chtthermocouple.Series(2).Points.AddXY(((i * 5)) / 60, selectedTempDiff(i) * temperaturefactor)
        Next

        If formtoc.frmGeneral.specificationtouse = "Iowa DOT 2018" Then
            '''''''''''''''''''''  add lines for Iowa DOT   '''''''''''''''''''''
            chtthermocouple.Series.Add(3)
            chtthermocouple.Series(3).ChartType = DataVisualization.Charting.SeriesChartType.Line
            chtthermocouple.Series(3).Name = "Iowa Temp. Diff. Limits"

            ' Eight rows of limits are plotted. Column 0 gives the x value and column 1 gives the
            ' limit, which is scaled like the difference series with no offset.
            For i = 0 To 7
                chtthermocouple.Series(3).Points.AddXY(formtoc.frmGeneral.iowatempdifflimits(i, 0), _
                                                                 (formtoc.frmGeneral.iowatempdifflimits(i, 1) * temperaturefactor))
            Next

            ' Series colours are set only when the limit line is present. Otherwise the chart's
            ' own colours are used.
            chtthermocouple.Series(0).Color = Color.Orange
            chtthermocouple.Series(1).Color = Color.Blue
            chtthermocouple.Series(2).Color = Color.Purple
            chtthermocouple.Series(3).Color = Color.Red
        End If

        ' The x axis spans the whole analysis in hours, for example 0 to 72 for a 3-day run.
        chtthermocouple.ChartAreas(0).AxisX.Maximum = totaltime * 24
        chtthermocouple.ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
        chtthermocouple.ChartAreas(0).AxisX.Minimum = 0
    End Sub

    Private Sub cmdexportthermocouple_Click(sender As Object, e As EventArgs) Handles cmdexportthermocouple.Click
        Dim i As Integer = 1
        Dim SaveFileDialog As New System.Windows.Forms.SaveFileDialog
        SaveFileDialog.AddExtension = True
        SaveFileDialog.DefaultExt = ".xls"
        SaveFileDialog.Filter = "Excel files (*.xls)|*.xls|text files (*.txt)|*.txt"
        SaveFileDialog.FilterIndex = 1
        SaveFileDialog.RestoreDirectory = True

        If SaveFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                If SaveFileDialog.FilterIndex = 1 Then
                    ' Only the core and edge histories are handed to the control; the difference
                    ' series is not exported.
                    Call PointSelectionControl1.exportthermocoupleexcel(coreTemps, edgeTemps, SaveFileDialog.FileName)
                Else
                    Call PointSelectionControl1.exportthermocoupletext(coreTemps, edgeTemps, SaveFileDialog.FileName)
                End If
            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show(ex.Message, "Export")
            Finally

            End Try
        End If
    End Sub
End Class
