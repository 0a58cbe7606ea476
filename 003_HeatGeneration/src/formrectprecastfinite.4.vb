' Builds the per-step terms of a two-dimensional finite-difference heat model on an M by N grid,
' with every value held in class-level arrays. calca12d fills the a1 link coefficients between
' vertically adjacent cells. calcap2d rotates the per-cell storage terms. calcteetc2d turns the
' temperatures in oldT into accumulated te, alpha, Qtotal and a heat-rate source s. One of four
' calcq routines then builds q for each cell from s plus surface exchange terms, so calcteetc2d
' must run before any calcq routine in a step; the four routines differ only in which row and
' column count as the exposed boundary.
Partial Public Class formrectprecastfinite
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills a1(i, j), the coefficient linking cell i to cell i + 1 in each column j. It combines
    ''' the two cells' dy/k2d ratios in series, then forces selected links to zero by position and
    ''' by form settings.
    ''' </summary>
    Public Sub calca12d()

        Dim i As Integer
        Dim j As Integer
        ' Rows run only to M - 1 because each link needs cell i + 1; rows 0 and M are set after
        ' this inner loop.
        For j = 1 To N
            For i = 1 To M - 1
                Dim a0up As Double
                Dim a0down As Double

                Try

                    ' Example: dy = 0.1 and k2d = 2 give a0up = 0.05; dy = 0.1 and k2d = 1 give
                    ' a0down = 0.1.
                    a0up = dy(i, j) / k2d(i, j)
                    a0down = dy(i + 1, j) / k2d(i + 1, j)
                Catch ex As System.DivideByZeroException
                    MsgBox("You are dividing by zero in a0")
                Finally
                    ' This runs whether or not the catch fired. A zero ratio drops out of the sum,
                    ' so the link uses only the other cell's ratio, and two zeros give no link.
                    If a0up = 0 And a0down = 0 Then

                        a1(i, j) = 0
                    ElseIf a0up = 0 Then

                        a1(i, j) = (a0down ^ -1) * deltax(i, j)
                    ElseIf a0down = 0 Then
                        a1(i, j) = (a0up ^ -1) * deltax(i, j)

                    Else
                        ' Continuing the example, deltax = 0.2 gives a1 = 0.2 / (0.05 + 0.1),
                        ' about 1.333.
                        a1(i, j) = ((a0up + a0down) ^ -1) * deltax(i, j)
                    End If
                End Try

                ' Row 1 discards the series sum and uses only its own ratio, so the result does
                ' not depend on row 2's dy or k2d.
                If i = 1 Then
                    a1(i, j) = (a0up ^ -1) * deltax(i, j)
                End If



                ' This and the next test share the same condition, and the later one runs last, so
                ' the link at row concbottom always ends at zero.
                If i = concbottom Then
                    a1(i, j) = (a0down ^ -1) * deltax(i, j)
                End If
                If i = concbottom Then
                    a1(i, j) = 0
                End If
                ' Links in columns 1 and 2 down to row concbottom are cut, so no heat crosses
                ' between those rows there.
                If i <= concbottom And j < 3 Then
                    a1(i, j) = 0
                End If
                ' With a steel form and no precast blanket, the link at row concbottom, column 3
                ' is also zeroed, matching the value the earlier tests already set.
                If formtoc.frmconstructioninputs.cboformtype.Text = "Steel" Then
                    If formtoc.frmconstructioninputs.chkprecastblanket.Checked = False Then
                        If i = concbottom And j = 3 Then
                            a1(i, j) = 0
                        End If
                    End If
                End If
            Next
            ' Links out of row 0 and out of row M are zero for every column.
            a1(0, j) = 0
            a1(M, j) = 0
            ' Without a blanket on top, row 1 is cut off from row 2, which overrides the row-1
            ' value computed above.
            If cureblanketontop = False Then
                a1(1, j) = 0
            End If

        Next

    End Sub

    ''' <summary>
    ''' Rotates the storage term: ap receives the value ap1 held before the call, and ap1 gets the
    ''' new one. ap therefore lags ap1 by one call, and on the first call it takes ap1's prior
    ''' contents.
    ''' </summary>
    Public Sub calcap2d()
        Dim i As Integer
        Dim j As Integer
        For i = 1 To M
            For j = 1 To N
                ap(i, j) = ap1(i, j)
                ' Example: row = 2400, Cp = 900, deltax = deltay = 0.1 and deltatconc = 3600 give
                ' 2400 * 900 * 0.01 / 3600 = 6.0.
                ap1(i, j) = row(i, j) * Cp(i, j) * deltax(i, j) * deltay(i, j) / deltatconc
            Next
        Next
    End Sub


    ''' <summary>
    ''' Updates the accumulated te, alpha, Qtotal and source s for rows 2 to concbottom and columns
    ''' 1 to N - 1. Cells outside that range keep their earlier s values.
    ''' </summary>
    Public Sub calcteetc2d()
        Dim i As Integer
        Dim j As Integer

        For i = 2 To concbottom
            For j = 1 To N - 1

                ' The increment is a factor exp((E/R)(1/273 - 1/(273 + T))) times the step length
                ' in hours. At oldT = 0 the exponent is 0, so a 3600 s step adds exactly 1. Above
                ' 0 the factor exceeds 1, and below 0 it is less than 1.
                te(i, j) = (Math.Exp(((E / R) * ((1 / 273) - (1 / (273 + oldT(i, j))))))) * (deltatconc / 3600)
                ' oldte carries the running total between calls, so sumte grows every step and
                ' alpha rises toward alphau.
                sumte(i, j) = oldte(i, j) + te(i, j)
                oldte(i, j) = sumte(i, j)
                ' Example: Tau = 10, sumte = 10 and Beta = 1 give alpha = alphau * exp(-1), about
                ' 0.368 * alphau.
                alpha(i, j) = alphau * Math.Exp(-((Tau / sumte(i, j)) ^ Beta))
                Qlast(i, j) = Qtotal(i, j)
                ' Qlast keeps the previous total, so s becomes the change in Qtotal over one step
                ' divided by its length, a rate.
                Qtotal(i, j) = (Hu * Wc * alpha(i, j))
                s(i, j) = (Qtotal(i, j) - Qlast(i, j)) / deltatconc
                ' Within this loop i never exceeds concbottom, so this zeroes s only in columns 1
                ' to 3.
                If i > concbottom Or j < 4 Then
                    s(i, j) = 0
                End If
                If (i = 1) Then
                    s(i, j) = 0
                End If
            Next
        Next
    End Sub


    ''' <summary>
    ''' Computes q for every cell in rows 2 to M, for the case with a form and the exposed surface
    ''' at row 2. Column 3 is the corner column. Row 1 is not visited.
    ''' </summary>
    Public Sub calcqbeforeblanketwithform()


        Dim i As Integer
        Dim j As Integer
        Dim qleft As Double
        Dim qright As Double
        Dim qup As Double
        Dim qdown As Double
        Dim windspeed As Double
        Dim Nusselt As Double
        Dim k As Double


        ' Used in place of k in the sides branch below.
        windspeed = 15.89

        For i = 2 To M
            For j = 1 To N
                ' Example: Ts = 25 and oldT = 20 in row 2 give k = 10.15. The same temperatures in
                ' any other row give 20.4.
                If Ts > oldT(i, j) And i = 2 Then
                    k = 10.15
                Else
                    k = 20.4
                End If
                ' Row 2 cells right of column 3 exchange heat through one face of length deltax.
                If (i = 2 And j > 3) Then 'right side


                    ' The coefficient scales with (mean of Ts and oldT + 17.8)^-0.181, with |oldT
                    ' - Ts|^0.266, and with sqrt(1 + 2.8566 * wind). Equal temperatures make it
                    ' zero, leaving only the radiative and solar terms.
                    Nusselt = k * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                    Nusselt = Nusselt * toproughness
                    ' qleft collects the incoming terms: convection from Ts, sky radiation at
                    ' Tsapp converted to kelvin, and absorbed solar. qright collects the cell's
                    ' own convection and emission at oldT in kelvin.
                    qleft = (Nusselt * Ts) + (alphaconc * airemmisivity * bolt * (((Tsapp + 273) ^ 4))) + (alphaconc * solar)
                    qright = (Nusselt * oldT(i, j)) + (emmconc * bolt * ((oldT(i, j) + 273) ^ 4))

                    ' The net surface flux times the face length is added to the source times the
                    ' cell area, so cooling makes q smaller than the pure source term.
                    q(i, j) = (deltax(i, j) * (qleft - qright)) + (s(i, j) * deltax(i, j) * deltay(i, j))

                ElseIf (i = 2 And j = 3) Then 'top surface
                    ' The corner cell has two exposed faces, so the flux is applied across deltax
                    ' and across deltay. Only the upward face carries the solarshadedornot factor.
                    Nusselt = k * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                    Nusselt = Nusselt * toproughness

                    qleft = (Nusselt * Ts) + (alphaform * airemmisivity * bolt * (((Tsapp + 273) ^ 4))) + (alphaconc * solar)
                    qright = (Nusselt * oldT(i, j)) + (emmform * bolt * ((oldT(i, j) + 273) ^ 4))
                    qup = (Nusselt * Ts) + (alphaform * airemmisivity * bolt * (((Tsapp + 273) ^ 4))) + (alphaform * solar * solarshadedornot)
                    qdown = (Nusselt * oldT(i, j)) + (emmform * bolt * ((oldT(i, j) + 273) ^ 4))

                    ' The corner sums both face exchanges with the source term.
                    q(i, j) = (deltax(i, j) * (qleft - qright)) + (deltay(i, j) * (qup - qdown)) + (s(i, j) * deltax(i, j) * deltay(i, j))
                ElseIf (i <= concbottom And i > 2 And j = 3) Then 'sides
                    ' Side cells below row 2 use the fixed 15.89 in place of k, and sideroughness
                    ' in place of toproughness.
                    Nusselt = windspeed * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                    Nusselt = Nusselt * sideroughness
                    qup = (Nusselt * Ts) + (alphaform * (airemmisivity + groundemmisivity) * bolt * (((Tsapp + 273) ^ 4))) + (alphaform * solar * solarshadedornot)
                    qdown = (Nusselt * oldT(i, j)) + (emmform * bolt * ((oldT(i, j) + 273) ^ 4))
                    q(i, j) = (deltay(i, j) * (qup - qdown)) + (s(i, j) * deltax(i, j) * deltay(i, j))
                ElseIf (i = concbottom) Then 'form
                    ' The k choice here is the reverse of the one above. Because it still requires
                    ' i = 2, it yields 10.15 whenever concbottom is not 2.
                    If Ts > oldT(i, j) And i = 2 Then
                        k = 20.4
                    Else
                        k = 10.15
                    End If
                    Nusselt = k * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                    Nusselt = Nusselt * sideroughness
                    ' Incoming radiation here uses the cell's own oldT, so the radiative part of
                    ' qleft - qright reduces to bolt * (oldT + 273)^4 * (alphaform *
                    ' (airemmisivity + 0.92) - emmform).
                    qleft = (Nusselt * Ts) + (alphaform * (airemmisivity + 0.92) * bolt * (((oldT(i, j) + 273) ^ 4)))
                    qright = (Nusselt * oldT(i, j)) + (emmform * bolt * ((oldT(i, j) + 273) ^ 4))
                    ' This branch scales the flux by dx, not deltax, unlike the other boundary
                    ' branches.
                    q(i, j) = (dx(i, j) * (qleft - qright)) + (s(i, j) * deltax(i, j) * deltay(i, j))

                ElseIf (i = concbottom + 1 And j < 3) Then 'second concrete layer
                    Nusselt = k * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                    ' The coefficient for the second concrete layer is cut to a tenth; the other
                    ' three routines do not divide here.
                    Nusselt = Nusselt * toproughness / 10
                    qleft = (Nusselt * Ts) + (alphaconc * 0.92 * bolt * (((oldT(i, j) + 273) ^ 4))) + (alphaconc * solar)
                    qright = (Nusselt * oldT(i, j)) + (emmconc * bolt * ((oldT(i, j) + 273) ^ 4))
                    q(i, j) = (deltax(i, j) * (qleft - qright)) + (s(i, j) * deltax(i, j) * deltay(i, j))

                Else
                    ' Cells that are not on a boundary receive only their source term.
                    q(i, j) = (s(i, j)) * deltax(i, j) * deltay(i, j)
                End If
                If (ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j)) <= 0 Then
                End If
            Next
        Next

    End Sub


    ''' <summary>
    ''' Computes q like the with-form routine, but with column 4 as the corner column and rows
    ''' starting at 1. Row 1 falls to the source-only branch unless it equals concbottom, or
    ''' concbottom + 1 in columns 1 to 3.
    ''' </summary>
    Public Sub calcqbeforeblanketwithoutform()


        Dim i As Integer
        Dim j As Integer
        Dim qleft As Double
        Dim qright As Double
        Dim qup As Double
        Dim qdown As Double
        Dim k As Double
        Dim windspeed As Double
        Dim Nusselt As Double


        windspeed = 15.89

        For i = 1 To M
            For j = 1 To N
                If Ts > oldT(i, j) And i = 2 Then
                    k = 10.15
                Else
                    k = 20.4
                End If
                ' Row 2 cells right of column 4 take the single-face exchange.
                If (i = 2 And j > 4) Then ' right side


                    Nusselt = k * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                    Nusselt = Nusselt * toproughness
                    qleft = (Nusselt * Ts) + (alphaconc * airemmisivity * bolt * (((Tsapp + 273) ^ 4))) + (alphaconc * solar)
                    qright = (Nusselt * oldT(i, j)) + (emmconc * bolt * ((oldT(i, j) + 273) ^ 4))

                    q(i, j) = (deltax(i, j) * (qleft - qright)) + (s(i, j) * deltax(i, j) * deltay(i, j))

                ElseIf (i = 2 And j = 4) Then 'top surface
                    Nusselt = k * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                    Nusselt = Nusselt * toproughness

                    qleft = (Nusselt * Ts) + (alphaform * airemmisivity * bolt * (((Tsapp + 273) ^ 4))) + (alphaconc * solar)
                    qright = (Nusselt * oldT(i, j)) + (emmform * bolt * ((oldT(i, j) + 273) ^ 4))
                    qup = (Nusselt * Ts) + (alphaform * airemmisivity * bolt * (((Tsapp + 273) ^ 4))) + (alphaform * solar * solarshadedornot)
                    qdown = (Nusselt * oldT(i, j)) + (emmform * bolt * ((oldT(i, j) + 273) ^ 4))

                    q(i, j) = (deltax(i, j) * (qleft - qright)) + (deltay(i, j) * (qup - qdown)) + (s(i, j) * deltax(i, j) * deltay(i, j))
                ElseIf (i <= concbottom And i > 2 And j = 4) Then 'sides
                    Nusselt = windspeed * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                    Nusselt = Nusselt * sideroughness
                    qup = (Nusselt * Ts) + (alphaform * (airemmisivity + groundemmisivity) * bolt * (((Tsapp + 273) ^ 4))) + (alphaform * solar * solarshadedornot)
                    qdown = (Nusselt * oldT(i, j)) + (emmform * bolt * ((oldT(i, j) + 273) ^ 4))
                    q(i, j) = (deltay(i, j) * (qup - qdown)) + (s(i, j) * deltax(i, j) * deltay(i, j))
                ElseIf (i = concbottom) Then
                    If Ts > oldT(i, j) And i = 2 Then
                        k = 20.4
                    Else
                        k = 10.15
                    End If
                    Nusselt = k * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                    Nusselt = Nusselt * sideroughness
                    qleft = (Nusselt * Ts) + (alphaform * (airemmisivity + 0.92) * bolt * (((oldT(i, j) + 273) ^ 4)))
                    qright = (Nusselt * oldT(i, j)) + (emmform * bolt * ((oldT(i, j) + 273) ^ 4))
                    q(i, j) = (dx(i, j) * (qleft - qright)) + (s(i, j) * deltax(i, j) * deltay(i, j))

                ElseIf (i = concbottom + 1 And j <= 3) Then
                    ' Here the layer below concbottom covers columns 1 to 3 and keeps the full
                    ' coefficient, with no division by 10.
                    Nusselt = k * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                    Nusselt = Nusselt * toproughness
                    qleft = (Nusselt * Ts) + (alphaconc * 0.92 * bolt * (((oldT(i, j) + 273) ^ 4))) + (alphaconc * solar)
                    qright = (Nusselt * oldT(i, j)) + (emmconc * bolt * ((oldT(i, j) + 273) ^ 4))
                    q(i, j) = (deltax(i, j) * (qleft - qright)) + (s(i, j) * deltax(i, j) * deltay(i, j))

                Else
                    q(i, j) = (s(i, j)) * deltax(i, j) * deltay(i, j)
                End If
                If (ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j)) <= 0 Then
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Computes q for the case with a blanket and no form, exposed at row 1 with column 4 as the
    ''' corner. It adds calccurewaterheatloss to the outgoing terms on the exposed row and side
    ''' faces.
    ''' </summary>
    Public Sub calcqafterblanketwithoutform()


        Dim i As Integer
        Dim j As Integer
        Dim qleft As Double
        Dim qright As Double
        Dim qup As Double
        Dim qdown As Double
        Dim k As Double
        Dim windspeed As Double
        Dim Nusselt As Double
        Dim curewaterheatloss As Double

        windspeed = 15.89
        For i = 1 To M
            For j = 1 To N
                ' The k test still checks i = 2, so exposed row-1 cells take k = 20.4 whatever Ts
                ' and oldT are.
                If Ts > oldT(i, j) And i = 2 Then
                    k = 10.15
                Else
                    k = 20.4
                End If
                If (i = 1 And j > 4) Then  ' right side


                    ' The loss depends only on the cell's oldT, and it is added to qright as an
                    ' extra outflow.
                    curewaterheatloss = calccurewaterheatloss(oldT(i, j))
                    Nusselt = k * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                    Nusselt = Nusselt * toproughness
                    qleft = (Nusselt * Ts) + (alphaconc * airemmisivity * bolt * (((Tsapp + 273) ^ 4))) + (alphaconc * solar)
                    qright = (Nusselt * oldT(i, j)) + (emmconc * bolt * ((oldT(i, j) + 273) ^ 4)) + curewaterheatloss

                    q(i, j) = (deltax(i, j) * (qleft - qright)) + (s(i, j) * deltax(i, j) * deltay(i, j))

                ElseIf (i = 1 And j = 4) Then 'top surface

                    curewaterheatloss = calccurewaterheatloss(oldT(i, j))
                    Nusselt = k * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                    Nusselt = Nusselt * toproughness

                    qleft = (Nusselt * Ts) + (alphaform * airemmisivity * bolt * (((Tsapp + 273) ^ 4))) + (alphaconc * solar)
                    qright = (Nusselt * oldT(i, j)) + (emmform * bolt * ((oldT(i, j) + 273) ^ 4)) + curewaterheatloss
                    qup = (Nusselt * Ts) + (alphaform * airemmisivity * bolt * (((Tsapp + 273) ^ 4))) + (alphaform * solar * solarshadedornot)
                    ' Adding the loss to both qright and qdown counts it once per exposed face of
                    ' the corner.
                    qdown = (Nusselt * oldT(i, j)) + (emmform * bolt * ((oldT(i, j) + 273) ^ 4)) + curewaterheatloss

                    q(i, j) = (deltax(i, j) * (qleft - qright)) + (deltay(i, j) * (qup - qdown)) + (s(i, j) * deltax(i, j) * deltay(i, j))
                ElseIf (i <= concbottom And i > 1 And j = 4) Then 'sides

                    ' The side faces also subtract calccurewaterheatloss. The concbottom and
                    ' lower-layer branches below leave it out.
                    curewaterheatloss = calccurewaterheatloss(oldT(i, j))
                    Nusselt = windspeed * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                    Nusselt = Nusselt * sideroughness
                    qup = (Nusselt * Ts) + (alphaform * (airemmisivity + groundemmisivity) * bolt * (((Tsapp + 273) ^ 4))) + (alphaform * solar * solarshadedornot)
                    qdown = (Nusselt * oldT(i, j)) + (emmform * bolt * ((oldT(i, j) + 273) ^ 4)) + curewaterheatloss
                    q(i, j) = (deltay(i, j) * (qup - qdown)) + (s(i, j) * deltax(i, j) * deltay(i, j))
                ElseIf (i = concbottom) Then
                    If Ts > oldT(i, j) And i = 2 Then
                        k = 20.4
                    Else
                        k = 10.15
                    End If
                    Nusselt = k * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                    Nusselt = Nusselt * sideroughness
                    qleft = (Nusselt * Ts) + (alphaform * (airemmisivity + 0.92) * bolt * (((oldT(i, j) + 273) ^ 4)))
                    qright = (Nusselt * oldT(i, j)) + (emmform * bolt * ((oldT(i, j) + 273) ^ 4))
                    q(i, j) = (dx(i, j) * (qleft - qright)) + (s(i, j) * deltax(i, j) * deltay(i, j))

                ElseIf (i = concbottom + 1 And j <= 3) Then
                    Nusselt = k * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                    Nusselt = Nusselt * toproughness
                    qleft = (Nusselt * Ts) + (alphaconc * 0.92 * bolt * (((oldT(i, j) + 273) ^ 4))) + (alphaconc * solar)
                    qright = (Nusselt * oldT(i, j)) + (emmconc * bolt * ((oldT(i, j) + 273) ^ 4))
                    q(i, j) = (deltax(i, j) * (qleft - qright)) + (s(i, j) * deltax(i, j) * deltay(i, j))

                Else
                    q(i, j) = (s(i, j)) * deltax(i, j) * deltay(i, j)
                End If
                If (ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j)) <= 0 Then
                End If
            Next
        Next

    End Sub
    ''' <summary>
    ''' Computes q for the case with a blanket and a form, exposed at row 1 with column 3 as the
    ''' corner. Unlike the no-form blanket case, no calccurewaterheatloss term is added.
    ''' </summary>
    Public Sub calcqafterblanketwithform()


        Dim i As Integer
        Dim j As Integer
        Dim qleft As Double
        Dim qright As Double
        Dim qup As Double
        Dim qdown As Double
        Dim k As Double
        Dim windspeed As Double
        Dim Nusselt As Double


        windspeed = 15.89

        For i = 1 To M
            For j = 1 To N
                If Ts > oldT(i, j) And i = 2 Then
                    k = 10.15
                Else
                    k = 20.4
                End If
                ' Row 1 cells right of column 3 take the single-face exchange.
                If (i = 1 And j > 3) Then 'right side


                    Nusselt = k * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                    Nusselt = Nusselt * toproughness
                    qleft = (Nusselt * Ts) + (alphaconc * airemmisivity * bolt * (((Tsapp + 273) ^ 4))) + (alphaconc * solar)
                    qright = (Nusselt * oldT(i, j)) + (emmconc * bolt * ((oldT(i, j) + 273) ^ 4))

                    q(i, j) = (deltax(i, j) * (qleft - qright)) + (s(i, j) * deltax(i, j) * deltay(i, j))

                ElseIf (i = 1 And j = 3) Then 'top surface

                    Nusselt = k * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                    Nusselt = Nusselt * toproughness
                    qleft = (Nusselt * Ts) + (alphaform * airemmisivity * bolt * (((Tsapp + 273) ^ 4))) + (alphaconc * solar)
                    qright = (Nusselt * oldT(i, j)) + (emmform * bolt * ((oldT(i, j) + 273) ^ 4))
                    qup = (Nusselt * Ts) + (alphaform * airemmisivity * bolt * (((Tsapp + 273) ^ 4))) + (alphaform * solar * solarshadedornot)
                    qdown = (Nusselt * oldT(i, j)) + (emmform * bolt * ((oldT(i, j) + 273) ^ 4))

                    q(i, j) = (deltax(i, j) * (qleft - qright)) + (deltay(i, j) * (qup - qdown)) + (s(i, j) * deltax(i, j) * deltay(i, j))
                ElseIf (i <= concbottom And i > 1 And j = 3) Then 'sides
                    Nusselt = windspeed * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                    Nusselt = Nusselt * sideroughness
                    qup = (Nusselt * Ts) + (alphaform * (airemmisivity + groundemmisivity) * bolt * (((Tsapp + 273) ^ 4))) + (alphaform * solar * solarshadedornot)
                    qdown = (Nusselt * oldT(i, j)) + (emmform * bolt * ((oldT(i, j) + 273) ^ 4))
                    q(i, j) = (deltay(i, j) * (qup - qdown)) + (s(i, j) * deltax(i, j) * deltay(i, j))
                ElseIf (i = concbottom) Then
                    If Ts > oldT(i, j) And i = 2 Then
                        k = 20.4
                    Else
                        k = 10.15
                    End If
                    Nusselt = k * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                    Nusselt = Nusselt * sideroughness
                    qleft = (Nusselt * Ts) + (alphaform * (airemmisivity + 0.92) * bolt * (((oldT(i, j) + 273) ^ 4)))
                    qright = (Nusselt * oldT(i, j)) + (emmform * bolt * ((oldT(i, j) + 273) ^ 4))
                    q(i, j) = (dx(i, j) * (qleft - qright)) + (s(i, j) * deltax(i, j) * deltay(i, j))

                ElseIf (i = concbottom + 1 And j < 3) Then 'second concrete layer
                    ' Unlike the before-blanket with-form case, the full coefficient is kept here,
                    ' with no division by 10.
                    Nusselt = k * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                    Nusselt = Nusselt * toproughness
                    qleft = (Nusselt * Ts) + (alphaconc * 0.92 * bolt * (((oldT(i, j) + 273) ^ 4))) + (alphaconc * solar)
                    qright = (Nusselt * oldT(i, j)) + (emmconc * bolt * ((oldT(i, j) + 273) ^ 4))
                    q(i, j) = (deltax(i, j) * (qleft - qright)) + (s(i, j) * deltax(i, j) * deltay(i, j))

                Else
                    q(i, j) = (s(i, j)) * deltax(i, j) * deltay(i, j)
                End If
                If (ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j)) <= 0 Then
                End If
            Next
        Next

    End Sub


End Class
