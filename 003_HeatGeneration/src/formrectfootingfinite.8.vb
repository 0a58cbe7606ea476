Imports System.Math

Partial Public Class formrectfootingfinite
    Inherits System.Windows.Forms.Form

    'In the x direction this sizes are constant footing width and slab down extension, in the y direction the sizes are a function of the number of nodes in the concrete portion and air portion
    'in the y direction the top no heat flow symmetry line can be equal to 2. In the x direction this number can be equal to 2
    'is not reasonable. The seal slab is a U shape, part of it is due to the floor concrete (only in the floor considered part of the footing is modeled) the other part of the seal slab is in the thermal break
    'and that part needs to be represented/considered

    'If the footing or the wall are in the open this number should be equal to 1 (do not reduce the solar because it is in the open)
    'This variable is not used in the calculations but it is useful to test the integrity of the x and y heat flux calculations.
    'Data for long 3d heat footing

    'in the z direction (for example 2) is even.

    Public Sub calcq2dafterfootingafterblanket()
        Dim i, J As Integer
        Dim exteriorair As Double
        Dim exterioradtotconvection As Double
        Dim exteriorradiationtotemp1 As Double
        Dim intheattotconvection As Double
        Dim inteionradiationtotemp1 As Double
        Dim characlength As Double
        For i = 1 To M
            For J = 1 To N - 1 ' this loop of cycles is for the elements in the x direction from bottomcorner to the thermal break
                ' The shorter length 10.15 is used only when the air is warmer than the node and
                ' the node is on column 1, or on column bottomcorner + 1 with J past topcorner.
                ' All other nodes use 20.4.
                If Ts > oldT(i, J) And (i = bottomcorner + 1 And J > topcorner Or i = 1) Then
                    characlength = 10.15
                Else
                    characlength = 20.4
                End If
                If J = N Then ' 15.89 is the characteristic length of the columns or beams with the more restrictive aspect ratio
                    characlength = 15.89
                End If
                ' Branches are tested in order and the first match wins. The later void-space
                ' branches only see nodes that no surface branch claimed, and several of them
                ' overlap.
                If i = 1 And J < topcorner Then
                    ' The mean of Ts and the node temperature must stay above -17.8, because a
                    ' negative base raised to -0.181 gives NaN and that NaN then flows into q.
                    ' When the node equals Ts the difference term is 0, so convection vanishes and
                    ' only radiation and solar remain. The wind factor is 1 in calm air and about
                    ' 1.96 at 1 m/s, since sqrt(1 + 2.8566) is about 1.964.
                    exteriorair = characlength * 0.27820808696020616 * ((Ts + oldT(i, J)) / 2 + 17.8) ^ -0.181 * Abs(oldT(i, J) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    exteriorair = exteriorair * toproughness
                    ' With airemmisivity at 0 the incoming long-wave term is zero, so a top face
                    ' only gains from convection and solar. As a worked number, Tsapp of 20 gives
                    ' 5.67e-8 times 293^4, about 418 W/m2, before the emissivity and absorptivity
                    ' factors. Adding 273 turns the Celsius temperatures into kelvin for the
                    ' fourth power.
                    exterioradtotconvection = exteriorair * Ts + topblanketabs * bolt * (airemmisivity + 0) * (Tsapp + 273) ^ 4 + topblanketabs * solar
                    exteriorradiationtotemp1 = exteriorair * oldT(i, J) + topblanketemm * bolt * (oldT(i, J) + 273) ^ 4
                    ' q is positive when the face gains heat. It is the gain (film times Ts plus
                    ' absorbed radiation and solar) minus the loss (film times node temperature
                    ' plus emitted radiation), scaled by the exposed face length deltax.
                    q(i, J) = deltax(i, J) * (exterioradtotconvection - exteriorradiationtotemp1)
                ElseIf i = 1 And J = topcorner Then
                    exteriorair = characlength * 0.27820808696020616 * ((Ts + oldT(i, J)) / 2 + 17.8) ^ -0.181 * Abs(oldT(i, J) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5 'slope horizontal surface
                    exteriorair = exteriorair * toproughness
                    exterioradtotconvection = exteriorair * Ts + alphaform * bolt * (airemmisivity + 0) * (Tsapp + 273) ^ 4 + alphaform * solar
                    exteriorradiationtotemp1 = exteriorair * oldT(i, J) + emmform * bolt * (oldT(i, J) + 273) ^ 4
                    intheattotconvection = exteriorair * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    inteionradiationtotemp1 = exteriorair * oldT(i, J) + emmform * bolt * (oldT(i, J) + 273) ^ 4
                    q(i, J) = deltax(i, J) * (exterioradtotconvection - exteriorradiationtotemp1) + deltay(i, J) * (intheattotconvection - inteionradiationtotemp1)
                ElseIf i > 1 And J = topcorner And i < bottomcorner Then
                    exteriorair = characlength * 0.27820808696020616 * ((Ts + oldT(i, J)) / 2 + 17.8) ^ -0.181 * Abs(oldT(i, J) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    exteriorair = exteriorair * sideroughness
                    intheattotconvection = exteriorair * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    inteionradiationtotemp1 = exteriorair * oldT(i, J) + emmform * bolt * (oldT(i, J) + 273) ^ 4
                    q(i, J) = deltay(i, J) * (intheattotconvection - inteionradiationtotemp1)
                ElseIf i = bottomcorner And J = topcorner Then 'This is the center of the important corner. Totally insulated on the x side but in contact with the air duct and the ribs in the y direction
                    ' q is forced to 0 here, so neither surface exchange nor generation is added
                    ' at this corner.
                    q(i, J) = 0
                ElseIf i = bottomcorner + 1 And J > topcorner And J < N - 1 Then
                    exteriorair = characlength * 0.27820808696020616 * ((Ts + oldT(i, J)) / 2 + 17.8) ^ -0.181 * Abs(oldT(i, J) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    exteriorair = exteriorair * toproughness
                    exterioradtotconvection = exteriorair * Ts + alphaconc * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    exteriorradiationtotemp1 = exteriorair * oldT(i, J) + emmconc * bolt * (oldT(i, J) + 273) ^ 4
                    ' Generation enters q as s times the cell area deltax times deltay, so s must
                    ' hold its current value before this routine runs.
                    q(i, J) = deltax(i, J) * (exterioradtotconvection - exteriorradiationtotemp1) + s(i, J) * deltax(i, J) * deltay(i, J)
                ElseIf i = bottomcorner + 1 And J = N - 1 Then 'corner concrete form, uops may be in reality considered one corner if the thermal break side by side effect is not considered
                    exteriorair = characlength * 0.27820808696020616 * ((Ts + oldT(i, J)) / 2 + 17.8) ^ -0.181 * Abs(oldT(i, J) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    exteriorair = exteriorair * toproughness
                    exterioradtotconvection = exteriorair * Ts + alphaconc * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    exteriorradiationtotemp1 = exteriorair * oldT(i, J) + emmconc * bolt * (oldT(i, J) + 273) ^ 4
                    intheattotconvection = exteriorair * Ts + alphaconc * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    inteionradiationtotemp1 = exteriorair * oldT(i, J) + emmconc * bolt * (oldT(i, J) + 273) ^ 4
                    ' This corner node exchanges on two faces, deltax toward the top and deltay
                    ' toward the side. The side term adds groundemmisivity to the long-wave gain
                    ' and scales solar by solarshadedornot.
                    q(i, J) = deltax(i, J) * (exterioradtotconvection - exteriorradiationtotemp1) + deltay(i, J) * (intheattotconvection - inteionradiationtotemp1) + s(i, J) * deltax(i, J) * deltay(i, J)
                ElseIf i > bottomcorner And J = N - 1 And i <= sealslabbottom Then
                    exteriorair = characlength * 0.27820808696020616 * ((Ts + oldT(i, J)) / 2 + 17.8) ^ -0.181 * Abs(oldT(i, J) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    exteriorair = exteriorair * sideroughness
                    intheattotconvection = exteriorair * Ts + alphaconc * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar * solarshadedornot
                    inteionradiationtotemp1 = exteriorair * oldT(i, J) + emmconc * bolt * (oldT(i, J) + 273) ^ 4
                    q(i, J) = deltay(i, J) * (intheattotconvection - inteionradiationtotemp1) + s(i, J) * deltax(i, J) * deltay(i, J)
                ElseIf i > 1 And i <= bottomcorner And J < topcorner Then ' These are the nodes corresponding to the void space in the centerline thermal bridge
                    ' Void and interior nodes get only generation and no surface terms.
                    q(i, J) = s(i, J) * deltax(i, J) * deltay(i, J)
                ElseIf i > bottomcorner + 1 And i <= sealslabbottom And J < N - 1 Then
                    q(i, J) = s(i, J) * deltax(i, J) * deltay(i, J)
                ElseIf i > bottomcorner And i <= sealslabbottom And J < N Then ' These are the nodes corresponding to the void space in the centerline thermal bridge
                    q(i, J) = s(i, J) * deltax(i, J) * deltay(i, J)
                ElseIf i = bottomcorner + 1 And J < topcorner Then
                    q(i, J) = s(i, J) * deltax(i, J) * deltay(i, J)
                Else
                End If
                ' This is the positivity check of the explicit scheme: the node's own coefficient
                ' must exceed the sum of its four neighbour coefficients, otherwise the message is
                ' shown. Nodes that match no branch above keep whatever q they held before this
                ' call. At J = 1 or i = 1 the check reads a0(i, 0) or a1(0, J), so those arrays
                ' must be dimensioned from index 0.
                If ap(i, J) - a0(i, J - 1) - a0(i, J) - a1(i - 1, J) - a1(i, J) <= 0 Then
                    MsgBox("12 You have a stability problem in node " & i & ", " & J & "The row, a0, a0(j-1), a1(i-1), a1 are  " & ksoil & " " & row(i, J) & " " & k2d(i, J - 1) & " " & k2d(i, J) & " " & k2d(i - 1, J) & " " & dx(i, J) & " concbottom " & concbottom)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Same layout as calcq2dafterfootingafterblanket, but with steel forms the exposed row is
    ''' topcorner - 1 rather than topcorner, so every surface branch is shifted one row.
    ''' </summary>
    Public Sub calcqsteelforms2dafterfootingafterblanket()
        Dim i, J As Integer
        Dim exteriorair As Double 'this comprises the part of the resistance to heat loss/gain due to natural convection 
        Dim exterioradtotconvection As Double 'concrete or surface to ambient temp. Includes part of resistance Solar added later
        Dim exteriorradiationtotemp1 As Double 'concrete or surface to ambient temp.
        Dim intheattotconvection As Double 'side surface to ambient temp. Includes part of resistance and solar
        Dim inteionradiationtotemp1 As Double 'side surface to ambient temp.
        Dim characlength As Double
        For i = 1 To M
            For J = 1 To N - 1 ' this loop of cycles is for the elements in the x direction from bottomcorner to the thermal break
                If Ts > oldT(i, J) And (i = bottomcorner + 1 And J > topcorner Or i = 1) Then ' this is not perfect becuase it does not include the differences between soffit top and slab etc.
                    characlength = 10.15
                Else
                    characlength = 20.4 ' this is for the vertical surfaces
                End If
                If J = N Then ' 15.89 is the characteristic length of the columns or beams with the more restrictive aspect ratio
                    characlength = 15.89
                End If
                If i = 1 And J < topcorner - 1 Then
                    exteriorair = characlength * 0.27820808696020616 * ((Ts + oldT(i, J)) / 2 + 17.8) ^ -0.181 * Abs(oldT(i, J) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    exteriorair = exteriorair * toproughness
                    exterioradtotconvection = exteriorair * Ts + topblanketabs * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + topblanketabs * solar
                    exteriorradiationtotemp1 = exteriorair * oldT(i, J) + topblanketemm * bolt * (oldT(i, J) + 273) ^ 4
                    q(i, J) = deltax(i, J) * (exterioradtotconvection - exteriorradiationtotemp1)
                ElseIf i = 1 And J = topcorner - 1 Then ' top corner of the form connection with the existing footing and the solar is added.
                    exteriorair = characlength * 0.27820808696020616 * ((Ts + oldT(i, J)) / 2 + 17.8) ^ -0.181 * Abs(oldT(i, J) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    exteriorair = exteriorair * toproughness
                    exterioradtotconvection = exteriorair * Ts + alphaform * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar 'this is the thermal break side
                    exteriorradiationtotemp1 = exteriorair * oldT(i, J) + emmform * bolt * (oldT(i, J) + 273) ^ 4
                    intheattotconvection = exteriorair * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot 'this side is the side shaded by the ground. This is part of the slab foot not covered with concrete
                    inteionradiationtotemp1 = exteriorair * oldT(i, J) + emmform * bolt * (oldT(i, J) + 273) ^ 4
                    q(i, J) = deltax(i, J) * (exterioradtotconvection - exteriorradiationtotemp1) + deltay(i, J) * (intheattotconvection - inteionradiationtotemp1)
                ElseIf i <= bottomcorner And J = topcorner - 1 And i > 1 Then
                    exteriorair = characlength * 0.27820808696020616 * ((Ts + oldT(i, J)) / 2 + 17.8) ^ -0.181 * Abs(oldT(i, J) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    exteriorair = exteriorair * sideroughness
                    ' The steelviewfactor term gives back part of the node's own emission, so the
                    ' net radiative loss is emmform times (1 - steelviewfactor times alphaform)
                    ' times the black-body term. For example, a view factor of 0.5 and alphaform
                    ' of 0.6 keep 70 % of the loss.
                    intheattotconvection = exteriorair * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + steelviewfactor * alphaform * emmform * bolt * (oldT(i, J) + 273) ^ 4 + alphaform * solar * solarshadedornot
                    inteionradiationtotemp1 = exteriorair * oldT(i, J) + emmform * bolt * (oldT(i, J) + 273) ^ 4
                    q(i, J) = deltay(i, J) * (intheattotconvection - inteionradiationtotemp1) + s(i, J) * deltax(i, J) * deltay(i, J)
                ElseIf i = bottomcorner + 1 And J = topcorner - 1 Then ' corner concrete form, uops may be in reality considered one corner if the thermal break side by side effect is not considered
                    ' At this corner only generation is counted and no surface exchange is added.
                    q(i, J) = s(i, J) * deltax(i, J) * deltay(i, J) 'these are void voluemes in the concrete part of the slab
                ElseIf i = bottomcorner + 1 And J >= topcorner And J < N - 1 Then
                    exteriorair = characlength * 0.27820808696020616 * ((Ts + oldT(i, J)) / 2 + 17.8) ^ -0.181 * Abs(oldT(i, J) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    exteriorair = exteriorair * toproughness
                    exterioradtotconvection = exteriorair * Ts + alphaconc * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    exteriorradiationtotemp1 = exteriorair * oldT(i, J) + emmconc * bolt * (oldT(i, J) + 273) ^ 4
                    q(i, J) = deltax(i, J) * (exterioradtotconvection - exteriorradiationtotemp1) + s(i, J) * deltax(i, J) * deltay(i, J)
                ElseIf i = bottomcorner + 1 And J = N - 1 Then ' This is problematic because the corner rendering is not simulated perfectly for heat purposes
                    exteriorair = characlength * 0.27820808696020616 * ((Ts + oldT(i, J)) / 2 + 17.8) ^ -0.181 * Abs(oldT(i, J) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    exteriorair = exteriorair * toproughness
                    exterioradtotconvection = exteriorair * Ts + alphaconc * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    exteriorradiationtotemp1 = exteriorair * oldT(i, J) + emmconc * bolt * (oldT(i, J) + 273) ^ 4
                    intheattotconvection = exteriorair * Ts + alphaconc * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    inteionradiationtotemp1 = exteriorair * oldT(i, J) + emmconc * bolt * (oldT(i, J) + 273) ^ 4
                    q(i, J) = deltax(i, J) * (exterioradtotconvection - exteriorradiationtotemp1) + deltay(i, J) * (intheattotconvection - inteionradiationtotemp1) + s(i, J) * deltax(i, J) * deltay(i, J)
                ElseIf i > bottomcorner + 1 And J = N - 1 And i <= sealslabbottom Then 'The vertical surface exposed and not covered with concrete or ground
                    exteriorair = characlength * 0.27820808696020616 * ((Ts + oldT(i, J)) / 2 + 17.8) ^ -0.181 * Abs(oldT(i, J) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    exteriorair = exteriorair * sideroughness
                    intheattotconvection = exteriorair * Ts + alphaconc * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar * solarshadedornot
                    inteionradiationtotemp1 = exteriorair * oldT(i, J) + emmconc * bolt * (oldT(i, J) + 273) ^ 4
                    q(i, J) = deltay(i, J) * (intheattotconvection - inteionradiationtotemp1) + s(i, J) * deltax(i, J) * deltay(i, J)
                ElseIf i > 1 And i <= bottomcorner And J < topcorner - 1 Then ' These are the nodes corresponding to the void space in the centerline thermal bridge
                    q(i, J) = s(i, J) * deltax(i, J) * deltay(i, J)
                ElseIf i > bottomcorner + 1 And i <= sealslabbottom And J < N - 1 Then
                    q(i, J) = s(i, J) * deltax(i, J) * deltay(i, J)
                ElseIf i = bottomcorner + 1 And J < topcorner - 1 Then
                    q(i, J) = s(i, J) * deltax(i, J) * deltay(i, J)
                ElseIf i > bottomcorner And i <= sealslabbottom And J < N Then ' These are the nodes corresponding to the void space in the centerline thermal bridge
                    q(i, J) = s(i, J) * deltax(i, J) * deltay(i, J)
                Else
                End If
                If ap(i, J) - a0(i, J - 1) - a0(i, J) - a1(i - 1, J) - a1(i, J) <= 0 Then
                    MsgBox("13 You have a stability problem in node " & i & ", " & J & "The row, a0, a0(j-1), a1(i-1), a1 are  " & ksoil & " " & row(i, J) & " " & k2d(i, J - 1) & " " & k2d(i, J) & " " & k2d(i - 1, J) & " " & dx(i, J) & " concbottom " & concbottom)
                End If
            Next
        Next
    End Sub

    Public Sub calcqafterfootingformremoval2dwithsealslab() 'As the program for footing being calculated with the footing and the forms in one piece (parallel calculations were necessary while the forms were in place. These
        'simultaneous calculations are not necessary after the form removal. This procedure is the equivalent of calcq2dafterfootingafterblanket after the form removal.

        Dim i, J As Integer
        Dim exteriorair As Double 'this comprises the part of the resistance to heat loss/gain due to natural convection
        Dim exterioradtotconvection As Double 'concrete or surface to ambient temp. Includes part of resistance Solar added later
        Dim exteriorradiationtotemp1 As Double 'concrete or surface to ambient temp.
        Dim intheattotconvection As Double 'side surface to ambient temp. Includes part of resistance and solar
        Dim inteionradiationtotemp1 As Double 'side surface to ambient temp.
        Dim characlength As Double
        ' The loop starts at column 2, so column 1 gets no new q here and keeps its earlier value.
        ' The exposed top face is column 2 instead of column 1.
        For i = 2 To M
            For J = 1 To N - 1 ' this loop of cycles is for the elements in the x direction from bottomcorner to the thermal break
                ' The parentheses group as (i = bottomcorner + 1 And J >= topcorner) Or i = 2, so
                ' every column-2 node colder than the air gets 10.15.
                If Ts > oldT(i, J) And (i = bottomcorner + 1 And J >= topcorner Or i = 2) Then ' this is not perfect becuase it does not include the differences between soffit top and slab etc.
                    characlength = 10.15
                Else
                    characlength = 20.4 ' this is for the vertical surfaces
                End If
                ' And binds tighter than Or, so this is J = N - 1, or J = topcorner - 1 together
                ' with i < bottomcorner. It runs after the 10.15 or 20.4 choice and overrides it.
                If J = N - 1 Or J = topcorner - 1 And i < bottomcorner Then ' 15.89 is the characteristic length of the columns or beams with the more restrictive aspect ratio excluding the corner element
                    characlength = 15.89
                End If
                ' And binds tighter than Or, so this reads (i = 2 And J < topcorner - 1) Or (i =
                ' bottomcorner + 1 And J >= topcorner And J < N - 1). The corner nodes at i = 2,
                ' J = topcorner - 1 and at bottomcorner + 1, N - 1 are left to their own
                ' branches below.
                If i = 2 And J < topcorner - 1 Or i = bottomcorner + 1 And J >= topcorner And J < N - 1 Then
                    ' This part is problematic and the results are far off because the slab form connection is not well represented with a 2d approximation.

                    exteriorair = characlength * 0.27820808696020616 * ((Ts + oldT(i, J)) / 2 + 17.8) ^ -0.181 * Abs(oldT(i, J) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    exteriorair = exteriorair * toproughness
                    exterioradtotconvection = exteriorair * Ts + alphaconc * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    exteriorradiationtotemp1 = exteriorair * oldT(i, J) + emmconc * bolt * (oldT(i, J) + 273) ^ 4
                    q(i, J) = deltax(i, J) * (exterioradtotconvection - exteriorradiationtotemp1) + s(i, J) * deltax(i, J) * deltay(i, J)
                ElseIf i = 2 And J = topcorner - 1 Then ' This is not ideal but I cannot think of the 3D heat transfer effects on a 2d thermal bridge
                    exteriorair = characlength * 0.27820808696020616 * ((Ts + oldT(i, J)) / 2 + 17.8) ^ -0.181 * Abs(oldT(i, J) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    exteriorair = exteriorair * toproughness
                    exterioradtotconvection = exteriorair * Ts + alphaconc * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar 'This is the thermal break side
                    exteriorradiationtotemp1 = exteriorair * oldT(i, J) + emmconc * bolt * (oldT(i, J) + 273) ^ 4
                    intheattotconvection = exteriorair * Ts + alphaconc * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar * solarshadedornot
                    inteionradiationtotemp1 = exteriorair * oldT(i, J) + emmconc * bolt * (oldT(i, J) + 273) ^ 4
                    q(i, J) = deltax(i, J) * (exterioradtotconvection - exteriorradiationtotemp1) + deltay(i, J) * (intheattotconvection - inteionradiationtotemp1) + s(i, J) * deltax(i, J) * deltay(i, J)
                ElseIf i = bottomcorner + 1 And J = N - 1 Then ' corner concrete form, uops may be in reality considered one corner if the thermal break side by side effect is not considered
                    exteriorair = characlength * 0.27820808696020616 * ((Ts + oldT(i, J)) / 2 + 17.8) ^ -0.181 * Abs(oldT(i, J) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    exteriorair = exteriorair * toproughness
                    exterioradtotconvection = exteriorair * Ts + alphaconc * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    exteriorradiationtotemp1 = exteriorair * oldT(i, J) + emmconc * bolt * (oldT(i, J) + 273) ^ 4
                    intheattotconvection = exteriorair * Ts + alphaconc * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * solarshadedornot
                    inteionradiationtotemp1 = exteriorair * oldT(i, J) + emmconc * bolt * (oldT(i, J) + 273) ^ 4
                    q(i, J) = deltax(i, J) * (exterioradtotconvection - exteriorradiationtotemp1) + deltay(i, J) * (intheattotconvection - inteionradiationtotemp1) + s(i, J) * deltax(i, J) * deltay(i, J)
                ElseIf i = bottomcorner + 1 And J >= topcorner And J < N - 1 Then
                    exteriorair = characlength * 0.27820808696020616 * ((Ts + oldT(i, J)) / 2 + 17.8) ^ -0.181 * Abs(oldT(i, J) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    exteriorair = exteriorair * toproughness
                    exterioradtotconvection = exteriorair * Ts + alphaconc * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    exteriorradiationtotemp1 = exteriorair * oldT(i, J) + emmconc * bolt * (oldT(i, J) + 273) ^ 4
                    q(i, J) = deltax(i, J) * (exterioradtotconvection - exteriorradiationtotemp1) + s(i, J) * deltax(i, J) * deltay(i, J)
                ElseIf i > 2 And J = topcorner - 1 And i <= bottomcorner Then
                    exteriorair = characlength * 0.27820808696020616 * ((Ts + oldT(i, J)) / 2 + 17.8) ^ -0.181 * Abs(oldT(i, J) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    exteriorair = exteriorair * sideroughness
                    intheattotconvection = exteriorair * Ts + alphaconc * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar * solarshadedornot
                    inteionradiationtotemp1 = exteriorair * oldT(i, J) + emmconc * bolt * (oldT(i, J) + 273) ^ 4
                    q(i, J) = deltay(i, J) * (intheattotconvection - inteionradiationtotemp1) + s(i, J) * deltax(i, J) * deltay(i, J)
                ElseIf i > bottomcorner And J = N - 1 And i <= sealslabbottom Then 'The vertical surface exposed and not covered with concrete or ground
                    exteriorair = characlength * 0.27820808696020616 * ((Ts + oldT(i, J)) / 2 + 17.8) ^ -0.181 * Abs(oldT(i, J) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    exteriorair = exteriorair * sideroughness
                    intheattotconvection = exteriorair * Ts + alphaconc * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar * solarshadedornot
                    inteionradiationtotemp1 = exteriorair * oldT(i, J) + emmconc * bolt * (oldT(i, J) + 273) ^ 4
                    q(i, J) = deltay(i, J) * (intheattotconvection - inteionradiationtotemp1) + s(i, J) * deltax(i, J) * deltay(i, J)
                ElseIf i > 2 And i <= bottomcorner And J < topcorner - 1 Then ' These are the nodes corresponding to the void space in the centerline thermal bridge
                    q(i, J) = s(i, J) * deltax(i, J) * deltay(i, J)
                ElseIf i = bottomcorner And J = topcorner - 1 Then 'This is the corner where the thermal break and the slab meet. Centerline of the footing (footing built inside the excavation)
                    q(i, J) = s(i, J) * deltax(i, J) * deltay(i, J)
                ElseIf i > bottomcorner + 1 And i <= sealslabbottom And J < N - 1 Then
                    q(i, J) = s(i, J) * deltax(i, J) * deltay(i, J)
                ElseIf i = bottomcorner + 1 And J < topcorner - 1 Then 'not so elegant but it could be a triplenode on a mesh  topcorner not only coming from the mesh but from existing foundation
                    q(i, J) = s(i, J) * deltax(i, J) * deltay(i, J)
                Else
                End If
                ' Nodes with J past topcorner in a column before bottomcorner are treated as a
                ' prohibited configuration, so their stability check is skipped and no message
                ' appears for them.
                If J > topcorner And i < bottomcorner Then
                    ' This configuration is prohibited
                Else
                    If ap(i, J) - a0(i, J - 1) - a0(i, J) - a1(i - 1, J) - a1(i, J) <= 0 Then
                        MsgBox("14 You have a stability problem in node " & i & ", " & J & " The row, a0, a0(j-1), a1(i-1), a1 are  " & ksoil & " " & row(i, J) & " " & k2d(i, J - 1) & " " & k2d(i, J) & " " & k2d(i - 1, J) & " " & dx(i, J) & " concbottom " & concbottom)
                    End If
                End If
            Next
        Next
    End Sub

    'The following routine calculates the heat flux in every face of every node principal thermal bridge of the wall being analyzed. The heat transfer in the side flanking sections due to the 3d efects or 
    'around the corners is not considered.
    Public Sub calcqbeforeblanket3d() 'former calcq2dafterfooting3d
        'z is the number of nodes in the z direction where the fins or interior framing elements are located on. z=0.5 is added when the interior framing is 16"
        'in order to approximate the intermediate three dimentional cooling effect between the two framing elements.
        Dim i, J, K As Integer
        ' Each node has up to three exposed face areas: deltax times deltaz for the top, deltay
        ' times deltaz for the side, and deltax times deltay for the end face at K = O. Generation
        ' is s3d times the cell volume.
        Dim exteriorair As Double
        Dim exterioradtotconvection As Double
        Dim exteriorradiationtotemp1 As Double
        Dim exteriorradiationtotemp2 As Double
        Dim intheattotconvection As Double
        Dim inteionradiationtotemp1 As Double
        Dim intheatradiationtotemp2 As Double
        Dim characlength As Double
        For i = 2 To M
            For J = 1 To N ' There is some complication associated with in determining the length of the interior and exterior horizontal and inclined subsurfaces (Footing width and footing protrusion
            For K = 1 To O
                If Ts > oldT3d(i, J, K) And i = 2 Then
                    characlength = 10.15
                Else
                    characlength = 20.4
                End If
                ' J = N or K = O gives 15.89 regardless of the earlier choice.
                If J = N Or K = O Then
                    characlength = 15.89
                End If
                ' J = N and K = O mark the outer side and end faces. Only column 2 gets the top
                ' face, because the loop starts at i = 2.
                If i = 2 And J < N And K < O Then
                    exteriorair = characlength * 0.27820808696020616 * ((Ts + oldT3d(i, J, K)) / 2 + 17.8) ^ -0.181 * Abs(oldT3d(i, J, K) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    exteriorair = exteriorair * toproughness
                    exterioradtotconvection = exteriorair * Ts + alphaconc * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    exteriorradiationtotemp1 = exteriorair * oldT3d(i, J, K) + emmconc * bolt * (oldT3d(i, J, K) + 273) ^ 4
                    q3d(i, J, K) = deltax3d(i, J, K) * deltaz3d(i, J, K) * (exterioradtotconvection - exteriorradiationtotemp1) + s3d(i, J, K) * deltax3d(i, J, K) * deltay3d(i, J, K) * deltaz3d(i, J, K)
                ElseIf i = 2 And (J = N Or K = O) Then ' footing front exterior corner for the sill plate and other framing toward the interior, and the top edges.
                    exteriorair = characlength * 0.27820808696020616 * ((Ts + oldT3d(i, J, K)) / 2 + 17.8) ^ -0.181 * Abs(oldT3d(i, J, K) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    exteriorair = exteriorair * toproughness
                    exterioradtotconvection = exteriorair * Ts + alphaform * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                    exteriorradiationtotemp1 = exteriorair * oldT3d(i, J, K) + emmform * bolt * (oldT3d(i, J, K) + 273) ^ 4
                    ' The y face scales solar by formsolarcalwidth and the z face by
                    ' formsolarcallength, so the two faces of the corner can take different solar
                    ' shares.
                    intheattotconvection = exteriorair * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcalwidth
                    inteionradiationtotemp1 = exteriorair * oldT3d(i, J, K) + emmform * bolt * (oldT3d(i, J, K) + 273) ^ 4
                    exteriorradiationtotemp2 = exteriorair * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcallength
                    intheatradiationtotemp2 = exteriorair * oldT3d(i, J, K) + emmform * bolt * (oldT3d(i, J, K) + 273) ^ 4
                    ' A top edge node has only the side face it lies on.
                    If J < N Then inteionradiationtotemp1 = intheattotconvection
                    If K < O Then intheatradiationtotemp2 = exteriorradiationtotemp2
                    q3d(i, J, K) = deltax3d(i, J, K) * deltaz3d(i, J, K) * (exterioradtotconvection - exteriorradiationtotemp1) + deltay3d(i, J, K) * deltaz3d(i, J, K) * (intheattotconvection - inteionradiationtotemp1) + deltax3d(i, J, K) * deltay3d(i, J, K) * (exteriorradiationtotemp2 - intheatradiationtotemp2)
                ElseIf i > 2 And J = N And K < O And i <= concbottom Then 'This is surface A
                    exteriorair = characlength * 0.27820808696020616 * ((Ts + oldT3d(i, J, K)) / 2 + 17.8) ^ -0.181 * Abs(oldT3d(i, J, K) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    exteriorair = exteriorair * sideroughness
                    intheattotconvection = exteriorair * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcalwidth
                    inteionradiationtotemp1 = exteriorair * oldT3d(i, J, K) + emmform * bolt * (oldT3d(i, J, K) + 273) ^ 4
                    q3d(i, J, K) = deltay3d(i, J, K) * deltaz3d(i, J, K) * (intheattotconvection - inteionradiationtotemp1)
                ElseIf i > 2 And J < N And K = O And i <= concbottom Then ' This is surface B
                    exteriorair = characlength * 0.27820808696020616 * ((Ts + oldT3d(i, J, K)) / 2 + 17.8) ^ -0.181 * Abs(oldT3d(i, J, K) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    exteriorair = exteriorair * sideroughness
                    intheattotconvection = exteriorair * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcallength
                    inteionradiationtotemp1 = exteriorair * oldT3d(i, J, K) + emmform * bolt * (oldT3d(i, J, K) + 273) ^ 4
                    q3d(i, J, K) = deltay3d(i, J, K) * deltax3d(i, J, K) * (intheattotconvection - inteionradiationtotemp1)
                ElseIf J = N And K = O And i > 2 Then 'This is the vertical corner beyond concbottom
                    exteriorair = characlength * 0.27820808696020616 * ((Ts + oldT3d(i, J, K)) / 2 + 17.8) ^ -0.181 * Abs(oldT3d(i, J, K) - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
                    exteriorair = exteriorair * sideroughness
                    intheattotconvection = exteriorair * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcalwidth
                    inteionradiationtotemp1 = exteriorair * oldT3d(i, J, K) + emmform * bolt * (oldT3d(i, J, K) + 273) ^ 4
                    exteriorradiationtotemp2 = exteriorair * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcallength
                    intheatradiationtotemp2 = exteriorair * oldT3d(i, J, K) + emmform * bolt * (oldT3d(i, J, K) + 273) ^ 4
                    q3d(i, J, K) = deltay3d(i, J, K) * deltaz3d(i, J, K) * (intheattotconvection - inteionradiationtotemp1) + deltax3d(i, J, K) * deltay3d(i, J, K) * (exteriorradiationtotemp2 - intheatradiationtotemp2)
                ElseIf i > 2 And i <= concbottom And J < N And K < O Then 'All the elements surrounding the void space of the centerline thermal bridge
                    q3d(i, J, K) = s3d(i, J, K) * deltax3d(i, J, K) * deltay3d(i, J, K) * deltaz3d(i, J, K)
                Else
                End If
                ' The 3D check also subtracts the two z neighbours in a23d. At K = 1 it reads
                ' a23d(i, J, 0), so that array needs index 0 in the third dimension.
                If ap3d(i, J, K) - a03d(i, J - 1, K) - a03d(i, J, K) - a13d(i - 1, J, K) - a13d(i, J, K) - a23d(i, J, K - 1) - a23d(i, J, K) <= 0 Then
                    MsgBox("You have a stability problem in node " & i & ", " & J & "The row, a0, a0(j-1), a1(i-1), a1 are  " & ksoil & " " & row3d(i, J, K) & " " & k3d(i, J - 1, K) & " " & k3d(i, J, K) & " " & k3d(i - 1, J, K) & " " & dx3d(i, J, K) & " concbottom " & concbottom)
                End If
            Next
            Next
        Next
    End Sub

End Class
