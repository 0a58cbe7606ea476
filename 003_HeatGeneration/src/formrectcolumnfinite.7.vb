''' <summary>
''' The rectangular column analysis after the temperature stages: chloride, strength and thermal
''' stresses, and the result charts and exports, as in the footing on soil. The column is analysed
''' as a quarter: the concrete lies in rows 1 to M - 1 and columns 2 to N, with row 1 and column N
''' on the centre lines and row M - 1 and column 2 at the exposed faces (row M and column 1 are the
''' forms).
''' </summary>
Partial Public Class formrectcolumnfinite
    Inherits System.Windows.Forms.Form

#Region "Calculation"
    ''' <summary>
    ''' Stops a running calculation in three places: the progress bar flag, the input-check form's
    ''' stopcalculating flag and the background worker. CancelAsync only requests cancellation, so
    ''' the run ends only once the worker's own loop notices the pending cancel.
    ''' </summary>
    Sub finishcalculations()
        stopprogressbar = True
        formtoc.frminputcheck.stopcalculating = True
        backgroundCalculator.CancelAsync()
    End Sub

    ''' <summary>
    ''' Copies the conductivity and specific heat of the quarter into the whole cross-section at a
    ''' stored step, mirrored about the centre lines in the node order of
    ''' Rectcolstresses.ReadLoadingDataCWrectcol (rows M - 1 down to 1 and back to M - 1, columns 2
    ''' to N and back to 2).
    ''' </summary>
    Sub calcstress_kandCp(ByVal timestep As Integer)
        Dim row, column, fullrow, fullcolumn As Integer
        For row = 1 To M - 1
            For column = 2 To N
                ' Quarter row r maps to full rows M - r and M - 2 + r. With M = 5, row 4 (the
                ' face) lands on rows 1 and 7, and row 1 (the centre line) lands on row 4 twice.
                ' Centre-line nodes are therefore written once, and the full section spans rows 1
                ' to 2M - 3.
                For Each fullrow In {M - row, M - 2 + row}
                    ' Columns mirror the same way: column c maps to c - 1 and 2N - 1 - c. With N =
                    ' 5, column 2 (the face) gives columns 1 and 7, and column 5 (the centre line)
                    ' gives column 4 both times.
                    For Each fullcolumn In {column - 1, 2 * N - 1 - column}
                        stressk(fullrow, fullcolumn, timestep) = k(row, column)
                        stressCp(fullrow, fullcolumn, timestep) = Cp(row, column)
                    Next
                Next
            Next
        Next
    End Sub

    ''' <summary>Steps the chloride frame through the stored results and stops at the last one.</summary>
    Sub ontimerconc2D(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)
        ' animationsteps is the number of stored chloride steps per year of service life, so each
        ' tick moves the frame forward by about one year.
        timertime2 = timertime2 + animationsteps
        ' Turning the timer off at or past conctimesteps keeps later ticks from pushing timertime2
        ' further beyond the last stored step.
        If timertime2 >= conctimesteps Then conctimer2D.Enabled = False
    End Sub
#End Region

#Region "Chloride, strength, thermal stresses and results"
    ''' <summary>
    ''' Runs the 2D chloride diffusion over the service life. It then derives the chloride level at
    ''' the steel, the time to corrosion initiation and the time to corrosion damage, and keeps them
    ''' in form fields for the result list and the steel chart.
    ''' </summary>
    Private Sub calculatechloridedata()
        Dim calcs As New generalcalcs
        Dim refvalue As Double = 20
        Dim gridlength As Integer = 200
        Dim diffusion As New diffusion2D
        Dim cover As Integer
        ' The diffusion model gets the cover in millimetres. With unittype 1 the entered cover is
        ' taken as inches and multiplied by 25.4, so 2 in gives 50.8, which CInt rounds to 51.
        If formtoc.frmGeneral.unittype = 1 Then
            cover = CInt(CDbl(formtoc.frmcorrosioninputs.nudsteelcover.Value) * 25.4)
        Else
            cover = CInt(formtoc.frmcorrosioninputs.nudsteelcover.Value)
        End If
        ' Only the day of the year of the placement date is passed on, so the calendar year has no
        ' effect on the diffusion run.
        startdate = formtoc.frmGeneral.MonthCalendar1.SelectionStart.DayOfYear
        Clthreshhold = CDbl(formtoc.frmcorrosioninputs.nudtopClthresshold.Value)
        ' changelabel and calculationlabel are set as a pair so the status text can change while
        ' the worker runs.
        changelabel = True
        calculationlabel = "Calculating Chloride Diffusion"
        ' The entered diffusion coefficient is scaled by 1.0E-13 before use. The background worker
        ' is passed in as the last argument.
        diffusion.calc2Ddiffusion(CDbl(formtoc.frmGeneral.nudlifecycletime.Value), gridlength, cover, CDbl(formtoc.frmcorrosioninputs.nudtopm.Value), CDbl(formtoc.frmcorrosioninputs.nudtopD.Value) * 1.0E-13, 28, 0, formtoc.frmenvironment.Tyearconc, refvalue, startdate, backgroundCalculator)
        Conc2D = diffusion.Conc
        depthx = diffusion.depthnodex
        depthy = diffusion.depthnodey
        ' Conc is indexed (time step, depth node). Upper bound 0 therefore counts the stored time
        ' steps and upper bound 1 the depth nodes.
        conclength = diffusion.Conc.GetUpperBound(1)
        conctimesteps = diffusion.Conc.GetUpperBound(0)
        ' Stored steps per year, truncated. With 500 steps over 100 years this is 5, the stride
        ' the animation timer adds on each tick.
        animationsteps = Decimal.Truncate(conctimesteps / formtoc.frmGeneral.nudlifecycletime.Value)
        ' Depth node spacing over the 200 grid length, truncated to a whole number. With
        ' conclength 101 it is 200 / 100 = 2.
        nodespacing = Decimal.Truncate(gridlength / (conclength - 1))
        ' concatsteel works from the cover, node spacing and threshold. It fills steelCl and
        ' timetocorrosioninitiation, which the next two lines read back.
        diffusion.concatsteel(Conc2D, cover, nodespacing, depthx, depthy, Clthreshhold)
        steelCl = diffusion.steelCl
        timetocorrosioninitiation = diffusion.timetocorrosioninitiation
        diffusion.calcmaxchloride(Conc2D)
        Dim epoxy As Boolean
        ' Only the exact combo text "Epoxy Coated Steel" selects the epoxy propagation period;
        ' every other selection counts as uncoated steel.
        If formtoc.frmcorrosioninputs.cbotypetopmatsteel.Text = "Epoxy Coated Steel" Then
            epoxy = True
        Else
            epoxy = False
        End If
        ' Damage time is the initiation time plus the propagation period from generalcalcs, with
        ' False passed as its first argument.
        timetocorrosiondamage = timetocorrosioninitiation + calcs.getpropogationperiod(False, epoxy)
    End Sub

    ''' <summary>
    ''' Runs the thermal stress chain in order: start time, elastic modulus, elastic stress, creep
    ''' stress, tensile strength, principal stress, stress-to-strength ratio and cracking risk.
    ''' Later steps read the arrays earlier ones fill (ElasticStress, CreepStress, the principal
    ''' stresses, stresstostrength), so the order matters. Time is counted in 5-minute steps: 12 per
    ''' hour and 24 hours per day of totaltime.
    ''' </summary>
    Private Sub calcthermalstresses()
        ' Elastic stresses are solved on every sixth 5-minute step, that is each half hour. Creep
        ' uses the same stride here, so creep step counts equal the 5-minute step counts.
        Dim stepspercalculated As Integer = 6
        Dim creepstepspercalculated As Integer = 6
        Dim stresses As New Rectcolstresses
        ' These arrays span rows 0 to M and columns 0 to N + 1, wider than the concrete nodes
        ' (rows 1 to M - 1, columns 2 to N).
        Dim Emodulusdist(M, N + 1, totaltime * 24 * 12) As Double
        Dim ftensiledist(M, N + 1, totaltime * 24 * 12) As Double
        Dim principalstress(M, N + 1, totaltime * 24 * 12) As Double
        ' stresstostrength and crackingrisk are form fields. Reallocating them on each run clears
        ' values left from an earlier run.
        ReDim stresstostrength(M, N + 1, totaltime * 24 * 12)
        ReDim crackingrisk(totaltime * 24 * 12)
        Dim starttime As Integer
        Dim CTE As Double
        ' With unittype 1 the coefficient is entered per °F, and multiplying by 1.8 gives it per
        ' °C. For example, 5.5 per °F becomes 9.9e-6 per °C.
        If formtoc.frmGeneral.unittype = 1 Then
            CTE = CDbl(formtoc.frmmaterialinputs.nudCTE.Value) * 0.000001 * 1.8
        Else
            CTE = CDbl(formtoc.frmmaterialinputs.nudCTE.Value) * 0.000001
        End If
        ' calctimetostartstress returns a half-hour step, which is multiplied back to a 5-minute
        ' step. A return of 10 gives step 60, five hours after placement.
        starttime = calctimetostartstress(CInt(M), CInt(N), totaltime * 24 * 12, fcult, taus, betas, stepspercalculated) * stepspercalculated
        ' If the start lies beyond the analysed time, the stress chain is skipped and
        ' performthermalstressanalysis is cleared. The completion handler and listshowresults
        ' check that flag.
        If Not totaltime * 24 * 12 < starttime Then
            Emodulusdist = calcmodulusdistribution(CInt(M), CInt(N), totaltime * 24 * 12, CDbl(formtoc.frmmechanicalproperties.nudEmodcoeff.Value), CDbl(formtoc.frmmechanicalproperties.nudEmodexp.Value), fcult, taus, betas)
            changelabel = True
            calculationlabel = "Calculating Elastic Stress"
            ' ElasticStress must be set here before the creep call, because calcelasticstrain
            ' reads it node by node inside calcLLMcreep.
            ElasticStress = stresses.calcthermalstresses(x, y, nodesizex, nodesizey, CTE, poisson, Emodulusdist, totaltime * 24 * 12, T, CInt(M), CInt(N), starttime, stepspercalculated, False, False, 1)
            changelabel = True
            calculationlabel = "Calculating Creep Stress"
            ' Rescales the start from 5-minute steps to creep steps as starttime / 6 * 6, which
            ' equals starttime while both strides are 6.
            calcLLMcreep(Emodulusdist, CInt(starttime / stepspercalculated * creepstepspercalculated), poisson, stepspercalculated, creepstepspercalculated)
            ftensiledist = calcftensiledistribution(CInt(M), CInt(N), totaltime * 24 * 12, CDbl(formtoc.frmmechanicalproperties.nudftcoeff.Value), CDbl(formtoc.frmmechanicalproperties.nudftexp.Value), fcult, taus, betas)
            ' From here on the arrays are indexed by creep step. Their count, totaltime × 288 / 6
            ' × 6, equals the 5-minute step count while both strides are 6.
            principalstress = calcprinciplestresses(CInt(M), CInt(N), CInt(totaltime * 24 * 12 / stepspercalculated * creepstepspercalculated), CreepStress)
            stresstostrength = calcstresstostrengthratio(CInt(M), CInt(N), CInt(totaltime * 24 * 12 / stepspercalculated * creepstepspercalculated), ftensiledist, principalstress)
            getcrackingrisk(CInt(M), CInt(N), CInt(totaltime * 24 * 12 / stepspercalculated * creepstepspercalculated))
            ' The export commands for principal stress and tensile strength read these two form
            ' fields.
            principlestressesexport = principalstress
            tensilestrengthexport = ftensiledist
        Else
            performthermalstressanalysis = False
        End If
    End Sub

    ''' <summary>
    ''' Sets Poisson's ratio for each quarter node at one step from its alpha, using 0.18 sin(πα/2)
    ''' + 0.5 e^(−10α). At α = 0 the ratio is 0.5, at α = 0.5 about 0.13, and at α = 1 about 0.18.
    ''' </summary>
    Public Sub calcpoissonratio(ByVal timestep As Integer)
        Dim j, i As Integer
        For j = 1 To M - 1
            For i = 2 To N
                poisson(j, i, timestep) = 0.18 * Math.Sin(3.1415 * alpha(j, i) / 2) + 0.5 * Math.Exp(-10 * alpha(j, i))
            Next
        Next
    End Sub

    ''' <summary>
    ''' For every quarter node, turns the elastic stress history into strain and lets LLMcreep
    ''' rebuild the stress with creep in three directions. Directions 0 and 1 are normal and 2 is
    ''' shear, following the order calcelasticstrain uses. The results go into the form field
    ''' CreepStress, which calcprinciplestresses reads next.
    ''' </summary>
    Public Sub calcLLMcreep(ByVal Emodulustemp As Double(,,), ByVal timetostartstress As Integer, ByVal poisson As Double(,,), ByVal stepspercalculated As Integer, ByVal creepstepspercalculated As Integer)
        Dim creep As New LLMcreep
        Dim llmstress() As Double
        Dim elasticstrain(totaltime * 24 * 12 / stepspercalculated, 3) As Double
        Dim j, i, tstep, substep, tn As Integer
        Dim poissontemp(totaltime * 12 * 24) As Double
        ' CreepStress is reallocated on each call, so it holds only this run's results. Its last
        ' index is the direction, 0 to 2.
        ReDim CreepStress(M, N, totaltime * 12 * 24, 2)
        Dim direction As Integer
        For j = 1 To M - 1
            For i = 2 To N
                elasticstrain = calcelasticstrain(j, i, totaltime * 12 * 24, ElasticStress, Emodulustemp, poisson, stepspercalculated, creepstepspercalculated)
                ' Progress is the share of quarter nodes finished. With M = 5 and N = 5 there are
                ' 16 nodes, and node j = 2, i = 2 reports 4 / 16, that is 25 %.
                backgroundCalculator.ReportProgress(CInt(((j - 1) * (N - 1) + i - 2) / ((M - 1) * (N - 1)) * 100))
                ' The node's Poisson history is copied into a 1D array, one value per 5-minute
                ' step, which is the form calcLLMcreepstresses takes.
                For tn = 1 To totaltime * 12 * 24
                    poissontemp(tn) = poisson(j, i, tn)
                Next
                For direction = 0 To 2
                    ' Each call receives the node's whole strain history for one direction, plus
                    ' the temperature and maturity fields and the creep inputs from the mechanical
                    ' properties form. The a1 and a2 bounds are entered scaled and multiplied by
                    ' 1.0E-12 here.
                    llmstress = creep.calcLLMcreepstresses(elasticstrain, direction, T, j, i, Emodulustemp, CInt(totaltime * 12 * 24 / stepspercalculated * creepstepspercalculated), maturity, timetostartstress, Ww, Wc, fine, coarse, formtoc.frmmaterialinputs.cbocementtype.Text, creepstepspercalculated, stepspercalculated, CDbl(formtoc.frmmechanicalproperties.nuddeltat0.Value), CDbl(formtoc.frmmechanicalproperties.nuddeltat1.Value), CDbl(formtoc.frmmechanicalproperties.nuda1min.Value) * 1.0E-12, CDbl(formtoc.frmmechanicalproperties.nuda1max.Value) * 1.0E-12, CDbl(formtoc.frmmechanicalproperties.nudta1.Value), CDbl(formtoc.frmmechanicalproperties.nudna1.Value), CDbl(formtoc.frmmechanicalproperties.nuda2min.Value) * 1.0E-12, CDbl(formtoc.frmmechanicalproperties.nuda2max.Value) * 1.0E-12, CDbl(formtoc.frmmechanicalproperties.nudta2.Value), CDbl(formtoc.frmmechanicalproperties.nudna2.Value), CDbl(formtoc.frmmechanicalproperties.nudtempadjfactor.Value), poissontemp)
                    ' Copies the creep stress into CreepStress step by step for this node and
                    ' direction. llmstress must therefore cover every index up to the creep step
                    ' count.
                    For tstep = 1 To totaltime * 12 * 24 / stepspercalculated * creepstepspercalculated
                        For substep = 1 To stepspercalculated / creepstepspercalculated
                            CreepStress(j, i, tstep, direction) = llmstress(tstep)
                        Next
                    Next
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Computes the elastic modulus of each quarter node per step as E = Emodcoeff × f'c^Emodexp ×
    ''' w^1.5. Here f'c is taken from MPa to psi (× 145.038), rowconc from kg/m³ to lb/ft³ (×
    ''' 0.06242796), and the product from psi to Pa (× 6894.757293). For example, coefficient 33,
    ''' exponent 0.5, 4000 psi and 145 lb/ft³ give about 3.64e6 psi, or 2.51e10 Pa. fcompultimate,
    ''' taus and betas are not read.
    ''' </summary>
    Private Function calcmodulusdistribution(numrows As Integer, numcols As Integer, numtimesteps As Integer, Emodcoeff As Double, Emodexp As Double, fcompultimate As Double, taus As Double, betas As Double) As Double(,,)
        Dim Elastictemp(,,) As Double = New Double(numrows, numcols, numtimesteps) {}
        Dim convertedrowconc As Double = rowconc * 0.06242796
        Dim fct As Double
        For k As Integer = 1 To numtimesteps
            For i = 1 To numrows - 1
                For j = 2 To numcols
                    If k > totaltime * 12 * 24 Then
                        Elastictemp(i, j, k) = Elastictemp(i, j, totaltime * 12 * 24 / 3)
                    Else
                        fct = compressstrength(i, j, k) * 145.038
                        Elastictemp(i, j, k) = Emodcoeff * (fct) ^ Emodexp * (convertedrowconc) ^ 1.5 * 6894.757293
                    End If
                Next
            Next
        Next
        Return Elastictemp
    End Function

    ''' <summary>
    ''' Computes the tensile strength of each quarter node per step as ftencoeff × f'c^ftenexp, with
    ''' f'c in psi (stored MPa × 145.038). For example, 6.7 and 0.5 at 4000 psi give about 424. The
    ''' last three arguments are not read.
    ''' </summary>
    Private Function calcftensiledistribution(numrows As Integer, numcols As Integer, numtimesteps As Integer, ftencoeff As Double, ftenexp As Double, fcompultimate As Double, taus As Double, betas As Double) As Double(,,)
        Dim ftensiletemp(,,) As Double = New Double(numrows, numcols, numtimesteps) {}
        Dim fct As Double
        For k As Integer = 1 To numtimesteps
            For i = 1 To numrows - 1
                For j = 2 To numcols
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
    ''' Largest in-plane principal stress: (σx + σy)/2 + √(((σx − σy)/2)² + τ²), with direction 0 as
    ''' σx, 1 as σy and 2 as τ. For example, σx = 60, σy = 20 and τ = 15 give 40 + √(400 + 225) =
    ''' 65. Only the larger root is kept, so the result is never below the mean normal stress.
    ''' </summary>
    Private Function calcprinciplestresses(numrows As Integer, numcols As Integer, numtimesteps As Integer, CreepStress(,,,) As Double) As Double(,,)
        Dim principlestresses(,,) As Double = New Double(numrows, numcols, numtimesteps) {}
        For k As Integer = 1 To numtimesteps
            For i = 1 To numrows - 1
                For j = 2 To numcols
                    principlestresses(i, j, k) = (CreepStress(i, j, k, 0) + CreepStress(i, j, k, 1)) / 2 +
                        ((((CreepStress(i, j, k, 0) - CreepStress(i, j, k, 1)) / 2) * ((CreepStress(i, j, k, 0) - CreepStress(i, j, k, 1)) / 2) + CreepStress(i, j, k, 2) * CreepStress(i, j, k, 2)) ^ 0.5)
                Next
            Next
        Next
        Return principlestresses
    End Function

    ''' <summary>
    ''' Divides principal stress by tensile strength at each node and step. Where the strength is
    ''' zero or negative, the ratio is set to 0 instead of dividing. For example, 212 against a
    ''' strength of 424 gives 0.5.
    ''' </summary>
    Private Function calcstresstostrengthratio(numrows As Integer, numcols As Integer, numtimesteps As Integer, ftensiletemp(,,) As Double, principlestresses(,,) As Double) As Double(,,)
        Dim localprincipletostrength(,,) As Double = New Double(numrows, numcols, numtimesteps) {}
        For k As Integer = 1 To numtimesteps
            For i = 1 To numrows - 1
                For j = 2 To numcols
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
    ''' Keeps the largest ratio of each step in crackingrisk(k) and the largest over all steps in
    ''' highestcrackingrisk. Rows stop at M - 2 and columns start at 3, so the exposed-face row M -
    ''' 1 and column 2 are left out. Only ratios above zero count, so a step where no ratio is
    ''' positive keeps a risk of 0.
    ''' </summary>
    Private Sub getcrackingrisk(numrows As Integer, numcols As Integer, numtimesteps As Integer)
        Dim localprincipletostrength As Double
        highestcrackingrisk = 0
        For k As Integer = 1 To numtimesteps
            localprincipletostrength = 0
            crackingrisk(k) = 0
            For i = 1 To numrows - 2
                For j = 3 To numcols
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
    ''' Converts one node's elastic stress history into strain for the creep model. Each half-hour
    ''' step k uses the modulus and Poisson ratio at 5-minute step k × stepspercalculated, with the
    ''' modulus taken from Pa to psi. Normal strains follow the plane-strain form (σx − νσy − ν²(σx
    ''' + σy)) / E, and shear strain is τ / G with G = E / (2(1 + ν)).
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
            E = Emodulus(i, j, k * stepspercalculated) * 0.0001450377377
            ' On the face row M - 1 the y stress is dropped from the x strain, giving σx(1 −
            ' ν²)/E. At the corner, where column 2 also applies, the x strain is 0.
            If i = M - 1 Then
                Elasticstraintemp(0) = (ElasticStress(i, j, k, 0) - poisson(i, j, k * stepspercalculated) ^ 2 * ElasticStress(i, j, k, 0)) / E
                If j = 2 Then Elasticstraintemp(0) = 0
            Else
                Elasticstraintemp(0) = ((ElasticStress(i, j, k, 0) - poisson(i, j, k * stepspercalculated) * ElasticStress(i, j, k, 1)) - poisson(i, j, k * stepspercalculated) ^ 2 * (ElasticStress(i, j, k, 0) + ElasticStress(i, j, k, 1))) / E
            End If
            ' Mirror rule for the face column 2: the y strain is σy(1 − ν²)/E, and it is 0 at the
            ' corner with row M - 1.
            If j = 2 Then
                Elasticstraintemp(1) = (ElasticStress(i, j, k, 1) - poisson(i, j, k * stepspercalculated) ^ 2 * ElasticStress(i, j, k, 1)) / E
                If i = M - 1 Then Elasticstraintemp(1) = 0
            Else
                Elasticstraintemp(1) = ((ElasticStress(i, j, k, 1) - poisson(i, j, k * stepspercalculated) * ElasticStress(i, j, k, 0)) - poisson(i, j, k * stepspercalculated) ^ 2 * (ElasticStress(i, j, k, 0) + ElasticStress(i, j, k, 1))) / E
            End If
            E = Emodulus(i, j, k * stepspercalculated) / (2 * (1 + poisson(i, j, k * stepspercalculated))) * 0.0001450377377
            ' Shear strain is set to 0 on the face row and the face column.
            If i = M - 1 Or j = 2 Then
                Elasticstraintemp(2) = 0
            Else
                Elasticstraintemp(2) = ElasticStress(i, j, k, 2) / E
            End If
            ' Each half-hour strain is split evenly over creepstepspercalculated creep steps. With
            ' 6, step k = 2 fills rows 7 to 12, each holding a sixth of the strain.
            For m As Integer = 1 To creepstepspercalculated
                TotalStrain((k - 1) * creepstepspercalculated + m, 0) = Elasticstraintemp(0) / creepstepspercalculated
                TotalStrain((k - 1) * creepstepspercalculated + m, 1) = Elasticstraintemp(1) / creepstepspercalculated
                TotalStrain((k - 1) * creepstepspercalculated + m, 2) = Elasticstraintemp(2) / creepstepspercalculated
            Next
        Next
        Return TotalStrain
    End Function

    ''' <summary>
    ''' Finds the half-hour step from which stresses are analysed. At each step the strength of
    ''' every quarter node is checked in psi. Each step in which some node is below 80 psi moves the
    ''' start to the following step, so the result lies past the latest such step. The caller
    ''' multiplies it back to 5-minute steps.
    ''' </summary>
    Private Function calctimetostartstress(numrows As Integer, numcols As Integer, numtimesteps As Integer, fcompultimate As Double, taus As Double, betas As Double, stepspercalculated As Integer) As Integer
        Dim fct As Double
        Dim convertedrowconc As Double = rowconc * 0.06242796
        Dim i, j, k As Integer
        Dim stress As Boolean
        Dim startstress As Double
        For k = 1 To numtimesteps / stepspercalculated
            For i = 1 To numrows - 1
                For j = 2 To numcols
                    fct = compressstrength(i, j, k * stepspercalculated) * 145.038
                    If fct < 80 Then stress = False
                Next
            Next
            If stress = False Then startstress = k + 1
            stress = True
        Next
        Return startstress
    End Function

    ''' <summary>
    ''' Runs after the worker ends and fills every result chart and list from the arrays the worker
    ''' produced. It then enables export and comparison and stops the progress timers. The strength
    ''' chart appears when the chosen strength method has its inputs, and the cracking chart only
    ''' when the stress analysis ran.
    ''' </summary>
    Sub backgroundCalculator_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        showdata()
        loadthermocouplepoints()
        ' The equivalent age chart needs fcult, taus and betas all nonzero. Otherwise a label
        ' asking for the strength inputs is shown instead.
        If frmmechanicalproperties.radequivalentage.Checked Then
            If fcult <> 0 And taus <> 0 And betas <> 0 Then
                Chtfc.Visible = True
                lblentercompstrength.Visible = False
                showcompstrength()
            Else
                Chtfc.Visible = False
                lblentercompstrength.Visible = True
            End If
        End If
        ' For the Nurse-Saul method, a and b both nonzero show the chart. Unlike the branch above,
        ' zero values leave the chart and label as they were.
        If frmmechanicalproperties.a <> 0 And frmmechanicalproperties.b <> 0 Then
            If frmmechanicalproperties.radnursesaul.Checked Then
                Chtfc.Visible = True
                lblentercompstrength.Visible = False
                showcompstrength()
            End If
        End If
        If performthermalstressanalysis = True Then
            pancrackingrisklabels.Show()
            cmdexportstress.Visible = True
            cmdexporttensilestrength.Visible = True
            showcrackingrisk()
            Chtcrack.Show()
            frmGeneral.crackingriskcalculated = True
        Else
            Chtcrack.Hide()
            pancrackingrisklabels.Hide()
        End If
        showmaturity()
        showsteelCl(frmGeneral.nudlifecycletime.Value)
        cmdexportexcel.Enabled = True
        cmdcomparison.Enabled = True
        ' formfocus 1 also hides the progress form. showprintbutton is set again just below
        ' whatever the focus is.
        If frminputcheck.formfocus = 1 Then
            frmprogress.Hide()
            frmGeneral.showprintbutton = True
        End If
        frmGeneral.showprintbutton = True
        atimer.Enabled = False
        btimer.Enabled = False
        ctimer.Enabled = False
        lblcalculating.Visible = False
        prgcalculating.Visible = False
    End Sub

    ''' <summary>
    ''' Builds the temperature-time factor. Each 5-minute step adds (T × unit1 + unit2) × 0.25 / 3,
    ''' which is the scaled temperature times 1/12 hour, to the value of the previous step. A scaled
    ''' 30 adds 2.5 per step, or 30 per hour. Step 0 is read as the starting value, so maturity must
    ''' hold it before this runs.
    ''' </summary>
    Sub nursesaul()
        Dim i, j, k As Integer
        For k = 1 To totaltime * 24 * 3600 / 300
            For i = 1 To M - 1
                For j = 2 To N
                    maturity(i, j, k) = (T(i, j, k) * unit1 + unit2) * 0.25 / 3 + maturity(i, j, k - 1)
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Builds the equivalent age. Each 5-minute step adds exp(−|Q|(1/(T + 273.15) − 1/Tr)) × 1/12
    ''' hour. A node whose Kelvin temperature equals Tr ages at real time, and warmer nodes age
    ''' faster. With unittype 1, Q and Tr are both divided by 1.8 first.
    ''' </summary>
    Sub equivage()
        Dim i, j, k As Integer
        Dim EquivQ, EquivTr As Double
        If frmGeneral.unittype = 1 Then
            EquivQ = frmmechanicalproperties.equivageQ / 1.8
            EquivTr = frmmechanicalproperties.equivageTr / 1.8
        Else
            EquivQ = frmmechanicalproperties.equivageQ
            EquivTr = frmmechanicalproperties.equivageTr
        End If
        For k = 1 To totaltime * 24 * 3600 / 300
            For i = 1 To M - 1
                For j = 2 To N
                    maturity(i, j, k) = Math.Exp(-Math.Abs(EquivQ) * (1 / (T(i, j, k) + 273.15) - 1 / EquivTr)) * 0.25 / 3 + maturity(i, j, k - 1)
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Strength from equivalent age: fcult × exp(−(taus / te)^betas). When te equals taus the
    ''' strength is fcult / e, about 0.37 fcult, and it approaches fcult as te grows. With positive
    ''' taus and betas, an age of 0 gives an infinite ratio and a strength of 0.
    ''' </summary>
    Sub compressivestrengthequivage()
        Dim i, j, k As Integer
        For k = 1 To totaltime * 24 * 3600 / 300
            For i = 1 To M - 1
                For j = 2 To N
                    compressstrength(i, j, k) = fcult * Math.Exp(-(taus / maturity(i, j, k)) ^ betas)
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Log-linear strength: log10(maturity) × b + a. With unittype 1 the result is taken from psi
    ''' to MPa, so compressstrength is in MPa either way, which the × 145.038 in the stress routines
    ''' relies on. For example, maturity 1000 with b = 1000 and a = −500 gives 2500 psi, about 17.2
    ''' MPa.
    ''' </summary>
    Sub compressivestrength()
        Dim i, j, k As Integer
        Dim unit As Double
        If frmGeneral.unittype = 1 Then
            unit = 6.894744825494008 / 1000
        Else
            unit = 1
        End If
        For k = 1 To totaltime * 24 * 3600 / 300
            For i = 1 To M - 1
                For j = 2 To N
                    compressstrength(i, j, k) = (Math.Log10(maturity(i, j, k)) * b + a) * unit
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Scans every 5-minute step for the hottest and coolest quarter node. It charts their values,
    ''' their difference and the ambient temperature, and fills Gradient for the exports. It also
    ''' records the peak temperature, the largest difference with its time, and the positions of
    ''' that step's hot and cold nodes. listshowresults (called here) and showcrackingrisk read
    ''' these fields.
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
        ' Display in °F uses × 1.8 + 32 for temperatures but × 1.8 only for differences, because
        ' the offset cancels out.
        If frmGeneral.unittype = 1 Then
            Celsiustempconv = 1.8
            Farenheittempconv = 32
        Else
            Celsiustempconv = 1
            Farenheittempconv = 0
        End If
        With Chtmaxmin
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
            ' The first point uses node (1, N), where the two centre lines meet, at step 0 for
            ' both the max and min series.
            .Series(0).Points.AddXY(0, T(1, N, 0) * Celsiustempconv + Farenheittempconv)
            .Series(1).Points.AddXY(0, T(1, N, 0) * Celsiustempconv + Farenheittempconv)
            .Series(2).Points.AddXY(0, 0)
            .Series(3).Points.AddXY(0, Tinf(0) * Celsiustempconv + Farenheittempconv)
        End With
        ' X values are hours: k / 12 for the node series and k × 300 / 3600 for ambient, which is
        ' the same number.
        For k = 1 To totaltime * 24 * 3600 / 300
            For i = 1 To M - 1
                For j = 2 To N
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
            ' maximum keeps the hottest temperature of the whole run together with its location;
            ' minimum keeps the coldest.
            If localtemp > maximum Then
                maximum = localtemp
                maxtemplocx = xlocation(tempmaxloc(0), tempmaxloc(1))
                maxtemplocy = ylocation(tempmaxloc(0), tempmaxloc(1))
            End If
            If localtemp2 < minimum Then minimum = localtemp2
            With Chtmaxmin
                .Series(0).Points.AddXY(k / 12, localtemp * Celsiustempconv + Farenheittempconv)
                .Series(1).Points.AddXY(k / 12, localtemp2 * Celsiustempconv + Farenheittempconv)
                .Series(2).Points.AddXY(k / 12, (localtemp - localtemp2) * Celsiustempconv)
                .Series(3).Points.AddXY(k * 300 / 3600, Tinf(k) * Celsiustempconv + Farenheittempconv)
                Gradient(k) = localtemp - localtemp2
            End With
            ' The stored locations are this step's hot and cold nodes. They therefore describe the
            ' step with the largest difference, not the run's extremes.
            If Math.Abs(localtemp - localtemp2) > maxdiff Then
                maxdiff = Math.Abs(localtemp - localtemp2)
                maximumtime = k * 300 / 3600
                maxloc(0) = xlocation(tempmaxloc(0), tempmaxloc(1))
                maxloc(1) = ylocation(tempmaxloc(0), tempmaxloc(1))
                minloc(0) = xlocation(tempminloc(0), tempminloc(1))
                minloc(1) = ylocation(tempminloc(0), tempminloc(1))
            End If
            ' The per-step extremes restart from −1000 and 1000 so that any real temperature
            ' replaces them.
            localtemp = -1000
            localtemp2 = 1000
        Next
        With Chtmaxmin
            ' The Iowa limits are eight (time, difference) pairs. The differences get × 1.8 only,
            ' like the difference series.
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
        With Chtmaxmin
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
                ' The axis top rounds down to the ten and then adds ten: 57.3 °C gives 60, and
                ' 135.1 °F gives 140.
                .ChartAreas(0).AxisY.Maximum = Decimal.Truncate((maximum * 1.8 + 32) / 10) * 10 + 10
            Else
                .ChartAreas(0).AxisY.Title = "°C"
                .ChartAreas(0).AxisY.Maximum = Decimal.Truncate(maximum / 10) * 10 + 10
            End If
        End With
    End Sub

    ''' <summary>
    ''' Charts the maximum, minimum and spread of maturity over the quarter every 15 minutes.
    ''' maxmaturity is left holding the rounded axis top.
    ''' </summary>
    Public Sub showmaturity()
        Dim maxwholemat As Double
        Dim minwholemat As Double = 1000000.0
        Dim dn, dm, dj As Integer
        Dim concfactor, concadd As Single
        maxmaturity = 0.0
        If formtoc.frmGeneral.unittype = 1 Then
            concfactor = 1.8
            concadd = 32
        Else
            concfactor = 1
            concadd = 0
        End If
        If Chtmature.Series.Count > 0 Then Chtmature.Series.Clear()
        Chtmature.Series.Add(0) 'adds series 1
        Chtmature.Series.Add(1) 'adds series 2
        Chtmature.Series.Add(2) 'adds series 3 for max diff
        Chtmature.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        Chtmature.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        Chtmature.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        Chtmature.Series(0).Name = "Max Maturity in member"
        Chtmature.Series(1).Name = "Min Maturity in member"
        Chtmature.Series(2).Name = "Max Maturity Difference"
        Chtmature.Series(0).Points.AddXY(0.0, 0.0)
        Chtmature.Series(1).Points.AddXY(0.0, 0.0)
        Chtmature.Series(2).Points.AddXY(0.0, 0.0)
        ' totaltime × 24 × 3600 / 900 is the number of 15-minute samples. dj × 3 is the matching
        ' 5-minute step, and dj / 4 the time in hours.
        For dj = 1 To (totaltime * 24 * 3600 / 900)
            For dn = 1 To M - 1
                For dm = 2 To N
                    If maturity(dn, dm, dj * 3) < minwholemat Then
                        minwholemat = maturity(dn, dm, dj * 3)
                    End If
                    If maturity(dn, dm, dj * 3) > maxwholemat Then
                        maxwholemat = maturity(dn, dm, dj * 3)
                    End If
                Next dm
            Next dn
            Chtmature.Series(0).Points.AddXY(dj / 4.0, maxwholemat)
            Chtmature.Series(1).Points.AddXY(dj / 4.0, minwholemat)
            Chtmature.Series(2).Points.AddXY(dj / 4.0, maxwholemat - minwholemat)
            If maxwholemat > maxmaturity Then
                maxmaturity = maxwholemat
            End If
            ' The per-sample extremes restart from −1000 and 10000000 so that each sample takes
            ' the real values.
            maxwholemat = -1000.0
            minwholemat = 10000000.0
        Next dj
        With Chtmature.ChartAreas(0)
            .AxisX.Title = "Time from Concrete Placement (Hrs)"
            .AxisX.Minimum = 0
            .AxisX.Maximum = totaltime * 24
            .AxisY.Minimum = 0
            .AxisY.MajorTickMark.Enabled = (True)
            .AxisX.MajorTickMark.Interval = 24
            ' Both unit branches round the same way; only the °F or °C in the title differs.
            ' Equivalent age rounds up to the next 100 hours (437 gives 500), and the
            ' temperature-time factor to the next 1000. maxmaturity is overwritten with the
            ' rounded value.
            If formtoc.frmGeneral.unittype = 1 Then
                If formtoc.frmmechanicalproperties.radequivalentage.Checked = True Then
                    .AxisY.Maximum = Math.Truncate(CDec(maxmaturity / 100.0)) * 100 + 100
                    maxmaturity = Math.Truncate(CDec(maxmaturity / 100.0)) * 100 + 100
                    .AxisY.Title = "Equivalent Age (hrs)"
                Else
                    .AxisY.Maximum = Math.Truncate(CDec(maxmaturity / 1000.0)) * 1000 + 1000
                    maxmaturity = Math.Truncate(CDec(maxmaturity / 1000.0)) * 1000 + 1000
                    .AxisY.Title = "Time-Temp. Factor (°F-hrs)"
                End If
            Else
                If formtoc.frmmechanicalproperties.radequivalentage.Checked = True Then
                    .AxisY.Maximum = Math.Truncate(CDec(maxmaturity / 100.0)) * 100 + 100
                    maxmaturity = Math.Truncate(CDec(maxmaturity / 100.0)) * 100 + 100
                    .AxisY.Title = "Equivalent Age (hrs)"
                Else
                    .AxisY.Maximum = Math.Truncate(CDec(maxmaturity / 1000.0)) * 1000 + 1000
                    maxmaturity = Math.Truncate(CDec(maxmaturity / 1000.0)) * 1000 + 1000
                    .AxisY.Title = "Time-Temp. Factor (°C-hrs)"
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Charts the maximum, minimum and area-weighted average compressive strength every 15 minutes.
    ''' Values are in psi with unittype 1 (stored MPa × 145.038) and in MPa otherwise.
    ''' maxcompstrength is left holding the rounded axis top.
    ''' </summary>
    Public Sub showcompstrength()
        Dim maxstrengthwholemat As Double
        Dim minstrengthwholemat As Double = 10000.0
        Dim dn, dm, dj As Integer
        Dim concfactor, concadd, siconvert As Single
        Dim aveforcount, aveforchart As Double
        maxstrengthwholemat = 0.0
        minstrengthwholemat = 10000.0
        aveforchart = 0.0
        maxcompstrength = 0.0
        ' x × y is the full cross-section. Each quarter node's strength is weighted by deltax ×
        ' deltay, and the sum is multiplied by 4 to cover the four quarters.
        aveforcount = x * y
        If formtoc.frmGeneral.unittype = 1 Then
            concfactor = 1.8
            concadd = 32
            siconvert = 145.038
        Else
            concfactor = 1
            concadd = 0
            siconvert = 1
        End If
        If formtoc.frmGeneral.unittype = 1 Then
            concfactor = 1.8
            concadd = 32
        Else
            concfactor = 1
            concadd = 0
        End If
        If Chtfc.Series.Count > 0 Then Chtfc.Series.Clear()
        Chtfc.Series.Add(0) 'adds series 1
        Chtfc.Series.Add(1) 'adds series 2
        Chtfc.Series.Add(2) 'adds series 3 for average
        Chtfc.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        Chtfc.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        Chtfc.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        Chtfc.Series(0).Name = "Max Comp. Strength in member"
        Chtfc.Series(1).Name = "Min Comp. Strength in member"
        Chtfc.Series(2).Name = "Ave. Comp. Strength in member"
        Chtfc.Series(0).Points.AddXY(0.0, 0.0)
        Chtfc.Series(1).Points.AddXY(0.0, 0.0)
        Chtfc.Series(2).Points.AddXY(0.0, 0.0)
        For dj = 1 To (totaltime * 24 * 3600 / 900)
            For dn = 1 To M - 1
                For dm = 2 To N
                    If compressstrength(dn, dm, dj * 3) * siconvert < minstrengthwholemat Then
                        minstrengthwholemat = compressstrength(dn, dm, dj * 3) * siconvert
                    End If
                    If compressstrength(dn, dm, dj * 3) * siconvert > maxstrengthwholemat Then
                        maxstrengthwholemat = compressstrength(dn, dm, dj * 3) * siconvert
                    End If
                    aveforchart = compressstrength(dn, dm, dj * 3) * deltax(dn, dm) * deltay(dn, dm) * siconvert + aveforchart
                Next dm
            Next dn
            ' If the quarter node areas add up to x × y / 4, a uniform 30 MPa gives 30 × (x × y /
            ' 4) × 4 / (x × y) = 30.
            aveforchart = aveforchart * 4 / aveforcount
            Chtfc.Series(0).Points.AddXY(dj / 4.0, maxstrengthwholemat)
            Chtfc.Series(1).Points.AddXY(dj / 4.0, minstrengthwholemat)
            Chtfc.Series(2).Points.AddXY(dj / 4.0, aveforchart)
            If maxstrengthwholemat > maxcompstrength Then
                maxcompstrength = maxstrengthwholemat
            End If
            ' The per-sample values restart before the next sample so that each sample takes real
            ' values and the average sums only its own step.
            maxstrengthwholemat = -1000.0
            minstrengthwholemat = 1000000.0
            aveforchart = 0.0
        Next dj
        With Chtfc
            .ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
            .ChartAreas(0).AxisX.Minimum = 0
            .ChartAreas(0).AxisX.Maximum = totaltime * 24
            .ChartAreas(0).AxisY.Minimum = 0
            .ChartAreas(0).AxisY.MajorTickMark.Enabled = (True)
            .ChartAreas(0).AxisX.MajorTickMark.Interval = 24
            ' The psi axis top rounds up to the next 1000 (5300 gives 6000), and the MPa axis to
            ' the next 10.
            If formtoc.frmGeneral.unittype = 1 Then
                .ChartAreas(0).AxisY.Maximum = Math.Truncate(CDec(maxcompstrength / 1000.0)) * 1000 + 1000
                maxcompstrength = Math.Truncate(CDec(maxcompstrength / 1000.0)) * 1000 + 1000
                .ChartAreas(0).AxisY.Title = "Compressive Strength (psi)"
                .ChartAreas(0).AxisY.MajorTickMark.Interval = 1000
                .ChartAreas(0).AxisY.MinorTickMark.Interval = 1000.0
            Else
                .ChartAreas(0).AxisY.Maximum = Math.Truncate(CDec(maxcompstrength / 10.0)) * 10 + 10
                maxcompstrength = Math.Truncate(CDec(maxcompstrength / 10.0)) * 10 + 10
                .ChartAreas(0).AxisY.Title = "Compressive Strength (MPa)"
            End If
        End With
    End Sub

    ''' <summary>
    ''' Plots the chloride concentration at the steel against years. Points above Clthreshhold are
    ''' coloured orange and the rest black.
    ''' </summary>
    Public Sub showsteelCl(ByVal numyears As Double)
        Dim dt As Integer    'number of time x axis
        Dim dm As Integer  'max number of y values
        Dim steelstep As Integer = 1
        dm = steelCl.GetUpperBound(0)
        If Chtsteel.Series.Count > 0 Then Chtsteel.Series.Clear()
        Chtsteel.Series.Add(0) 'adds series 1
        Chtsteel.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        Chtsteel.Series(0).Name = "Steel Cl Concentration"
        Chtsteel.ChartAreas(0).AxisX.Title = "Time (Yrs)"
        Chtsteel.ChartAreas(0).AxisX.Minimum = 0
        With Chtsteel
            .ChartAreas(0).AxisX.Minimum = 0
            .ChartAreas(0).AxisX.Maximum = numyears
            .ChartAreas(0).AxisY.Minimum = 0
            .ChartAreas(0).AxisY.MajorTickMark.Enabled = (True)
            .ChartAreas(0).AxisX.MajorTickMark.Interval = 12
            .ChartAreas(0).AxisY.Title = "Conc. (" + formtoc.frmcorrosioninputs.lblmaxCsunits.Text + ")"
            .ChartAreas(0).AxisY.Maximum = (formtoc.frmcorrosioninputs.nudmaxCs.Value)
        End With
        Chtsteel.Series(0).Points.AddXY(0.0, 0.0)
        ' Point dt is placed at dt / (dm − 1) × numyears. With dm = 101 and 100 years, dt = 50
        ' lands at 50 years. Points(dt + 1) is used because point 0 is the origin added above.
        For dt = 0 To dm / steelstep - 1
            Chtsteel.Series(0).Points.AddXY(dt * steelstep / (dm - 1) * numyears, steelCl(dt * steelstep))
            If steelCl(dt * steelstep) > Clthreshhold Then
                Chtsteel.Series(0).Points(dt + 1).Color = Color.Orange
            Else
                Chtsteel.Series(0).Points(dt + 1).Color = Color.Black
            End If
        Next dt
    End Sub

    ''' <summary>
    ''' Charts the cracking index every 15 minutes as coloured columns on the secondary axis, with
    ''' the quarter's temperature spread on the primary axis. postprocessor turns crackingrisk at
    ''' the matching 5-minute step into an index and a colour, so getcrackingrisk must have filled
    ''' it first.
    ''' </summary>
    Public Sub showcrackingrisk()
        Dim maximunT As Double 'Maximum temperature
        Dim mindiff As Double = 1000.0
        Dim crackriskindex As Integer 'value between 1 and 20 for the risk of cracking from thermal stress
        Dim dn, dm, dj As Integer
        Dim concfactor, concadd As Double
        Dim R As New postprocessor
        If formtoc.frmGeneral.unittype = 1 Then
            concfactor = 1.8
            concadd = 32
        Else
            concfactor = 1
            concadd = 0
        End If
        If Chtcrack.Series.Count > 0 Then Chtcrack.Series.Clear()
        Chtcrack.Series.Add(0) 'adds series 1
        Chtcrack.Series.Add(1) 'adds series 2
        Chtcrack.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
        Chtcrack.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        Chtcrack.Series(0).Name = "Max Cracking Probability In member"
        Chtcrack.Series(1).Name = "Max Temperature Difference"
        Chtcrack.Series(0).Color = Color.Blue
        Chtcrack.Series(1).Color = Color.Blue
        Chtcrack.Series(0).YAxisType = DataVisualization.Charting.AxisType.Secondary
        Chtcrack.Series(1).YAxisType = DataVisualization.Charting.AxisType.Primary
        Chtcrack.Series(0).Points.AddXY(0.0, 0.0)
        Chtcrack.Series(1).Points.AddXY(0.0, 0.0)
        Chtcrack.Series(1).Points(0).Color = Color.Blue
        Chtcrack.Series(0).Points(0).Color = Color.Green
        For dj = 1 To (totaltime * 24 * 3600 / 900)
            For dn = 1 To M - 1
                For dm = 2 To N
                    If T(dn, dm, dj * 3) < mindiff Then
                        mindiff = T(dn, dm, dj * 3)
                    End If
                    If T(dn, dm, dj * 3) > maximunT Then
                        maximunT = T(dn, dm, dj * 3)
                    End If
                Next dm
            Next dn
            crackriskindex = R.getcrackingindex(crackingrisk(dj * 3))
            Chtcrack.Series(0).Points.AddXY(dj / 4.0, crackriskindex)
            Chtcrack.Series(1).Points.AddXY(dj / 4.0, (maximunT - mindiff) * concfactor)
            ' Points(dj) is this sample's column, because point 0 is the origin.
            Chtcrack.Series(0).Points(dj).Color = R.getcrackingcolor(crackriskindex)
            maximunT = -1000.0
            mindiff = 1000.0
        Next dj
        With Chtcrack
            .ChartAreas(0).AxisX.Minimum = 0
            .ChartAreas(0).AxisX.Maximum = totaltime * 24
            .ChartAreas(0).AxisY.Minimum = 0
            .ChartAreas(0).AxisY.MajorTickMark.Enabled = (True)
        End With
        With Chtcrack
            .ChartAreas(0).AxisX.MajorTickMark.Interval = 24
            .ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
            ' Axis limits are set only with unittype 1. The secondary axis stops at 5, and the
            ' primary top rounds maxdiff in °F up to the next ten, so 27.3 gives 30.
            If formtoc.frmGeneral.unittype = 1 Then
                .ChartAreas(0).AxisY2.Maximum = 5
                .ChartAreas(0).AxisY2.MajorTickMark.Interval = 10
                If (maxdiff * concfactor > 0) Then
                    .ChartAreas(0).AxisY.Maximum = Math.Truncate(maxdiff * concfactor / 10.0) * 10.0 + 10.0
                Else
                    .ChartAreas(0).AxisY.Maximum = Math.Truncate(maxdiff * concfactor / 10.0) * 10.0 - 10.0
                End If
                .ChartAreas(0).AxisY.MajorTickMark.Interval = 10
            End If
        End With
        With Chtcrack
            .ChartAreas(0).AxisY2.Title = "Cracking Potential"
            If formtoc.frmGeneral.unittype = 1 Then
                .ChartAreas(0).AxisY.Title = "Maximum Temperature Difference °F"
            Else
                .ChartAreas(0).AxisY.Title = "Maximum Temperature Difference °C"
            End If
        End With
    End Sub
#End Region

#Region "Results List Sections"
    ''' <summary>
    ''' Rebuilds the result list. c is the next item index; each postprocessor list routine adds its
    ''' items and returns the index after them, so the call order sets the order of the list.
    ''' </summary>
    Public Sub listshowresults()
        Dim R As New postprocessor
        Dim newfontbold As Font = New Font(Listresults.Font, Listresults.Font.Style Or FontStyle.Bold Or FontStyle.Underline)
        c = 1
        Listresults.Items.Clear()
        Listresults.Items.Add("Results", c)
        Listresults.Items(c - 1).Font = newfontbold
        c = c + 1
        c = R.listtemps(Listresults, c, maxdiff, maximum, cement, Wc, True, Gradient)
        ' passedasr is set on the form from the mix proportions, and specused from postprocessor's
        ' specification name.
        passedasr = R.passasrspec(cement, flyf, flyc, slag, silica, ultrafine)
        specused = R.specname()
        c = R.listasr(Listresults, c, cement, flyf, flyc, slag, silica, ultrafine)
        c = R.listClresults(Listresults, c, timetocorrosioninitiation, timetocorrosiondamage, newfontbold)
        ' Cracking results are listed only when the stress analysis ran.
        If performthermalstressanalysis Then
            c = R.listcrackingresults(Listresults, c, crackingrisk, newfontbold)
        End If
        Listresults.Items.Add("", c) : c += 1
    End Sub

#End Region

#Region "Thermocouple points"
    ''' <summary>
    ''' Sets up the point selector for a rectangular column of width x and height y in the display
    ''' units. It sizes the core, edge and difference arrays to one slot per 5-minute step plus one,
    ''' then reloads the saved core and edge points.
    ''' </summary>
    Sub loadthermocouplepoints()
        If formtoc.frmGeneral.unittype = 0 Then
            PointSelectionControl1.selectunits("Metric")
        Else
            PointSelectionControl1.selectunits("English")
        End If
        PointSelectionControl1.Coeff_columnWidthLarge = x
        PointSelectionControl1.Coeff_columnHeightLarge = y
        PointSelectionControl1.selectComboBox("Rectangular Column")
        ReDim coreTemps(totaltime * 24 * 3600 / 300 + 1)
        ReDim edgeTemps(totaltime * 24 * 3600 / 300 + 1)
        ReDim selectedTempDiff(totaltime * 24 * 3600 / 300 + 1)
        PointSelectionControl1.reloadanalysis(corepoint, edgepoint)
    End Sub

    ''' <summary>
    ''' The point is measured from the nearest side and the nearest face in depth, as xlocation and
    ''' ylocation of this form are (0 at the faces, half the size at the centre lines).
    ''' GetTempFunction takes the x distance as the largest location less the node's, so it is
    ''' passed that way.
    ''' </summary>
    Private Sub PointSelectionControl1_UpdatePoint(xPoint As Double, yPoint As Double, selectmycore As Boolean, Metric As Boolean) Handles PointSelectionControl1.UpdatePoint
        Dim i As Integer
        Dim gt As New UserControls.GetTempFunction(xlocation.Cast(Of Double)().Max() - xPoint, yPoint, 0, T, xlocation, ylocation, True)
        ' Only the array for the point that moved is refilled. The difference below reuses the
        ' other point's earlier values.
        If selectmycore = True Then
            corepoint.X = PointSelectionControl1.core.X
            corepoint.Y = PointSelectionControl1.core.Y
            ' For each 5-minute step, the temperature at the point is read from T through gt.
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
        ' The difference is taken as an absolute value, so it does not matter which point is
        ' hotter.
        For i = 1 To totaltime * 24 * 3600 / 300
            selectedTempDiff(i) = Math.Abs(coreTemps(i) - edgeTemps(i))
        Next
        updatethermocouplegraph()
    End Sub

    ''' <summary>
    ''' Draws core, edge and their difference against hours (i × 5 / 60). With unittype 1 values are
    ''' converted to °F, and differences get × 1.8 only. The Iowa limit line and the fixed series
    ''' colours are added only under that specification.
    ''' </summary>
    Sub updatethermocouplegraph()
        Dim i As Integer
        Dim temperaturefactor As Single
        Dim temperadd As Double
        If chtthermocouple.Series.Count > 0 Then chtthermocouple.Series.Clear()
        chtthermocouple.Series.Add(0)
        chtthermocouple.Series.Add(1)
        chtthermocouple.Series.Add(2)
        chtthermocouple.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        chtthermocouple.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        chtthermocouple.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        chtthermocouple.Series(0).Name = "Core"
        chtthermocouple.Series(1).Name = "Edge"
        chtthermocouple.Series(2).Name = "Temp. Diff."
        If formtoc.frmGeneral.unittype = 1 Then
            temperaturefactor = 1.8
            temperadd = 32
            chtthermocouple.ChartAreas(0).AxisY.Title = "Temperature °F"
        Else
            temperaturefactor = 1
            temperadd = 0
            chtthermocouple.ChartAreas(0).AxisY.Title = "Temperature °C"
        End If
        For i = 1 To totaltime * 24 * 3600 / 300
            chtthermocouple.Series(0).Points.AddXY((i * 5) / 60, coreTemps(i) * temperaturefactor + temperadd)
            chtthermocouple.Series(1).Points.AddXY((i * 5) / 60, edgeTemps(i) * temperaturefactor + temperadd)
            chtthermocouple.Series(2).Points.AddXY((i * 5) / 60, selectedTempDiff(i) * temperaturefactor)
        Next
        If formtoc.frmGeneral.specificationtouse = "Iowa DOT 2018" Then
            chtthermocouple.Series.Add(3)
            chtthermocouple.Series(3).ChartType = DataVisualization.Charting.SeriesChartType.Line
            chtthermocouple.Series(3).Name = "Iowa Temp. Diff. Limits"
            For i = 0 To 7
                chtthermocouple.Series(3).Points.AddXY(formtoc.frmGeneral.iowatempdifflimits(i, 0), formtoc.frmGeneral.iowatempdifflimits(i, 1) * temperaturefactor)
            Next
            chtthermocouple.Series(0).Color = Color.Orange
            chtthermocouple.Series(1).Color = Color.Blue
            chtthermocouple.Series(2).Color = Color.Purple
            chtthermocouple.Series(3).Color = Color.Red
        End If
        chtthermocouple.ChartAreas(0).AxisX.Maximum = totaltime * 24
        chtthermocouple.ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
        chtthermocouple.ChartAreas(0).AxisX.Minimum = 0
    End Sub

    ''' <summary>
    ''' Exports the core and edge temperature histories: filter 1 writes an Excel file, and the
    ''' other filter a text file. Any error is shown in a message box instead of being thrown.
    ''' </summary>
    Private Sub cmdexportthermocouple_Click(sender As Object, e As EventArgs) Handles cmdexportthermocouple.Click
        Dim SaveFileDialog As New System.Windows.Forms.SaveFileDialog
        SaveFileDialog.AddExtension = True
        SaveFileDialog.DefaultExt = ".xls"
        SaveFileDialog.Filter = "Excel files (*.xls)|*.xls|text files (*.txt)|*.txt"
        SaveFileDialog.FilterIndex = 1
        SaveFileDialog.RestoreDirectory = True
        If SaveFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                If SaveFileDialog.FilterIndex = 1 Then
                    Call PointSelectionControl1.exportthermocoupleexcel(coreTemps, edgeTemps, SaveFileDialog.FileName)
                Else
                    Call PointSelectionControl1.exportthermocoupletext(coreTemps, edgeTemps, SaveFileDialog.FileName)
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub
#End Region

#Region "Comparison and export"
    ''' <summary>
    ''' Only fetches the comparison chart title for the selected shape from postprocessor.
    ''' </summary>
    Sub showcomparisontempdata()
        Dim comparisoncharttitle As String
        Dim plotter As New postprocessor
        comparisoncharttitle = plotter.getcomparisoncharttitle(formtoc.frmshape.Choice)
    End Sub

    Private Sub cmdcomparison_Click(sender As Object, e As EventArgs) Handles cmdcomparison.Click
        showcomparisontempdata()
    End Sub

    ''' <summary>
    ''' Exports all node temperatures: filter 1 goes through Excel, the other through the text
    ''' writer. Errors appear in a message box.
    ''' </summary>
    Private Sub cmdexportexcel_Click(sender As Object, e As EventArgs) Handles cmdexportexcel.Click
        Dim SaveFileDialog As New System.Windows.Forms.SaveFileDialog
        SaveFileDialog.AddExtension = True
        SaveFileDialog.DefaultExt = ".xls"
        SaveFileDialog.Filter = "Excel files (*.xls)|*.xls|text files (*.txt)|*.txt"
        SaveFileDialog.FilterIndex = 1
        SaveFileDialog.RestoreDirectory = True
        If SaveFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                If SaveFileDialog.FilterIndex = 1 Then
                    Call exportrectcolexcel(SaveFileDialog.FileName)
                Else
                    Call exportrectcoltext(SaveFileDialog.FileName)
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' One row per 300 s step: the time in hours, the temperature of every concrete node, the
    ''' gradient and the ambient temperature.
    ''' </summary>
    Sub exportrectcolexcel(ByVal filenamerectcol As String)
        exportrectcolnodesexcel(filenamerectcol, T, "Distance is from the corner in the width direction/ depth direction", True)
    End Sub

    ''' <summary>The largest principal stress (psi) of every concrete node at each 300 s step.</summary>
    Sub exportrectcolstressexcel(ByVal filenamerectcol As String)
        exportrectcolnodesexcel(filenamerectcol, principlestressesexport, "Principal stress (psi); distance is from the corner in the width direction/ depth direction", False)
    End Sub

    ''' <summary>The tensile strength (psi) of every concrete node at each 300 s step.</summary>
    Sub exportrectcoltensilestrengthexcel(ByVal filenamerectcol As String)
        exportrectcolnodesexcel(filenamerectcol, tensilestrengthexport, "Tensile strength (psi); distance is from the corner in the width direction/ depth direction", False)
    End Sub

    ''' <summary>
    ''' Writes one worksheet through late-bound Excel automation. Row 1 holds the note and row 2 the
    ''' headers: Time, each node's x/y location, then Gradient and Ambient if requested. From A3
    ''' down there is one row per 5-minute step. Node columns run rows 1 to M - 1 and columns 2 to
    ''' N, so M = N = 5 gives 16 node columns after the time.
    ''' </summary>
    Private Sub exportrectcolnodesexcel(ByVal filenamerectcol As String, ByVal values(,,) As Double, ByVal note As String, ByVal withambient As Boolean)
        Dim xlapp As Object
        Dim xlwkbk As Object
        Dim xlwksh As Object
        Dim actualcells As Double = totaltime * 24.0# * 3600.0# / 300.0#
        Dim actualcolumn As Double = (M - 1) * (N - 1)
        Dim cellsgood(,) As Object
        Dim i, j, xx, counter As Integer
        xlapp = CreateObject("Excel.application")
        xlwkbk = xlapp.workbooks.add
        ' The values are gathered in one 2D array and written with a single range assignment
        ' instead of a COM call per cell.
        ReDim cellsgood(CInt(actualcells), CInt(actualcolumn + 3))
        For xx = 1 To actualcells
            counter = 1
            ' The first column is the time in hours, xx × 300 / 3600, so step 18 gives 1.5.
            cellsgood(xx - 1, 0) = Math.Round(xx * 300 / 3600.0#, 3)
            For i = 1 To CInt(M - 1)
                For j = 2 To CInt(N)
                    cellsgood(xx - 1, counter) = Math.Round(values(i, j, xx), 2)
                    counter += 1
                Next
            Next
            ' Gradient and Ambient follow the last node column; with 16 nodes they sit at array
            ' columns 17 and 18.
            If withambient Then
                cellsgood(xx - 1, counter) = Math.Round(Gradient(xx), 2)
                cellsgood(xx - 1, counter + 1) = Math.Round(Tinf(xx), 2)
            End If
        Next
        xlwksh = xlwkbk.worksheets(1)
        xlwksh.Cells(1, 1).value = note
        xlwksh.Cells(2, 1).value = "Time"
        counter = 2
        ' Headers start at worksheet column 2 so they line up with array column 1 once the array
        ' lands at A3.
        For i = 1 To CInt(M - 1)
            For j = 2 To CInt(N)
                xlwksh.Cells(2, counter).value = Math.Round(xlocation(i, j), 2) & "/" & Math.Round(ylocation(i, j), 2)
                counter += 1
            Next
        Next
        If withambient Then
            xlwksh.Cells(2, counter).value = "Gradient"
            xlwksh.Cells(2, counter + 1).value = "Ambient"
        End If
        ' The block is actualcells rows by actualcolumn + 3 columns, starting at A3.
        xlwksh.range("A3").resize(actualcells, actualcolumn + 3).value = cellsgood
        ' The workbook is saved under the chosen name, and then the Excel instance started by
        ' CreateObject is closed.
        xlwkbk.saveas(filenamerectcol)
        xlapp.quit()
    End Sub

    ''' <summary>
    ''' Writes the same temperature table as the Excel export as space-separated text. The file has
    ''' a note line, a header line of node locations plus Gradient and Ambient, and then one line
    ''' per 5-minute step. It uses file number 4 throughout.
    ''' </summary>
    Sub exportrectcoltext(ByVal filenamerectcol As String)
        Dim i, j, currenttime As Integer
        Dim sData As String
        sData = "Time"
        Try
            FileOpen(4, filenamerectcol, OpenMode.Output)
            PrintLine(4, "Distance is from the corner in the width direction/ depth direction")
            For i = 1 To CInt(M - 1)
                For j = 2 To CInt(N)
                    sData = sData & " " & Math.Round(xlocation(i, j), 2) & "/" & Math.Round(ylocation(i, j), 2)
                Next
            Next
            sData = sData & " Gradient Ambient"
            PrintLine(4, sData)
            For currenttime = 1 To totaltime * 24 * 3600 / 300
                ' Assigning the rounded time to the String starts each data line with the hours.
                sData = Math.Round(currenttime * 300 / 3600, 3)
                For i = 1 To CInt(M - 1)
                    For j = 2 To CInt(N)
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

End Class
