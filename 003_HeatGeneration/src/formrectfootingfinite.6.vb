Partial Public Class formrectfootingfinite
    Inherits Form





    'calculates heat going into the concrete before blankets are placed
    'metal forms
    Public Sub calcqbeforeblanket2d()

        'Must also apply heat generation if appropriate and heat source if appropriate in other subsubroutines
        'And conductivity might need to be averaged in some cases

        Dim i, j As Integer


        Dim airh, airhrad, q1, q2, k1, k2 As Double

        Dim q3, q4 As Double

        Dim denominator As Double




        ' Row 1 is skipped, so the exposed top here is row 2. Nodes matching no branch, including
        ' rows below concbottom, keep whatever q already held.
        For i = 2 To M

            For j = 1 To N

                ' Picks the constant used in airh. Top-row nodes colder than the air get 10.15,
                ' and all other nodes get 20.4. The j = N test below runs afterwards and overrides
                ' both, so the top-right corner always gets 15.89.
                If Ts > oldT(i, j) And i = 2 Then
                    denominator = 10.15
                Else : denominator = 20.4
                End If

                ' The right-hand column uses its own constant whatever the temperature difference.
                If j = N Then

                    denominator = 15.89

                End If

                ' When the node equals air temperature, |oldT - Ts|^0.266 is 0, so airh is 0 and
                ' only the radiation and solar terms remain. The mean film temperature plus 17.8
                ' must stay positive. At -17.8 or below, the power with exponent -0.181 gives
                ' infinity or NaN. Example: with wind = 2 the wind factor is (1 + 5.7132)^0.5,
                ' about 2.59.
                If i = 2 And j < N Then

                    'Top
                    airh = denominator * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * (Math.Abs(oldT(i, j) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    'conc exposed
                    airh *= toproughness

                    ' q1 is heat arriving at the face: convection from air at Ts, absorbed sky
                    ' radiation at Tsapp and absorbed sunlight. The top face sees sky only, so
                    ' there is no ground emissivity term. The +273 converts Celsius to kelvin
                    ' before the fourth power.
                    q1 = airh * Ts + alphaconc * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    ' q2 is heat leaving the face: convection at the node temperature plus emitted
                    ' radiation. Example: at 20 °C, bolt * 293^4 is about 418 W/m² before the
                    ' emissivity is applied. The net flux q1 - q2 is multiplied by the face
                    ' length, deltax for the top and deltay for a side.
                    q2 = airh * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4

                    'material
                    q(i, j) = deltax(i, j) * (q1 - q2) + s(i, j) * deltax(i, j) * deltay(i, j)


                ElseIf i = 2 And j = N Then

                    'Top and right side at 45 degree angle incorporated into adjacent view factor
                    airh = denominator * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * (Math.Abs(oldT(i, j) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    'Top rougness
                    airh *= toproughness

                    ' The top-right corner loses heat through both its top face (deltax) and its
                    ' side face (deltay). The side term adds ground emissivity to sky emissivity
                    ' because a vertical face sees both.
                    q1 = airh * Ts + alphaform * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    q2 = airh * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4

                    'side of concrete exposed
                    q3 = airh * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    q4 = airh * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4

                    'material 
                    q(i, j) = deltax(i, j) * (q1 - q2) + deltay(i, j) * (q3 - q4)


                ElseIf i > 2 And j = N And i <= concbottom Then

                    'side of concrete exposed
                    airh = denominator * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * (Math.Abs(oldT(i, j) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    ' Vertical faces use sideroughness, and top faces use toproughness.
                    airh *= sideroughness
                    q3 = airh * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    q4 = airh * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4

                    'material 
                    q(i, j) = deltay(i, j) * (q3 - q4)

                ElseIf i > 2 And i <= concbottom And j < N Then

                    'heat of hydration
                    q(i, j) = s(i, j) * deltax(i, j) * deltay(i, j)


                End If

                ' Explicit-scheme check: the node's own coefficient ap must exceed the sum of its
                ' four neighbour coefficients. When it does not, the step can oscillate or
                ' diverge. The check only shows a message; q(i, j) has already been set and the
                ' loop carries on.
                If ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j) <= 0 Then

                    MsgBox("1 You have a stability problem in " &
                           "node " & i & ", " & j & " The row, a0, a0(j-1), a1(i-1), a1 are " & " " _
                           & ksoil & " " & row(i, j) & " " & k2d(i, j - 1) & " " & k2d(i, j) & " " &
                           k2d(i - 1, j) & " " & dx(i, j) & " concbottom " & concbottom)


                End If


            Next j
        Next i


    End Sub

    'calculates heat going into the concrete before blankets are placed
    'steel forms
    Public Sub calcqbeforeblanketsteelforms2d()

        'Must also apply heat generation if appropriate and heat source if appropriate in other subsubroutines
        'And conductivity might need to be averaged in some cases

        Dim i, j As Integer


        Dim airh, airhrad, q1, q2, k1, k2 As Double

        Dim q3, q4 As Double

        Dim denominator As Double

        For i = 1 To M

            ' The concrete edge is column N - 1, so column N is never assigned here.
            For j = 1 To N - 1 'there is a gridline in concrete at N-1

                If Ts > oldT(i, j) And i = 2 Then
                    denominator = 10.15
                Else : denominator = 20.4
                End If

                If j = N Then

                    denominator = 15.89

                End If

                ' With j limited to N - 1, the top interior runs to N - 2 and the corner is N - 1.
                If i = 2 And j < N - 1 Then

                    'Top
                    airh = denominator * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * (Math.Abs(oldT(i, j) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    'conc exposed
                    airh *= toproughness

                    q1 = airh * Ts + alphaconc * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    q2 = airh * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4

                    'material
                    q(i, j) = deltax(i, j) * (q1 - q2) + s(i, j) * deltax(i, j) * deltay(i, j)


                ElseIf i = 2 And j = N - 1 Then

                    'Top and side at 45 degree angle incorporated into adjacent view factor
                    airh = denominator * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * (Math.Abs(oldT(i, j) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    'Top roughness
                    airh *= toproughness

                    q1 = airh * Ts + alphaconc * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    q2 = airh * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4

                    'side at 90 degrees splitting 45 degree angle, wet concrete and form present
                    q3 = airh * Ts + alphaconc * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    q4 = airh * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4

                    'material
                    q(i, j) = deltax(i, j) * (q1 - q2) + deltay(i, j) * (q3 - q4) + s(i, j) * deltax(i, j) * deltay(i, j) 'includes concrete heat generation


                ElseIf i > 2 And j = N - 1 And i <= concbottom Then

                    'side of concrete exposed
                    airh = denominator * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * (Math.Abs(oldT(i, j) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    airh *= sideroughness
                    ' Steel form case: part of the node's own emission returns from the form. It
                    ' is added to the incoming side as steelviewfactor * alphaform * emmform *
                    ' bolt * T^4, which reduces the net radiative loss.
                    q1 = airh * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + steelviewfactor * alphaform * emmform * bolt * (oldT(i, j) + 273) ^ 4 + alphaform * solar * solarshadedornot
                    q2 = airh * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4

                    ' The side node adds its hydration heat to the surface flux, unlike the
                    ' metal-form sub.
                    q(i, j) = deltay(i, j) * (q1 - q2) + s(i, j) * deltax(i, j) * deltay(i, j) 'includes concrete heat generation

                ElseIf i > 1 And i <= concbottom And j < N - 1 Then

                    'heat of hydration
                    q(i, j) = s(i, j) * deltax(i, j) * deltay(i, j)


                End If

                If ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j) <= 0 Then

                    MsgBox("2 You have a stability problem in " & "node " &
                           i & ", " & j & "The row, a0, a0(j-1), a1(i-1), a1 are " & " " _
                           & ksoil & " " & row(i, j) & " " & k2d(i, j - 1) & " " & k2d(i, j) & " " &
                           k2d(i - 1, j) & " " & dx(i, j) & " concbottom " & concbottom)


                End If

            Next j
        Next i


    End Sub



    'calculates heat going into the concrete after blankets are placed but not left in place
    'metal forms
    Public Sub calcqaftercureblanket2d()


        Dim i, j As Integer


        Dim airh, airhrad, k1, k2, q1, q2, q3, q4 As Double


        Dim denominator As Double

        ' After blankets the exposed top is row 1, so the loop and the row tests start at 1.
        For i = 1 To M

            For j = 1 To N

                If Ts > oldT(i, j) And i = 1 Then
                    denominator = 10.15
                Else : denominator = 20.4
                End If

                If j = N Then

                    denominator = 15.89

                End If


                If i = 1 And j < N Then

                    'top
                    airh = denominator * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * (Math.Abs(oldT(i, j) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    'top roughness
                    airh *= toproughness

                    ' Blanket surface properties replace the concrete ones on the top face. No
                    ' hydration term is added on this row.
                    q1 = airh * Ts + topblanketabs * bolt * (airemmisivity + 0) * (Tsapp + 273) ^ 4 + topblanketabs * solar
                    q2 = airh * oldT(i, j) + topblanketemm * bolt * (oldT(i, j) + 273) ^ 4

                    q(i, j) = deltax(i, j) * (q1 - q2)


                ElseIf i = 1 And j = N Then

                    'top and right side get 45 degree angle incorporated into adjacent view
                    airh = denominator * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * (Math.Abs(oldT(i, j) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    'top rougness
                    airh *= toproughness

                    q1 = airh * Ts + alphaform * bolt * (airemmisivity + 0) * (Tsapp + 273) ^ 4 + topblanketabs * solar
                    q2 = airh * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4

                    'side wet concrete exposed
                    q3 = airh * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    q4 = airh * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4


                    q(i, j) = deltax(i, j) * (q1 - q2) + deltay(i, j) * (q3 - q4)

                ElseIf i > 1 And j = N And i <= concbottom Then

                    airh = denominator * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * (Math.Abs(oldT(i, j) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    airh *= sideroughness
                    'conc exposed
                    q3 = airh * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    q4 = airh * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4

                    q(i, j) = deltay(i, j) * (q3 - q4)

                ElseIf i > 1 And i <= concbottom And j < N Then

                    'heat of hydration
                    q(i, j) = s(i, j) * deltax(i, j) * deltay(i, j)


                End If

                If ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j) <= 0 Then


                    MsgBox("3 You have a stability problem in " & "node " &
                           i & ", " & j & "The row, a0, a0(j-1), a1(i-1), a1 are " & " " _
                           & ksoil & " " & row(i, j) & " " & k2d(i, j - 1) & " " & k2d(i, j) & " " &
                           k2d(i - 1, j) & " " & dx(i, j) & " concbottom " & concbottom)


                End If

            Next j
        Next i


    End Sub

    'calculates heat going into the concrete after blankets are placed but not left in place
    'steel forms
    Public Sub calcqaftercureblanketsteelforms2d()


        Dim i, j As Integer


        Dim airh, airhrad, k1, k2, q1, q2, q3, q4 As Double


        Dim denominator As Double

        For i = 1 To M

            For j = 1 To N - 1 'concrete grid lines stop at gridline at N-1

                If Ts > oldT(i, j) And i = 1 Then
                    denominator = 10.15
                Else : denominator = 20.4
                End If

                If j = N Then

                    denominator = 15.89

                End If


                ' Blanketed top interior runs from column 1 to N - 2.
                If i = 1 And j < N - 1 Then

                    'top
                    airh = denominator * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * (Math.Abs(oldT(i, j) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    'conc faces blankets
                    airh *= toproughness

                    q1 = airh * Ts + topblanketabs * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + topblanketabs * solar
                    q2 = airh * oldT(i, j) + topblanketemm * bolt * (oldT(i, j) + 273) ^ 4

                    'material
                    q(i, j) = deltax(i, j) * (q1 - q2)

                ElseIf i = 1 And j = N - 1 Then

                    'top and side at 45 degree angle incorporated into adjacent view factor
                    airh = denominator * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * (Math.Abs(oldT(i, j) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5

                    'top roughness
                    airh *= toproughness

                    q1 = airh * Ts + alphaform * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar
                    q2 = airh * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    'side of wet concrete, splitting 45 degree angle in 2.  So, the concrete has a certain view factor 
                    ' and so does the wood
                    q3 = airh * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    q4 = airh * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4

                    q(i, j) = deltax(i, j) * (q1 - q2) + deltay(i, j) * (q3 - q4) + s(i, j) * deltax(i, j) * deltay(i, j) 'includes concrete heat generation

                ElseIf i > 1 And j = N - 1 And i <= concbottom Then

                    'side of concrete and steel seeing each other
                    airh = denominator * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * (Math.Abs(oldT(i, j) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    ' Same returned-emission term as the steel form case before blankets.
                    airh *= sideroughness
                    'conc exposed to steel and air, steel exposed to conc and air
                    q1 = airh * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + steelviewfactor * alphaform * emmform * bolt * (oldT(i, j) + 273) ^ 4 + alphaform * solar * solarshadedornot
                    q2 = airh * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    'heat of hydration
                    q(i, j) = deltay(i, j) * (q1 - q2) + s(i, j) * deltax(i, j) * deltay(i, j) 'includes concrete heat generation

                ElseIf i > 1 And i <= concbottom And j < N - 1 Then

                    'heat of hydration
                    q(i, j) = s(i, j) * deltax(i, j) * deltay(i, j)


                End If

                If ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j) <= 0 Then


                    MsgBox("4 You have a stability problem in " & "node " &
                           i & ", " & j & "The row, a0, a0(j-1), a1(i-1), a1 are " & " " _
                           & ksoil & " " & row(i, j) & " " & k2d(i, j - 1) & " " & k2d(i, j) & " " &
                           k2d(i - 1, j) & " " & dx(i, j) & " concbottom " & concbottom)


                End If

            Next j
        Next i


    End Sub

    'Calculates heat that goes into the concrete directly under the form
    Public Sub calcqafterformremoval2d()

        Dim i, j As Integer

        Dim airh, airhrad, q1, q3, q2, q4 As Double

        Dim denominator As Double

        ' Column N - 1 is the concrete face left bare once the form is removed. Concrete
        ' absorptivity and emissivity are used on it.
        For i = 1 To M

            For j = 1 To N - 1

                If Ts > oldT(i, j) And i = 2 Then
                    denominator = 10.15
                Else : denominator = 20.4
                End If

                If j = N Then

                    denominator = 15.89

                End If

                If i = 2 And j < N - 1 Then

                    'Top
                    airh = denominator * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * (Math.Abs(oldT(i, j) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    'conc exposed
                    airh *= toproughness

                    q1 = airh * Ts + alphaconc * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    q2 = airh * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4

                    'material
                    q(i, j) = deltax(i, j) * (q1 - q2) + s(i, j) * deltax(i, j) * deltay(i, j)


                ElseIf i = 2 And j = N - 1 Then

                    'Top and side
                    airh = denominator * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * (Math.Abs(oldT(i, j) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    'Top roughness
                    airh *= toproughness

                    q1 = airh * Ts + alphaconc * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    q2 = airh * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4

                    ' Corner side term with concrete properties, now that no form covers the face.
                    q3 = airh * Ts + alphaconc * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar * solarshadedornot
                    q4 = airh * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4

                    q(i, j) = deltax(i, j) * (q1 - q2) + deltay(i, j) * (q3 - q4) + s(i, j) * deltax(i, j) * deltay(i, j) 'includes concrete heat generation

                ElseIf i > 2 And j = N - 1 And i <= concbottom Then

                    'side wet concrete exposed
                    airh = denominator * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * (Math.Abs(oldT(i, j) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    airh *= sideroughness
                    q1 = airh * Ts + alphaconc * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar * solarshadedornot
                    q2 = airh * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4

                    q(i, j) = deltay(i, j) * (q1 - q2) + s(i, j) * deltax(i, j) * deltay(i, j) 'includes concrete heat generation

                ElseIf i > 2 And i <= concbottom And j < N - 1 Then

                    'heat of hydration
                    q(i, j) = s(i, j) * deltax(i, j) * deltay(i, j)


                End If

                If ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j) <= 0 Then

                    MsgBox("5 You have a stability problem in " & "node " &
                           i & ", " & j & "The row, a0, a0(j-1), a1(i-1), a1 are " & " " _
                           & ksoil & " " & row(i, j) & " " & k2d(i, j - 1) & " " & k2d(i, j) & " " &
                           k2d(i - 1, j) & " " & dx(i, j) & " concbottom " & concbottom)


                End If




            Next j
        Next i

    End Sub

    Public Sub calcq2dsealslabbeforefootingbeforeblanket()

        'metal forms

        'in this sub the forms belong to the slab
        'they are metal
        'no metal forms between wall and foundation

        'seals slab is bottom corner +1 (in the Y direction)
        'and goes all the way to N

        'top of seals slab includes form

        'bottom of seals slab does not include form


        'Must also apply heat generation if appropriate and heat source if appropriate in other subsubroutines
        'And conductivity might need to be averaged in some cases

        Dim i, j As Integer


        Dim airh, airhrad, q1, q2, k1, k2 As Double

        Dim q3, q4 As Double


        Dim denominator As Double

        ' Seal slab rows run from bottomcorner + 1 down to sealslabbottom, across every column to
        ' N. Rows above it are not touched.
        For i = bottomcorner + 1 To M

            For j = 1 To N

                ' The seal slab's top row plays the role that row 2 plays in the footing routines.
                If Ts > oldT(i, j) And i = bottomcorner + 1 Then
                    denominator = 10.15
                Else : denominator = 20.4
                End If

                If j = N Then

                    denominator = 15.89

                End If

                If i = bottomcorner + 1 And j < N Then

                    'Top
                    airh = denominator * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * (Math.Abs(oldT(i, j) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    'conc exposed
                    airh *= toproughness

                    q1 = airh * Ts + alphaconc * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    q2 = airh * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4

                    'material
                    q(i, j) = deltax(i, j) * (q1 - q2) + s(i, j) * deltax(i, j) * deltay(i, j)


                ElseIf i = bottomcorner + 1 And j = N Then

                    'Top and side
                    airh = denominator * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * (Math.Abs(oldT(i, j) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    'Top roughness
                    airh *= toproughness

                    ' At the slab's top corner, form properties set the absorbed sky radiation and
                    ' the emission. The solar term uses alphaconc.
                    q1 = airh * Ts + alphaform * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    q2 = airh * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4

                    q3 = airh * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    q4 = airh * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4

                    q(i, j) = deltax(i, j) * (q1 - q2) + deltay(i, j) * (q3 - q4)


                ElseIf i > bottomcorner + 1 And j = N And i <= sealslabbottom Then

                    ' Slab side below the top row, limited to sealslabbottom. No hydration heat is
                    ' added at this column.
                    airh = denominator * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * (Math.Abs(oldT(i, j) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    airh *= sideroughness

                    q3 = airh * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    q4 = airh * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4

                    q(i, j) = deltay(i, j) * (q3 - q4)
                    'this applied for anchor bolt analysis

                ElseIf i > bottomcorner + 1 And i <= sealslabbottom And j < N Then

                    'heat of hydration
                    q(i, j) = s(i, j) * deltax(i, j) * deltay(i, j)


                End If

                ' The stability message still reports concbottom, not sealslabbottom, for seal
                ' slab nodes.
                If ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j) <= 0 Then

                    MsgBox("6 You have a stability problem in " & "node " &
                           i & ", " & j & " The row, a0, a0(j-1), a1(i-1), a1 are " & " " _
                           & ksoil & " " & row(i, j) & " " & k2d(i, j - 1) & " " & k2d(i, j) & " " &
                           k2d(i - 1, j) & " " & dx(i, j) & " concbottom " & concbottom)


                End If

            Next j
        Next i


    End Sub

End Class
