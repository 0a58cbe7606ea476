Partial Public Class formrectfootingfinite
    Inherits Form

    ''' <summary>
    ''' SI Stefan-Boltzmann constant. The fourth-power terms need Kelvin, so every temperature gets
    ''' +273 before it is raised.
    ''' </summary>
    Const bolt As Double = 5.67E-08

    ''' <summary>
    ''' Steel form, seal slab before the footing, no blanket. Fills q only from row bottomcorner + 1
    ''' to M and column 1 to N - 1.
    ''' </summary>
    Public Sub calcqsteelforms2dsealslabbeforefootingbeforeblanket() 'topcorner is the row at the seal slab interface, bottomcorner is the coloumn at the bottom of the footing

        'form under seal slab that is shaded
        '    coloumn   row
        'm is the total # of vertical nodes
        'n is the total number of horizontal nodes

        Dim i As Integer 'these are counters for the row and coloumn (My array is opposite so i is the coloumn j is the row)
        Dim j As Integer
        Dim qs1 As Double 'These are the radiative q values if needed
        Dim qs2 As Double
        Dim qs3 As Double
        Dim qs4 As Double
        Dim emm As Double
        Dim hricterm As Double 'This is a cnvective heat transfer variable

        ' Nodes that match no branch below keep whatever q held before, because q is never cleared
        ' here. The arrays must reach index M by N - 1, and the stability check also reads i - 1
        ' and j - 1.
        For i = bottomcorner + 1 To M 'These are the 2d loops that assign a q value for every node
            For j = 1 To N - 1
                If Ts > oldT(i, j) And i = bottomcorner + 1 Then
                    emm = 10.15
                Else
                    emm = 20.4
                End If
                If j = N Then
                    emm = 15.89
                End If


                ' ElseIf takes the first match, so this top-face branch stops at j < N - 1 and
                ' leaves the corner to the next branch.
                If i = bottomcorner + 1 And j < N - 1 Then 'steel form 1st node under sealslab, bottom node of conc
                    ' Convection grows with the temperature gap through |oldT - Ts|^0.266, so a
                    ' node at air temperature gets no convection and a 10 degree gap gives a
                    ' factor of about 1.85. Wind enters as (1 + 2.8566*wind)^0.5, so wind 0 gives
                    ' 1 and wind 3.5 gives about 3.32. The mean of Ts and oldT plus 17.8 must stay
                    ' above zero. At exactly zero the negative power is infinite, and below zero
                    ' the fractional power returns NaN.
                    hricterm = emm * 0.27820808696020616 * (((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ (0.266)) * ((1 + 2.8566 * wind) ^ (0.5))
                    hricterm = hricterm * toproughness
                    ' qs1 holds everything arriving at the top face: convection from air at Ts,
                    ' absorbed sky radiation and absorbed solar. The + 0 leaves out the ground
                    ' term that the side faces below add through groundemmisivity.
                    qs1 = hricterm * Ts + alphaconc * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar  'note that solar insolation has to be solar absorptivity * solar absorption actually so alphasolar*I from before
                    ' qs2 holds what leaves: convection at the node temperature plus emission. The
                    ' +273 turns Celsius into Kelvin for the fourth power. For oldT = 20 the
                    ' emission is emmconc * 5.67E-08 * 293^4, about 418 * emmconc.
                    qs2 = hricterm * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                    ' Net flux times the face width, plus internal generation s over the cell
                    ' area. With deltax 0.1, deltay 0.05 and s 1000 the generation term is 5.
                    ' Positive q means heat into the node.
                    q(i, j) = deltax(i, j) * (qs1 - qs2) + s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf i = bottomcorner + 1 And j = N - 1 Then 'corner between steel form under seal slab and footing (form+footing under slab)
                    hricterm = emm * 0.27820808696020616 * (((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ (0.266)) * ((1 + 2.8566 * wind) ^ (0.5))
                    hricterm = hricterm * toproughness
                    qs1 = hricterm * Ts + alphaconc * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    qs2 = hricterm * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                    ' A side face sees sky and ground, so both emissivities are added and applied
                    ' to the Tsapp term. solarshadedornot scales solar on this face, and 0 removes
                    ' it.
                    qs3 = hricterm * Ts + alphaconc * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    qs4 = hricterm * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                    ' A corner node has both an exposed top face of width deltax and a side face
                    ' of height deltay, so both net fluxes are added.
                    q(i, j) = deltax(i, j) * (qs1 - qs2) + deltay(i, j) * (qs3 - qs4) + s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf i > bottomcorner + 1 And j = N - 1 And i <= sealslabbottom Then 'steel form btwn seal slab and footing+slab/footing (form under slab)
                    hricterm = emm * 0.27820808696020616 * (((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ (0.266)) * ((1 + 2.8566 * wind) ^ (0.5))
                    hricterm = hricterm * sideroughness
                    ' steelviewfactor returns part of the form's own emission at the node
                    ' temperature, which lowers its net loss.
                    qs3 = hricterm * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + steelviewfactor * alphaform * emmform * bolt * (oldT(i, j) + 273) ^ 4 + alphaform * solar * solarshadedornot
                    qs4 = hricterm * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltay(i, j) * (qs3 - qs4) + s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf i > bottomcorner + 1 And i <= sealslabbottom And j < N - 1 Then 'conc under seal slab
                    q(i, j) = s(i, j) * deltax(i, j) * deltay(i, j)
                End If
                ' The node's own coefficient ap must exceed the sum of its four neighbour links. A
                ' result of zero or less is reported as unstable. At j = 1 this reads a0 at index
                ' 0, which VB arrays always have.
                If ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j) <= 0 Then
                    ' The leading number tells which routine raised the box. Each failing node
                    ' opens its own modal box, so the loop waits until each one is closed.
                    MsgBox("7 You have a stability problem in node " & i & ", " & j & "The row, a0, a0(j-1), a1(i-1), a1 are  " & ksoil & " " & row(i, j) & " " & k2d(i, j - 1) & " " & k2d(i, j) & " " & k2d(i - 1, j) & " " & dx(i, j) & " concbottom " & concbottom)
                End If
            Next j
        Next i

    End Sub
    ''' <summary>
    ''' Blanket on, no shaded side form. Rows start at bottomcorner rather than bottomcorner + 1,
    ''' and columns reach N.
    ''' </summary>
    Public Sub calcq2dbeforefootingafterblanket() 'topcorner is the row at the seal slab interface, bottomcorner is the coloumn at the bottom of the footing 'This is no blanket and forms under the sealslab that are shaded

        '    coloumn   row
        'm is the total # of vertical nodes
        'n is the total number of horizontal nodes

        Dim i As Integer 'these are counters for the row and coloumn (My array is opposite so i is the coloumn j is the row)
        Dim j As Integer
        Dim qs1 As Double 'These are the radiative q values if needed
        Dim qs2 As Double
        Dim qs3 As Double
        Dim qs4 As Double
        Dim emm As Double
        Dim hricterm As Double 'This is a convective heat transfer variable

        ' Because i starts at bottomcorner, the stability check reads row bottomcorner - 1.
        ' Because j reaches N, the arrays need index N.
        For i = bottomcorner To M 'These are the 2d loops that assign a q value for every node
            For j = 1 To N
                If Ts > oldT(i, j) And i = bottomcorner Then
                    emm = 10.15
                Else
                    emm = 20.4
                End If
                ' Placed after the first choice so that the last column always uses 15.89,
                ' whatever the air and node temperatures.
                If j = N Then
                    emm = 15.89
                End If


                If i = bottomcorner And j < N Then 'steel form no shading no asphalt in seal slab area
                    hricterm = emm * 0.27820808696020616 * (((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ (0.266)) * ((1 + 2.8566 * wind) ^ (0.5))
                    hricterm = hricterm * toproughness
                    ' With the blanket on, the top face uses the blanket's absorptivity and
                    ' emissivity instead of the concrete's.
                    qs1 = hricterm * Ts + topblanketabs * bolt * (airemmisivity + 0) * (Tsapp + 273) ^ 4 + topblanketabs * solar  'note that solar insolation has to be solar absorptivity * solar absorption actually so alphasolar*I from before
                    qs2 = hricterm * oldT(i, j) + topblanketemm * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltax(i, j) * (qs1 - qs2) 'This assumes no q out the bottom of the form
                ElseIf i = bottomcorner And j = N Then 'corner between steel form and footing (form+footing under slab)
                    hricterm = emm * 0.27820808696020616 * (((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ (0.266)) * ((1 + 2.8566 * wind) ^ (0.5))
                    hricterm = hricterm * toproughness
                    qs1 = hricterm * Ts + alphaform * bolt * (airemmisivity + 0) * (Tsapp + 273) ^ 4 + alphaform * solar
                    qs2 = hricterm * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    qs3 = hricterm * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    qs4 = hricterm * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltax(i, j) * (qs1 - qs2) + deltay(i, j) * (qs3 - qs4)
                ElseIf i > bottomcorner And j = N And i <= sealslabbottom Then 'steel form essentially footing+slab/footing (form under slab)
                    hricterm = emm * 0.27820808696020616 * (((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ (0.266)) * ((1 + 2.8566 * wind) ^ (0.5))
                    hricterm = hricterm * sideroughness
                    qs3 = hricterm * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    qs4 = hricterm * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltay(i, j) * (qs3 - qs4)
                ElseIf i > bottomcorner And i <= sealslabbottom And j < N Then 'conc under seal slab
                    q(i, j) = s(i, j) * deltax(i, j) * deltay(i, j)
                End If
                If ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j) <= 0 Then
                    MsgBox("8 You have a stability problem in node " & i & ", " & j & "The row, a0, a0(j-1), a1(i-1), a1 are  " & ksoil & " " & row(i, j) & " " & k2d(i, j - 1) & " " & k2d(i, j) & " " & k2d(i - 1, j) & " " & dx(i, j) & " concbottom " & concbottom)
                End If
            Next j
        Next i
    End Sub
    ''' <summary>
    ''' Blanket on with the shaded steel form. Top-face nodes take the blanket's properties, while
    ''' the corner keeps the form's.
    ''' </summary>
    Public Sub calcqsteelforms2dbeforefootingafterblanket() 'topcorner is the row at the seal slab interface, bottomcorner is the coloumn at the bottom of the footing 'This is blanket and forms under the sealslab that are shaded

        'form under seal slab that is shaded
        '    coloumn   row
        'm is the total # of vertical nodes
        'n is the total number of horizontal nodes

        Dim i As Integer 'these are counters for the row and coloumn (My array is opposite so i is the coloumn j is the row)
        Dim j As Integer
        Dim qs1 As Double 'These are the radiative q values if needed
        Dim qs2 As Double
        Dim qs3 As Double
        Dim qs4 As Double
        Dim emm As Double
        Dim hricterm As Double 'This is a cnvective heat transfer variable

        For i = bottomcorner To M 'These are the 2d loops that assign a q value for every node
            For j = 1 To N - 1
                If Ts > oldT(i, j) And i = bottomcorner Then
                    emm = 10.15
                Else
                    emm = 20.4
                End If
                If j = N Then
                    emm = 15.89
                End If


                ' Unlike the corner below, this node adds no generation term, so only the surface
                ' flux is counted.
                If i = bottomcorner And j < N - 1 Then 'steel form 1st node under sealslab, bottom node of conc
                    hricterm = emm * 0.27820808696020616 * (((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ (0.266)) * ((1 + 2.8566 * wind) ^ (0.5))
                    hricterm = hricterm * toproughness
                    qs1 = hricterm * Ts + topblanketabs * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + topblanketabs * solar  'note that solar insolation has to be solar absorptivity * solar absorption actually so alphasolar*I from before
                    qs2 = hricterm * oldT(i, j) + topblanketemm * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltax(i, j) * (qs1 - qs2) 'This assumes no q out the bottom of the form
                ElseIf i = bottomcorner And j = N - 1 Then 'corner between steel form under seal slab and footing (form+footing under slab)
                    hricterm = emm * 0.27820808696020616 * (((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ (0.266)) * ((1 + 2.8566 * wind) ^ (0.5))
                    hricterm = hricterm * toproughness
                    qs1 = hricterm * Ts + alphaform * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar
                    qs2 = hricterm * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    qs3 = hricterm * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    qs4 = hricterm * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltax(i, j) * (qs1 - qs2) + deltay(i, j) * (qs3 - qs4) + s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf i > bottomcorner And j = N - 1 And i <= sealslabbottom Then 'steel form essentially footing+slab/footing (form under slab)
                    hricterm = emm * 0.27820808696020616 * (((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ (0.266)) * ((1 + 2.8566 * wind) ^ (0.5))
                    hricterm = hricterm * sideroughness
                    qs3 = hricterm * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + steelviewfactor * alphaform * emmform * bolt * (oldT(i, j) + 273) ^ 4 + alphaform * solar * solarshadedornot
                    qs4 = hricterm * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltay(i, j) * (qs3 - qs4) + s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf i > bottomcorner And i <= sealslabbottom And j < N - 1 Then 'conc under seal slab
                    q(i, j) = s(i, j) * deltax(i, j) * deltay(i, j)
                End If
                If ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j) <= 0 Then
                    MsgBox("9You have a stability problem in node " & i & ", " & j & "The row, a0, a0(j-1), a1(i-1), a1 are  " & ksoil & " " & row(i, j) & " " & k2d(i, j - 1) & " " & k2d(i, j) & " " & k2d(i - 1, j) & " " & dx(i, j) & " concbottom " & concbottom)
                End If
            Next j
        Next i
    End Sub


    ''' <summary>
    ''' Seal slab placed after the footing, no blanket. Rows start at 2, so row 1 is never written
    ''' and keeps its previous q.
    ''' </summary>
    Public Sub calcq2dsealslabafterfootingbeforeblanket() 'topcorner is the row at the seal slab interface, bottomcorner is the coloumn at the bottom of the footing

        'form under seal slab that is shaded
        '    coloumn   Row
        'm is the total # of vertical nodes
        'n is the total number of horizontal nodes

        Dim i As Integer 'these are counters for the Column and Row (My array is opposite so i is the Column j is the Row)
        Dim j As Integer
        Dim qs1 As Double 'These are the radiative q values if needed
        Dim qs2 As Double
        Dim qs3 As Double
        Dim qs4 As Double
        Dim emm As Double
        Dim hricterm As Double 'This is a convective heat transfer variable

        For i = 2 To M 'These are the 2d loops that assign a q value for every node 
            For j = 1 To N - 1
                ' 10.15 applies only on the exposed rows (row 2, and the row below bottomcorner
                ' past topcorner) when the air is warmer than the node.
                If Ts > oldT(i, j) And ((i = bottomcorner + 1 And j > topcorner) Or (i = 2)) Then
                    emm = 10.15
                Else
                    emm = 20.4
                End If
                ' Runs after the first choice, so 15.89 wins on the last column and on the
                ' topcorner column above bottomcorner.
                If j = N - 1 Or (j = topcorner And i < bottomcorner) Then
                    emm = 15.89
                End If

                ' Row 2 before topcorner and the row below bottomcorner past topcorner, short of the
                ' slab's corner at N - 1, are both treated as exposed top faces with concrete
                ' properties.
                If (i = 2 And j < topcorner) Or (i = bottomcorner + 1 And j > topcorner And j < N - 1) Then 'anything between the first forms in corner up to the topcorner is a form or bottom of the steel form under seal slab
                    hricterm = emm * 0.27820808696020616 * (((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ (0.266)) * ((1 + 2.8566 * wind) ^ (0.5))
                    hricterm = hricterm * toproughness
                    qs1 = hricterm * Ts + alphaconc * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    qs2 = hricterm * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltax(i, j) * (qs1 - qs2) + s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf i = 2 And j = topcorner Then 'corner form under seal slab (form and form under seal slab)
                    hricterm = emm * 0.27820808696020616 * (((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ (0.266)) * ((1 + 2.8566 * wind) ^ (0.5))
                    hricterm = hricterm * toproughness
                    qs1 = hricterm * Ts + alphaform * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    qs2 = hricterm * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    qs3 = hricterm * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    qs4 = hricterm * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltax(i, j) * (qs1 - qs2) + deltay(i, j) * (qs3 - qs4)
                ElseIf i = bottomcorner + 1 And j = N - 1 Then 'conc/form under footng & slab
                    hricterm = emm * 0.27820808696020616 * (((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ (0.266)) * ((1 + 2.8566 * wind) ^ (0.5))
                    hricterm = hricterm * toproughness
                    qs1 = hricterm * Ts + alphaconc * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    qs2 = hricterm * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                    qs3 = hricterm * Ts + alphaconc * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    qs4 = hricterm * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltax(i, j) * (qs1 - qs2) + deltay(i, j) * (qs3 - qs4) + s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf i = bottomcorner + 1 And j > topcorner And j < N - 1 Then 'conc under seal slab 1st node
                    hricterm = emm * 0.27820808696020616 * (((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ (0.266)) * ((1 + 2.8566 * wind) ^ (0.5))
                    hricterm = hricterm * toproughness
                    qs1 = hricterm * Ts + alphaconc * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    qs2 = hricterm * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltax(i, j) * (qs1 - qs2) + s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf i > 2 And j = topcorner And i <= bottomcorner Then 'steel form above footing (form under slab)
                    hricterm = emm * 0.27820808696020616 * (((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ (0.266)) * ((1 + 2.8566 * wind) ^ (0.5))
                    hricterm = hricterm * sideroughness
                    qs3 = hricterm * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    qs4 = hricterm * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltay(i, j) * (qs3 - qs4)
                ElseIf i > bottomcorner And j = N - 1 And i <= sealslabbottom Then 'conc under slab (& steel form)
                    hricterm = emm * 0.27820808696020616 * (((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ (0.266)) * ((1 + 2.8566 * wind) ^ (0.5))
                    hricterm = hricterm * sideroughness
                    qs3 = hricterm * Ts + alphaconc * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar * solarshadedornot
                    qs4 = hricterm * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltay(i, j) * (qs3 - qs4) + s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf i > 2 And i <= bottomcorner And j < topcorner Then 'footing area
                    q(i, j) = s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf i > bottomcorner + 1 And i <= sealslabbottom And j < N - 1 Then 'conc under seal slab
                    q(i, j) = s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf i = bottomcorner + 1 And j < topcorner Then
                    q(i, j) = s(i, j) * deltax(i, j) * deltay(i, j)
                End If
                If ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j) <= 0 Then
                    MsgBox("10 You have a stability problem in node " & i & ", " & j & " The row, a0, a0(j-1), a1(i-1), a1 are  " & ksoil & " " & row(i, j) & " " & k2d(i, j - 1) & " " & k2d(i, j) & " " & k2d(i - 1, j) & " " & dx(i, j) & " concbottom " & concbottom)
                End If
            Next j
        Next i


        ' This runs after the loop, so it overrides whatever the loop gave this node. Moving it
        ' before or into the loop would let the loop value stand.
        q(bottomcorner, topcorner) = 0
    End Sub

    ''' <summary>
    ''' Same layout as the routine above, but the form column is topcorner - 1 and the exposed row
    ''' below bottomcorner starts at topcorner itself. Nothing is zeroed after the loop here.
    ''' </summary>
    Public Sub calcqsteelforms2dsealslabafterfootingbeforeblanket() 'topcorner is the row at the seal slab interface, bottomcorner is the coloumn at the bottom of the footing

        'form under seal slab that is shaded
        '    Column   Row
        'm is the total # of vertical nodes
        'n is the total number of horizontal nodes

        Dim i As Integer 'these are counters for the Column and Row (My array is opposite so i is the Column j is the Row)
        Dim j As Integer
        Dim qs1 As Double 'These are the radiative q values if needed
        Dim qs2 As Double
        Dim qs3 As Double
        Dim qs4 As Double
        Dim emm As Double
        Dim hricterm As Double 'This is a cnvective heat transfer variable

        For i = 2 To M 'These are the 2d loops that assign a q value for every node 
            For j = 1 To N - 1
                ' Uses >= topcorner, where the routine above uses >, to match the form column
                ' shifted to topcorner - 1.
                If Ts > oldT(i, j) And ((i = bottomcorner + 1 And j >= topcorner) Or (i = 2)) Then
                    emm = 10.15
                Else
                    emm = 20.4
                End If
                If j = N - 1 Or (j = topcorner - 1 And i < bottomcorner) Then
                    emm = 15.89
                End If

                ' This first branch stops short of the corners at row 2, j = topcorner - 1 and at
                ' bottomcorner + 1, N - 1, which are left to their own branches below.
                If (i = 2 And j < topcorner - 1) Or (i = bottomcorner + 1 And j >= topcorner And j < N - 1) Then 'anything between the first forms in corner up to the topcorner is a form or bottom of the steel form under seal slab
                    hricterm = emm * 0.27820808696020616 * (((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ (0.266)) * ((1 + 2.8566 * wind) ^ (0.5))
                    hricterm = hricterm * toproughness
                    qs1 = hricterm * Ts + alphaconc * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar  'note that solar insolation has to be solar absorptivity * solar absorption actually so alphasolar*I from before
                    qs2 = hricterm * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltax(i, j) * (qs1 - qs2) + s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf i = 2 And j = topcorner - 1 Then 'corner form under seal slab (form+form under seal slab)
                    hricterm = emm * 0.27820808696020616 * (((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ (0.266)) * ((1 + 2.8566 * wind) ^ (0.5))
                    hricterm = hricterm * toproughness
                    qs1 = hricterm * Ts + alphaform * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    qs2 = hricterm * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    qs3 = hricterm * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    qs4 = hricterm * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltax(i, j) * (qs1 - qs2) + deltay(i, j) * (qs3 - qs4) + s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf i = bottomcorner + 1 And j = N - 1 Then 'conc under footng & slab corner
                    hricterm = emm * 0.27820808696020616 * (((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ (0.266)) * ((1 + 2.8566 * wind) ^ (0.5))
                    hricterm = hricterm * toproughness
                    qs1 = hricterm * Ts + alphaconc * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    qs2 = hricterm * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                    qs3 = hricterm * Ts + alphaconc * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    qs4 = hricterm * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltax(i, j) * (qs1 - qs2) + deltay(i, j) * (qs3 - qs4) + s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf i = bottomcorner + 1 And j >= topcorner And j < N - 1 Then 'conc under seal slab 1st node
                    hricterm = emm * 0.27820808696020616 * (((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ (0.266)) * ((1 + 2.8566 * wind) ^ (0.5))
                    hricterm = hricterm * toproughness
                    qs1 = hricterm * Ts + alphaconc * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    qs2 = hricterm * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltax(i, j) * (qs1 - qs2) + s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf i > 2 And j = topcorner - 1 And i <= bottomcorner Then 'steel form above footing (form under slab)
                    ' Unlike the same form branch in the routine above, this one also adds
                    ' generation on the form column.
                    hricterm = emm * 0.27820808696020616 * (((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ (0.266)) * ((1 + 2.8566 * wind) ^ (0.5))
                    hricterm = hricterm * sideroughness
                    qs3 = hricterm * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    qs4 = hricterm * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltay(i, j) * (qs3 - qs4) + s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf i > bottomcorner And j = N - 1 And i <= sealslabbottom Then 'conc under slab & steel form
                    hricterm = emm * 0.27820808696020616 * (((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181)) * ((Math.Abs(oldT(i, j) - Ts)) ^ (0.266)) * ((1 + 2.8566 * wind) ^ (0.5))
                    hricterm = hricterm * sideroughness
                    qs3 = hricterm * Ts + alphaconc * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar * solarshadedornot
                    qs4 = hricterm * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltay(i, j) * (qs3 - qs4) + s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf i > 2 And i <= bottomcorner And j < topcorner - 1 Then 'footing area
                    q(i, j) = s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf i = bottomcorner And j = topcorner - 1 Then
                    q(i, j) = s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf i > bottomcorner + 1 And i <= sealslabbottom And j < N - 1 Then 'conc under seal slab
                    q(i, j) = s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf i = bottomcorner + 1 And j < topcorner - 1 Then
                    q(i, j) = s(i, j) * deltax(i, j) * deltay(i, j)
                End If
                If ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j) <= 0 Then
                    MsgBox("11 You have a stability problem in node " & i & ", " & j & " The row, a0, a0(j-1), a1(i-1), a1 are  " & ksoil & " " & row(i, j) & " " & k2d(i, j - 1) & " " & k2d(i, j) & " " & k2d(i - 1, j) & " " & dx(i, j) & " concbottom " & concbottom)
                End If
            Next j
        Next i

    End Sub
End Class
