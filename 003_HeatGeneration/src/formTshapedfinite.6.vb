' Steps an explicit two-dimensional finite-difference temperature model of a concrete
' cross-section through successive construction stages, on a grid with a rectangular corner region
' cut away. backgroundcalculator_DoWork runs the stages in a fixed order. Each stepping stage
' shown here sets roughness and flags, then repeats a fixed per-step sequence that ends by
' building q and advancing oldT to newT. The stages share the step counter time and pass on
' markers (timetoremoval, timechart, timeblanket, timechart2), so later stages write their
' snapshots into T after the earlier ones. calcqafterformremoval adds convection, radiation and
' solar terms on each exposed face once the forms are off.
Partial Public Class formTshapedfinite
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Node arrays are indexed (row j, column i). In the update, a0(j, i) weights the link between
    ''' columns i and i+1, and a1(j, i) weights the link between rows j and j+1. ap is the node's
    ''' own coefficient and ap1 is the divisor. s is a rate that is multiplied by deltax*deltay to
    ''' give a node's generated heat, and q holds each node's net heat. oldT and newT hold the
    ''' current and next step, and T keeps saved snapshots, whose third index is the snapshot
    ''' number.
    ''' </summary>
    Public deltax(,) As Double,
    deltay(,) As Double,
    Tinf() As Double,
    a0(,) As Double,
    a1(,) As Double,
    ap(,) As Double,
    ap1(,) As Double,
    s(,) As Double,
    q(,) As Double,
    T(,,) As Double,
    oldT(,) As Double,
    newT(,) As Double


    ''' <summary>
    ''' Fills q for the cross-section after the forms are off, using oldT, so surface exchange is
    ''' evaluated at the previous step. Nodes in the cut-away corner and on row 1 get zero. Every
    ''' other node starts with its generation and, if it lies on a face, is overwritten by one of
    ''' the boundary blocks below. Those blocks add deltax times the net flux through a horizontal
    ''' face, deltay times the net flux through a vertical face, or both.
    ''' </summary>
    Sub calcqafterformremoval()
        ' calculates the heat flux

        Dim I As Integer
        Dim J As Integer
        ' hwithn is the face-dependent factor fed into each h formula, and it is reassigned before
        ' every use.
        Dim hwithn As Double
        Dim qfornonsurface As Double
        Dim qforsurface As Double

        ' Columns run only to N - 1 in this method, and that last column is also where the
        ' vertical faces below the cut sit.
        Dim lastrowinconcrete As Integer = N - 1
        Dim bottomrow As Integer
        ' These two bounds frame the cut-away corner, whose nodes have I > rowbeforetop and J <
        ' rowafterbottom. Example: topcorner 5 and bottomcorner 8 put the upper vertical face on
        ' column 4 for rows 3 to 8, and the horizontal face under the cut on row 9 from column 5
        ' on.
        Dim rowbeforetop As Integer = topcorner - 1
        Dim rowafterbottom As Integer = bottomcorner + 1

        ' The precast choice moves the bottom face onto row M, while any other choice puts it on
        ' row M - 1. The two branches walk the same node classes in the same order.
        If formtoc.frmconstructioninputs.cbocapbottom.Text <> "Precast Concrete" Then

            bottomrow = M - 1
            For J = 1 To bottomrow
                For I = 1 To lastrowinconcrete

                    ' And binds tighter than Or, so this reads (J < rowafterbottom And I >
                    ' rowbeforetop) Or J = 1.
                    If J < rowafterbottom And I > rowbeforetop Or J = 1 Then
                        q(J, I) = 0
                    Else : q(J, I) = s(J, I) * deltax(J, I) * deltay(J, I)
                    End If

                    ' check for top node
                    If J = 2 And I < rowbeforetop Then
                        ' Upper faces use 10.15 when Ts exceeds the node's old temperature and
                        ' 20.4 otherwise. The bottom-face blocks use the reverse pairing, and
                        ' vertical faces always use 15.89.
                        If Ts > oldT(J, I) Then
                            hwithn = 10.15
                        Else : hwithn = 20.4
                        End If
                        ' The coefficient scales with roughness, with the mean of Ts and the node
                        ' temperature, with the absolute temperature difference and with wind.
                        ' When oldT equals Ts the difference term is 0, so htop is 0 and only
                        ' radiation and solar remain. The mean must stay above -17.8, or the
                        ' fractional power of a negative base yields NaN.
                        htop = toproughness * hwithn * 0.27820808696020616 * (((Ts + oldT(J, I)) / 2 + 17.8) ^ (-0.181)) * (Math.Abs(oldT(J, I) - Ts) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)

                        ' Gains into a horizontal face are convection from Ts, absorbed longwave
                        ' from Tsapp and absorbed solar. The +273 shifts Celsius to kelvin for the
                        ' fourth-power radiation terms.
                        qforsurface = (htop * Ts) + (alphaconc * airemmisivity * bolt * ((Tsapp + 273) ^ 4)) + (alphaconc * solar)
                        ' Losses from the face are evaluated at the node's own old temperature:
                        ' convection plus its emitted radiation.
                        qfornonsurface = (htop * oldT(J, I)) + (emmconc * bolt * ((oldT(J, I) + 273) ^ 4))
                        ' The net exchange is per unit face length, so it is scaled by deltax, the
                        ' width of a horizontal face, before the generation is added. Example:
                        ' deltax 0.05 and a net 200 contribute 10.
                        q(J, I) = (deltax(J, I) * (qforsurface - qfornonsurface)) + (s(J, I) * deltax(J, I) * deltay(J, I))
                    End If

                    ' top right corner
                    If J = 2 And I = rowbeforetop Then

                        If Ts > oldT(J, I) Then
                            hwithn = 10.15
                        Else : hwithn = 20.4
                        End If
                        htop = toproughness * hwithn * 0.27820808696020616 * (((Ts + oldT(J, I)) / 2 + 17.8) ^ (-0.181)) * (Math.Abs(oldT(J, I) - Ts) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                        ' hwithn is reused: once htop is formed, it is reset to the vertical-face
                        ' value before hside.
                        hwithn = 15.89
                        hside = sideroughness * hwithn * 0.27820808696020616 * (((Ts + oldT(J, I)) / 2 + 17.8) ^ (-0.181)) * (Math.Abs(oldT(J, I) - Ts) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)

                        qforsurface = (htop * Ts) + (alphaconc * airemmisivity * bolt * ((Tsapp + 273) ^ 4)) + (alphaconc * solar)
                        qfornonsurface = (htop * oldT(J, I)) + (emmconc * bolt * ((oldT(J, I) + 273) ^ 4))
                        ' Vertical faces also absorb longwave from the ground, because
                        ' groundemmissivityside is added to airemmisivity. They take only the
                        ' formsolarcalwidth share of solar.
                        Dim qsideforsurface As Double = (hside * Ts) + (alphaconc * (airemmisivity + groundemmissivityside) * bolt * ((Tsapp + 273) ^ 4)) + (alphaconc * solar * formsolarcalwidth)
                        Dim qsidefornonsurface As Double = (hside * oldT(J, I)) + (emmconc * bolt * ((oldT(J, I) + 273) ^ 4))
                        ' This corner node has one exposed horizontal face and one exposed
                        ' vertical face, so both net fluxes are added, scaled by deltax and deltay
                        ' respectively.
                        q(J, I) = (deltax(J, I) * (qforsurface - qfornonsurface)) + (deltay(J, I) * (qsideforsurface - qsidefornonsurface)) + (s(J, I) * deltax(J, I) * deltay(J, I))
                    End If

                    ' side node
                    If J > 2 And I = rowbeforetop And J < rowafterbottom Then
                        hwithn = 15.89
                        ' This is a vertical face only, so its net flux is scaled by deltay, the
                        ' height of the face.
                        hside = sideroughness * hwithn * 0.27820808696020616 * (((Ts + oldT(J, I)) / 2 + 17.8) ^ (-0.181)) * (Math.Abs(oldT(J, I) - Ts) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                        Dim qsideforsurface As Double = (hside * Ts) + (alphaconc * (airemmisivity + groundemmissivityside) * bolt * ((Tsapp + 273) ^ 4)) + (alphaconc * solar * formsolarcalwidth)
                        Dim qsidefornonsurface As Double = (hside * oldT(J, I)) + (emmconc * bolt * ((oldT(J, I) + 273) ^ 4))
                        q(J, I) = (deltay(J, I) * (qsideforsurface - qsidefornonsurface)) + (s(J, I) * deltax(J, I) * deltay(J, I))
                    End If

                    ' bottom right corner
                    If J = rowafterbottom And I = rowbeforetop Then
                        ' This inner corner has no exposed face: it gets only its generation,
                        ' as the default set above.
                        q(J, I) = s(J, I) * deltax(J, I) * deltay(J, I)
                    End If

                    ' top node
                    If J = rowafterbottom And I > rowbeforetop Then

                        If Ts > oldT(J, I) Then
                            hwithn = 10.15
                        Else : hwithn = 20.4
                        End If
                        htop = toproughness * hwithn * 0.27820808696020616 * (((Ts + oldT(J, I)) / 2 + 17.8) ^ (-0.181)) * (Math.Abs(oldT(J, I) - Ts) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)

                        qforsurface = (htop * Ts) + (alphaconc * airemmisivity * bolt * ((Tsapp + 273) ^ 4)) + (alphaconc * solar)
                        qfornonsurface = (htop * oldT(J, I)) + (emmconc * bolt * ((oldT(J, I) + 273) ^ 4))
                        ' This is the horizontal face under the cut, treated like the top face on
                        ' row 2. A node here with I = lastrowinconcrete also matches the next
                        ' block, which overwrites it, so that block must stay after this one.
                        q(J, I) = (deltax(J, I) * (qforsurface - qfornonsurface)) + (s(J, I) * deltax(J, I) * deltay(J, I))
                    End If

                    ' bottom left corner
                    If J = rowafterbottom And I = lastrowinconcrete Then

                        ' This is the outer corner where the face under the cut meets the lower
                        ' vertical face, so it takes both exchanges.
                        If Ts > oldT(J, I) Then
                            hwithn = 10.15
                        Else : hwithn = 20.4
                        End If
                        htop = toproughness * hwithn * 0.27820808696020616 * (((Ts + oldT(J, I)) / 2 + 17.8) ^ (-0.181)) * (Math.Abs(oldT(J, I) - Ts) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                        hwithn = 15.89
                        hside = sideroughness * hwithn * 0.27820808696020616 * (((Ts + oldT(J, I)) / 2 + 17.8) ^ (-0.181)) * (Math.Abs(oldT(J, I) - Ts) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)

                        qforsurface = (htop * Ts) + (alphaconc * airemmisivity * bolt * ((Tsapp + 273) ^ 4)) + (alphaconc * solar)
                        qfornonsurface = (htop * oldT(J, I)) + (emmconc * bolt * ((oldT(J, I) + 273) ^ 4))
                        Dim qsideforsurface As Double = (hside * Ts) + (alphaconc * (airemmisivity + groundemmissivityside) * bolt * ((Tsapp + 273) ^ 4)) + (alphaconc * solar * formsolarcalwidth)
                        Dim qsidefornonsurface As Double = (hside * oldT(J, I)) + (emmconc * bolt * ((oldT(J, I) + 273) ^ 4))
                        q(J, I) = (deltax(J, I) * (qforsurface - qfornonsurface)) + (deltay(J, I) * (qsideforsurface - qsidefornonsurface)) + (s(J, I) * deltax(J, I) * deltay(J, I))
                    End If

                    'side node
                    If J > rowafterbottom And I = lastrowinconcrete And J < bottomrow Then
                        ' J < bottomrow leaves the last row to the bottom-corner block.
                        hwithn = 15.89
                        hside = sideroughness * hwithn * 0.27820808696020616 * (((Ts + oldT(J, I)) / 2 + 17.8) ^ (-0.181)) * (Math.Abs(oldT(J, I) - Ts) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                        Dim qsideforsurface As Double = (hside * Ts) + (alphaconc * (airemmisivity + groundemmissivityside) * bolt * ((Tsapp + 273) ^ 4)) + (alphaconc * solar * formsolarcalwidth)
                        Dim qsidefornonsurface As Double = (hside * oldT(J, I)) + (emmconc * bolt * ((oldT(J, I) + 273) ^ 4))
                        q(J, I) = (deltay(J, I) * (qsideforsurface - qsidefornonsurface)) + (s(J, I) * deltax(J, I) * deltay(J, I))
                    End If

                    ' bottom corner
                    If J = bottomrow And I = lastrowinconcrete Then

                        ' On the bottom face the pairing is reversed relative to upper faces: 20.4
                        ' applies when Ts exceeds the node's old temperature.
                        If Ts > oldT(J, I) Then
                            hwithn = 20.4
                        Else : hwithn = 10.15
                        End If
                        hbottom = bottomroughness * hwithn * 0.27820808696020616 * (((Ts + oldT(J, I)) / 2 + 17.8) ^ (-0.181)) * (Math.Abs(oldT(J, I) - Ts) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                        hwithn = 15.89
                        hside = sideroughness * hwithn * 0.27820808696020616 * (((Ts + oldT(J, I)) / 2 + 17.8) ^ (-0.181)) * (Math.Abs(oldT(J, I) - Ts) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)

                        ' The bottom face has no solar term. Its longwave gain uses
                        ' groundemmissivitybottom in addition to airemmisivity.
                        qforsurface = (hbottom * Ts) + (alphaconc * (airemmisivity + groundemmissivitybottom) * bolt * ((Tsapp + 273) ^ 4))
                        qfornonsurface = (hbottom * oldT(J, I)) + (emmconc * bolt * ((oldT(J, I) + 273) ^ 4))
                        Dim qsideforsurface As Double = (hside * Ts) + (alphaconc * (airemmisivity + groundemmissivityside) * bolt * ((Tsapp + 273) ^ 4)) + (alphaconc * solar * formsolarcalwidth)
                        Dim qsidefornonsurface As Double = (hside * oldT(J, I)) + (emmconc * bolt * ((oldT(J, I) + 273) ^ 4))
                        q(J, I) = (deltax(J, I) * (qforsurface - qfornonsurface)) + (deltay(J, I) * (qsideforsurface - qsidefornonsurface)) + (s(J, I) * deltax(J, I) * deltay(J, I))
                    End If

                    ' bottom node
                    If J = bottomrow And I < lastrowinconcrete Then

                        If Ts > oldT(J, I) Then
                            hwithn = 20.4
                        Else : hwithn = 10.15
                        End If
                        hbottom = bottomroughness * hwithn * 0.27820808696020616 * (((Ts + oldT(J, I)) / 2 + 17.8) ^ (-0.181)) * (Math.Abs(oldT(J, I) - Ts) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                        qforsurface = (hbottom * Ts) + (alphaconc * (airemmisivity + groundemmissivitybottom) * bolt * ((Tsapp + 273) ^ 4))
                        qfornonsurface = (hbottom * oldT(J, I)) + (emmconc * bolt * ((oldT(J, I) + 273) ^ 4))
                        q(J, I) = (deltax(J, I) * (qforsurface - qfornonsurface)) + (s(J, I) * deltax(J, I) * deltay(J, I))

                    End If

                    ' This is the stability check for the explicit step. The weight the node's own
                    ' old temperature gets in the update is ap minus its four link coefficients,
                    ' and it must be positive; otherwise a message box names the node. The check
                    ' runs for every node in the loop, including the zeroed ones.
                    If ((ap(J, I) - a0(J, I - 1) - a0(J, I) - a1(J - 1, I)) - a1(J, I)) <= 0 Then _
                        MsgBox("You have a stability problem in node " & J & ", " & I)

                Next
            Next
        Else

            bottomrow = M
            For J = 1 To bottomrow
                For I = 1 To lastrowinconcrete

                    If J < rowafterbottom And I > rowbeforetop Or J = 1 Then
                        q(J, I) = 0
                    Else : q(J, I) = s(J, I) * deltax(J, I) * deltay(J, I)
                    End If

                    ' check for top node
                    If J = 2 And I < rowbeforetop Then
                        If Ts > oldT(J, I) Then
                            hwithn = 10.15
                        Else : hwithn = 20.4
                        End If
                        htop = toproughness * hwithn * 0.27820808696020616 * (((Ts + oldT(J, I)) / 2 + 17.8) ^ (-0.181)) * (Math.Abs(oldT(J, I) - Ts) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)

                        qforsurface = (htop * Ts) + (alphaconc * airemmisivity * bolt * ((Tsapp + 273) ^ 4)) + (alphaconc * solar)
                        qfornonsurface = (htop * oldT(J, I)) + (emmconc * bolt * ((oldT(J, I) + 273) ^ 4))
                        q(J, I) = (deltax(J, I) * (qforsurface - qfornonsurface)) + (s(J, I) * deltax(J, I) * deltay(J, I))
                    End If

                    ' top right corner
                    If J = 2 And I = rowbeforetop Then

                        If Ts > oldT(J, I) Then
                            hwithn = 10.15
                        Else : hwithn = 20.4
                        End If
                        htop = toproughness * hwithn * 0.27820808696020616 * (((Ts + oldT(J, I)) / 2 + 17.8) ^ (-0.181)) * (Math.Abs(oldT(J, I) - Ts) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                        hwithn = 15.89
                        hside = sideroughness * hwithn * 0.27820808696020616 * (((Ts + oldT(J, I)) / 2 + 17.8) ^ (-0.181)) * (Math.Abs(oldT(J, I) - Ts) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)

                        qforsurface = (htop * Ts) + (alphaconc * airemmisivity * bolt * ((Tsapp + 273) ^ 4)) + (alphaconc * solar)
                        qfornonsurface = (htop * oldT(J, I)) + (emmconc * bolt * ((oldT(J, I) + 273) ^ 4))
                        Dim qsideforsurface As Double = (hside * Ts) + (alphaconc * (airemmisivity + groundemmissivityside) * bolt * ((Tsapp + 273) ^ 4)) + (alphaconc * solar * formsolarcalwidth)
                        Dim qsidefornonsurface As Double = (hside * oldT(J, I)) + (emmconc * bolt * ((oldT(J, I) + 273) ^ 4))
                        q(J, I) = (deltax(J, I) * (qforsurface - qfornonsurface)) + (deltay(J, I) * (qsideforsurface - qsidefornonsurface)) + (s(J, I) * deltax(J, I) * deltay(J, I))
                    End If

                    ' side node
                    If J > 2 And I = rowbeforetop And J < rowafterbottom Then
                        hwithn = 15.89
                        hside = sideroughness * hwithn * 0.27820808696020616 * (((Ts + oldT(J, I)) / 2 + 17.8) ^ (-0.181)) * (Math.Abs(oldT(J, I) - Ts) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                        Dim qsideforsurface As Double = (hside * Ts) + (alphaconc * (airemmisivity + groundemmissivityside) * bolt * ((Tsapp + 273) ^ 4)) + (alphaconc * solar * formsolarcalwidth)
                        Dim qsidefornonsurface As Double = (hside * oldT(J, I)) + (emmconc * bolt * ((oldT(J, I) + 273) ^ 4))
                        q(J, I) = (deltay(J, I) * (qsideforsurface - qsidefornonsurface)) + (s(J, I) * deltax(J, I) * deltay(J, I))
                    End If

                    ' bottom right corner
                    If J = rowafterbottom And I = rowbeforetop Then
                        q(J, I) = s(J, I) * deltax(J, I) * deltay(J, I)
                    End If

                    ' top node
                    If J = rowafterbottom And I > rowbeforetop Then

                        If Ts > oldT(J, I) Then
                            hwithn = 10.15
                        Else : hwithn = 20.4
                        End If
                        htop = toproughness * hwithn * 0.27820808696020616 * (((Ts + oldT(J, I)) / 2 + 17.8) ^ (-0.181)) * (Math.Abs(oldT(J, I) - Ts) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)

                        qforsurface = (htop * Ts) + (alphaconc * airemmisivity * bolt * ((Tsapp + 273) ^ 4)) + (alphaconc * solar)
                        qfornonsurface = (htop * oldT(J, I)) + (emmconc * bolt * ((oldT(J, I) + 273) ^ 4))
                        q(J, I) = (deltax(J, I) * (qforsurface - qfornonsurface)) + (s(J, I) * deltax(J, I) * deltay(J, I))
                    End If

                    ' bottom left corner
                    If J = rowafterbottom And I = lastrowinconcrete Then

                        If Ts > oldT(J, I) Then
                            hwithn = 10.15
                        Else : hwithn = 20.4
                        End If
                        htop = toproughness * hwithn * 0.27820808696020616 * (((Ts + oldT(J, I)) / 2 + 17.8) ^ (-0.181)) * (Math.Abs(oldT(J, I) - Ts) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                        hwithn = 15.89
                        hside = sideroughness * hwithn * 0.27820808696020616 * (((Ts + oldT(J, I)) / 2 + 17.8) ^ (-0.181)) * (Math.Abs(oldT(J, I) - Ts) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)

                        qforsurface = (htop * Ts) + (alphaconc * airemmisivity * bolt * ((Tsapp + 273) ^ 4)) + (alphaconc * solar)
                        qfornonsurface = (htop * oldT(J, I)) + (emmconc * bolt * ((oldT(J, I) + 273) ^ 4))
                        Dim qsideforsurface As Double = (hside * Ts) + (alphaconc * (airemmisivity + groundemmissivityside) * bolt * ((Tsapp + 273) ^ 4)) + (alphaconc * solar * formsolarcalwidth)
                        Dim qsidefornonsurface As Double = (hside * oldT(J, I)) + (emmconc * bolt * ((oldT(J, I) + 273) ^ 4))
                        q(J, I) = (deltax(J, I) * (qforsurface - qfornonsurface)) + (deltay(J, I) * (qsideforsurface - qsidefornonsurface)) + (s(J, I) * deltax(J, I) * deltay(J, I))
                    End If

                    ' side node
                    If J > rowafterbottom And I = lastrowinconcrete And J < bottomrow Then
                        hwithn = 15.89
                        hside = sideroughness * hwithn * 0.27820808696020616 * (((Ts + oldT(J, I)) / 2 + 17.8) ^ (-0.181)) * (Math.Abs(oldT(J, I) - Ts) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                        Dim qsideforsurface As Double = (hside * Ts) + (alphaconc * (airemmisivity + groundemmissivityside) * bolt * ((Tsapp + 273) ^ 4)) + (alphaconc * solar * formsolarcalwidth)
                        Dim qsidefornonsurface As Double = (hside * oldT(J, I)) + (emmconc * bolt * ((oldT(J, I) + 273) ^ 4))
                        q(J, I) = (deltay(J, I) * (qsideforsurface - qsidefornonsurface)) + (s(J, I) * deltax(J, I) * deltay(J, I))
                    End If

                    ' bottom corner
                    If J = bottomrow And I = lastrowinconcrete Then

                        If Ts > oldT(J, I) Then
                            hwithn = 20.4
                        Else : hwithn = 10.15
                        End If
                        hbottom = bottomroughness * hwithn * 0.27820808696020616 * (((Ts + oldT(J, I)) / 2 + 17.8) ^ (-0.181)) * (Math.Abs(oldT(J, I) - Ts) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                        hwithn = 15.89
                        hside = sideroughness * hwithn * 0.27820808696020616 * (((Ts + oldT(J, I)) / 2 + 17.8) ^ (-0.181)) * (Math.Abs(oldT(J, I) - Ts) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)

                        qforsurface = (hbottom * Ts) + (alphaconc * (airemmisivity + groundemmissivitybottom) * bolt * ((Tsapp + 273) ^ 4))
                        qfornonsurface = (hbottom * oldT(J, I)) + (emmconc * bolt * ((oldT(J, I) + 273) ^ 4))
                        Dim qsideforsurface As Double = (hside * Ts) + (alphaconc * (airemmisivity + groundemmissivityside) * bolt * ((Tsapp + 273) ^ 4)) + (alphaconc * solar * formsolarcalwidth)
                        Dim qsidefornonsurface As Double = (hside * oldT(J, I)) + (emmconc * bolt * ((oldT(J, I) + 273) ^ 4))
                        q(J, I) = (deltax(J, I) * (qforsurface - qfornonsurface)) + (deltay(J, I) * (qsideforsurface - qsidefornonsurface))
                    End If

                    ' bottom node
                    If J = bottomrow And I < lastrowinconcrete Then

                        If Ts > oldT(J, I) Then
                            hwithn = 20.4
                        Else : hwithn = 10.15
                        End If
                        hbottom = bottomroughness * hwithn * 0.27820808696020616 * (((Ts + oldT(J, I)) / 2 + 17.8) ^ (-0.181)) * (Math.Abs(oldT(J, I) - Ts) ^ 0.266) * ((1 + (2.8566 * wind)) ^ 0.5)
                        qforsurface = (hbottom * Ts) + (alphaconc * (airemmisivity + groundemmissivitybottom) * bolt * ((Tsapp + 273) ^ 4))
                        qfornonsurface = (hbottom * oldT(J, I)) + (emmconc * bolt * ((oldT(J, I) + 273) ^ 4))
                        q(J, I) = (deltax(J, I) * (qforsurface - qfornonsurface))

                    End If

                    If ((ap(J, I) - a0(J, I - 1) - a0(J, I) - a1(J - 1, I)) - a1(J, I)) <= 0 Then _
                        MsgBox("You have a stability problem in node " & J & ", " & I)

                Next
            Next
        End If

    End Sub

    ''' <summary>
    ''' Advances each active node one explicit step. newT is the link-weighted sum of the four
    ''' neighbours' old temperatures, plus q, plus the node's old temperature times ap less its link
    ''' coefficients, all divided by ap1. Rows start at 2, so row 1 is not advanced in this stage.
    ''' The neighbour reads reach i - 1, i + 1, j - 1 and j + 1, so the arrays need one spare index
    ''' around the loop range.
    ''' </summary>
    Sub calctempbeforeblanket()
        'calculates the temperatures

        Dim j As Integer
        Dim i As Integer

        For j = 2 To M
            For i = 1 To N
                ' skips all concrete nodes that are not needed
                If (j < bottomcorner And i > topcorner) Then
                    Continue For
                End If

                ' performs the high speed algorithm to calculate the temp using
                ' arrays for efficiency
                newT(j, i) = (oldT(j, i - 1) * a0(j, i - 1)) + (oldT(j, i + 1) * a0(j, i)) + _
                       (oldT(j - 1, i) * a1(j - 1, i)) + (oldT(j + 1, i) * a1(j, i)) + _
                       q(j, i) + (ap(j, i) - a0(j, i - 1) - a0(j, i) - a1(j - 1, i) - a1(j, i)) * oldT(j, i)
                ' Example: ap = ap1 = 10, four link coefficients of 1, neighbours at 20, the node
                ' at 30 and q = 0 give (80 + 6 * 30) / 10 = 26.
                newT(j, i) = newT(j, i) / ap1(j, i)

            Next
        Next

        ' stores the old T to repeat the process

        For j = 1 To M
            ' The copy runs only after the full sweep, so every node in this step read neighbour
            ' values from the previous step. It also covers the skipped nodes, which receive
            ' whatever newT last held for them.
            For i = 1 To N
                oldT(j, i) = newT(j, i)
            Next
        Next

        ' checks to see if you want to save the data at this time
        If time / numtimes = Convert.ToDouble(Decimal.Truncate(time / numtimes)) Then
            ' This branch is reached only when time is an exact multiple of numtimes. With
            ' numtimes 6, time 12 gives 2 and saves snapshot 2, while time 13 gives 2.1667 and
            ' saves nothing.
            For j = 1 To M
                For i = 1 To N
                    T(j, i, time / numtimes) = newT(j, i)
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Uses the same explicit update as calctempbeforeblanket, except that rows start at 1, so row
    ''' 1 is advanced too. The snapshot rule and index are the same, so both stages write one
    ''' continuous sequence in T.
    ''' </summary>
    Sub calctempafterblanket()
        'calculates the temperatures

        Dim j As Integer
        Dim i As Integer

        For j = 1 To M
            For i = 1 To N
                ' skips all concrete nodes that are not needed
                If (j < bottomcorner And i > topcorner) Then
                    Continue For
                End If

                ' performs the high speed algorithm to calculate the temp using
                ' arrays for efficiency
                newT(j, i) = oldT(j, i - 1) * a0(j, i - 1) + oldT(j, i + 1) * a0(j, i) + _
                       oldT(j - 1, i) * a1(j - 1, i) + oldT(j + 1, i) * a1(j, i) + _
                       q(j, i) + (ap(j, i) - a0(j, i - 1) - a0(j, i) - a1(j - 1, i) - a1(j, i)) * oldT(j, i)
                newT(j, i) = newT(j, i) / ap1(j, i)
            Next
        Next

        ' stores the old T to repeat the process

        For j = 1 To M
            For i = 1 To N
                oldT(j, i) = newT(j, i)
            Next
        Next

        ' checks to see if you want to save the data at this time
        If time / numtimes = Convert.ToDouble(Decimal.Truncate(time / numtimes)) Then
            For j = 1 To M
                For i = 1 To N
                    T(j, i, time / numtimes) = newT(j, i)
                Next
            Next
        End If

    End Sub

    ''' <summary>
    ''' Explicit update for the stage after form removal. Columns stop at N - 1, and the skip test
    ''' uses &lt;= and &gt;=. This matches the corner that calcqafterformremoval zeroes, so row
    ''' bottomcorner and column topcorner inside the corner are not updated.
    ''' </summary>
    Sub calctempafterformremoval()
        'calculates the temperatures

        Dim j As Integer
        Dim i As Integer

        For j = 1 To M
            For i = 1 To N - 1
                ' skips all concrete nodes that are not needed

                If (j <= bottomcorner And i >= topcorner) Then
                    Continue For
                End If


                ' performs the high speed algorithm to calculate the temp using
                ' arrays for efficiency
                newT(j, i) = (oldT(j, i - 1) * a0(j, i - 1)) + _
                             (oldT(j, i + 1) * a0(j, i)) + _
                             (oldT(j - 1, i) * a1(j - 1, i)) + _
                             (oldT(j + 1, i) * a1(j, i)) + _
                              q(j, i) + (ap(j, i) - a0(j, i - 1) - a0(j, i) - a1(j - 1, i) - a1(j, i)) * oldT(j, i)
                newT(j, i) = newT(j, i) / ap1(j, i)
            Next
        Next

        ' stores the old T to repeat the process

        For j = 1 To M
            ' The copy still spans all N columns, although the sweep stops at N - 1.
            For i = 1 To N
                oldT(j, i) = newT(j, i)
            Next
        Next

        ' checks to see if you want to save the data at this time
        If (time - timetoremoval) / numtimesform = _
           Convert.ToDouble(Decimal.Truncate((time - timetoremoval) / numtimesform)) Then
            ' Snapshots here count from timetoremoval every numtimesform steps and are offset by
            ' timechart. Example: timetoremoval 120, numtimesform 10 and time 140 give 2, so the
            ' snapshot goes to index timechart + 2.
            For j = 1 To M
                For i = 1 To N
                    T(j, i, timechart + ((time - timetoremoval) / numtimesform)) = newT(j, i)
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Uses the same update as calctempafterblanket. Its snapshots count from timeblanket every
    ''' numtimesblanket steps and are offset by timechart2.
    ''' </summary>
    Sub calctempwithsideblanket()
        'calculates the temperatures

        Dim j As Integer
        Dim i As Integer

        For j = 1 To M
            For i = 1 To N
                ' skips all concrete nodes that are not needed
                If (j < bottomcorner And i > topcorner) Then
                    Continue For
                End If


                ' performs the high speed algorithm to calculate the temp using
                ' arrays for efficiency
                newT(j, i) = (oldT(j, i - 1) * a0(j, i - 1)) + _
                             (oldT(j, i + 1) * a0(j, i)) + _
                             (oldT(j - 1, i) * a1(j - 1, i)) + _
                             (oldT(j + 1, i) * a1(j, i)) + _
                              q(j, i) + (ap(j, i) - a0(j, i - 1) - a0(j, i) - a1(j - 1, i) - a1(j, i)) * oldT(j, i)
                newT(j, i) = newT(j, i) / ap1(j, i)
            Next
        Next

        ' stores the old T to repeat the process

        For j = 1 To M
            For i = 1 To N
                oldT(j, i) = newT(j, i)
            Next
        Next

        ' checks to see if you want to save the data at this time
        If (time - timeblanket) / numtimesblanket = Convert.ToDouble(Decimal.Truncate((time - timeblanket) / numtimesblanket)) Then
            For j = 1 To M
                For i = 1 To N
                    T(j, i, timechart2 + ((time - timeblanket) / numtimesblanket)) = newT(j, i)
                Next
            Next
        End If
    End Sub


    ''' <summary>
    ''' Runs on the BackgroundWorker thread, keeping the whole simulation off the UI thread. The
    ''' call order is required: each stage continues the shared time counter, and it leaves the
    ''' markers and the changed deltat that the next stage reads.
    ''' </summary>
    Private Sub backgroundcalculator_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)

        ' runs the temperature profile code on a different thread

        firstinitialization()
        ' Stage lengths must be split before the first stepping stage, because its loop count
        ' comes from beforeblanket.
        assignruntimesforconstructionstages()

        ' calculates all the appropriate temperatures etc.
        calcfinitebeforeblankets()

        calcfinitewithblanketsontop()


        ' then after form removal
        calcfiniteafterformremoval()

        ' Both tests are on the same Boolean, so exactly one side-curing stage runs.
        If hasblanket = True Then calcfinitewithcureblanketonside()

        If hasblanket = False Then calcfinitewithoutcureblanketonside()

        ' determines the concentration of the chloride in the concrete
        calculatechloridedata()

        ' tells the main program that it is finished
        finishcalculations()

    End Sub

    ''' <summary>
    ''' Resets the run state before any stepping: time starts at 1, the blanket and form flags are
    ''' off and roughness takes its formed values. The set-up routines then run in the order listed.
    ''' </summary>
    Sub firstinitialization()
        'initial modules to work

        time = 1
        formbeenremoved = False

        ' initializes no blanket
        blanketon = False
        cureblanketontop = False

        'set the roughness factors
        toproughness = 1.52
        sideroughness = 1
        bottomroughness = 1

        issurfacerough = False

        assignconstants()
        assigntimeincrement()
        redimarrays()
        constantarrays()
        singlevariables()
        Tinf(0) = Ts
        initializearrays()
        calckandCp()
        initializeap1()

    End Sub

    ''' <summary>
    ''' Splits the run of totaltime * 24 hours into four stage lengths in hours, and in each branch
    ''' the four add up to totaltime * 24. Example: totaltime 7, timeform 72 and blanketcuretime 12
    ''' give 12, 60, 96 and 0.
    ''' </summary>
    Sub assignruntimesforconstructionstages()

        If timeform < totaltime * 24 And specialcure = False Then
            beforeblanket = blanketcuretime
            beforeremoval = timeform - blanketcuretime
            afterremoval = totaltime * 24 - timeform
            afterblanket = 0
        ElseIf specialcure = True Then
            beforeblanket = blanketcuretime
            beforeremoval = timeform - blanketcuretime
            afterremoval = timedelay
            afterblanket = totaltime * 24 - timeform - timedelay
        Else
            ' The forms stay on to the end of the run, so everything after the blanket time goes
            ' to the before-removal stage. For example, totaltime 7 with blanketcuretime 12 gives
            ' 12 and 156.
            beforeblanket = blanketcuretime
            beforeremoval = totaltime * 24 - beforeblanket
            afterremoval = 0
            afterblanket = 0
        End If

    End Sub

    Sub calcfinitebeforeblankets()

        Dim I As Long

        toproughness = 1.52
        sideroughness = 1
        bottomroughness = 1

        ' The step count is hours * 3600 / deltat, truncated, so any fraction of a step is
        ' dropped. For example, 12 hours with deltat 300 gives 144 steps.
        For I = 1 To Decimal.Truncate((beforeblanket * 3600) / (deltat))

            calckandCp()
            calca0()
            calca1()
            calcap()
            calcteetc()
            calcqbeforeblanket()
            ' The temperature update comes last in each step because it reads a0, a1, ap, ap1 and
            ' q.
            calctempbeforeblanket()

            time = time + 1
            singlevariables()

        Next
        ' time has already moved one past the last completed step, so time - 1 marks the end of
        ' this stage.
        timetoblanketontop = time - 1

        timechartblanketontop = (time - 1) / numtimes
    End Sub

    ''' <summary>
    ''' Runs the second stage, with the top blanket on, for beforeremoval hours using the same
    ''' per-step sequence. Either footing plastic option sets the top roughness to 1; otherwise it
    ''' stays at 1.52.
    ''' </summary>
    Sub calcfinitewithblanketsontop()

        ' special formwork
        If _
            (formtoc.frmconstructioninputs.chkfootblackplastic.Checked = True Or
             formtoc.frmconstructioninputs.chkfootclear.Checked = True) Then
            toproughness = 1
        Else
            toproughness = 1.52
        End If

        cureblanketontop = True

        Dim I As Long

        For I = 1 To Decimal.Truncate((beforeremoval * 3600) / deltat)

            calckandCp()
            calca0()
            calca1()
            calcap()
            calcteetc()

            calcqafterblanket()
            calctempafterblanket()

            time = time + 1
            singlevariables()
        Next

        ' These mark the last step and snapshot index of the formed stages, and the after-removal
        ' update and timechart2 count from them.
        timetoremoval = time - 1
        timechart = (time - 1) / numtimes

        formbeenremoved = True
        ' deltat switches to afterform only after this loop, so every later stage's step count
        ' divides by afterform.
        deltat = afterform
    End Sub

    ''' <summary>
    ''' Runs the third stage with the forms off: all three faces get roughness 1.52, and the form
    ''' flags are cleared.
    ''' </summary>
    Sub calcfiniteafterformremoval()

        ' surface roughness factors
        issurfacerough = True

        toproughness = 1.52
        sideroughness = 1.52
        bottomroughness = 1.52

        ' special formwork
        steelformsonside = False
        steelformsonbottom = False

        usewidthform = False
        usebottomform = False

        ' These are called again here, after the flag changes above and after the previous stage
        ' set deltat to afterform.
        constantarrays()

        initializeap1()

        ' With afterremoval 0 no step runs, yet timeblanket and timechart2 are still set, so the
        ' next stage starts at the same time.
        If Not (afterremoval = 0) Then

            Dim I As Long

            For I = 1 To Decimal.Truncate((afterremoval * 3600) / deltat)


                calckandCp()
                calca0()
                calca1()
                calcap()
                calcteetc()
                calcqafterformremoval()
                calctempafterformremoval()

                time = time + 1
                singlevariables()

            Next

        End If

        ' timechart2 equals the last snapshot index calctempafterformremoval can reach, because
        ' timechart was timetoremoval / numtimes. Example: timetoremoval 120, numtimes 6,
        ' timeblanket 180 and numtimesform 10 give 20 + 6 = 26, so calctempwithsideblanket first
        ' saves at 27.
        timeblanket = time - 1

        ' to add blanket to side
        timechart2 = timetoremoval / numtimes + ((timeblanket - timetoremoval) / numtimesform)

        ' blanketon is set last, so it is already on for whichever side stage runs next.
        blanketon = True

    End Sub

End Class
