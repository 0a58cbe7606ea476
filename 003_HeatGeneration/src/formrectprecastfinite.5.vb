' Advances a two-dimensional grid model of temperature in a precast concrete section and its
' surroundings through successive construction stages, then turns the stored temperature history
' into maturity and compressive strength. backgroundCalculator2D_DoWork runs everything in a fixed
' order: initialization, stage durations, three stage loops, strength, and finishing. Each time
' step inside a stage loop follows the same sequence. It recomputes properties and the a0, a1 and
' ap arrays, fills q with boundary and source terms, computes newT from oldT, copies selected
' nodes back into oldT, and samples into T. The stages share the step counter time, the
' oldT/newT/T arrays, and the roughness, absorptivity and emissivity settings, which each stage
' changes before its loop.
Imports BYOBServiceInputSets
Partial Public Class formrectprecastfinite
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills q(i,j) for every node. Listed boundary positions get a convective, radiative and solar
    ''' exchange with the surroundings, and every other node gets only its source s times the cell
    ''' area. The first matching branch wins, so the position tests must not overlap in a way that
    ''' hides a later case.
    ''' </summary>
    Public Sub calcqaftercureblanket()
        '***declare variables***
        Dim i, j As Integer
        Dim Uhf, Uhf2, Uhb, uhall, q00a, q00b, toprough As Double

        '***variables***
        toprough = 15.89
        '---for all nodes above concrete---

        For i = 1 To M
            For j = 1 To N
                ' Uhb is 10.15 only on row 2 when the air temperature Ts is above the node
                ' temperature. Every other node uses 20.4. For example, Ts 25 and oldT(2,j) 20
                ' give 10.15, while the same temperatures on row 3 give 20.4.
                If Ts > oldT(i, j) And i = 2 Then
                    Uhb = 10.15
                Else
                    Uhb = 20.4
                End If

                '--differentiate between top, bottom, side, corners---
                '--differentiate between top, bottom, side, corners if they are insulated by styroform or plastic---
                If i = 1 And (j > 2 And j < 8) Then
                    'fobc=concrete surface, not insulated by atm
                    uhall = Uhb * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ -0.181 * Math.Abs(oldT(i, j) - Ts) ^ (0.266) * (1 + 2.8566 * wind) ^ (0.5)
                    ' uhall grows with |oldT − Ts|^0.266 and with the square root of (1 +
                    ' 2.8566·wind). When a node sits exactly at air temperature the difference
                    ' factor is zero, so convection vanishes and only the radiation and solar
                    ' terms remain.
                    uhall = uhall * toproughness
                    ' q00a is the incoming part: convection from air at Ts, absorbed radiation at
                    ' Tsapp converted to kelvin with +273, and absorbed solar. q00b is the
                    ' outgoing part: convection at the node temperature and emission at the node's
                    ' kelvin temperature.
                    q00a = uhall * Ts + alphaconc * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    q00b = uhall * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                    ' The net top flux is scaled by the face length deltax, and the source by the
                    ' full cell area. A node at air temperature with no sun and matching radiation
                    ' therefore receives only its source.
                    q(i, j) = deltax(i, j) * (q00a - q00b) +
                              s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf i = 1 And j = 2 Then
                    'fobc=concrete surface insulated by atm
                    uhall = Uhb * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ -0.181 * Math.Abs(oldT(i, j) - Ts) ^ (0.266) * (1 + 2.8566 * wind) ^ (0.5)
                    uhall = uhall * toproughness
                    ' This left top corner radiates with the form's absorptivity and emissivity
                    ' but takes solar with the concrete's absorptivity on its top face. A second,
                    ' side face weighted by deltay then takes solar reduced by solarshadedornot.
                    q00a = uhall * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    q00b = uhall * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    Uhf = uhall * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    Uhf2 = uhall * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltax(i, j) * (q00a - q00b) + deltay(i, j) * (Uhf - Uhf2) +
                              s(i, j) * deltax(i, j) * deltay(i, j)

                ElseIf i = 1 And j = 8 Then
                    'fobc=concrete surface, not insulated by atm
                    uhall = Uhb * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ -0.181 * Math.Abs(oldT(i, j) - Ts) ^ (0.266) * (1 + 2.8566 * wind) ^ (0.5)
                    uhall = uhall * toproughness
                    ' This mirrors the j = 2 corner, except that the side face uses solarshaded2
                    ' in place of solarshadedornot.
                    q00a = uhall * Ts + alphaform * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    q00b = uhall * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    'and now insulated side
                    Uhf = uhall * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2
                    Uhf2 = uhall * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltax(i, j) * (q00a - q00b) + deltay(i, j) * (Uhf - Uhf2) +
                              s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf (i = 2 And j = 2) Or (i = 3 And j = 2) Or (i = 4 And j = 2) Or (i = 7 And j = 4) Or (i = 8 And j = 4) Or (i = 9 And j = 4) Or
                (i = 13 And j = 1) Or (i = 14 And j = 1) Or (i = 15 And j = 1) Then
                    'left side
                    uhall = Uhb * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ -0.181 * Math.Abs(oldT(i, j) - Ts) ^ (0.266) * (1 + 2.8566 * wind) ^ (0.5)
                    uhall = uhall * sideroughness
                    ' Side nodes exchange only through the vertical face deltay, with no deltax
                    ' term. Their incoming radiation adds groundemmisivity to airemmisivity, and
                    ' sideroughness replaces toproughness.
                    Uhf = uhall * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    Uhf2 = uhall * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltay(i, j) * (Uhf - Uhf2) +
                              s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf (i = 2 And j = 8) Or (i = 3 And j = 8) Or (i = 4 And j = 8) Or (i = 7 And j = 6) Or (i = 8 And j = 6) Or (i = 9 And j = 6) Or
                        (i = 13 And j = 9) Or (i = 14 And j = 9) Or (i = 15 And j = 9) Then
                    'right side
                    uhall = Uhb * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ -0.181 * Math.Abs(oldT(i, j) - Ts) ^ (0.266) * (1 + 2.8566 * wind) ^ (0.5)
                    uhall = uhall * sideroughness
                    ' This is the right-hand counterpart of the left side branch and differs only
                    ' in using solarshaded2 for solar.
                    Uhf = uhall * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2
                    Uhf2 = uhall * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltay(i, j) * (Uhf - Uhf2) +
                              s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf (i = 5 And j = 2) Or (i = 6 And j = 3) Then
                    'top exposed
                    uhall = Uhb * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ -0.181 * Math.Abs(oldT(i, j) - Ts) ^ (0.266) * (1 + 2.8566 * wind) ^ (0.5)
                    uhall = uhall * sideroughness
                    ' In these top exposed nodes the horizontal face has no solar term. Only the
                    ' vertical face, through Uhf, receives solar.
                    q00a = uhall * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4
                    q00b = uhall * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    Uhf = uhall * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    Uhf2 = uhall * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltax(i, j) * (q00a - q00b) + deltay(i, j) * (Uhf - Uhf2) +
                              s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf (i = 5 And j = 8) Or (i = 6 And j = 7) Then
                    'top exposed
                    uhall = Uhb * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ -0.181 * Math.Abs(oldT(i, j) - Ts) ^ (0.266) * (1 + 2.8566 * wind) ^ (0.5)
                    uhall = uhall * sideroughness
                    q00a = uhall * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4
                    q00b = uhall * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    Uhf = uhall * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2
                    Uhf2 = uhall * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltax(i, j) * (q00a - q00b) + deltay(i, j) * (Uhf - Uhf2) +
                              s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf (i = 5 And j = 3) Or (i = 6 And j = 4) Then
                    uhall = Uhb * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ -0.181 * Math.Abs(oldT(i, j) - Ts) ^ (0.266) * (1 + 2.8566 * wind) ^ (0.5)
                    uhall = uhall * sideroughness
                    q00a = uhall * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4
                    q00b = uhall * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    Uhf = uhall * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    Uhf2 = uhall * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    ' The face lengths here come from dx and dy rather than deltax and deltay. The
                    ' source is only three quarters of s times the cell area, unlike the full-cell
                    ' branches.
                    q(i, j) = dx(i, j) * (q00a - q00b) + dy(i, j) * (Uhf - Uhf2) +
                              0.75 * s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf (i = 5 And j = 7) Or (i = 6 And j = 6) Then
                    uhall = Uhb * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ -0.181 * Math.Abs(oldT(i, j) - Ts) ^ (0.266) * (1 + 2.8566 * wind) ^ (0.5)
                    uhall = uhall * sideroughness
                    q00a = uhall * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4
                    q00b = uhall * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    Uhf = uhall * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2
                    Uhf2 = uhall * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = dx(i, j) * (q00a - q00b) + dy(i, j) * (Uhf - Uhf2) +
                              0.75 * s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf (i = 10 And j = 3) Or (i = 11 And j = 2) Or (i = 12 And j = 1) Then
                    'corner
                    uhall = Uhb * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ -0.181 * Math.Abs(oldT(i, j) - Ts) ^ (0.266) * (1 + 2.8566 * wind) ^ (0.5)
                    uhall = uhall * sideroughness
                    ' These corner nodes take solar on both faces, and both faces use the same
                    ' solarshadedornot factor.
                    q00a = uhall * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    q00b = uhall * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    Uhf = uhall * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    Uhf2 = uhall * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltax(i, j) * (q00a - q00b) + deltay(i, j) * (Uhf - Uhf2) +
                              s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf (i = 10 And j = 7) Or (i = 11 And j = 8) Or (i = 12 And j = 9) Then
                    'corner
                    uhall = Uhb * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ -0.181 * Math.Abs(oldT(i, j) - Ts) ^ (0.266) * (1 + 2.8566 * wind) ^ (0.5)
                    uhall = uhall * sideroughness
                    ' This mirrors the previous corner branch with solarshaded2 on both faces.
                    q00a = uhall * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2
                    q00b = uhall * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    Uhf = uhall * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2
                    Uhf2 = uhall * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltax(i, j) * (q00a - q00b) + deltay(i, j) * (Uhf - Uhf2) +
                              s(i, j) * deltax(i, j) * deltay(i, j)

                ElseIf (i = 10 And j = 4) Or (i = 11 And j = 3) Or (i = 12 And j = 2) Then
                    'corner insulated
                    uhall = Uhb * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ -0.181 * Math.Abs(oldT(i, j) - Ts) ^ (0.266) * (1 + 2.8566 * wind) ^ (0.5)
                    uhall = uhall * sideroughness
                    ' These nodes combine both-face solar with the dx/dy face lengths and the 0.75
                    ' source factor.
                    q00a = uhall * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    q00b = uhall * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    Uhf = uhall * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    Uhf2 = uhall * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = dx(i, j) * (q00a - q00b) + dy(i, j) * (Uhf - Uhf2) +
                              0.75 * s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf (i = 10 And j = 6) Or (i = 11 And j = 7) Or (i = 12 And j = 8) Then
                    uhall = Uhb * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ -0.181 * Math.Abs(oldT(i, j) - Ts) ^ (0.266) * (1 + 2.8566 * wind) ^ (0.5)
                    uhall = uhall * sideroughness
                    q00a = uhall * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2
                    q00b = uhall * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    Uhf = uhall * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2
                    Uhf2 = uhall * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = dx(i, j) * (q00a - q00b) + dy(i, j) * (Uhf - Uhf2) +
                              0.75 * s(i, j) * deltax(i, j) * deltay(i, j)
                Else
                    'non ambient boundary nodes
                    q(i, j) = s(i, j) * deltax(i, j) * deltay(i, j)
                End If

                If ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j) <= 0 Then
                End If
            Next j
        Next i

    End Sub
    '*************************************************************************************************************************************************************************************
    '-------------------------------------------------------------------------------------------------------------------
    '***find temp before insulation blanket put on-now for all layers****
    Public Sub calctempbeforeblanket2d()
        ' Updates each node from its four neighbours. a0(i,j−1) and a0(i,j) weight the left and
        ' right values, and a1(i−1,j) and a1(i,j) weight the upper and lower values. q and (ap
        ' minus those four coefficients) times the node's own old value are added, and the sum is
        ' divided by ap1.
        Dim i, j, k As Integer

        ' Rows start at 2, so row 1 is not recomputed here. The copy loop below still writes
        ' whatever newT row 1 already holds back into oldT. Column j−1 = 0 and row i+1 = M+1 are
        ' read, so the arrays must include those indices.
        For i = 2 To M
            For j = 1 To N
                newT(i, j) = (oldT(i, j - 1) * a0(i, j - 1) + oldT(i, j + 1) * a0(i, j) + oldT(i - 1, j) * a1(i - 1, j) + oldT(i + 1, j) * a1(i, j) + q(i, j) + (ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j)) * (oldT(i, j))) / ap1(i, j)
                If i = 13 And j = 2 Then
                    newT(i, j) = (oldT(i, j - 1) * a0(i, j - 1) + oldT(i, j + 1) * a0(i, j) + oldT(i - 1, j) * a1(i - 1, j) + oldT(i + 1, j) * a1(i, j) + q(i, j) + (ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j)) * (oldT(i, j))) / ap1(i, j)
                End If
            Next j
        Next i
        '*************deep ground points****end****************************************************************

        For j = 1 To N
            ' After the update, the bottom row is forced to deepgroundtemp, overwriting the
            ' computed values.
            newT(M, j) = deepgroundtemp
        Next j

        'bottom of concrete
        For i = concbottom + 1 To M
            ' Column 1 below the concrete bottom is also held at deepgroundtemp.
            newT(i, 1) = deepgroundtemp
        Next i
        ' k is the first column copied into oldT within rows up to concbottom+1. Columns left of k
        ' in those rows keep their old values, so they stay fixed.
        k = 2 + 1

        If formtoc.frmconstructioninputs.cboformtype.Text = "Steel" Then
            If Not formtoc.frmconstructioninputs.chkprecastblanket.Checked Then
                k = 3 + 1
            End If
        End If

        For i = 1 To M
            For j = 1 To N
                ' With steel forms and no blanket, k is 4, so columns 1 to 3 of the upper rows
                ' stay frozen. Otherwise only columns 1 and 2 do. For example, with concbottom 15,
                ' node (10,3) is frozen when k is 4 and updated when k is 3.
                If i > concbottom + 1 Or j >= k Then
                    oldT(i, j) = newT(i, j)
                End If
            Next j
        Next i


        ' A snapshot goes into T only when time is a whole multiple of numtimes. With numtimes 3,
        ' step 6 stores into T(i,j,2), and steps 4 and 5 store nothing.
        If time / numtimes = CDbl(Decimal.Truncate(CDec(time / numtimes))) Then
            For i = 1 To M
                For j = 1 To N
                    T(i, j, time / numtimes) = newT(i, j)
                Next j
            Next i
        End If

    End Sub
    '------------------------------------------------------------------

    Public Sub calctempbeforeblanketsteelforms2d()
        ' Applies the same update, fixed ground values, frozen-column rule and snapshot sampling
        ' as calctempbeforeblanket2d.
        Dim i, j, k As Integer

        For i = 2 To M
            For j = 1 To N
                newT(i, j) = (oldT(i, j - 1) * a0(i, j - 1) + oldT(i, j + 1) * a0(i, j) + oldT(i - 1, j) * a1(i - 1, j) + oldT(i + 1, j) * a1(i, j) + q(i, j) + (ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j)) * (oldT(i, j))) / ap1(i, j)

            Next j
        Next i
        '*************deep ground points****end****************************************************************

        For j = 1 To N
            newT(M, j) = deepgroundtemp
        Next j

        'bottom of concrete
        For i = concbottom + 1 To M
            newT(i, 1) = deepgroundtemp
        Next i
        k = 2 + 1

        If formtoc.frmconstructioninputs.cboformtype.Text = "Steel" Then
            If Not formtoc.frmconstructioninputs.chkprecastblanket.Checked Then
                k = 3 + 1
            End If
        End If

        For i = 1 To M
            For j = 1 To N
                If i > concbottom + 1 Or j >= k Then
                    oldT(i, j) = newT(i, j)
                End If
            Next j
        Next i


        If time / numtimes = CDbl(Decimal.Truncate(CDec(time / numtimes))) Then
            For i = 1 To M
                For j = 1 To N
                    T(i, j, time / numtimes) = newT(i, j)
                Next j
            Next i
        End If

    End Sub
    Public Sub calctempaftercureblanket2d()
        Dim i, j, k As Integer

        For i = 1 To M
            For j = 1 To N
                ' Unlike the before-blanket updates, this loop starts at row 1, so the top row is
                ' recomputed from its neighbours.
                newT(i, j) = (oldT(i, j - 1) * a0(i, j - 1) + oldT(i, j + 1) * a0(i, j) + oldT(i - 1, j) * a1(i - 1, j) + oldT(i + 1, j) * a1(i, j) + q(i, j) + (ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j)) * (oldT(i, j))) / ap1(i, j)
            Next j
        Next i
        '*************deep ground points****end****************************************************************

        For j = 1 To N
            newT(M, j) = deepgroundtemp
        Next j

        'bottom of concrete
        For i = concbottom + 1 To M
            newT(i, 1) = deepgroundtemp
        Next i
        k = 2 + 1

        If formtoc.frmconstructioninputs.cboformtype.Text = "Steel" Then
            If Not formtoc.frmconstructioninputs.chkprecastblanket.Checked Then
                k = 3 + 1
            End If
        End If

        For i = 1 To M
            For j = 1 To N
                If i > concbottom + 1 Or j >= k Then
                    oldT(i, j) = newT(i, j)
                End If
            Next j
        Next i

        If time / numtimes = CDbl(Decimal.Truncate(CDec(time / numtimes))) Then
            For i = 1 To M
                For j = 1 To N
                    T(i, j, time / numtimes) = newT(i, j)
                Next j
            Next i
        End If

    End Sub
    ''' <summary>
    ''' Used once the forms are off. The update and ground rules match the other stages, but the
    ''' frozen-column limit is fixed at 4 whatever the form type.
    ''' </summary>
    Public Sub calctempafterformremoval2d()
        'after form removed-find temp        
        Dim i, j As Integer

        For i = 1 To M
            For j = 1 To N
                newT(i, j) = (oldT(i, j - 1) * a0(i, j - 1) + oldT(i, j + 1) * a0(i, j) + oldT(i - 1, j) * a1(i - 1, j) + oldT(i + 1, j) * a1(i, j) + q(i, j) + (ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j)) * (oldT(i, j))) / ap1(i, j)
            Next j
        Next i
        '*************deep ground points****end****************************************************************

        For j = 1 To N
            newT(M, j) = deepgroundtemp
        Next j

        'bottom of concrete
        For i = concbottom + 1 To M
            newT(i, 1) = deepgroundtemp
        Next i


        For i = 1 To M
            For j = 1 To N
                If i > concbottom + 1 Or j >= 4 Then
                    oldT(i, j) = newT(i, j)
                End If
            Next j
        Next i

        ' Sampling here counts from timetoremoval in steps of numtimesform and appends after
        ' timechart. For example, timetoremoval 90, numtimes 3 (so timechart 30), numtimesform 6
        ' and time 102 give 12/6 = 2, which stores into T(i,j,32).
        If (time - timetoremoval) / numtimesform = CDbl(Decimal.Truncate(CDec((time - timetoremoval) / numtimesform))) Then
            For i = 1 To M
                For j = 1 To N
                    T(i, j, timechart + (time - timetoremoval) / numtimesform) = newT(i, j)
                Next j
            Next i
        End If

    End Sub
    ''' <summary>
    ''' Splits the run into stage durations in hours, with totaltime multiplied by 24. For example,
    ''' totaltime 3, timeform 24 and blanketcuretime 6 give 6, 18, 48 and 0. With specialcure and
    ''' timedelay 10, the split becomes 6, 18, 10 and 38. If timeform reaches 72, beforeremoval
    ''' takes the remaining 66.
    ''' </summary>
    Public Sub assignruntimesforconstructionstages()
        If timeform < totaltime * 24 And Not specialcure Then
            beforeblanket = blanketcuretime
            beforeremoval = timeform - blanketcuretime
            afterremoval = (totaltime) * 24 - timeform
            afterblanket = 0.0
        ElseIf specialcure And timeform < totaltime * 24 Then
            beforeblanket = blanketcuretime
            beforeremoval = timeform - blanketcuretime
            afterremoval = timedelay
            afterblanket = (totaltime) * 24 - timeform - timedelay
        Else
            beforeblanket = blanketcuretime
            beforeremoval = (totaltime) * 24 - beforeblanket
            afterremoval = 0.0
            afterblanket = 0.0
        End If

    End Sub
    ''' <summary>
    ''' Temperature stages run in order, and each continues from the time, oldT and settings left by
    ''' the previous one. Strength is computed only after the full T history exists. CancelAsync in
    ''' finishcalculations2d ends the run.
    ''' </summary>
    Public Sub backgroundCalculator2D_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        firstinitialization2d()

        assignruntimesforconstructionstages()
        calcfinitewithforms2d()
        calcfiniteafterremovingforms2d()
        calcfinitecuremethodwithoutblanket2d()

        blanketon = True
        calcstrength()

        finishcalculations2d()

    End Sub

    ''' <summary>
    ''' Resets the stage flags and sets top roughness to 1.52 and side roughness to 1 before any
    ''' array is built. Tinf(0) is set after calcenvironmentadjustments2d, so it holds Ts as
    ''' adjusted for the first step.
    ''' </summary>
    Public Sub firstinitialization2d()
        time = 1
        formbeenremoved = False
        blanketon = False
        cureblanketontop = False
        issurfacerough = False
        toproughness = 1.52
        sideroughness = 1
        assignconstants2d()

        redimarrays2d()
        constantarrays2d()
        singlevariables()
        calcenvironmentadjustments2d()
        Tinf(0) = Ts
        initializearrays2d()
        calckandCp2d()
        initializeap12d()

    End Sub
    ''' <summary>
    ''' Runs two consecutive loops, before and after the blanket. Each step recomputes properties
    ''' and coefficients, chooses a q routine from the form inputs, updates temperatures, advances
    ''' time, and then refreshes the single variables and environment ready for the next step.
    ''' </summary>
    Public Sub calcfinitewithforms2d()
        '--------------------------



        '***also specialcure is for typical curing procedures

        'for mystery concrete proof violations
        Dim temproughtop As Double
        ' This roughness is computed now but applied only after the first loop. The before-blanket
        ' steps therefore use the 1.52 set during initialization.
        If formtoc.frmconstructioninputs.chkfootblackplastic.Checked Or formtoc.frmconstructioninputs.chkfootclear.Checked Then
            temproughtop = 1.0
        Else
            temproughtop = 1.52
        End If

        If formtoc.frmconstructioninputs.cboformtype.Text = "Steel" Then
            If Not formtoc.frmconstructioninputs.chkprecastblanket.Checked Then
                steelformsused = True
            End If
        End If

        ' The step count is hours × 3600 / deltatconc, truncated. For example, 6 h with deltatconc
        ' 300 gives 72 steps, while 6.1 h gives 73.2, truncated to 73.
        For temp = 1 To CLng(Decimal.Truncate(CDec(beforeblanket * 3600 / deltatconc)))

            calckandCp2d()
            calca02d()
            calca12d()
            calcap2d()

            calcteetc2d()
            If formtoc.frmconstructioninputs.cboformtype.Text = "Steel" Then
                If Not formtoc.frmconstructioninputs.chkprecastblanket.Checked Then
                    calcqbeforeblanketwithoutform()
                Else
                    calcqbeforeblanketwithform()
                End If
            Else
                calcqbeforeblanketwithform()
            End If


            calctempbeforeblanket2d()

            time = time + 1


            singlevariables()
            calcenvironmentadjustments2d()


        Next
        ' time has already been advanced past the last step, so time − 1 is the last step
        ' completed. Dividing it by numtimes gives that step's index in T.
        timetoblanketontop = time - 1
        timechartblanketontop = (time - 1) / numtimes
        cureblanketontop = True
        toproughness = temproughtop


        For temp = 1 To CLng(Decimal.Truncate(CDec(beforeremoval * 3600 / deltatconc)))

            calckandCp2d()
            calca02d()
            calca12d()
            calcap2d()

            calcteetc2d()
            ' In this second loop, steel forms choose the q routine by chkcureonsides rather than
            ' by chkprecastblanket.
            If formtoc.frmconstructioninputs.cboformtype.Text = "Steel" Then
                If formtoc.frmconstructioninputs.chkcureonsides.Checked Then
                    calcqafterblanketwithform()
                Else
                    calcqafterblanketwithoutform()
                End If
            Else
                calcqafterblanketwithform()
            End If


            calctempaftercureblanket2d()
            time = time + 1


            singlevariables()
            calcenvironmentadjustments2d()


        Next


    End Sub
    ''' <summary>
    ''' Switches the model to bare concrete: side roughness 1.52, and the form's absorptivity
    ''' replaced by the concrete's. The time step changes to afterform, so constantarrays2d and
    ''' initializeap12d are rerun after the change.
    ''' </summary>
    Public Sub calcfiniteafterremovingforms2d()
        sideroughness = 1.52
        alphaform = alphaconc
        'arrays for forms changed for version 6 V6 ver 6
        'added timetoremoval,steelformusedq

        timetoremoval = time - 1 'new one
        timechart = (time - 1) / numtimes
        formbeenremoved = True
        steelformsused = False 'change from v 5.2

        blanketon = False
        issurfacerough = True

        deltatconc = afterform
        deltatform = afterform
        constantarrays2d()
        initializeap12d()


        If afterremoval <> 0 Then

            ' The step count uses the new deltatconc set above. For example, afterremoval 48 h
            ' with afterform 600 gives 288 steps.
            For temp = 1 To CLng(Decimal.Truncate(CDec(afterremoval * 3600 / deltatconc)))

                calckandCp2d()
                calca02d()
                calca12d()
                calcap2d()

                calcteetc2d()

                calcqbeforeblanketwithoutform()

                calctempafterformremoval2d()
                time = time + 1

                singlevariables()
                calcenvironmentadjustments2d()


            Next
        End If

        timeblanket = time - 1

        ' Gives the chart index reached at the end of this stage. For example, timetoremoval 90,
        ' numtimes 3, timeblanket 150 and numtimesform 6 give 30 + 10 = 40.
        timechart2 = timetoremoval / numtimes + (timeblanket - timetoremoval) / numtimesform


    End Sub
    ''' <summary>
    ''' Continues after the removal stage with the same step size and routines. It only resets
    ''' absorptivity and emissivity and picks side roughness from the plastic flag. Its samples keep
    ''' counting from timetoremoval, so they follow on in T.
    ''' </summary>
    Public Sub calcfinitecuremethodwithoutblanket2d()
        '--------------------------

        alphaform = afterconcabs
        emmform = afterconcemm
        If plasitconsidesafterremoval Then
            sideroughness = 1
        Else
            sideroughness = 1.52

        End If


        If afterblanket <> 0 Then

            ' When afterblanket is 0, this loop is skipped and time is left where the removal
            ' stage ended.
            For temp = 1 To CLng(Decimal.Truncate(CDec(afterblanket * 3600 / deltatconc)))

                calckandCp2d()
                calca02d()
                calca12d()
                calcap2d()

                calcteetc2d()

                calcqbeforeblanketwithoutform()

                calctempafterformremoval2d()
                time = time + 1

                singlevariables()
                calcenvironmentadjustments2d()


            Next
        End If


    End Sub
    ''' <summary>
    ''' Chooses between the Nurse-Saul and equivalent-age histories using the radio button. Strength
    ''' is computed only when every constant that method needs is nonzero. Otherwise only the
    ''' maturity or age history is produced.
    ''' </summary>
    Public Sub calcstrength()
        'added 4/08 for nurse saul after getting temp history
        If formtoc.frmmechanicalproperties.radnursesaul.Checked Then
            nursesaul()


            'can now calculacte strength 8/08 after getting nursesaul history, if constants are entered
            If Not a = 0 And Not b = 0 Then
                compressivestrength()
            End If
        Else

            equivage()

            If Not fcult = 0 And
                        Not taus = 0 And
                        Not betas = 0 Then
                compressivestrengthequivage()
            End If
        End If

    End Sub
    Public Sub finishcalculations2d()
        ' Tests a and b on frmmechanicalproperties before computing and showing strength. It then
        ' requests cancellation of the worker.
        If Not formtoc.frmmechanicalproperties.a = 0 And Not formtoc.frmmechanicalproperties.b = 0 Then
            compressivestrength()
            showcompstrength()
        End If
        backgroundCalculator2D.CancelAsync()
    End Sub

    ''' <summary>
    ''' Runs once the worker ends. It shows the results and hides the progress indicators, and it
    ''' sets stopcalculating so the input check form knows the run has finished.
    ''' </summary>
    Public Sub backgroundCalculator2D_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)

        showcalculations()

        'SHOW RESULTS ON THE LISTBOXES
        listshowresults2d()
        lblcalculating.Visible = False
        prgcalculating.Visible = False
        formtoc.frminputcheck.stopcalculating = True


    End Sub
    ''' <summary>
    ''' Shows the strength output only when the selected method's constants are nonzero. Otherwise
    ''' it reveals lblentercompstrength. The progress form is hidden only when formfocus is 2. The
    ''' three timers are turned off at the end.
    ''' </summary>
    Public Sub showcalculations()
        showdata()
        If formtoc.frmmechanicalproperties.radnursesaul.Checked Then

            If Not a = 0 And Not b = 0 Then
                lblentercompstrength.Visible = False
                showcompstrength()
            Else
                lblentercompstrength.Visible = True

            End If

        Else

            If Not fcult = 0 And
            Not taus = 0 And
            Not betas = 0 Then
                lblentercompstrength.Visible = False
                showcompstrength()
            Else
                lblentercompstrength.Visible = True

            End If

        End If


        showmaturity()
        cmdexportexcel.Enabled = True
        cmdcomparison.Enabled = True
        If formtoc.frminputcheck.formfocus = 2 Then
            formtoc.frmprogress.Hide()
            formtoc.frmGeneral.showprintbutton = True

        End If
        formtoc.frmGeneral.showprintbutton = True
        atimer.Enabled = False
        btimer.Enabled = False
        ctimer.Enabled = False
    End Sub
    Public Sub nursesaul()
        'finds maturity at each node using nurse saul
        Dim j, k, time As Integer

        ' This local time shadows the step counter, so the loop leaves it unchanged. The loop
        ' walks 900-second intervals, reading every third 300 s temperature, and 0.25 is 900 s in
        ' hours. Example: totaltime 2 gives 192 intervals.
        For time = 1 To totaltime * 24.0 * 3600 / 900
            ' Only rows 2 to concbottom and columns 4 to N receive maturity. Other nodes keep
            ' whatever maturity already holds.
            For j = 2 To concbottom
                For k = 4 To N
                    ' Each interval adds (temperature × unit1 + unit2) × 0.25 to the previous
                    ' total. The first interval reads index 0, which must hold the starting value.
                    ' For example, T 20 with unit1 1 and unit2 10 adds 30 × 0.25 = 7.5. With
                    ' totaltime 2, T is read up to index 576.
                    maturity(j, k, time) = (T(j, k, time * 3) * unit1 + unit2) * 0.25 + maturity(j, k, time - 1)
                Next k
            Next j
        Next time

    End Sub

End Class
