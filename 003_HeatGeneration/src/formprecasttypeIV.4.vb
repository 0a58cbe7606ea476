' Advances a two-dimensional transient heat model of a concrete section resting on soil, one time
' step at a time. calcteetc2d turns each concrete node's previous temperature into equivalent age,
' degree of hydration (alpha) and a heat source s. calckandCp2d uses alpha and the previous
' temperature to set conductivity, specific heat and density per node. The a0/a1 builders then
' turn those values into face conductances, and initializeap12d/calcap2d turn them into storage
' coefficients. All results go into shared class arrays, so calckandCp2d has to run before the
' coefficient routines read k2d, Cp and row; the three a0/a1 variants differ only in which edge
' and window faces they cut.
Partial Public Class formprecasttypeIV
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cc weights the unhydrated share (1 - alpha) of the Wc mass in the Cp formula of
    ''' calckandCp2d, and Cw weights the Ww mass; both become per-unit-mass values after division by
    ''' rowconc.
    ''' </summary>
    Const Cc As Double = 1140.0
    Const Cw As Double = 4187.0

    ''' <summary>
    ''' Rows below concbottom get soil values, except the first one, which gets blanket values.
    ''' Concrete rows 2 to concbottom, excluding column N, get values that depend on hydration. The
    ''' final mask runs last, so it overrides both branches. Nodes matched by none of these, such as
    ''' row 0 or column N inside the concrete rows, keep whatever the arrays already held.
    ''' </summary>
    Sub calckandCp2d()
        For d As Integer = 0 To M
            For j As Integer = 0 To N 'N = y
                If d > concbottom Then
                    k2d(d, j) = ksoil
                    Cp(d, j) = cpsoil
                    row(d, j) = rowsoil
                    If d = concbottom + 1 Then
                        k2d(d, j) = topblanketk
                        Cp(d, j) = topblanketcp
                        row(d, j) = topblanketrow
                    End If
                ElseIf d > 1 And d <= concbottom And j < N Then
                    ' Conductivity falls linearly as hydration proceeds: alpha = 0 gives 1.33
                    ' kconc, alpha = 0.5 gives 1.165 kconc, and alpha = 1 gives kconc.
                    k2d(d, j) = kconc * (1.33 - 0.33 * alpha(d, j))
                    ' Ccef is a class field that follows the node's previous temperature; oldT =
                    ' 20 gives 8.4 * 20 + 339 = 507, and it weights the hydrated share of Wc.
                    Ccef = 8.4 * oldT(d, j) + 339

                    ' Mass-weighted sum of component heat capacities: hydrated cement uses Ccef,
                    ' unhydrated cement Cc, the Wa term Ca, and water Cw; dividing by rowconc
                    ' gives a per-mass value.
                    Cp(d, j) = 1 / rowconc * (Wc * alpha(d, j) * Ccef + Wc * (1 - alpha(d, j)) * Cc + Wa * Ca + Ww * Cw)
                    row(d, j) = rowconc
                End If
                'this is changed to see if it eliminates windows
                If (d = 1 Or j = 1 Or j = 11) Or ((j = 2 Or j = 10) And d < 12) Or ((j = 3 Or j = 9) And (d = 6 Or d = 7 Or d = 9 Or d = 10)) Or ((j = 4 Or j = 8) And (d = 7 Or d = 8 Or d = 9)) Then
                    k2d(d, j) = topblanketk
                    Cp(d, j) = topblanketcp
                    row(d, j) = topblanketrow
                End If
            Next j
        Next d
    End Sub
    Sub initializeap12d()

        'to initialize that is for the ap (which is posNow equal to the ap1 for the if we know the temperatures for t=0 in every node
        'ap for d=0/j>0 and j=0/d>0 is never used in finding the interior temperatures however for the exterior nodes on the bottom and right 
        'it is used to find the temperatures at these points in the caltempsextnodes component
        For d As Integer = 1 To M
            For j As Integer = 1 To N
                ' Storage term row * Cp * cell area / time step, computed from the current
                ' properties; calcap2d later shifts it into ap.
                ap1(d, j) = row(d, j) * Cp(d, j) * deltax(d, j) * deltay(d, j) / deltatconc

            Next
        Next

    End Sub
    ''' <summary>
    ''' a0(d, j) is the conductance across the face between columns j and j + 1. It treats the two
    ''' half-cell resistances t1 = dx/k at j and t2 at j + 1 as being in series and multiplies by
    ''' the cell height deltay. For example, t1 = t2 = 0.5 gives a0 = deltay. A zero resistance is
    ''' dropped from the sum.
    ''' </summary>
    Sub calca02d()

        Dim t1, t2 As Double
        For d As Integer = 1 To M
            For j As Integer = 1 To N - 1
                Try
                    t1 = dx(d, j) / k2d(d, j)
                    t2 = dx(d, j + 1) / k2d(d, j + 1)
                Catch ex As DivideByZeroException
                    MsgBox("You are dividing by zero in a0")
                Finally
                    If t1 = 0 And t2 = 0 Then
                        a0(d, j) = 0
                    ElseIf t1 = 0 Then
                        a0(d, j) = (t2 ^ -1) * deltay(d, j)
                    ElseIf t2 = 0 Then
                        a0(d, j) = (t1 ^ -1) * deltay(d, j)
                    Else
                        a0(d, j) = ((t1 + t2) ^ -1) * deltay(d, j)
                    End If
                    ' The checks after the general rule run in order and the last match wins.
                    ' Column 1 and the listed edge cells use only their own half resistance t1.
                    If j = 1 Then
                        a0(d, j) = (t1 ^ -1) * deltay(d, j)
                    End If
                    If j = 2 And (d = 1 Or d = 2 Or d = 3 Or d = 4 Or d = 5 Or d = 6 Or d = 11) Then
                        a0(d, j) = (t1 ^ -1) * deltay(d, j)
                    End If
                    If j = 3 And (d = 6 Or d = 10) Then
                        a0(d, j) = (t1 ^ -1) * deltay(d, j)
                    End If
                    If j = 4 And (d = 7 Or d = 8 Or d = 9) Then
                        a0(d, j) = (t1 ^ -1) * deltay(d, j)
                    End If

                    ' This runs after the j = 2 check above, so for d = 5, j = 2 the series form
                    ' replaces the own-half form.
                    If d = 5 And j = 2 Then
                        a0(d, j) = ((t1 + t2) ^ -1) * deltay(d, j)
                    End If
                    ' These faces take their height from column j + 1 instead of column j.
                    If (d = 5 And j = 8) Or (d = 6 And j = 7) Or (d = 9 And j = 8) Or (d = 10 And j = 7) Or (d = 11 And j = 8) Or (d = 12 And j = 9) Or (d = 7 And j = 8) Then
                        a0(d, j) = ((t1 + t2) ^ -1) * deltay(d, j + 1)
                    End If

                    ' The mirror-side edge faces (j = 10, 9, 8, 7 against j = 1, 2, 3, 4) use only
                    ' the neighbour's resistance t2.
                    If j = 10 Then
                        a0(d, j) = (t2 ^ -1) * deltay(d, j)
                    End If
                    If j = 9 And (d = 1 Or d = 2 Or d = 3 Or d = 4 Or d = 5 Or d = 6 Or d = 11) Then
                        a0(d, j) = (t2 ^ -1) * deltay(d, j)
                    End If
                    If j = 8 And (d = 6 Or d = 10) Then
                        a0(d, j) = (t2 ^ -1) * deltay(d, j)
                    End If
                    If j = 7 And (d = 7 Or d = 8 Or d = 9) Then
                        a0(d, j) = (t2 ^ -1) * deltay(d, j)
                    End If
                End Try
                'to eliminate windows
                If (j = 1 Or j = 10) And d < 11 Then
                    a0(d, j) = 0
                End If
                If (j = 2 Or j = 9) And (d = 7 Or d = 8 Or d = 9) Then
                    a0(d, j) = 0
                End If
                If (j = 3 Or j = 8) And d = 8 Then
                    a0(d, j) = 0
                End If
                If j = 11 Then
                    a0(d, j) = 0
                End If


            Next

        Next
        'Puts in blocker cells
        a0(5, 9) = a0(5, 2)
        ' Runs after the loop, so these faces take the value of their mirror face. Column c
        ' mirrors to column 12 - c, so face j mirrors face 11 - j; for example, a0(6, 8) copies
        ' a0(6, 3).
        a0(6, 8) = a0(6, 3)
        a0(6, 9) = a0(6, 2)
        a0(10, 8) = a0(10, 3)
        a0(10, 9) = a0(10, 2)
        a0(11, 9) = a0(11, 2)
        a0(11, 10) = a0(11, 1)
        a0(12, 10) = a0(12, 1)

    End Sub
    ''' <summary>
    ''' a1(d, j) is the conductance across the face between rows d and d + 1. It uses the same
    ''' series rule as a0, but with dy resistances and the cell width deltax.
    ''' </summary>
    Sub calca12d()
        Dim t1, t2 As Double
        For j As Integer = 1 To N
            For d As Integer = 1 To M - 1
                Try
                    t1 = dy(d, j) / k2d(d, j)
                    t2 = dy(d + 1, j) / k2d(d + 1, j)
                Catch ex As DivideByZeroException
                    MsgBox("You are dividing by zero in a0")
                Finally
                    If t1 = 0 And t2 = 0 Then
                        a1(d, j) = 0
                    ElseIf t1 = 0 Then
                        a1(d, j) = (t2 ^ -1) * deltax(d, j)
                    ElseIf t2 = 0 Then
                        a1(d, j) = (t1 ^ -1) * deltax(d, j)
                    Else
                        a1(d, j) = ((t1 + t2) ^ -1) * deltax(d, j)
                    End If

                End Try
                ' The top face uses only row 1's half resistance t1.
                If d = 1 Then
                    'gen1 problem
                    a1(d, j) = (t1 ^ -1) * deltax(d, j)
                End If

                If d = concbottom Then
                    a1(d, j) = (t2 ^ -1) * deltax(d, j)

                End If
                ' Cuts the face between row concbottom and the row below, so a1 carries no heat
                ' across it.
                If d = concbottom Then
                    a1(d, j) = 0
                End If
                'removes windows
                If (d = 6 Or d = 7 Or d = 8 Or d = 9) And (j = 2 Or j = 10) Then
                    a1(d, j) = 0
                End If
                If (d = 7 Or d = 8) And (j = 3 Or j = 9) Then
                    a1(d, j) = 0
                End If

                ' Columns 1 and 11 above row 12 get no vertical conduction; the j = 12 check
                ' matters only when N reaches 12.
                If d < 12 And (j = 1 Or j = 11) Then
                    a1(d, j) = 0
                End If
                If j = 12 Then
                    a1(d, j) = 0
                End If

                'N is the total number in j direction

            Next

            'these last 2 are for the initialization and are for d=0 and d=M these coefficeents are not seen in the real 2d equations
            a1(0, j) = 0
            a1(M, j) = 0
            ' Without a top cure blanket, the face between rows 1 and 2 is cut, which decouples
            ' row 1 from the rows beneath.
            If Not cureblanketontop Then a1(1, j) = 0
        Next

    End Sub
    ''' <summary>
    ''' Uses the same series conductance as calca02d, but edge and window faces are zeroed instead
    ''' of given half-cell values, and no mirror copies follow.
    ''' </summary>
    Sub calca0noblanket()


        Dim t1, t2 As Double
        For d As Integer = 1 To M
            For j As Integer = 1 To N - 1
                Try
                    t1 = dx(d, j) / k2d(d, j)
                    t2 = dx(d, j + 1) / k2d(d, j + 1)
                Catch ex As DivideByZeroException
                    MsgBox("You are dividing by zero in a0")
                Finally
                    If t1 = 0 And t2 = 0 Then
                        a0(d, j) = 0
                    ElseIf t1 = 0 Then
                        a0(d, j) = (t2 ^ -1) * deltay(d, j)
                    ElseIf t2 = 0 Then
                        a0(d, j) = (t1 ^ -1) * deltay(d, j)
                    Else
                        a0(d, j) = ((t1 + t2) ^ -1) * deltay(d, j)
                    End If
                    If j = 1 Then
                        a0(d, j) = 0
                    End If
                    If j = 2 And d < 12 Then
                        a0(d, j) = 0
                    End If
                    If j = 3 And (d > 5 And d < 11) Then
                        a0(d, j) = 0
                    End If
                    If j = 4 And (d = 7 Or d = 8 Or d = 9) Then
                        a0(d, j) = 0
                    End If

                    ' These faces use column j + 1's height. None of these cells is matched by the
                    ' zeroing that follows, so the series value stands.
                    If (d = 5 And j = 8) Or (d = 6 And j = 7) Or (d = 10 And j = 7) Or (d = 11 And j = 8) Or (d = 12 And j = 9) Then
                        a0(d, j) = ((t1 + t2) ^ -1) * deltay(d, j + 1)
                    End If

                    If j = 10 Then
                        a0(d, j) = 0
                    End If
                    If j = 9 And d < 12 Then
                        a0(d, j) = 0
                    End If
                    If j = 8 And (d > 5 And d < 11) Then
                        a0(d, j) = 0
                    End If
                    If j = 7 And (d = 7 Or d = 8 Or d = 9) Then
                        a0(d, j) = 0
                    End If
                End Try
                'to eliminate windows
                If (j = 1 Or j = 10) And d < 11 Then
                    a0(d, j) = 0
                End If
                If (j = 2 Or j = 9) And (d = 7 Or d = 8 Or d = 9) Then
                    a0(d, j) = 0
                End If
                If (j = 3 Or j = 8) And d = 8 Then
                    a0(d, j) = 0
                End If
                If j = 11 Then
                    a0(d, j) = 0
                End If


            Next

        Next

    End Sub
    ''' <summary>
    ''' Vertical conductances for the no-blanket case. The row 1 face is always zero, and the zeroed
    ''' columns sit one step further inward than in calca12d (2/10, 3/9, 4/8 instead of 1/11, 2/10,
    ''' 3/9).
    ''' </summary>
    Sub calca1noblanket()


        'to automate we need to figure out when d=1 and j is < the top
        'or d= 2, 3, 4 and j >= first concrete summand
        'and d > last concrete summand and j <= the top
        'when d>bottom concrete summand and j=y'top summand(and j = y'concrete bottom summand)
        'when d > 2 and j = y'bottom concrete summand)
        '   don't do anything when d = 6 to d = 8 and j> the first concrete summand and j <= the last concrete summand
        'when d = 5 to d= 9 and j is the first concrete summand

        'all d = y''s must loop from 1 to M and all j= x''s must go from 1 to N
        '1 goes thru 12 and the interior goes thru 11 - top is 12
        Dim t1, t2 As Double
        For j As Integer = 1 To N
            For d As Integer = 1 To M - 1
                Try

                    t1 = dy(d, j) / k2d(d, j)
                    t2 = dy(d + 1, j) / k2d(d + 1, j)
                Catch ex As DivideByZeroException
                    MsgBox("You are dividing by zero in a0")
                Finally

                    If t1 = 0 And t2 = 0 Then
                        a1(d, j) = 0
                    ElseIf t1 = 0 Then
                        a1(d, j) = (t2 ^ -1) * deltax(d, j)
                    ElseIf t2 = 0 Then
                        a1(d, j) = (t1 ^ -1) * deltax(d, j)
                    Else
                        a1(d, j) = ((t1 + t2) ^ -1) * deltax(d, j)
                    End If

                End Try
                If d = 1 Then
                    'gen1 problem
                    a1(d, j) = 0
                End If

                If d = concbottom Then
                    a1(d, j) = 0

                End If
                If (d > 4 And d < 11) And (j = 3 Or j = 9) Then
                    a1(d, j) = 0
                End If
                If (d = 6 Or d = 7 Or d = 8 Or d = 9) And (j = 4 Or j = 8) Then
                    a1(d, j) = 0
                End If

                If d < 12 And (j = 2 Or j = 10) Then
                    a1(d, j) = 0
                End If
                If j = 12 Then
                    a1(d, j) = 0
                End If
                'N is the total number in j direction

            Next

            'these last 2 are for the initialization and are for d=0 and d=M these coefficeents are not seen in the real 2d equations
            a1(0, j) = 0
            a1(M, j) = 0
            If Not cureblanketontop Then a1(1, j) = 0
        Next


    End Sub
    ''' <summary>
    ''' Applies the same rules as calca0noblanket, line for line, so both produce identical a0
    ''' arrays from the same inputs.
    ''' </summary>
    Sub calca0topblanket()


        Dim t1, t2 As Double
        For d As Integer = 1 To M
            For j As Integer = 1 To N - 1
                Try
                    t1 = dx(d, j) / k2d(d, j)
                    t2 = dx(d, j + 1) / k2d(d, j + 1)
                Catch ex As DivideByZeroException
                    MsgBox("You are dividing by zero in a0")
                Finally
                    If t1 = 0 And t2 = 0 Then
                        a0(d, j) = 0
                    ElseIf t1 = 0 Then
                        a0(d, j) = (t2 ^ -1) * deltay(d, j)
                    ElseIf t2 = 0 Then
                        a0(d, j) = (t1 ^ -1) * deltay(d, j)
                    Else
                        a0(d, j) = ((t1 + t2) ^ -1) * deltay(d, j)
                    End If
                    If j = 1 Then
                        a0(d, j) = 0
                    End If
                    If j = 2 And d < 12 Then
                        a0(d, j) = 0
                    End If
                    If j = 3 And (d > 5 And d < 11) Then
                        a0(d, j) = 0
                    End If
                    If j = 4 And (d = 7 Or d = 8 Or d = 9) Then
                        a0(d, j) = 0
                    End If

                    If (d = 5 And j = 8) Or (d = 6 And j = 7) Or (d = 10 And j = 7) Or (d = 11 And j = 8) Or (d = 12 And j = 9) Then
                        a0(d, j) = ((t1 + t2) ^ -1) * deltay(d, j + 1)
                    End If

                    If j = 10 Then
                        a0(d, j) = 0
                    End If
                    If j = 9 And d < 12 Then
                        a0(d, j) = 0
                    End If
                    If j = 8 And (d > 5 And d < 11) Then
                        a0(d, j) = 0
                    End If
                    If j = 7 And (d = 7 Or d = 8 Or d = 9) Then
                        a0(d, j) = 0
                    End If
                End Try
                'to eliminate windows
                If (j = 1 Or j = 10) And d < 11 Then
                    a0(d, j) = 0
                End If
                If (j = 2 Or j = 9) And (d = 7 Or d = 8 Or d = 9) Then
                    a0(d, j) = 0
                End If
                If (j = 3 Or j = 8) And d = 8 Then
                    a0(d, j) = 0
                End If
                If j = 11 Then
                    a0(d, j) = 0
                End If


            Next

        Next

    End Sub
    ''' <summary>
    ''' Applies the same rules as calca1noblanket, line for line, including the cut at row 1 and at
    ''' concbottom.
    ''' </summary>
    Sub calca1topblanket()
        Dim t1, t2 As Double
        For j As Integer = 1 To N
            For d As Integer = 1 To M - 1
                Try

                    t1 = dy(d, j) / k2d(d, j)
                    t2 = dy(d + 1, j) / k2d(d + 1, j)
                Catch ex As DivideByZeroException
                    MsgBox("You are dividing by zero in a0")
                Finally

                    If t1 = 0 And t2 = 0 Then
                        a1(d, j) = 0
                    ElseIf t1 = 0 Then
                        a1(d, j) = (t2 ^ -1) * deltax(d, j)
                    ElseIf t2 = 0 Then
                        a1(d, j) = (t1 ^ -1) * deltax(d, j)
                    Else
                        a1(d, j) = ((t1 + t2) ^ -1) * deltax(d, j)
                    End If

                End Try
                If d = 1 Then
                    'gen1 problem
                    a1(d, j) = 0
                End If

                If d = concbottom Then
                    a1(d, j) = 0

                End If
                If (d > 4 And d < 11) And (j = 3 Or j = 9) Then
                    a1(d, j) = 0
                End If
                If (d = 6 Or d = 7 Or d = 8 Or d = 9) And (j = 4 Or j = 8) Then
                    a1(d, j) = 0
                End If

                If d < 12 And (j = 2 Or j = 10) Then
                    a1(d, j) = 0
                End If
                If j = 12 Then
                    a1(d, j) = 0
                End If
                'N is the total number in j direction

            Next

            'these last 2 are for the initialization and are for d=0 and d=M these coefficeents are not seen in the real 2d equations
            a1(0, j) = 0
            a1(M, j) = 0
            If Not cureblanketontop Then a1(1, j) = 0
        Next


    End Sub


    ''' <summary>
    ''' Rolls the storage coefficient: ap gets the value computed on the previous call, and ap1 is
    ''' rebuilt from current row and Cp. initializeap12d must have seeded ap1 before the first call,
    ''' and calckandCp2d should have refreshed the properties.
    ''' </summary>
    Sub calcap2d()

        For d As Integer = 1 To M
            For j As Integer = 1 To N
                ap(d, j) = ap1(d, j)
                ap1(d, j) = row(d, j) * Cp(d, j) * deltax(d, j) * deltay(d, j) / deltatconc
            Next
        Next

    End Sub

    ''' <summary>
    ''' Covers only concrete nodes, rows 2 to concbottom and columns 1 to N - 1, which matches the
    ''' concrete branch of calckandCp2d.
    ''' </summary>
    Sub calcteetc2d()
        For d As Integer = 2 To concbottom
            For j As Integer = 1 To N - 1
                ' Arrhenius factor on the previous temperature, with 273 converting Celsius to
                ' kelvin. It equals 1 when 273 + oldT is 295.78, so te = deltatconc / 3600; for
                ' example, 1800 gives 0.5. Hotter nodes age faster.
                te(d, j) = Math.Exp((E / R) * ((1 / 295.78F) - (1 / (273 + oldT(d, j))))) * (deltatconc / 3600)

                ' oldte must track sumte so the next step adds to the running total instead of
                ' restarting.
                sumte(d, j) = oldte(d, j) + te(d, j)
                oldte(d, j) = sumte(d, j)
                ' ^ binds before unary minus, so the exponent is -((Tau / sumte) ^ Beta). alpha
                ' rises toward alphau as sumte grows; sumte = Tau gives about 0.368 * alphau.
                alpha(d, j) = alphau * Math.Exp(-(Tau / sumte(d, j)) ^ Beta)

                ' Qlast must be saved before Qtotal is overwritten, because s is the change in
                ' cumulative heat over this step divided by deltatconc.
                Qlast(d, j) = Qtotal(d, j)
                Qtotal(d, j) = Hu * Wc * alpha(d, j)

                s(d, j) = (Qtotal(d, j) - Qlast(d, j)) / deltatconc

                If d = 1 Then
                    s(d, j) = 0
                End If
                ' Zeros the source in edge columns and window cells so they release no hydration
                ' heat, even though alpha was advanced for them.
                If j = 1 Or j = 11 Then
                    s(d, j) = 0
                End If
                If d < 12 And (j = 2 Or j = 10) Then
                    s(d, j) = 0
                End If
                If d > 5 And d < 11 And (j = 3 Or j = 9) Then
                    s(d, j) = 0
                End If
                If d > 6 And d < 10 And (j = 4 Or j = 8) Then
                    s(d, j) = 0

                End If

            Next


        Next
    End Sub

End Class
