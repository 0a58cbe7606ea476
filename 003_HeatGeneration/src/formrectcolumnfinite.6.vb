' Computes and charts a stress history over time for each interior node of a rectangular column
' grid, and exports stress and tensile strength results to files. testB3drying fills the shared
' CreepStress array node by node: it builds a running total of each node's elastic strain and
' passes it, with a maturity history and a constant humidity, to the B3 relaxation-with-drying
' model. draw_creep_stress then reads CreepStress and plots one curve per node, so it shows
' meaningful data only after testB3drying has run. Both routines loop over the same node range, i
' from 1 to M and j from 1 to N-1, using the form-level M and N. The export buttons pass the
' chosen file name to the matching export routine.
Imports globalroutines.tableoperations
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports dbAutoTrack.PDFWriter

Partial Public Class formrectcolumnfinite
    Inherits System.Windows.Forms.Form



    Sub testB3drying()
        ' The last index holds three stress components, which draw_creep_stress treats as two
        ' normal stresses and a shear. ReDim clears the array, so slots 1 and 2, which this
        ' routine never writes, stay zero.
        ReDim CreepStress(M, N, totaltime * steelheightbetweencrossbraces * 24, 2)

        ' dealing with the B3 model
        Dim CR() As Double
        Dim ub() As Double
        Dim ua() As Double
        Dim b3model As New B3_Model
        Dim matlage As Integer
        matlage = calctimetostartstress(M + 1, N + 1, totaltime * 24 * steelheightbetweencrossbraces, fcult, taus, betas, 1) * 1
        Dim EmodDist(,,) As Double
        Dim psc(,) As Double
        EmodDist = calcmodulusdistribution(M + 1, N + 1, totaltime * 24 * steelheightbetweencrossbraces, formtoc.frmmechanicalproperties.nudEmodcoeff.Value, formtoc.frmmechanicalproperties.nudEmodexp.Value, fcult, taus, betas)
        Dim i, j, k, l As Integer

        Dim Dt As Double
        ' The step is 1/12, the same 5/60 spacing the chart uses to convert a time index to hours.
        Dt = 0.08333333333333333#
        Dim cc As Double
        cc = 1.6855549427000001#
        Dim risetime As Double
        risetime = 1#

        Dim A1, A2, A3, A4 As Double
        A1 = 0.5
        A2 = 0.1
        A3 = 0.2
        A4 = 0.2
        Dim B1, B2 As Integer
        Dim B3, B4 As Double
        B1 = 3
        B2 = 3
        B3 = 0.2
        B4 = 0.4

        Dim Ws As Double = formtoc.frmmixtureproportioninputs.coarseaggregatecontent + formtoc.frmmixtureproportioninputs.fineaggregatecontent
        Dim W As Double = formtoc.frmmixtureproportioninputs.watercontent


        Dim Fc, Fc2, Fc1 As Double
        Fc = fcult * 145.038 * Exp(-(taus / 672) ^ betas)

        Dim EE As Double
        Dim Crackcurves(,,) As Double
        Dim PressureCurves(,) As Double

        Dim timemat(), humidity() As Double
        Dim DC() As Double
        Dim maxage As Integer = totaltime * steelheightbetweencrossbraces * 24
        ReDim timemat(maxage), humidity(maxage)
        Dim ii As Integer
        ' Every node uses the maturity of node (1, 2), so all nodes share one maturity history,
        ' and relative humidity is fixed at 0.7 for every step.
        For ii = 0 To totaltime * steelheightbetweencrossbraces * 24
            timemat(ii) = maturity(1, 2, ii)
            humidity(ii) = 0.7
        Next


        Dim wcr, dentemp, vset, pui As Double

        Fc = 4000

        ReDim DC(timemat.GetLength(0) - 1)
        EE = formtoc.frmmechanicalproperties.nudEmodcoeff.Value * Fc ^ formtoc.frmmechanicalproperties.nudEmodexp.Value * (rowconc * 0.06242796) ^ 1.5

        Dim ctr As Integer
        For i = 1 To M Step 1
            For j = 1 To N - 1 Step 1
                For ctr = 0 To timemat.GetLength(0) - 1
                    DC(ctr) = timemat(ctr)
                Next
                psc = calcelasticstrain(i, j, totaltime *
                                        steelheightbetweencrossbraces * 24 + 1, ElasticStress, EmodDist, poisson, 6, 6)

                ' ua is one element longer than psc, and its last slot stays zero.
                ReDim ua(psc.GetLength(0))
                ua(0) = 0
                ' Running sum of the first strain column, so each entry is total strain up to that
                ' step. For example, increments 0, 2, 3 give ua = 0, 2, 5.
                For k = 1 To psc.GetLength(0) - 1
                    ua(k) = psc(k, 0) + ua(k - 1)
                Next
                ' The model returns a relaxed stress history CR for this node, built from the
                ' cumulative strain in ua.
                CR = b3model.calc_relaxation_with_drying(DC, Dt, risetime, Wc * 1.6855549427, Fc, Ww / Wc, Wa / Wc, EE, ua, timemat.GetLength(0), A1, A2, A3, A4, humidity, B1, B2, B3, B4, Ws, W)

                ' Only component 0 is filled, starting at index 1, so time index 0 keeps its
                ' cleared value of zero.
                For l = 1 To totaltime * steelheightbetweencrossbraces * 24
                    CreepStress(i, j, l, 0) = CR(l)
                Next

            Next
        Next
    End Sub

    Sub draw_creep_stress()

        Dim maxstress, tstress As Double
        Dim ii, jj As Integer
        Dim maxI As Integer
        Dim maxJ As Integer

        Dim cs As Integer

        cs = 0
        If Chart2.Series.Count > 0 Then
            Chart2.Series.Clear()
        End If

        For ii = 1 To M

            For jj = 1 To N - 1

                ' Each node gets its own spline series, named by the running counter cs, giving
                ' M*(N-1) series in total.
                Chart2.Series.Add(cs)
                Chart2.Series(cs).ChartType = SeriesChartType.Spline

                ' The last time index is not plotted.
                For l As Integer = 0 To CreepStress.GetLength(2) - 2
                    ' Maximum principal stress, (s0+s1)/2 + sqrt(((s0-s1)/2)^2 + s2^2). With s1
                    ' and s2 at zero, this reduces to max(s0, 0). For example, s0 = 2 gives 2, and
                    ' s0 = -3 gives 0.
                    tstress = (CreepStress(ii, jj, l, 0) + CreepStress(ii, jj, l, 1)) / 2 +
                    ((CreepStress(ii, jj, l, 0) - CreepStress(ii, jj, l, 1)) / 2 * ((CreepStress(ii, jj, l, 0) - CreepStress(ii, jj, l, 1)) / 2) +
                    CreepStress(ii, jj, l, 2) * CreepStress(ii, jj, l, 2)) ^ 0.5

                    ' maxstress starts at zero, so the node indices are recorded only when some
                    ' stress is positive.
                    If tstress > maxstress Then maxstress = tstress : maxI = ii : maxJ = jj
                    ' Each time index is 5 minutes, so index 12 is plotted at 1 hour.
                    Chart2.Series(cs).Points.AddXY(l * 5 / 60, tstress)

                Next
                cs = cs + 1
            Next
        Next

        Chart2.ChartAreas(0).AxisY.Title = "Stress"
        Chart2.ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
        Chart2.ChartAreas(0).AxisX.Minimum = 0

    End Sub

    Private Sub cmdexportstress_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdexportstress.Click
        Dim exportselection As Integer = 1
        Dim oSaveFileDialog As New System.Windows.Forms.SaveFileDialog
        With oSaveFileDialog
            .AddExtension = True
            .DefaultExt = ".xls"
            .Filter = "Excel files (*.xls)|*.xls|text files (*.txt)|*.txt"
            .FilterIndex = 1
            .RestoreDirectory = True
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Try
                    ' Only the Excel filter writes a file. Any error during export is caught and
                    ' shown to the user in a message.
                    If oSaveFileDialog.FilterIndex = 1 Then
                        exportrectcolstressexcel(.FileName)
                    Else
                    End If
                Catch ex As System.Exception
                    System.Windows.Forms.MessageBox.Show(ex.Message, "Export", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                Finally

                End Try
            End If
        End With
    End Sub

    ''' <summary>
    ''' Works the same way as the stress export: only the Excel filter writes a file, and any
    ''' exception is shown in an error message box.
    ''' </summary>
    Private Sub cmdexporttensilestrength_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdexporttensilestrength.Click
        Dim exportselection As Integer = 1
        Dim oSaveFileDialog As New System.Windows.Forms.SaveFileDialog
        With oSaveFileDialog
            .AddExtension = True
            .DefaultExt = ".xls"
            .Filter = "Excel files (*.xls)|*.xls|text files (*.txt)|*.txt"
            .FilterIndex = 1
            .RestoreDirectory = True
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Try
                    If oSaveFileDialog.FilterIndex = 1 Then
                        exportrectcoltensilestrengthexcel(.FileName)
                    Else
                    End If
                Catch ex As System.Exception
                    System.Windows.Forms.MessageBox.Show(ex.Message, "Export", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                Finally

                End Try
            End If
        End With
    End Sub


    ''' <summary>
    ''' These delegate types take no arguments and return nothing, so any parameterless Sub matches
    ''' them.
    ''' </summary>
    Private Delegate Sub advanceprogressbar()

    Private Delegate Sub beginprogressbar()


    Private Delegate Sub showtempgraphs()


End Class
