Imports System.ComponentModel
Imports System.Math


Partial Public Class formprecasttypeIV
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stefan-Boltzmann constant, in W/m2K4, for the radiation terms.
    ''' </summary>


    ''' <summary>
    ''' Fills q, the per-node source term for one step, from surface exchange and generation, using
    ''' oldT and the current Ts, wind and solar.
    ''' </summary>
    Public Sub calcqaftercureblanket()

        Dim Ts1 As Double = 15.89
        Dim h As Double                   'hightemp
        Dim l As Double             'lowtemp
        Dim l1 As Double
        Dim l2 As Double
        Dim hconstant As Double
        Dim d As Integer
        Dim c As Integer
        Dim hconv As Double
        Dim waterloss As Double

        For d = 1 To M
            For c = 1 To N


                ' hconstant is chosen again for every node before the cases run. The cases at 158
                ' and 172 override it with 15.89.
                If Ts > oldT(d, c) And d = 2 Then  ''need (2,2) to not be pure conduction when heating a pipe
                    hconstant = 10.15   ''pipe is hotter than surroundings, this value is for the bottom
                Else
                    hconstant = 20.4 ''normal (4 for each side, multiply by square amt for top)
                End If


                '####################################################################
                '################# Special Cases for Nonsquare Piles ################
                '####################################################################
                If d = 1 And (c > 2 And c < 10) Then ''left edge of soil
                    waterloss = calccurewaterheatloss(oldT(d, c))

                    ' Forced convection coefficient, scaled by hconstant. For example, hconstant
                    ' 20.4, Ts 10, oldT 30 and wind 2 give about 20.4 x 0.2782 x 0.518 x 2.219 x
                    ' 2.591, which is about 16.9; times the 1.52 roughness that is about 25.7.
                    ' When oldT equals Ts the Abs term is 0, so hconv is 0.
                    hconv = hconstant * 0.27820808696020616 * ((Ts + oldT(d, c)) / 2 + 17.8) ^ (-0.181) * (Abs(oldT(d, c) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5 'Forced stuff ASHRAE 2005

                    hconv = hconv * toproughness


                    ' h collects what the surface gains (convection from Ts, sky radiation at
                    ' Tsapp, solar). l collects what it loses (convection and emission at the node
                    ' temperature, plus water loss). Adding 273 turns the temperatures into kelvin
                    ' for the fourth powers.
                    h = hconv * Ts + alphaconc * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar ''L is for new temp, h is for old
                    l = hconv * oldT(d, c) + emmconc * bolt * (oldT(d, c) + 273) ^ 4 + waterloss

                    ' Net surface flux times the exposed face length, plus generation s over the
                    ' cell area.
                    q(d, c) = deltax(d, c) * (h - l) + s(d, c) * deltax(d, c) * deltay(d, c)
                ElseIf d = 1 And c = 2 Then ''lower spxe1
                    waterloss = calccurewaterheatloss(oldT(d, c))

                    hconv = hconstant * 0.27820808696020616 * ((Ts + oldT(d, c)) / 2 + 17.8) ^ (-0.181) * (Abs(oldT(d, c) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5 'Forced stuff ASHRAE 2005

                    hconv = hconv * toproughness

                    h = hconv * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar ''L is for new temp, h is for old
                    l = hconv * oldT(d, c) + emmform * bolt * (oldT(d, c) + 273) ^ 4 + waterloss

                    l1 = hconv * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot 'only front row is shaded #'s 13 and higher in flag 4 vbcolor constants
                    l2 = hconv * oldT(d, c) + emmform * bolt * (oldT(d, c) + 273) ^ 4 + waterloss

                    ' There is one exchange term per exposed face, and each is weighted by its own
                    ' face length.
                    q(d, c) = deltax(d, c) * (h - l) + deltay(d, c) * (l1 - l2) + s(d, c) * deltax(d, c) * deltay(d, c)
                ElseIf d = 1 And c = 10 Then ''SW corner of slab, nodes SWES1 and SWES2
                    waterloss = calccurewaterheatloss(oldT(d, c))

                    hconv = hconstant * 0.27820808696020616 * ((Ts + oldT(d, c)) / 2 + 17.8) ^ (-0.181) * (Abs(oldT(d, c) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5 'Forced stuff ASHRAE 2005

                    hconv = hconv * toproughness

                    h = hconv * Ts + alphaform * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar ''L is for new temp, h is for old
                    l = hconv * oldT(d, c) + emmform * bolt * (oldT(d, c) + 273) ^ 4 + waterloss

                    l1 = hconv * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2 'only front row is shaded #'s 13 and higher in flag 4 vbcolor constants
                    l2 = hconv * oldT(d, c) + emmform * bolt * (oldT(d, c) + 273) ^ 4 + waterloss

                    q(d, c) = deltax(d, c) * (h - l) + deltay(d, c) * (l1 - l2) + s(d, c) * deltax(d, c) * deltay(d, c)
                ElseIf d = 2 And c = 2 Or d = 3 And c = 2 Or d = 4 And c = 2 Or d = 5 And c = 2 Or d = 8 And c = 4 Or d = 12 And c = 1 Or _
                        d = 13 And c = 1 Or d = 14 And c = 1 Or d = 15 And c = 1 Then ''Normal top sill spxs, Soil at Edge of slab
                    hconstant = 15.89 'use for these as oppsed to the normal termfor concrete slab
                    waterloss = calccurewaterheatloss(oldT(d, c))

                    hconv = hconstant * 0.27820808696020616 * ((Ts + oldT(d, c)) / 2 + 17.8) ^ (-0.181) * (Abs(oldT(d, c) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5 'Forced stuff ASHRAE 2005

                    hconv = hconv * sideroughness

                    l1 = hconv * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot 'only front row is shaded #'s 13 and higher in flag 4 vbcolor constants
                    l2 = hconv * oldT(d, c) + emmform * bolt * (oldT(d, c) + 273) ^ 4 + waterloss

                    q(d, c) = deltay(d, c) * (l1 - l2) + s(d, c) * deltax(d, c) * deltay(d, c)
                ElseIf d = 2 And c = 10 Or d = 3 And c = 10 Or d = 4 And c = 10 Or d = 5 And c = 10 Or d = 8 And c = 8 Or d = 12 And c = 11 Or _
                        d = 13 And c = 11 Or d = 14 And c = 11 Or d = 15 And c = 11 Then ''the top sill for rectangle footer type IV and Concrete pad

                    hconstant = 15.89
                    waterloss = calccurewaterheatloss(oldT(d, c))

                    hconv = hconstant * 0.27820808696020616 * ((Ts + oldT(d, c)) / 2 + 17.8) ^ (-0.181) * (Abs(oldT(d, c) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5 'Forced stuff ASHRAE 2005

                    hconv = hconv * sideroughness

                    'these values differ because of clear plastic blanket used.
                    l1 = hconv * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2

                    l2 = hconv * oldT(d, c) + emmform * bolt * (oldT(d, c) + 273) ^ 4 + waterloss

                    q(d, c) = deltay(d, c) * (l1 - l2) + s(d, c) * deltax(d, c) * deltay(d, c)
                ElseIf d = 6 And c = 2 Or d = 7 And c = 3 Then 'Left water spx (1, V), concrete node (1, m)
                    waterloss = calccurewaterheatloss(oldT(d, c))

                    hconv = hconstant * 0.27820808696020616 * ((Ts + oldT(d, c)) / 2 + 17.8) ^ (-0.181) * (Abs(oldT(d, c) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5 'Forced stuff ASHRAE 2005

                    hconv = hconv * sideroughness

                    h = hconv * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 ''L is for new temp, h is for old
                    l = hconv * oldT(d, c) + emmform * bolt * (oldT(d, c) + 273) ^ 4 + waterloss

                    l1 = hconv * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot 'only front row is shaded #'s 13 and higher in flag 4 vbcolor constants
                    l2 = hconv * oldT(d, c) + emmform * bolt * (oldT(d, c) + 273) ^ 4 + waterloss

                    q(d, c) = deltax(d, c) * (h - l) + deltay(d, c) * (l1 - l2) + s(d, c) * deltax(d, c) * deltay(d, c)
                ElseIf d = 6 And c = 10 Or d = 7 And c = 9 Then   'Right water spx (1, VI), Concrete node (1, n-1)
                    waterloss = calccurewaterheatloss(oldT(d, c))


                    hconv = hconstant * 0.27820808696020616 * ((Ts + oldT(d, c)) / 2 + 17.8) ^ (-0.181) * (Abs(oldT(d, c) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5 'Forced stuff ASHRAE 2005

                    hconv = hconv * sideroughness

                    h = hconv * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 ''L is for new temp, h is for old
                    l = hconv * oldT(d, c) + emmform * bolt * (oldT(d, c) + 273) ^ 4 + waterloss

                    l1 = hconv * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2 'only front row is shaded #'s 13 and higher in flag 4 vbcolor constants
                    l2 = hconv * oldT(d, c) + emmform * bolt * (oldT(d, c) + 273) ^ 4 + waterloss

                    q(d, c) = deltax(d, c) * (h - l) + deltay(d, c) * (l1 - l2) + s(d, c) * deltax(d, c) * deltay(d, c)

                ElseIf d = 6 And c = 3 Or d = 7 And c = 4 Then        '(i,j), i=2,j=2, lower left inner corner node
                    waterloss = calccurewaterheatloss(oldT(d, c))


                    hconv = hconstant * 0.27820808696020616 * ((Ts + oldT(d, c)) / 2 + 17.8) ^ (-0.181) * (Abs(oldT(d, c) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5 'Forced stuff ASHRAE 2005

                    hconv = hconv * sideroughness

                    h = hconv * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4
                    l = hconv * oldT(d, c) + emmform * bolt * (oldT(d, c) + 273) ^ 4 + waterloss

                    l1 = hconv * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot 'only front row is shaded #'s 13 and higher in flag 4 vbcolor constants
                    l2 = hconv * oldT(d, c) + emmform * bolt * (oldT(d, c) + 273) ^ 4 + waterloss

                    ' Inner corner nodes use the dx and dy face lengths and carry generation on
                    ' 0.75 of the cell area.
                    q(d, c) = dx(d, c) * (h - l) + dy(d, c) * (l1 - l2) + 0.75 * s(d, c) * deltax(d, c) * deltay(d, c)
                ElseIf d = 6 And c = 9 Or d = 7 And c = 8 Then        '(i,j), lower right inner corner node
                    waterloss = calccurewaterheatloss(oldT(d, c))

                    hconv = hconstant * 0.27820808696020616 * ((Ts + oldT(d, c)) / 2 + 17.8) ^ (-0.181) * (Abs(oldT(d, c) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5 'Forced stuff ASHRAE 2005

                    hconv = hconv * sideroughness

                    h = hconv * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4
                    l = hconv * oldT(d, c) + emmform * bolt * (oldT(d, c) + 273) ^ 4 + waterloss

                    l1 = hconv * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2 'only front row is shaded #'s 13 and higher in flag 4 vbcolor constants
                    l2 = hconv * oldT(d, c) + emmform * bolt * (oldT(d, c) + 273) ^ 4 + waterloss
                    q(d, c) = dx(d, c) * (h - l) + dy(d, c) * (l1 - l2) + 0.75 * s(d, c) * deltax(d, c) * deltay(d, c)

                ElseIf d = 9 And c = 3 Or d = 10 And c = 2 Or d = 11 And c = 1 Then 'Soil edge of slab
                    waterloss = calccurewaterheatloss(oldT(d, c))


                    hconv = hconstant * 0.27820808696020616 * ((Ts + oldT(d, c)) / 2 + 17.8) ^ (-0.181) * (Abs(oldT(d, c) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5 'Forced stuff ASHRAE 2005

                    hconv = hconv * sideroughness

                    h = hconv * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot ''L is for new temp, h is for old
                    l = hconv * oldT(d, c) + emmform * bolt * (oldT(d, c) + 273) ^ 4 + waterloss

                    l1 = hconv * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot 'only front row is shaded #'s 13 and higher in flag 4 vbcolor constants
                    l2 = hconv * oldT(d, c) + emmform * bolt * (oldT(d, c) + 273) ^ 4 + waterloss

                    q(d, c) = deltax(d, c) * (h - l) + deltay(d, c) * (l1 - l2) + s(d, c) * deltax(d, c) * deltay(d, c)
                ElseIf d = 9 And c = 9 Or d = 10 And c = 10 Or d = 11 And c = 11 Then
                    waterloss = calccurewaterheatloss(oldT(d, c))


                    hconv = hconstant * 0.27820808696020616 * ((Ts + oldT(d, c)) / 2 + 17.8) ^ (-0.181) * (Abs(oldT(d, c) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5 'Forced stuff ASHRAE 2005

                    hconv = hconv * sideroughness

                    h = hconv * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2 ''L is for new temp, h is for old
                    l = hconv * oldT(d, c) + emmform * bolt * (oldT(d, c) + 273) ^ 4 + waterloss

                    l1 = hconv * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2 'only front row is shaded #'s 13 and higher in flag 4 vbcolor constants
                    l2 = hconv * oldT(d, c) + emmform * bolt * (oldT(d, c) + 273) ^ 4 + waterloss


                    q(d, c) = deltax(d, c) * (h - l) + deltay(d, c) * (l1 - l2) + s(d, c) * deltax(d, c) * deltay(d, c)
                ElseIf d = 9 And c = 4 Or d = 10 And c = 3 Or d = 11 And c = 2 Then
                    waterloss = calccurewaterheatloss(oldT(d, c))


                    hconv = hconstant * 0.27820808696020616 * ((Ts + oldT(d, c)) / 2 + 17.8) ^ (-0.181) * (Abs(oldT(d, c) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5 'Forced stuff ASHRAE 2005

                    hconv = hconv * sideroughness

                    h = hconv * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    l = hconv * oldT(d, c) + emmform * bolt * (oldT(d, c) + 273) ^ 4 + waterloss

                    l1 = hconv * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot                 'only front row is shaded #'s 13 and higher in flag 4 vbcolor constants
                    l2 = hconv * oldT(d, c) + emmform * bolt * (oldT(d, c) + 273) ^ 4 + waterloss

                    q(d, c) = dx(d, c) * (h - l) + dy(d, c) * (l1 - l2) + 0.75 * s(d, c) * deltax(d, c) * deltay(d, c)

                ElseIf d = 9 And c = 8 Or d = 10 And c = 9 Or d = 11 And c = 10 Then

                    waterloss = calccurewaterheatloss(oldT(d, c))


                    hconv = hconstant * 0.27820808696020616 * ((Ts + oldT(d, c)) / 2 + 17.8) ^ (-0.181) * (Abs(oldT(d, c) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5 'Forced stuff ASHRAE 2005

                    hconv = hconv * sideroughness

                    h = hconv * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2
                    l = hconv * oldT(d, c) + emmform * bolt * (oldT(d, c) + 273) ^ 4 + waterloss

                    l1 = hconv * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2 'only front row is shaded #'s 13 and higher in flag 4 vbcolor constants
                    l2 = hconv * oldT(d, c) + emmform * bolt * (oldT(d, c) + 273) ^ 4 + waterloss


                    q(d, c) = dx(d, c) * (h - l) + dy(d, c) * (l1 - l2) + 0.75 * s(d, c) * deltax(d, c) * deltay(d, c)
                ElseIf d = concbottom Then ''and c is between 1 and N

                    ' Bottom-row nodes choose hconstant again here, so the choice made before the
                    ' cases does not apply to them.
                    If Ts > oldT(d, c) And d = 2 Then        ''need (2,2) to correct for whether pipe is hotter or colder than soil
                        hconstant = 20.4
                    Else
                        hconstant = 10.15 ''if pipe is hotter
                    End If
                    ''for the bottom of the pipe, keep Tinfinity at the soil temperature, same as the left spx (don't expose bottom to winter air temps)

                    waterloss = calccurewaterheatloss(oldT(d, c))
                    hconv = hconstant * 0.27820808696020616 * ((Ts + oldT(d, c)) / 2 + 17.8) ^ (-0.181) * (Abs(oldT(d, c) - Ts)) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5 'Forced stuff ASHRAE 2005
                    ' Convection at the bottom is a tenth of the side value.
                    hconv = hconv * sideroughness / 10 ''multiply by 0.1 for the bottom
                    ' Incoming radiation here uses the node's own temperature, with 0.92 in the
                    ' place of airemmisivity, instead of Tsapp.
                    h = hconv * Ts + alphaform * 0.92 * bolt * (oldT(d, c) + 273) ^ 4
                    l = hconv * oldT(d, c) + emmform * bolt * (oldT(d, c) + 273) ^ 4 + waterloss ''no radiation heat flux, and set the increased convection coeffs back to
                    q(d, c) = dx(d, c) * (h - l) + s(d, c) * deltax(d, c) * deltay(d, c)

                Else
                    ' Interior nodes get only generation; conduction enters through a0 and a1 in
                    ' the update.
                    q(d, c) = s(d, c) * deltax(d, c) * deltay(d, c) ''just the heat generation term
                End If

                If ap(d, c) - a0(d, c - 1) - a0(d, c) - a1(d - 1, c) - a1(d, c) <= 0 Then
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Advances one explicit step while the forms are on, updating only rows 2 to M - 1 and columns
    ''' 1 to N - 1.
    ''' </summary>
    Public Sub calctempbeforeblanket2d()
        Dim d As Integer
        Dim c As Integer

        For d = 2 To M - 1
            For c = 1 To N - 1
                ' Explicit step: every neighbour term reads oldT only, so the order in which nodes
                ' are visited does not change the result. With c starting at 1, column 0 of oldT
                ' and a0 is read, so those arrays must be dimensioned from 0.
                newT(d, c) = (oldT(d, c - 1) * a0(d, c - 1) + oldT(d, c + 1) * a0(d, c) + oldT(d - 1, c) * a1(d - 1, c) + oldT(d + 1, c) * a1(d, c) + q(d, c) + (ap(d, c) - a0(d, c - 1) - a0(d, c) - a1(d - 1, c) - a1(d, c)) * oldT(d, c)) / ap1(d, c)
            Next
        Next


        ''left sym at bottom of slab to 1 cell of concrete from right
        ''every other edge not already calculated

        For c = 1 To N - 1
            ' The bottom row is held at its last value. Row 1 and column N are not updated in this
            ' routine either.
            newT(M, c) = oldT(M, c)

        Next


        For d = 1 To M
            For c = 1 To N
                oldT(d, c) = newT(d, c)
            Next
        Next


        ' Only every numtimes-th step is stored, in slot time / numtimes. For example, numtimes 6
        ' and time 12 store slot 2. The equality test relies on numtimes holding a whole number.
        If time / numtimes = Decimal.Truncate(time / numtimes) Then                    'assign times and temperature readings to respective arrays

            For d = 1 To M
                For c = 1 To N
                    T(d, c, time / numtimes) = newT(d, c)
                Next
            Next
        End If
    End Sub

    Public Sub calctempbeforeblanketsteelforms2d()
        Dim d As Integer
        Dim c As Integer
        Dim d1 As Double

        For d = 2 To M
            For c = 1 To N - 1

                ' Rows run down to M here, so row M+1 of oldT is read.
                newT(d, c) = (oldT(d, c - 1) * a0(d, c - 1) + oldT(d, c + 1) * a0(d, c) + oldT(d - 1, c) * a1(d - 1, c) + oldT(d + 1, c) * a1(d, c) + q(d, c) + (ap(d, c) - a0(d, c - 1) - a0(d, c) - a1(d - 1, c) - a1(d, c)) * oldT(d, c)) / ap1(d, c)
            Next
        Next

        ' The pinned values are written after the update, so they replace the computed
        ' temperatures on column N - 1 down to concbottom and across row concbottom.
        If formtoc.frmrectangularfooting.chksubmerged.Checked And formtoc.frmshape.Choice = 2 Then
            ''option one: use a watertemp variable, that is updated each time when a change in the system is noticed
            For d = 2 To concbottom
                newT(d, N - 1) = watertemp ''heat bath boundary condition
            Next
            For c = 1 To N - 1
                newT(concbottom, c) = watertemp ''heat bath boundary condition
            Next
        Else
            '''''''''''''''left side of concrete at bottom row has to be GW Temp
            For c = 1 To N - 1
                newT(M, c) = soiltemp
            Next

        End If


        ' This runs after the block above, so for shape 3 these nodes end at watertemp whatever
        ' the submerged check gave.
        If formtoc.frmshape.Choice = 3 Then '' only way shape 2 works is if it is not submerged at all

            ' Row index of the water level, truncated. For example, y 3, waterdepth 1 and
            ' nodesizey 0.25 give row 8. If it exceeds concbottom the loop runs zero times.
            d1 = Decimal.Truncate((y - waterdepth) / nodesizey) '' this is the depth to the water level

            For d = d1 To concbottom
                newT(d, N - 1) = watertemp 'can be any node (from say right above the benchmark up to the top of the concrete pile's foundation

            Next
            For c = 1 To N - 1
                newT(concbottom, c) = watertemp      ''this is the depth to the water just sitting in the water for winter when concbottom =5
            Next
        End If

        For d = 1 To M
            For c = 1 To N
                oldT(d, c) = newT(d, c)
            Next
        Next


        If time / numtimes = Decimal.Truncate(time / numtimes) Then                    'assign times and temperature readings to respective arrays
            For d = 1 To M
                For c = 1 To N
                    T(d, c, time / numtimes) = newT(d, c)
                Next
            Next
        End If
    End Sub

    Public Sub calctempaftercureblanket2d()
        Dim d As Integer
        Dim c As Integer


        For d = 1 To M
            For c = 1 To N - 1
                ' Rows run from 1 to M here, so rows 0 and M+1 of oldT and a1 are read, and the
                ' arrays must be dimensioned to include them. Column N is never written by this
                ' loop and keeps whatever newT already held.
                newT(d, c) = (oldT(d, c - 1) * a0(d, c - 1) + oldT(d, c + 1) * a0(d, c) + oldT(d - 1, c) * a1(d - 1, c) + oldT(d + 1, c) * a1(d, c) + q(d, c) + (ap(d, c) - a0(d, c - 1) - a0(d, c) - a1(d - 1, c) - a1(d, c)) * oldT(d, c)) / ap1(d, c)
            Next
        Next


        For d = 1 To M
            For c = 1 To N
                oldT(d, c) = newT(d, c)

                ' The bottom row is reset to soiltemp only in oldT, after the copy. The chart
                ' below stores newT, so row M is recorded as computed.
                If d = M Then
                    oldT(d, c) = soiltemp ''this is defined as the groundwatertemp variable set in monthinput form
                End If
            Next
        Next

        If time / numtimes = Decimal.Truncate(time / numtimes) Then                    'assign times and temperature readings to respective arrays
            For d = 1 To M
                For c = 1 To N
                    T(d, c, time / numtimes) = newT(d, c)
                Next
            Next
        End If

    End Sub

    Public Sub calctempafterformremoval2d()
        Dim d As Integer
        Dim c As Integer


        For d = 1 To M
            For c = 1 To N - 1
                newT(d, c) = (oldT(d, c - 1) * a0(d, c - 1) + oldT(d, c + 1) * a0(d, c) + oldT(d - 1, c) * a1(d - 1, c) + oldT(d + 1, c) * a1(d, c) + q(d, c) + (ap(d, c) - a0(d, c - 1) - a0(d, c) - a1(d - 1, c) - a1(d, c)) * oldT(d, c)) / ap1(d, c)
            Next
        Next


        For d = 1 To M
            For c = 1 To N
                oldT(d, c) = newT(d, c)

                If d = M Then
                    oldT(d, c) = soiltemp ''this is defined as the groundwatertemp variable set in monthinput form
                End If
            Next
        Next

        ' After removal, slots are counted from timetoremoval at numtimesform spacing and offset
        ' by timechart, so they follow on from the earlier slots. For example, timetoremoval 120
        ' and numtimes 6 give timechart 20; with numtimesform 3, time 126 stores slot 22.
        If (time - timetoremoval) / numtimesform = Decimal.Truncate((time - timetoremoval) / numtimesform) Then                    'assign times and temperature readings to respective arrays
            For d = 1 To M
                For c = 1 To N
                    T(d, c, timechart + (time - timetoremoval) / numtimesform) = newT(d, c)

                Next
            Next
        End If

    End Sub

    Public Sub assignruntimesforconstructionstages()

        ' Stage lengths are in hours, so totaltime is multiplied by 24. For example, totaltime 7,
        ' timeform 48 and blanketcuretime 6 give stages of 6, 42 and 120 hours. If timeform is at
        ' least the total, the forms stay on for the rest of the run and afterremoval is 0.
        If timeform < totaltime * 24 And specialcure = False Then

            beforeblanket = blanketcuretime
            beforeremoval = timeform - blanketcuretime
            afterremoval = (totaltime * 24) - timeform
            afterblanket = 0

        ElseIf specialcure = True And timeform < totaltime * 24 Then

            beforeblanket = blanketcuretime
            beforeremoval = timeform - blanketcuretime
            afterremoval = (totaltime * 24) - timeform

            afterblanket = 0
        Else

            beforeblanket = blanketcuretime
            beforeremoval = (totaltime * 24) - beforeblanket
            afterremoval = 0
            afterblanket = 0
        End If
    End Sub


    Public Sub backgroundCalculator2D_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' The stages run in this order and share the time counter, so each stage starts where the
        ' previous one stopped and the chart markers stay continuous. Only one of the two blanket
        ' stages runs.
        firstinitialization2d()
        assignruntimesforconstructionstages()
        calcfinitewithforms2d()
        If formtoc.frmconstructioninputs.chkcureonsides.Checked Then
            calcfinitewithblanketonsides()
        Else
            calcfinitewithtopblanketon()
        End If
        calcfiniteafterremovingforms2d()
        blanketon = True
        calcstrength()

        finishcalculations2d()
    End Sub

    Public Sub firstinitialization2d()

        time = 1

        formbeenremoved = False

        blanketon = False
        cureblanketontop = False
        issurfacerough = False
        toproughness = 1.52
        sideroughness = 1.0

        assignconstants2d()       'this sets r,c,rcon,ccon,rsoil,csoil, etc.
        redimarrays2d()           'stays
        constantarrays2d()        'stays
        singlevariables()
        calcenvironmentadjustments2d()
        ' Placed after calcenvironmentadjustments2d so Tinf(0) takes Ts as that call leaves it.
        Tinf(0) = Ts
        initializearrays2d()
        calckandCp2d()
        initializeap12d()

    End Sub

    Public Sub calcfinitewithforms2d()

        steelformsused = True
        formbeenremoved = True

        ' Step count is hours x 3600 / step seconds, truncated; 2 hours at 300 s gives 24 steps. A
        ' zero or negative stage length runs no steps.
        For temp = 1 To Decimal.Truncate(beforeblanket * 3600 / deltatconc)
            calca0noblanket()
            calca1noblanket()
            calcap2d()
            calcteetc2d()
            calcqbeforeblanket()
            calctempbeforeblanket2d()
            time = time + 1
            singlevariables()
            calcenvironmentadjustments2d()
            calckandCp2d()
        Next

    End Sub

    Public Sub calcfinitewithblanketonsides()

        '################# This part of the top of the top node has a blanket on to increase the heat ########################
        '################# loss to increase h on the top on just the concrete for the top and sides higher    ########################

        Dim toproughness As Double

        If formtoc.frmconstructioninputs.chkprecastblackplastic.Checked = True Or formtoc.frmconstructioninputs.chkprecastwhiteplastic.Checked = True Then
            ' Plastic over the beam counts as a smoother surface, with factor 1.0 instead of
            ' 1.52.
            toproughness = 1.0 'this is a smoother than the ground type surface
        Else
            toproughness = 1.52
        End If

        ' time starts at 1 and is raised after each step, so time - 1 is the number of steps
        ' already run.
        timetoblanketontop = time - 1
        timechartblanketontop = (time - 1) / numtimes ''marker on chart to denote when screen was applied
        cureblanketontop = True
        ' The local toproughness shadows the field, so Me. is needed to store the choice.
        Me.toproughness = toproughness '' this is the 1.52 multiplier for natural terrain surfaces w/ obstructions.
        'this is just for the time in the curing process
        'after removal, the slab edge is just exposed air (on all 4 sides, because not much use of back forms at the edge


        For temp = 1 To Decimal.Truncate(beforeremoval * 3600 / deltatconc)


            calca02d()
            calca12d()


            calcap2d()
            calcteetc2d()
            calcqaftercureblanket()
            calctempaftercureblanket2d()
            time = time + 1
            singlevariables()
            calcenvironmentadjustments2d()
            calckandCp2d()
        Next

    End Sub

    Public Sub calcfinitewithtopblanketon()

        '################# This part of the top of the top node has a blanket on to increase the heat ########################
        '################# loss to increase h on the top on just the concrete for the top and sides higher    ########################

        Dim toproughness As Double

        If formtoc.frmconstructioninputs.chkprecastblackplastic.Checked = True Or formtoc.frmconstructioninputs.chkprecastwhiteplastic.Checked = True Then
            toproughness = 1.0 'this is a smoother than the ground type surface
        Else
            toproughness = 1.52
        End If

        timetoblanketontop = time - 1
        timechartblanketontop = (time - 1) / numtimes ''marker on chart to denote when screen was applied
        cureblanketontop = True
        Me.toproughness = toproughness '' this is the 1.52 multiplier for natural terrain surfaces w/ obstructions.
        'this is just for the time in the curing process
        'after removal, the slab edge is just exposed air (on all 4 sides, because not much use of back forms at the edge


        For temp = 1 To Decimal.Truncate(beforeremoval * 3600 / deltatconc)


            calca02d()
            calca12d()


            calcap2d()
            calcteetc2d()
            calcqtopblanket()
            calctempaftercureblanket2d()
            time = time + 1
            singlevariables()
            calcenvironmentadjustments2d()
            calckandCp2d()
        Next


    End Sub

    Public Sub calcfiniteafterremovingforms2d()

        sideroughness = 1.52

        ' From here on, the form-face terms in q use concrete absorptivity.
        alphaform = alphaconc ''these are only different in cases where other surface types are substituted for concrete

        timetoremoval = time - 1
        timechart = (time - 1) / numtimes ''marker on chart to denote when screen was applied

        formbeenremoved = True

        steelformsused = False
        blanketon = False
        issurfacerough = True

        ' The step size changes here. constantarrays2d and initializeap12d are called after the
        ' reassignment so they see the new value, and the loop count below uses it too.
        deltatconc = afterform
        deltatform = afterform

        constantarrays2d()
        initializeap12d()

        If afterremoval <> 0 Then
            For temp = 1 To Decimal.Truncate(afterremoval * 3600 / deltatconc) 'back to seconds

                calca0noblanket()
                calca1noblanket()
                calcap2d()
                calcteetc2d()
                calcqbeforeblanket()
                calctempafterformremoval2d()
                time = time + 1
                singlevariables()
                calcenvironmentadjustments2d()
                calckandCp2d()
            Next
        End If

        timeblanket = time - 1
        ' Chart position in slot units. For example, 120 / 6 + (150 - 120) / 3 = 30 when
        ' timeblanket is 150.
        timechart2 = (timetoremoval / numtimes) + ((timeblanket - timetoremoval) / numtimesform) ''marker on chart to denote when screen was applied

    End Sub

    '######################################################################################################
    Public Sub calcfinitecuremethodwithoutblanket2d()
        alphaform = afterconcabs
        emmform = afterconcemm

        If plasitconsidesafterremoval Then
            sideroughness = 1.0
        Else
            sideroughness = 1.52
        End If

        If afterblanket <> 0 Then

            For temp = 1 To Decimal.Truncate(afterblanket * 3600 / deltatconc) 'back to seconds


                calca02d()
                calca12d()


                calcap2d()
                calcteetc2d()
                calcqbeforeblanket()
                calctempafterformremoval2d()
                time = time + 1
                singlevariables()
                calcenvironmentadjustments2d()
                calckandCp2d()
            Next
        End If


    End Sub

    '######################################################################3
    Public Sub calcstrength()
        If formtoc.frmmechanicalproperties.radnursesaul.Checked Then
            nursesaul()
            ' Strength is computed only when nursesaul leaves both a and b nonzero; otherwise no
            ' strength is computed.
            If Not a = 0 And Not b = 0 Then
                compressivestrength()
            End If
        Else
            equivage()
            ' Strength is computed only when equivage leaves fcult, taus and betas all nonzero.
            If Not fcult = 0 And Not taus = 0 And Not betas = 0 Then
                compressivestrengthequivage()
            End If
        End If
    End Sub

    Public Sub finishcalculations2d()
        ' Called at the end of DoWork, this only sets CancellationPending; RunWorkerCompleted
        ' still follows. It throws if WorkerSupportsCancellation is False.
        backgroundCalculator2D.CancelAsync()

    End Sub

    Public Sub backgroundCalculator2D_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)

        ' This touches form controls, so it relies on running on the UI thread, as
        ' RunWorkerCompleted does when the worker was started from it.
        showcalculations()
        listshowresults2d()
        lblcalculating.Visible = False
        prgcalculating.Visible = False
        formtoc.frminputcheck.stopcalculating = True
    End Sub
End Class
