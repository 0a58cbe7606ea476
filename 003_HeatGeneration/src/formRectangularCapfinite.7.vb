''' <summary>
''' The rectangular bent cap analysis: the run of the construction stages (as in the T-shaped cap),
''' the chloride, strength and thermal-stress parts, and the result charts and exports (as in the
''' footing on soil, whose concrete nodes also run from row 2 and column 1). The concrete lies in
''' rows 2 to M - 1 and columns 1 to N - 1; row 1 is the top blanket, row M the bottom form and
''' column N the side form.
''' </summary>
Partial Public Class formRectangularCapfinite
    Inherits System.Windows.Forms.Form

#Region "Background calculation"
    ''' <summary>
    ''' Runs the whole analysis on the background worker in a fixed order. The temperature stages
    ''' share the step counter time and fill T. Strength reads T, and the thermal-stress part reads
    ''' the strengths that calcstrength wrote. Moving a stage earlier would leave the arrays it
    ''' reads unfilled.
    ''' </summary>
    Private Sub backgroundcalculator_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        ' Resets the stage flags, builds the arrays and sets the first coefficients; it has to run
        ' before any stage, because every stage reads these arrays.
        firstinitialization()
        ' Splits the total time into the hours of each stage; each stage below turns its hours
        ' into a number of steps.
        assignruntimesforconstructionstages()
        calcfinitebeforeblankets()
        calcfinitewithblanketsontop()
        calcfiniteafterformremoval()
        ' Only one of these two side stages runs, chosen by hasblanket.
        If hasblanket = True Then calcfinitewithcureblanketonside()
        If hasblanket = False Then calcfinitewithoutcureblanketonside()
        ' Chloride diffusion reads none of the temperature arrays; it uses the yearly environment
        ' temperatures and the corrosion inputs.
        calculatechloridedata()
        ' Strength follows all temperature stages because it reads the stored history.
        calcstrength()
        ' calcthermalstresses can set performthermalstressanalysis to False itself, and the
        ' completion handler then hides the cracking chart.
        If performthermalstressanalysis Then calcthermalstresses()
        ' Raises the stop flags after the last stage so the progress display and the input check
        ' stop waiting.
        finishcalculations()
    End Sub

    ''' <summary>
    ''' Puts the flags and surface roughness into their state before the blanket goes on. The array
    ''' routines then run in order: constants, sizing, constant arrays, single variables, initial
    ''' values, then properties and the first coefficient set.
    ''' </summary>
    Sub firstinitialization()
        ' time is the number of the next step. Every stage adds one to it after each step, so the
        ' stages continue one numbering and can compute chart slots from it.
        time = 1
        formbeenremoved = False
        blanketon = False
        cureblanketontop = False
        toproughness = 1.52
        sideroughness = 1
        bottomroughness = 1
        issurfacerough = False
        ' assignconstants runs before redimarrays, and redimarrays runs before constantarrays and
        ' initializearrays, which fill those arrays.
        assignconstants()
        redimarrays()
        constantarrays()
        singlevariables()
        ' Ambient starts at Ts; the cure-blanket stage later writes the same Ts into the side-form
        ' column and the bottom-form row.
        Tinf(0) = Ts
        initializearrays()
        calckandCp()
        initializeap1()
    End Sub

    ''' <summary>
    ''' Stage lengths come from three cases. Example with totaltime 3 days (72 h), timeform 24 and
    ''' blanketcuretime 6, without special cure: 6 h before the blanket, 18 h to removal, 48 h after
    ''' removal and none with a side blanket. With special cure and timedelay 4, the 48 h becomes 4
    ''' h after removal and 44 h with the side blanket.
    ''' </summary>
    Sub assignruntimesforconstructionstages()
        ' Stage lengths in hours; totaltime is in days.
        If timeform < totaltime * 24 And specialcure = False Then
            ' Normal cure with forms removed before the end: the time after removal takes the
            ' rest, and the side-blanket stage gets nothing.
            beforeblanket = blanketcuretime
            beforeremoval = timeform - blanketcuretime
            afterremoval = totaltime * 24 - timeform
            afterblanket = 0
        ElseIf specialcure = True Then
            ' Special cure is tested even when timeform is not below the end. If timeform plus
            ' timedelay exceeds the total, afterblanket is negative and the side-blanket loop then
            ' runs no steps.
            beforeblanket = blanketcuretime
            beforeremoval = timeform - blanketcuretime
            afterremoval = timedelay
            afterblanket = totaltime * 24 - timeform - timedelay
        Else
            ' The forms stay on to the end, so everything after blanketcuretime counts as form
            ' time and the later stages get zero hours.
            beforeblanket = blanketcuretime
            beforeremoval = totaltime * 24 - beforeblanket
            afterremoval = 0
            afterblanket = 0
        End If
    End Sub

    ''' <summary>
    ''' The first stage has the top open. Its step count is the stage seconds divided by deltat and
    ''' truncated; 6 h at deltat 300 gives 72 steps.
    ''' </summary>
    Sub calcfinitebeforeblankets()
        Dim I As Long
        toproughness = 1.52
        sideroughness = 1
        bottomroughness = 1
        ' Each step recomputes the properties, then the conduction coefficients (a0 between
        ' columns, a1 between rows), ap, the boundary terms, the heat q, and last the
        ' temperatures. The temperatures depend on all of the others.
        For I = 1 To Decimal.Truncate((beforeblanket * 3600) / deltat)
            calckandCp()
            calca0()
            calca1()
            calcap()
            calcteetc()
            calcqbeforeblanket()
            calctempbeforeblanket()
            time = time + 1
            singlevariables()
        Next
        ' The step number of the last step before the blanket; time has already moved one past it.
        timetoblanketontop = time - 1
        ' Converts that step number into a slot of T, taking one stored slot per numtimes steps;
        ' 72 steps with numtimes 1 gives slot 72.
        timechartblanketontop = (time - 1) / numtimes
    End Sub

    ''' <summary>
    ''' Second stage: the top blanket is on, the forms are still in place, and the step count comes
    ''' from beforeremoval.
    ''' </summary>
    Sub calcfinitewithblanketsontop()
        ' Either plastic-sheet option makes the top surface smooth (roughness 1); otherwise it
        ' stays at 1.52.
        If formtoc.frmconstructioninputs.chkfootblackplastic.Checked = True Or formtoc.frmconstructioninputs.chkfootclear.Checked = True Then
            toproughness = 1
        Else
            toproughness = 1.52
        End If
        ' Tells the heat and temperature routines for this stage to use the top cure blanket.
        cureblanketontop = True
        Dim I As Long
        ' Runs the same step sequence as before the blanket, but with the after-blanket heat and
        ' temperature routines.
        For I = 1 To Decimal.Truncate((beforeremoval * 3600) / deltat)
            calckandCp()
            calca0()
            calca1()
            calcap()
            calcteetc()
            calcqafterblanket()
            calctempafterblanket()
            time = time + 1
            singlevariables()
        Next
        ' timetoremoval is the step number at which the forms come off. The post-removal store
        ' counts its slots from this number.
        timetoremoval = time - 1
        ' The chart slot at removal, at one slot per numtimes steps. calcfiniteafterformremoval's
        ' slot formula repeats this value as timetoremoval / numtimes.
        timechart = (time - 1) / numtimes
        ' From here on the form is treated as removed, until the side-blanket stage clears the
        ' flag again.
        formbeenremoved = True
        ' Every later stage counts its steps with afterform.
        deltat = afterform
    End Sub

    ''' <summary>
    ''' Third stage: forms off. All three surfaces become rough (1.52) and steel-form and
    ''' form-conduction paths are switched off.
    ''' </summary>
    Sub calcfiniteafterformremoval()
        issurfacerough = True
        toproughness = 1.52
        sideroughness = 1.52
        bottomroughness = 1.52
        steelformsonside = False
        steelformsonbottom = False
        usewidthform = False
        usebottomform = False
        ' The constant arrays and ap1 are rebuilt after the surface settings change, so the
        ' following steps use the new surfaces.
        constantarrays()
        initializeap1()
        ' afterremoval is zero when the forms stay to the end. The loop is skipped, but
        ' timeblanket and timechart2 are still set.
        If Not (afterremoval = 0) Then
            Dim I As Long
            For I = 1 To Decimal.Truncate((afterremoval * 3600) / deltat)
                calckandCp()
                calca0()
                calca1()
                calcap()
                calcteetc()
                calcqafterformremoval()
                calctempafterformremoval()
                time = time + 1
                singlevariables()
            Next
        End If
        ' The step number of the last post-removal step; the side-blanket store counts its slots
        ' from here.
        timeblanket = time - 1
        ' The slot reached at timeblanket: slots up to removal at numtimes steps each, plus
        ' post-removal slots at numtimesform steps each. Example: removal at step 288 with
        ' numtimes 1, and timeblanket 336 with numtimesform 2, gives 288 + 24 = 312.
        timechart2 = timetoremoval / numtimes + ((timeblanket - timetoremoval) / numtimesform)
        blanketon = True
    End Sub

    ''' <summary>
    ''' The cure blanket takes the side and bottom form slots, so the form conduction models it.
    ''' </summary>
    Sub calcfinitewithcureblanketonside()
        ' The blanket is modelled as a form on the side and bottom. The form-conduction switches
        ' are set again, and formbeenremoved is cleared so the form path is used.
        usewidthform = True
        usebottomform = True
        formbeenremoved = False
        issurfacerough = False
        ' The form thickness and thermal properties (k, density, cp) are replaced by the blanket's
        ' on both faces.
        formsidethick = blanketthick
        ksideform = blanketk
        rowsideform = blanketrow
        cpsideform = blanketcp
        formbottomthick = blanketthick
        kbottomform = blanketk
        rowbottomform = blanketrow
        cpbottomform = blanketcp
        ' All exposed surfaces, the top included, take the absorptivity and emissivity values for
        ' after the concrete.
        alphasideform = afterconcabs
        emmform = afterconcemm
        topblanketabs = afterconcabs
        topblanketemm = afterconcemm
        alphabottomform = afterconcabs
        emmbottomform = afterconcemm
        ' A plastic sheet left on the sides after removal keeps the surfaces smooth (1); without
        ' it they stay rough (1.52).
        If plasitconsidesafterremoval = True Then
            toproughness = 1
            sideroughness = 1
            bottomroughness = 1
        Else
            toproughness = 1.52
            sideroughness = 1.52
            bottomroughness = 1.52
        End If
        ' This stage steps with blankettimestep, so its step count is computed with that step
        ' rather than with afterform.
        deltat = blankettimestep
        Dim i, j As Integer
        Dim q As Int64
        ' Resets the side-form column N to Ts over all rows; it now stands for the blanket layer
        ' instead of the removed form.
        For j = 1 To M
            oldT(j, N) = Ts
        Next
        ' Does the same for the bottom-form row M across all columns.
        For i = 1 To N
            oldT(M, i) = Ts
        Next
        ' The coefficients are rebuilt after the properties and boundary temperatures change.
        constantarrays()
        initializeap1()
        ' afterblanket is non-zero only with special cure, so without it this stage runs no steps.
        If afterblanket <> 0 Then
            ' Fix truncates the step count toward zero; 44 h at a 300 s step gives 528 steps, and
            ' a negative afterblanket gives an empty loop.
            For q = 1 To CLng(Fix(CDec(afterblanket * 3600.0# / deltat)))
                calckandCp()
                calca0()
                calca1()
                calcap()
                calcteetc()
                calcqafterblanket()
                ' Uses the temperature routine that also updates column N, where the blanket now
                ' lies.
                calctempwithsideblanket()
                time = time + 1
                singlevariables()
            Next
        End If
    End Sub

    ''' <summary>
    ''' The other ending after removal: no side blanket, the exposed concrete takes its
    ''' after-concrete absorptivity and emissivity, and the forms stay off.
    ''' </summary>
    Sub calcfinitewithoutcureblanketonside()
        ' Here the concrete's own absorptivity and emissivity change, not the form's values as in
        ' the blanket stage.
        alphaconc = afterconcabs
        emmconc = afterconcemm
        usewidthform = False
        usebottomform = False
        ' Plastic sheets keep the faces smooth and turn off the rough-surface flag; otherwise all
        ' faces stay rough.
        If plasitconsidesafterremoval = True Then
            issurfacerough = False
            toproughness = 1
            sideroughness = 1
            bottomroughness = 1
        Else
            issurfacerough = True
            toproughness = 1.52
            sideroughness = 1.52
            bottomroughness = 1.52
        End If
        ' The coefficients are rebuilt after the surface changes, as in the other stages.
        constantarrays()
        initializeap1()
        ' Unlike the blanket stage, deltat is not changed, so the step count uses afterform, set
        ' at form removal.
        If afterblanket <> 0 Then
            Dim q As Int64
            ' Each step uses the post-removal heat and temperature routines, so slots continue
            ' from timetoremoval at numtimesform steps apiece.
            For q = 1 To CLng(Fix(CDec(afterblanket * 3600.0# / deltat)))
                calckandCp()
                calca0()
                calca1()
                calcap()
                calcteetc()
                calcqafterformremoval()
                calctempafterformremoval()
                time = time + 1
                singlevariables()
            Next
        End If
    End Sub

    ''' <summary>
    ''' The update is explicit. Each new temperature is (the sum of neighbour temperature times
    ''' shared coefficient, plus q, plus (ap minus those coefficients) times the old temperature)
    ''' divided by ap1, and it reads only oldT. Here j runs to N - 1 only, so column N keeps
    ''' whatever newT held before.
    ''' </summary>
    Sub calctempafterformremoval()
        Dim i, j As Integer
        ' The sweep reads neighbours at i - 1, i + 1, j - 1 and j + 1, so index 0 and the row and
        ' column past the grid must exist in the arrays.
        For i = 1 To M
            For j = 1 To N - 1
                newT(i, j) = (oldT(i, j - 1) * a0(i, j - 1) + oldT(i, j + 1) * a0(i, j) + oldT(i - 1, j) * a1(i - 1, j) + oldT(i + 1, j) * a1(i, j) + q(i, j) + (ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j)) * oldT(i, j)) / ap1(i, j)
            Next
        Next
        ' With the dolphin option the bottom row is held at the water temperature after every
        ' step, whatever the update gave it.
        If formtoc.frmrectangularcap.chkdolphin.Checked = True Then
            For j = 1 To N
                newT(M, j) = watertemp
            Next
        End If
        ' oldT is overwritten only after the whole sweep. Copying inside the sweep would let later
        ' nodes read values from the new step.
        For i = 1 To M
            For j = 1 To N
                oldT(i, j) = newT(i, j)
            Next
        Next
        ' Slots continue from timechart, one per numtimesform steps after removal.
        If (time - timetoremoval) / numtimesform = Convert.ToDouble(Decimal.Truncate((time - timetoremoval) / numtimesform)) Then
            ' One slot is stored for each numtimesform steps after removal. Example: timechart
            ' 288, numtimesform 2 and time 300 give slot 288 + 6 = 294, and odd offsets store
            ' nothing.
            For i = 1 To M
                For j = 1 To N
                    T(i, j, timechart + ((time - timetoremoval) / numtimesform)) = newT(i, j)
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' The same explicit update, but j runs up to N, so the blanket column at the side is computed
    ''' as part of the grid.
    ''' </summary>
    Sub calctempwithsideblanket()
        Dim i, j As Integer
        For i = 1 To M
            ' Column N is included here, which reads index N + 1 through oldT(i, j + 1); the
            ' arrays must reach past N.
            For j = 1 To N
                newT(i, j) = (oldT(i, j - 1) * a0(i, j - 1) + oldT(i, j + 1) * a0(i, j) + oldT(i - 1, j) * a1(i - 1, j) + oldT(i + 1, j) * a1(i, j) + q(i, j) + (ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j)) * oldT(i, j)) / ap1(i, j)
            Next
        Next
        ' As after removal, the dolphin option fixes the bottom row at the water temperature after
        ' each update.
        If formtoc.frmrectangularcap.chkdolphin.Checked = True Then
            For j = 1 To N
                newT(M, j) = watertemp
            Next
        End If
        For i = 1 To M
            For j = 1 To N
                oldT(i, j) = newT(i, j)
            Next
        Next
        ' Slots continue from timechart2, one per numtimesblanket steps since timeblanket.
        If (time - timeblanket) / numtimesblanket = Convert.ToDouble(Decimal.Truncate((time - timeblanket) / numtimesblanket)) Then
            ' Slots continue from timechart2 at one per numtimesblanket steps since timeblanket;
            ' with timechart2 312 and numtimesblanket 1, step timeblanket + 5 goes to slot 317.
            For i = 1 To M
                For j = 1 To N
                    T(i, j, timechart2 + ((time - timeblanket) / numtimesblanket)) = newT(i, j)
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Ends the run. The flags tell the progress display and the input-check form that the
    ''' calculation is done.
    ''' </summary>
    Sub finishcalculations()
        stopprogressbar = True
        formtoc.frminputcheck.stopcalculating = True
        ' CancelAsync only marks the worker as asked to stop. The work ends because DoWork returns
        ' right after this call.
        backgroundCalculator.CancelAsync()
    End Sub
#End Region

#Region "Chloride, strength, thermal stresses and results"
    ''' <summary>
    ''' Runs the 2-D chloride diffusion over the life-cycle time, then finds when the concentration
    ''' at the steel depth passes the threshold and adds the propagation period.
    ''' </summary>
    Private Sub calculatechloridedata()
        Dim calcs As New generalcalcs
        Dim refvalue As Double = 20
        Dim gridlength As Integer = 200
        Dim diffusion As New diffusion2D
        Dim cover As Integer
        ' The cover passed on is in millimetres. In English units inches are multiplied by 25.4
        ' and rounded, so 2 in becomes 51 mm.
        If formtoc.frmGeneral.unittype = 1 Then
            cover = CInt(CDbl(formtoc.frmcorrosioninputs.nudsteelcover.Value) * 25.4)
        Else
            cover = CInt(formtoc.frmcorrosioninputs.nudsteelcover.Value)
        End If
        ' The start day of the diffusion is the day of the year of the date selected on the
        ' general form.
        startdate = formtoc.frmGeneral.MonthCalendar1.SelectionStart.DayOfYear
        Clthreshhold = CDbl(formtoc.frmcorrosioninputs.nudtopClthresshold.Value)
        changelabel = True
        calculationlabel = "Calculating Chloride Diffusion"
        ' The diffusion uses the top-mat inputs (nudtopm and nudtopD scaled by 1e-13), the yearly
        ' environment temperatures and a 200-unit grid. It gets the worker so it can report
        ' progress.
        diffusion.calc2Ddiffusion(CDbl(formtoc.frmGeneral.nudlifecycletime.Value), gridlength, cover, CDbl(formtoc.frmcorrosioninputs.nudtopm.Value), CDbl(formtoc.frmcorrosioninputs.nudtopD.Value) * 1.0E-13, 28, 0, formtoc.frmenvironment.Tyearconc, refvalue, startdate, backgroundCalculator)
        Conc2D = diffusion.Conc
        depthx = diffusion.depthnodex
        depthy = diffusion.depthnodey
        ' The first dimension of Conc is time and the second is depth; the upper bounds give the
        ' node and step counts used below.
        conclength = diffusion.Conc.GetUpperBound(1)
        conctimesteps = diffusion.Conc.GetUpperBound(0)
        ' Time steps per year, truncated; 5000 steps over 50 years gives 100.
        animationsteps = Decimal.Truncate(conctimesteps / formtoc.frmGeneral.nudlifecycletime.Value)
        ' Node spacing is the grid length divided by the number of gaps, truncated; 101 nodes give
        ' 200 / 100 = 2.
        nodespacing = Decimal.Truncate(gridlength / (conclength - 1))
        ' concatsteel reads the concentration at the cover depth with this spacing and sets
        ' steelCl and timetocorrosioninitiation, which the chart and results list use.
        diffusion.concatsteel(Conc2D, cover, nodespacing, depthx, depthy, Clthreshhold)
        steelCl = diffusion.steelCl
        timetocorrosioninitiation = diffusion.timetocorrosioninitiation
        diffusion.calcmaxchloride(Conc2D)
        Dim epoxy As Boolean
        ' Only the exact text "Epoxy Coated Steel" selects the epoxy propagation period.
        If formtoc.frmcorrosioninputs.cbotypetopmatsteel.Text = "Epoxy Coated Steel" Then
            epoxy = True
        Else
            epoxy = False
        End If
        ' Time to damage is the initiation time plus the propagation period for the chosen steel.
        timetocorrosiondamage = timetocorrosioninitiation + calcs.getpropogationperiod(False, epoxy)
    End Sub

    ''' <summary>
    ''' Fills maturity for every concrete node and step, and strength where the chosen method has
    ''' its constants. The thermal-stress part reads compressstrength.
    ''' </summary>
    Private Sub calcstrength()
        If formtoc.frmmechanicalproperties.radnursesaul.Checked Then
            nursesaul()
            ' With Nurse-Saul, strength is computed only when both a and b are non-zero; otherwise
            ' compressstrength keeps its earlier contents.
            If Not formtoc.frmmechanicalproperties.a = 0 And Not formtoc.frmmechanicalproperties.b = 0 Then
                compressivestrength()
            End If
        Else
            ' The equivalent-age path computes maturity and strength in one pass.
            equivage()
        End If
    End Sub

    ''' <summary>
    ''' All arrays are on the 5-minute grid, totaltime * 24 * 12 steps (3 days give 864). Stress is
    ''' computed once per stepspercalculated steps, every 30 minutes with 6.
    ''' </summary>
    Private Sub calcthermalstresses()
        ' creepstepspercalculated equals stepspercalculated here, so the conversions below between
        ' stress blocks and creep steps leave the counts unchanged.
        Dim stepspercalculated As Integer = 6
        Dim creepstepspercalculated As Integer = 6
        Dim stresses As New Rectcolstresses
        ' The third dimension is the 5-minute step and the second reaches N + 1, matching what the
        ' stress and tensile routines write.
        Dim Emodulusdist(M, N + 1, totaltime * 24 * 12) As Double
        Dim ftensiledist(M, N + 1, totaltime * 24 * 12) As Double
        Dim principalstress(M, N + 1, totaltime * 24 * 12) As Double
        ReDim stresstostrength(M, N + 1, totaltime * 24 * 12)
        ReDim crackingrisk(totaltime * 24 * 12)
        Dim starttime As Integer
        Dim CTE As Double
        ' In English units the coefficient per °F is multiplied by 1.8 to give it per °C; both
        ' cases scale micro-units by 1e-6.
        If formtoc.frmGeneral.unittype = 1 Then
            CTE = CDbl(formtoc.frmmaterialinputs.nudCTE.Value) * 0.000001 * 1.8
        Else
            CTE = CDbl(formtoc.frmmaterialinputs.nudCTE.Value) * 0.000001
        End If
        ' calctimetostartstress returns a block number, and multiplying by stepspercalculated
        ' turns it into a 5-minute step; block 5 becomes step 30, or 2.5 h.
        starttime = calctimetostartstress(CInt(M - 1), CInt(N), totaltime * 24 * 12, fcult, taus, betas, stepspercalculated) * stepspercalculated
        ' If the concrete is not hard enough to take stress before the end, the whole stress part
        ' is skipped.
        If Not totaltime * 24 * 12 < starttime Then
            Emodulusdist = calcmodulusdistribution(CInt(M - 1), CInt(N), totaltime * 24 * 12, CDbl(formtoc.frmmechanicalproperties.nudEmodcoeff.Value), CDbl(formtoc.frmmechanicalproperties.nudEmodexp.Value), fcult, taus, betas)
            changelabel = True
            calculationlabel = "Calculating Elastic Stress"
            ElasticStress = stresses.calcthermalstresses(x, y, nodesizex, nodesizey, CTE, poisson, Emodulusdist, totaltime * 24 * 12, T, CInt(M), CInt(N), starttime, stepspercalculated, True, False, 4)
            changelabel = True
            calculationlabel = "Calculating Creep Stress"
            ' The start block is converted from stress blocks to creep steps; with both counts 6
            ' it keeps its value.
            calcLLMcreep(Emodulusdist, CInt(starttime / stepspercalculated * creepstepspercalculated), poisson, stepspercalculated, creepstepspercalculated)
            ftensiledist = calcftensiledistribution(CInt(M), CInt(N + 1), totaltime * 24 * 12, CDbl(formtoc.frmmechanicalproperties.nudftcoeff.Value), CDbl(formtoc.frmmechanicalproperties.nudftexp.Value), fcult, taus, betas)
            ' Principal stresses and their ratio to tensile strength come from the footing-on-soil
            ' form's routines, with the creep stresses as input.
            principalstress = formrectfootsoilfinite.calcprinciplestresses(CInt(M - 1), CInt(N), CInt(totaltime * 24 * 12 / stepspercalculated * creepstepspercalculated), CreepStress)
            stresstostrength = formrectfootsoilfinite.calcstresstostrengthratio(CInt(M - 1), CInt(N), CInt(totaltime * 24 * 12 / stepspercalculated * creepstepspercalculated), ftensiledist, principalstress)
            ' The risk is taken over rows 2 to M - 3 and columns 1 to N - 3, because
            ' getcrackingrisk trims one more row and column from the sizes it gets.
            getcrackingrisk(CInt(M - 1), CInt(N - 1), CInt(totaltime * 24 * 12 / stepspercalculated * creepstepspercalculated))
        Else
            ' Clearing the flag makes the completion handler hide the cracking chart and the
            ' results list leave out the cracking section.
            performthermalstressanalysis = False
        End If
    End Sub

    ''' <summary>
    ''' Fills the Poisson history of the concrete nodes at one step from alpha.
    ''' </summary>
    Public Sub calcpoissonratio(ByVal timestep As Integer)
        Dim j, i As Integer
        For j = 2 To M - 1
            For i = 1 To N - 1
                ' At alpha 0 this gives 0.5. At alpha 1 it gives about 0.18 + 0.5·e^-10, close to
                ' 0.18.
                poisson(j, i, timestep) = 0.18 * Math.Sin(3.1415 * alpha(j, i) / 2) + 0.5 * Math.Exp(-10 * alpha(j, i))
            Next
        Next
    End Sub

    ''' <summary>
    ''' For each concrete node it builds the strain increments, copies that node's Poisson history
    ''' into a 1-D array, and runs the creep model once per stress component (0 and 1 normal, 2
    ''' shear). The result goes into CreepStress.
    ''' </summary>
    Public Sub calcLLMcreep(ByVal Emodulustemp As Double(,,), ByVal timetostartstress As Integer, ByVal poisson As Double(,,), ByVal stepspercalculated As Integer, ByVal creepstepspercalculated As Integer)
        Dim creep As New LLMcreep
        Dim llmstress() As Double
        Dim elasticstrain(totaltime * 24 * 12 / stepspercalculated, 3) As Double
        Dim j, i, tstep, substep, tn As Integer
        ' The Poisson history is copied per node because the creep routine takes one series rather
        ' than the 3-D array.
        Dim poissontemp(totaltime * 12 * 24) As Double
        ' CreepStress is re-created on each run, so stresses from an earlier analysis do not
        ' remain.
        ReDim CreepStress(M - 1, N - 1, totaltime * 12 * 24, 2)
        Dim direction As Integer
        For j = 2 To M - 1
            For i = 1 To N - 1
                elasticstrain = calcelasticstrain(j, i, totaltime * 12 * 24, ElasticStress, Emodulustemp, poisson, stepspercalculated, creepstepspercalculated)
                ' Percent of nodes done. With M 12 and N 11 (100 nodes) the first node reports 0
                ' and the last reports 99.
                backgroundCalculator.ReportProgress(CInt(((j - 2) * (N - 1) + i - 1) / ((M - 2) * (N - 1)) * 100))
                For tn = 1 To totaltime * 12 * 24
                    poissontemp(tn) = poisson(j, i, tn)
                Next
                ' Direction 2 uses the shear strain computed with the shear modulus in
                ' calcelasticstrain.
                For direction = 0 To 2
                    llmstress = creep.calcLLMcreepstresses(elasticstrain, direction, T, j, i, Emodulustemp, CInt(totaltime * 12 * 24 / stepspercalculated * creepstepspercalculated), maturity, timetostartstress, Ww, Wc, fine, coarse, formtoc.frmmaterialinputs.cbocementtype.Text, creepstepspercalculated, stepspercalculated, CDbl(formtoc.frmmechanicalproperties.nuddeltat0.Value), CDbl(formtoc.frmmechanicalproperties.nuddeltat1.Value), CDbl(formtoc.frmmechanicalproperties.nuda1min.Value) * 1.0E-12, CDbl(formtoc.frmmechanicalproperties.nuda1max.Value) * 1.0E-12, CDbl(formtoc.frmmechanicalproperties.nudta1.Value), CDbl(formtoc.frmmechanicalproperties.nudna1.Value), CDbl(formtoc.frmmechanicalproperties.nuda2min.Value) * 1.0E-12, CDbl(formtoc.frmmechanicalproperties.nuda2max.Value) * 1.0E-12, CDbl(formtoc.frmmechanicalproperties.nudta2.Value), CDbl(formtoc.frmmechanicalproperties.nudna2.Value), CDbl(formtoc.frmmechanicalproperties.nudtempadjfactor.Value), poissontemp)
                    ' stepspercalculated / creepstepspercalculated is 1 here, so each creep step
                    ' receives its value once.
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
    ''' Elastic modulus at each concrete node and step is coefficient × (strength in psi)^exponent ×
    ''' (density in lb/ft³)^1.5, converted from psi to Pa. It is called with M - 1 and N, so it
    ''' covers rows 2 to M - 1 and columns 1 to N - 1.
    ''' </summary>
    Private Function calcmodulusdistribution(numrows As Integer, numcols As Integer, numtimesteps As Integer, Emodcoeff As Double, Emodexp As Double, fcompultimate As Double, taus As Double, betas As Double) As Double(,,)
        Dim Elastictemp(,,) As Double = New Double(numrows, numcols, numtimesteps) {}
        ' Converts the density from kg/m³ to lb/ft³; 2400 kg/m³ gives about 149.8.
        Dim convertedrowconc As Double = rowconc * 0.06242796
        Dim fct As Double
        For k As Integer = 1 To numtimesteps
            For i = 2 To numrows
                For j = 1 To numcols - 1
                    If k > totaltime * 12 * 24 Then
                        Elastictemp(i, j, k) = Elastictemp(i, j, totaltime * 12 * 24 / 3)
                    Else
                        ' compressstrength is kept in MPa, so 145.038 turns it into psi for the
                        ' formula.
                        fct = compressstrength(i, j, k) * 145.038
                        ' Example: coefficient 33, exponent 0.5, 4000 psi and 149.8 lb/ft³ give
                        ' about 33 × 63.2 × 1834 ≈ 3.83e6 psi, or about 2.64e10 Pa.
                        Elastictemp(i, j, k) = Emodcoeff * (fct) ^ Emodexp * (convertedrowconc) ^ 1.5 * 6894.757293
                    End If
                Next
            Next
        Next
        Return Elastictemp
    End Function

    ''' <summary>
    ''' Tensile strength is coefficient × (strength in psi)^exponent, left in psi. The call passes M
    ''' and N + 1, so it covers rows 2 to M and columns 1 to N.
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
                        ' Same MPa-to-psi conversion as the modulus.
                        fct = compressstrength(i, j, k) * 145.038
                        ' Example: coefficient 6.7, exponent 0.5 and 4000 psi give about 424 psi.
                        ftensiletemp(i, j, k) = ftencoeff * (fct) ^ ftenexp
                    End If
                Next
            Next
        Next
        Return ftensiletemp
    End Function

    ''' <summary>
    ''' crackingrisk(k) ends as the largest stress-to-strength ratio at step k, and
    ''' highestcrackingrisk as the largest over all steps. When every ratio is zero or below, both
    ''' stay 0.
    ''' </summary>
    Private Sub getcrackingrisk(numrows As Integer, numcols As Integer, numtimesteps As Integer)
        Dim localprincipletostrength As Double
        highestcrackingrisk = 0
        For k As Integer = 1 To numtimesteps
            localprincipletostrength = 0
            crackingrisk(k) = 0
            ' Loops stop one short of the sizes passed in, so the outer rows and columns of that
            ' range are left out.
            For i = 2 To numrows - 1
                For j = 1 To numcols - 1
                    If stresstostrength(i, j, k) > localprincipletostrength Then
                        localprincipletostrength = stresstostrength(i, j, k)
                        crackingrisk(k) = localprincipletostrength
                        ' The overall maximum only changes when a step's running maximum changes.
                        If localprincipletostrength > highestcrackingrisk Then highestcrackingrisk = localprincipletostrength
                    End If
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Turns one node's elastic stresses into strain for each stress block. Each block's strain is
    ''' split evenly over creepstepspercalculated creep steps, the form calcLLMcreep passes on.
    ''' </summary>
    Private Function calcelasticstrain(i As Integer, j As Integer, numtimesteps As Integer, ElasticStress(,,,) As Double, Emodulus(,,) As Double, poisson(,,) As Double, stepspercalculated As Integer, creepstepspercalculated As Integer) As Double(,)
        Dim Elasticstraintemp(3) As Double
        Dim StressTemp(3) As Double
        Dim TotalStrain(numtimesteps, 3) As Double
        Dim E As Double
        Elasticstraintemp(0) = 0
        Elasticstraintemp(1) = 0
        Elasticstraintemp(2) = 0
        ' k counts stress blocks; the material values are read at step k * stepspercalculated, the
        ' step the block stands for.
        For k As Integer = 1 To numtimesteps / stepspercalculated
            StressTemp(0) = Elasticstraintemp(0)
            StressTemp(1) = Elasticstraintemp(1)
            StressTemp(2) = Elasticstraintemp(2)
            ' The modulus is in Pa, and multiplying by 0.000145 turns it into psi.
            E = Emodulus(i, j, k * stepspercalculated) * 0.0001450377377
            ' Row 2 is the top concrete row. There the x strain uses only its own stress, and at
            ' the top corner (j = N - 1) it is set to zero.
            If i = 2 Then
                Elasticstraintemp(0) = (ElasticStress(i, j, k, 0) - poisson(i, j, k * stepspercalculated) ^ 2 * ElasticStress(i, j, k, 0)) / E
                If j = N - 1 Then Elasticstraintemp(0) = 0
            Else
                Elasticstraintemp(0) = ((ElasticStress(i, j, k, 0) - poisson(i, j, k * stepspercalculated) * ElasticStress(i, j, k, 1)) - poisson(i, j, k * stepspercalculated) ^ 2 * (ElasticStress(i, j, k, 0) + ElasticStress(i, j, k, 1))) / E
            End If
            ' Column N - 1 is the last concrete column. There the y strain uses only its own
            ' stress, and at the top corner it is zero.
            If j = N - 1 Then
                Elasticstraintemp(1) = (ElasticStress(i, j, k, 1) - poisson(i, j, k * stepspercalculated) ^ 2 * ElasticStress(i, j, k, 1)) / E
                If i = 2 Then Elasticstraintemp(1) = 0
            Else
                Elasticstraintemp(1) = ((ElasticStress(i, j, k, 1) - poisson(i, j, k * stepspercalculated) * ElasticStress(i, j, k, 0)) - poisson(i, j, k * stepspercalculated) ^ 2 * (ElasticStress(i, j, k, 0) + ElasticStress(i, j, k, 1))) / E
            End If
            ' The shear modulus is E / (2(1 + ν)), in psi; the shear strain is the shear stress
            ' divided by it.
            E = Emodulus(i, j, k * stepspercalculated) / (2 * (1 + poisson(i, j, k * stepspercalculated))) * 0.0001450377377
            If i = 2 Or j = 2 Then
                Elasticstraintemp(2) = 0
            Else
                Elasticstraintemp(2) = ElasticStress(i, j, k, 2) / E
            End If
            ' Example: a block strain of 60e-6 with 6 creep steps gives 10e-6 in each; block 3
            ' fills entries 13 to 18.
            For m As Integer = 1 To creepstepspercalculated
                TotalStrain((k - 1) * creepstepspercalculated + m, 0) = Elasticstraintemp(0) / creepstepspercalculated
                TotalStrain((k - 1) * creepstepspercalculated + m, 1) = Elasticstraintemp(1) / creepstepspercalculated
                TotalStrain((k - 1) * creepstepspercalculated + m, 2) = Elasticstraintemp(2) / creepstepspercalculated
            Next
        Next
        Return TotalStrain
    End Function

    ''' <summary>
    ''' Finds the first stress block after the last one in which any concrete node is below 80 psi.
    ''' The caller multiplies the result by stepspercalculated.
    ''' </summary>
    Private Function calctimetostartstress(numrows As Integer, numcols As Integer, numtimesteps As Integer, fcompultimate As Double, taus As Double, betas As Double, stepspercalculated As Integer) As Integer
        Dim fct As Double
        Dim convertedrowconc As Double = rowconc * 0.06242796
        Dim i, j, k As Integer
        Dim stress As Boolean
        Dim startstress As Double
        ' Blocks are checked every stepspercalculated steps, using the same steps as the stress
        ' calculation.
        For k = 1 To numtimesteps / stepspercalculated
            For i = 2 To numrows
                For j = 1 To numcols - 1
                    fct = compressstrength(i, j, k * stepspercalculated) * 145.038
                    ' A single node under 80 psi marks the whole block as not ready.
                    If fct < 80 Then stress = False
                Next
            Next
            ' stress starts False, so block 1 always counts as not ready and the smallest result
            ' is 2. If the last block is not ready, the result passes the end and the caller skips
            ' the stress part; 144 blocks give 145 × 6 = 870 > 864.
            If stress = False Then startstress = k + 1
            ' The flag is set again after each block, so each later block is judged only on its
            ' own nodes.
            stress = True
        Next
        Return startstress
    End Function

    ''' <summary>
    ''' Fills the result charts and list after the worker ends and turns the buttons on.
    ''' </summary>
    Sub backgroundCalculator_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        showdata()
        loadthermocouplepoints()
        ' The strength chart is shown only when the equivalent-age constants are all non-zero.
        ' Otherwise a label asks for the strength inputs.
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
        ' For Nurse-Saul, the strength chart needs non-zero a and b, the same condition under
        ' which calcstrength computed strengths.
        If frmmechanicalproperties.a <> 0 And frmmechanicalproperties.b <> 0 Then
            If frmmechanicalproperties.radnursesaul.Checked Then
                Chtfc.Visible = True
                lblentercompstrength.Visible = False
                showcompstrength()
            End If
        End If
        ' The cracking chart and its labels appear only when the stress part ran; this also marks
        ' cracking risk as computed on the general form.
        If performthermalstressanalysis = True Then
            pancrackingrisklabels.Show()
            showcrackingrisk()
            Chtcrack.Show()
            frmGeneral.crackingriskcalculated = True
        Else
            Chtcrack.Hide()
            pancrackingrisklabels.Hide()
        End If
        showmaturity()
        showsteelCl(frmGeneral.nudlifecycletime.Value)
        graphs()
        cmdanimate.Enabled = True
        cmdexportexcel.Enabled = True
        cmdcomparison.Enabled = True
        ' When the input check has focus value 4, the progress form is also hidden.
        If frminputcheck.formfocus = 4 Then
            frmprogress.Hide()
            frmGeneral.showprintbutton = True
        End If
        frmGeneral.showprintbutton = True
        ' Stops the three animation timers and hides the progress indicators.
        atimer.Enabled = False
        btimer.Enabled = False
        ctimer.Enabled = False
        lblcalculating.Visible = False
        prgcalculating.Visible = False
    End Sub

    ''' <summary>
    ''' Adds each 300 s step's temperature term, mapped by unit1 and unit2, times 0.25/3 h (5
    ''' minutes). Each step builds on the step before it, so index 0 holds the starting maturity.
    ''' </summary>
    Sub nursesaul()
        Dim i, j, k As Integer
        For k = 1 To totaltime * 24 * 3600 / 300
            For i = 2 To M - 1
                For j = 1 To N - 1
                    ' 0.25/3 is 1/12 h, the 5-minute step in hours.
                    maturity(i, j, k) = (T(i, j, k) * unit1 + unit2) * 0.25 / 3 + maturity(i, j, k - 1)
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Equivalent age adds, for each 5-minute step, the Arrhenius factor times 1/12 h. It then
    ''' computes strength at each node and step from fcult, taus and betas.
    ''' </summary>
    Sub equivage()
        Dim i, j, k As Integer
        Dim EquivQ, EquivTr As Double
        ' In English units Q and Tr are divided by 1.8 so they match the Celsius-based
        ' temperatures in T.
        If frmGeneral.unittype = 1 Then
            EquivQ = frmmechanicalproperties.equivageQ / 1.8
            EquivTr = frmmechanicalproperties.equivageTr / 1.8
        Else
            EquivQ = frmmechanicalproperties.equivageQ
            EquivTr = frmmechanicalproperties.equivageTr
        End If
        For k = 1 To totaltime * 24 * 3600 / 300
            For i = 2 To M - 1
                For j = 1 To N - 1
                    ' T is in °C and becomes kelvin with 273.15. At T + 273.15 = Tr the factor is
                    ' 1, so each step adds exactly 1/12 h; warmer concrete adds more.
                    maturity(i, j, k) = Math.Exp(-Math.Abs(EquivQ) * (1 / (T(i, j, k) + 273.15) - 1 / EquivTr)) * 0.25 / 3 + maturity(i, j, k - 1)
                    ' The exponential factor is positive, so maturity is above zero from step 1
                    ' on. When the equivalent age equals taus, strength is fcult × e^-1, about
                    ' 0.37 fcult.
                    compressstrength(i, j, k) = fcult * Math.Exp(-(taus / maturity(i, j, k)) ^ betas)
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Strength from the log of maturity: b × log10(maturity) + a, stored in MPa. A maturity of 0
    ''' makes Log10 return negative infinity.
    ''' </summary>
    Sub compressivestrength()
        Dim i, j, k As Integer
        Dim unit As Double
        ' English a and b give psi, so 6.8947/1000 turns the result into MPa, the unit the stress
        ' routines expect.
        If frmGeneral.unittype = 1 Then
            unit = 6.894744825494008 / 1000
        Else
            unit = 1
        End If
        For k = 1 To totaltime * 24 * 3600 / 300
            For i = 2 To M - 1
                For j = 1 To N - 1
                    ' Example: a = -1000, b = 2000 and maturity 1000 give 5000 psi, stored as
                    ' about 34.5 MPa.
                    compressstrength(i, j, k) = (Math.Log10(maturity(i, j, k)) * b + a) * unit
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Starting the animation is ignored while any of the three animation timers runs.
    ''' </summary>
    Private Sub cmdanimate_Click(sender As Object, e As EventArgs) Handles cmdanimate.Click
        ' graphs resets the frame counter to 1 before the delay timer starts.
        If atimer.Enabled = False And btimer.Enabled = False And ctimer.Enabled = False Then
            graphs()
            delaytheanimationbutton()
            CheckForIllegalCrossThreadCalls = False
        End If
    End Sub

    ''' <summary>
    ''' The delay timer ticks every 100 ms and stops itself in ondelaytimer.
    ''' </summary>
    Sub delaytheanimationbutton()
        timerdelay = 1
        delaytimer.Interval = 100
        delaytimer.Enabled = True
    End Sub

    Sub ondelaytimer(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)
        timerdelay = timerdelay + 1
        ' timerdelay starts at 1, so the timer stops after four ticks, about 400 ms.
        If timerdelay >= 5 Then delaytimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Sets the animation frame counter back to its first frame.
    ''' </summary>
    Sub graphs()
        timertime = 1
    End Sub

    ''' <summary>
    ''' Stops all three animation timers at once, the same state the animate button checks.
    ''' </summary>
    Private Sub cmdstop_Click(sender As Object, e As EventArgs) Handles cmdstop.Click
        atimer.Enabled = False
        btimer.Enabled = False
        ctimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Charts the highest and lowest concrete temperature, their difference and the ambient at each
    ''' 300 s step. It also keeps the overall maximum and the largest difference with its time and
    ''' locations, and stores each step's difference in Gradient for the results list and the
    ''' exports.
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
        ' For Fahrenheit, temperatures get ×1.8 + 32, but differences only ×1.8.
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
            ' The first point, at time 0, is the corner node of row 1 and column N.
            .Series(0).Points.AddXY(0, T(1, N, 0) * Celsiustempconv + Farenheittempconv)
            .Series(1).Points.AddXY(0, T(1, N, 0) * Celsiustempconv + Farenheittempconv)
            .Series(2).Points.AddXY(0, 0)
            .Series(3).Points.AddXY(0, Tinf(0) * Celsiustempconv + Farenheittempconv)
        End With
        For k = 1 To totaltime * 24 * 3600 / 300
            For i = 2 To M - 1
                For j = 1 To N - 1
                    ' Only concrete nodes, rows 2 to M - 1 and columns 1 to N - 1, are searched.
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
            ' The overall maximum temperature keeps the x and y location of the node that reached
            ' it.
            If localtemp > maximum Then
                maximum = localtemp
                maxtemplocx = xlocation(tempmaxloc(0), tempmaxloc(1))
                maxtemplocy = ylocation(tempmaxloc(0), tempmaxloc(1))
            End If
            If localtemp2 < minimum Then minimum = localtemp2
            With Chtmaxmin
                ' k / 12 gives hours, since there are 12 steps of 5 minutes per hour.
                .Series(0).Points.AddXY(k / 12, localtemp * Celsiustempconv + Farenheittempconv)
                .Series(1).Points.AddXY(k / 12, localtemp2 * Celsiustempconv + Farenheittempconv)
                .Series(2).Points.AddXY(k / 12, (localtemp - localtemp2) * Celsiustempconv)
                ' The ambient x value k*300/3600 equals k/12, the same hour scale.
                .Series(3).Points.AddXY(k * 300 / 3600, Tinf(k) * Celsiustempconv + Farenheittempconv)
                ' Gradient(k) is each step's spread, in stored units.
                Gradient(k) = localtemp - localtemp2
            End With
            ' The largest spread records its time in hours and the locations of the hottest and
            ' coldest nodes at that step.
            If Math.Abs(localtemp - localtemp2) > maxdiff Then
                maxdiff = Math.Abs(localtemp - localtemp2)
                maximumtime = k * 300 / 3600
                maxloc(0) = xlocation(tempmaxloc(0), tempmaxloc(1))
                maxloc(1) = ylocation(tempmaxloc(0), tempmaxloc(1))
                minloc(0) = xlocation(tempminloc(0), tempminloc(1))
                minloc(1) = ylocation(tempminloc(0), tempminloc(1))
            End If
            ' The step extremes are reset after each step, so every chart point stands for its own
            ' step alone.
            localtemp = -1000
            localtemp2 = 1000
        Next
        With Chtmaxmin
            ' For the one specification named here, eight limit points are added; only their
            ' temperature difference is scaled.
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
                ' The axis maximum is the top temperature rounded down to tens plus 10. Example
                ' 63.4 °C gives 70, or 146.1 °F gives 150.
                .ChartAreas(0).AxisY.Maximum = Decimal.Truncate((maximum * 1.8 + 32) / 10) * 10 + 10
            Else
                .ChartAreas(0).AxisY.Title = "°C"
                .ChartAreas(0).AxisY.Maximum = Decimal.Truncate(maximum / 10) * 10 + 10
            End If
        End With
    End Sub

    ''' <summary>
    ''' Charts the highest and lowest maturity in the concrete and their difference, sampled every
    ''' third 300 s step (each 15 minutes). It also rounds the peak up for the axis.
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
        ' dj * 3 picks every third stored step, and dj / 4 is its time in hours.
        For dj = 1 To (totaltime * 24 * 3600 / 900)
            For dn = 2 To M - 1
                For dm = 1 To N - 1
                    If maturity(dn, dm, dj * 3) < minwholemat Then
                        minwholemat = maturity(dn, dm, dj * 3)
                    End If
                    If maturity(dn, dm, dj * 3) > maxwholemat Then
                        maxwholemat = maturity(dn, dm, dj * 3)
                    End If
                Next dm
            Next dn
            ' Each sample adds one point to each of the three series at the same hour.
            Chtmature.Series(0).Points.AddXY(dj / 4.0, maxwholemat)
            Chtmature.Series(1).Points.AddXY(dj / 4.0, minwholemat)
            Chtmature.Series(2).Points.AddXY(dj / 4.0, maxwholemat - minwholemat)
            If maxwholemat > maxmaturity Then
                maxmaturity = maxwholemat
            End If
            ' Sample extremes are reset, so each point covers its own sample only.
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
            If formtoc.frmGeneral.unittype = 1 Then
                If formtoc.frmmechanicalproperties.radequivalentage.Checked = True Then
                    ' Equivalent age rounds to the next 100 (1234 becomes 1300); the
                    ' time-temperature factor rounds to the next 1000 (1234 becomes 2000).
                    ' maxmaturity is replaced by the rounded value.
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
    ''' Charts the highest, lowest and area-weighted average concrete strength every 15 minutes, in
    ''' psi or MPa.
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
        ' The average is divided by x * y. Each node's strength is weighted by its cell area and
        ' the sum is doubled.
        aveforcount = x * y
        If formtoc.frmGeneral.unittype = 1 Then
            concfactor = 1.8
            concadd = 32
            ' Strengths are stored in MPa, so the English chart multiplies by 145.038 to show psi.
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
            For dn = 2 To M - 1
                For dm = 1 To N - 1
                    If compressstrength(dn, dm, dj * 3) * siconvert < minstrengthwholemat Then
                        minstrengthwholemat = compressstrength(dn, dm, dj * 3) * siconvert
                    End If
                    If compressstrength(dn, dm, dj * 3) * siconvert > maxstrengthwholemat Then
                        maxstrengthwholemat = compressstrength(dn, dm, dj * 3) * siconvert
                    End If
                    ' The weighted sum adds strength × deltax × deltay for each concrete node.
                    aveforchart = compressstrength(dn, dm, dj * 3) * deltax(dn, dm) * deltay(dn, dm) * siconvert + aveforchart
                Next dm
            Next dn
            ' The sum is turned into the average and shown; aveforchart is cleared after each
            ' sample.
            aveforchart = aveforchart * 2 / aveforcount
            Chtfc.Series(0).Points.AddXY(dj / 4.0, maxstrengthwholemat)
            Chtfc.Series(1).Points.AddXY(dj / 4.0, minstrengthwholemat)
            Chtfc.Series(2).Points.AddXY(dj / 4.0, aveforchart)
            If maxstrengthwholemat > maxcompstrength Then
                maxcompstrength = maxstrengthwholemat
            End If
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
            If formtoc.frmGeneral.unittype = 1 Then
                ' English axes round up to the next 1000 psi (5120 becomes 6000); metric axes
                ' round up to the next 10 MPa.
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
    ''' Charts the chloride concentration at the steel over numyears. Points above the threshold are
    ''' orange.
    ''' </summary>
    Public Sub showsteelCl(ByVal numyears As Double)
        Dim dt As Integer    'number of time x axis
        Dim dm As Integer  'max number of y values
        Dim steelstep As Integer = 1
        ' dm is the last index of steelCl; the loop runs over indices 0 to dm - 1.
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
        ' With steelstep 1, every stored value becomes a point.
        For dt = 0 To dm / steelstep - 1
            ' The x value spreads the indices over the years; with dm 1000 and 50 years, index 999
            ' sits at 50.
            Chtsteel.Series(0).Points.AddXY(dt * steelstep / (dm - 1) * numyears, steelCl(dt * steelstep))
            If steelCl(dt * steelstep) > Clthreshhold Then
                ' Points(dt + 1) is used because point 0 is the origin added before the loop.
                Chtsteel.Series(0).Points(dt + 1).Color = Color.Orange
            Else
                Chtsteel.Series(0).Points(dt + 1).Color = Color.Black
            End If
        Next dt
    End Sub

    ''' <summary>
    ''' Every 15 minutes it plots the cracking index from the stored risk ratio as a coloured column
    ''' on the second axis, and the concrete temperature spread as a line on the first axis.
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
        ' Samples match those of the maturity and strength charts, every third step at dj / 4
        ' hours.
        For dj = 1 To (totaltime * 24 * 3600 / 900)
            For dn = 2 To M - 1
                For dm = 1 To N - 1
                    If T(dn, dm, dj * 3) < mindiff Then
                        mindiff = T(dn, dm, dj * 3)
                    End If
                    If T(dn, dm, dj * 3) > maximunT Then
                        maximunT = T(dn, dm, dj * 3)
                    End If
                Next dm
            Next dn
            ' The postprocessor turns the step's highest stress-to-strength ratio into an index
            ' and then into a colour.
            crackriskindex = R.getcrackingindex(crackingrisk(dj * 3))
            Chtcrack.Series(0).Points.AddXY(dj / 4.0, crackriskindex)
            Chtcrack.Series(1).Points.AddXY(dj / 4.0, (maximunT - mindiff) * concfactor)
            ' Points(dj) is the column just added, because point 0 is the origin.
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
            ' Axis limits are set only in English units; in metric the axis maximum is left to the
            ' chart.
            If formtoc.frmGeneral.unittype = 1 Then
                .ChartAreas(0).AxisY2.Maximum = 5
                .ChartAreas(0).AxisY2.MajorTickMark.Interval = 10
                If (maxdiff * concfactor > 0) Then
                    ' The temperature axis rounds the largest difference up to the next ten; 22 °C
                    ' is 39.6 °F and gives 40.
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
    ''' Rebuilds the results list; each postprocessor call writes its rows from row c and returns
    ''' the next free row.
    ''' </summary>
    Public Sub listshowresults()
        Dim R As New postprocessor
        Dim newfontbold As Font = New Font(Listresults.Font, Listresults.Font.Style Or FontStyle.Bold Or FontStyle.Underline)
        c = 1
        Listresults.Items.Clear()
        Listresults.Items.Add("Results", c)
        Listresults.Items(c - 1).Font = newfontbold
        c = c + 1
        ' Each section takes c and returns the row after its last line, so the sections follow
        ' each other in this order.
        c = R.listtemps(Listresults, c, maxdiff, maximum, cement, Wc, True, Gradient)
        passedasr = R.passasrspec(cement, flyf, flyc, slag, silica, ultrafine)
        specused = R.specname()
        c = R.listasr(Listresults, c, cement, flyf, flyc, slag, silica, ultrafine)
        c = R.listClresults(Listresults, c, timetocorrosioninitiation, timetocorrosiondamage, newfontbold)
        ' The cracking section is added only when the stress part ran, matching the chart shown.
        If performthermalstressanalysis Then
            c = R.listcrackingresults(Listresults, c, crackingrisk, newfontbold)
        End If
        Listresults.Items.Add("", c) : c += 1
    End Sub

#End Region

#Region "Export"
    ''' <summary>
    ''' One row per 300 s step: the time in hours, the temperature of every concrete node, the
    ''' gradient and the ambient temperature.
    ''' </summary>
    Sub exportrectcolexcel(ByVal filenamerectcol As String)
        ' Writes the same table as the text export into a new workbook through a late-bound Excel
        ' object, then saves it and quits Excel.
        Dim xlapp As Object
        Dim xlwkbk As Object
        Dim xlwksh As Object
        ' One row for each 300 s step over the total time.
        Dim actualcells As Double = totaltime * 24.0# * 3600.0# / 300.0#
        ' The concrete node count is (M - 2) rows times (N - 1) columns.
        Dim actualcolumn As Double = (M - 2) * (N - 1)
        Dim cellsgood(,) As Object
        Dim i, j, xx, counter As Integer
        ' CreateObject needs Excel installed; every call after it is late-bound.
        xlapp = CreateObject("Excel.application")
        xlwkbk = xlapp.workbooks.add
        ' Column 0 holds the time, then one column per concrete node, then the gradient and the
        ' ambient.
        ReDim cellsgood(CInt(actualcells), CInt(actualcolumn + 3))
        For xx = 1 To actualcells
            counter = 1
            ' The time is in hours, rounded to 3 places; row xx - 1 holds step xx.
            cellsgood(xx - 1, 0) = Math.Round(xx * 300 / 3600.0#, 3)
            For i = 2 To CInt(M - 1)
                For j = 1 To CInt(N - 1)
                    cellsgood(xx - 1, counter) = Math.Round(T(i, j, xx), 2)
                    counter += 1
                Next
            Next
            cellsgood(xx - 1, counter) = Math.Round(Gradient(xx), 2)
            cellsgood(xx - 1, counter + 1) = Math.Round(Tinf(xx), 2)
        Next
        xlwksh = xlwkbk.worksheets(1)
        xlwksh.Cells(1, 1).value = "Distance is from the top corner of the cap in the width direction/ depth direction"
        xlwksh.Cells(2, 1).value = "Time"
        counter = 2
        For i = 2 To CInt(M - 1)
            For j = 1 To CInt(N - 1)
                xlwksh.Cells(2, counter).value = Math.Round(xlocation(i, j), 2) & "/" & Math.Round(ylocation(i, j), 2)
                counter += 1
            Next
        Next
        xlwksh.Cells(2, counter).value = "Gradient"
        counter += 1
        xlwksh.Cells(2, counter).value = "Ambient"
        ' The whole array goes into the sheet in one range assignment, starting at A3 below the
        ' two header rows.
        xlwksh.range("A3").resize(actualcells, actualcolumn + 3).value = cellsgood
        ' saveas takes the path as given, and Excel's defaults choose the format.
        xlwkbk.saveas(filenamerectcol)
        xlapp.quit()
    End Sub

    ''' <summary>
    ''' Writes a space-separated text table: a note line, a header of node locations, then one line
    ''' per 300 s step with the node temperatures, the gradient and the ambient.
    ''' </summary>
    Sub exportrectcoltext(ByVal filenamerectcol As String)
        Dim i, j, currenttime As Integer
        Dim sData As String
        sData = "Time"
        Try
            ' File number 4 is used for the whole export and closed at the end.
            FileOpen(4, filenamerectcol, OpenMode.Output)
            PrintLine(4, "Distance is from the top corner of the cap in the width direction/ depth direction")
            For i = 2 To CInt(M - 1)
                For j = 1 To CInt(N - 1)
                    sData = sData & " " & Math.Round(xlocation(i, j), 2) & "/" & Math.Round(ylocation(i, j), 2)
                Next
            Next
            sData = sData & " Gradient Ambient"
            PrintLine(4, sData)
            For currenttime = 1 To totaltime * 24 * 3600 / 300
                ' The time in hours starts the line; the node values are added to it as text.
                sData = Math.Round(currenttime * 300 / 3600, 3)
                For i = 2 To CInt(M - 1)
                    For j = 1 To CInt(N - 1)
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
