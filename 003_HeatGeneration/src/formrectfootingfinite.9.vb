Partial Public Class formrectfootingfinite
    Inherits Form

	''' <summary>
	''' Variant with layer i = 2 as the exposed top and j, k stopping at N - 1, O - 1. Every branch
	''' adds s3d times the cell volume, and the stability test subtracts only the j and i
	''' neighbours, not a23d.
	''' </summary>
	Public Sub calcqbeforeblanketsteelforms3d()
		Dim i, j, k As Integer
		Dim TcoefO, Tempheff1, Tempheff2, Tempheff3 As Double

		Dim emmef As Double
		Dim TempRadHeff1, TempRadHeff2 As Double

        ' With these bounds, j = N - 1 and k = O - 1 are the outer side planes, and rows j = N and
        ' k = O get no q3d from this method.
        For i = 1 To M
            For j = 1 To N - 1
                For k = 1 To O - 1

                    ' A top-row node colder than the air starts from 10.15, and any other node
                    ' starts from 20.4. The branch that runs then rescales this base.
                    If Ts > oldT3d(i, j, k) And i = 2 Then
                        TcoefO = 10.15
                    Else
                        TcoefO = 20.4
                    End If
                    If j = N Then
                        TcoefO = 15.89
                    End If


                    ' The ElseIf chain stops at the first match: top face, top corner and top
                    ' edges, j side, k side, vertical edge, interior. A node that matches no
                    ' branch, such as i = 1 or an interior node below concbottom, leaves q3d
                    ' unchanged from its earlier value.
                    If i = 2 And j < N - 1 And k < O - 1 Then

                        ' The base is multiplied by the mean film temperature to the power -0.181,
                        ' |T - Ts| to the power 0.266, and √(1 + 2.8566·wind). Example: Ts = 20, T
                        ' = 30, wind = 0 gives 20.4·0.2782·42.8^-0.181·10^0.266 ≈ 5.31. When T
                        ' equals Ts, the difference factor is 0, so convection vanishes and only
                        ' radiation and sun remain. The mean (Ts + T)/2 must stay above -17.8,
                        ' because a negative base raised to a fractional power gives NaN.
                        TcoefO = TcoefO * 0.27820808696020616 * ((Ts + oldT3d(i, j, k)) / 2.0 + 17.8) ^ ( - 0.181) * Math.Abs(oldT3d(i, j, k) - Ts) ^ (0.266) * (1.0 + 2.8566 * wind) ^ (0.5)
                        TcoefO = TcoefO * toproughness

                        ' Gain per unit top area: convection from air at Ts, sky long-wave with
                        ' Tsapp shifted to kelvin by +273 and weighted by alphaconc·airemmisivity,
                        ' and absorbed sun alphaconc·solar. The ground emissivity slot is 0 here,
                        ' while side faces add groundemmisivity.
                        Tempheff1 = TcoefO * Ts + alphaconc * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                        ' Loss per unit top area: convection to the air plus emmconc·bolt·(T +
                        ' 273)^4, both taken from the previous temperature field.
                        Tempheff2 = (TcoefO * oldT3d(i, j, k) + emmconc * bolt * (oldT3d(i, j, k) + 273.0) ^ 4)

                        ' Net flux times the top area deltax·deltaz, plus the source over the cell
                        ' volume. Example: a 0.1 by 0.2 top face with a net flux of 50 contributes
                        ' 1.0 before the source is added.
                        q3d(i, j, k) = deltax3d(i, j, k) * deltaz3d(i, j, k) * (Tempheff1 - Tempheff2) + s3d(i, j, k) * deltax3d(i, j, k) * deltay3d(i, j, k) * deltaz3d(i, j, k)

                    ElseIf i = 2 And (j = N - 1 Or k = O - 1) Then 'top node corner and top edges

                        TcoefO = TcoefO * 0.27820808696020616 * ((Ts + oldT3d(i, j, k)) / 2.0 + 17.8) ^ ( - 0.181) * Math.Abs(oldT3d(i, j, k) - Ts) ^ (0.266) * (1.0 + 2.8566 * wind) ^ (0.5)
                        TcoefO = TcoefO * toproughness

                        ' The corner exchanges through three faces. These are the top (deltax ×
                        ' deltaz), the j side (deltay × deltaz, sun scaled by formsolarcalwidth)
                        ' and the k side (deltax × deltay, sun scaled by formsolarcallength), each
                        ' with its own gain and loss pair. A top edge node has the top and one
                        ' side.
                        Tempheff1 = TcoefO * Ts + alphaform * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                        ' The top part of an edge or corner uses alphaform and emmform for sky
                        ' radiation but keeps alphaconc for the solar gain.
                        Tempheff2 = TcoefO * oldT3d(i, j, k) + emmform * bolt * (oldT3d(i, j, k) + 273) ^ 4

                        ' The j side face adds groundemmisivity to the incoming long-wave and
                        ' scales solar by formsolarcalwidth. The k side pair below does the same
                        ' with formsolarcallength.
                        TempRadHeff1 = TcoefO * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcalwidth
                        TempRadHeff2 = (TcoefO * oldT3d(i, j, k) + emmform * bolt * (oldT3d(i, j, k) + 273) ^ 4)

                        Tempheff3 = TcoefO * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcallength
                        emmef = (TcoefO * oldT3d(i, j, k) + emmform * bolt * (oldT3d(i, j, k) + 273) ^ 4)

                        ' A top edge node has only the side face it lies on.
                        If j < N - 1 Then TempRadHeff2 = TempRadHeff1
                        ' Copying the gain into the loss makes that face's difference zero. With j
                        ' < N - 1 the j side term drops, with k < O - 1 the k side term drops, and
                        ' only at j = N - 1, k = O - 1 do all three faces count.
                        If k < O - 1 Then emmef = Tempheff3
                        ' Example: at j = N - 1 and k = 3 < O - 1, the last face bracket is
                        ' Tempheff3 - Tempheff3 = 0, so only the top face, the j side and the
                        ' source remain.
                        q3d(i, j, k) = deltax3d(i, j, k) * deltaz3d(i, j, k) * (Tempheff1 - Tempheff2) + deltay3d(i, j, k) * deltaz3d(i, j, k) * (TempRadHeff1 - TempRadHeff2) + deltax3d(i, j, k) * deltay3d(i, j, k) * (Tempheff3 - emmef) + s3d(i, j, k) * deltax3d(i, j, k) * deltay3d(i, j, k) * deltaz3d(i, j, k)

                    ElseIf i > 2 And j = N - 1 And k < O - 1 And i <= concbottom Then

                        TcoefO = TcoefO * 0.27820808696020616 * ((Ts + oldT3d(i, j, k)) / 2.0 + 17.8) ^ ( - 0.181) * Math.Abs(oldT3d(i, j, k) - Ts) ^ (0.266) * (1.0 + 2.8566 * wind) ^ (0.5)
                        ' Side faces and the vertical edge use sideroughness; the top face uses
                        ' toproughness.
                        TcoefO = TcoefO * sideroughness

                        ' j side face nodes from i = 3 to concbottom exchange through area
                        ' deltay·deltaz only. Deeper nodes on this face match no branch.
                        TempRadHeff1 = TcoefO * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcalwidth
                        TempRadHeff2 = (TcoefO * oldT3d(i, j, k) + emmform * bolt * (oldT3d(i, j, k) + 273) ^ 4)

                        q3d(i, j, k) = deltay3d(i, j, k) * deltaz3d(i, j, k) * (TempRadHeff1 - TempRadHeff2) + s3d(i, j, k) * deltax3d(i, j, k) * deltay3d(i, j, k) * deltaz3d(i, j, k)

                    ElseIf i > 2 And j < N - 1 And k = O - 1 And i <= concbottom Then

                        TcoefO = TcoefO * 0.27820808696020616 * ((Ts + oldT3d(i, j, k)) / 2.0 + 17.8) ^ ( - 0.181) * Math.Abs(oldT3d(i, j, k) - Ts) ^ (0.266) * (1.0 + 2.8566 * wind) ^ (0.5)
                        TcoefO = TcoefO * sideroughness

                        TempRadHeff1 = TcoefO * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcallength
                        TempRadHeff2 = (TcoefO * oldT3d(i, j, k) + emmform * bolt * (oldT3d(i, j, k) + 273) ^ 4)

                        ' The k side face area is deltax·deltay, the same product the corner
                        ' branch uses for its k term.
                        q3d(i, j, k) = deltay3d(i, j, k) * deltax3d(i, j, k) * (TempRadHeff1 - TempRadHeff2) + s3d(i, j, k) * deltax3d(i, j, k) * deltay3d(i, j, k) * deltaz3d(i, j, k)

                    ElseIf j = N - 1 And k = O - 1 And i > 2 Then

                        ' The vertical edge branch has no concbottom bound, so it sets q3d for
                        ' edge nodes at every depth from i = 3 to M.
                        TcoefO = TcoefO * 0.27820808696020616 * ((Ts + oldT3d(i, j, k)) / 2.0 + 17.8) ^ ( - 0.181) * Math.Abs(oldT3d(i, j, k) - Ts) ^ (0.266) * (1.0 + 2.8566 * wind) ^ (0.5)
                        TcoefO = TcoefO * sideroughness

                        TempRadHeff1 = TcoefO * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcalwidth
                        TempRadHeff2 = (TcoefO * oldT3d(i, j, k) + emmform * bolt * (oldT3d(i, j, k) + 273) ^ 4)

                        ' Tempheff1 and emmef are reused here for the k side pair, holding
                        ' side-face values rather than top-face ones.
                        Tempheff1 = TcoefO * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcallength
                        emmef = (TcoefO * oldT3d(i, j, k) + emmform * bolt * (oldT3d(i, j, k) + 273) ^ 4)

                        q3d(i, j, k) = deltay3d(i, j, k) * deltaz3d(i, j, k) * (TempRadHeff1 - TempRadHeff2) + deltax3d(i, j, k) * deltay3d(i, j, k) * (Tempheff1 - emmef) + s3d(i, j, k) * deltax3d(i, j, k) * deltay3d(i, j, k) * deltaz3d(i, j, k)

                    ElseIf i > 2 And i <= concbottom And j < N - 1 And k < O - 1 Then

                        ' Interior nodes down to concbottom get only the source over the cell
                        ' volume, with no surface exchange.
                        q3d(i, j, k) = s3d(i, j, k) * deltax3d(i, j, k) * deltay3d(i, j, k) * deltaz3d(i, j, k)

                    End If

                    ' ap3d minus a03d(j - 1), a03d(j), a13d(i - 1) and a13d(i) must be positive.
                    ' At i = 1 or j = 1 this reads index 0 of those arrays. The loop does not stop
                    ' on failure, so a bad setup can raise one modal box per node.
                    If ap3d(i, j, k) - a03d(i, j - 1, k) - a03d(i, j, k) - a13d(i - 1, j, k) - a13d(i, j, k) <= 0.0 Then

                        MsgBox("You have a stability problem in node " & i & ", " & j)

                    End If

                Next
            Next
        Next

	End Sub
	''' <summary>
	''' Variant with i = 1 as the top and j, k running to the full N and O, so the outer planes are
	''' j = N and k = O. Only interior nodes add s3d, and the stability test also subtracts the k
	''' neighbours a23d.
	''' </summary>
	Public Sub calcqaftercureblanket3d()

		Dim i, j, k As Integer
		Dim TcoefO, Tempheff1, Tempheff2, Tempheff3 As Double
		Dim emmef As Double
        Dim TempRadHeff1, TempRadHeff2 As Double

        ' Full ranges here: j = N and k = O are the side planes handled below.
        For i = 1 To M
            For j = 1 To N
                For k = 1 To O
                    If Ts > oldT3d(i, j, k) And i = 1 Then
                        TcoefO = 10.15
                    Else
                        TcoefO = 20.4
                    End If
                    ' Because j reaches N in this loop, every node on the j = N plane, top ones
                    ' included, starts from 15.89 before the correlation.
                    If j = N Then
                        TcoefO = 15.89
                    End If
                    ' Same face sorting as the first variant, shifted up one layer: the top face
                    ' is at i = 1, and side faces and edges begin at i = 2.
                    If i = 1 And j < N And k < O Then

                        TcoefO = TcoefO * 0.27820808696020616 * ((Ts + oldT3d(i, j, k)) / 2.0 + 17.8) ^ ( - 0.181) * Math.Abs(oldT3d(i, j, k) - Ts) ^ (0.266) * (1.0 + 2.8566 * wind) ^ (0.5)
                        TcoefO = TcoefO * toproughness

                        Tempheff1 = TcoefO * Ts + alphaconc * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                        Tempheff2 = (TcoefO * oldT3d(i, j, k) + emmconc * bolt * (oldT3d(i, j, k) + 273.0) ^ 4)

                        ' No source term on the top face in this method.
                        q3d(i, j, k) = deltax3d(i, j, k) * deltaz3d(i, j, k) * (Tempheff1 - Tempheff2)

                    ElseIf i = 1 And (j = N Or k = O) Then 'top node corner and top edges


                        TcoefO = TcoefO * 0.27820808696020616 * ((Ts + oldT3d(i, j, k)) / 2.0 + 17.8) ^ ( - 0.181) * Math.Abs(oldT3d(i, j, k) - Ts) ^ (0.266) * (1.0 + 2.8566 * wind) ^ (0.5)
                        TcoefO = TcoefO * toproughness

                        Tempheff1 = TcoefO * Ts + alphaform * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                        Tempheff2 = TcoefO * oldT3d(i, j, k) + emmform * bolt * (oldT3d(i, j, k) + 273) ^ 4


                        TempRadHeff1 = TcoefO * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcalwidth
                        TempRadHeff2 = TcoefO * oldT3d(i, j, k) + emmform * bolt * (oldT3d(i, j, k) + 273) ^ 4


                        Tempheff3 = TcoefO * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcallength
                        emmef = TcoefO * oldT3d(i, j, k) + emmform * bolt * (oldT3d(i, j, k) + 273) ^ 4


                        ' A top edge node has only the side face it lies on.
                        If j < N Then TempRadHeff2 = TempRadHeff1
                        ' Gain copied into loss zeroes the k side term for k < O; together with
                        ' the j line above, only the j = N, k = O corner keeps three faces.
                        If k < O Then emmef = Tempheff3
                        ' The corner and edge heat term here has surface exchange only and no s3d
                        ' contribution.
                        q3d(i, j, k) = deltax3d(i, j, k) * deltaz3d(i, j, k) * (Tempheff1 - Tempheff2) + deltay3d(i, j, k) * deltaz3d(i, j, k) * (TempRadHeff1 - TempRadHeff2) + deltax3d(i, j, k) * deltay3d(i, j, k) * (Tempheff3 - emmef)

                    ElseIf i > 1 And j = N And k < O And i <= concbottom Then


                        TcoefO = TcoefO * 0.27820808696020616 * ((Ts + oldT3d(i, j, k)) / 2.0 + 17.8) ^ ( - 0.181) * Math.Abs(oldT3d(i, j, k) - Ts) ^ (0.266) * (1.0 + 2.8566 * wind) ^ (0.5)
                        TcoefO = TcoefO * sideroughness

                        TempRadHeff1 = TcoefO * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcalwidth
                        TempRadHeff2 = TcoefO * oldT3d(i, j, k) + emmform * bolt * (oldT3d(i, j, k) + 273) ^ 4

                        ' A j side node between i = 2 and concbottom gets surface exchange only,
                        ' over area deltay·deltaz.
                        q3d(i, j, k) = deltay3d(i, j, k) * deltaz3d(i, j, k) * (TempRadHeff1 - TempRadHeff2)

                    ElseIf i > 1 And j < N And k = O And i <= concbottom Then

                        TcoefO = TcoefO * 0.27820808696020616 * ((Ts + oldT3d(i, j, k)) / 2.0 + 17.8) ^ ( - 0.181) * Math.Abs(oldT3d(i, j, k) - Ts) ^ (0.266) * (1.0 + 2.8566 * wind) ^ (0.5)
                        TcoefO = TcoefO * sideroughness

                        TempRadHeff1 = TcoefO * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcallength
                        TempRadHeff2 = TcoefO * oldT3d(i, j, k) + emmform * bolt * (oldT3d(i, j, k) + 273) ^ 4

                        q3d(i, j, k) = deltay3d(i, j, k) * deltax3d(i, j, k) * (TempRadHeff1 - TempRadHeff2)

                    ElseIf j = N And k = O And i > 1 Then

                        ' The j = N, k = O vertical edge is handled for every i from 2 to M,
                        ' regardless of concbottom.
                        TcoefO = TcoefO * 0.27820808696020616 * ((Ts + oldT3d(i, j, k)) / 2.0 + 17.8) ^ ( - 0.181) * Math.Abs(oldT3d(i, j, k) - Ts) ^ (0.266) * (1.0 + 2.8566 * wind) ^ (0.5)
                        TcoefO = TcoefO * sideroughness

                        TempRadHeff1 = TcoefO * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcalwidth
                        TempRadHeff2 = TcoefO * oldT3d(i, j, k) + emmform * bolt * (oldT3d(i, j, k) + 273) ^ 4


                        Tempheff1 = TcoefO * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcallength
                        emmef = TcoefO * oldT3d(i, j, k) + emmform * bolt * (oldT3d(i, j, k) + 273) ^ 4

                        ' The vertical edge sums the j side bracket (width-scaled sun) and the k
                        ' side bracket (length-scaled sun).
                        q3d(i, j, k) = deltay3d(i, j, k) * deltaz3d(i, j, k) * (TempRadHeff1 - TempRadHeff2) + deltax3d(i, j, k) * deltay3d(i, j, k) * (Tempheff1 - emmef)

                    ElseIf i > 1 And i <= concbottom And j < N And k < O Then
                        ' Nodes below concbottom that are not on the vertical edge match no branch
                        ' and keep their previous q3d.
                        q3d(i, j, k) = s3d(i, j, k) * deltax3d(i, j, k) * deltay3d(i, j, k) * deltaz3d(i, j, k)

                    End If

                    ' Adds a23d(k - 1) and a23d(k) to the four neighbours of the first variant. At
                    ' k = 1 this reads a23d index 0.
                    If ap3d(i, j, k) - a03d(i, j - 1, k) - a03d(i, j, k) - a13d(i - 1, j, k) - a13d(i, j, k) - a23d(i, j, k - 1) - a23d(i, j, k) <= 0.0 Then

                        MsgBox("You have a stability problem in node " & i & ", " & j & " " & k & " " & a23d(i, j, k) & " " & dz3d(i, j, k))

                    End If

                Next
            Next
        Next


    End Sub
    ''' <summary>
    ''' Same bounds as the first variant (j to N - 1, k to O - 1), but with i = 1 as the top, so
    ''' side faces and the interior start at i = 2. The stability test here includes a23d.
    ''' </summary>
    Public Sub calcqaftercureblanketsteelforms3d()
		Dim i, j, k As Integer
		Dim TcoefO, Tempheff1, Tempheff2, Tempheff3 As Double
		Dim emmef As Double
        Dim TempRadHeff1, TempRadHeff2 As Double

        For i = 1 To M
            For j = 1 To N - 1
                For k = 1 To O - 1
                    ' Only i = 1 nodes colder than the air take 10.15, matching this method's top
                    ' layer.
                    If Ts > oldT3d(i, j, k) And i = 1 Then
                        TcoefO = 10.15
                    Else
                        TcoefO = 20.4
                    End If
                    If j = N Then
                        TcoefO = 15.89
                    End If
                    If i = 1 And j < N - 1 And k < O - 1 Then

                        TcoefO = TcoefO * 0.27820808696020616 * ((Ts + oldT3d(i, j, k)) / 2.0 + 17.8) ^ ( - 0.181) * Math.Abs(oldT3d(i, j, k) - Ts) ^ (0.266) * (1.0 + 2.8566 * wind) ^ (0.5)
                        TcoefO = TcoefO * toproughness

                        Tempheff1 = TcoefO * Ts + alphaconc * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                        Tempheff2 = (TcoefO * oldT3d(i, j, k) + emmconc * bolt * (oldT3d(i, j, k) + 273.0) ^ 4)

                        ' The top face adds no source here, while the top edge, corner, side,
                        ' vertical edge and interior branches of this method do.
                        q3d(i, j, k) = deltax3d(i, j, k) * deltaz3d(i, j, k) * (Tempheff1 - Tempheff2)

                    ElseIf i = 1 And (j = N - 1 Or k = O - 1) Then 'top node corner and top edges


                        TcoefO = TcoefO * 0.27820808696020616 * ((Ts + oldT3d(i, j, k)) / 2.0 + 17.8) ^ ( - 0.181) * Math.Abs(oldT3d(i, j, k) - Ts) ^ (0.266) * (1.0 + 2.8566 * wind) ^ (0.5)
                        TcoefO = TcoefO * toproughness

                        Tempheff1 = TcoefO * Ts + alphaform * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                        Tempheff2 = TcoefO * oldT3d(i, j, k) + emmform * bolt * (oldT3d(i, j, k) + 273) ^ 4


                        TempRadHeff1 = TcoefO * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcalwidth
                        TempRadHeff2 = TcoefO * oldT3d(i, j, k) + emmform * bolt * (oldT3d(i, j, k) + 273) ^ 4


                        Tempheff3 = TcoefO * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcallength
                        emmef = TcoefO * oldT3d(i, j, k) + emmform * bolt * (oldT3d(i, j, k) + 273) ^ 4


                        ' A top edge node has only the side face it lies on.
                        If j < N - 1 Then TempRadHeff2 = TempRadHeff1
                        ' As in the other variants, the gain is copied into the loss to drop the
                        ' side this top edge node does not lie on.
                        If k < O - 1 Then emmef = Tempheff3
                        q3d(i, j, k) = deltax3d(i, j, k) * deltaz3d(i, j, k) * (Tempheff1 - Tempheff2) + deltay3d(i, j, k) * deltaz3d(i, j, k) * (TempRadHeff1 - TempRadHeff2) + deltax3d(i, j, k) * deltay3d(i, j, k) * (Tempheff3 - emmef) + s3d(i, j, k) * deltax3d(i, j, k) * deltay3d(i, j, k) * deltaz3d(i, j, k)

                    ElseIf i > 1 And j = N - 1 And k < O - 1 And i <= concbottom Then


                        ' j side face nodes run from i = 2 down to concbottom.
                        TcoefO = TcoefO * 0.27820808696020616 * ((Ts + oldT3d(i, j, k)) / 2.0 + 17.8) ^ ( - 0.181) * Math.Abs(oldT3d(i, j, k) - Ts) ^ (0.266) * (1.0 + 2.8566 * wind) ^ (0.5)
                        TcoefO = TcoefO * sideroughness

                        TempRadHeff1 = TcoefO * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcalwidth
                        TempRadHeff2 = TcoefO * oldT3d(i, j, k) + emmform * bolt * (oldT3d(i, j, k) + 273) ^ 4

                        q3d(i, j, k) = deltay3d(i, j, k) * deltaz3d(i, j, k) * (TempRadHeff1 - TempRadHeff2) + s3d(i, j, k) * deltax3d(i, j, k) * deltay3d(i, j, k) * deltaz3d(i, j, k)

                    ElseIf i > 1 And j < N - 1 And k = O - 1 And i <= concbottom Then

                        TcoefO = TcoefO * 0.27820808696020616 * ((Ts + oldT3d(i, j, k)) / 2.0 + 17.8) ^ ( - 0.181) * Math.Abs(oldT3d(i, j, k) - Ts) ^ (0.266) * (1.0 + 2.8566 * wind) ^ (0.5)
                        TcoefO = TcoefO * sideroughness

                        TempRadHeff1 = TcoefO * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcallength
                        TempRadHeff2 = TcoefO * oldT3d(i, j, k) + emmform * bolt * (oldT3d(i, j, k) + 273) ^ 4

                        ' The k side term plus the source. Nodes deeper than concbottom on this
                        ' face match no branch.
                        q3d(i, j, k) = deltay3d(i, j, k) * deltax3d(i, j, k) * (TempRadHeff1 - TempRadHeff2) + s3d(i, j, k) * deltax3d(i, j, k) * deltay3d(i, j, k) * deltaz3d(i, j, k)

                    ElseIf j = N - 1 And k = O - 1 And i > 1 Then

                        ' Vertical edge from i = 2 to M, with no concbottom bound.
                        TcoefO = TcoefO * 0.27820808696020616 * ((Ts + oldT3d(i, j, k)) / 2.0 + 17.8) ^ ( - 0.181) * Math.Abs(oldT3d(i, j, k) - Ts) ^ (0.266) * (1.0 + 2.8566 * wind) ^ (0.5)
                        TcoefO = TcoefO * sideroughness

                        TempRadHeff1 = TcoefO * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcalwidth
                        TempRadHeff2 = TcoefO * oldT3d(i, j, k) + emmform * bolt * (oldT3d(i, j, k) + 273) ^ 4


                        Tempheff1 = TcoefO * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcallength
                        emmef = TcoefO * oldT3d(i, j, k) + emmform * bolt * (oldT3d(i, j, k) + 273) ^ 4

                        q3d(i, j, k) = deltay3d(i, j, k) * deltaz3d(i, j, k) * (TempRadHeff1 - TempRadHeff2) + deltax3d(i, j, k) * deltay3d(i, j, k) * (Tempheff1 - emmef) + s3d(i, j, k) * deltax3d(i, j, k) * deltay3d(i, j, k) * deltaz3d(i, j, k)

                    ElseIf i > 1 And i <= concbottom And j < N - 1 And k < O - 1 Then

                        ' Interior nodes from i = 2 to concbottom get only the source term.
                        q3d(i, j, k) = s3d(i, j, k) * deltax3d(i, j, k) * deltay3d(i, j, k) * deltaz3d(i, j, k)

                    End If

                    ' Same six-neighbour test as the second variant; a zero or negative margin
                    ' raises the box.
                    If ap3d(i, j, k) - a03d(i, j - 1, k) - a03d(i, j, k) - a13d(i - 1, j, k) - a13d(i, j, k) - a23d(i, j, k - 1) - a23d(i, j, k) <= 0.0 Then

                        MsgBox("You have a stability problem in node " & i & ", " & j & "The row, a0, a0(j-1), a1(i-1), a1 are  " & ksoil & " " & row3d(i, j, k) & " " & k3d(i, j - 1, k) & " " & k3d(i, j, k) & " " & k3d(i - 1, j, k) & " " & dx3d(i, j, k) & " concbottom " & concbottom)

                    End If

                Next
            Next
        Next


    End Sub
    ''' <summary>
    ''' Computes q3d node for node like the first variant: i = 2 as the top, j to N - 1, k to O - 1,
    ''' and the source on every branch. The only difference is the stability test, which also
    ''' subtracts a23d(k - 1) and a23d(k).
    ''' </summary>
    Public Sub calcqafterformremoval3d()
		Dim i, j, k As Integer
		Dim TcoefO, Tempheff1, Tempheff2, Tempheff3 As Double
		Dim emmef As Double
        Dim TempRadHeff1, TempRadHeff2 As Double


        For i = 1 To M
            For j = 1 To N - 1
                For k = 1 To O - 1


                    ' i = 2 is the top layer here, so layer 1 nodes match no branch and keep their
                    ' earlier q3d.
                    If Ts > oldT3d(i, j, k) And i = 2 Then
                        TcoefO = 10.15
                    Else
                        TcoefO = 20.4
                    End If
                    If j = N Then
                        TcoefO = 15.89
                    End If

                    ' Face sorting is the same as the first variant: top face at i = 2, and side
                    ' faces and edges from i = 3.
                    If i = 2 And j < N - 1 And k < O - 1 Then

                        TcoefO = TcoefO * 0.27820808696020616 * ((Ts + oldT3d(i, j, k)) / 2.0 + 17.8) ^ ( - 0.181) * Math.Abs(oldT3d(i, j, k) - Ts) ^ (0.266) * (1.0 + 2.8566 * wind) ^ (0.5)
                        TcoefO = TcoefO * toproughness

                        Tempheff1 = TcoefO * Ts + alphaconc * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                        Tempheff2 = (TcoefO * oldT3d(i, j, k) + emmconc * bolt * (oldT3d(i, j, k) + 273.0) ^ 4)

                        ' Net top-face flux over deltax·deltaz, plus the source over the cell
                        ' volume.
                        q3d(i, j, k) = deltax3d(i, j, k) * deltaz3d(i, j, k) * (Tempheff1 - Tempheff2) + s3d(i, j, k) * deltax3d(i, j, k) * deltay3d(i, j, k) * deltaz3d(i, j, k)

                    ElseIf i = 2 And (j = N - 1 Or k = O - 1) Then 'top node corner and top edges


                        TcoefO = TcoefO * 0.27820808696020616 * ((Ts + oldT3d(i, j, k)) / 2.0 + 17.8) ^ ( - 0.181) * Math.Abs(oldT3d(i, j, k) - Ts) ^ (0.266) * (1.0 + 2.8566 * wind) ^ (0.5)
                        TcoefO = TcoefO * toproughness

                        ' alphaform weights the sky term and alphaconc the sun on the top part of
                        ' edge and corner nodes.
                        Tempheff1 = TcoefO * Ts + alphaform * (airemmisivity + 0) * bolt * (Tsapp + 273) ^ 4 + alphaconc * solar
                        Tempheff2 = TcoefO * oldT3d(i, j, k) + emmform * bolt * (oldT3d(i, j, k) + 273) ^ 4


                        TempRadHeff1 = TcoefO * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcalwidth
                        TempRadHeff2 = TcoefO * oldT3d(i, j, k) + emmform * bolt * (oldT3d(i, j, k) + 273) ^ 4


                        Tempheff3 = TcoefO * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcallength
                        emmef = TcoefO * oldT3d(i, j, k) + emmform * bolt * (oldT3d(i, j, k) + 273) ^ 4


                        ' A top edge node has only the side face it lies on.
                        If j < N - 1 Then TempRadHeff2 = TempRadHeff1
                        If k < O - 1 Then emmef = Tempheff3
                        ' The corner keeps all three face brackets. Top edge nodes have one side
                        ' bracket zeroed by the copies above.
                        q3d(i, j, k) = deltax3d(i, j, k) * deltaz3d(i, j, k) * (Tempheff1 - Tempheff2) + deltay3d(i, j, k) * deltaz3d(i, j, k) * (TempRadHeff1 - TempRadHeff2) + deltax3d(i, j, k) * deltay3d(i, j, k) * (Tempheff3 - emmef) + s3d(i, j, k) * deltax3d(i, j, k) * deltay3d(i, j, k) * deltaz3d(i, j, k)

                    ElseIf i > 2 And j = N - 1 And k < O - 1 And i <= concbottom Then


                        TcoefO = TcoefO * 0.27820808696020616 * ((Ts + oldT3d(i, j, k)) / 2.0 + 17.8) ^ ( - 0.181) * Math.Abs(oldT3d(i, j, k) - Ts) ^ (0.266) * (1.0 + 2.8566 * wind) ^ (0.5)
                        TcoefO = TcoefO * sideroughness

                        TempRadHeff1 = TcoefO * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcalwidth
                        TempRadHeff2 = (TcoefO * oldT3d(i, j, k) + emmform * bolt * (oldT3d(i, j, k) + 273) ^ 4)

                        ' j side face from i = 3 to concbottom, area deltay·deltaz, plus the
                        ' source.
                        q3d(i, j, k) = deltay3d(i, j, k) * deltaz3d(i, j, k) * (TempRadHeff1 - TempRadHeff2) + s3d(i, j, k) * deltax3d(i, j, k) * deltay3d(i, j, k) * deltaz3d(i, j, k)

                    ElseIf i > 2 And j < N - 1 And k = O - 1 And i <= concbottom Then

                        TcoefO = TcoefO * 0.27820808696020616 * ((Ts + oldT3d(i, j, k)) / 2.0 + 17.8) ^ ( - 0.181) * Math.Abs(oldT3d(i, j, k) - Ts) ^ (0.266) * (1.0 + 2.8566 * wind) ^ (0.5)
                        TcoefO = TcoefO * sideroughness

                        TempRadHeff1 = TcoefO * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcallength
                        TempRadHeff2 = (TcoefO * oldT3d(i, j, k) + emmform * bolt * (oldT3d(i, j, k) + 273) ^ 4)

                        ' k side face from i = 3 to concbottom, area deltax·deltay, plus the
                        ' source.
                        q3d(i, j, k) = deltay3d(i, j, k) * deltax3d(i, j, k) * (TempRadHeff1 - TempRadHeff2) + s3d(i, j, k) * deltax3d(i, j, k) * deltay3d(i, j, k) * deltaz3d(i, j, k)

                    ElseIf j = N - 1 And k = O - 1 And i > 2 Then

                        ' Both faces of the vertical edge use sideroughness, and the branch runs
                        ' to i = M with no concbottom bound.
                        TcoefO = TcoefO * 0.27820808696020616 * ((Ts + oldT3d(i, j, k)) / 2.0 + 17.8) ^ ( - 0.181) * Math.Abs(oldT3d(i, j, k) - Ts) ^ (0.266) * (1.0 + 2.8566 * wind) ^ (0.5)
                        TcoefO = TcoefO * sideroughness

                        TempRadHeff1 = TcoefO * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcalwidth
                        TempRadHeff2 = (TcoefO * oldT3d(i, j, k) + emmform * bolt * (oldT3d(i, j, k) + 273) ^ 4)

                        Tempheff1 = TcoefO * Ts + alphaform * (airemmisivity + groundemmisivity) * bolt * (Tsapp + 273) ^ 4 + alphaform * solar * formsolarcallength
                        emmef = (TcoefO * oldT3d(i, j, k) + emmform * bolt * (oldT3d(i, j, k) + 273) ^ 4)

                        q3d(i, j, k) = deltay3d(i, j, k) * deltaz3d(i, j, k) * (TempRadHeff1 - TempRadHeff2) + deltax3d(i, j, k) * deltay3d(i, j, k) * (Tempheff1 - emmef) + s3d(i, j, k) * deltax3d(i, j, k) * deltay3d(i, j, k) * deltaz3d(i, j, k)

                    ElseIf i > 2 And i <= concbottom And j < N - 1 And k < O - 1 Then

                        ' Interior source only; nodes below concbottom off the vertical edge are
                        ' not assigned.
                        q3d(i, j, k) = s3d(i, j, k) * deltax3d(i, j, k) * deltay3d(i, j, k) * deltaz3d(i, j, k)

                    End If

                    ' Unlike the first variant, this check also subtracts the k neighbours. At k =
                    ' 1 it reads a23d index 0.
                    If ap3d(i, j, k) - a03d(i, j - 1, k) - a03d(i, j, k) - a13d(i - 1, j, k) - a13d(i, j, k) - a23d(i, j, k - 1) - a23d(i, j, k) <= 0.0 Then

                        MsgBox("You have a stability problem in node " & i & ", " & j & "The row, a0, a0(j-1), a1(i-1), a1 are  " & ksoil & " " & row3d(i, j, k) & " " & k3d(i, j - 1, k) & " " & k3d(i, j, k) & " " & k3d(i - 1, j, k) & " " & dx3d(i, j, k) & " concbottom " & concbottom)

                    End If

                Next
            Next
        Next


    End Sub
End Class
