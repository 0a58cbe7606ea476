Partial Public Class formprecasttypeIV
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stefan-Boltzmann constant in W/(m^2 K^4). Every temperature gets +273 before the fourth
    ''' power, so temperatures are in Celsius.
    ''' </summary>
    Private Const bolt As Double = 5.67E-08
    '
    '


    ''' <summary>
    ''' Fills q for rows 2 to M and columns 1 to N with the blanket off. Each node's surface
    ''' exchange is chosen by its exact (row, column) pair, and the first matching branch wins. Side
    ''' nodes with column 3 or lower use solarshadedornot; the mirrored nodes with column 7 or
    ''' higher use solarshaded2.
    ''' </summary>
    Public Sub calcqbeforeblanket()
        ' Scratch values reused across nodes. Each branch assigns every one of r1, a2, c1 and c2
        ' that it reads before reading it, so no value from the previous node enters this node's
        ' q.
        Dim j, i As Integer
        ' r1 and c1 are gains on the horizontal and vertical face, and a2 and c2 are the matching
        ' losses. Each q is a face length times gain minus loss, so only the differences matter.
        Dim r1, a2, c1, c2, rough As Double
        ' This value replaces the default factor rough for the two plain side-face lists only.
        ' Every other surface branch keeps 10.15 or 20.4.
        Dim intnlsspd As Double = 15.89
        Dim Re, a, b As Double

        ' Row 1 is never written here. Listed nodes reach row 15 and column 10, so any listed node
        ' past M or N is never visited and keeps whatever q it already held.
        For j = 2 To M
            ' Every branch below assigns q(j, i). A call therefore rewrites q for the whole block
            ' of rows 2 to M and columns 1 to N from the current oldT, Ts, Tsapp, wind and solar.
            For i = 1 To N
                ' Default convection factor. Air warmer than a top-row node gives 10.15, every
                ' other case 20.4. Side branches replace it with intnlsspd.
                If Ts > oldT(j, i) And j = 2 Then
                    rough = 10.15
                Else
                    rough = 20.4
                End If

                ' Top-face nodes between the two corners are columns 4 to 8 of row 2. Columns 3
                ' and 9 fall through to the corner branches next.
                If j = 2 And i > 3 And i < 9 Then
                    ' Convection coefficient. It is zero when oldT equals Ts, because the
                    ' temperature-difference term is raised to 0.266. If the mean of Ts and oldT
                    ' falls below -17.8, the base of the -0.181 power goes negative and the result
                    ' is NaN. Example: Ts = 20, oldT = 30, wind = 0, rough = 20.4 gives 20.4 *
                    ' 0.2782 * 42.8^-0.181 (0.507) * 10^0.266 (1.845), about 5.30. A wind of 1
                    ' multiplies that by sqrt(3.8566), about 1.96.
                    Re = rough * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * Math.Abs(oldT(j, i) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ (1 / 2)
                    ' The scaling comes after the formula, so a toproughness of 0 removes
                    ' convection from this face but leaves the sky radiation and solar terms.
                    Re = Re * toproughness
                    ' Gain is convection from air at Ts, plus sky radiation from Tsapp absorbed
                    ' with alphaconc, plus sun absorbed with alphaconc. With Re = 5.30 and Ts =
                    ' 20, the convective part is 106.
                    r1 = Re * Ts + alphaconc * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    ' The loss subtracted from r1 leaves Re * (Ts - oldT) as net convection: 5.30
                    ' * (20 - 30) = -53, so a warmer node loses heat. Emission at oldT = 30 is
                    ' emmconc * 5.67E-08 * 303^4, about emmconc * 478.
                    a2 = Re * oldT(j, i) + emmconc * bolt * (oldT(j, i) + 273) ^ 4
                    ' Net flux is gain (r1) minus loss (a2) across the top face, times the face
                    ' width, plus generation times cell area. A positive q means heat flows into
                    ' the node.
                    q(j, i) = (deltax(j, i)) * (r1 - a2) + s(j, i) * deltax(j, i) * deltay(j, i)
                ElseIf j = 2 And i = 3 Then
                    ' A single Re, scaled by toproughness, serves both the top and the side face
                    ' of this corner. The side lists below scale by sideroughness instead.
                    Re = rough * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * Math.Abs(oldT(j, i) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ (1 / 2)
                    Re = Re * toproughness
                    ' The top face absorbs sky radiation with alphaform but sun with alphaconc.
                    ' The side-face gain c1 uses alphaform for both.
                    r1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    a2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    ' Corner node: it exchanges through the top face (r1 - a2, width deltax) and
                    ' the side face (c1 - c2, height deltay).
                    c1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    ' c2 is the same expression as a2, so the corner's two faces lose heat at the
                    ' same rate per unit length and differ only in what they gain.
                    c2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    q(j, i) = (deltax(j, i)) * (r1 - a2) + deltay(j, i) * (c1 - c2) + s(j, i) * deltax(j, i) * deltay(j, i)
                ElseIf j = 2 And i = 9 Then
                    ' This is the mirror of the column 3 corner about column 6 (3 + 9 = 12).
                    Re = rough * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * Math.Abs(oldT(j, i) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ (1 / 2)
                    Re = Re * toproughness
                    ' Same top-face terms as the opposite corner, but the side face uses
                    ' solarshaded2.
                    r1 = Re * Ts + alphaform * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    a2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    c1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2
                    c2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    q(j, i) = (deltax(j, i)) * (r1 - a2) + deltay(j, i) * (c1 - c2) + s(j, i) * deltax(j, i) * deltay(j, i)
                ElseIf j = 3 And i = 3 Or j = 4 And i = 3 Or j = 7 And i = 5 Or j = 8 And i = 5 Or j = 9 And i = 5 _
                Or j = 13 And i = 2 Or j = 14 And i = 2 Or j = 15 And i = 2 Then
                    ' Left vertical faces: (3,3), (4,3), (7,5), (8,5), (9,5), (13,2), (14,2),
                    ' (15,2). Overwriting rough here does not carry to the next node, because the
                    ' default is recomputed at the top of each pass.
                    rough = intnlsspd
                    Re = rough * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * Math.Abs(oldT(j, i) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ (1 / 2)
                    ' Vertical faces scale by sideroughness, not toproughness, so the two factors
                    ' tune top and side convection separately.
                    Re = Re * sideroughness
                    ' Side faces see both sky and ground, so the two emissivities are summed
                    ' against the same radiant temperature.
                    c1 = Re * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    ' Loss uses emmform alone while gain sums two emissivities. With Tsapp equal
                    ' to oldT, the radiative balance is zero only when alphaform * (airemmisivity
                    ' + groundemmisivity) equals emmform.
                    c2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    ' Only the vertical face counts, with deltay as its length. These nodes have
                    ' no horizontal-face term.
                    q(j, i) = (deltay(j, i)) * (c1 - c2) + s(j, i) * deltax(j, i) * deltay(j, i)
                ElseIf j = 3 And i = 9 Or j = 4 And i = 9 Or j = 7 And i = 7 Or j = 8 And i = 7 Or j = 9 And i = 7 _
                Or j = 13 And i = 10 Or j = 14 And i = 10 Or j = 15 And i = 10 Then
                    ' This mirrors the previous list about column 6: 3 + 9, 5 + 7 and 2 + 10 all
                    ' give 12. Rows match one for one.
                    rough = intnlsspd
                    Re = rough * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * Math.Abs(oldT(j, i) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ (1 / 2)
                    Re = Re * sideroughness
                    ' The only difference from the left list is solarshaded2 in place of
                    ' solarshadedornot.
                    c1 = Re * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2
                    c2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    q(j, i) = (deltay(j, i)) * (c1 - c2) + s(j, i) * deltax(j, i) * deltay(j, i)
                ElseIf j = 5 And i = 3 Or j = 6 And i = 4 Then
                    ' Here rough keeps the default set at the top of the loop, not intnlsspd.
                    Re = rough * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * Math.Abs(oldT(j, i) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ (1 / 2)
                    ' The coefficient uses sideroughness even though this node also has a
                    ' horizontal-face term. Both faces share this one Re.
                    Re = Re * sideroughness
                    ' This horizontal face gains sky radiation but no sun. The top nodes of row 2
                    ' add alphaconc * solar.
                    r1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4
                    a2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    ' The vertical face takes the left shading factor on its sun.
                    c1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    c2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    ' These step nodes use the full deltax and deltay as face lengths and count
                    ' the full generation.
                    q(j, i) = (deltax(j, i)) * (r1 - a2) + deltay(j, i) * (c1 - c2) + s(j, i) * deltax(j, i) * deltay(j, i)
                ElseIf j = 5 And i = 9 Or j = 6 And i = 8 Then
                    ' Mirror of (5,3) and (6,4): 3 + 9 = 12 and 4 + 8 = 12.
                    Re = rough * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * Math.Abs(oldT(j, i) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ (1 / 2)
                    Re = Re * sideroughness
                    r1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4
                    a2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    ' The vertical face takes solarshaded2.
                    c1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2
                    c2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    q(j, i) = (deltax(j, i)) * (r1 - a2) + deltay(j, i) * (c1 - c2) + s(j, i) * deltax(j, i) * deltay(j, i)
                ElseIf j = 5 And i = 4 Or j = 6 And i = 5 Then
                    ' (5,4) and (6,5) sit one column right of the step nodes (5,3) and (6,4).
                    ' Their gains match those nodes, and rough keeps the loop default.
                    Re = rough * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * Math.Abs(oldT(j, i) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ (1 / 2)
                    Re = Re * sideroughness
                    r1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4
                    a2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    c1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    c2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    ' These nodes count three quarters of the cell's generation. Their exposed
                    ' faces use dx and dy in place of deltax and deltay.
                    q(j, i) = (dx(j, i)) * (r1 - a2) + dy(j, i) * (c1 - c2) + 0.75 * s(j, i) * deltax(j, i) * deltay(j, i)
                ElseIf j = 5 And i = 8 Or j = 6 And i = 7 Then
                    ' Mirror of (5,4) and (6,5): 4 + 8 = 12 and 5 + 7 = 12.
                    Re = rough * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * Math.Abs(oldT(j, i) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ (1 / 2)
                    Re = Re * sideroughness
                    r1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4
                    a2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    c1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2
                    c2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    q(j, i) = (dx(j, i)) * (r1 - a2) + dy(j, i) * (c1 - c2) + 0.75 * s(j, i) * deltax(j, i) * deltay(j, i)
                ElseIf j = 10 And i = 4 Or j = 11 And i = 3 Or j = 12 And i = 2 Then
                    ' (10,4), (11,3) and (12,2) move one column left per row down. Each node has a
                    ' horizontal and a vertical face.
                    Re = rough * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * Math.Abs(oldT(j, i) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ (1 / 2)
                    Re = Re * sideroughness
                    ' Both faces of these nodes take the side-scaled sun, not just the vertical
                    ' one.
                    r1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    a2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    c1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    c2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    ' These nodes count the full generation with deltax and deltay. The inner set
                    ' one column right uses dx, dy and 0.75.
                    q(j, i) = (deltax(j, i)) * (r1 - a2) + deltay(j, i) * (c1 - c2) + s(j, i) * deltax(j, i) * deltay(j, i)
                ElseIf j = 10 And i = 8 Or j = 11 And i = 9 Or j = 12 And i = 10 Then
                    ' Mirror of the previous set about column 6, with solarshaded2 on both faces.
                    Re = rough * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * Math.Abs(oldT(j, i) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ (1 / 2)
                    Re = Re * sideroughness
                    r1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2
                    a2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    c1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2
                    c2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    q(j, i) = (deltax(j, i)) * (r1 - a2) + deltay(j, i) * (c1 - c2) + s(j, i) * deltax(j, i) * deltay(j, i)
                ElseIf j = 10 And i = 5 Or j = 11 And i = 4 Or j = 12 And i = 3 Then
                    ' Each node is one column inward of the list above: (10,5) next to (10,4),
                    ' (11,4) next to (11,3), and (12,3) next to (12,2).
                    Re = rough * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * Math.Abs(oldT(j, i) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ (1 / 2)
                    Re = Re * sideroughness
                    r1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    a2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    c1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    c2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    ' Example: s = 1000 with deltax = deltay = 0.1 gives 0.75 * 1000 * 0.01 = 7.5
                    ' of generation, where a full node would get 10.
                    q(j, i) = (dx(j, i)) * (r1 - a2) + dy(j, i) * (c1 - c2) + 0.75 * s(j, i) * deltax(j, i) * deltay(j, i)
                ElseIf j = 10 And i = 7 Or j = 11 And i = 8 Or j = 12 And i = 9 Then
                    ' Mirror of the previous set: 5 + 7, 4 + 8 and 3 + 9 all give 12.
                    Re = rough * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * Math.Abs(oldT(j, i) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ (1 / 2)
                    Re = Re * sideroughness
                    r1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2
                    a2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    c1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2
                    c2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    q(j, i) = (dx(j, i)) * (r1 - a2) + dy(j, i) * (c1 - c2) + 0.75 * s(j, i) * deltax(j, i) * deltay(j, i)
                ElseIf j = concbottom Then
                    ' This swaps the two factors used by the default choice above. It is
                    ' overridden for this branch only.
                    If Ts > oldT(j, i) And j = 2 Then
                        rough = 20.4
                    Else
                        rough = 10.15
                    End If
                    ' The j = 2 test inside this branch can pick 20.4 only when concbottom is 2
                    ' and the air is warmer. Even then, row 2 columns 3 to 9 never get here,
                    ' because earlier branches claim them.
                    Re = rough * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * Math.Abs(oldT(j, i) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ (1 / 2)
                    ' The bottom face uses a tenth of the side-face scaling.
                    Re = Re * sideroughness / 10
                    ' This face's incoming radiation uses a fixed 0.92 and the node's own
                    ' temperature rather than Tsapp.
                    r1 = Re * Ts + alphaform * 0.92 * bolt * (oldT(j, i) + 273) ^ 4
                    ' Radiation nets to (0.92 * alphaform - emmform) * bolt * (oldT + 273)^4,
                    ' which cancels when emmform equals 0.92 * alphaform. Convection nets to Re *
                    ' (Ts - oldT).
                    a2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    ' The face length is dx(j, i), and there is no side term. Bottom nodes that
                    ' also appear in an earlier list never reach this branch.
                    q(j, i) = (dx(j, i)) * (r1 - a2) + s(j, i) * deltax(j, i) * deltay(j, i)
                Else
                    ' Interior nodes and any node not listed above get only their own heat of
                    ' hydration.
                    q(j, i) = s(j, i) * deltax(j, i) * deltay(j, i)
                End If

                ' Reads column i - 1 and row j - 1. At i = 1 and j = 2 the coefficient arrays must
                ' therefore hold column 0 and row 1.
                a = ap(j, i) - a0(j, i - 1) - a0(j, i) - a1(j - 1, i)
                b = a - a1(j, i)
                If b <= 0 Then

                End If
            Next
        Next

    End Sub
    ''' <summary>
    ''' Same node map and formulas as calcqbeforeblanket, with the blanket on top. Row 2 columns 3
    ''' and 9 move into the side-face lists. Row 2 columns 4 to 8 match no surface branch, so they
    ''' get only generation unless concbottom equals 2.
    ''' </summary>
    Public Sub calcqtopblanket()
        ' The local names match calcqbeforeblanket. Each branch again assigns what it reads before
        ' reading it.
        Dim j, i As Integer
        Dim r1, a2, a, b, Re, rough As Double
        Dim c1, c2 As Double
        ' This method keeps its own copy of the side-face factor, so changing it in one method
        ' leaves the other unchanged.
        Dim intnlsspd As Double = 15.89


        ' q is written over the same rows and columns as calcqbeforeblanket. Whichever of the two
        ' methods ran last decides the q the caller sees.
        For j = 2 To M
            For i = 1 To N
                ' Same default factor rule as before the blanket.
                If Ts > oldT(j, i) And j = 2 Then
                    rough = 10.15
                Else
                    rough = 20.4
                End If
                ' This branch is keyed to row 1 and uses the same terms as the pre-blanket
                ' top-face nodes: toproughness, alphaconc and emmconc.
                If j = 1 And i > 3 And i < 9 Then
                    Re = rough * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * Math.Abs(oldT(j, i) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ (1 / 2)
                    Re = Re * toproughness
                    r1 = Re * Ts + alphaconc * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    a2 = Re * oldT(j, i) + emmconc * bolt * (oldT(j, i) + 273) ^ 4
                    q(j, i) = (deltax(j, i)) * (r1 - a2) + s(j, i) * deltax(j, i) * deltay(j, i)

                ElseIf j = 1 And i = 3 Then
                    ' Row 1 column 3 uses the pre-blanket corner terms: top face with alphaconc
                    ' sun, side face with solarshadedornot.
                    Re = rough * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * Math.Abs(oldT(j, i) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ (1 / 2)
                    Re = Re * toproughness
                    r1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    a2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    c1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    c2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    q(j, i) = (deltax(j, i)) * (r1 - a2) + deltay(j, i) * (c1 - c2) + s(j, i) * deltax(j, i) * deltay(j, i)
                ElseIf j = 1 And i = 9 Then
                    ' Row 1 column 9 mirrors it with solarshaded2 on the side face.
                    Re = rough * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * Math.Abs(oldT(j, i) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ (1 / 2)
                    Re = Re * toproughness
                    r1 = Re * Ts + alphaform * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    a2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    c1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2
                    c2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    q(j, i) = (deltax(j, i)) * (r1 - a2) + deltay(j, i) * (c1 - c2) + s(j, i) * deltax(j, i) * deltay(j, i)
                ElseIf j = 2 And i = 3 Or j = 3 And i = 3 Or j = 4 And i = 3 Or j = 7 And i = 5 Or j = 8 And i = 5 _
                Or j = 9 And i = 5 Or j = 13 And i = 2 Or j = 14 And i = 2 Or j = 15 And i = 2 Then
                    ' (2,3) now heads this list, so under the blanket that corner loses its
                    ' top-face exchange. It keeps only the side face, with intnlsspd and ground
                    ' emissivity added.
                    rough = intnlsspd
                    Re = rough * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * Math.Abs(oldT(j, i) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ (1 / 2)
                    Re = Re * sideroughness
                    c1 = Re * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    c2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    q(j, i) = (deltay(j, i)) * (c1 - c2) + s(j, i) * deltax(j, i) * deltay(j, i)
                ElseIf j = 2 And i = 9 Or j = 3 And i = 9 Or j = 4 And i = 9 Or j = 7 And i = 7 Or j = 8 And i = 7 _
                 Or j = 9 And i = 7 Or j = 13 And i = 10 Or j = 14 And i = 10 Or j = 15 And i = 10 Then
                    ' (2,9) joins the mirrored list in the same way, with solarshaded2.
                    rough = intnlsspd
                    Re = rough * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * Math.Abs(oldT(j, i) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ (1 / 2)
                    Re = Re * sideroughness
                    c1 = Re * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2
                    c2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    q(j, i) = (deltay(j, i)) * (c1 - c2) + s(j, i) * deltax(j, i) * deltay(j, i)
                ElseIf j = 5 And i = 3 Or j = 6 And i = 4 Then
                    ' From here to the concbottom branch, every node list and formula matches
                    ' calcqbeforeblanket. Editing one method without the other makes the blanket
                    ' switch change more than the top face.
                    Re = rough * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * Math.Abs(oldT(j, i) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ (1 / 2)
                    Re = Re * sideroughness
                    r1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4
                    a2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    c1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    c2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    q(j, i) = (deltax(j, i)) * (r1 - a2) + deltay(j, i) * (c1 - c2) + s(j, i) * deltax(j, i) * deltay(j, i)
                ElseIf j = 5 And i = 9 Or j = 6 And i = 8 Then
                    Re = rough * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * Math.Abs(oldT(j, i) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ (1 / 2)
                    Re = Re * sideroughness
                    r1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4
                    a2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    c1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2
                    c2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    q(j, i) = (deltax(j, i)) * (r1 - a2) + deltay(j, i) * (c1 - c2) + s(j, i) * deltax(j, i) * deltay(j, i)
                ElseIf j = 5 And i = 4 Or j = 6 And i = 5 Then
                    ' Same 0.75 generation and dx, dy face lengths as the pre-blanket inner step
                    ' nodes.
                    Re = rough * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * Math.Abs(oldT(j, i) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ (1 / 2)
                    Re = Re * sideroughness
                    r1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4
                    a2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    c1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    c2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    q(j, i) = (dx(j, i)) * (r1 - a2) + dy(j, i) * (c1 - c2) + 0.75 * s(j, i) * deltax(j, i) * deltay(j, i)
                ElseIf j = 5 And i = 8 Or j = 6 And i = 7 Then
                    Re = rough * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * Math.Abs(oldT(j, i) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ (1 / 2)
                    Re = Re * sideroughness
                    r1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4
                    a2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    c1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2
                    c2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    q(j, i) = (dx(j, i)) * (r1 - a2) + dy(j, i) * (c1 - c2) + 0.75 * s(j, i) * deltax(j, i) * deltay(j, i)
                ElseIf j = 10 And i = 4 Or j = 11 And i = 3 Or j = 12 And i = 2 Then
                    ' Sloping-face nodes take the side-scaled sun on both faces, as before the
                    ' blanket.
                    Re = rough * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * Math.Abs(oldT(j, i) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ (1 / 2)
                    Re = Re * sideroughness
                    r1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    a2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    c1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    c2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    q(j, i) = (deltax(j, i)) * (r1 - a2) + deltay(j, i) * (c1 - c2) + s(j, i) * deltax(j, i) * deltay(j, i)
                ElseIf j = 10 And i = 8 Or j = 11 And i = 9 Or j = 12 And i = 10 Then
                    Re = rough * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * Math.Abs(oldT(j, i) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ (1 / 2)
                    Re = Re * sideroughness
                    r1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2
                    a2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    c1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2
                    c2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    q(j, i) = (deltax(j, i)) * (r1 - a2) + deltay(j, i) * (c1 - c2) + s(j, i) * deltax(j, i) * deltay(j, i)
                ElseIf j = 10 And i = 5 Or j = 11 And i = 4 Or j = 12 And i = 3 Then
                    ' The inner diagonal nodes again count 0.75 of their generation.
                    Re = rough * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * Math.Abs(oldT(j, i) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ (1 / 2)
                    Re = Re * sideroughness
                    r1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    a2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    c1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    c2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    q(j, i) = (dx(j, i)) * (r1 - a2) + dy(j, i) * (c1 - c2) + 0.75 * s(j, i) * deltax(j, i) * deltay(j, i)
                ElseIf j = 10 And i = 7 Or j = 11 And i = 8 Or j = 12 And i = 9 Then
                    Re = rough * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * Math.Abs(oldT(j, i) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ (1 / 2)
                    Re = Re * sideroughness
                    r1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2
                    a2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    c1 = Re * Ts + alphaform * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshaded2
                    c2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    q(j, i) = (dx(j, i)) * (r1 - a2) + dy(j, i) * (c1 - c2) + 0.75 * s(j, i) * deltax(j, i) * deltay(j, i)
                ElseIf j = concbottom Then
                    ' With concbottom = 2, row 2 columns 4 to 8 also land here, since no earlier
                    ' branch claims them under the blanket. When the air is warmer they get the
                    ' 20.4 factor.
                    If Ts > oldT(j, i) And j = 2 Then
                        rough = 20.4
                    Else
                        rough = 10.15
                    End If
                    Re = rough * 0.27820808696020616 * ((Ts + oldT(j, i)) / 2 + 17.8) ^ (-0.181) * Math.Abs(oldT(j, i) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ (1 / 2)
                    ' The bottom face uses a tenth of the side-face scaling. With sideroughness =
                    ' 1 it is a tenth of the unscaled coefficient.
                    Re = Re * sideroughness / 10
                    ' Incoming radiation again uses 0.92 and the node's own temperature, so the
                    ' radiative net depends only on oldT.
                    r1 = Re * Ts + alphaform * 0.92 * bolt * (oldT(j, i) + 273) ^ 4
                    a2 = Re * oldT(j, i) + emmform * bolt * (oldT(j, i) + 273) ^ 4
                    q(j, i) = (dx(j, i)) * (r1 - a2) + s(j, i) * deltax(j, i) * deltay(j, i)
                Else
                    ' Generation only. Example: s = 1000 with deltax = deltay = 0.1 gives q = 10.
                    q(j, i) = s(j, i) * deltax(j, i) * deltay(j, i)
                End If

                ' Same neighbour reads as before the blanket, including column i - 1 and row j -
                ' 1.
                a = ap(j, i) - a0(j, i - 1) - a0(j, i) - a1(j - 1, i)
                b = a - a1(j, i)
                If b <= 0 Then

                End If
            Next
        Next

    End Sub
End Class
