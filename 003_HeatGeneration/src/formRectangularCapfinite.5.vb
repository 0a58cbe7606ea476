' Computes per-node heat terms q for a rectangular grid of temperatures, then advances the grid
' one explicit time step. Each calcq routine handles one surface condition (blanket on, forms off
' with blanket, forms off without top blanket). It picks a case per node from its row and column.
' Boundary nodes get convection plus radiation and solar exchange, and nodes inside the concrete
' get generation s. The calctemp routines read q together with oldT, a0, a1, ap and ap1 to build
' newT, copy it back into oldT and store periodic snapshots in T. So q must be filled from the
' current oldT before a calctemp routine runs.
Option Strict Off
Option Explicit On
Partial Public Class formRectangularCapfinite
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Multiplies (T + 273) ^ 4 in every radiation term, so temperatures throughout are in degrees
    ''' Celsius and converted to kelvin only inside the fourth power.
    ''' </summary>
    Const bolt As Double = 5.67E-08

    ''' <summary>
    ''' Fills q while the blanket is on, sweeping rows 1..lastrow and columns 1..lastcol. It also
    ''' raises a message box at any node whose explicit update coefficient is not positive.
    ''' </summary>
    Sub calcqafterblanket()
        Dim i, j, lastcol, lastrow As Integer
        Dim side, ag, bott, ag2, rough As Double
        ' With the width form not modelled, column N is left out and column N-1 is treated as the
        ' exposed side face.
        If usewidthform = False Then
            lastcol = N - 1
        Else : lastcol = N
        End If
        ' Likewise, row M is only swept when the bottom form is part of the grid; otherwise row
        ' M-1 is the bottom face.
        If usebottomform = False Then
            lastrow = M - 1
        Else : lastrow = M
        End If
        For i = 1 To lastrow
            For j = 1 To lastcol
                hbottom = 3.727 * rough * ((0.9 * (oldT(i, j) + Ts) + 32) ^ -0.181) * (Math.Abs(oldT(i, j) - Ts) ^ 0.266) * (1 + 2.857 * wind) ^ 0.5
                ' Top face, except its right-hand corner. Incoming heat (air convection, absorbed
                ' sky radiation and solar) minus outgoing heat (convection at node temperature and
                ' emitted radiation) is scaled by the face width deltax. Generation over the cell
                ' area is added.
                If (i = 1 And j < lastcol) Then
                    ' Roughness factor depends on heat flow direction: with Ts = 20 and oldT = 30
                    ' the node is warmer, so rough = 20.4. With Ts = 30 it is 10.15. The bottom
                    ' face uses the mirrored choice.
                    If Ts > oldT(i, j) Then
                        rough = 10.15
                    Else : rough = 20.4
                    End If
                    ' The coefficient is zero when oldT equals Ts, because the absolute difference
                    ' is raised to 0.266. The mean of Ts and oldT must stay above -17.8, or the
                    ' negative fractional power yields NaN or infinity.
                    htop = toproughness * rough * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ -0.181) * (Math.Abs(oldT(i, j) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5
                    side = htop * Ts + topblanketabs * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    ag = htop * oldT(i, j) + topblanketemm * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltax(i, j) * (side - ag) + s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf (i = 1 And j = lastcol) Then
                    If Ts > oldT(i, j) Then
                        rough = 10.15
                    Else : rough = 20.4
                    End If
                    htop = toproughness * rough * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ -0.181) * (Math.Abs(oldT(i, j) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5
                    ' The side face uses a fixed factor regardless of whether air or node is
                    ' warmer.
                    rough = 15.89
                    hside = sideroughness * rough * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ -0.181) * (Math.Abs(oldT(i, j) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5
                    side = htop * Ts + topblanketabs * airemmisivity * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    ag = htop * oldT(i, j) + topblanketemm * bolt * (oldT(i, j) + 273) ^ 4
                    ' Side face takes sky plus ground radiation, both weighted by the form
                    ' absorptance, and solar scaled by formsolarcalwidth.
                    bott = hside * Ts + alphasideform * (airemmisivity + groundemmissivityside) * bolt * (Tsapp + 273) ^ 4 + alphasideform * solar * formsolarcalwidth
                    ag2 = hside * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltax(i, j) * (side - ag) + deltay(i, j) * (bott - ag2)
                ElseIf (i > 1 And j = lastcol And i < lastrow) Then
                    rough = 15.89
                    hside = sideroughness * rough * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ -0.181) * (Math.Abs(oldT(i, j) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5
                    bott = hside * Ts + alphasideform * (airemmisivity + groundemmissivityside) * bolt * (Tsapp + 273) ^ 4 + alphasideform * solar * formsolarcalwidth
                    ag2 = hside * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltay(i, j) * (bott - ag2)
                    ' Generation is added only when the node lies inside the concrete. With
                    ' usewidthform on, lastcol = N, so j = N fails j < N and that side node gets
                    ' the surface flux alone.
                    If i < M And j < N Then q(i, j) = q(i, j) + s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf (i = lastrow And j < lastcol) Then
                    ' Bottom face: the roughness choice is reversed from the top face, and no
                    ' solar term enters the incoming flux.
                    If Ts > oldT(i, j) Then
                        rough = 20.4
                    Else : rough = 10.15
                    End If
                    hbottom = bottomroughness * rough * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ -0.181) * (Math.Abs(oldT(i, j) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5
                    bott = hbottom * Ts + alphabottomform * (airemmisivity + groundemmissivitybottom) * bolt * (Tsapp + 273) ^ 4
                    ag2 = hbottom * oldT(i, j) + emmbottomform * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltax(i, j) * (bott - ag2)
                    If i < M And j < N Then q(i, j) = q(i, j) + s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf (i = lastrow And j = lastcol) Then
                    If Ts > oldT(i, j) Then
                        rough = 20.4
                    Else : rough = 10.15
                    End If
                    hbottom = bottomroughness * rough * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ -0.181) * (Math.Abs(oldT(i, j) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5
                    rough = 15.89
                    hside = sideroughness * rough * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ -0.181) * (Math.Abs(oldT(i, j) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5
                    side = hbottom * Ts + alphabottomform * (airemmisivity + groundemmissivitybottom) * bolt * (Tsapp + 273) ^ 4
                    ag = hbottom * oldT(i, j) + emmbottomform * bolt * (oldT(i, j) + 273) ^ 4
                    bott = hside * Ts + alphasideform * (airemmisivity + groundemmissivityside) * bolt * (Tsapp + 273) ^ 4 + alphasideform * solar * formsolarcalwidth
                    ag2 = hside * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4
                    q(i, j) = deltax(i, j) * (side - ag) + deltay(i, j) * (bott - ag2)
                    If i < M And j < N Then q(i, j) = q(i, j) + s(i, j) * deltax(i, j) * deltay(i, j)
                ElseIf (i > 1 And i < M And j < N) Then
                    q(i, j) = s(i, j) * deltax(i, j) * deltay(i, j)
                End If
                ' The same expression multiplies oldT(i,j) in the temperature update. If it is
                ' zero or negative, the explicit step no longer keeps the node's own weight
                ' positive. It reads a0(i,0) and a1(0,j), so those arrays must start at index 0.
                If ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j) <= 0 Then 'check for temperature stability problems
                    MsgBox("You have a stability problem in node " & i & ", " & j)
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Surface heat after the forms come off, with a top blanket. The non-precast branch sets htop,
    ''' hside and hbottom at each node as calcqafterformremovalnoblanketontop does. The precast
    ''' branch sets htop and hbottom but still reuses hside.
    ''' </summary>
    Sub calcqafterformremoval()
        Dim i, j As Integer
        Dim side, ag, side2 As Double
        Dim ag2 As Double
        Dim roughbottom, roughtop As Double
        ' The bottom material chosen on the construction input form decides both the grid range
        ' and the coefficient formulas.
        If formtoc.frmconstructioninputs.cbocapbottom.Text <> "Precast Concrete" Then
            For i = 1 To M - 1
                For j = 1 To N - 1
                    ' Both roughness factors are set for every node from the same comparison. Top
                    ' and bottom are mirrored, so a node warmer than the air gets 20.4 on top and
                    ' 10.15 on the bottom.
                    If Ts > oldT(i, j) Then roughtop = 10.15 Else roughtop = 20.4
                    If Ts > oldT(i, j) Then roughbottom = 20.4 Else roughbottom = 10.15
                    htop = toproughness * roughtop * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ -0.181) * (Math.Abs(oldT(i, j) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5
                    hside = sideroughness * 15.89 * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ -0.181) * (Math.Abs(oldT(i, j) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5
                    hbottom = bottomroughness * roughbottom * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ -0.181) * (Math.Abs(oldT(i, j) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5
                    ' Top row under the blanket uses blanket absorptance for sky radiation and
                    ' solar and blanket emissivity for emission, with no air emissivity factor.
                    If (i = 1 And j < N - 1) Then
                        side = htop * Ts + topblanketabs * bolt * (Tsapp + 273) ^ 4 + topblanketabs * solar
                        ag = htop * oldT(i, j) + topblanketemm * bolt * (oldT(i, j) + 273) ^ 4
                        q(i, j) = deltax(i, j) * (side - ag) + s(i, j) * deltax(i, j) * deltay(i, j)
                    ElseIf (i = 1 And j = N - 1) Then 'top corner node
                        side = htop * Ts + alphaconc * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                        ag = htop * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                        side2 = hside * Ts + alphaconc * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                        ag2 = hside * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                        q(i, j) = deltax(i, j) * (side - ag) + deltay(i, j) * (side2 - ag2)

                    ElseIf (i > 1 And j = N - 1 And i < M) Then 'middle right side node
                        side2 = hside * Ts + alphaconc * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                        ag2 = hside * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                        q(i, j) = deltay(i, j) * (side2 - ag2) + s(i, j) * deltax(i, j) * deltay(i, j)

                    ElseIf (i = M - 1) Then 'bottom node
                        side2 = hbottom * Ts + alphasideform * bolt * (Tsapp + 273) ^ 4 + alphabottomform * solar
                        ag2 = hbottom * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                        q(i, j) = deltax(i, j) * (side2 - ag2) + s(i, j) * deltax(i, j) * deltay(i, j)
                    ElseIf (i > 1 And i < M - 1 And j < N - 1) Then 'all the center nodes
                        q(i, j) = s(i, j) * deltax(i, j) * deltay(i, j)
                    End If
                    If ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j) <= 0 Then 'check for temperature stability problems
                        MsgBox("You have a stability problem in node " & i & ", " & j)
                    End If
                Next
            Next
        Else


            ' Precast case sweeps down to row M, so the bottom face is row M rather than M-1.
            For i = 1 To M
                For j = 1 To N - 1
                    ' roughtop is 0.89 only on row 1 when the air is warmer; every other node,
                    ' including any row below 1, gets 1.79. This formula has no toproughness
                    ' multiplier.
                    If (Ts > oldT(i, j) And i = 1) Then roughtop = 0.89 Else roughtop = 1.79
                    ' The factor 0.9 * (oldT + Ts) + 32 equals 1.8 times the mean temperature plus
                    ' 32, so this coefficient uses the mean in Fahrenheit. The same
                    ' zero-difference and sign limits as the other formula apply.
                    htop = 3.727 * roughtop * ((0.9 * (oldT(i, j) + Ts) + 32) ^ -0.181) * (Math.Abs(oldT(i, j) - Ts) ^ 0.266) * (1 + 2.857 * wind) ^ 0.5

                    ' roughbottom is 1.79 only on row M when the air is warmer, otherwise 0.89.
                    If (Ts > oldT(i, j) And i = M) Then roughbottom = 1.79 Else roughbottom = 0.89
                    hbottom = 3.727 * roughbottom * ((0.9 * (oldT(i, j) + Ts) + 32) ^ -0.181) * (Math.Abs(oldT(i, j) - Ts) ^ 0.266) * (1 + 2.857 * wind) ^ 0.5

                    If (i = 1 And j < N - 1) Then
                        side = htop * Ts + topblanketabs * bolt * (Tsapp + 273) ^ 4 + topblanketabs * solar
                        ag = htop * oldT(i, j) + topblanketemm * bolt * (oldT(i, j) + 273) ^ 4
                        ' Unlike the non-precast branch, the precast top row gets surface exchange
                        ' without a generation term.
                        q(i, j) = deltax(i, j) * (side - ag)


                    ElseIf (i = 1 And j = N - 1) Then 'top corner node
                        side = htop * Ts + alphaconc * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                        ag = htop * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4

                        side2 = hside * Ts + alphaconc * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                        ag2 = hside * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4

                        q(i, j) = deltax(i, j) * (side - ag) + deltay(i, j) * (side2 - ag2)

                    ElseIf (i > 1 And j = N - 1 And i < M) Then 'middle right side node
                        side2 = hside * Ts + alphaconc * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                        ag2 = hside * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                        q(i, j) = deltay(i, j) * (side2 - ag2) + s(i, j) * deltax(i, j) * deltay(i, j)

                    ElseIf (i = M) Then 'bottom node
                        side2 = hbottom * Ts + alphasideform * bolt * (Tsapp + 273) ^ 4 + alphabottomform * solar
                        ag2 = hbottom * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                        q(i, j) = deltax(i, j) * (side2 - ag2)

                    ElseIf (i > 1 And i < M And j < N - 1) Then 'all the center nodes
                        q(i, j) = s(i, j) * deltax(i, j) * deltay(i, j)
                    End If
                    ' At i = M this reads a1(M,j), so a1 must extend to row M.
                    If ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j) <= 0 Then 'check for temperature stability problems
                        MsgBox("You have a stability problem in node " & i & ", " & j)
                    End If
                Next
            Next
        End If
    End Sub


    ''' <summary>
    ''' Fills q after the forms come off with no blanket on top. Row 1 is skipped, so row 2 acts as
    ''' the exposed top surface and row 1's q is left as previously set. All faces use bare concrete
    ''' absorptance and emissivity.
    ''' </summary>
    Sub calcqafterformremovalnoblanketontop()
        Dim i, j As Integer
        Dim side, ag, side2, ag2 As Double
        Dim roughtop, roughbottom, roughside As Double
        If formtoc.frmconstructioninputs.cbocapbottom.Text <> "Precast Concrete" Then

            ' Non-precast case stops at row M-1, which serves as the bottom surface.
            For i = 2 To M - 1
                For j = 1 To N - 1
                    ' Every boundary and corner branch in this routine adds generation, except the
                    ' precast bottom row and bottom-right corner further down.
                    If (i = 2 And j < N - 1) Then
                        If Ts > oldT(i, j) Then
                            roughtop = 10.15
                        Else : roughtop = 20.4
                        End If
                        htop = toproughness * roughtop * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ -0.181) * (Math.Abs(oldT(i, j) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5
                        side = htop * Ts + alphaconc * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                        ag = htop * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                        q(i, j) = deltax(i, j) * (side - ag) + s(i, j) * deltax(i, j) * deltay(i, j)

                    ElseIf (i = 2 And j = N - 1) Then 'top corner node
                        If Ts > oldT(i, j) Then
                            roughtop = 10.15
                        Else : roughtop = 20.4
                        End If
                        htop = toproughness * roughtop * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ -0.181) * (Math.Abs(oldT(i, j) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5
                        roughside = 15.89
                        hside = sideroughness * roughside * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ -0.181) * (Math.Abs(oldT(i, j) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5
                        side = htop * Ts + alphaconc * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                        ag = htop * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                        ' Side face takes air plus ground radiation and solar scaled by
                        ' formsolarcalwidth, all through concrete absorptance.
                        side2 = hside * Ts + alphaconc * (airemmisivity + groundemmissivityside) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar * formsolarcalwidth
                        ag2 = hside * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4

                        q(i, j) = deltax(i, j) * (side - ag) + deltay(i, j) * (side2 - ag2) + s(i, j) * deltax(i, j) * deltay(i, j)

                    ElseIf (i > 2 And j = N - 1 And i < M - 1) Then 'middle right side node
                        roughside = 15.89
                        hside = sideroughness * roughside * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ -0.181) * (Math.Abs(oldT(i, j) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5
                        side2 = hside * Ts + alphaconc * (airemmisivity + groundemmissivityside) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar * formsolarcalwidth
                        ag2 = hside * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                        q(i, j) = deltay(i, j) * (side2 - ag2) + s(i, j) * deltax(i, j) * deltay(i, j)

                    ElseIf (i = M - 1 And j < N - 1) Then 'bottom node
                        If Ts > oldT(i, j) Then
                            roughbottom = 20.4
                        Else : roughbottom = 10.15
                        End If
                        hbottom = bottomroughness * roughbottom * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ -0.181) * (Math.Abs(oldT(i, j) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5
                        ' Bottom face gets air plus ground radiation but no solar term.
                        side2 = hbottom * Ts + alphaconc * (airemmisivity + groundemmissivitybottom) * bolt * (Tsapp + 273) ^ 4
                        ag2 = hbottom * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                        q(i, j) = deltax(i, j) * (side2 - ag2) + s(i, j) * deltax(i, j) * deltay(i, j)
                    ElseIf (i = M - 1 And j = N - 1) Then 'bottom right corner node
                        If Ts > oldT(i, j) Then
                            roughbottom = 20.4
                        Else : roughbottom = 10.15
                        End If
                        hbottom = bottomroughness * roughbottom * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ -0.181) * (Math.Abs(oldT(i, j) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5
                        roughside = 15.89
                        hside = sideroughness * roughside * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ -0.181) * (Math.Abs(oldT(i, j) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5

                        side = hbottom * Ts + alphaconc * (airemmisivity + groundemmissivitybottom) * bolt * (Tsapp + 273) ^ 4
                        ag = hbottom * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                        side2 = hside * Ts + alphaconc * (airemmisivity + groundemmissivityside) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar * formsolarcalwidth
                        ag2 = hside * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                        q(i, j) = deltax(i, j) * (side - ag) + deltay(i, j) * (side2 - ag2) + s(i, j) * deltax(i, j) * deltay(i, j)
                    ElseIf (i > 2 And i < M - 1 And j < N - 1) Then 'all the center nodes
                        q(i, j) = s(i, j) * deltax(i, j) * deltay(i, j)
                    End If
                    If ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j) <= 0 Then 'check for temperature stability problems
                        MsgBox("You have a stability problem in node " & i & ", " & j)
                    End If
                Next
            Next
        Else
            ' Precast case sweeps to row M, making row M the bottom face.
            For i = 2 To M
                For j = 1 To N - 1
                    If (i = 2 And j < N - 1) Then
                        If Ts > oldT(i, j) Then
                            roughtop = 10.15
                        Else : roughtop = 20.4
                        End If
                        htop = toproughness * roughtop * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ -0.181) * (Math.Abs(oldT(i, j) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5
                        side = htop * Ts + alphaconc * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                        ag = htop * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                        q(i, j) = deltax(i, j) * (side - ag) + s(i, j) * deltax(i, j) * deltay(i, j)

                    ElseIf (i = 2 And j = N - 1) Then 'top corner node
                        If Ts > oldT(i, j) Then
                            roughtop = 10.15
                        Else : roughtop = 20.4
                        End If
                        htop = toproughness * roughtop * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ -0.181) * (Math.Abs(oldT(i, j) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5
                        roughside = 15.89
                        hside = sideroughness * roughside * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ -0.181) * (Math.Abs(oldT(i, j) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5
                        side = htop * Ts + alphaconc * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                        ag = htop * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                        side2 = hside * Ts + alphaconc * (airemmisivity + groundemmissivityside) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar * formsolarcalwidth
                        ag2 = hside * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4

                        q(i, j) = deltax(i, j) * (side - ag) + deltay(i, j) * (side2 - ag2) + s(i, j) * deltax(i, j) * deltay(i, j)

                    ElseIf (i > 2 And j = N - 1 And i < M) Then 'middle right side node
                        roughside = 15.89
                        hside = sideroughness * roughside * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ -0.181) * (Math.Abs(oldT(i, j) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5
                        side2 = hside * Ts + alphaconc * (airemmisivity + groundemmissivityside) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar * formsolarcalwidth
                        ag2 = hside * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                        q(i, j) = deltay(i, j) * (side2 - ag2) + s(i, j) * deltax(i, j) * deltay(i, j)
                    ElseIf (i = M And j < N - 1) Then 'bottom node
                        If Ts > oldT(i, j) Then
                            roughbottom = 20.4
                        Else : roughbottom = 10.15
                        End If
                        hbottom = bottomroughness * roughbottom * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ -0.181) * (Math.Abs(oldT(i, j) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5
                        side2 = hbottom * Ts + alphaconc * (airemmisivity + groundemmissivitybottom) * bolt * (Tsapp + 273) ^ 4
                        ag2 = hbottom * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                        ' Row M here is surface exchange only, with no generation.
                        q(i, j) = deltax(i, j) * (side2 - ag2)
                    ElseIf (i = M And j = N - 1) Then 'bottom right corner node
                        If Ts > oldT(i, j) Then
                            roughbottom = 20.4
                        Else : roughbottom = 10.15
                        End If
                        hbottom = bottomroughness * roughbottom * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ -0.181) * (Math.Abs(oldT(i, j) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5
                        roughside = 15.89
                        hside = sideroughness * roughside * 0.27820808696020616 * ((((Ts + oldT(i, j)) / 2) + 17.8) ^ -0.181) * (Math.Abs(oldT(i, j) - Ts) ^ 0.266) * (1 + 2.8566 * wind) ^ 0.5

                        side = hbottom * Ts + alphaconc * (airemmisivity + groundemmissivitybottom) * bolt * (Tsapp + 273) ^ 4
                        ag = hbottom * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                        side2 = hside * Ts + alphaconc * (airemmisivity + groundemmissivityside) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar * formsolarcalwidth
                        ag2 = hside * oldT(i, j) + emmconc * bolt * (oldT(i, j) + 273) ^ 4
                        ' Corner at (M, N-1) likewise has no generation term.
                        q(i, j) = deltax(i, j) * (side - ag) + deltay(i, j) * (side2 - ag2)

                    ElseIf (i > 2 And i < M And j < N - 1) Then 'all the center nodes
                        q(i, j) = s(i, j) * deltax(i, j) * deltay(i, j)

                    End If
                    If ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j) <= 0 Then 'check for temperature stability problems
                        MsgBox("You have a stability problem in node " & i & ", " & j)
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Explicit time step for rows 2..M while row 1 is not yet active. Row 1 of newT is not
    ''' recomputed, yet the copy loop below still copies it into oldT as it stands.
    ''' </summary>
    Sub calctempbeforeblanket()
        Dim i, j As Integer
        For i = 2 To M
            For j = 1 To N
                ' Each neighbour temperature is weighted by its conductance: a0 between columns,
                ' a1 between rows. q is added, and the centre node keeps weight ap minus the four
                ' conductances. The sum is divided by ap1. Reads column 0, column N+1 and row M+1
                ' of oldT, so arrays must cover those indices.
                newT(i, j) = (oldT(i, j - 1) * a0(i, j - 1) + oldT(i, j + 1) * a0(i, j) + oldT(i - 1, j) * a1(i - 1, j) + oldT(i + 1, j) * a1(i, j) + q(i, j) + (ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j)) * oldT(i, j)) / ap1(i, j)
            Next
        Next
        ' Applied after the update and before the copy, so the fixed bottom-row value is what the
        ' next step and the snapshot see.
        If formtoc.frmrectangularcap.chkdolphin.Checked = True Then
            'Set the dolphins to be watertemp
            For j = 1 To N
                'set the dolphin nodes to be watertemp
                newT(M, j) = watertemp
            Next
        End If

        ' Updates oldT only after every newT is computed, so each node in this step used the
        ' previous step's neighbours.
        For i = 1 To M
            For j = 1 To N
                oldT(i, j) = newT(i, j)
            Next
        Next

        ' Stores a snapshot only when time is a whole multiple of numtimes: numtimes = 4 and time
        ' = 8 give slot 2, while time = 9 gives 2.25 and is skipped. numtimes = 0 makes the
        ' quotient infinite or NaN, and the Decimal conversion then throws.
        If time / numtimes = Decimal.Truncate(New Decimal(time / numtimes)) Then
            For i = 1 To M
                For j = 1 To N
                    ' The quotient is whole at this point, so its implicit conversion to an
                    ' integer index loses nothing.
                    T(i, j, time / numtimes) = newT(i, j)
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same explicit step as calctempbeforeblanket but starting at row 1, so the top row is
    ''' included once the blanket is on.
    ''' </summary>
    Sub calctempafterblanket()
        Dim i, j As Integer
        For i = 1 To M
            For j = 1 To N
                ' At i = 1 this reads oldT(0, j) and a1(0, j), so row 0 must exist and hold the
                ' values intended for the layer above the top row.
                newT(i, j) = (oldT(i, j - 1) * a0(i, j - 1) + oldT(i, j + 1) * a0(i, j) + oldT(i - 1, j) * a1(i - 1, j) + oldT(i + 1, j) * a1(i, j) + q(i, j) + (ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j)) * oldT(i, j)) / ap1(i, j)
            Next
        Next
        If formtoc.frmrectangularcap.chkdolphin.Checked = True Then
            'Set the dolphins to be watertemp
            For j = 1 To N
                'set the dolphin nodes to be watertemp
                newT(M, j) = watertemp
            Next
        End If

        For i = 1 To M
            For j = 1 To N
                oldT(i, j) = newT(i, j)
            Next
        Next

        ' Same snapshot rule as before the blanket: a slot is written only when time divided by
        ' numtimes is a whole number.
        If time / numtimes = Decimal.Truncate(New Decimal(time / numtimes)) Then
            For i = 1 To M
                For j = 1 To N
                    T(i, j, time / numtimes) = newT(i, j)
                Next
            Next
        End If
    End Sub
End Class
