' Post-processes a finished heat-of-hydration run on a grid of nodes indexed by row, column and
' 300-second time step. Maturity and compressive strength are built from the temperature field T.
' Elastic modulus and tensile strength are then derived from that strength, and stresses are
' reduced to a principal stress, a stress-to-strength ratio and a per-step cracking risk. The
' loops share form-level arrays, so maturity must be filled before compressive strength, and
' strength before the quantities derived from it. When the background work completes, the handler
' draws the temperature chart and results, shows the strength and cracking views the options call
' for, and stops the three animation timers.
Imports System.Math
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.ComponentModel

Partial Public Class formrectfootsoilfinite
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a modulus per node and step from the compressive strength already stored in
    ''' compressstrength, so that array must be filled first. Only rows 2..numrows and columns
    ''' 1..numcols-1 are written; row 0, row 1 and column numcols stay zero.
    ''' </summary>
    Private Function calcmodulusdistribution(numrows As Integer, numcols As Integer, numtimesteps As Integer, Emodcoeff As Double, Emodexp As Double, fcompultimate As Double, taus As Double, betas As Double) As Double(,,)

        Dim Elastictemp(,,) As Double = New Double(numrows, numcols, numtimesteps) {}

        ' The density term enters the modulus as this scaled value raised to the power 1.5.
        Dim convertedrowconc As Double = rowconc * 0.06242796

        Dim fct As Double

        For k As Integer = 1 To numtimesteps
            For i = 2 To numrows
                For j = 1 To numcols - 1

                    ' Steps past the simulated span reuse an earlier step. For example, with
                    ' totaltime = 2 the limit is 576, and steps 577 onward copy step 192. That
                    ' source index is converted from a Double to an Integer.
                    If k > totaltime * 12 * 24 Then
                        Elastictemp(i, j, k) = Elastictemp(i, j, totaltime * 12 * 24 / 3)
                    Else
                        fct = compressstrength(i, j, k) * 145.038
                        ' The modulus grows as a power of the scaled strength times density^1.5,
                        ' then is multiplied by a constant scale factor.
                        Elastictemp(i, j, k) = Emodcoeff * (fct) ^ Emodexp * (convertedrowconc) ^ 1.5 * 6894.757293
                    End If

                Next
            Next
        Next

        Return Elastictemp

    End Function

    ''' <summary>
    ''' Mirrors calcmodulusdistribution, including the row and column ranges and the reuse of step
    ''' totaltime*12*24/3 beyond the simulated span, but with a plain power law of the scaled
    ''' strength.
    ''' </summary>
    Private Function calcftensiledistribution(numrows As Integer, numcols As Integer, numtimesteps As Integer, ftencoeff As Double, ftenexp As Double, fcompultimate As Double, taus As Double, betas As Double) As Double(,,)

        Dim ftensiletemp(,,) As Double = New Double(numrows, numcols, numtimesteps) {}

        Dim fct As Double

        For k As Integer = 1 To numtimesteps
            For i = 2 To numrows
                For j = 1 To numcols - 1
                    If k > totaltime * 12 * 24 Then
                        ftensiletemp(i, j, k) = ftensiletemp(i, j, totaltime * 12 * 24 / 3)
                    Else
                        fct = compressstrength(i, j, k) * 145.038
                        ftensiletemp(i, j, k) = ftencoeff * (fct) ^ ftenexp
                    End If
                Next
            Next
        Next

        Return ftensiletemp

    End Function

    ''' <summary>
    ''' Computes the major principal stress from component 0 (first normal), component 1 (second
    ''' normal) and component 2 (shear) of CreepStress.
    ''' </summary>
    Friend Shared Function calcprinciplestresses(numrows As Integer, numcols As Integer, numtimesteps As Integer, CreepStress(,,,) As Double) As Double(,,)

        Dim principlestresses(,,) As Double = New Double(numrows, numcols, numtimesteps) {}

        For k As Integer = 1 To numtimesteps
            For i = 2 To numrows
                For j = 1 To numcols - 1

                    ' The value is the centre of Mohr's circle plus its radius. For example,
                    ' components 3, 1 and 0 give 2 + 1 = 3, and components 0, 0 and 2 give 0 + 2 =
                    ' 2.
                    principlestresses(i, j, k) = (CreepStress(i, j, k, 0) + CreepStress(i, j, k, 1)) / 2 +
                        ((((CreepStress(i, j, k, 0) - CreepStress(i, j, k, 1)) / 2) * ((CreepStress(i, j, k, 0) - CreepStress(i, j, k, 1)) / 2) + CreepStress(i, j, k, 2) * CreepStress(i, j, k, 2)) ^ 0.5)

                Next
            Next
        Next

        Return principlestresses

    End Function

    ''' <summary>
    ''' Divides principal stress by tensile strength node by node. The loop bounds match
    ''' calcprinciplestresses, so both arrays must cover the same index ranges.
    ''' </summary>
    Friend Shared Function calcstresstostrengthratio(numrows As Integer, numcols As Integer, numtimesteps As Integer, ftensiletemp(,,) As Double, principlestresses(,,) As Double) As Double(,,)

        Dim localprincipletostrength(,,) As Double = New Double(numrows, numcols, numtimesteps) {}

        For k As Integer = 1 To numtimesteps
            For i = 2 To numrows
                For j = 1 To numcols - 1

                    ' A node with zero or negative tensile strength gets a ratio of 0 instead of a
                    ' division result. For example, 2 / 4 gives 0.5.
                    If ftensiletemp(i, j, k) > 0 Then
                        localprincipletostrength(i, j, k) = principlestresses(i, j, k) / ftensiletemp(i, j, k)
                    Else
                        localprincipletostrength(i, j, k) = 0
                    End If


                Next
            Next
        Next

        Return localprincipletostrength

    End Function

    ''' <summary>
    ''' Reduces the form-level stresstostrength array to one risk value per step, stored in
    ''' crackingrisk(k), plus the overall peak in highestcrackingrisk. Unlike the other loops, it
    ''' stops at row numrows-1.
    ''' </summary>
    Private Sub getcrackingrisk(numrows As Integer, numcols As Integer, numtimesteps As Integer)

        Dim localprincipletostrength As Double

        highestcrackingrisk = 0
        For k As Integer = 1 To numtimesteps
            ' Each step's maximum starts at 0, so a step whose ratios are all zero or negative
            ' reports a risk of 0.
            localprincipletostrength = 0
            crackingrisk(k) = 0
            For i = 2 To numrows - 1
                For j = 1 To numcols - 1
                    If stresstostrength(i, j, k) > localprincipletostrength Then
                        localprincipletostrength = stresstostrength(i, j, k)
                        crackingrisk(k) = localprincipletostrength
                        If localprincipletostrength > highestcrackingrisk Then highestcrackingrisk = localprincipletostrength
                    End If

                Next
            Next
        Next

    End Sub

    ''' <summary>
    ''' Returns the strain history of the single node (i, j). ElasticStress is indexed by the coarse
    ''' step k, while Emodulus and poisson are read at the fine step k*stepspercalculated. For
    ''' example, with stepspercalculated = 4, coarse step 3 uses the material values from step 12.
    ''' </summary>
    Private Function calcelasticstrain(i As Integer, j As Integer, numtimesteps As Integer, ElasticStress(,,,) As Double, Emodulus(,,) As Double, poisson(,,) As Double, stepspercalculated As Integer, creepstepspercalculated As Integer) As Double(,)

        Dim Elasticstraintemp(3) As Double
        Dim StressTemp(3) As Double

        Dim TotalStrain(numtimesteps, 3) As Double
        Dim E As Double

        Elasticstraintemp(0) = 0
        Elasticstraintemp(1) = 0
        Elasticstraintemp(2) = 0
        For k As Integer = 1 To numtimesteps / stepspercalculated

            StressTemp(0) = Elasticstraintemp(0)
            StressTemp(1) = Elasticstraintemp(1)
            StressTemp(2) = Elasticstraintemp(2)

            ' The modulus is rescaled by a constant factor before it divides the stresses.
            E = Emodulus(i, j, k * stepspercalculated) * 0.0001450377377

            If i = 2 Then
                ' At row 2 only the first normal stress contributes, giving (1-ν²)σ0/E. If the
                ' node is also in column N-1, the strain is zeroed.
                Elasticstraintemp(0) = (ElasticStress(i, j, k, 0) - poisson(i, j, k * stepspercalculated) ^ 2 * ElasticStress(i, j, k, 0)) / E
                If j = N - 1 Then Elasticstraintemp(0) = 0
            Else
                ' The expression expands to ((1-ν²)σ0 - ν(1+ν)σ1)/E, so the second normal stress
                ' reduces the first strain.
                Elasticstraintemp(0) = ((ElasticStress(i, j, k, 0) - poisson(i, j, k * stepspercalculated) * ElasticStress(i, j, k, 1)) - poisson(i, j, k * stepspercalculated) ^ 2 * (ElasticStress(i, j, k, 0) + ElasticStress(i, j, k, 1))) / E
            End If

            ' Column N-1 is handled like row 2 but for the second component, and the strain is
            ' zeroed where the two edges meet.
            If j = N - 1 Then
                Elasticstraintemp(1) = (ElasticStress(i, j, k, 1) - poisson(i, j, k * stepspercalculated) ^ 2 * ElasticStress(i, j, k, 1)) / E
                If i = 2 Then Elasticstraintemp(1) = 0
            Else
                Elasticstraintemp(1) = ((ElasticStress(i, j, k, 1) - poisson(i, j, k * stepspercalculated) * ElasticStress(i, j, k, 0)) - poisson(i, j, k * stepspercalculated) ^ 2 * (ElasticStress(i, j, k, 0) + ElasticStress(i, j, k, 1))) / E
            End If

            ' Shear uses G = E/(2(1+ν)) with the same rescaling. For example, ν = 0.2 gives G =
            ' E/2.4.
            E = Emodulus(i, j, k * stepspercalculated) / (2 * (1 + poisson(i, j, k * stepspercalculated))) * 0.0001450377377

            ' Shear strain is forced to zero on row 2 and on column 2.
            If i = 2 Or j = 2 Then
                Elasticstraintemp(2) = 0
            Else
                Elasticstraintemp(2) = ElasticStress(i, j, k, 2) / E
            End If


            ' Each coarse strain is spread evenly over creepstepspercalculated consecutive rows,
            ' so the rows sum back to the full strain. For example, with 3 sub-steps a strain of
            ' 0.009 becomes 0.003 in each of rows 3k-2..3k.
            For m As Integer = 1 To creepstepspercalculated
                TotalStrain((k - 1) * creepstepspercalculated + m, 0) = Elasticstraintemp(0) / creepstepspercalculated
                TotalStrain((k - 1) * creepstepspercalculated + m, 1) = Elasticstraintemp(1) / creepstepspercalculated
                TotalStrain((k - 1) * creepstepspercalculated + m, 2) = Elasticstraintemp(2) / creepstepspercalculated
            Next
        Next

        Return TotalStrain

    End Function

    ''' <summary>
    ''' Returns one more than the last coarse step at which any node's scaled compressive strength
    ''' is below 80. For example, if some node is below 80 at steps 1 to 5 and none is afterward,
    ''' the result is 6.
    ''' </summary>
    Private Function calctimetostartstress(numrows As Integer, numcols As Integer, numtimesteps As Integer, fcompultimate As Double, taus As Double, betas As Double, stepspercalculated As Integer) As Integer

        Dim fct As Double

        Dim convertedrowconc As Double = rowconc * 0.06242796

        Dim i, j, k As Integer
        Dim stress As Boolean
        Dim startstress As Double

        ' The coarse step count comes from a Double bound, and strength is read at the fine step
        ' k*stepspercalculated.
        For k = 1 To numtimesteps / stepspercalculated
            For i = 2 To numrows
                For j = 1 To numcols - 1

                    fct = compressstrength(i, j, k * stepspercalculated) * 145.038
                    If fct < 80 Then stress = False

                Next
            Next
            ' On the first pass, stress still holds its default False, so the result is at least
            ' 2. Resetting stress to True afterward lets any later dip below 80 push the start
            ' step further out.
            If stress = False Then startstress = k + 1
            stress = True
        Next

        Return startstress
    End Function

    ''' <summary>
    ''' Runs after the background calculation. showdata comes first because it fills maximum,
    ''' maxdiff and Gradient, and it calls listshowresults.
    ''' </summary>
    Sub backgroundCalculator_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)

        showdata()

        loadthermocouplepoints()

        If frmmechanicalproperties.radequivalentage.Checked Then
            ' The equivalent-age strength chart is shown only when all three strength parameters
            ' are nonzero; otherwise a prompt label replaces it.
            If fcult <> 0 And taus <> 0 And betas <> 0 Then
                Chtfc.Visible = True
                lblentercompstrength.Visible = False
                showcompstrength()
            Else
                Chtfc.Visible = False
                lblentercompstrength.Visible = True
            End If

        End If

        ' The Nurse-Saul chart needs both a and b to be nonzero and its option to be selected.
        If frmmechanicalproperties.a <> 0 And frmmechanicalproperties.b <> 0 Then
            If frmmechanicalproperties.radnursesaul.Checked Then
                Chtfc.Visible = True
                lblentercompstrength.Visible = False
                showcompstrength()
            End If
        End If


        ' The cracking-risk panel and chart appear only when a thermal stress analysis was
        ' requested, and the general form is told the risk is available.
        If performthermalstressanalysis = True Then
            pancrackingrisk.Show()
            showcrackingrisk()
            Chtcrack.Show()
            frmGeneral.crackingriskcalculated = True
        Else
            Chtcrack.Hide()
            pancrackingrisk.Hide()
        End If

        showmaturity()

        showsteelCl(frmGeneral.nudlifecycletime.Value)

        graphs()
        cmdexportexcel.Enabled = True
        cmdcomparison.Enabled = True

        If frminputcheck.formfocus = 3 Then
            frmprogress.Hide()
            frmGeneral.showprintbutton = True
        End If
        frmGeneral.showprintbutton = True

        ' Stopping all three timers ends any animation left running from an earlier result.
        atimer.Enabled = False
        btimer.Enabled = False
        ctimer.Enabled = False

        lblcalculating.Visible = False
        prgcalculating.Visible = False

    End Sub

    ''' <summary>
    ''' Accumulates a temperature-linear maturity over 300-second steps. Each step reads maturity(i,
    ''' j, k-1), so step 0 must be set before this runs.
    ''' </summary>
    Sub nursesaul()

        Dim i, j, k As Integer

        For k = 1 To totaltime * 24 * 3600 / 300
            For i = 2 To concbottom
                For j = 1 To concside

                    ' The factor 0.25/3 equals 1/12, the length of one 300-second step in hours.
                    ' For example, a scaled temperature of 30 adds 2.5 per step.
                    maturity(i, j, k) = (T(i, j, k) * unit1 + unit2) * 0.25 / 3 + maturity(i, j, k - 1)

                Next
            Next
        Next


    End Sub

    ''' <summary>
    ''' Accumulates equivalent-age maturity and computes compressive strength in the same pass, so
    ''' each step's strength uses that step's maturity.
    ''' </summary>
    Sub equivage()

        Dim i, j, k As Integer
        Dim EquivQ, EquivTr As Double

        If frmGeneral.unittype = 1 Then
            ' When unittype is 1, Q and Tr are divided by 1.8, the same factor showdata uses for
            ' temperature display.
            EquivQ = frmmechanicalproperties.equivageQ / 1.8
            EquivTr = frmmechanicalproperties.equivageTr / 1.8
        Else
            EquivQ = frmmechanicalproperties.equivageQ
            EquivTr = frmmechanicalproperties.equivageTr
        End If

        For k = 1 To totaltime * 24 * 3600 / 300
            For i = 2 To concbottom
                For j = 1 To concside

                    ' Each step adds 1/12 scaled by an Arrhenius factor. When T+273.15 equals
                    ' EquivTr, the factor is 1 and the step adds exactly 1/12. Taking the absolute
                    ' value of Q makes the sign of the input irrelevant.
                    maturity(i, j, k) = Exp(-Math.Abs(EquivQ) * (1 / (T(i, j, k) + 273.15) - 1 / EquivTr)) * 0.25 / 3 + maturity(i, j, k - 1)

                    ' The strength follows fcult·exp(-(τ/M)^β). For example, M = τ gives
                    ' fcult·e^-1, about 0.37·fcult. A zero maturity yields Infinity in the
                    ' division, which gives a strength of 0 when β > 0.
                    compressstrength(i, j, k) = fcult * Exp(-(taus / maturity(i, j, k)) ^ betas)

                Next
            Next
        Next


    End Sub

    ''' <summary>
    ''' Computes a logarithmic strength from maturity, using the a and b coefficients directly.
    ''' Maturity must already be filled for every step.
    ''' </summary>
    Sub compressivestrength()

        Dim i, j, k As Integer
        Dim unit As Double

        If frmGeneral.unittype = 1 Then
            unit = 6.894744825494008 / 1000
        Else
            unit = 1
        End If

        ' For example, maturity 100, b = 10 and a = 5 give (2·10 + 5)·unit = 25·unit. A maturity
        ' of 0 gives Log10 = -Infinity.
        For k = 1 To totaltime * 24 * 3600 / 300
            For i = 2 To concbottom
                For j = 1 To concside

                    ' This uses the same step's maturity, as the equivalent-age strength does.
                    compressstrength(i, j, k) = (Math.Log10(maturity(i, j, k)) * b + a) * unit

                Next
            Next
        Next

    End Sub


    Private Sub cmdanimate_Click(sender As Object, e As EventArgs)

        ' A new animation starts only when none of the three timers is running.
        If atimer.Enabled = False And btimer.Enabled = False And ctimer.Enabled = False Then


            graphs()

            delaytheanimationbutton()

            ' Turning off the cross-thread check lets the System.Timers handlers touch form
            ' controls. The maturity and strength handlers turn it back on when they stop.
            CheckForIllegalCrossThreadCalls = False

        End If
    End Sub

    Sub delaytheanimationbutton()

        ' With a 100 ms interval, ondelaytimer raises timerdelay from 1 to 5 and disables the
        ' timer on its fourth tick, roughly 400 ms later.
        timerdelay = 1
        delaytimer.Interval = 100
        delaytimer.Enabled = True
        'To start the timer

    End Sub

    Sub ondelaytimer(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)

        timerdelay = timerdelay + 1

        If timerdelay >= 5 Then delaytimer.Enabled = False

    End Sub

    Sub graphs()

        hidegradient()

        ' Resets the shared frame counter used by all three animation handlers.
        timertime = 1

    End Sub

    Private Sub cmdstop_Click(sender As Object, e As EventArgs)
        ' All three timers are stopped together, which is the condition cmdanimate_Click checks
        ' before it starts again.
        atimer.Enabled = False
        btimer.Enabled = False
        ctimer.Enabled = False
    End Sub

    Sub hidegradient()

    End Sub

    Sub showanimationtemp()

        timertime = 1

        atimer.Interval = 100
        atimer.Enabled = True

    End Sub

    Sub ontimer(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)

        Dim j1 As Integer

        ' The value is 8 when the temperature duration exceeds 7, otherwise 4.
        If frmGeneral.nudtempduration.Value > 7 Then
            j1 = 8
        Else
            j1 = 4
        End If

        Try

        Catch ex As IndexOutOfRangeException
        Finally

        End Try

    End Sub

    Sub showanimationmaturity()

        timertime = 1

        btimer.Interval = 75
        btimer.Enabled = True

    End Sub

    Sub ontimermaturity(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)

        Dim i As Integer

        Try

            ' Each tick advances three 300-second steps. For example, with totaltime = 1 there are
            ' 288 steps, and the timer stops when timertime reaches 96.
            timertime = timertime + 1


            If timertime * 3 >= totaltime * 24 * 3600 / 300 Then
                btimer.Enabled = False
                'This disables the timer
                CheckForIllegalCrossThreadCalls = True
            End If

            ' This test is true only when timertime is a multiple of 4.
            If timertime / 4 = Decimal.Truncate(timertime / 4) Then
                For i = 1 To timertime / 4

                Next
            End If


        Catch ex As IndexOutOfRangeException
        Finally

        End Try

    End Sub

    Sub showanimationcompstrength()

        timertime = 1

        ctimer.Interval = 75
        ctimer.Enabled = True

    End Sub

    Sub ontimercompstrength(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)

        Dim i, j As Integer
        Dim unit As Double

        If frmGeneral.unittype = 1 Then
            unit = 1
        Else
            unit = 1
        End If

        Try


            For i = 2 To concbottom
                For j = 1 To concside

                    If j = 1 Then

                    Else

                    End If

                Next
            Next

            timertime = timertime + 1


            ' Uses the same stopping rule as ontimermaturity: three steps per tick.
            If timertime * 3 >= totaltime * 24 * 3600 / 300 Then
                ctimer.Enabled = False
                'This disables the timer
                CheckForIllegalCrossThreadCalls = True
            End If

            If timertime / 4 = Decimal.Truncate(timertime / 4) Then
                For i = 1 To timertime / 4

                Next
            End If


        Catch ex As IndexOutOfRangeException
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Scans every step for the hottest and coldest node, plots max, min, difference and ambient
    ''' series, and records the overall extremes used by listshowresults.
    ''' </summary>
    Sub showdata()

        Dim localtemp, localtemp2, maxtemp As Double

        localtemp2 = 1000
        minloc(0) = 0
        maxloc(0) = 0
        minloc(1) = 0
        maxloc(1) = 0
        maxdiff = 0
        maximum = 0
        minimum = 1000

        Dim i, j, k As Integer
        Dim Celsiustempconv, Farenheittempconv As Single

        ' Unittype 1 displays Fahrenheit. Differences are scaled by 1.8 only, while absolute
        ' temperatures also get the +32 offset.
        If frmGeneral.unittype = 1 Then
            Celsiustempconv = 1.8
            Farenheittempconv = 32
        Else
            Celsiustempconv = 1
            Farenheittempconv = 0
        End If

        With Chttemp

            If .Series.Count > 0 Then .Series.Clear()

            .Series.Add(0)
            .Series.Add(1)
            .Series.Add(2)
            .Series.Add(3)

            .Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .Series(3).ChartType = DataVisualization.Charting.SeriesChartType.Spline

            .Series(0).Name = "Max Temp in x-section"
            .Series(1).Name = "Min Temp in x-section"
            .Series(2).Name = "Max Temp Difference in x-section"
            .Series(3).Name = "Ambient Temp"

            ' The time-zero point uses node (1, N) for both max and min, so the difference starts
            ' at 0.
            .Series(0).Points.AddXY(0, T(1, N, 0) * Celsiustempconv + Farenheittempconv)
            .Series(1).Points.AddXY(0, T(1, N, 0) * Celsiustempconv + Farenheittempconv)
            .Series(2).Points.AddXY(0, 0)
            .Series(3).Points.AddXY(0, Tinf(0) * Celsiustempconv + Farenheittempconv)

        End With

        For k = 1 To totaltime * 24 * 3600 / 300
            For i = 2 To concbottom
                For j = 1 To concside

                    'temperature

                    If T(i, j, k) < localtemp2 Then
                        localtemp2 = T(i, j, k)
                        tempminloc(0) = i
                        tempminloc(1) = j
                    End If

                    If T(i, j, k) > localtemp Then
                        localtemp = T(i, j, k)
                        tempmaxloc(0) = i
                        tempmaxloc(1) = j
                    End If

                Next
            Next
            If localtemp > maximum Then
                maximum = localtemp
                maxtemplocx = xlocation(tempmaxloc(0), tempmaxloc(1))
                maxtemplocy = ylocation(tempmaxloc(0), tempmaxloc(1))
            End If

            If localtemp2 < minimum Then minimum = localtemp2

            With Chttemp


                ' Step k sits at k/12 hours, which is the same x as the ambient point's
                ' k*300/3600.
                .Series(0).Points.AddXY(k / 12, localtemp * Celsiustempconv + Farenheittempconv)
                .Series(1).Points.AddXY(k / 12, localtemp2 * Celsiustempconv + Farenheittempconv)
                .Series(2).Points.AddXY(k / 12, (localtemp - localtemp2) * Celsiustempconv)
                .Series(3).Points.AddXY(k * 300 / 3600, Tinf(k) * Celsiustempconv + Farenheittempconv)
                ' Gradient keeps the difference in internal units, without display conversion.
                Gradient(k) = localtemp - localtemp2

            End With

            ' The time and the max/min locations are captured only at the step with the largest
            ' difference.
            If Abs(localtemp - localtemp2) > maxdiff Then
                maxdiff = Abs(localtemp - localtemp2)
                maximumtime = k * 300 / 3600
                maxloc(0) = xlocation(tempmaxloc(0), tempmaxloc(1))
                maxloc(1) = ylocation(tempmaxloc(0), tempmaxloc(1))
                minloc(0) = xlocation(tempminloc(0), tempminloc(1))
                minloc(1) = ylocation(tempminloc(0), tempminloc(1))
            End If

            ' The extremes are reset before the next step so that each step reports its own max
            ' and min.
            localtemp = -1000
            localtemp2 = 1000

        Next

        With Chttemp
            ' The limit curve is added only for this exact specification string. Its 8 points are
            ' differences, so they get the scale factor without the +32 offset.
            If frmGeneral.specificationtouse = "Iowa DOT 2018" Then

                .Series.Add(4)
                .Series(4).ChartType = DataVisualization.Charting.SeriesChartType.Line
                .Series(4).Name = "Iowa Temp. Diff. Limits"
                For k = 0 To 7
                    .Series(4).Points.AddXY(frmGeneral.IowaTempDiffLimits(k, 0), frmGeneral.IowaTempDiffLimits(k, 1) * Celsiustempconv)
                Next
            End If

        End With

        listshowresults()

        With Chttemp
            .ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
            .ChartAreas(0).AxisX.Minimum = 0
            .ChartAreas(0).AxisX.Maximum = totaltime * 24
            .ChartAreas(0).AxisY.Minimum = 0
            .ChartAreas(0).AxisY.MajorTickMark.Enabled = True
            .ChartAreas(0).AxisX.MajorTickMark.Interval = 12

            .Series(0).Color = Color.Orange
            .Series(1).Color = Color.Blue
            .Series(2).Color = Color.Purple
            .Series(3).Color = Color.Green
            If .Series.Count > 4 Then .Series(4).Color = Color.Red

            If frmGeneral.unittype = 1 Then
                .ChartAreas(0).AxisY.Title = "°F"
                ' Rounds the peak down to a multiple of 10 and adds 10. For example, 57.3 °C gives
                ' 60, and in Fahrenheit 135.1 gives 140.
                .ChartAreas(0).AxisY.Maximum = Decimal.Truncate((maximum * 1.8 + 32) / 10) * 10 + 10
            Else
                .ChartAreas(0).AxisY.Title = "°C"
                .ChartAreas(0).AxisY.Maximum = Decimal.Truncate(maximum / 10) * 10 + 10

            End If

        End With


    End Sub

End Class
