Option Strict Off
Option Explicit On
Imports scsc = System.ComponentModel
Imports scc = System.Collections
Imports sw = System.Windows
Imports System.Math
Imports sd = System.Drawing

Imports UserControls
Imports System.Windows.Forms.DataVisualization.Charting
Imports GeneralMatrix

Imports System.ComponentModel
Partial Public Class formcircularfinite
    Inherits System.Windows.Forms.Form


    Sub calcashaft()

        Dim i As Integer

        Dim ashaft As Double, bshaft As Double


        For i = 1 To M - 1

            Try
                ashaft = dr(i) / k(i)
                bshaft = dr(i + 1) / k(i + 1)
            Catch ex As DivideByZeroException
                MsgBox("You are dividing by zero in a", MsgBoxStyle.OkOnly)
            Finally


                If ashaft = 0# And bshaft = 0# Then
                    a(i) = 0
                ElseIf ashaft = 0 Then
                    a(i) = (bshaft) ^ -1 * dtheta * rad(i)

                ElseIf bshaft = 0 Then
                    a(i) = (ashaft) ^ -1 * dtheta * rad(i)
                Else
                    ' Series resistance of the two half-cells, dr/k each, gives the conductance
                    ' across the face. Example: 0.01/2 + 0.02/2 = 0.015, so a =
                    ' dtheta*rad(i)/0.015. A zero half falls back to the other.
                    a(i) = (ashaft + bshaft) ^ -1 * dtheta * rad(i)
                End If
            End Try

        Next i

        ' Zero conductance at the centre and outer node removes any flow through index 0 and past
        ' M.
        a(0) = 0#
        a(M) = 0#
    End Sub

    Sub calcapshaft()

        Dim i As Integer

        For i = 1 To M Step 1
            ' ap must take the old ap1 before ap1 is recomputed, so the update can use both the
            ' previous and the current capacitance.
            ap(i) = ap1(i)
            ' Annular sector capacitance per second: mean radius (r(i)+r(i-1))/2 times dtheta
            ' times deltar, times density and specific heat.
            ap1(i) = row(i) * Cp(i) * (rad(i) + rad(i - 1)) * dtheta * deltar(i) / (2 * deltat)


        Next i

    End Sub

    Sub calcteetcshaft()

        Dim i As Integer


        For i = 1 To concreteedge

            ' oldT is in Celsius and becomes Kelvin by adding 273. Each step adds deltat/3600
            ' hours of equivalent age, scaled by the temperature factor, so hotter nodes age
            ' faster.
            te(i) = Exp(E / R * (0.0033808911684900522 - 1.0 / (273 + oldT(i)))) * (deltat / 3600)

            sumte(i) = oldte(i) + te(i)
            oldte(i) = sumte(i)

            ' Early on, Tau/sumte is large and alpha is near 0. As the equivalent age grows, alpha
            ' approaches alphau. sumte only grows, because each increment is positive when deltat
            ' > 0.
            alpha(i) = alphau * Exp(-((Tau / sumte(i)) ^ Beta))

            Qlast(i) = Qtotal(i)
            Qtotal(i) = Hu * Wc * alpha(i)

            ' Qlast must be saved before Qtotal is overwritten, otherwise s would be zero. s is
            ' the heat released per second over this step.
            s(i) = (Qtotal(i) - Qlast(i)) / (deltat)

        Next i

        For i = concreteedge + 1 To M
            ' Nodes beyond concreteedge are soil and release no hydration heat.
            s(i) = 0
        Next i


    End Sub

    Sub calcqbeforestrip()
        Dim i As Integer, qi As Double, ho As Double

        Dim denop As Integer, hnewguessnop As Double, qisidep As Double

        ' With the side form, the boundary is node M and every inner node gets generation only.
        ' Without it, the boundary is M - 1, which adds its own half-cell generation to the flux.
        If usesideform Then

            denop = M - 1
            hnewguessnop = 0
        Else

            denop = M - 2
            hnewguessnop = s(M - 1) * (rad(M - 1) + rad(M - 2)) * dtheta * deltar(M - 1) / 2
        End If


        For i = 1 To denop

            q(i) = s(i) * (rad(i) + rad(i - 1)) * dtheta * deltar(i) / 2
            ' This is the coefficient on oldT(i) in the explicit update. If it is zero or
            ' negative, the scheme is unstable for this time step. The message only warns, and the
            ' step still runs.
            If ap(i) - a(i - 1) - a(i) <= 0 Then
                MsgBox("You have a stability problem in node " & i)
            End If
        Next

        ' The convection coefficient is zero when the node equals the air temperature, leaving
        ' only radiation and solar terms. The mean of the two temperatures must stay above -17.8,
        ' or the fractional power of a negative base gives NaN.
        h = 15.89 * sideroughness * 0.27820808696020616 * ((Ts + oldT(denop + 1)) / 2.0# + 17.8) ^ -0.181 * Abs(oldT(denop + 1) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5


        ' Incoming flux: convection from air at Ts, absorbed sky and ground radiation at Tsapp (in
        ' Kelvin), and absorbed solar.
        ho = h * Ts + alphaform * (airemmisivity + groundemmissivityside) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcalwidth


        ' Outgoing flux: convection at the surface temperature plus emitted radiation.
        qi = h * oldT(denop + 1) + emmform * bolt * (oldT(denop + 1) + 273) ^ 4

        ' Net flux per unit area times the arc length dtheta*rad gives heat per unit length for
        ' the boundary node.
        q(denop + 1) = (ho - qi) * (dtheta * rad(denop + 1)) + hnewguessnop
    End Sub

    Sub calcqafterremoval()
        Dim i As Integer, qisurface As Double
        Dim qi As Double, ho As Double, hi As Double

        For i = 1 To M - 2

            q(i) = s(i) * (rad(i) + rad(i - 1)) * dtheta * deltar(i) / 2
            If ap(i) - a(i - 1) - a(i) <= 0 Then
                MsgBox("You have a stability problem in node " & i)
            End If
        Next


        h = 15.89 * sideroughness * 0.27820808696020616 * ((Ts + oldT(M - 1)) / 2 + 17.8) ^ -0.181 * Abs(oldT(M - 1) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5

        ho = h * Ts + alphaconc * (airemmisivity + groundemmissivityside) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar * formsolarcalwidth
        qi = h * oldT(M - 1) + emmconc * bolt * (oldT(M - 1) + 273) ^ 4

        ' The loop above leaves i at M - 1, so s(i) here is the generation of the surface node M -
        ' 1 itself. The surface node gets its half-cell hydration heat on top of the net boundary
        ' flux.
        q(M - 1) = (ho - qi) * (dtheta * rad(M - 1)) + s(i) * (rad(M - 1) + rad(M - 2)) * dtheta * deltar(M - 1) / 2

        q(M) = 0
    End Sub

    Sub calcqwithblanket()
        Dim i As Integer, qi As Double, ho As Double

        For i = 1 To M - 1

            q(i) = s(i) * (rad(i) + rad(i - 1)) * dtheta * deltar(i) / 2
            If ap(i) - a(i - 1) - a(i) <= 0 Then
                MsgBox("You have a stability problem in node " & i)
            End If
        Next

        h = 15.89 * sideroughness * 0.27820808696020616 * ((Ts + oldT(M)) / 2 + 17.8) ^ -0.181 * Abs(oldT(M) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5

        ho = h * Ts + alphaform * (airemmisivity + groundemmissivityside) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcalwidth
        qi = h * oldT(M) + emmform * bolt * (oldT(M) + 273) ^ 4

        q(M) = (ho - qi) * (dtheta * rad(M))


    End Sub

    Sub calcqshaft()
        Dim i As Integer

        For i = 1 To M Step 1

            q(i) = s(i) * (rad(i) + rad(i - 1)) * dtheta * deltar(i) / 2
        Next i


    End Sub

    Sub calctempbeforestrip()

        Dim i As Integer, ii As Integer

        If steelonsides Then
            ii = M - 1
        Else
            ii = M
        End If


        For i = 1 To ii
            ' Explicit update. The neighbour temperatures are weighted by the conductances, q adds
            ' generation plus flux, and the old temperature is weighted by the previous
            ' capacitance less the conductances. Dividing by ap1 uses the capacitance for this
            ' step. With steel on the sides, node M (the form) is skipped and keeps its previous
            ' value.
            newT(i) = (oldT(i - 1) * a(i - 1) + oldT(i + 1) * a(i) + q(i) + (ap(i) - a(i - 1) - a(i)) * oldT(i)) / ap1(i)
        Next

        If formtoc.frmcircularcolumn.chksubmerged.Checked Then newT(ii) = watertemp

        For i = 1 To M
            oldT(i) = newT(i)
        Next

        ' Snapshots are stored every numtimes steps. Example: numtimes 4 stores step 8 in column 2
        ' and skips step 9.
        If time / numtimes = decimal.Truncate(time / numtimes) Then
            For i = 1 To M - 1

                T(i, time / numtimes) = newT(i)

            Next
        End If

    End Sub

    Sub calctempafterremoval()
        Dim i As Integer

        For i = 1 To M - 1
            newT(i) = (oldT(i - 1) * a(i - 1) + oldT(i + 1) * a(i) + q(i) + (ap(i) - a(i - 1) - a(i)) * oldT(i)) / ap1(i)
        Next

        If formtoc.frmcircularcolumn.chksubmerged.Checked Then newT(M - 1) = watertemp

        For i = 1 To M - 1
            oldT(i) = newT(i)
        Next

        If time / numtimes = decimal.Truncate(time / numtimes) Then
            For i = 1 To M - 1

                T(i, time / numtimes) = newT(i)

            Next
        End If
    End Sub

    Sub calctempwithblanket()
        Dim i As Integer

        For i = 1 To M Step 1
            newT(i) = (oldT(i - 1) * a(i - 1) + oldT(i + 1) * a(i) + q(i) + (ap(i) - a(i - 1) - a(i)) * oldT(i)) / ap1(i)
        Next

        If formtoc.frmcircularcolumn.chksubmerged.Checked Then newT(M) = watertemp
        For i = 1 To M Step 1
            oldT(i) = newT(i)
        Next

        If time / numtimes = decimal.Truncate(time / numtimes) Then
            For i = 1 To M - 1

                T(i, time / numtimes) = newT(i)

            Next
        End If
    End Sub

    Sub calctempshaft()

        Dim i As Integer


        For i = 1 To M - 1
            newT(i) = (oldT(i - 1) * a(i - 1) + oldT(i + 1) * a(i) + q(i) + (ap(i) - a(i - 1) - a(i)) * oldT(i)) / ap1(i)
        Next

        ' The outer soil node is a fixed-temperature far boundary.
        newT(M) = soiltemp

        ' When submerged, the concrete edge is held at water temperature.
        If formtoc.frmcircularcolumn.chksubmerged.Checked Then newT(concreteedge) = watertemp

        For i = 1 To M
            oldT(i) = newT(i)
        Next

        If time / numtimes = decimal.Truncate(time / numtimes) Then
            For i = 1 To concreteedge

                T(i, time / numtimes) = newT(i)

            Next
        End If

    End Sub

    Private Sub backgroundcalculator_DoWork(sender As Object, e As DoWorkEventArgs)

        ' The soil option selects the shaft grid, otherwise the column stages run.
        If formtoc.frmcircularcolumn.chksoil.Checked = False Then
            calcfinitedifferencecolumn()
        Else
            calcfinitedifferenceshaft()
        End If

        calculateprofile()

    End Sub

    Sub calcfinitedifferencecolumn()

        firstinitializationcolumn()

        assignruntimesforconstructionstagescolumn()

        calcfinitebeforeremovalcolumn()

        calcfiniteafterremovalcolumn()

        If hasblanket Then calcfinitecurewithblanketcolumn()


        If hasblanket = False Then calcfinitecurewithoutblanketcolumn()

        finishcalculationscolumn()

    End Sub

    Sub firstinitializationcolumn()

        'This sub initilializes all the arrays and constants for the finite 
        'difference equation

        time = 1

        formbeenremoved = False
        blanketon = False
        issurfacerough = False
        sideroughness = 1




        Call calcstartdayinjulian() 'calculates the julian start day

        Call assignconstantscolumn() 'assigns all the properties from the form to the program
        Call assignconstantsforeverything()
        Call redimarrayscolumn() 're-dimensions all the arrays from the temperature programs
        Call constantarrayscolumn()
        Call singlevariables()


        Tinf(0) = Ts

        Call initializearrayscolumn()


        Call calckandCpcolumn()

        Call initializeap1column()
    End Sub

    Sub assignruntimesforconstructionstagescolumn()
        'This sub assigns the run time for each stage

        If timeform < totaltime * 24 And specialcure = False Then
            beforeremoval = timeform
            ' All durations are in hours. Example: 7 days with the form off at 48 gives 48 h
            ' before removal and 120 h after.
            afterremoval = totaltime * 24 - timeform
            afterblanket = 0.0#
        ElseIf specialcure Then
            beforeremoval = timeform
            afterremoval = timedelay
            ' If timeform + timedelay exceeds the total, this is negative and the blanket loop
            ' runs zero times.
            afterblanket = totaltime * 24 - timeform - timedelay
        Else
            beforeremoval = totaltime * 24
            afterremoval = 0.0#
            afterblanket = 0.0#
        End If

    End Sub

    Sub calcfinitebeforeremovalcolumn()

        'This sub calculates the temperature for each node

        Dim i As Integer, lastiteration As Integer

        ' Example: 48 h with deltat 300 s gives 576 steps. A partial step at the end is dropped.
        lastiteration = decimal.Truncate(beforeremoval * 3600 / deltat)

        For i = 1 To lastiteration

            ' Per-step order matters: properties, conductances, capacitances, generation, flux
            ' (which reads s), then temperatures.
            Call calckandCpcolumn()

            Call calcacolumn()

            Call calcapcolumn()

            Call calcteetccolumn()

            Call calcqbeforestrip()

            Call calctempbeforestrip()
            ' time advances after the update, so the snapshot test uses the step just finished.
            time = time + 1

            singlevariables()

        Next i

    End Sub


    Sub calcfiniteafterremovalcolumn()

        formbeenremoved = True

        'assigns the material properties for the surface roughness to reflect the

        'properties with the form stripped off. The form has to be put back on to be

        'considered as having the same high surface area as the original surface.

        sideroughness = 1.52

        issurfacerough = True

        'conditions the formula so that in the calcflux function so that the steel

        'side is now not included


        steelonsides = False


        usesideform = False

        ' The former form node is set to air temperature. The stripped-surface flags are set even
        ' when afterremoval is 0, so the next stage still sees the bare surface.
        oldT(M) = Ts
        newT(M) = Ts

        'subprogram determines Hi, Ho, and Qs for the external boundary.
        'subprogram determines capacitance and conductivity for used element
        'subprogram determines temperature at nodes at each time after the form
        'is stripped.

        Dim i As Integer, lastiteration As Integer

        If afterremoval = 0 Then Exit Sub

        lastiteration = decimal.Truncate(afterremoval * 3600 / deltat)

        For i = 1 To lastiteration

            Call calckandCpcolumn()

            Call calcacolumn()

            Call calcapcolumn()

            Call calcteetccolumn()

            Call calcqafterremoval()

            Call calctempafterremoval()
            time = time + 1

            singlevariables()


        Next i
    End Sub

    Sub calcfinitecurewithblanketcolumn()


        'This sub calculates the temperature for each node

        
        If plasitconsidesafterremoval = True Then
            sideroughness = 1
        Else
            sideroughness = 1.52 '     #If the steel is to be considered from this point on, you should use this equation for roughness#
        End If

        usesideform = True

        'the form is gone at this point but you will use the blanket properties 

        'instead of the form properties

        formbeenremoved = False 'now put false so it will take formpressure

        'all the sub below assign values to formthick, kform, etc. because the 

        'sub after remove uses these variables to calculate things.

        formthick = blanketthick


        kform = blanketk

        rowform = blanketrow

        cpform = blanketcp

        alphaform = afterconcabs

        emmform = afterconcemm

        'conditions the formula in the calc flux function to not calculate
        'the presence of a blanket for the dirt side.
        'the formula deals with how the flux processes.

        'calculates temperature for time after blanket is placed.
        'uses the dirt side as the external surface
        oldT(M) = Ts

        ' The form variables now hold blanket values, so the arrays and initial capacitances must
        ' be rebuilt before stepping.
        Call constantarrayscolumn() 'this changes the value of m, row, etc. to be that for the

        'new form (which is the blanket)

        Call initializeap1column()

        Dim i As Integer, lastiteration As Integer

        ' Exit only after the rebuild, so the blanket state is in place even with no blanket time.
        If afterblanket = 0 Then Exit Sub

        lastiteration = decimal.Truncate(afterblanket * 3600 / deltat)

        For i = 1 To lastiteration

            Call calckandCpcolumn()

            Call calcacolumn()

            Call calcapcolumn()

            Call calcteetccolumn()

            Call calcqwithblanket()

            Call calctempwithblanket()
            time = time + 1

            singlevariables()


        Next i
    End Sub

    Sub calcfinitecurewithoutblanketcolumn()


        'conditions the formula so that the calcflux function so that the dirt
        'side is the same as the anylytical solution
        'this says that there is no blanket
        'no conversion of rowform, mform, etc. is needed because the initial
        'boundary condition is the same in the analytical solution and the
        'finite difference solution. rowform, mform, etc should remain at
        'their original conditions
        'just m changes because after the strip, the area from which the moisture
        'diffuses changes for the finite difference solution,but not for the
        'analytical solution.
        alphaform = afterconcabs

        emmform = afterconcemm

        If plasitconsidesafterremoval = True Then
            sideroughness = 1
        Else
            sideroughness = 1.52 '     #If the steel is to be considered from this point on, you should use this equation for roughness#
        End If

        'the concrete surface area and the area that the beginning boundary condition
        'was obtained are different. Use newm because it will take the concrete
        'surface area into account when used in the calc flux equation.
        'calculates the temperature for the time after the removal of the form.
        'newm has to be used because the 'calctemp' equation uses m, not newm

        Dim i As Integer, lastiteration As Integer

        If afterblanket = 0 Then Exit Sub

        lastiteration = decimal.Truncate(afterblanket * 3600 / deltat)

        For i = 1 To lastiteration

            Call calckandCpcolumn()

            Call calcacolumn()

            Call calcapcolumn()

            Call calcteetccolumn()

            Call calcqafterremoval()

            Call calctempafterremoval()
            time = time + 1

            singlevariables()


        Next i
    End Sub

    Sub finishcalculationscolumn()

        If formtoc.frmmechanicalproperties.radnursesaul.Checked Then
            Call nursesaul()
            ' Strength is estimated only when the fitted constants are nonzero.
            If avar <> 0 And b <> 0 Then
                Call compressivestrength()

            End If
        Else
            Call equivage()
            If fcult <> 0 And betas <> 0 And taus <> 0 Then
                Call compressivestrengthequivage()
            End If
        End If

        stopprogressbar = True

        formtoc.frminputcheck.stopcalculating = True

        ' Signals the worker to stop once results are complete.
        backgroundCalculator.CancelAsync()

    End Sub

    Sub calcfinitedifferenceshaft()

        firstinitializationshaft()

        calcfiniteshaft()

        finishcalculationsshaft()

    End Sub

    Sub firstinitializationshaft()

        'This sub initilializes all the arrays and constants for the finite difference equation

        time = 1


        formbeenremoved = False
        blanketon = False
        issurfacerough = False
        sideroughness = 1

        Call assignconstantsshaft() 'assigns all the properties from the form to the program
        Call assignconstantsforeverything()
        Call redimarraysshaft() 're-dimensions all the arrays from the temperature programs
        Call constantarraysshaft()
        Call initializearraysshaft()
        Call calckandCpshaft()

        Call initializeap1shaft()

    End Sub


    Sub calcfiniteshaft()

        'This sub calculates the temperature for each node

        Dim i As Integer, lastiteration As Integer


        lastiteration = decimal.Truncate((totaltime * 24 * 3600) / deltat)

        For i = 1 To lastiteration

            Call calckandCpshaft()

            Call calcashaft()

            Call calcapshaft()

            Call calcteetcshaft()

            Call calcqshaft()

            Call calctempshaft()
            time = time + 1

        Next i

    End Sub

    Sub finishcalculationsshaft()
        ' M is overwritten here, so the shaft grid size is not kept after this point.
        M = concreteedge + 1
        If formtoc.frmmechanicalproperties.radnursesaul.Checked Then
            Call nursesaul()
            If avar <> 0 And b <> 0 Then
                Call compressivestrength()

            End If
        Else
            Call equivage()
            If fcult <> 0 And taus <> 0 And betas <> 0 Then
                Call compressivestrengthequivage()
            End If
        End If

        stopprogressbar = True

        formtoc.frminputcheck.stopcalculating = True

        backgroundCalculator.CancelAsync()

    End Sub

    Sub calc1Ddiffusion(numyears As Double, concretedepth As Double, depthsteel As Double, m As Double, Dref As Double, tref As Double,
                            initialconc As Double, ByVal Tconc(,) As Double, ByVal Tr As Double, ByVal startdate As Double,
                        ByVal useprecastpanel As Boolean, ByVal panelD As Double, ByVal panelm As Double, ByVal panelage As Double, ByVal agefirstexposure As Double, ByVal initialCl(,) As Double)


        Dim maxCsum As Double = 20
        Dim timeindex As Integer, dayofyear As Double = 0.0#, equivalengstructureage As Double


        Clthreshhold = formtoc.frmcorrosioninputs.nudtopClthresshold.Value


        redimarraysconc1d(depthsteel, concretedepth, numyears)


        calcdistances1d()


        initializeconcentration1d(0.0#)

        Dim Temperature As Double, StartDiffusionTime As Double


        'to set the effective age when a structure does not start at year 0.

        If formtoc.frmcorrosioninputs.chkexistingstructure.Checked = True Then
            ' An existing structure starts with its age already counted in days.
            equivalentdayschloride = formtoc.frmcorrosioninputs.nudexistingstructureage.Value * 365
            StartDiffusionTime = formtoc.frmcorrosioninputs.nudexistingstructureage.Value * 365
        Else
            equivalentdayschloride = 0
            StartDiffusionTime = 0
        End If
        changelabel = True

        calculationlabel = "Calculating Chloride Diffusion"

        For timeindex = 1 To numtimesteps1D

            backgroundCalculator.ReportProgress(timeindex / numtimesteps1D * 100)

            Temperature = calculatetemperature(timeindex, startdate, Tconc)

            calcD1d(timeindex, Dref, m, tref, maxCsum, Temperature, useprecastpanel, panelD, panelm, panelage, StartDiffusionTime)

            calca01d()
            calcsurfaceconcentration1d(timeindex, agefirstexposure, initialCl)

            calcconcentration1d(timeindex)

        Next

    End Sub

    Private Sub redimarraysconc1d(depthsteel As Double, concretedepth As Double, numyears As Double)

        Dim arraysize As Integer

        'this will set the depth intervals to 2mm for  all calculations
        nodespacing1D = 0.002

        'Need to reset equivalent days if switchign back from maint. phase to no maint. phase.
        'since cor inputs, material properties, and cost criteria run twice, need to set it every time.

        equivalentdayschloride = 0

        ' A higher top D gets more steps per year. Above 150 the spacing also widens to 6 mm.
        If formtoc.frmcorrosioninputs.nudtopD.Value > 100 Then
            numtimestepsperyear1D = 1000
            If formtoc.frmcorrosioninputs.nudtopD.Value > 150 Then
                nodespacing1D = 0.006
                numtimestepsperyear1D = 2000
            End If
        Else
            numtimestepsperyear1D = 500
        End If


        ' Example: 0.1 m depth at 2 mm gives 51 nodes.
        numnodes1D = decimal.Truncate(concretedepth / nodespacing1D) + 1

        ' Conc1D keeps every step. Example: 500 per year for 50 years gives 25000 rows.
        numtimesteps1D = numtimestepsperyear1D * numyears

        animationsteps = decimal.Truncate(numtimestepsperyear1D / 10)

        ReDim D1D(numnodes1D + 1), Conc1D(numtimesteps1D, numnodes1D)
        ReDim a01D(numnodes1D + 1), dx1D(numnodes1D + 1), deltax1D(numnodes1D + 1)
        ReDim depthnode(numnodes1D + 1)
        ReDim topsteelCl(numtimesteps1D + 1), steelCl(numtimesteps1D + 1), dlocation1d(numnodes1D + 1)

    End Sub

    Private Sub calcdistances1d()

        Dim i As Integer, maxloc As Double

        deltax1D(0) = 0
        dx1D(0) = 0
        depthnode(0) = 0
        ' The end nodes cover half a spacing. With 2 mm spacing, depths are 1, 3, 5 mm and so on,
        ' with the last step being 1 mm.
        deltax1D(1) = nodespacing1D / 2
        dx1D(1) = deltax1D(1)
        depthnode(1) = deltax1D(1)


        For i = 2 To numnodes1D - 1

            deltax1D(i) = nodespacing1D
            dx1D(i) = deltax1D(i) / 2
            depthnode(i) = depthnode(i - 1) + deltax1D(i)

        Next

        deltax1D(numnodes1D) = nodespacing1D / 2

        dx1D(numnodes1D) = deltax1D(numnodes1D)
        depthnode(numnodes1D) = depthnode(numnodes1D - 1) + deltax1D(numnodes1D)

        maxloc = 0
        For i = numnodes1D To 1 Step -1


            ' Measured from the deepest node. With 2 mm spacing this gives 0, 1, 3, 5 mm moving
            ' toward the surface.
            dlocation1d(i) = maxloc

            If i = numnodes1D + 1 Then GoTo skip

            maxloc = dx1D(i) + dx1D(i + 1) + maxloc

skip:
        Next i

    End Sub

    Private Sub initializeconcentration1d(initialconc As Double)
        'this sub initializes the chloride concentration at all the noes on
        'at the first time step.

        'set concentration at time 0 = to zero. Boundary condition at the surface is set 
        'at each time step

        Dim depthindex As Integer

        For depthindex = 1 To numnodes1D

            Conc1D(0, depthindex) = initialconc

        Next depthindex

    End Sub

    Function calculatetemperature(i As Integer, startdate As Integer, Tconc As Double(,)) As Double
        'This sub calculates the temperature at the current time step of interest by estimating from
        'two temperature values. For example, if the current time step is between two months at a time step
        'of a month then it will estimate the temperature from those two times based on the fraction.
        Dim days As Double, counter As Integer
        Dim indexbefore As Integer, indexafter As Integer, timeintervalsize As Double


        indexbefore = 0
        counter = 0
        Dim checkvar As Boolean = False
        Dim doubleindex As Double, interpolatedtemp As Double

        'loop to determine what times the current time is between
        days = i * 365 / numtimestepsperyear1D
        ' Wraps the simulation day into a day of the year from startdate. Example: startdate 300
        ' and 100 days give 35.
        doubleindex = days + startdate - decimal.Truncate((days + startdate) / 365) * 365
        ' Row 0 of Tconc holds days of the year and row 1 holds temperatures. The days are assumed
        ' ascending. The search stops at the last entry on or before the day; a day before the
        ' first entry starts from the last entry, a year earlier.
        counter = Tconc.GetUpperBound(1)
        If doubleindex >= Tconc(0, counter - 1) Then
            indexbefore = counter - 1
        ElseIf doubleindex < Tconc(0, 0) Then
            indexbefore = counter - 1
            doubleindex = doubleindex + 365
        Else

            Do Until checkvar = True
                If doubleindex < Tconc(0, indexbefore + 1) Then
                    checkvar = True
                Else
                    indexbefore = indexbefore + 1
                End If
            Loop
        End If

        'this will interpolate the temp based on where the days is at in between the two temps
        ' i= index after and i-1 =index before


        indexafter = indexbefore
        If indexafter = counter - 1 Then
            indexbefore = 0
            ' The interval between the last and first table entries spans the year end. Example:
            ' entries at day 335 and day 15 are 45 days apart.
            timeintervalsize = 365 - Tconc(0, indexafter) + Tconc(0, indexbefore)
        Else
            indexbefore = indexafter + 1
            timeintervalsize = Tconc(0, indexbefore) - Tconc(0, indexafter) ' if it is just a month step then it will be a month
        End If

        Dim intervalfraction As Double = (doubleindex - Tconc(0, indexafter)) / timeintervalsize
        interpolatedtemp = Tconc(1, indexafter) - (Tconc(1, indexafter) - Tconc(1, indexbefore)) * intervalfraction
        Return interpolatedtemp

    End Function

    Private Sub calcD1d(i As Integer, Dref As Double, m As Double, tref As Double, Tr As Double, Tconcrete As Double,
                            useprecastpanel As Boolean, panelD As Double, panelm As Double, panelage As Double, existingstructureage As Double)

        'this sub calculates the diffusion coefficient for all the noes at the current time step
        ' Dref is the reference diffusion value, tref is the reference time in days, Tr is the reference temperature
        'at which the reference diffusion occurs.
        Dim generalcalcs As New generalcalcs()
        Dim timeindex As Integer, days As Double, Dconcrete As Double

        ' The concrete's age: an existing structure enters the analysis already existingstructureage days old.
        days = i * 365 / numtimestepsperyear1D + existingstructureage  'the time step required for the diffusion calculation

        'diff is the diffusion coefficient for the current time step. If it is not a precast panel then it will just be the
        'diffusion for any concrete
        Dconcrete = generalcalcs.getDiffusion(Dref, m, days, Tconcrete, Tr)


        ' D is uniform over depth and changes only with age and temperature.
        For timeindex = 1 To numnodes1D    'this code assigns the diffusion to all nodes since it is constant for all non corrugate conditions
            D1D(timeindex) = Dconcrete
        Next


    End Sub

    Private Sub calca01d()
        Dim i As Integer, a As Double, b As Double

        For i = 1 To numnodes1D

            Try
                a = dx1D(i) / D1D(i)
                b = dx1D(i + 1) / D1D(i + 1)
            Catch ex As DivideByZeroException
                MsgBox("You are dividing by zero in a0", MsgBoxStyle.OkOnly)
            Finally

                If a = 0 And b = 0 Then
                    a01D(i) = 0
                ElseIf a = 0 Then
                    a01D(i) = (b) ^ -1 * dtheta * depthnode(i)

                ElseIf b = 0 Then
                    a01D(i) = (a) ^ -1 * dtheta * depthnode(i)
                Else
                    a01D(i) = (a + b) ^ -1 * dtheta * depthnode(i)
                End If
            End Try


        Next i

        a01D(numnodes1D) = 0
        a01D(0) = 0

    End Sub

    Private Sub calcsurfaceconcentration1d(i As Integer, agefirstexposure As Double, initialCl As Double(,))
        'This sub calcuates the surface concentration. There are different methods available to apply the surface concentration.
        'It will either use a constant concentration or the proportion of the saturated concentration.

        Dim Static_Clconc As Boolean

        Dim timeelapsed As Double, timestep As Double, maxCsum As Double, timeelapsed2 As Double


        Dim construct As Double

        construct = formtoc.frmcorrosioninputs.nudbuildupconstant.Value
        maxtopconc = formtoc.frmcorrosioninputs.nudmaxCs.Value

        If formtoc.frmcorrosioninputs.cboexposureclass.Text = "Splash Zone" Then

            topsurfaceC1D = maxtopconc
            equivalentdayschloride = (i * 365) / numtimestepsperyear1D - agefirstexposure

        Else 'this occurs for all oth exposure classes except splash zone.

            If formtoc.frmcorrosioninputs.radmembrane.Checked Then 'if the radmembrane is checked for the top surface.

                timeelapsed = (i * 365) / numtimestepsperyear1D - agefirstexposure
                timestep = timeelapsed - (((i - 1) * 365) / numtimestepsperyear1D - agefirstexposure)
                ' Until the membrane's degradation period ends, each step's exposure is weighted
                ' by the elapsed fraction. After that, steps count in full.
                If timeelapsed / (formtoc.frmcorrosioninputs.nudmembranedegradation.Value * 365) > 1 Then
                    equivalentdayschloride = timestep + equivalentdayschloride
                Else
                    equivalentdayschloride = timestep * timeelapsed / (formtoc.frmcorrosioninputs.nudmembranedegradation.Value * 365) + equivalentdayschloride
                End If

                If timeelapsed < 0 Then equivalentdayschloride = 0
            ElseIf formtoc.frmcorrosioninputs.radsealer.Checked Then 'if sealer is applied and assume it is reaaplied after a certain number of years.
                'It is not applied here if the surface is not exposed to chlorides (below the water table, in pipes, under structure
                'where the water table is below the top surface, or below a slab.
                timeelapsed = (i * 365) / numtimestepsperyear1D
                ' This is the time since the last reapplication (the fractional part of the cycle
                ' times its length). Example: reapply every 5 years, at 12 years it gives 2 years.
                lastsealerapplication = (timeelapsed / (formtoc.frmcorrosioninputs.nudsealerreapplication.Value * 365) -
                                Truncate(timeelapsed / (formtoc.frmcorrosioninputs.nudsealerreapplication.Value * 365))) *
                                (formtoc.frmcorrosioninputs.nudsealerreapplication.Value * 365)

                ' Effectiveness ramps linearly from 0 right after application to 1 at the
                ' degradation time. Example: 2 years since application with 4-year degradation
                ' gives 0.5.
                If lastsealerapplication / (formtoc.frmcorrosioninputs.nudsealerdegradation.Value * 365) > 1 Then
                    sealereffectiveness = 1
                Else
                    sealereffectiveness = (lastsealerapplication / (formtoc.frmcorrosioninputs.nudsealerdegradation.Value * 365))
                End If


                timeelapsed2 = (i - 1) * 365 / numtimestepsperyear1D
                timestep = timeelapsed - timeelapsed2
                equivalentdayschloride = timestep * sealereffectiveness + equivalentdayschloride 'this assume the sealer degradation occurs linearly
                If timeelapsed - agefirstexposure < 0 Then equivalentdayschloride = 0

            Else 'otherwise, no new methods available for protecting the surface
                timeelapsed = (i * 365) / numtimestepsperyear1D - agefirstexposure
                timestep = timeelapsed - (((i - 1) * 365) / numtimestepsperyear1D - agefirstexposure)
                equivalentdayschloride = timeelapsed
            End If

            ' Surface chloride builds up hyperbolically with effective exposure years. Example:
            ' construct 0.5 per year after 2 effective years gives 1/(1+1), which is half of
            ' maxtopconc.
            topsurfaceC1D = maxtopconc * (construct * equivalentdayschloride / 365 / (1 + construct * equivalentdayschloride / 365))

        End If


        If topsurfaceC1D > maxtopconc Then topsurfaceC1D = maxtopconc


        'this will make sure that if there is some concentration that increases the look up table profile then initial conc will be used
        ' as the new intial conc at time zero in the look up table.
        If IsNothing(initialCl) Then
            ' Before first exposure the surface takes 0, or the first value of the supplied
            ' initial profile.
            If equivalentdayschloride <= 0 Then topsurfaceC1D = 0
        Else
            If equivalentdayschloride <= 0 Then topsurfaceC1D = initialCl(1, 0)
        End If

        Conc1D(0, 0) = topsurfaceC1D

    End Sub


    Private Sub calcconcentration1d(i As Integer)
        'This sub calculates the chloride concentration at all the nodes excepts for the top surface

        Dim node As Integer, conversiontoseconds As Double


        ' Step length in seconds. Example: 500 steps per year gives 0.73 days, which is 63072 s.
        conversiontoseconds = 365 / numtimestepsperyear1D * 24 * 60 * 60

        Conc1D(i, numnodes1D) = topsurfaceC1D
        For node = 1 To numnodes1D - 1


            Conc1D(i, node) = Conc1D(i - 1, node) + (Conc1D(i - 1, node - 1) * a01D(node - 1) + Conc1D(i - 1, node + 1) * a01D(node) -
                                         Conc1D(i - 1, node) * a01D(node - 1) - Conc1D(i - 1, node) * a01D(node)) * conversiontoseconds / (deltax1D(node) * dtheta * depthnode(node))

            If node = numnodes1D - 1 Then
                Conc1D(i, node) = Conc1D(i - 1, node) + (Conc1D(i - 1, node - 1) * a01D(node - 1) + Conc1D(i - 1, node + 1) * a01D(node) -
                                         Conc1D(i - 1, node) * a01D(node - 1) - Conc1D(i - 1, node) * a01D(node)) * conversiontoseconds / (deltax1D(node) * dtheta * depthnode(node))

            End If
        Next


    End Sub

End Class
