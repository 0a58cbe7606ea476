Partial Public Class formrectfootingfinite
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stage lengths in hours over the whole run, as in formrectprecastfinite.
    ''' </summary>
    Public Sub assignruntimesforconstructionstages()
        Call assignfootingstages(totaltime * 24)
    End Sub

    ''' <summary>
    ''' The seal slab is placed at time 0. It cures bare until blanketcuretime, then under a blanket
    ''' until the footing is placed at the slab age nudsealslabage (footingonsealslabtime on entry);
    ''' the footing's own stages fill the hours that remain.
    ''' </summary>
    Public Sub assignruntimesforconstructionstagessealslab()
        timefootingplacementonsealslab = footingonsealslabtime
        timecureblanketonsealslab = Math.Min(blanketcuretime, timefootingplacementonsealslab)
        footingonsealslabtime = timefootingplacementonsealslab - timecureblanketonsealslab
        Call assignfootingstages(totaltime * 24 - timefootingplacementonsealslab)
    End Sub

    ''' <summary>
    ''' Splits totalhours into the stages before the top blanket, before form removal, after
    ''' removal and under the after-removal cure. A negative stage runs zero steps.
    ''' </summary>
    Private Sub assignfootingstages(ByVal totalhours As Double)
        beforeblanket = Math.Min(blanketcuretime, totalhours)
        If timeform < totalhours And Not specialcure Then
            beforeremoval = timeform - blanketcuretime
            afterremoval = totalhours - timeform
            afterblanket = 0.0
        ElseIf specialcure And timeform < totalhours Then
            beforeremoval = timeform - blanketcuretime
            afterremoval = timedelay
            afterblanket = totalhours - timeform - timedelay
        Else
            beforeremoval = totalhours - beforeblanket
            afterremoval = 0.0
            afterblanket = 0.0
        End If
    End Sub

    ''' <summary>
    ''' Slot of T that the current step fills, or -1 when the step is not stored. The slots follow
    ''' the same stage sums as Tinf in singlevariables.
    ''' </summary>
    Private Function chartslot() As Integer
        Dim first, steps As Double
        If Not formbeenremoved And Not blanketon Then
            steps = time / numtimes
        ElseIf formbeenremoved And Not blanketon Then
            first = timechart
            steps = (time - timetoremoval) / numtimesform
        ElseIf Not formbeenremoved Then
            first = timechart2
            steps = (time - timeblanket) / numtimesblanket
        Else
            first = timechart2
            steps = (time - timeblanket) / numtimesform
        End If
        If steps <> Math.Truncate(steps) Then Return -1
        Return CInt(first + steps)
    End Function

    ''' <summary>
    ''' Advances one concrete node by one step: equivalent age at the reference temperature Tr,
    ''' degree of hydration and the heat released per second and cubic metre over the step.
    ''' </summary>
    Private Function hydrationrate(ByRef eqage As Double, ByRef Qnode As Double, ByRef alphanode As Double, ByVal Tnode As Double,
                                   ByVal Eact As Double, ByVal tauh As Double, ByVal betah As Double, ByVal alphauh As Double, ByVal Hcement As Double) As Double
        Dim Qold As Double = Qnode
        eqage = eqage + Math.Exp(Eact / R * (1 / (273 + Tr) - 1 / (273 + Tnode))) * deltatconc / 3600
        alphanode = alphauh * Math.Exp(-((tauh / eqage) ^ betah))
        Qnode = Hcement * alphanode
        Return (Qnode - Qold) / deltatconc
    End Function

    ''' <summary>
    ''' Specific heat of concrete at a degree of hydration: hydrated cement takes the
    ''' temperature-dependent 8.4 T + 339, unhydrated cement Cc, plus aggregate and water.
    ''' </summary>
    Private Function concretecp(ByVal alphanode As Double, ByVal Tnode As Double, ByVal rowc As Double, ByVal Wcc As Double, ByVal Wac As Double, ByVal Cac As Double, ByVal Wwc As Double) As Double
        Return 1 / rowc * (Wcc * alphanode * (8.4 * Tnode + 339) + Wcc * (1 - alphanode) * Cc + Wac * Cac + Wwc * Cw)
    End Function

    Private Function is3d() As Boolean
        If formtoc.frmshape.Choice = 2 Then Return formtoc.frmrectangularfooting.rad3danalysis.Checked
        Return formtoc.frmpartiallysubmerged.rad3danalysis.Checked
    End Function

    ''' <summary>
    ''' Poisson's ratio of the 2-D section from the degree of hydration, as in formrectfootsoilfinite.
    ''' Only the 2-D path asks for it (hoursprofile); the stresses of a 3-D run read the section.
    ''' </summary>
    Public Sub calcpoissonratio(ByVal hoursprofile As Boolean, ByVal timestep As Integer)
        If Not hoursprofile Then Exit Sub
        For j As Integer = 2 To concbottom
            For i As Integer = 1 To concside
                poisson(j, i, timestep) = 0.18 * Math.Sin(3.1415 * alpha(j, i) / 2) + 0.5 * Math.Exp(-10 * alpha(j, i))
            Next
        Next
    End Sub

    Public Sub calculatechloridedata(ByVal worker As System.ComponentModel.BackgroundWorker)
        Dim calcs As New generalcalcs
        Dim refvalue As Double = 20
        Dim gridlength As Integer = 200
        Dim diffusion As New diffusion2D
        Dim cover As Integer

        If formtoc.frmGeneral.unittype = 1 Then
            cover = CInt(CDbl(formtoc.frmcorrosioninputs.nudsteelcover.Value) * 25.4)
        Else
            cover = CInt(formtoc.frmcorrosioninputs.nudsteelcover.Value)
        End If

        startdate = formtoc.frmGeneral.MonthCalendar1.SelectionStart.DayOfYear
        Clthreshhold = CDbl(formtoc.frmcorrosioninputs.nudtopClthresshold.Value)
        changelabel = True
        calculationlabel = "Calculating Chloride Diffusion"
        diffusion.calc2Ddiffusion(CDbl(formtoc.frmGeneral.nudlifecycletime.Value), gridlength, cover, CDbl(formtoc.frmcorrosioninputs.nudtopm.Value), CDbl(formtoc.frmcorrosioninputs.nudtopD.Value) * 1.0E-13, 28, 0, formtoc.frmenvironment.Tyearconc, refvalue, startdate, worker)
        Conc2D = diffusion.Conc
        depthx = diffusion.depthnodex
        depthy = diffusion.depthnodey
        conclength = diffusion.Conc.GetUpperBound(1)
        conctimesteps = diffusion.Conc.GetUpperBound(0)
        animationsteps = Decimal.Truncate(conctimesteps / formtoc.frmGeneral.nudlifecycletime.Value)
        nodespacing = Decimal.Truncate(gridlength / (conclength - 1))
        diffusion.concatsteel(Conc2D, cover, nodespacing, depthx, depthy, Clthreshhold)
        steelCl = diffusion.steelCl
        timetocorrosioninitiation = diffusion.timetocorrosioninitiation
        diffusion.calcmaxchloride(Conc2D)

        timetocorrosiondamage = timetocorrosioninitiation + calcs.getpropogationperiod(False, formtoc.frmcorrosioninputs.cbotypetopmatsteel.Text = "Epoxy Coated Steel")
    End Sub

    ''' <summary>
    ''' Elastic and creep stresses of the 2-D section (rows 2 to concbottom, columns 1 to concside),
    ''' as in formrectfootsoilfinite. Rectcolstresses reports footing progress through
    ''' backgroundCalculator2D, so a 3-D run lends it its own worker.
    ''' </summary>
    Public Sub calcthermalstresses()
        Dim stepspercalculated As Integer = 6
        Dim creepstepspercalculated As Integer = 6
        Dim stresses As New Rectcolstresses
        Dim Emodulusdist(,,) As Double
        Dim ftensiledist(,,) As Double
        Dim principalstress(,,) As Double
        ReDim stresstostrength(concbottom + 1, concside + 2, totaltime * 24 * 12)
        ReDim crackingrisk(totaltime * 24 * 12)
        Dim startstep As Integer
        Dim CTE As Double

        If is3d() Then backgroundCalculator2D = backgroundCalculator3D
        If formtoc.frmGeneral.unittype = 1 Then
            CTE = CDbl(formtoc.frmmaterialinputs.nudCTE.Value) * 0.000001 * 1.8
        Else
            CTE = CDbl(formtoc.frmmaterialinputs.nudCTE.Value) * 0.000001
        End If

        startstep = calctimetostartstress(CInt(concbottom), CInt(concside + 1), totaltime * 24 * 12, stepspercalculated) * stepspercalculated

        If Not totaltime * 24 * 12 < startstep Then
            Emodulusdist = calcmodulusdistribution(CInt(concbottom), CInt(concside + 1), totaltime * 24 * 12, CDbl(formtoc.frmmechanicalproperties.nudEmodcoeff.Value), CDbl(formtoc.frmmechanicalproperties.nudEmodexp.Value))
            changelabel = True
            calculationlabel = "Calculating Elastic Stress"
            ElasticStress = stresses.calcthermalstresses(x, y, nodesizex, nodesizey, CTE, poisson, Emodulusdist, totaltime * 24 * 12, T, CInt(concbottom), CInt(concside + 1), startstep, stepspercalculated, True, False, 2)
            changelabel = True
            calculationlabel = "Calculating Creep Stress"
            calcLLMcreep(Emodulusdist, CInt(startstep / stepspercalculated * creepstepspercalculated), stepspercalculated, creepstepspercalculated)
            ftensiledist = calcftensiledistribution(CInt(concbottom + 1), CInt(concside + 2), totaltime * 24 * 12, CDbl(formtoc.frmmechanicalproperties.nudftcoeff.Value), CDbl(formtoc.frmmechanicalproperties.nudftexp.Value))
            principalstress = formrectfootsoilfinite.calcprinciplestresses(CInt(concbottom), CInt(concside + 1), CInt(totaltime * 24 * 12 / stepspercalculated * creepstepspercalculated), CreepStress)
            stresstostrength = formrectfootsoilfinite.calcstresstostrengthratio(CInt(concbottom), CInt(concside + 1), CInt(totaltime * 24 * 12 / stepspercalculated * creepstepspercalculated), ftensiledist, principalstress)
            getcrackingrisk(CInt(concbottom), CInt(concside), CInt(totaltime * 24 * 12 / stepspercalculated * creepstepspercalculated))
        Else
            performthermalstressanalysis = False
        End If
    End Sub

    ''' <summary>
    ''' Modulus in Pa from the strength in psi and the density in lb/ft³; steps past the run reuse
    ''' the value at a third of it.
    ''' </summary>
    Private Function calcmodulusdistribution(numrows As Integer, numcols As Integer, numtimesteps As Integer, Emodcoeff As Double, Emodexp As Double) As Double(,,)
        Dim Elastictemp(numrows, numcols, numtimesteps) As Double
        Dim convertedrowconc As Double = rowconc * 0.06242796
        For k As Integer = 1 To numtimesteps
            For i As Integer = 2 To numrows
                For j As Integer = 1 To numcols - 1
                    If k > totaltime * 12 * 24 Then
                        Elastictemp(i, j, k) = Elastictemp(i, j, totaltime * 12 * 24 / 3)
                    Else
                        Elastictemp(i, j, k) = Emodcoeff * (compressstrength(i, j, k) * 145.038) ^ Emodexp * convertedrowconc ^ 1.5 * 6894.757293
                    End If
                Next
            Next
        Next
        Return Elastictemp
    End Function

    Private Function calcftensiledistribution(numrows As Integer, numcols As Integer, numtimesteps As Integer, ftencoeff As Double, ftenexp As Double) As Double(,,)
        Dim ftensiletemp(numrows, numcols, numtimesteps) As Double
        For k As Integer = 1 To numtimesteps
            For i As Integer = 2 To numrows
                For j As Integer = 1 To numcols - 1
                    If k > totaltime * 12 * 24 Then
                        ftensiletemp(i, j, k) = ftensiletemp(i, j, totaltime * 12 * 24 / 3)
                    Else
                        ftensiletemp(i, j, k) = ftencoeff * (compressstrength(i, j, k) * 145.038) ^ ftenexp
                    End If
                Next
            Next
        Next
        Return ftensiletemp
    End Function

    ''' <summary>
    ''' crackingrisk(k) is the largest positive stress-to-strength ratio at step k.
    ''' </summary>
    Private Sub getcrackingrisk(numrows As Integer, numcols As Integer, numtimesteps As Integer)
        highestcrackingrisk = 0
        For k As Integer = 1 To numtimesteps
            crackingrisk(k) = 0
            For i As Integer = 2 To numrows - 1
                For j As Integer = 1 To numcols - 1
                    If stresstostrength(i, j, k) > crackingrisk(k) Then crackingrisk(k) = stresstostrength(i, j, k)
                Next
            Next
            If crackingrisk(k) > highestcrackingrisk Then highestcrackingrisk = crackingrisk(k)
        Next
    End Sub

    ''' <summary>
    ''' Plane-strain elastic strain of node (i, j) per calculated step, split evenly over the creep
    ''' steps, as in formrectfootsoilfinite.
    ''' </summary>
    Private Function calcelasticstrain(i As Integer, j As Integer, numtimesteps As Integer, Emodulus(,,) As Double, stepspercalculated As Integer, creepstepspercalculated As Integer) As Double(,)
        Dim strain(2) As Double
        Dim TotalStrain(numtimesteps, 3) As Double
        Dim Emod, nu As Double
        For k As Integer = 1 To numtimesteps / stepspercalculated
            Emod = Emodulus(i, j, k * stepspercalculated) * 0.0001450377377
            nu = poisson(i, j, k * stepspercalculated)
            If i = 2 Then
                strain(0) = (ElasticStress(i, j, k, 0) - nu ^ 2 * ElasticStress(i, j, k, 0)) / Emod
                If j = N - 1 Then strain(0) = 0
            Else
                strain(0) = ((ElasticStress(i, j, k, 0) - nu * ElasticStress(i, j, k, 1)) - nu ^ 2 * (ElasticStress(i, j, k, 0) + ElasticStress(i, j, k, 1))) / Emod
            End If
            If j = N - 1 Then
                strain(1) = (ElasticStress(i, j, k, 1) - nu ^ 2 * ElasticStress(i, j, k, 1)) / Emod
                If i = 2 Then strain(1) = 0
            Else
                strain(1) = ((ElasticStress(i, j, k, 1) - nu * ElasticStress(i, j, k, 0)) - nu ^ 2 * (ElasticStress(i, j, k, 0) + ElasticStress(i, j, k, 1))) / Emod
            End If
            If i = 2 Or j = 2 Then
                strain(2) = 0
            Else
                strain(2) = ElasticStress(i, j, k, 2) / (Emodulus(i, j, k * stepspercalculated) / (2 * (1 + nu)) * 0.0001450377377)
            End If
            For m As Integer = 1 To creepstepspercalculated
                For d As Integer = 0 To 2
                    TotalStrain((k - 1) * creepstepspercalculated + m, d) = strain(d) / creepstepspercalculated
                Next
            Next
        Next
        Return TotalStrain
    End Function

    ''' <summary>
    ''' First calculated step after which every node has reached 80 psi.
    ''' </summary>
    Private Function calctimetostartstress(numrows As Integer, numcols As Integer, numtimesteps As Integer, stepspercalculated As Integer) As Integer
        Dim stress As Boolean
        Dim startstress As Integer
        For k As Integer = 1 To numtimesteps / stepspercalculated
            For i As Integer = 2 To numrows
                For j As Integer = 1 To numcols - 1
                    If compressstrength(i, j, k * stepspercalculated) * 145.038 < 80 Then stress = False
                Next
            Next
            If stress = False Then startstress = k + 1
            stress = True
        Next
        Return startstress
    End Function

    Public Sub calcLLMcreep(ByVal Emodulustemp As Double(,,), ByVal timetostartstress As Integer, ByVal stepspercalculated As Integer, ByVal creepstepspercalculated As Integer)
        Dim creep As New LLMcreep
        Dim llmstress() As Double
        Dim elasticstrain(,) As Double
        Dim poissontemp(totaltime * 12 * 24) As Double
        ReDim CreepStress(concbottom, concside, totaltime * 12 * 24, 2)
        For j As Integer = 2 To concbottom
            For i As Integer = 1 To concside
                elasticstrain = calcelasticstrain(j, i, totaltime * 12 * 24, Emodulustemp, stepspercalculated, creepstepspercalculated)
                backgroundCalculator2D.ReportProgress(CInt(((j - 2) * concside + i - 1) / ((concbottom - 1) * concside) * 100))
                For n As Integer = 1 To totaltime * 12 * 24
                    poissontemp(n) = poisson(j, i, n)
                Next
                With formtoc.frmmechanicalproperties
                    For direction As Integer = 0 To 2
                        llmstress = creep.calcLLMcreepstresses(elasticstrain, direction, T, j, i, Emodulustemp, CInt(totaltime * 12 * 24 / stepspercalculated * creepstepspercalculated), maturity, timetostartstress, Ww, Wc, fine, coarse, formtoc.frmmaterialinputs.cbocementtype.Text, creepstepspercalculated, stepspercalculated, CDbl(.nuddeltat0.Value), CDbl(.nuddeltat1.Value), CDbl(.nuda1min.Value) * 1.0E-12, CDbl(.nuda1max.Value) * 1.0E-12, CDbl(.nudta1.Value), CDbl(.nudna1.Value), CDbl(.nuda2min.Value) * 1.0E-12, CDbl(.nuda2max.Value) * 1.0E-12, CDbl(.nudta2.Value), CDbl(.nudna2.Value), CDbl(.nudtempadjfactor.Value), poissontemp)
                        For tstep As Integer = 1 To totaltime * 12 * 24 / stepspercalculated * creepstepspercalculated
                            CreepStress(j, i, tstep, direction) = llmstress(tstep)
                        Next
                    Next
                End With
            Next
        Next
    End Sub

    ''' <summary>
    ''' Nurse-Saul maturity of the section, 1/12 h per 300 s slot, as in formrectfootsoilfinite.
    ''' </summary>
    Public Sub nursesaul()
        For k As Integer = 1 To totaltime * 24 * 3600 / 300
            For i As Integer = 2 To concbottom
                For j As Integer = 1 To concside
                    maturity(i, j, k) = (T(i, j, k) * unit1 + unit2) * 0.25 / 3 + maturity(i, j, k - 1)
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Equivalent age (Arrhenius) and the strength that follows from it.
    ''' </summary>
    Public Sub equivage()
        Dim EquivQ, EquivTr As Double
        If formtoc.frmGeneral.unittype = 1 Then
            EquivQ = formtoc.frmmechanicalproperties.equivageQ / 1.8
            EquivTr = formtoc.frmmechanicalproperties.equivageTr / 1.8
        Else
            EquivQ = formtoc.frmmechanicalproperties.equivageQ
            EquivTr = formtoc.frmmechanicalproperties.equivageTr
        End If
        For k As Integer = 1 To totaltime * 24 * 3600 / 300
            For i As Integer = 2 To concbottom
                For j As Integer = 1 To concside
                    maturity(i, j, k) = Math.Exp(-Math.Abs(EquivQ) * (1 / (T(i, j, k) + 273.15) - 1 / EquivTr)) * 0.25 / 3 + maturity(i, j, k - 1)
                    compressstrength(i, j, k) = fcult * Math.Exp(-(taus / maturity(i, j, k)) ^ betas)
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Strength from the previous slot's Nurse-Saul maturity with the fitted a and b, in MPa.
    ''' </summary>
    Public Sub compressivestrength()
        Dim unit As Double = 1
        If formtoc.frmGeneral.unittype = 1 Then unit = 6.894744825494008 / 1000
        For k As Integer = 1 To totaltime * 24 * 3600 / 300
            For i As Integer = 2 To concbottom
                For j As Integer = 1 To concside
                    compressstrength(i, j, k) = (Math.Log10(maturity(i, j, k)) * b + a) * unit
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Animation ticks: each tick stands for three 300 s slots and the timer stops at the end of
    ''' the run.
    ''' </summary>
    Public Sub ontimer(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)
        timertime = timertime + 1
        If timertime * 3 >= totaltime * 24 * 3600 / 300 Then atimer.Enabled = False
    End Sub

    Public Sub ontimermaturity(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)
        timertime = timertime + 1
        If timertime * 3 >= totaltime * 24 * 3600 / 300 Then btimer.Enabled = False
    End Sub

    Public Sub ontimercompstrength(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)
        timertime = timertime + 1
        If timertime * 3 >= totaltime * 24 * 3600 / 300 Then ctimer.Enabled = False
    End Sub

    Public Sub ondelaytimer(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)
        timerdelay = timerdelay + 1
        If timerdelay >= 5 Then delaytimer.Enabled = False
    End Sub

End Class
