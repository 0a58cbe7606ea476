Partial Public Class formrectfootingfinite
    Inherits System.Windows.Forms.Form

    ' 2-D half section of a footing on a seal slab. Rows 2 to bottomcorner hold the footing
    ' (columns 1 to topcorner - 1 concrete, topcorner its form, air beyond), rows bottomcorner + 1
    ' to sealslabbottom the seal slab (columns 1 to N - 1 concrete, N its form) and the rows below
    ' the soil. Row 1 is the footing's top blanket. Before the footing is placed only the slab
    ' and soil compute, and row bottomcorner serves as the slab's blanket.

    Public Sub assignconstants2dsealslab()
        Dim slabintervals, sideintervals As Integer
        Dim slabside As Double
        Call assigndimensions1d()
        bottomcorner = Fix(CDec(y / nodesizey)) + 2
        nodesizey = y / (bottomcorner - 2)
        slabintervals = Math.Max(1, Fix(CDec(sealy / nodesizey)))
        nodesizeysealslab = sealy / slabintervals
        sealslabbottom = bottomcorner + 1 + slabintervals
        M = sealslabbottom + Fix(CDec(soildepth / nodesizey))
        topcorner = Fix(CDec(x / 2 / nodesizex)) + 2
        nodesizex = x / 2 / (topcorner - 2)
        ' The slab reaches past the footing form by slabside on each side.
        slabside = (sealx - x) / 2 - frmconstructioninputs.formthick
        sideintervals = Math.Max(1, Fix(CDec(slabside / nodesizex)))
        nodesizexsealslab = slabside / sideintervals
        N = topcorner + sideintervals + 1
        concbottom = bottomcorner + 1
        concside = topcorner - 1
        deltatconc = frmconstructioninputs.deltat
        afterform = deltatconc
        If frmconstructioninputs.chkfootingsidesshaded.Checked Then solarshadedornot = 0
        Call constantsforeverything()
    End Sub

    Public Sub constantarrays2dsealslab()
        Dim i, j As Integer
        For i = 1 To M
            For j = 1 To N - 1
                If j < topcorner Then
                    deltax(i, j) = nodesizex
                    dx(i, j) = nodesizex / 2
                Else
                    deltax(i, j) = nodesizexsealslab
                    dx(i, j) = nodesizexsealslab / 2
                End If
            Next
            deltax(i, 1) = nodesizex / 2
            deltax(i, topcorner - 1) = nodesizex / 2
            deltax(i, topcorner) = formthick
            dx(i, topcorner) = formthick
            deltax(i, N) = formthick
            dx(i, N) = formthick
        Next
        For j = 1 To N
            deltay(1, j) = topblanketthick
            dy(1, j) = topblanketthick
            For i = 2 To M
                If i > bottomcorner And i <= sealslabbottom Then
                    deltay(i, j) = nodesizeysealslab
                    dy(i, j) = nodesizeysealslab / 2
                Else
                    deltay(i, j) = nodesizey
                    dy(i, j) = nodesizey / 2
                End If
            Next
            deltay(2, j) = nodesizey / 2
            deltay(bottomcorner, j) = nodesizey / 2
            deltay(bottomcorner + 1, j) = nodesizeysealslab / 2
            deltay(sealslabbottom, j) = nodesizeysealslab / 2
            deltay(M, j) = nodesizey / 2
        Next
        Call calclocations2d(concbottom, concside)
    End Sub

    Public Sub initializearrays2dsealslab()
        Dim i, j As Integer
        For i = 0 To M
            For j = 0 To N
                If i <= sealslabbottom Then
                    oldT(i, j) = freshtemp
                ElseIf i = M Then
                    oldT(i, j) = soiltemp
                Else
                    oldT(i, j) = calcsoiltempprofile((i - sealslabbottom) * nodesizey / 0.3048)
                End If
                newT(i, j) = oldT(i, j)
                T(i, j, 0) = oldT(i, j)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Materials of the seal-slab grid. The slab's blanket lies in the footing's bottom half cell,
    ''' so its conductivity and density are scaled to the blanket's own thickness; air beside the
    ''' footing only keeps a heat capacity and is never linked. At the footing placement the
    ''' footing region (not yet hydrated) takes the placement temperature and starts without a top
    ''' blanket.
    ''' </summary>
    Public Sub calckandCp2dsealslab()
        Dim i, j As Integer
        If footingonsealslab And oldte(bottomcorner, 1) = 0 Then
            For i = 1 To bottomcorner
                For j = 0 To topcorner
                    oldT(i, j) = freshtemp
                    newT(i, j) = freshtemp
                Next
            Next
            cureblanketontop = False
        End If
        For i = 1 To M
            For j = 1 To N
                If i > sealslabbottom Then
                    k2d(i, j) = ksoil
                    Cp(i, j) = cpsoil
                    row(i, j) = rowsoil
                ElseIf i > bottomcorner And j < N Then
                    k2d(i, j) = kconcsealslab * (1.33 - 0.33 * alpha(i, j))
                    Cp(i, j) = concretecp(alpha(i, j), oldT(i, j), rowconcsealslab, Wcsealslab, Wasealslab, Casealslab, Wwsealslab)
                    row(i, j) = rowconcsealslab
                ElseIf i > bottomcorner Or (j = topcorner And footingonsealslab And i > 1) Then
                    k2d(i, j) = kform
                    Cp(i, j) = cpform
                    row(i, j) = rowform
                ElseIf Not footingonsealslab Then
                    k2d(i, j) = topblanketk * deltay(i, j) / topblanketthick
                    Cp(i, j) = topblanketcp
                    row(i, j) = topblanketrow * topblanketthick / deltay(i, j)
                ElseIf j > topcorner Then
                    k2d(i, j) = 0.026
                    Cp(i, j) = 1005
                    row(i, j) = 1.2
                ElseIf i = 1 Then
                    k2d(i, j) = topblanketk
                    Cp(i, j) = topblanketcp
                    row(i, j) = topblanketrow
                Else
                    k2d(i, j) = kconc * (1.33 - 0.33 * alpha(i, j))
                    Cp(i, j) = concretecp(alpha(i, j), oldT(i, j), rowconc, Wc, Wa, Ca, Ww)
                    row(i, j) = rowconc
                End If
            Next
        Next
    End Sub

    Public Sub initializeap12dsealslab()
        Call initializeap12d()
    End Sub

    Public Sub calcap2dsealslab()
        Call calcap2d()
    End Sub

    ''' <summary>
    ''' Nodes that exist at this stage: slab and soil always, the slab's blanket row while it is
    ''' on, and after the placement the footing, its form and its top blanket row.
    ''' </summary>
    Private Function sealslabactive(ByVal i As Integer, ByVal j As Integer) As Boolean
        If i > bottomcorner Then Return True
        If Not footingonsealslab Then Return i = bottomcorner And sealslabcureblanketon
        Return j <= topcorner
    End Function

    ''' <summary>
    ''' Links as calca02d, cut where a node does not exist and at removed forms: the footing's at
    ''' topcorner and the slab's at N.
    ''' </summary>
    Public Sub calca02dsealslab()
        Call calca02d()
        For i As Integer = 1 To M
            For j As Integer = 1 To N - 1
                If Not (sealslabactive(i, j) And sealslabactive(i, j + 1)) Then a0(i, j) = 0
            Next
            If formbeenremoved And i <= bottomcorner Then a0(i, topcorner - 1) = 0
            If sealslabformbeenremoved And i > bottomcorner And i <= sealslabbottom Then a0(i, N - 1) = 0
        Next
    End Sub

    Public Sub calca12dsealslab()
        Call calca12d()
        For j As Integer = 1 To N
            For i As Integer = 1 To M - 1
                If Not (sealslabactive(i, j) And sealslabactive(i + 1, j)) Then a1(i, j) = 0
            Next
        Next
    End Sub

    ''' <summary>
    ''' Hydration of the slab with its own mix (the precast panel mix and the seal hydration
    ''' parameters).
    ''' </summary>
    Public Sub calcteetc2dsealslabbeforefooting()
        For i As Integer = bottomcorner + 1 To sealslabbottom
            For j As Integer = 1 To N - 1
                s(i, j) = hydrationrate(oldte(i, j), Qtotal(i, j), alpha(i, j), oldT(i, j), Esealslab, Tausealslab, Betasealslab, alphausealslab, Husealslab * Wcsealslab)
            Next
        Next
    End Sub

    Public Sub calcteetc2dsealslabwithfooting()
        Call calcteetc2dsealslabbeforefooting()
        For i As Integer = 2 To bottomcorner
            For j As Integer = 1 To topcorner - 1
                s(i, j) = hydrationrate(oldte(i, j), Qtotal(i, j), alpha(i, j), oldT(i, j), E, Tau, Beta, alphau, Hu * Wc)
            Next
        Next
    End Sub

    Public Sub calctempbeforeblanketbeforefooting2d()
        Call advancetemps2d(bottomcorner + 1, 0, 0, N, M + 1)
    End Sub

    Public Sub calctempbeforeblanketbeforefootingsteelforms2d()
        Call advancetemps2d(bottomcorner + 1, 0, 0, N - 1, M + 1)
    End Sub

    Public Sub calctempaftercurebeforefooting2d()
        Call advancetemps2d(bottomcorner, 0, 0, N, M + 1)
    End Sub

    Public Sub calctempaftercureblanketbeforefootingsteelforms2d()
        Call advancetemps2d(bottomcorner, 0, 0, N - 1, M + 1)
    End Sub

    Public Sub calctempbeforeblanketafterfooting2d()
        Call advancetemps2d(2, bottomcorner, topcorner, N - 1, M + 1)
    End Sub

    Public Sub calctempbeforeblanketafterfooting2dsteelforms()
        Call advancetemps2d(2, bottomcorner, topcorner - 1, N - 1, M + 1)
    End Sub

    Public Sub calctempafterblanketafterfooting2d()
        Call advancetemps2d(1, bottomcorner, topcorner, N - 1, M + 1)
    End Sub

    Public Sub calctempafterblanketafterfooting2dsteelforms()
        Call advancetemps2d(1, bottomcorner, topcorner - 1, N - 1, M + 1)
    End Sub

End Class
