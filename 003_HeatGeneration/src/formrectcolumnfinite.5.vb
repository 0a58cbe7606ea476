' Runs a two-dimensional explicit finite-volume heat simulation of one half of a rectangular
' concrete column, with form or blanket cells along column 1 and row M and concrete in the rest.
' backgroundcalculator_DoWork sizes the grid and then runs up to three construction stages in
' order: forms on, forms removed, and then a curing blanket or bare curing. Every time step of
' every stage calls the same sequence: material properties, conductances, heat capacity, hydration
' heat, boundary sources, and then the temperature update. The stages share oldT, the time counter
' and the hydration state held in form-level fields, so each stage continues from where the last
' one stopped.
Partial Public Class formrectcolumnfinite
    Inherits System.Windows.Forms.Form


    Sub redimarrays()

        ' Per-cell geometry, material and hydration arrays cover rows 0..M and columns 0..N, where
        ' row 0 and column 0 serve as ghost neighbours.
        ReDim deltax(M, N), deltay(M, N), dx(M, N), dy(M, N), deltat(M, N), k(M, N), Cp(M, N)
        ' a0, a1, ap and ap1 get one extra index in each direction so that they line up with the
        ' temperature arrays, which have ghost cells at M+1 and N+1.
        ReDim a0(M + 1, N + 1), a1(M + 1, N + 1), ap(M + 1, N + 1), ap1(M + 1, N + 1)
        ReDim te(M, N), sumte(M, N), oldte(M, N), alpha(M, N), Qtotal(M, N), Qlast(M, N), s(M, N), q(M, N)
        ' The last dimension holds stored time slots, one for every 300 seconds of
        ' totaltime*24*3600; for example, totaltime = 2 gives 576 slots.
        ReDim T(M + 1, N + 1, totaltime * 24 * 3600 / (300))
        ' Stress arrays use 2*(M-1) by 2*(N-1) points, which is twice the concrete node count in
        ' each direction.
        ReDim stressk(2 * (M - 1) - 1 + 1, 2 * (N - 1) - 1 + 1, totaltime * 24 * 3600 / (300))
        ReDim stressCp(2 * (M - 1) - 1 + 1, 2 * (N - 1) - 1 + 1, totaltime * 24 * 3600 / (300))
        ReDim Tstress(2 * (M - 1) - 1 + 1, 2 * (N - 1) - 1 + 1, totaltime * 24 * 3600 / (300))
        ReDim oldT(M + 1, N + 1), newT(M + 1, N + 1)
        ReDim Tinf(totaltime * 24 * 3600 / (300))
        ReDim poisson(M + 1, N + 1, totaltime * 24 * 3600 / (300))
        ReDim Gradient(totaltime * 24 * 3600 / (300))
        ReDim xlocation(M, N), ylocation(M, N)
        ReDim maturity(M + 1, N + 1, totaltime * 24 * 3600 / (300))
        ReDim compressstrength(M + 1, N + 1, totaltime * 24 * 3600 / (300))
    End Sub

    ''' <summary>
    ''' Builds the grid spacing, with column 1 and row M holding form thickness. Concrete rows and
    ''' columns are split so that their widths add up to half of the section. For example, with x =
    ''' 2, nodesizex = 0.1 and N = 12, columns 3..11 give 0.9 and the two edge columns give 0.05
    ''' each, for a total of 1.0 = x/2.
    ''' </summary>
    Sub constantarrays()
        Dim row, column As Integer
        For row = 1 To M
            deltax(row, 0) = 0
            dx(row, 0) = deltax(row, 0)
            deltax(row, 1) = depthformthick
            dx(row, 1) = deltax(row, 1)
            ' Column 2 and column N are half-size edge cells. For edge cells dx equals the full
            ' deltax, while interior cells use half of deltax as the distance from node to face.
            deltax(row, 2) = (x / 2 - nodesizex * (N - 3)) / 2
            dx(row, 2) = deltax(row, 2)
            For column = 3 To N - 1
                deltax(row, column) = nodesizex
                dx(row, column) = deltax(row, column) / 2
            Next
            deltax(row, N) = (x / 2 - nodesizex * (N - 3)) / 2
            dx(row, N) = deltax(row, N)
        Next
        For column = 1 To N
            deltay(0, column) = 0
            dy(0, column) = deltay(0, column)
            ' The rows mirror the columns: row 1 and row M-1 are edge cells, rows 2..M-2 are
            ' uniform, and row M is the width form.
            deltay(1, column) = (y / 2 - nodesizey * (M - 3)) / 2
            dy(1, column) = deltay(1, column)
            For row = 2 To M - 2
                deltay(row, column) = nodesizey
                dy(row, column) = deltay(row, column) / 2
            Next
            deltay(M - 1, column) = (y / 2 - nodesizey * (M - 3)) / 2
            dy(M - 1, column) = deltay(M - 1, column)
            deltay(M, column) = widthformthick
            dy(M, column) = deltay(M, column)
        Next

        '******************
        'deltat
        '******************

        For row = 1 To M
            For column = 1 To N
                ' Only interior concrete uses deltatconc. The form cells and the concrete edge
                ' cells (row M-1 and column 2) get deltatform.
                If row < M - 1 And column > 2 Then
                    deltat(row, column) = deltatconc
                Else
                    deltat(row, column) = deltatform
                End If
            Next
        Next

        '
        'xlocation and ylocation
        '
        For row = 1 To M - 1
            ' Node x positions start at 0 on column 2. Each step adds the two half-distances, dx
            ' of the current cell plus dx of the next one, so each position is a node-to-node
            ' distance.
            Dim xdistance As Double = 0
            For column = 2 To N
                xlocation(row, column) = xdistance
                If column = N Then

                Else
                    xdistance = dx(row, column) + dx(row, column + 1) + xdistance
                End If
            Next
        Next

        'set up ylocation
        For column = 2 To N
            Dim ydistance As Double = 0
            For row = 1 To M - 1
                ' Y positions are measured upward from row M-1, which sits at 0, toward row 1. The
                ' rows are filled in reverse order.
                ylocation(M - row, column) = ydistance
                If row = M - 1 Then

                Else
                    ydistance = dy(M - row, column) + dy(M - row - 1, column) + ydistance
                End If
            Next
        Next

    End Sub


    ''' <summary>
    ''' Gives every node, including ghost row 0 and ghost column 0, the fresh concrete temperature.
    ''' It then sets any node on row M or column 1 (the form cells) to the ambient temperature Ts.
    ''' The three branches together cover exactly the nodes where row = M or column = 1.
    ''' </summary>
    Sub initializearrays()
        Dim row, column As Integer
        For row = 0 To M
            For column = 0 To N
                Qtotal(row, column) = 0
                oldT(row, column) = freshtemp
                newT(row, column) = freshtemp
                T(row, column, 0) = freshtemp
                oldte(row, column) = 0
                If row = M And column <> 1 Then
                    oldT(row, column) = Ts
                    newT(row, column) = Ts
                    T(row, column, 0) = Ts
                ElseIf column = 1 And row <> M Then
                    oldT(row, column) = Ts
                    newT(row, column) = Ts
                    T(row, column, 0) = Ts
                ElseIf column = 1 And row = M Then
                    oldT(row, column) = Ts
                    newT(row, column) = Ts
                    T(row, column, 0) = Ts
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Computes the heat capacity term of each cell as density times Cp times area divided by the
    ''' time step. It must run after calckandCp and constantarrays, so that Cp and deltat are set,
    ''' and before the first calcap, which copies ap1 into ap.
    ''' </summary>
    Sub initializeap1()
        Dim row, column As Integer
        For row = 1 To M
            For column = 1 To N
                If row = M Then
                    ap1(row, column) = widthformrow * Cp(row, column) * deltax(row, column) * deltay(row, column) / deltat(row, column)
                ElseIf column = 1 Then
                    ap1(row, column) = depthformrow * Cp(row, column) * deltax(row, column) * deltay(row, column) / deltat(row, column)
                Else
                    ap1(row, column) = rowconc * Cp(row, column) * deltax(row, column) * deltay(row, column) / deltat(row, column)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' The form cells take fixed properties. Concrete, meaning row &lt; M and column &gt; 1, takes
    ''' properties that depend on the degree of hydration alpha and on the temperature.
    ''' </summary>
    Sub calckandCp()
        Dim row, column As Integer
        For row = 1 To M
            For column = 1 To N
                If row = M Then
                    k(row, column) = widthformk
                    Cp(row, column) = widthformcp
                ElseIf column = 1 Then
                    k(row, column) = depthformk
                    Cp(row, column) = depthformcp
                Else
                    ' k falls linearly from 1.33*kconc at alpha = 0 to kconc at alpha = 1. For
                    ' example, alpha = 0.5 gives 1.165*kconc.
                    k(row, column) = kconc * (1.33 - 0.33 * alpha(row, column))
                    Ccef = 8.4 * oldT(row, column) + 339
                    ' Cp is a mass-weighted sum of the cement, aggregate and water heat
                    ' capacities, divided by rowconc. The cement term blends Cc with the
                    ' temperature-dependent Ccef according to alpha.
                    Cp(row, column) = 1 / rowconc * (Wc * alpha(row, column) * Ccef + Wc * (1 - alpha(row, column)) * Cc + Wa * Ca + Ww * Cw)
                End If
            Next
        Next
    End Sub


    ''' <summary>
    ''' Builds the horizontal conductance between column and column+1 from two half-cell resistances
    ''' in series, multiplied by the face height deltay. For example, with dx = 0.05 and k = 2 on
    ''' both sides, each R is 0.025, so a0 = deltay/0.05 = 20*deltay.
    ''' </summary>
    Sub calca0()
        Dim row, column As Integer
        Dim Rleft, Rright As Double
        For row = 1 To M
            For column = 1 To N - 1
                Try
                    Rleft = dx(row, column) / k(row, column)
                    Rright = dx(row, column + 1) / k(row, column + 1)
                Catch exc As DivideByZeroException
                    MsgBox("You are dividing by zero in a0")
                Finally
                    ' A side with zero resistance drops out, and only the other side's resistance
                    ' is used. If both sides are zero, the face carries no heat.
                    If Rleft = 0 And Rright = 0 Then
                        a0(row, column) = 0
                    ElseIf Rleft = 0 Then
                        a0(row, column) = (Rright) ^ (-1) * deltay(row, column)
                    ElseIf Rright = 0 Then
                        a0(row, column) = Rleft ^ (-1) * deltay(row, column)
                    Else
                        a0(row, column) = (Rleft + Rright) ^ (-1) * deltay(row, column)
                    End If
                End Try
                'call it a zero
                If column = 1 Then
                    ' Across the face between the form and the concrete, only the form-side
                    ' resistance is used.
                    a0(row, column) = (Rleft) ^ (-1) * deltay(row, column)
                End If
            Next
            ' Zeroing a0 at column N and at column 0 means the ghost neighbours contribute
            ' nothing, so the far edge and the left ghost act as insulated faces.
            a0(row, N) = 0
            a0(row, 0) = 0

            'a0 zero's the heat of hydration boundary if form is removed
            If formbeenremoved = True Then
                a0(row, 1) = 0

            End If

            'if there is no depth form this along with some other adjustments in calculate q
            ': by zeroing a0, an insulated boundary is made along the column 1, in the middle of the
            ' massive beam
            If usedepthform = False Then
                a0(row, 1) = 0
            End If
        Next
    End Sub
    ''' <summary>
    ''' The vertical counterpart of calca0. It links row and row+1 through series resistances
    ''' multiplied by the face width deltax, using the same rules for zero resistance.
    ''' </summary>
    Sub calca1()
        Dim row, column As Integer
        Dim Rleft, Rright As Double
        For column = 1 To N
            For row = 1 To M - 1
                Try
                    Rleft = dy(row, column) / k(row, column)
                    Rright = dy(row + 1, column) / k(row + 1, column)
                Catch exc As DivideByZeroException
                    MsgBox("You are dividing by zero in a0")
                Finally
                    If Rleft = 0 And Rright = 0 Then
                        a1(row, column) = 0
                    ElseIf Rleft = 0 Then
                        a1(row, column) = (Rright) ^ (-1) * deltax(row, column)
                    ElseIf Rright = 0 Then
                        a1(row, column) = Rleft ^ (-1) * deltax(row, column)
                    Else
                        a1(row, column) = (Rleft + Rright) ^ (-1) * deltax(row, column)
                    End If
                End Try
                'call a zero
                If row = M - 1 Then
                    ' Across the face between the concrete and the width form (row M-1 to row M),
                    ' only the form-side resistance is used.
                    a1(row, column) = Rright ^ (-1) * deltax(row, column)
                End If
            Next
            a1(0, column) = 0
            ' a1 at row 0 and row M is zero, so ghost row 0 and ghost row M+1 never feed heat into
            ' the grid.
            a1(M, column) = 0

            If formbeenremoved = True Then
                ' Zeroing the link from row M-1 to row M cuts the width-form row out of the
                ' conduction. calcq then treats row M-1 as the exposed surface.
                a1(M - 1, column) = 0
            End If
            'this helps take a width form out of the simulation
            If usewidthform = False Then
                a1(M - 1, column) = 0
            End If
        Next
    End Sub
    ''' <summary>
    ''' Moves last step's capacity into ap and recomputes ap1 from the current Cp and deltat. The
    ''' temperature update therefore sees the old capacity on oldT and the new capacity on newT.
    ''' calckandCp must run first.
    ''' </summary>
    Sub calcap()
        Dim row, column As Integer
        For row = 1 To M
            For column = 1 To N
                ap(row, column) = ap1(row, column)
                If row = M Then
                    ap1(row, column) = widthformrow * Cp(row, column) * deltax(row, column) * deltay(row, column) / deltat(row, column)
                ElseIf column = 1 Then
                    ap1(row, column) = depthformrow * Cp(row, column) * deltax(row, column) * deltay(row, column) / deltat(row, column)
                Else
                    ap1(row, column) = rowconc * Cp(row, column) * deltax(row, column) * deltay(row, column) / deltat(row, column)
                End If
            Next
        Next
    End Sub

    Sub calcteetc()
        Dim row, column As Integer
        For row = 1 To M - 1
            For column = 2 To N
                ' The increment of equivalent age scales the step length in hours by an Arrhenius
                ' factor, exp(E/R*(constant - 1/(273+T))). Hotter concrete therefore ages faster.
                te(row, column) = Math.Exp(E / R * (0.0033808911684900522 - 1 / (273 + oldT(row, column)))) * (deltat(row, column) / 3600)
                sumte(row, column) = oldte(row, column) + te(row, column)
                oldte(row, column) = sumte(row, column)
                ' The degree of hydration follows alphau*exp(-(Tau/sumte)^Beta). For example,
                ' sumte = Tau gives alphau*exp(-1), which is about 0.37*alphau.
                alpha(row, column) = alphau * Math.Exp(-(Tau / sumte(row, column)) ^ Beta)
                Qlast(row, column) = Qtotal(row, column)
                Qtotal(row, column) = Hu * Wc * alpha(row, column)
                ' s is the rate of heat release for this step: the change in cumulative heat
                ' Hu*Wc*alpha divided by deltat. Only concrete cells (rows 1..M-1, columns 2..N)
                ' are updated.
                s(row, column) = (Qtotal(row, column) - Qlast(row, column)) / deltat(row, column)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Builds each cell's source term: hydration heat s times the cell area, plus, for cells on an
    ''' exposed face, the face length dqdxdy times the net surface flux. dqdxdy = 0 marks a cell
    ''' that has no exposed face.
    ''' </summary>
    Sub calcq()
        Dim row As Integer
        Dim column As Integer
        Dim dqdxdy, tq, Vq, Emmcq, alphacq, alphasolarhot, alphasolarcp As Double
        For row = 1 To M
            For column = 1 To N
                '*********  sqdx****
                If formbeenremoved = False Then
                    ' While the forms are on, the exposed faces are the top of row M and the side
                    ' of column 1. The corner cell has both, so its face lengths are summed.
                    If row = M And column <> 1 Then
                        dqdxdy = deltax(row, column)
                    ElseIf column = 1 And row <> M Then
                        dqdxdy = deltay(row, column)
                    ElseIf column = 1 And row = M Then
                        dqdxdy = deltax(row, column) + deltay(row, column)
                    Else
                        dqdxdy = 0
                    End If
                Else
                    ' After the forms are removed, the exposed faces move inward to row M-1
                    ' (columns > 2) and column 2. The corner at column 2, row M-1 has both faces.
                    If row = M - 1 And column > 2 Then
                        dqdxdy = deltax(row, column)
                    ElseIf column = 2 And row < M - 1 Then
                        dqdxdy = deltay(row, column)
                    ElseIf column = 2 And row = M - 1 Then
                        dqdxdy = deltax(row, column) + deltay(row, column)
                    Else
                        dqdxdy = 0
                    End If
                End If

                '************ emmissivity and absorbvance
                alphasolarcp = alphacq
                ' When a form is not used, its neighbouring concrete edge becomes the exposed
                ' face, even while the other form is still on.
                If usedepthform = False Then
                    If column = 2 And row < M Then dqdxdy = deltay(row, column)
                Else
                    If column = 1 And row < M And formbeenremoved = False Then dqdxdy = deltay(row, column)
                End If
                If usewidthform = False Then
                    If row = M - 1 And column > 2 Then dqdxdy = deltax(row, column)
                    If usedepthform = False Then
                        If column = 2 And row = M - 1 Then dqdxdy = deltax(row, column) + deltay(row, column)
                    End If
                End If

                ' Picks the solar absorption factor for the exposed face in use, either the width
                ' face or the depth face. It is reset to 0 after each cell so that interior cells
                ' get none.
                If usewidthform = False Or formbeenremoved = True Then
                    If row = M - 1 Then alphasolarhot = formsolarcalwidth
                Else
                    If row = M Then alphasolarhot = formsolarcalwidth
                End If
                If usedepthform = False Or formbeenremoved = True Then
                    If column = 2 Then alphasolarhot = formsolarcaldepth
                Else
                    If column = 1 Then alphasolarhot = formsolarcaldepth
                End If

                If formbeenremoved = False Then
                    alphacq = alphaform
                    Emmcq = emmform
                Else
                    alphacq = alphaconc
                    Emmcq = emmconc
                End If


                '*********  sq******** 
                If dqdxdy = 0 Then
                    q(row, column) = s(row, column) * deltax(row, column) * deltay(row, column)
                Else
                    c = 16
                    ' The convection coefficient grows with the temperature difference to the air
                    ' raised to the 0.266 power and with the wind. It is zero when oldT equals Ts.
                    h = c * 0.27820808696020616 * ((Ts + oldT(row, column)) / 2 + 17.8) ^ (-0.181) * _
                        ((Math.Abs(oldT(row, column) - Ts))) ^ 0.266 * (1 + 2.8566 * wind) ^ (1 / 2)

                    ' if surface isnt smooth it times hq by 52%
                    If issurfacerough = True Then
                        h = h * 1.52
                    End If

                    ' tq gathers the heat gained from air convection, sky radiation, solar
                    ' radiation and the steel view term. Vq gathers the heat lost by convection
                    ' and surface emission. Temperatures are in Celsius, so 273 is added before
                    ' taking the fourth power.
                    tq = h * Ts + _
                    alphacq * bolt * airemmisivity * (Tsapp + 273) ^ 4 + _
                    alphacq * solar * alphasolarhot + _
                        steelviewfactor * alphacq * Emmcq * bolt * (oldT(row, column) + 273) ^ 4

                    Vq = h * oldT(row, column) + Emmcq * bolt * (oldT(row, column) + 273) ^ 4
                    q(row, column) = dqdxdy * (tq - Vq) + s(row, column) * deltax(row, column) * deltay(row, column)
                End If

                alphasolarhot = 0
            Next
        Next
    End Sub
    ''' <summary>
    ''' Explicit update for all cells, forms included. It solves ap1*newT = ap*oldT + sum of
    ''' a*(neighbour - oldT) + q. If every neighbour equals oldT, q is 0 and ap equals ap1, then
    ''' newT stays at oldT.
    ''' </summary>
    Sub calctempbeforeform()
    
        Dim Row As Integer
        Dim Column As Integer
        For Row = 1 To M
            For Column = 1 To N
                ' The weight on oldT stays non-negative only while ap exceeds the sum of the four
                ' conductances, so a time step that is too long can make this weight negative.
                newT(Row, Column) = (oldT(Row, Column - 1) * a0(Row, Column - 1) + _
                                    oldT(Row, Column + 1) * a0(Row, Column) + _
                                    oldT(Row - 1, Column) * a1(Row - 1, Column) + _
                                    oldT(Row + 1, Column) * a1(Row, Column) + q(Row, Column) + _
                                    (ap(Row, Column) - a0(Row, Column - 1) - a0(Row, Column) - a1(Row - 1, Column) - a1(Row, Column)) * oldT(Row, Column)) / _
                                    ap1(Row, Column)

            Next
        Next
        'change water
        If formtoc.frmrectangularcolumn.chksubmerged.Checked = True Then
            ' When the section is submerged, the current exposed boundary is pinned to the water
            ' temperature. That boundary is column 1 and row M while the forms are in place, and
            ' column 2 and row M-1 otherwise.
            If usedepthform = False Or formbeenremoved = True Then
                For Row = 1 To M
                    newT(Row, 2) = watertemp
                Next
            Else
                For Row = 1 To M
                    newT(Row, 1) = watertemp
                Next
            End If

            If usewidthform = False Or formbeenremoved = True Then
                For Column = 1 To N
                    newT(M - 1, Column) = watertemp
                Next
            Else
                For Column = 1 To N
                    newT(M, Column) = watertemp
                Next
            End If
        End If

        ' The copy into oldT happens only after every newT is computed, so each cell updates from
        ' values of the previous step only.
        For Row = 1 To M
            For Column = 1 To N
                oldT(Row, Column) = newT(Row, Column)
            Next
        Next
        'collect data.......
        If time / numtimes = Math.Truncate(CDec(time / numtimes)) Then
            For Row = 1 To M
                For Column = 1 To N
                    T(Row, Column, time / numtimes) = newT(Row, Column)
                Next
            Next
        End If
    End Sub
    ''' <summary>
    ''' The same update as calctempbeforeform, restricted to concrete cells. The form row and the
    ''' form column are no longer advanced, and they keep whatever oldT holds.
    ''' </summary>
    Sub calctempafterform()
        Dim Row, Column As Integer
        For Row = 1 To M - 1
            For Column = 2 To N
                newT(Row, Column) = (oldT(Row, Column - 1) * a0(Row, Column - 1) + _
                                    oldT(Row, Column + 1) * a0(Row, Column) + _
                                    oldT(Row - 1, Column) * a1(Row - 1, Column) + _
                                    oldT(Row + 1, Column) * a1(Row, Column) + q(Row, Column) + _
                                    (ap(Row, Column) - a0(Row, Column - 1) - a0(Row, Column) - a1(Row - 1, Column) - a1(Row, Column)) * oldT(Row, Column)) / _
                                    ap1(Row, Column)

            Next
        Next

        'change water
        If formtoc.frmrectangularcolumn.chksubmerged.Checked = True Then
            For Row = 1 To M - 1
                newT(Row, 2) = watertemp
            Next
            'change water
            For Column = 2 To N
                newT(M - 1, Column) = watertemp

            Next
        End If


        For Row = 1 To M - 1
            For Column = 2 To N
                oldT(Row, Column) = newT(Row, Column)
            Next
        Next

        'collect data........
        If (time - timetoremoval) / numtimesform = Math.Truncate(CDec((time - timetoremoval) / numtimesform)) Then
            For Row = 1 To M - 1
                For Column = 2 To N
                    T(Row, Column, timechart + (time - timetoremoval) / numtimesform) = newT(Row, Column)
                    calcstress_kandCp(timechart + (time - timetoremoval) / numtimesform)
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' The same update over all cells, with the blanket occupying the form positions (column 1 and
    ''' row M).
    ''' </summary>
    Sub calctempwithblanket()
        Dim row, column As Integer
        For row = 1 To M
            For column = 1 To N
                newT(row, column) = (oldT(row, column - 1) * a0(row, column - 1) + _
                                    oldT(row, column + 1) * a0(row, column) + _
                                    oldT(row - 1, column) * a1(row - 1, column) + _
                                    oldT(row + 1, column) * a1(row, column) + q(row, column) + _
                                    (ap(row, column) - a0(row, column - 1) - a0(row, column) - a1(row - 1, column) - a1(row, column)) * oldT(row, column)) / _
                                    ap1(row, column)

            Next
        Next

        'change water temp
        If formtoc.frmrectangularcolumn.chksubmerged.Checked = True Then
            For row = 1 To M
                newT(row, 1) = watertemp
            Next
            For column = 1 To N
                newT(M, column) = watertemp
            Next
        End If

        For row = 1 To M
            For column = 1 To N
                oldT(row, column) = newT(row, column)
            Next
        Next


        'collect data
        If (time - timeblanket) / numtimesblanket = Math.Truncate(CDec((time - timeblanket) / numtimesblanket)) Then
            For row = 1 To M
                For column = 1 To N
                    T(row, column, timechart2 + (time - timeblanket) / numtimesblanket) = newT(row, column)
                    calcstress_kandCp(timechart2 + (time - timeblanket) / numtimesblanket)
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Runs the whole calculation on the worker thread. The stages must run in this order because
    ''' each one continues from the temperatures, time counter and hydration state left by the
    ''' previous stage. Strength and optional thermal stress use the stored results afterwards.
    ''' </summary>
    Private Sub backgroundcalculator_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        changelabel = True
        calculationlabel = "Calculating Temperatures"

        firstinitialization()
        assignruntimesforconstructionstages()
        calcfinitewithformson()
        calcfiniteafterformremoval()
        blanketon = True
        If hasblanket = True Then calcfinitewithcureblanket()
        If hasblanket = False Then calcfinitewithcurebutnoblanket()
        calculatechloridedata()
        calcstrength()

        If performthermalstressanalysis Then calcthermalstresses()
        finishcalculations()

    End Sub

    Sub firstinitialization()
        ' The cross-thread check is turned off only for this single label write from the worker
        ' thread, and then turned back on.
        Control.CheckForIllegalCrossThreadCalls = False
        lblcalculating.Text = "Calculating Temperatures"
        Control.CheckForIllegalCrossThreadCalls = True

        currentday = 1
        time = 1
        formbeenremoved = False
        blanketon = False
        ' Constants must be assigned before redimarrays, because the array sizes depend on M, N
        ' and totaltime.
        assignconstants()
       
        issurfacerough = False
        redimarrays()

        constantarrays()
        singlevariables()

        ' The order matters. Geometry and deltat come before ap1. initializearrays sets oldT
        ' before calckandCp reads it. alpha is still zero here, so concrete starts at 1.33*kconc.
        Tinf(0) = Ts
        initializearrays()
        calckandCp()
        initializeap1()
    End Sub

    ''' <summary>
    ''' Splits totaltime, converted to hours, into the three stages. For example, with 7 days (168
    ''' h), timeform = 48 and a special cure with timedelay = 24, the stages are 48 h, 24 h and 96
    ''' h. If timeform reaches the total, the whole run is spent with the forms on.
    ''' </summary>
    Sub assignruntimesforconstructionstages()

        If timeform < totaltime * 24 And specialcure = False Then
            beforeremoval = timeform
            afterremoval = totaltime * 24 - timeform
            afterblanket = 0
        ElseIf specialcure = True And timeform < totaltime * 24 Then
            beforeremoval = timeform
            afterremoval = timedelay
            afterblanket = totaltime * 24 - timeform - timedelay
        Else
            beforeremoval = totaltime * 24
            afterremoval = 0
            afterblanket = 0
        End If
    End Sub

    Sub calcfinitewithformson()
        ' The step count is the stage hours converted to seconds and divided by the step,
        ' truncated. For example, 48 h at 300 s gives 576 steps.
        For temp = 1 To CLng(Math.Truncate(CDec(beforeremoval * 3600 / deltatconc)))
            ' Order within a step: k and Cp feed the conductances and the capacity, and calcteetc
            ' must come before calcq, which reads s.
            calckandCp()
            calca0()
            calca1()
            calcap()
            calcteetc()
            calcq()
            calctempbeforeform()

            time = time + 1
            singlevariables()
        Next
        ' time starts at 1 and is advanced after each step, so time - 1 is the last step
        ' completed. timechart is the slot index reached at removal.
        timetoremoval = time - 1
        timechart = (time - 1) / numtimes
    End Sub

    Sub calcfiniteafterformremoval()
        formbeenremoved = True
        steelformson = False
        steelviewfactor = 0

        'takes form out of simulation
        If usewidthform = False Or usedepthform = False Then
            'm0+m means all joints except corner joint next to the form
            Dim row As Integer
            ' A form that was not used is reset to ambient before it is cut off by a0 and a1
            ' below.
            For row = 1 To M
                oldT(row, 1) = Ts
            Next
            Dim column As Integer
            For column = 1 To N
                oldT(M, column) = Ts
            Next

        End If
        ' Both flags are forced to True because, from here on, formbeenremoved alone chooses the
        ' exposed faces.
        usewidthform = True
        usedepthform = True
        deltatconc = afterform
        deltatform = afterform
        issurfacerough = True

        ' The new step size only reaches deltat through constantarrays. ap1 is then rebuilt, so
        ' that the first calcap carries a capacity that matches the new step.
        constantarrays()
        initializeap1()
        If afterremoval <> 0 Then
            For temp = 1 To CLng(Math.Truncate(CDec(afterremoval * 3600 / deltatconc)))
                calckandCp()
                calca0()
                calca1()
                calcap()
                calcteetc()
                calcq()
                calctempafterform()
                time = time + 1
                singlevariables()
            Next
        End If
        timeblanket = time - 1
        ' The slot index where the blanket stage starts. For example, timetoremoval = 576 with
        ' numtimes = 1, and timeblanket = 864 with numtimesform = 2, gives 576 + 144 = 720.
        timechart2 = timetoremoval / numtimes + (timeblanket - timetoremoval) / numtimesform
    End Sub
    ''' <summary>
    ''' Reuses the form cells as a blanket by copying the blanket's thickness and properties into
    ''' the form fields. Clearing formbeenremoved makes calcq and the conductances treat column 1
    ''' and row M as the outer layer again.
    ''' </summary>
    Sub calcfinitewithcureblanket()
        issurfacerough = False
        formbeenremoved = False
        usedepthform = True
        usewidthform = True
        widthformthick = blanketthick
        depthformthick = blanketthick
        constantarrays()
        widthformk = blanketk
        depthformk = blanketk
        depthformcp = blanketcp
        widthformcp = blanketcp
        widthformrow = blanketrow
        depthformrow = blanketrow

        cpform = blanketcp
        kform = blanketk
        rowform = blanketrow

        alphaform = afterconcabs
        emmform = afterconcemm
        deltatconc = blankettimestep
        deltatform = blankettimestep
        ' This second call picks up the blanket time step in deltat. The earlier call only
        ' refreshed the thickness.
        constantarrays()

        Dim row, column As Integer
        ' The blanket cells start at ambient temperature, while the concrete keeps its
        ' temperatures from the previous stage.
        For row = 1 To M
            oldT(row, 1) = Ts
        Next
        For column = 1 To N
            oldT(M, column) = Ts
        Next
        calckandCp()

        initializeap1()

        If afterblanket <> 0 Then
            For temp = 1 To CLng(Math.Truncate(CDec(afterblanket * 3600 / deltatconc)))
                calckandCp()
                calca0()
                calca1()
                calcap()
                calcteetc()
                calcq()
                calctempwithblanket()
                time = time + 1
                singlevariables()
            Next
        End If
    End Sub

    ''' <summary>
    ''' Continues curing with bare concrete. formbeenremoved stays True from the previous stage, so
    ''' calctempafterform advances only the concrete, and its slot indexing carries on from the
    ''' removal stage.
    ''' </summary>
    Sub calcfinitewithcurebutnoblanket()
        alphaconc = afterconcabs
        emmconc = afterconcemm
        'from conclusions section it says a surface condition of rough should be used
        If plasitconsidesafterremoval = True Then
            issurfacerough = False
        Else
            issurfacerough = True
        End If
        Dim row, column As Integer
        For row = 1 To M
            oldT(row, 1) = Ts
        Next
        For column = 1 To N
            oldT(M, column) = Ts
        Next
        constantarrays()

        initializeap1()

        If afterblanket <> 0 Then
            For temp = 1 To CLng(Math.Truncate(CDec(afterblanket * 3600 / deltatconc)))
                calckandCp()
                calca0()
                calca1()
                calcap()
                calcteetc()
                calcq()
                calctempafterform()
                time = time + 1
                singlevariables()
            Next
        End If
    End Sub


    ''' <summary>
    ''' Chooses the strength model with the radio button. Each model's strength step runs only when
    ''' its fitted parameters are all non-zero.
    ''' </summary>
    Sub calcstrength()
        ' if am useing the original Nurses Saul equation for strength
        If formtoc.frmmechanicalproperties.radnursesaul.Checked = True Then
            nursesaul()
            If a <> 0 And b <> 0 Then
                compressivestrength()
            End If
        Else
            equivage()
            If fcult <> 0 And taus <> 0 And betas <> 0 Then
                compressivestrengthequivage()
            End If
        End If

    End Sub

End Class
