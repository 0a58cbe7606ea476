' Draws the thermocouple chart from the form's core, edge and temperature-difference arrays, and
' exports the core and edge arrays through the point selection control. updatethermocouplegraph
' rebuilds every series on each call. When the general form's unit type is English it converts the
' plotted values from Celsius to Fahrenheit. It adds a limit series only for the "Iowa DOT 2018"
' specification. The export handler only picks the file and format; the writing itself is handed
' to the control.
Partial Public Class formrectfootsoilfinite
    Inherits System.Windows.Forms.Form

#Region "charts"
    Sub updatethermocouplegraph()

        ' Clearing first keeps repeated calls from stacking duplicate series, so the later
        ' index-based access to series 0 to 3 stays valid.
        If chtthermocouple.Series.Count > 0 Then
            chtthermocouple.Series.Clear()
        End If

        chtthermocouple.Series.Add(0)
        chtthermocouple.Series.Add(1)
        chtthermocouple.Series.Add(2)

        chtthermocouple.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        chtthermocouple.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        chtthermocouple.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        chtthermocouple.Series(0).Name = "Core"
        chtthermocouple.Series(1).Name = "Edge"
        chtthermocouple.Series(2).Name = "Temp. Diff."

        Dim counter As Integer

        ' Temperatures plot as value*slope+offset, but differences use slope alone, since a gap
        ' has no offset: a 10 °C difference plots as 18 °F, not 50.
        Dim slope As Single
        Dim offset As Double
        If formtoc.frmGeneral.unittype = unittypeenum.English Then
            slope = 9 / 5
            offset = 32
            chtthermocouple.chartareas(0).AxisY.title = "Temperature °F"
        Else
            slope = 1
            offset = 0
            chtthermocouple.chartareas(0).AxisY.title = "Temperature °C"
        End If


        ' There is one point per 300-second step, read from index 1: totaltime of 2 gives 576
        ' points, and x = 576*5/60 = 48 hours, matching the axis maximum of totaltime*24.
        For counter = 1 To totaltime * 24 * 3600 / 300

            chtthermocouple.Series(0).Points.AddXY(counter * 5 / 60, coreTemps(counter) * slope + offset)
            chtthermocouple.Series(1).Points.AddXY(counter * 5 / 60, edgeTemps(counter) * slope + offset)
            chtthermocouple.Series(2).Points.AddXY(counter * 5 / 60, selectedTempDiff(counter) * slope)
        Next counter

        If formtoc.frmGeneral.specificationtouse = "Iowa DOT 2018" Then
            chtthermocouple.Series.Add(3)

            chtthermocouple.Series(3).ChartType = DataVisualization.Charting.SeriesChartType.Line
            chtthermocouple.Series(3).Name = "Iowa Temp. Diff. Limits"
            ' Each of the eight limit rows is an hour and a temperature difference, so only the
            ' difference column is scaled.
            For counter = 0 To 7
                chtthermocouple.Series(3).Points.AddXY(formtoc.frmGeneral.iowatempdifflimits(counter, 0), formtoc.frmGeneral.iowatempdifflimits(counter, 1) * slope)
            Next

            ' Fixed colours are set only on this branch; otherwise the chart picks its own.
            chtthermocouple.Series(0).Color = Drawing.Color.Orange
            chtthermocouple.Series(1).Color = Drawing.Color.Blue
            chtthermocouple.Series(2).Color = Drawing.Color.Purple
            chtthermocouple.Series(3).Color = Drawing.Color.Red

        End If

        chtthermocouple.chartareas(0).AxisX.Maximum = totaltime * 24

        chtthermocouple.chartareas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
        chtthermocouple.chartareas(0).AxisX.Minimum = 0
    End Sub
#End Region

#Region "export"



    Private Sub cmdexportthermocouple_Click(sender As Object, e As EventArgs) Handles cmdexportthermocouple.Click
        Dim counter As Integer = 1
        Dim dlgSave As New SaveFileDialog

        dlgSave.AddExtension = True
        dlgSave.DefaultExt = ".xls"
        dlgSave.Filter = "Excel files (*.xls)|*.xls|text files (*.txt)|*.txt"
        dlgSave.FilterIndex = 1
        dlgSave.RestoreDirectory = True

        If dlgSave.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                ' FilterIndex is 1-based, so 1 is the Excel filter and any other choice writes
                ' text.
                If dlgSave.FilterIndex = 1 Then
                    PointSelectionControl1.exportthermocoupleexcel(coreTemps, edgeTemps, dlgSave.FileName)
                Else
                    PointSelectionControl1.exportthermocoupletext(coreTemps, edgeTemps, dlgSave.FileName)
                End If
            Catch ex As Exception
                ' Export failures are shown to the user rather than raised, leaving the form open.
                MessageBox.Show("The export could not be saved: " & ex.Message, "Export", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try
        End If

    End Sub

#End Region

End Class
