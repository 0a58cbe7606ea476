' Runs a time-stepped temperature simulation for a footing in one, two or three dimensions, with a
' separate two-dimensional path for a footing cast on a seal slab. Each DoWork handler calls an
' initializer, then phase routines in construction order: forms on (with a top curing blanket part
' way through), forms removed, then either blankets on the sides or no blanket. Every phase loops
' a step count fixed at its start, recomputing properties and coefficients, updating heat and
' temperature, and advancing the shared time counter, which carries on from one phase to the next.
' Phases change boundary behaviour by setting shared flags, roughness factors and step sizes
' before their loops, and they record marker steps such as timetoremoval for charts. After the
' phases, strength, optional thermal stress and chloride results are computed.
Imports System.ComponentModel

Partial Public Class formrectfootingfinite
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Switches the form layer to the blanket values and the step to blankettimestep, rebuilds the
    ''' constant arrays, resets side column N to Ts for rows 1 through concbottom, then steps for
    ''' afterblanket hours.
    ''' </summary>
    Public Sub calcfinitewithblanketonsides1d()
        formbeenremoved = False
        blanketon = True
        issurfacerough = True
        formthick = blanketthick
        kform = blanketk
        rowform = blanketrow
        cpform = blanketcp
        alphaform = afterconcabs
        emmform = afterconcemm
        ' Both step sizes take blankettimestep, and the loop count below divides by this new
        ' value: with afterblanket = 2 and a 300 s step it runs 7200 / 300 = 24 steps.
        deltatconc = blankettimestep
        deltatform = blankettimestep
        ' Called only after formthick, kform, rowform, cpform and both steps are replaced, so it
        ' runs with the blanket values in place.
        Call constantarrays1d()
        ' Plastic left on the sides after removal selects the 1.0 side roughness; otherwise 1.52
        ' is used.
        If plasitconsidesafterremoval = True Then
            sideroughness = 1.0
        Else
            sideroughness = 1.52
        End If
        ' Column N of oldT, rows 1 through concbottom, restarts at Ts, the same value Tinf(0) gets
        ' at initialization, so the blanket phase begins that column from this temperature.
        For i As Integer = 1 To concbottom
            oldT(i, N) = Ts
        Next i
        Call initializeap11d()
        ' A zero duration skips the phase; a negative one would also run no steps, since the For
        ' upper bound falls below 1.
        If afterblanket <> 0 Then

            ' Step count is the truncated ratio of phase seconds to step seconds: 2.1 h at 300 s
            ' gives 7560 / 300 = 25.2, and Fix keeps 25. A zero step makes the ratio infinite or
            ' NaN, which CDec rejects with an OverflowException.
            For temp = 1 To CLng(Fix(CDec((afterblanket * 3600.0) / deltatconc))) Step 1
                ' Each step recomputes conductivity, heat capacity and the coefficients before the
                ' heat and temperature updates, then advances time and refreshes the per-step
                ' variables and environment for the next step.
                Call calckandCp1d()
                Call calca11d()
                Call calcap1d()
                Call calcteetc1d()
                Call calcqaftercureblanket1d()
                Call calctempwithsideblanket1d()
                time = time + 1
                Call singlevariables()
                Call calcenvironmentadjustments1d()
            Next
        End If

    End Sub
    ''' <summary>
    ''' Unlike the blanket variant, leaves deltatconc, the form-layer values and oldT as the earlier
    ''' phase set them, and changes only absorptivity, emissivity and side roughness before
    ''' stepping.
    ''' </summary>
    Public Sub calcfinitecuremethodwithoutblanket1d()
        alphaform = afterconcabs
        emmform = afterconcemm
        If plasitconsidesafterremoval = True Then
            sideroughness = 1.0
        Else
            sideroughness = 1.52
        End If
        If afterblanket <> 0 Then
            For temp = 1 To CLng(Fix(CDec((afterblanket * 3600.0) / deltatconc))) Step 1
                Call calckandCp1d()
                Call calca11d()
                Call calcap1d()
                Call calcteetc1d()
                Call calcqafterformremoval1d()
                Call calctempafterformremoval1d()
                time = time + 1
                Call singlevariables()
                Call calcenvironmentadjustments1d()
            Next
        End If

    End Sub
    ''' <summary>
    ''' Requests cancellation of backgroundCalculator1D, which sets its CancellationPending flag;
    ''' the worker must have WorkerSupportsCancellation enabled or CancelAsync throws
    ''' InvalidOperationException.
    ''' </summary>
    Public Sub finishcalculations1d()

        backgroundCalculator1D.CancelAsync()


    End Sub
    ''' <summary>
    ''' Runs on the background worker thread; the seal-slab checkbox chooses between the plain
    ''' two-dimensional sequence and the seal-slab one, and each branch runs its phases in
    ''' construction order before the result calculations.
    ''' </summary>
    Public Sub backgroundCalculator2D_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)


        If formtoc.frmrectangularfooting.chksealslab.Checked = False Then


            Call firstinitialization2d()

            Call assignruntimesforconstructionstages()

            ' concside is fixed after assignruntimesforconstructionstages and before any phase
            ' loop, so every phase below sees N - 1.
            concside = N - 1

            Call calcfinitewithforms2d()

            Call calcfiniteafterremovingforms2d()

            ' blanketon is set here whichever branch follows; calcfinitewithblanketonsides2d sets
            ' it again, and the no-blanket branch keeps this value.
            blanketon = True

            ' This test and the next are complementary, so exactly one final curing phase runs.
            If hasblanket = True Then


                Call calcfinitewithblanketonsides2d()


            End If

            If hasblanket = False Then

                Call calcfinitecuremethodwithoutblanket2d()

            End If


            ' Chloride data, then strength, then the optional thermal stresses run here; the
            ' three-dimensional handler runs strength first and chloride last.
            Call calculatechloridedata(backgroundCalculator2D)
            Call calcstrength()
            If performthermalstressanalysis = True Then
                Call calcthermalstresses()
            End If


            Call finishcalculations2d()
        Else
            Call firstinitialization2dsealslab()
            Call assignruntimesforconstructionstagessealslab()
            ' Seal-slab grids take their boundary indices from bottomcorner and topcorner instead
            ' of N; they are set before the first phase so all loops use them.
            concbottom = bottomcorner + 1
            concside = topcorner - 1
            Call calcfinitewithformsbeforefootingcuringremoval2dwithsealslab()
            Call calcfiniteafterremovingforms2dwithsealslab()
            blanketon = True

            If hasblanket = True Then


                Call calcfinitewithblanketonsides2dwithsealslab()


            End If

            If hasblanket = False Then

                Call calcfinitecuremethodwithoutblanket2dwithsealslab()

            End If
            Call calculatechloridedata(backgroundCalculator2D)
            Call calcstrength()
            If performthermalstressanalysis = True Then
                Call calcthermalstresses()
            End If


            Call finishcalculations2d()
        End If

    End Sub
    ''' <summary>
    ''' Resets the step counter to 1 and every curing flag, with top roughness 1.52 and side
    ''' roughness 1.0, then runs setup in a fixed order: redimarrays2d before the array setup calls,
    ''' and initializeap12d last, after calckandCp2d.
    ''' </summary>
    Public Sub firstinitialization2d()

        time = 1
        formbeenremoved = False
        blanketon = False
        cureblanketontop = False
        issurfacerough = False
        toproughness = 1.52
        sideroughness = 1.0
        Call assignconstants2d()
        Call redimarrays2d()
        Call constantarrays2d()
        Call singlevariables()
        Call calcenvironmentadjustments2d()
        ' Assigned after calcenvironmentadjustments2d, so Tinf(0) holds Ts whatever that call
        ' wrote before it.
        Tinf(0) = Ts
        Call initializearrays2d()
        Call calckandCp2d()
        Call initializeap12d()

    End Sub

    ''' <summary>
    ''' Forms-on stage in two sub-phases split where the top curing blanket goes on: beforeblanket
    ''' hours with the top uncovered, then beforeremoval hours with cureblanketontop True. Steel and
    ''' other form types share this structure but use their own heat and temperature routines.
    ''' </summary>
    Sub calcfinitewithforms2d()
        Dim sides As Double
        ' Either plastic option gives the 1.0 top roughness applied once the top blanket goes on;
        ' otherwise 1.52.
        If formtoc.frmconstructioninputs.chkfootblackplastic.Checked = True Or formtoc.frmconstructioninputs.chkfootclear.Checked = True Then
            sides = 1.0
        Else
            sides = 1.52
        End If

        If formtoc.frmconstructioninputs.cboformtype.Text = "Steel" Then
            steelformsused = True
            ' The steel path marks formbeenremoved True from the start, while the other path
            ' leaves it False as firstinitialization2d set it.
            formbeenremoved = True
            For temp = 1 To CLng(Fix(CDec((beforeblanket * 3600.0) / deltatconc))) Step 1
                Call calckandCp2d()
                Call calca02d()
                Call calca12d()
                Call calcap2d()
                Call calcteetc2d()
                Call calcqbeforeblanketsteelforms2d()
                Call calctempbeforeblanketsteelforms2d()
                time = time + 1
                Call singlevariables()
                Call calcenvironmentadjustments2d()
            Next

            ' time started at 1 and gains one per step, so time - 1 is the number of steps run so
            ' far; after 48 steps timetoblanketontop = 48 and timechartblanketontop = 48 /
            ' numtimes.
            timetoblanketontop = time - 1
            timechartblanketontop = (time - 1) / numtimes
            cureblanketontop = True
            toproughness = sides

            For temp = 1 To CLng(Fix(CDec((beforeremoval * 3600.0) / deltatconc))) Step 1
                Call calckandCp2d()
                Call calca02d()
                Call calca12d()
                Call calcap2d()
                Call calcteetc2d()
                Call calcqaftercureblanketsteelforms2d()
                Call calctempaftercureblanketsteelforms2d()
                time = time + 1
                Call singlevariables()
                Call calcenvironmentadjustments2d()
            Next
        Else
            steelformsused = False
            For temp = 1 To CLng(Fix(CDec((beforeblanket * 3600.0) / deltatconc))) Step 1
                Call calckandCp2d()
                Call calca02d()
                Call calca12d()
                Call calcap2d()
                Call calcteetc2d()
                Call calcqbeforeblanket2d()
                Call calctempbeforeblanket2d()
                time = time + 1
                Call singlevariables()
                Call calcenvironmentadjustments2d()
            Next
            timetoblanketontop = time - 1
            timechartblanketontop = (time - 1) / numtimes
            cureblanketontop = True
            toproughness = sides

            For temp = 1 To CLng(Fix(CDec((beforeremoval * 3600.0) / deltatconc))) Step 1
                Call calckandCp2d()
                Call calca02d()
                Call calca12d()
                Call calcap2d()
                Call calcteetc2d()
                Call calcqaftercureblanket2d()
                Call calctempaftercureblanket2d()
                time = time + 1
                Call singlevariables()
                Call calcenvironmentadjustments2d()
            Next

        End If

    End Sub
    ''' <summary>
    ''' Forms-removed stage: records the removal step, clears the form and blanket flags, changes
    ''' both steps to afterform and rebuilds the arrays and coefficients before stepping
    ''' afterremoval hours.
    ''' </summary>
    Public Sub calcfiniteafterremovingforms2d()
        sideroughness = 1.52

        ' Counts every step of both forms-on sub-phases, since time is not reset between phases.
        timetoremoval = time - 1
        timechart = (time - 1) / numtimes
        formbeenremoved = True
        steelformsused = False
        blanketon = False
        issurfacerough = True


        deltatconc = afterform
        deltatform = afterform


        ' Rebuilt only after both step sizes change, so these calls run with afterform in place.
        Call constantarrays2d()
        Call initializeap12d()

        If afterremoval <> 0 Then

            For temp = 1 To CLng(Fix(CDec((afterremoval * 3600.0) / deltatconc))) Step 1
                Call calckandCp2d()
                Call calca02d()
                Call calca12d()
                Call calcap2d()
                Call calcteetc2d()
                Call calcqafterformremoval2d()
                Call calctempafterformremoval2d()
                time = time + 1
                Call singlevariables()
                Call calcenvironmentadjustments2d()
            Next
        End If


        timeblanket = time - 1
        ' The chart position mixes two scales because the step size changed at removal: steps
        ' before removal divide by numtimes and steps after by numtimesform. With timetoremoval =
        ' 100, timeblanket = 160, numtimes = 10 and numtimesform = 20, timechart2 = 10 + 60 / 20 =
        ' 13.
        timechart2 = timetoremoval / numtimes + (timeblanket - timetoremoval) / numtimesform


    End Sub

    ''' <summary>
    ''' Final stage with blankets on the sides: formbeenremoved goes back to False, and
    ''' blanketthick, blanketk, blanketrow and blanketcp replace the form-layer values before the
    ''' arrays are rebuilt.
    ''' </summary>
    Public Sub calcfinitewithblanketonsides2d()


        formbeenremoved = False

        blanketon = True
        issurfacerough = True


        formthick = blanketthick
        kform = blanketk
        rowform = blanketrow
        cpform = blanketcp
        alphaform = afterconcabs
        emmform = afterconcemm
        deltatconc = blankettimestep
        deltatform = blankettimestep
        Call constantarrays2d()
        If plasitconsidesafterremoval = True Then
            sideroughness = 1.0
        Else
            sideroughness = 1.52
        End If

        ' Rows 1 through concbottom of column N restart at Ts; rows beyond concbottom keep their
        ' last values.
        For i As Integer = 1 To concbottom
            oldT(i, N) = Ts
        Next i
        Call initializeap12d()
        If afterblanket <> 0.0 Then
            For temp = 1 To CLng(Fix(CDec((afterblanket * 3600.0) / deltatconc))) Step 1
                Call calckandCp2d()
                Call calca02d()
                Call calca12d()
                Call calcap2d()
                Call calcteetc2d()
                Call calcqaftercureblanket2d()
                Call calctempwithsideblanket2d()
                time = time + 1
                Call singlevariables()
                Call calcenvironmentadjustments2d()
            Next
        End If
    End Sub
    ''' <summary>
    ''' Keeps the step left by calcfiniteafterremovingforms2d, afterform, so afterblanket hours are
    ''' cut into afterform-length steps; the heat and temperature routines are those used after form
    ''' removal.
    ''' </summary>
    Public Sub calcfinitecuremethodwithoutblanket2d()
        alphaform = afterconcabs
        emmform = afterconcemm
        If plasitconsidesafterremoval = True Then
            sideroughness = 1.0
        Else
            sideroughness = 1.52
        End If
        If afterblanket <> 0 Then
            For temp = 1 To CLng(Fix(CDec((afterblanket * 3600.0) / deltatconc))) Step 1
                Call calckandCp2d()
                Call calca02d()
                Call calca12d()
                Call calcap2d()
                Call calcteetc2d()
                Call calcqafterformremoval2d()
                Call calctempafterformremoval2d()
                time = time + 1
                Call singlevariables()
                Call calcenvironmentadjustments2d()
            Next
        End If

    End Sub

    ''' <summary>
    ''' Requests cancellation of backgroundCalculator2D from inside its own DoWork, as the last call
    ''' of both branches.
    ''' </summary>
    Public Sub finishcalculations2d()

        backgroundCalculator2D.CancelAsync()


    End Sub

    ''' <summary>
    ''' Three-dimensional sequence with the same phase order as the plain two-dimensional path and
    ''' no seal-slab branch; chtcrack is made visible only when no blanket is used.
    ''' </summary>
    Public Sub backgroundCalculator3D_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)


        Call firstinitialization3d()
        Call assignruntimesforconstructionstages()
        Call calcfinitewithforms3d()
        Call calcfiniteafterremovingforms3d()
        blanketon = True

        If hasblanket = True Then


            Call calcfinitewithblanketonsides3d()


        End If

        If hasblanket = False Then

            Call calcfinitecuremethodwithoutblanket3d()

            chtcrack.Visible = True
        Else
            chtcrack.Visible = False

        End If

        ' Copies section 1, the one initializexsection then sets nudxsection to, into the 2D arrays.
        ' Strength, stress and chloride run after this call.
        Call convertcalcsto2d(1)
        Call calcstrength()
        If performthermalstressanalysis = True Then
            Call calcthermalstresses()
        End If
        Call calculatechloridedata(backgroundCalculator3D)

        Call finishcalculations3d()

    End Sub


    ''' <summary>
    ''' Three-dimensional counterpart of firstinitialization2d, with the same starting flags and
    ''' roughness values and the same call order.
    ''' </summary>
    Public Sub firstinitialization3d()


        time = 1
        formbeenremoved = False
        blanketon = False
        cureblanketontop = False
        issurfacerough = False
        toproughness = 1.52
        sideroughness = 1.0
        Call assignconstants3d()
        Call redimarrays3d()
        Call constantarrays3d()
        Call singlevariables()
        Call calcenvironmentadjustments3d()
        Tinf(0) = Ts
        Call initializearrays3d()
        Call calckandCp3d()
        Call initializeap13d()


    End Sub
    ''' <summary>
    ''' Same two sub-phases as calcfinitewithforms2d, with the extra calca23d coefficient call in
    ''' every step.
    ''' </summary>
    Sub calcfinitewithforms3d()

        Dim sides As Double
        If formtoc.frmconstructioninputs.chkfootblackplastic.Checked = True Or formtoc.frmconstructioninputs.chkfootclear.Checked = True Then
            sides = 1.0
        Else
            sides = 1.52
        End If

        If formtoc.frmconstructioninputs.cboformtype.Text = "Steel" Then
            steelformsused = True
            formbeenremoved = True
            For temp = 1 To CLng(Fix(CDec((beforeblanket * 3600.0) / deltatconc))) Step 1
                Call calckandCp3d()
                Call calca03d()
                Call calca13d()
                Call calca23d()
                Call calcap3d()
                Call calcteetc3d()
                Call calcqbeforeblanketsteelforms3d()
                Call calctempbeforeblanketsteelforms3d()
                time = time + 1
                Call singlevariables()
                Call calcenvironmentadjustments3d()

            Next
            timetoblanketontop = time - 1
            timechartblanketontop = (time - 1) / numtimes
            cureblanketontop = True
            ' The plastic under the blanket sets the top roughness, as in the timber path.
            toproughness = sides

            For temp = 1 To CLng(Fix(CDec((beforeremoval * 3600.0) / deltatconc))) Step 1
                Call calckandCp3d()
                Call calca03d()
                Call calca13d()
                Call calca23d()
                Call calcap3d()
                Call calcteetc3d()
                Call calcqaftercureblanketsteelforms3d()
                Call calctempaftercureblanketsteelforms3d()
                time = time + 1
                Call singlevariables()
                Call calcenvironmentadjustments3d()

            Next
        Else
            steelformsused = False
            For temp = 1 To CLng(Fix(CDec((beforeblanket * 3600.0) / deltatconc))) Step 1
                Call calckandCp3d()
                Call calca03d()
                Call calca13d()
                Call calca23d()
                Call calcap3d()
                Call calcteetc3d()
                Call calcqbeforeblanket3d()
                Call calctempbeforeblanket3d()
                time = time + 1
                Call singlevariables()
                Call calcenvironmentadjustments3d()

            Next
            timetoblanketontop = time - 1
            timechartblanketontop = (time - 1) / numtimes
            cureblanketontop = True
            toproughness = sides
            For temp = 1 To CLng(Fix(CDec((beforeremoval * 3600.0) / deltatconc))) Step 1
                Call calckandCp3d()
                Call calca03d()
                Call calca13d()
                Call calca23d()
                Call calcap3d()
                Call calcteetc3d()
                Call calcqaftercureblanket3d()
                Call calctempaftercureblanket3d()
                time = time + 1
                Call singlevariables()
                Call calcenvironmentadjustments3d()

            Next
        End If
    End Sub

    Public Sub calcfiniteafterremovingforms3d()
        sideroughness = 1.52

        timetoremoval = time - 1
        timechart = (time - 1) / numtimes
        formbeenremoved = True
        steelformsused = False
        blanketon = False
        issurfacerough = True


        deltatconc = afterform
        deltatform = afterform


        Call constantarrays3d()
        Call initializeap13d()
        If afterremoval <> 0 Then
            For temp = 1 To CLng(Fix(CDec((afterremoval * 3600.0) / deltatconc))) Step 1
                Call calckandCp3d()
                Call calca03d()
                Call calca13d()
                Call calca23d()
                Call calcap3d()
                Call calcteetc3d()
                Call calcqafterformremoval3d()
                Call calctempafterformremoval3d()
                time = time + 1
                Call singlevariables()
                Call calcenvironmentadjustments3d()

            Next
        End If

        timeblanket = time - 1
        timechart2 = timetoremoval / numtimes + (timeblanket - timetoremoval) / numtimesform


    End Sub

    ''' <summary>
    ''' Blanket stage for the three-dimensional grid; besides the side roughness it sets the top
    ''' roughness from the same plastic choice, and deltat3d is set to 30 with the other step
    ''' values.
    ''' </summary>
    Public Sub calcfinitewithblanketonsides3d()


        formbeenremoved = False

        blanketon = True
        issurfacerough = True


        formthick = blanketthick
        kform = blanketk
        rowform = blanketrow
        cpform = blanketcp
        alphaform = afterconcabs
        emmform = afterconcemm
        deltatconc = blankettimestep
        deltatform = blankettimestep
        deltat3d = 30
        Call constantarrays3d()
        If plasitconsidesafterremoval = True Then
            sideroughness = 1.0
            toproughness = 1.0
        Else
            sideroughness = 1.52
            toproughness = 1.52
        End If

        ' Two outer faces of oldT3d restart at Ts for rows 1 through concbottom: j = N across
        ' every k, and k = O across every j; the edge where both meet is written twice with the
        ' same value.
        For i As Integer = 1 To concbottom
            For k As Integer = 1 To O
                oldT3d(i, N, k) = Ts
            Next k
            For j As Integer = 1 To N
                oldT3d(i, j, O) = Ts
            Next j
        Next i
        Call initializeap13d()
        If afterblanket <> 0.0 Then
            For temp = 1 To CLng(Fix(CDec((afterblanket * 3600.0) / deltatconc))) Step 1
                Call calckandCp3d()
                Call calca03d()
                Call calca13d()
                Call calca23d()
                Call calcap3d()
                Call calcteetc3d()
                Call calcqaftercureblanket3d()
                Call calctempwithsideblanket3d()
                time = time + 1
                Call singlevariables()
                Call calcenvironmentadjustments3d()
            Next
        End If
    End Sub
    ''' <summary>
    ''' Uses the afterform step left by the removal stage, like the two-dimensional version.
    ''' </summary>
    Public Sub calcfinitecuremethodwithoutblanket3d()
        alphaform = afterconcabs
        emmform = afterconcemm
        If plasitconsidesafterremoval = True Then
            sideroughness = 1.0
        Else
            sideroughness = 1.52
        End If

        If afterblanket <> 0 Then
            For temp = 1 To CLng(Fix(CDec((afterblanket * 3600.0) / deltatconc))) Step 1
                Call calckandCp3d()
                Call calca03d()
                Call calca13d()
                Call calca23d()
                Call calcap3d()
                Call calcteetc3d()
                Call calcqafterformremoval3d()
                Call calctempafterformremoval3d()
                time = time + 1
                Call singlevariables()
                Call calcenvironmentadjustments3d()

            Next
        End If

    End Sub




    ''' <summary>
    ''' Flattens one cross-section of the three-dimensional results into T, xlocation, ylocation,
    ''' deltax and deltay over indices 1 to M - 1 and 1 to N - 1, so the calls after it in
    ''' backgroundCalculator3D_DoWork find the data in the two-dimensional arrays.
    ''' </summary>
    Public Sub convertcalcsto2d(xsection As Integer)

        ' Slice count: for totaltime = 7, 7 · 24 · 3600 / 300 = 2016 slices; CInt rounds to
        ' nearest with ties to even, rather than truncating like the phase loops.
        For k As Integer = 1 To CInt((totaltime * 24.0 * 3600.0) / 300)

            For i As Integer = 1 To CInt(M - 1.0)

                For j As Integer = 1 To CInt(N - 1.0)
                    T(i, j, k) = T3d(i, j, xsection, k)

                Next j

            Next i

        Next k


        ' ReDim without Preserve resizes deltax and deltay to (M - 1, N - 1) and clears their old
        ' values before refilling; xlocation and ylocation are not resized, so they must already
        ' be at least that size.
        ReDim deltax(CInt(M - 1.0), CInt(N - 1.0))
        ReDim deltay(CInt(M - 1.0), CInt(N - 1.0))

        For i As Integer = 1 To CInt(M - 1.0)

            For j As Integer = 1 To CInt(N - 1.0)

                ' Locations read third index 1 while the spacings read xsection; with xsection =
                ' 1, as the caller passes, both come from the same section.
                xlocation(i, j) = xlocation3d(i, j, 1)
                ylocation(i, j) = ylocation3d(i, j, 1)
                deltax(i, j) = deltax3d(i, j, xsection)
                deltay(i, j) = deltay3d(i, j, xsection)

            Next j

        Next i
    End Sub
    ''' <summary>
    ''' Computes and shows compressive strength only when coefficients a and b are both nonzero,
    ''' then requests cancellation of backgroundCalculator3D.
    ''' </summary>
    Public Sub finishcalculations3d()
        If formtoc.frmmechanicalproperties.a <> 0.0 And formtoc.frmmechanicalproperties.b <> 0.0 Then
            Call compressivestrength()
            Call showcompstrength()
        End If


        backgroundCalculator3D.CancelAsync()


    End Sub

    ''' <summary>
    ''' Seal-slab counterpart of firstinitialization2d that also starts with footingonsealslab
    ''' False; it uses the seal-slab setup routines but reuses redimarrays2d,
    ''' calcenvironmentadjustments2d and initializeap12d.
    ''' </summary>
    Public Sub firstinitialization2dsealslab()

        time = 1
        footingonsealslab = False
        formbeenremoved = False
        blanketon = False
        cureblanketontop = False
        issurfacerough = False
        toproughness = 1.52
        sideroughness = 1.0
        Call assignconstants2dsealslab()
        Call redimarrays2d()
        Call constantarrays2dsealslab()
        Call singlevariables()
        Call calcenvironmentadjustments2d()
        Tinf(0) = Ts
        Call initializearrays2dsealslab()
        Call calckandCp2dsealslab()
        Call initializeap12d()

    End Sub
    ''' <summary>
    ''' Runs four sub-phases in order: slab before its curing blanket (timecureblanketonsealslab
    ''' hours), slab with blanket (footingonsealslabtime hours), footing placed but top uncovered
    ''' (beforeblanket hours), then footing with top blanket (beforeremoval hours). The teetc
    ''' routine switches from the before-footing to the with-footing version at the third sub-phase.
    ''' </summary>
    Sub calcfinitewithformsbeforefootingcuringremoval2dwithsealslab()
        Dim sides As Double

        If formtoc.frmconstructioninputs.chkfootblackplastic.Checked = True Or formtoc.frmconstructioninputs.chkfootclear.Checked = True Then
            sides = 1.0

        Else
            sides = 1.52

        End If


        sealslabcureblanketon = False
        If formtoc.frmconstructioninputs.cboformtype.Text = "Steel" Then
            ' As in the plain steel path, formbeenremoved and sealslabformbeenremoved are True
            ' from the start; the other path sets sealslabformbeenremoved True only when the
            ' footing goes on.
            steelformsused = True
            formbeenremoved = True
            sealslabcureblanketon = False
            sealslabformbeenremoved = True
            For temp = 1 To CLng(Fix(CDec((timecureblanketonsealslab * 3600.0) / deltatconc))) Step 1
                Call calckandCp2dsealslab()
                Call calca02dsealslab()
                Call calca12dsealslab()
                Call calcap2dsealslab()
                Call calcteetc2dsealslabbeforefooting()
                Call calcqsteelforms2dsealslabbeforefootingbeforeblanket()
                Call calctempbeforeblanketbeforefootingsteelforms2d()
                time = time + 1
                Call singlevariables()
                Call calcenvironmentadjustments2d()


            Next
            sealslabcureblanketon = True
            toproughness = sides
            For temp = 1 To CLng(Fix(CDec((footingonsealslabtime * 3600.0) / deltatconc))) Step 1
                Call calckandCp2dsealslab()
                Call calca02dsealslab()
                Call calca12dsealslab()
                Call calcap2dsealslab()
                Call calcteetc2dsealslabbeforefooting()
                Call calcqsteelforms2dbeforefootingafterblanket()
                Call calctempaftercureblanketbeforefootingsteelforms2d()
                time = time + 1
                Call singlevariables()
                Call calcenvironmentadjustments2d()

            Next
            sealslabcureblanketon = False
            sealslabformbeenremoved = True
            ' Once the footing is on, top roughness returns to 1.52, and kandCp and ap are
            ' recomputed once with the new flag and roughness before the first footing step.
            footingonsealslab = True
            toproughness = 1.52
            Call calckandCp2dsealslab()
            Call calcap2dsealslab()
            For temp = 1 To CLng(Fix(CDec((beforeblanket * 3600.0) / deltatconc))) Step 1
                Call calckandCp2dsealslab()
                Call calca02dsealslab()
                Call calca12dsealslab()
                Call calcap2dsealslab()
                Call calcteetc2dsealslabwithfooting()
                Call calcqsteelforms2dsealslabafterfootingbeforeblanket()
                Call calctempbeforeblanketafterfooting2dsteelforms()
                time = time + 1
                Call singlevariables()
                Call calcenvironmentadjustments2d()


            Next
            timetoblanketontop = time - 1
            timechartblanketontop = (time - 1) / numtimes
            cureblanketontop = True
            toproughness = sides
            For temp = 1 To CLng(Fix(CDec((beforeremoval * 3600.0) / deltatconc))) Step 1
                Call calckandCp2dsealslab()
                Call calca02dsealslab()
                Call calca12dsealslab()
                Call calcap2dsealslab()
                Call calcteetc2dsealslabwithfooting()
                Call calcqsteelforms2dafterfootingafterblanket()
                Call calctempafterblanketafterfooting2dsteelforms()
                time = time + 1
                Call singlevariables()
                Call calcenvironmentadjustments2d()

            Next

        Else
            steelformsused = False
            sealslabformbeenremoved = False
            sealslabcureblanketon = False

            For temp = 1 To CLng(Fix(CDec((timecureblanketonsealslab * 3600.0) / deltatconc))) Step 1
                Call calckandCp2dsealslab()
                Call calca02dsealslab()
                Call calca12dsealslab()
                Call calcap2dsealslab()
                Call calcteetc2dsealslabbeforefooting()
                Call calcq2dsealslabbeforefootingbeforeblanket()

                Call calctempbeforeblanketbeforefooting2d()
                time = time + 1
                Call singlevariables()
                Call calcenvironmentadjustments2d()

            Next
            sealslabcureblanketon = True
            toproughness = sides
            ' In this path timetoblanketontop is set here after the slab's uncovered phase and
            ' overwritten after the footing's uncovered phase, so the later value is kept; the
            ' steel path sets it only once.
            timetoblanketontop = time - 1
            timechartblanketontop = (time - 1) / numtimes
            cureblanketontop = True

            For temp = 1 To CLng(Fix(CDec((footingonsealslabtime * 3600.0) / deltatconc))) Step 1
                Call calckandCp2dsealslab()
                Call calca02dsealslab()
                Call calca12dsealslab()
                Call calcap2dsealslab()
                Call calcteetc2dsealslabbeforefooting()
                Call calcq2dbeforefootingafterblanket()
                Call calctempaftercurebeforefooting2d()
                time = time + 1
                Call singlevariables()
                Call calcenvironmentadjustments2d()

            Next
            sealslabformbeenremoved = True
            sealslabcureblanketon = False
            ' The footing is placed on the slab here, as in the steel path.
            footingonsealslab = True
            toproughness = 1.52
            Call calckandCp2dsealslab()
            Call calcap2dsealslab()


            For temp = 1 To CLng(Fix(CDec((beforeblanket * 3600.0) / deltatconc))) Step 1
                Call calckandCp2dsealslab()
                Call calca02dsealslab()
                Call calca12dsealslab()
                Call calcap2dsealslab()
                Call calcteetc2dsealslabwithfooting()
                Call calcq2dsealslabafterfootingbeforeblanket()
                Call calctempbeforeblanketafterfooting2d()
                time = time + 1
                Call singlevariables()
                Call calcenvironmentadjustments2d()

            Next
            timetoblanketontop = time - 1
            timechartblanketontop = (time - 1) / numtimes
            cureblanketontop = True
            toproughness = sides

            For temp = 1 To CLng(Fix(CDec((beforeremoval * 3600.0) / deltatconc))) Step 1
                Call calckandCp2dsealslab()
                Call calca02dsealslab()
                Call calca12dsealslab()
                Call calcap2dsealslab()
                Call calcteetc2dsealslabwithfooting()
                Call calcq2dafterfootingafterblanket()
                Call calctempafterblanketafterfooting2d()
                time = time + 1
                Call singlevariables()
                Call calcenvironmentadjustments2d()

            Next
        End If

    End Sub
    ''' <summary>
    ''' Same removal step as calcfiniteafterremovingforms2d, but it rebuilds with the seal-slab
    ''' constant and ap routines and keeps the with-footing teetc routine.
    ''' </summary>
    Public Sub calcfiniteafterremovingforms2dwithsealslab()
        sideroughness = 1.52

        timetoremoval = time - 1
        timechart = (time - 1) / numtimes
        formbeenremoved = True
        steelformsused = False
        blanketon = False
        issurfacerough = True


        deltatconc = afterform
        deltatform = afterform


        Call constantarrays2dsealslab()
        Call initializeap12dsealslab()

        If afterremoval <> 0 Then

            For temp = 1 To CLng(Fix(CDec((afterremoval * 3600.0) / deltatconc))) Step 1
                Call calckandCp2dsealslab()
                Call calca02dsealslab()
                Call calca12dsealslab()
                Call calcap2dsealslab()
                Call calcteetc2dsealslabwithfooting()
                Call calcqafterfootingformremoval2dwithsealslab()
                Call calctempbeforeblanketafterfooting2dsteelforms()

                time = time + 1
                Call singlevariables()
                Call calcenvironmentadjustments2d()

            Next
        End If

        timeblanket = time - 1
        timechart2 = timetoremoval / numtimes + (timeblanket - timetoremoval) / numtimesform


    End Sub
    ''' <summary>
    ''' Blanket stage for the seal-slab grid, using the same heat and temperature routines as the
    ''' footing's last forms-on sub-phase.
    ''' </summary>
    Public Sub calcfinitewithblanketonsides2dwithsealslab()


        formbeenremoved = False

        blanketon = True
        issurfacerough = True


        formthick = blanketthick
        kform = blanketk
        rowform = blanketrow
        cpform = blanketcp
        alphaform = afterconcabs
        emmform = afterconcemm
        deltatconc = blankettimestep
        deltatform = blankettimestep
        Call constantarrays2dsealslab()
        If plasitconsidesafterremoval = True Then
            sideroughness = 1.0
        Else
            sideroughness = 1.52
        End If

        ' Only rows 1 through topcorner of column N restart at Ts here.
        For i As Integer = 1 To topcorner
            oldT(i, N) = Ts
        Next i
        Call initializeap12dsealslab()
        If afterblanket <> 0.0 Then
            For temp = 1 To CLng(Fix(CDec((afterblanket * 3600.0) / deltatconc))) Step 1
                Call calckandCp2dsealslab()
                Call calca02dsealslab()
                Call calca12dsealslab()
                Call calcap2dsealslab()
                Call calcteetc2dsealslabwithfooting()
                Call calcq2dafterfootingafterblanket()
                Call calctempafterblanketafterfooting2d()

                time = time + 1
                Call singlevariables()
                Call calcenvironmentadjustments2d()

            Next
        End If
    End Sub
    ''' <summary>
    ''' Keeps the afterform step from the removal stage and reuses the heat and temperature routines
    ''' of the footing's uncovered steel-forms sub-phase.
    ''' </summary>
    Public Sub calcfinitecuremethodwithoutblanket2dwithsealslab()
        alphaform = afterconcabs
        emmform = afterconcemm
        If plasitconsidesafterremoval = True Then
            sideroughness = 1.0
        Else
            sideroughness = 1.52
        End If

        If afterblanket <> 0 Then
            For temp = 1 To CLng(Fix(CDec((afterblanket * 3600.0) / deltatconc))) Step 1
                Call calckandCp2dsealslab()
                Call calca02dsealslab()
                Call calca12dsealslab()
                Call calcap2dsealslab()
                Call calcteetc2dsealslabwithfooting()
                Call calcqsteelforms2dsealslabafterfootingbeforeblanket()
                Call calctempbeforeblanketafterfooting2dsteelforms()

                time = time + 1
                Call singlevariables()
                Call calcenvironmentadjustments2d()
            Next
        End If

    End Sub

    ''' <summary>
    ''' Requests cancellation of backgroundCalculator2D, the same call finishcalculations2d makes.
    ''' </summary>
    Public Sub finishcalculations2dwithsealslab()


        backgroundCalculator2D.CancelAsync()


    End Sub
    ''' <summary>
    ''' Chooses the strength method from radnursesaul: when it is checked, runs nursesaul and then
    ''' compressivestrength only if a and b are both nonzero; otherwise runs equivage.
    ''' </summary>
    Private Sub calcstrength()
        If formtoc.frmmechanicalproperties.radnursesaul.Checked = True Then
            Call nursesaul()

            If formtoc.frmmechanicalproperties.a <> 0.0 And
            formtoc.frmmechanicalproperties.b <> 0.0 Then
                Call compressivestrength()
            End If

        Else
            Call equivage()
        End If
    End Sub

End Class
