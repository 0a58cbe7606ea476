' Advances a two-dimensional explicit finite-difference heat model of a concrete footing in soil,
' with a top blanket row and cement hydration heat, then runs the chloride, strength and thermal
' stress analyses on the results. The background worker first initializes material properties and
' capacitances, then runs two time-stepping phases: one with the blanket row decoupled and one
' with it coupled. Each step rebuilds properties, the conductances a0 and a1, the capacitances ap
' and ap1, the hydration heat s and the source q, then solves for newT. All methods share the
' form-level grids indexed (row j, column i), plus oldT, time and the boundary indices concbottom
' and concside.
Option Explicit On

Imports System.Math
Imports System.Data.OleDb

Partial Public Class formrectfootsoilfinite
    Inherits System.Windows.Forms.Form

#Region " Preparation for Finite Difference Solution "

#Region " Initialize Arrays "
    ''' <summary>
    ''' Fills each node's thermal capacitance as density times specific heat times cell area divided
    ''' by the time step; calckandCp must run first so that row and Cp hold values.
    ''' </summary>
    Public Sub initializeap1()

        Dim j, i As Integer
        For j = 1 To M
            For i = 1 To N
                ap1(j, i) = row(j, i) * Cp(j, i) * deltax(j, i) * deltay(j, i) / deltat(j, i)
            Next
        Next

    End Sub
#End Region

#Region " Each time step "

    ''' <summary>
    ''' Assigns conductivity, specific heat and density per node: row 1 gets blanket values, rows
    ''' below concbottom and columns beyond concside get soil values, and the remaining rows
    ''' 2..concbottom get concrete values that depend on the hydration degree alpha. Row 0 matches
    ''' no branch, so it keeps whatever it held before.
    ''' </summary>
    Public Sub calckandCp()

        Dim i, j As Integer
        For j = 0 To M
            For i = 0 To N

                If j = 1 Then
                    k(j, i) = topblanketk
                    Cp(j, i) = topblanketcp
                    row(j, i) = topblanketrow
                ElseIf j > concbottom Then
                    k(j, i) = ksoil
                    Cp(j, i) = cpsoil
                    row(j, i) = rowsoil
                ElseIf i > concside And j > 1 And j <= concbottom Then
                    k(j, i) = ksoil
                    Cp(j, i) = cpsoil
                    row(j, i) = rowsoil
                ElseIf j > 1 And j <= concbottom And i <= concside Then
                    ' Conductivity falls linearly with hydration, from 1.33*kconc at alpha=0 to
                    ' kconc at alpha=1; at alpha=0.5 it is 1.165*kconc.
                    k(j, i) = kconc * (1.33 - 0.33 * alpha(j, i))
                    ' Specific heat of the hydrated cement rises with the previous temperature,
                    ' for example 8.4*20+339 = 507 J/kg-C at 20 C.
                    Ccef = (8.4 * oldT(j, i) + 339) 'J/kg-C
                    ' Mass-weighted mix of hydrated and unhydrated cement, aggregate and water
                    ' heat capacities, divided by concrete density to give a per-kg value.
                    Cp(j, i) = 1 / rowconc * (Wc * alpha(j, i) * Ccef + Wc * (1 - alpha(j, i)) * Cc + Wa * Ca + Ww * Cw)
                    row(j, i) = rowconc
                End If

            Next
        Next

    End Sub

    ''' <summary>
    ''' Computes the horizontal conductance between node i and node i+1 by treating the two cell
    ''' resistances dx/k in series and scaling by the cell height. For example, dx=0.1 and k=2 on
    ''' one side, dx=0.1 and k=1 on the other, with deltay=0.1, give 0.1/(0.05+0.1) = 0.667.
    ''' </summary>
    Public Sub calca0()

        Dim i, j As Integer
        Dim x, y As Double 'temporary holders of k values for shorter formulas
        For j = 1 To M
            For i = 1 To N - 1
                Try
                    x = dx(j, i) / k(j, i)
                    y = dx(j, i + 1) / k(j, i + 1)
                Catch ex As System.DivideByZeroException
                    MsgBox("You are dividing by zero in a0")
                Finally
                    ' A zero resistance on one side leaves only the other side's resistance, and
                    ' zero on both sides gives no coupling.
                    If x = 0 And y = 0 Then
                        a0(j, i) = 0
                    ElseIf x = 0 Then
                        a0(j, i) = (y ^ -1) * deltay(j, i)
                    ElseIf y = 0 Then
                        a0(j, i) = (x ^ -1) * deltay(j, i)
                    Else
                        a0(j, i) = ((x + y) ^ -1) * deltay(j, i)
                    End If
                    ' At the concrete side face, only the neighbouring cell's resistance is used,
                    ' overriding the series value just computed.
                    If i = concside Then
                        a0(j, concside) = (y ^ -1) * deltay(j, i)
                    End If
                End Try
            Next
            ' Zero conductance at columns 0 and N makes the outer side edges adiabatic, so the
            ' solver's reads of column 0 and column N+1 carry no weight.
            a0(j, N) = 0
            a0(j, 0) = 0
        Next

    End Sub

    ''' <summary>
    ''' Vertical counterpart of calca0: conductance between row j and row j+1 from the series
    ''' resistances dy/k, scaled by cell width, with overrides at the blanket row and at the
    ''' concrete bottom.
    ''' </summary>
    Public Sub calca1()

        Dim i, j As Integer
        Dim x, y As Double 'temporary holders of k values for shorter formulase
        For i = 1 To N
            For j = 1 To M - 1
                Try
                    x = dy(j, i) / k(j, i)
                    y = dy(j + 1, i) / k(j + 1, i)
                Catch ex As System.DivideByZeroException
                    MsgBox("You are dividing by zero in a0")
                Finally
                    If x = 0 And y = 0 Then
                        a1(j, i) = 0
                    ElseIf x = 0 Then
                        a1(j, i) = (y ^ -1) * deltax(j, i)
                    ElseIf y = 0 Then
                        a1(j, i) = (x ^ -1) * deltax(j, i)
                    Else
                        a1(j, i) = ((x + y) ^ -1) * deltax(j, i)
                    End If
                End Try
                ' These overrides run after the Try block and replace the series result: row 1
                ' uses only the blanket's own resistance, and row concbottom uses only the cell
                ' below it.
                If j = 1 Then
                    a1(j, i) = (x ^ -1) * deltax(j, i)
                End If
                If j = concbottom Then
                    a1(j, i) = (y ^ -1) * deltax(j, i)
                End If
            Next
            ' Rows 0 and M get no vertical coupling, closing the top and bottom of the grid.
            a1(0, i) = 0
            a1(M, i) = 0
            ' While the blanket is not on, the link between blanket row 1 and concrete row 2 is
            ' cut, so the concrete surface exchanges heat only through the q terms.
            If cureblanketontop = False Then
                a1(1, i) = 0
            End If
        Next

    End Sub

    ''' <summary>
    ''' Shifts last step's capacitance into ap before recomputing ap1 from current properties, so
    ''' the update divides by the new capacitance while weighting oldT by the old one; it must run
    ''' after calckandCp in each step.
    ''' </summary>
    Public Sub calcap()

        Dim i, j As Integer
        For j = 1 To M
            For i = 1 To N
                ap(j, i) = ap1(j, i)
                ap1(j, i) = row(j, i) * Cp(j, i) * deltax(j, i) * deltay(j, i) / deltat(j, i)
            Next
        Next

    End Sub

    ''' <summary>
    ''' Advances the hydration state of concrete nodes only: the Arrhenius-weighted equivalent age
    ''' for this step, in hours, is added to the running total, then alpha, the cumulative heat and
    ''' the heat rate are derived from it.
    ''' </summary>
    Public Sub calcteetc()

        Dim j, i As Integer
        For j = 2 To concbottom
            For i = 1 To concside
                te(j, i) = Exp(E / R * (0.00338089120292109 - 1 / (273 + oldT(j, i)))) * (deltat(j, i) / 3600) 'Hrs
                ' oldte and sumte end each step equal, so oldte carries the accumulated equivalent
                ' age into the next call.
                sumte(j, i) = oldte(j, i) + te(j, i) 'Hrs
                oldte(j, i) = sumte(j, i)
                ' Hydration degree follows an exponential curve in equivalent age that approaches
                ' alphau as sumte grows.
                alpha(j, i) = alphau * Exp(-(Tau / sumte(j, i)) ^ Beta)
                ' The previous cumulative heat must be saved before Qtotal is overwritten, because
                ' s is the increment over this step.
                Qlast(j, i) = Qtotal(j, i) '(kJ/m3)
                Qtotal(j, i) = Hu * Wc * alpha(j, i) ' kJ/m3 produced by cement hydration
                s(j, i) = (Qtotal(j, i) - Qlast(j, i)) / deltat(j, i) 'kJ/m3-h
            Next
        Next

    End Sub

    ''' <summary>
    ''' Handles the phase in which the blanket row is decoupled: row 2 is the exposed concrete
    ''' surface and receives convection, sky radiation, solar gain and generated heat.
    ''' </summary>
    Sub calcqbeforeblanket()
        'Creates the q matrix and puts in only the known q values during the forming phase
        'the q values are heat generated (per volume) in concrete in kJ/m3-h. 
        'The Heat convection is partially determined by Ts, and is part of the matrix calcs
        Dim i, j As Integer
        Dim qnet, qradin, qradout, emm As Double
        For j = 1 To M
            For i = 1 To N
                ' A lower coefficient (10.15) is used when the air is warmer than the surface and
                ' a higher one (20.4) otherwise; the result scales with the temperature difference
                ' to the power 0.266 and with wind speed, then with surface roughness.
                If Ts > oldT(j, i) And j = 2 Then
                    emm = 10.15
                    htop = emm * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * (Abs(oldT(j, i) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    htop = htop * toproughness
                Else
                    emm = 20.4
                    htop = emm * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * (Abs(oldT(j, i) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5 'W/m2 C
                    htop = htop * toproughness
                End If
                If j = 2 Then
                    ' Incoming flux at the surface: convection from air at Ts, absorbed sky
                    ' radiation at Tsapp in kelvin and absorbed solar; the outgoing flux is
                    ' convection plus emitted radiation at the node temperature.
                    qradin = htop * Ts + alphaconc * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar 'kJ/m2-h
                    qradout = (htop * (oldT(j, i))) + (emmconc * (bolt * (oldT(j, i) + 273) ^ 4))
                    ' Net surface flux is multiplied by the cell width, and the hydration heat
                    ' rate by the cell area, so that both are in the same per-node units as the
                    ' conductance terms.
                    q(j, i) = ((deltax(j, i) * (qradin - qradout))) + (s(j, i) * deltax(j, i) * deltay(j, i))
                ElseIf j > 2 And j <= concbottom And i <= concside Then
                    q(j, i) = s(j, i) * deltax(j, i) * deltay(j, i)
                Else
                    q(j, i) = 0
                End If

                ' The explicit scheme needs a positive weight on oldT, namely ap minus the four
                ' conductances. For example, ap=10 with conductances 2, 2, 3 and 3 gives 0 and
                ' raises the warning.
                If ap(j, i) - a0(j, i - 1) - a0(j, i) - a1(j - 1, i) - a1(j, i) <= 0 Then
                    MsgBox("You have a stability problem in node " & j & ", " & i & "The row, a0, a0(j-1), a1(i-1), a1 are " & " " & ksoil & " " & row(j, i) & " " & k(j, i - 1) & " " & k(j, i) & " " & k(j - 1, i) & " " & dx(j, i) & " concbottom " & concbottom)
                End If

            Next
        Next

    End Sub

    ''' <summary>
    ''' Same as calcqbeforeblanket, except that the exposed surface is blanket row 1, using the
    ''' blanket's absorptivity and emissivity and carrying no generated heat, while concrete heat
    ''' starts at row 2.
    ''' </summary>
    Sub calcqaftercureblanket()
        'Creates the q matrix and puts in only the known q values after the blanket is removed
        'the q values are heat generated (per volume) in concrete in kJ/m3-h. 
        'The Heat convection is partially determined by Ts, and is part of the matrix calcs but is NOT here
        Dim i, j As Integer
        Dim qnet, qradin, qradout, emm As Double

        For j = 1 To M
            For i = 1 To N
                If Ts > oldT(j, i) And j = 1 Then
                    emm = 10.15
                    htop = emm * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * (Abs(oldT(j, i) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    htop = htop * toproughness
                Else
                    emm = 20.4
                    htop = emm * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * (Abs(oldT(j, i) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5 'W/m2 C
                    htop = htop * toproughness
                End If
                If j = 1 Then 'top of concrete
                    qradin = htop * Ts + topblanketabs * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + topblanketabs * solar 'kJ/m2-h
                    qradout = (htop * (oldT(j, i))) + (topblanketemm * (bolt * (oldT(j, i) + 273) ^ 4))
                    q(j, i) = ((deltax(j, i) * (qradin - qradout)))
                ElseIf j > 1 And j <= concbottom And i <= concside Then
                    q(j, i) = s(j, i) * deltax(j, i) * deltay(j, i)
                Else
                    q(j, i) = 0
                End If

                If ap(j, i) - a0(j, i - 1) - a0(j, i) - a1(j - 1, i) - a1(j, i) <= 0 Then
                    MsgBox("You have a stability problem in node " & j & ", " & i & "The row, a0, a0(j-1), a1(i-1), a1 are " & " " & ksoil & " " & row(j, i) & " " & k(j, i - 1) & " " & k(j, i) & " " & k(j - 1, i) & " " & dx(j, i) & " concbottom " & concbottom)
                End If

            Next
        Next

    End Sub

    ''' <summary>
    ''' Explicit update of rows 2..M: each new temperature is the conductance-weighted sum of the
    ''' four neighbours, plus q, plus the leftover capacitance times oldT, all divided by ap1. Row 1
    ''' is left unchanged in this phase.
    ''' </summary>
    Sub calctempbeforeblanket()
        'Solves for T using matrix algebra during the forming phase
        Dim i, j As Integer
        For j = 2 To M
            For i = 1 To N
                ' Reading column i+1 at i=N and row j+1 at j=M needs arrays that extend one index
                ' past N and M; a0(j,N)=0 and a1(M,i)=0 cancel those terms.
                newT(j, i) = (oldT(j, i - 1) * a0(j, i - 1) + oldT(j, i + 1) * a0(j, i) + oldT(j - 1, i) * a1(j - 1, i) + _
                                              oldT(j + 1, i) * a1(j, i) + q(j, i) + _
                                              (ap(j, i) - a0(j, i - 1) - a0(j, i) - a1(j - 1, i) - a1(j, i)) * oldT(j, i)) / ap1(j, i)
            Next
        Next
        ' Fixed-temperature boundaries overwrite the solved values: in the submerged case for
        ' shape 2, the concrete side column and bottom row are held at water temperature;
        ' otherwise the far bottom row and side column are held at soil temperature.
        If formtoc.frmrectangularfooting.chksubmerged.Checked = True And formtoc.frmshape.Choice = 2 Then

            For j = 2 To concbottom
                newT(j, concside) = watertemp
            Next

            For i = 1 To N
                newT(concbottom, i) = watertemp
            Next

        Else

            For i = 1 To N
                newT(M, i) = soiltemp
            Next

            For j = 1 To M
                newT(j, N) = soiltemp
            Next

        End If

        If formtoc.frmshape.Choice = 3 Then
            ' First water row from the depth, for example (3-1)/0.25 = 8; water temperature is
            ' then imposed from that row to the concrete bottom beyond the side face, and on all
            ' rows from concbottom down.
            Dim waterbegin As Double = Decimal.Truncate((y - waterdepth) / nodesizey) 'NODE at the point when the water begins
            Dim beginwater As Integer = CInt(waterbegin)

            For j = beginwater To concbottom
                For i = concside To N
                    newT(j, i) = watertemp
                Next
            Next

            For i = 1 To N
                For j = concbottom To M
                    newT(j, i) = watertemp
                Next
            Next

        End If

        ' oldT is replaced only after every node is solved, so all neighbour reads in this step
        ' use the previous step's values.
        For j = 1 To M
            For i = 1 To N
                oldT(j, i) = newT(j, i)
            Next
        Next

        ' A snapshot is stored every numtimes steps; with numtimes=12, time=24 writes slice 2 of
        ' T.
        If time / numtimes = Decimal.Truncate(time / numtimes) Then

            For j = 1 To M
                For i = 1 To N
                    T(j, i, time / numtimes) = newT(j, i)
                Next
            Next

        End If

    End Sub

    ''' <summary>
    ''' Same explicit update as calctempbeforeblanket, but starting at row 1, so the blanket row's
    ''' temperature evolves as well.
    ''' </summary>
    Public Sub calctempaftercureblanket()
        'Solves for T using matrix algebra after blanket is removed

        Dim i, j As Integer
        For j = 1 To M
            For i = 1 To N
                newT(j, i) = (oldT(j, i - 1) * a0(j, i - 1) + oldT(j, i + 1) * a0(j, i) + oldT(j - 1, i) * a1(j - 1, i) + _
                                              oldT(j + 1, i) * a1(j, i) + q(j, i) + _
                                              (ap(j, i) - a0(j, i - 1) - a0(j, i) - a1(j - 1, i) - a1(j, i)) * oldT(j, i)) / ap1(j, i)
            Next
        Next

        If formtoc.frmrectangularfooting.chksubmerged.Checked = True And formtoc.frmshape.Choice = 2 Then

            For j = 2 To concbottom
                newT(j, concside) = watertemp
            Next

            For i = 1 To N
                newT(concbottom, i) = watertemp
            Next

        Else

            For i = 1 To N
                newT(M, i) = soiltemp
            Next

            For j = 1 To M
                newT(j, N) = soiltemp
            Next

        End If

        If formtoc.frmshape.Choice = 3 Then
            Dim waterbegin As Double = Decimal.Truncate((y - waterdepth) / nodesizey) 'NODE at the point when the water begins
            Dim beginwater As Integer = CInt(waterbegin)

            For j = beginwater To concbottom
                For i = concside To N
                    newT(j, i) = watertemp
                Next
            Next

            For i = 1 To N
                For j = concbottom To M
                    newT(j, i) = watertemp
                Next
            Next

        End If

        For j = 1 To M
            For i = 1 To N
                oldT(j, i) = newT(j, i)
            Next
        Next

        If time / numtimes = Decimal.Truncate(time / numtimes) Then

            For j = 1 To M
                For i = 1 To N
                    T(j, i, time / numtimes) = newT(j, i)
                Next
            Next

        End If

    End Sub

#End Region

#End Region

#Region " Background Calculation "

    ''' <summary>
    ''' Runs the whole analysis in order on the worker thread: initialization, the two heat-transfer
    ''' phases, chloride diffusion, strength, optional thermal stress analysis, and finally the stop
    ''' signal.
    ''' </summary>
    Private Sub backgroundcalculator_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        firstinitialization()
        assignruntimesforconstructionstages()
        calcfinitebeforeblanketremoval()
        calcfiniteaftercureblanket()
        calculatechloridedata()
        calcstrength()
        If performthermalstressanalysis Then
            calcthermalstresses()
        End If
        finishcalculations()

    End Sub

    ''' <summary>
    ''' Resets the step counter and blanket state, then builds constants, arrays and initial
    ''' temperatures before calckandCp and initializeap1, because ap1 needs the properties they set.
    ''' </summary>
    Public Sub firstinitialization()

        time = 1
        cureblanketontop = False
        toproughness = 1.52
        assignconstants()
        redimarrays()
        constantarrays()
        singlevariables()
        Tinf(0) = Ts
        initializearrays()
        calckandCp()
        initializeap1()

    End Sub

    ''' <summary>
    ''' Splits the run into hours: blanketcuretime for the first phase and the rest of totaltime (in
    ''' days times 24) for the second; 7 days with 24 hours of blanket time leaves 144 hours.
    ''' </summary>
    Public Sub assignruntimesforconstructionstages()

        beforeblanket = blanketcuretime
        beforeend = totaltime * 24 - blanketcuretime

    End Sub

    ''' <summary>
    ''' Runs the first phase for a whole number of steps, for example 24 h*3600/300 s = 288. Each
    ''' step follows the order properties, conductances, capacitances, hydration, sources,
    ''' temperatures.
    ''' </summary>
    Public Sub calcfinitebeforeblanketremoval()

        Dim i As Integer
        For i = 1 To Decimal.Truncate(beforeblanket * 3600 / deltatconc)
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
        ' time has already advanced past the last step, so one is subtracted to record the final
        ' step index and its snapshot slice.
        timetoblanketontop = time - 1
        timechartblanketontop = CInt((time - 1) / numtimes)

    End Sub

    ''' <summary>
    ''' Second phase: the blanket flag keeps row 1 coupled in calca1, and the surface roughness
    ''' drops to 1 for either plastic sheet option. The step counter continues from the first phase.
    ''' </summary>
    Public Sub calcfiniteaftercureblanket()

        cureblanketontop = True
        If formtoc.frmconstructioninputs.chkfootblackplastic.Checked Or formtoc.frmconstructioninputs.chkfootclear.Checked Then
            toproughness = 1
        Else
            toproughness = 1.52
        End If

        Dim i As Integer
        For i = 1 To Decimal.Truncate(beforeend * 3600 / deltatconc)
            calckandCp()
            calca0()
            calca1()
            calcap()
            calcteetc()
            calcqaftercureblanket()
            calctempaftercureblanket()
            time = time + 1
            singlevariables()
        Next
        timetoremoval = time - 1
        timechart = (time - 1) / numtimes

    End Sub

    ''' <summary>
    ''' Signals completion through the input-check form's flag and requests cancellation of the
    ''' background worker.
    ''' </summary>
    Public Sub finishcalculations()

        formtoc.frminputcheck.stopcalculating = True
        backgroundCalculator.CancelAsync()

    End Sub

    ''' <summary>
    ''' Runs two-dimensional chloride diffusion over the life-cycle time, then derives the chloride
    ''' at steel depth, the initiation time, and the damage time as initiation plus a propagation
    ''' period.
    ''' </summary>
    Private Sub calculatechloridedata()

        Dim calcs As New generalcalcs
        Dim refvalue As Double = 20
        Dim gridlength As Integer = 200
        Dim diffusion As New diffusion2D
        Dim cover As Integer

        ' For unit type 1, cover in inches is converted to mm, for example 2 in becomes 50.8,
        ' which CInt rounds to 51.
        If formtoc.frmGeneral.unittype = 1 Then
            cover = CInt(CDbl(formtoc.frmcorrosioninputs.nudsteelcover.Value) * 25.4)
        Else
            cover = CInt(formtoc.frmcorrosioninputs.nudsteelcover.Value)
        End If

        startdate = formtoc.frmGeneral.MonthCalendar1.SelectionStart.DayOfYear
        Clthreshhold = CDbl(formtoc.frmcorrosioninputs.nudtopClthresshold.Value)
        changelabel = True
        calculationlabel = "Calculating Chloride Diffusion"
        diffusion.calc2Ddiffusion(CDbl(formtoc.frmGeneral.nudlifecycletime.Value), gridlength, cover, CDbl(formtoc.frmcorrosioninputs.nudtopm.Value), CDbl(formtoc.frmcorrosioninputs.nudtopD.Value) * 1.0E-13, 28, 0, formtoc.frmenvironment.Tyearconc, refvalue, startdate, backgroundCalculator)
        Conc2D = diffusion.Conc
        depthx = diffusion.depthnodex
        depthy = diffusion.depthnodey
        conclength = diffusion.Conc.GetUpperBound(1)
        conctimesteps = diffusion.Conc.GetUpperBound(0)
        animationsteps = Decimal.Truncate(conctimesteps / formtoc.frmGeneral.nudlifecycletime.Value)
        ' Grid spacing over the fixed 200-unit length, for example 200/(101-1) = 2.
        nodespacing = Decimal.Truncate(gridlength / (conclength - 1))
        diffusion.concatsteel(Conc2D, cover, nodespacing, depthx, depthy, Clthreshhold)
        steelCl = diffusion.steelCl
        timetocorrosioninitiation = diffusion.timetocorrosioninitiation
        diffusion.calcmaxchloride(Conc2D)

        Dim epoxy As Boolean
        ' Epoxy coating is detected only by the exact combo box text and changes the propagation
        ' period.
        If formtoc.frmcorrosioninputs.cbotypetopmatsteel.Text = "Epoxy Coated Steel" Then
            epoxy = True
        Else
            epoxy = False
        End If
        timetocorrosiondamage = timetocorrosioninitiation + calcs.getpropogationperiod(False, epoxy)

    End Sub

    ''' <summary>
    ''' Uses the Nurse-Saul maturity path when selected, computing strength only when both a and b
    ''' are nonzero, and otherwise uses equivalent age.
    ''' </summary>
    Private Sub calcstrength()

        If formtoc.frmmechanicalproperties.radnursesaul.Checked Then
            nursesaul()
            If Not formtoc.frmmechanicalproperties.a = 0 And Not formtoc.frmmechanicalproperties.b = 0 Then
                compressivestrength()
            End If
        Else
            equivage()
        End If

    End Sub

    ''' <summary>
    ''' Builds stress histories on a time axis of 12 slots per hour for concrete nodes. Stresses are
    ''' evaluated every 6 slots, starting from the step returned by calctimetostartstress.
    ''' </summary>
    Private Sub calcthermalstresses()

        Dim stepspercalculated As Integer = 6
        Dim creepstepspercalculated As Integer = 6
        Dim stresses As New Rectcolstresses
        Dim Emodulusdist(concbottom + 1, concside + 2, totaltime * 24 * 12) As Double
        Dim ftensiledist(concbottom + 1, concside + 2, totaltime * 24 * 12) As Double
        Dim principalstress(concbottom + 1, concside + 2, totaltime * 24 * 12) As Double
        ReDim stresstostrength(concbottom + 1, concside + 2, totaltime * 24 * 12)
        ReDim crackingrisk(totaltime * 24 * 12)
        Dim starttime As Integer
        Dim CTE As Double

        If formtoc.frmGeneral.unittype = 1 Then
            ' For unit type 1 the entered coefficient is per degree F, and multiplying by 1.8
            ' converts it to per degree C.
            CTE = CDbl(formtoc.frmmaterialinputs.nudCTE.Value) * 0.000001 * 1.8
        Else
            CTE = CDbl(formtoc.frmmaterialinputs.nudCTE.Value) * 0.000001
        End If

        starttime = calctimetostartstress(CInt(concbottom), CInt(concside + 1), totaltime * 24 * 12, fcult, taus, betas, stepspercalculated) * stepspercalculated

        ' If stresses would start after the analysed period, no stress results are produced and
        ' the analysis flag is cleared.
        If Not totaltime * 24 * 12 < starttime Then
            Emodulusdist = calcmodulusdistribution(CInt(concbottom), CInt(concside + 1), totaltime * 24 * 12, CDbl(formtoc.frmmechanicalproperties.nudEmodcoeff.Value), CDbl(formtoc.frmmechanicalproperties.nudEmodexp.Value), fcult, taus, betas)
            changelabel = True
            calculationlabel = "Calculating Elastic Stress"
            ElasticStress = stresses.calcthermalstresses(x, y, nodesizex, nodesizey, CTE, poisson, Emodulusdist, totaltime * 24 * 12, T, CInt(concbottom), CInt(concside + 1), starttime, stepspercalculated, True, False, 3)
            changelabel = True
            calculationlabel = "Calculating Creep Stress"
            calcLLMcreep(Emodulusdist, CInt(starttime / stepspercalculated * creepstepspercalculated), poisson, stepspercalculated, creepstepspercalculated)
            ftensiledist = calcftensiledistribution(CInt(concbottom + 1), CInt(concside + 2), totaltime * 24 * 12, CDbl(formtoc.frmmechanicalproperties.nudftcoeff.Value), CDbl(formtoc.frmmechanicalproperties.nudftexp.Value), fcult, taus, betas)
            ' Principal stresses use the creep-adjusted stresses, and are then compared with
            ' tensile strength to give the stress-to-strength ratio and the cracking risk.
            principalstress = calcprinciplestresses(CInt(concbottom), CInt(concside + 1), CInt(totaltime * 24 * 12 / stepspercalculated * creepstepspercalculated), CreepStress)
            stresstostrength = calcstresstostrengthratio(CInt(concbottom), CInt(concside + 1), CInt(totaltime * 24 * 12 / stepspercalculated * creepstepspercalculated), ftensiledist, principalstress)
            getcrackingrisk(CInt(concbottom), CInt(concside), CInt(totaltime * 24 * 12 / stepspercalculated * creepstepspercalculated))
        Else
            performthermalstressanalysis = False
        End If

    End Sub

    ''' <summary>
    ''' Poisson's ratio falls with hydration: 0.5 at alpha=0 and about 0.18 at alpha=1, where the
    ''' sine argument is close to pi/2 and the exponential term is negligible.
    ''' </summary>
    Public Sub calcpoissonratio(ByVal timestep As Integer)

        Dim j, i As Integer
        For j = 2 To concbottom
            For i = 1 To concside
                poisson(j, i, timestep) = 0.18 * Sin(3.1415 * alpha(j, i) / 2) + 0.5 * Exp(-10 * alpha(j, i))
            Next
        Next

    End Sub

    ''' <summary>
    ''' For each concrete node, derives the elastic strain history, then computes creep-adjusted
    ''' stress histories in three directions and stores them in CreepStress.
    ''' </summary>
    Public Sub calcLLMcreep(ByVal Emodulustemp As Double(,,), ByVal timetostartstress As Integer, ByVal poisson As Double(,,), ByVal stepspercalculated As Integer, ByVal creepstepspercalculated As Integer)

        Dim creep As New LLMcreep
        Dim llmstress() As Double
        Dim elasticstrain(totaltime * 24 * 12 / stepspercalculated, 3) As Double
        Dim j, i, tstep, substep, tn As Integer
        Dim poissontemp(totaltime * 12 * 24) As Double
        ReDim CreepStress(concbottom, concside, totaltime * 12 * 24, 2)
        Dim direction As Integer

        For j = 2 To concbottom
            For i = 1 To concside
                elasticstrain = calcelasticstrain(j, i, totaltime * 12 * 24, ElasticStress, Emodulustemp, poisson, stepspercalculated, creepstepspercalculated)
                ' Percent of concrete nodes done, for example (1*4+2)/(4*4)*100 = 37.5 with
                ' concbottom=5 and concside=4, which CInt reports as 38.
                backgroundCalculator.ReportProgress(CInt(((j - 2) * concside + i) / ((concbottom - 1) * concside) * 100))

                ' Copies this node's Poisson history into a one-dimensional array, which is passed
                ' to the creep routine.
                For tn = 1 To totaltime * 12 * 24
                    poissontemp(tn) = poisson(j, i, tn)
                Next

                For direction = 0 To 2
                    llmstress = creep.calcLLMcreepstresses(elasticstrain, direction, T, j, i, Emodulustemp, CInt(totaltime * 12 * 24 / stepspercalculated * creepstepspercalculated), maturity, timetostartstress, Ww, Wc, fine, coarse, formtoc.frmmaterialinputs.cbocementtype.Text, creepstepspercalculated, stepspercalculated, CDbl(formtoc.frmmechanicalproperties.nuddeltat0.Value), CDbl(formtoc.frmmechanicalproperties.nuddeltat1.Value), CDbl(formtoc.frmmechanicalproperties.nuda1min.Value) * 1.0E-12, CDbl(formtoc.frmmechanicalproperties.nuda1max.Value) * 1.0E-12, CDbl(formtoc.frmmechanicalproperties.nudta1.Value), CDbl(formtoc.frmmechanicalproperties.nudna1.Value), CDbl(formtoc.frmmechanicalproperties.nuda2min.Value) * 1.0E-12, CDbl(formtoc.frmmechanicalproperties.nuda2max.Value) * 1.0E-12, CDbl(formtoc.frmmechanicalproperties.nudta2.Value), CDbl(formtoc.frmmechanicalproperties.nudna2.Value), CDbl(formtoc.frmmechanicalproperties.nudtempadjfactor.Value), poissontemp)
                    For tstep = 1 To totaltime * 12 * 24 / stepspercalculated * creepstepspercalculated
                        ' With stepspercalculated and creepstepspercalculated both 6, this inner
                        ' loop runs once for each tstep.
                        For substep = 1 To stepspercalculated / creepstepspercalculated
                            CreepStress(j, i, tstep, direction) = llmstress(tstep)
                        Next
                    Next
                Next
            Next
        Next

    End Sub

#End Region

End Class
