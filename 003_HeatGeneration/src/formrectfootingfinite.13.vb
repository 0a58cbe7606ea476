Partial Public Class formrectfootingfinite
    Inherits System.Windows.Forms.Form

    ' 2-D half section. Column 1 lies on the centreline (no flow across it), columns 1 to N - 1 are
    ' concrete and column N is the side form, later the side blanket. Row 1 is the top blanket,
    ' rows 2 to concbottom concrete and rows concbottom + 1 to M soil; row M keeps the deep soil
    ' temperature. Steel forms and bare sides leave column N out (a0 at N - 1 is 0).

    Public Sub assignconstants2d()
        Call assigndimensions1d()
        concbottom = Fix(CDec(y / nodesizey)) + 2
        nodesizey = y / (concbottom - 2)
        M = concbottom + Fix(CDec(soildepth / nodesizey))
        N = Fix(CDec(x / 2 / nodesizex)) + 2
        nodesizex = x / 2 / (N - 2)
        concside = N - 1
        deltatconc = frmconstructioninputs.deltat
        afterform = deltatconc
        If frmconstructioninputs.chkfootingsidesshaded.Checked Then solarshadedornot = 0
        Call constantsforeverything()
    End Sub

    ''' <summary>
    ''' ReDim discards earlier results. Coefficient and temperature arrays get one spare index so
    ''' the neighbour terms at j = N and i = M can be read.
    ''' </summary>
    Public Sub redimarrays2d()
        Dim slots As Integer = totaltime * 24 * 3600 / 300
        ReDim deltax(M, N), deltay(M, N), dx(M, N), dy(M, N), k2d(M, N), Cp(M, N), row(M, N)
        ReDim a0(M + 1, N + 1), a1(M + 1, N + 1), ap(M + 1, N + 1), ap1(M + 1, N + 1)
        ReDim te(M, N), sumte(M, N), oldte(M, N), alpha(M, N), Qtotal(M, N), Qlast(M, N), s(M, N), q(M, N)
        ReDim T(M + 1, N + 1, slots), oldT(M + 1, N + 1), newT(M + 1, N + 1)
        ReDim Tinf(slots), Gradient(slots), poisson(M + 1, N + 1, slots)
        ReDim xlocation(M, N), ylocation(M, N)
        ReDim maturity(M + 1, N + 1, slots), compressstrength(M + 1, N + 1, slots)
    End Sub

    ''' <summary>
    ''' deltax/deltay are the cell sizes and dx/dy the node-to-face distances. The edge concrete
    ''' nodes hold half cells; the form column is formthick wide, so this is rebuilt whenever the
    ''' side layer changes. Locations are metres from the side face and below the top.
    ''' </summary>
    Public Sub constantarrays2d()
        Dim i, j As Integer
        For i = 1 To M
            For j = 1 To N - 1
                deltax(i, j) = nodesizex
                dx(i, j) = nodesizex / 2
            Next
            deltax(i, 1) = nodesizex / 2
            deltax(i, N - 1) = nodesizex / 2
            deltax(i, N) = formthick
            dx(i, N) = formthick
        Next
        For j = 1 To N
            deltay(1, j) = topblanketthick
            dy(1, j) = topblanketthick
            For i = 2 To M
                deltay(i, j) = nodesizey
                dy(i, j) = nodesizey / 2
            Next
            deltay(2, j) = nodesizey / 2
            deltay(concbottom, j) = nodesizey / 2
            deltay(M, j) = nodesizey / 2
        Next
        Call calclocations2d(concbottom, concside)
    End Sub

    ''' <summary>
    ''' Node positions of rows 2 to lastrow and columns 1 to lastcol as sums of node-to-face
    ''' distances: x from the side face (column lastcol) inwards, y down from the top (row 2).
    ''' </summary>
    Private Sub calclocations2d(ByVal lastrow As Integer, ByVal lastcol As Integer)
        For i As Integer = 2 To lastrow
            For j As Integer = lastcol To 1 Step -1
                If j = lastcol Then xlocation(i, j) = 0 Else xlocation(i, j) = xlocation(i, j + 1) + dx(i, j + 1) + dx(i, j)
                If i = 2 Then ylocation(i, j) = 0 Else ylocation(i, j) = ylocation(i - 1, j) + dy(i - 1, j) + dy(i, j)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Concrete, blanket and form start at the placement temperature; the soil takes the
    ''' estimated profile and its bottom row the entered soil temperature.
    ''' </summary>
    Public Sub initializearrays2d()
        Dim i, j As Integer
        For i = 0 To M
            For j = 0 To N
                If i <= concbottom Then
                    oldT(i, j) = freshtemp
                ElseIf i = M Then
                    oldT(i, j) = soiltemp
                Else
                    oldT(i, j) = calcsoiltempprofile((i - concbottom) * nodesizey / 0.3048)
                End If
                newT(i, j) = oldT(i, j)
                T(i, j, 0) = oldT(i, j)
            Next
        Next
    End Sub

    Public Sub calckandCp2d()
        Dim i, j As Integer
        For i = 1 To M
            For j = 1 To N
                If i = 1 Then
                    k2d(i, j) = topblanketk
                    Cp(i, j) = topblanketcp
                    row(i, j) = topblanketrow
                ElseIf i > concbottom Then
                    k2d(i, j) = ksoil
                    Cp(i, j) = cpsoil
                    row(i, j) = rowsoil
                ElseIf j = N Then
                    k2d(i, j) = kform
                    Cp(i, j) = cpform
                    row(i, j) = rowform
                Else
                    ' Conductivity falls from 1.33 kconc to kconc as the concrete hydrates.
                    k2d(i, j) = kconc * (1.33 - 0.33 * alpha(i, j))
                    Cp(i, j) = concretecp(alpha(i, j), oldT(i, j), rowconc, Wc, Wa, Ca, Ww)
                    row(i, j) = rowconc
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Heat capacity of each cell per step, ρ·Cp·Δx·Δy/Δt, for the current step length.
    ''' </summary>
    Public Sub initializeap12d()
        For i As Integer = 1 To M
            For j As Integer = 1 To N
                ap1(i, j) = row(i, j) * Cp(i, j) * deltax(i, j) * deltay(i, j) / deltatconc
            Next
        Next
    End Sub

    ''' <summary>
    ''' a0(i, j) links column j to j + 1: deltay over the two half resistances in series.
    ''' </summary>
    Public Sub calca02d()
        For i As Integer = 1 To M
            For j As Integer = 1 To N - 1
                a0(i, j) = deltay(i, j) / (dx(i, j) / k2d(i, j) + dx(i, j + 1) / k2d(i, j + 1))
            Next
            a0(i, 0) = 0
            a0(i, N) = 0
            If formbeenremoved And i <= concbottom Then a0(i, N - 1) = 0
        Next
    End Sub

    ''' <summary>
    ''' a1(i, j) links row i to i + 1. The top blanket row takes part from the blanket placement
    ''' until the forms come off (steel forms keep it) and again under a side blanket.
    ''' </summary>
    Public Sub calca12d()
        For j As Integer = 1 To N
            For i As Integer = 1 To M - 1
                a1(i, j) = deltax(i, j) / (dy(i, j) / k2d(i, j) + dy(i + 1, j) / k2d(i + 1, j))
            Next
            a1(0, j) = 0
            a1(M, j) = 0
            If Not cureblanketontop Or (formbeenremoved And Not steelformsused) Then a1(1, j) = 0
        Next
    End Sub

    ''' <summary>
    ''' ap keeps the previous step's capacity and ap1 takes the new one, so this runs after
    ''' calckandCp2d and before the temperatures.
    ''' </summary>
    Public Sub calcap2d()
        For i As Integer = 1 To M
            For j As Integer = 1 To N
                ap(i, j) = ap1(i, j)
                ap1(i, j) = row(i, j) * Cp(i, j) * deltax(i, j) * deltay(i, j) / deltatconc
            Next
        Next
    End Sub

    Public Sub calcteetc2d()
        For i As Integer = 2 To concbottom
            For j As Integer = 1 To N - 1
                s(i, j) = hydrationrate(oldte(i, j), Qtotal(i, j), alpha(i, j), oldT(i, j), E, Tau, Beta, alphau, Hu * Wc)
            Next
        Next
    End Sub

    Public Sub calctempbeforeblanket2d()
        Call advancetemps2d(2, concbottom, N, N, firstwaterrow())
    End Sub

    Public Sub calctempbeforeblanketsteelforms2d()
        Call advancetemps2d(2, concbottom, N - 1, N, firstwaterrow())
    End Sub

    Public Sub calctempaftercureblanket2d()
        Call advancetemps2d(1, concbottom, N, N, firstwaterrow())
    End Sub

    Public Sub calctempaftercureblanketsteelforms2d()
        Call advancetemps2d(1, concbottom, N - 1, N, firstwaterrow())
    End Sub

    Public Sub calctempafterformremoval2d()
        Call advancetemps2d(2, concbottom, N - 1, N, firstwaterrow())
    End Sub

    Public Sub calctempwithsideblanket2d()
        Call advancetemps2d(1, concbottom, N, N, firstwaterrow())
    End Sub

    ''' <summary>
    ''' First concrete row held at the water temperature on the outer face: row 2 for a submerged
    ''' footing, the water line for a partially submerged one, none (M + 1) otherwise.
    ''' </summary>
    Private Function firstwaterrow() As Integer
        If formtoc.frmshape.Choice = 3 Then Return Fix(CDec((y - waterdepth) / nodesizey)) + 2
        If formtoc.frmrectangularfooting.chksubmerged.Checked Then Return 2
        Return M + 1
    End Function

    ''' <summary>
    ''' Explicit step: each node takes its neighbours' old temperatures weighted by the links, its
    ''' boundary heat q and its own old temperature weighted by ap less the links, over ap1. Rows
    ''' firstrow to upperrow run to column upperlastcol, the rows below to lastcol; row M is held.
    ''' From waterrow to upperrow the outer node is held at the water temperature.
    ''' </summary>
    Private Sub advancetemps2d(ByVal firstrow As Integer, ByVal upperrow As Integer, ByVal upperlastcol As Integer, ByVal lastcol As Integer, ByVal waterrow As Integer)
        Dim i, j, slot As Integer
        For i = firstrow To M - 1
            For j = 1 To If(i <= upperrow, upperlastcol, lastcol)
                newT(i, j) = (oldT(i, j - 1) * a0(i, j - 1) + oldT(i, j + 1) * a0(i, j) + oldT(i - 1, j) * a1(i - 1, j) + oldT(i + 1, j) * a1(i, j) + q(i, j) + (ap(i, j) - a0(i, j - 1) - a0(i, j) - a1(i - 1, j) - a1(i, j)) * oldT(i, j)) / ap1(i, j)
            Next
            If i >= waterrow And i <= upperrow Then newT(i, upperlastcol) = watertemp
        Next
        For i = firstrow To M - 1
            For j = 1 To If(i <= upperrow, upperlastcol, lastcol)
                oldT(i, j) = newT(i, j)
            Next
        Next
        slot = chartslot()
        If slot < 0 Then Exit Sub
        For i = 1 To M
            For j = 1 To N
                T(i, j, slot) = oldT(i, j)
            Next
        Next
    End Sub

End Class
