Option Strict Off
Option Explicit On
Imports System.Math
Partial Public Class formTshapedfinite
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stefan-Boltzmann constant. Every radiation term adds 273 to a stored temperature, so Ts,
    ''' Tsapp and oldT are in degrees Celsius.
    ''' </summary>

    'Roughness parameters for diferent surfaces

    'Matrix to save the geometric properties of nodes


    ''' <summary>
    ''' Fills q(i, j) for every node in rows 1..maxyc and columns 1..maxxc in one pass, using oldT
    ''' from the previous step. Each node starts with its generation term s*dx*dy, then any later
    ''' block that matches overwrites it, so the last matching block wins.
    ''' </summary>
    Public Sub calcqafterblanket()
        'This check is done to see if the top or bottom corner
        'of the form should be included the form width
        Dim maxxc, bottomc, topc As Integer
        If usewidthform = False Then
            ' Under Option Strict Off this Double-to-Integer conversion rounds half to even: N =
            ' 10.5 gives 9.5, which becomes 10, and N = 11.5 gives 10.5, which also becomes 10.
            maxxc = N - 1
            ' With usewidthform False the side column moves one node left and the ledge row one
            ' node down, so the corner nodes fall outside the form width.
            topc = topcorner - 1
            bottomc = bottomcorner + 1
        Else
            maxxc = N
            topc = topcorner
            bottomc = bottomcorner
        End If
        Dim i, j As Integer
        Dim q0, q1, q2, q3, htopforq, hsideforq As Double
        Dim maxyc As Integer
        'If the blanket is not made of precast concrete
        If formtoc.frmconstructioninputs.cbocapbottom.Text <> "Precast Concrete" Then
            ' Only the exact combo text "Precast Concrete" takes the other branch. Any other text,
            ' including empty, stops the rows at M - 1.
            maxyc = M - 1
            For i = 1 To maxyc
                For j = 1 To maxxc
                    'For inside of the form
                    If i < bottomc And j > topc Then
                        ' Nodes above bottomc and right of topc stay at zero. No later block
                        ' writes to them as long as bottomc <= maxyc.
                        q(i, j) = 0
                    Else
                        'For Air Node
                        q(i, j) = s(i, j) * deltax(i, j) * deltay(i, j)
                    End If
                    'For Blanket Top Nodes

                    'First makes up the term for the top Air Node
                    If i = 1 And j < topc Then
                        ' On a top face the larger constant applies when the surface is warmer
                        ' than the air. The bottom faces use the reverse choice.
                        If Ts > oldT(i, j) Then htopforq = 10.15 Else htopforq = 20.4
                        ' Example with roughness 1, Ts = 20, oldT = 30 and wind = 0: 20.4 * 0.2782
                        ' * 42.8^-0.181 * 10^0.266 = 5.68 * 0.507 * 1.845, about 5.3. When oldT
                        ' equals Ts the coefficient is 0 and only radiation remains. A mean
                        ' temperature below -17.8 or a wind below -0.35 gives a negative base and
                        ' NaN.
                        htop = toproughness * htopforq * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * Abs(oldT(i, j) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                        ' Gain: convection from air at Ts, absorbed sky radiation at Tsapp, and
                        ' absorbed sunlight.
                        q0 = htop * Ts + topblanketabs * airemmisivity * bolt * ((Tsapp + 273) ^ 4) + _
                        topblanketabs * solar

                        ' Loss: convection toward the air, plus emission from the blanket at the
                        ' node's previous temperature.
                        q1 = htop * oldT(i, j) + topblanketemm * bolt * (oldT(i, j) + 273) ^ 4

                        ' The net surface flux acts over deltax. The generation term is kept at
                        ' these nodes.
                        q(i, j) = deltax(i, j) * (q0 - q1) + s(i, j) * deltax(i, j) * deltay(i, j)
                    End If

                    'Term for the corner top air node
                    If i = 1 And j = topc Then
                        'Calculates top heat transfer coeff
                        If Ts > oldT(i, j) Then htopforq = 10.15 Else htopforq = 20.4
                        htop = toproughness * htopforq * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * Abs(oldT(i, j) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                        'Calculates top side heat transfer coeff
                        hsideforq = 15.89
                        ' The side coefficient uses a fixed 15.89 whatever the direction of heat
                        ' flow, scaled by sideroughness.
                        hside = sideroughness * hsideforq * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * Abs(oldT(i, j) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                        'Term for the top corner node
                        q0 = htop * Ts + topblanketabs * airemmisivity * bolt * ((Tsapp + 273) ^ 4) + _
                            topblanketabs * solar

                        q1 = htop * oldT(i, j) + topblanketemm * bolt * (oldT(i, j) + 273) ^ 4

                        'Term for the side of the corner node
                        q2 = hside * Ts + alphasideform * (airemmisivity + groundemmissivityside) * bolt * ((Tsapp + 273) ^ 4) + alphasideform * solar * formsolarcalwidth

                        q3 = hside * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4

                        ' The corner combines the top face over deltax and the side face over
                        ' deltay. The generation term set above is replaced here.
                        q(i, j) = deltax(i, j) * (q0 - q1) + deltay(i, j) * (q2 - q3)
                    End If

                    'For blanket side first part
                    If i > 1 And j = topc And i < bottomc Then
                        'Calculates top side heat transfer coeff
                        hsideforq = 15.89
                        hside = sideroughness * hsideforq * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * Abs(oldT(i, j) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5

                        ' Side absorption applies to the sum of the air and ground emissivities.
                        ' Sunlight on the side is scaled by formsolarcalwidth.
                        q1 = hside * Ts + alphasideform * (airemmisivity + groundemmissivityside) * bolt * ((Tsapp + 273) ^ 4) + alphasideform * solar * formsolarcalwidth

                        'Second part for the bottom air node
                        q0 = hside * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4

                        ' Here q1 is the gain and q0 the loss, the reverse of the other blocks, so
                        ' q1 - q0 is still gain minus loss.
                        q(i, j) = deltay(i, j) * (q1 - q0) + s(i, j) * deltax(i, j) * deltay(i, j)
                    End If

                    'Term for the bottom corner
                    If i = bottomc And j = topc Then
                        ' The inner corner between the blanket side and the ledge gets no
                        ' surface term, only its generation.
                        q(i, j) = s(i, j) * deltax(i, j) * deltay(i, j)
                    End If

                    'Term for the lower corner of the blanket
                    'This is the air node that connects to both blanket side and bottom
                    If i = bottomc And j > topc Then
                        'Calculates top heat transfer coeff
                        If Ts > oldT(i, j) Then htopforq = 10.15 Else htopforq = 20.4
                        htop = toproughness * htopforq * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * Abs(oldT(i, j) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                        'First part for the air node below the top blanket
                        q0 = htop * Ts + topblanketabs * airemmisivity * bolt * ((Tsapp + 273) ^ 4) + _
                        topblanketabs * solar

                        q1 = htop * oldT(i, j) + topblanketemm * bolt * (oldT(i, j) + 273) ^ 4

                        ' The ledge top uses the top blanket coefficients and keeps the generation
                        ' term.
                        q(i, j) = deltax(i, j) * (q0 - q1) + s(i, j) * deltax(i, j) * deltay(i, j)
                    End If
                    'Term for the right corner under the blanket that connects both sides of the form
                    If i = bottomc And j = maxxc Then
                        'Calculates top heat transfer coeff
                        If Ts > oldT(i, j) Then htopforq = 10.15 Else htopforq = 20.4
                        htop = toproughness * htopforq * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * Abs(oldT(i, j) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5

                        'Calculates top side heat transfer coeff
                        hsideforq = 15.89
                        hside = sideroughness * hsideforq * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * Abs(oldT(i, j) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                        'First part for the bottom air node
                        q0 = htop * Ts + topblanketabs * airemmisivity * bolt * ((Tsapp + 273) ^ 4) + _
                        topblanketabs * solar

                        q1 = htop * oldT(i, j) + topblanketemm * bolt * (oldT(i, j) + 273) ^ 4

                        q2 = hside * Ts + alphasideform * (airemmisivity + groundemmissivityside) * bolt * ((Tsapp + 273) ^ 4) + alphasideform * solar * formsolarcalwidth

                        'Second part for the bottom air node
                        q3 = hside * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4

                        ' At j = maxxc this overwrites the value just written by the ledge-top
                        ' block, because both conditions match.
                        q(i, j) = deltax(i, j) * (q0 - q1) + deltay(i, j) * (q2 - q3) + s(i, j) * deltax(i, j) * deltay(i, j)
                    End If
                    'Terms for the path from the top blanket corner
                    'to the center of the exposed wood
                    If i > bottomc And j = maxxc And i < maxyc Then
                        'Calculates top side heat transfer coeff
                        hsideforq = 15.89
                        hside = sideroughness * hsideforq * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * Abs(oldT(i, j) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5

                        q1 = hside * Ts + alphasideform * (airemmisivity + groundemmissivityside) * bolt * ((Tsapp + 273) ^ 4) + alphasideform * solar * formsolarcalwidth

                        'Second part for the bottom air node
                        q0 = hside * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4

                        ' Same swapped naming as the blanket side: q1 is the gain and q0 the loss.
                        q(i, j) = deltay(i, j) * (q1 - q0) + s(i, j) * deltax(i, j) * deltay(i, j)
                    End If


                    'Terms for the bottom corner of the form
                    'First part of the equation is for the bottom nodes
                    If i = maxyc And j = maxxc Then
                        'Calculates top heat transfer coeff
                        If Ts > oldT(i, j) Then htopforq = 20.4 Else htopforq = 10.15
                        ' A bottom face gets the larger constant when the air is warmer than the
                        ' surface, the reverse of the top rule.
                        hbottom = bottomroughness * htopforq * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * Abs(oldT(i, j) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                        'The outside bottom corner has to be done
                        'Calculates top side heat transfer coeff
                        hsideforq = 15.89
                        hside = sideroughness * hsideforq * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * Abs(oldT(i, j) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5

                        'First part for the bottom air node
                        q0 = hbottom * Ts + alphabottomform * (airemmisivity + groundemmissivitybottom) * bolt * ((Tsapp + 273) ^ 4)

                        'Second part for the bottom air node
                        q1 = hbottom * oldT(i, j) + emmbottomform * bolt * (oldT(i, j) + 273) ^ 4


                        q2 = hside * Ts + alphasideform * (airemmisivity + groundemmissivityside) * bolt * ((Tsapp + 273) ^ 4) + alphasideform * solar * formsolarcalwidth

                        'Second part for the bottom air node
                        q3 = hside * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4

                        ' The outer bottom corner combines the bottom face over deltax and the
                        ' side face over deltay. Neither part carries a solar term on the bottom
                        ' face.
                        q(i, j) = deltax(i, j) * (q0 - q1) + deltay(i, j) * (q2 - q3) + s(i, j) * deltax(i, j) * deltay(i, j)
                    End If
                    'Terms for the bottom of the form
                    If i = maxyc And j < maxxc Then
                        'Calculates the bottom heat transfer coeff
                        If Ts > oldT(i, j) Then htopforq = 20.4 Else htopforq = 10.15
                        hbottom = bottomroughness * htopforq * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * Abs(oldT(i, j) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                        'First part for the bottom air node
                        q0 = hbottom * Ts + alphabottomform * (airemmisivity + groundemmissivitybottom) * bolt * ((Tsapp + 273) ^ 4)

                        'Second part for the bottom air node
                        q1 = hbottom * oldT(i, j) + emmbottomform * bolt * (oldT(i, j) + 273) ^ 4

                        ' The bottom face has no solar term. Its gain uses alphabottomform with
                        ' the air plus ground-bottom emissivities, and its loss uses
                        ' emmbottomform.
                        q(i, j) = deltax(i, j) * (q0 - q1) + s(i, j) * deltax(i, j) * deltay(i, j)
                    End If

                    'Checks to make sure that the numerator of a node is not negative
                    If ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j) <= 0 Then
                        ' Flags any node whose centre coefficient minus its four neighbour
                        ' coefficients is not positive. The check reads column j - 1 and row i -
                        ' 1, so a0 and a1 must have index 0 in both dimensions. The box shows
                        ' bottomcorner and topcorner, which differ by one from bottomc and topc
                        ' when usewidthform is False. Each box is modal, and the loop resumes
                        ' after it closes.
                        MsgBox(i & " " & bottomcorner & " " & j & " " & topcorner & " " & ap(i, j) & " " & a0(i, j - 1) & " " & a0(i, j) & " " & a1(i - 1, j) & " " & a1(i, j))
                    End If
                Next j
            Next i

        Else
            'This is form is made of precast concrete which steel ground plate
            maxyc = M
            ' This branch repeats the one above except that it runs one more row, to M, so ap, a0,
            ' a1, s, q and oldT need row M here. Any edit to a node formula must be made in both
            ' branches.
            For i = 1 To maxyc
                For j = 1 To maxxc

                    'For inside of the form
                    If i < bottomc And j > topc Then
                        ' Same cut-out rule as the other branch: these nodes stay at zero while
                        ' bottomc <= maxyc.
                        q(i, j) = 0
                    Else
                        'For Air Node
                        q(i, j) = s(i, j) * deltax(i, j) * deltay(i, j)
                    End If
                    'For Blanket Top Nodes

                    'First makes up the term for the top Air Node
                    If i = 1 And j < topc Then
                        If Ts > oldT(i, j) Then htopforq = 10.15 Else htopforq = 20.4
                        htop = toproughness * htopforq * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * Abs(oldT(i, j) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                        q0 = htop * Ts + topblanketabs * airemmisivity * bolt * ((Tsapp + 273) ^ 4) + _
                        topblanketabs * solar

                        q1 = htop * oldT(i, j) + topblanketemm * bolt * (oldT(i, j) + 273) ^ 4

                        q(i, j) = deltax(i, j) * (q0 - q1) + s(i, j) * deltax(i, j) * deltay(i, j)
                    End If

                    'Term for the corner top air node
                    If i = 1 And j = topc Then
                        'Calculates top heat transfer coeff
                        If Ts > oldT(i, j) Then htopforq = 10.15 Else htopforq = 20.4
                        htop = toproughness * htopforq * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * Abs(oldT(i, j) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                        'Calculates top side heat transfer coeff
                        hsideforq = 15.89
                        hside = sideroughness * hsideforq * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * Abs(oldT(i, j) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                        'Term for the top corner node
                        q0 = htop * Ts + topblanketabs * airemmisivity * bolt * ((Tsapp + 273) ^ 4) + _
                            topblanketabs * solar

                        q1 = htop * oldT(i, j) + topblanketemm * bolt * (oldT(i, j) + 273) ^ 4

                        'Term for the side of the corner node
                        q2 = hside * Ts + alphasideform * (airemmisivity + groundemmissivityside) * bolt * ((Tsapp + 273) ^ 4) + alphasideform * solar * formsolarcalwidth

                        q3 = hside * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4

                        q(i, j) = deltax(i, j) * (q0 - q1) + deltay(i, j) * (q2 - q3)
                    End If

                    'For blanket side first part
                    If i > 1 And j = topc And i < bottomc Then
                        'Calculates top side heat transfer coeff
                        hsideforq = 15.89
                        hside = sideroughness * hsideforq * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * Abs(oldT(i, j) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5

                        q1 = hside * Ts + alphasideform * (airemmisivity + groundemmissivityside) * bolt * ((Tsapp + 273) ^ 4) + alphasideform * solar * formsolarcalwidth

                        'Second part for the bottom air node
                        q0 = hside * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4

                        ' Reversed names as above: q1 is the gain, q0 the loss.
                        q(i, j) = deltay(i, j) * (q1 - q0) + s(i, j) * deltax(i, j) * deltay(i, j)
                    End If

                    'Term for the bottom corner
                    If i = bottomc And j = topc Then
                        q(i, j) = s(i, j) * deltax(i, j) * deltay(i, j)
                    End If

                    'Term for the lower corner of the blanket
                    'This is the air node that connects to both blanket side and bottom
                    If i = bottomc And j > topc Then
                        'Calculates top heat transfer coeff
                        If Ts > oldT(i, j) Then htopforq = 10.15 Else htopforq = 20.4
                        htop = toproughness * htopforq * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * Abs(oldT(i, j) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                        'First part for the air node below the top blanket
                        q0 = htop * Ts + topblanketabs * airemmisivity * bolt * ((Tsapp + 273) ^ 4) + _
                        topblanketabs * solar

                        q1 = htop * oldT(i, j) + topblanketemm * bolt * (oldT(i, j) + 273) ^ 4

                        ' Overwritten by the next block when j = maxxc.
                        q(i, j) = deltax(i, j) * (q0 - q1) + s(i, j) * deltax(i, j) * deltay(i, j)
                    End If
                    'Term for the right corner under the blanket that connects both sides of the form
                    If i = bottomc And j = maxxc Then
                        'Calculates top heat transfer coeff
                        If Ts > oldT(i, j) Then htopforq = 10.15 Else htopforq = 20.4
                        htop = toproughness * htopforq * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * Abs(oldT(i, j) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5

                        'Calculates top side heat transfer coeff
                        hsideforq = 15.89
                        hside = sideroughness * hsideforq * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * Abs(oldT(i, j) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                        'First part for the bottom air node
                        q0 = htop * Ts + topblanketabs * airemmisivity * bolt * ((Tsapp + 273) ^ 4) + _
                        topblanketabs * solar

                        q1 = htop * oldT(i, j) + topblanketemm * bolt * (oldT(i, j) + 273) ^ 4

                        q2 = hside * Ts + alphasideform * (airemmisivity + groundemmissivityside) * bolt * ((Tsapp + 273) ^ 4) + alphasideform * solar * formsolarcalwidth

                        'Second part for the bottom air node
                        q3 = hside * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4

                        q(i, j) = deltax(i, j) * (q0 - q1) + deltay(i, j) * (q2 - q3) + s(i, j) * deltax(i, j) * deltay(i, j)
                    End If
                    'Terms for the path from the top blanket corner
                    'to the center of the exposed wood
                    If i > bottomc And j = maxxc And i < maxyc Then
                        'Calculates top side heat transfer coeff
                        hsideforq = 15.89
                        hside = sideroughness * hsideforq * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * Abs(oldT(i, j) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5

                        q1 = hside * Ts + alphasideform * (airemmisivity + groundemmissivityside) * bolt * ((Tsapp + 273) ^ 4) + alphasideform * solar * formsolarcalwidth

                        'Second part for the bottom air node
                        q0 = hside * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4

                        q(i, j) = deltay(i, j) * (q1 - q0) + s(i, j) * deltax(i, j) * deltay(i, j)
                    End If


                    'Terms for the bottom corner of the form
                    'First part of the equation is for the bottom nodes
                    If i = maxyc And j = maxxc Then
                        'Calculates top heat transfer coeff
                        If Ts > oldT(i, j) Then htopforq = 20.4 Else htopforq = 10.15
                        hbottom = bottomroughness * htopforq * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * Abs(oldT(i, j) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                        'The outside bottom corner has to be done
                        'Calculates top side heat transfer coeff
                        hsideforq = 15.89
                        hside = sideroughness * hsideforq * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * Abs(oldT(i, j) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5

                        'First part for the bottom air node
                        q0 = hbottom * Ts + alphabottomform * (airemmisivity + groundemmissivitybottom) * bolt * ((Tsapp + 273) ^ 4)

                        'Second part for the bottom air node
                        q1 = hbottom * oldT(i, j) + emmbottomform * bolt * (oldT(i, j) + 273) ^ 4


                        q2 = hside * Ts + alphasideform * (airemmisivity + groundemmissivityside) * bolt * ((Tsapp + 273) ^ 4) + alphasideform * solar * formsolarcalwidth

                        'Second part for the bottom air node
                        q3 = hside * oldT(i, j) + emmform * bolt * (oldT(i, j) + 273) ^ 4

                        q(i, j) = deltax(i, j) * (q0 - q1) + deltay(i, j) * (q2 - q3) + s(i, j) * deltax(i, j) * deltay(i, j)
                    End If
                    'Terms for the bottom of the form
                    If i = maxyc And j < maxxc Then
                        'Calculates the bottom heat transfer coeff
                        If Ts > oldT(i, j) Then htopforq = 20.4 Else htopforq = 10.15
                        hbottom = bottomroughness * htopforq * 0.27820808696020616 * ((Ts + oldT(i, j)) / 2 + 17.8) ^ (-0.181) * Abs(oldT(i, j) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                        'First part for the bottom air node
                        q0 = hbottom * Ts + alphabottomform * (airemmisivity + groundemmissivitybottom) * bolt * ((Tsapp + 273) ^ 4)

                        'Second part for the bottom air node
                        q1 = hbottom * oldT(i, j) + emmbottomform * bolt * (oldT(i, j) + 273) ^ 4

                        q(i, j) = deltax(i, j) * (q0 - q1) + s(i, j) * deltax(i, j) * deltay(i, j)
                    End If

                    'Checks to make sure that the numerator of a node is not negative
                    If ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j) <= 0 Then
                        ' Same check as the other branch. At i = M it reads row M of ap and a1.
                        MsgBox(i & " " & bottomcorner & " " & j & " " & topcorner & " " & ap(i, j) & " " & a0(i, j - 1) & " " & a0(i, j) & " " & a1(i - 1, j) & " " & a1(i, j))
                    End If

                Next j
            Next i
        End If

    End Sub

End Class
