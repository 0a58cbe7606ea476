Partial Public Class formrectfootingfinite
    Inherits System.Windows.Forms.Form

    ' 3-D quarter of the footing: the 2-D half section (rows i, columns j) repeated along the
    ' length in planes k. Plane 1 lies on the middle of the length, planes 1 to O - 1 are concrete
    ' and plane O is the end form, later the end blanket; column N and plane O are left out with
    ' steel forms and bare faces.

    Public Sub assignconstants3d()
        Call assignconstants2d()
        O = Fix(CDec(z / 2 / nodesizez)) + 2
        nodesizez = z / 2 / (O - 2)
    End Sub

    ''' <summary>
    ''' The 2-D arrays are sized as well: the chosen cross section is copied into them for the
    ''' charts, strength and stresses.
    ''' </summary>
    Public Sub redimarrays3d()
        Dim slots As Integer = totaltime * 24 * 3600 / 300
        Call redimarrays2d()
        ReDim deltax3d(M, N, O), deltay3d(M, N, O), deltaz3d(M, N, O), dx3d(M, N, O), dy3d(M, N, O), dz3d(M, N, O)
        ReDim k3d(M, N, O), Cp3d(M, N, O), row3d(M, N, O)
        ReDim a03d(M + 1, N + 1, O + 1), a13d(M + 1, N + 1, O + 1), a23d(M + 1, N + 1, O + 1), ap3d(M + 1, N + 1, O + 1), ap13d(M + 1, N + 1, O + 1)
        ReDim te3d(M, N, O), sumte3d(M, N, O), oldte3d(M, N, O), alpha3d(M, N, O), Qtotal3d(M, N, O), Qlast3d(M, N, O), s3d(M, N, O), q3d(M, N, O)
        ReDim T3d(M + 1, N + 1, O + 1, slots), oldT3d(M + 1, N + 1, O + 1), newT3d(M + 1, N + 1, O + 1)
        ReDim xlocation3d(M, N, O), ylocation3d(M, N, O), zlocation3d(M, N, O)
    End Sub

    ''' <summary>
    ''' Same x and y cells as constantarrays2d; along the length the middle and end concrete planes
    ''' hold half cells and plane O is formthick. zlocation3d is the distance from the end face.
    ''' </summary>
    Public Sub constantarrays3d()
        Call constantarrays2d()
        For i As Integer = 1 To M
            For j As Integer = 1 To N
                For k As Integer = 1 To O
                    deltax3d(i, j, k) = deltax(i, j)
                    dx3d(i, j, k) = dx(i, j)
                    deltay3d(i, j, k) = deltay(i, j)
                    dy3d(i, j, k) = dy(i, j)
                    deltaz3d(i, j, k) = nodesizez
                    dz3d(i, j, k) = nodesizez / 2
                    If k = 1 Or k = O - 1 Then deltaz3d(i, j, k) = nodesizez / 2
                    If k = O Then
                        deltaz3d(i, j, k) = formthick
                        dz3d(i, j, k) = formthick
                    End If
                    xlocation3d(i, j, k) = xlocation(i, j)
                    ylocation3d(i, j, k) = ylocation(i, j)
                    zlocation3d(i, j, k) = z / 2 - (k - 1) * nodesizez
                Next
            Next
        Next
    End Sub

    Public Sub initializearrays3d()
        Dim i, j, k As Integer
        Call initializearrays2d()
        For i = 0 To M
            For j = 0 To N
                For k = 0 To O
                    oldT3d(i, j, k) = oldT(i, j)
                    newT3d(i, j, k) = oldT(i, j)
                    T3d(i, j, k, 0) = oldT(i, j)
                Next
            Next
        Next
    End Sub

    Public Sub calckandCp3d()
        For i As Integer = 1 To M
            For j As Integer = 1 To N
                For k As Integer = 1 To O
                    If i = 1 Then
                        k3d(i, j, k) = topblanketk
                        Cp3d(i, j, k) = topblanketcp
                        row3d(i, j, k) = topblanketrow
                    ElseIf i > concbottom Then
                        k3d(i, j, k) = ksoil
                        Cp3d(i, j, k) = cpsoil
                        row3d(i, j, k) = rowsoil
                    ElseIf j = N Or k = O Then
                        k3d(i, j, k) = kform
                        Cp3d(i, j, k) = cpform
                        row3d(i, j, k) = rowform
                    Else
                        k3d(i, j, k) = kconc * (1.33 - 0.33 * alpha3d(i, j, k))
                        Cp3d(i, j, k) = concretecp(alpha3d(i, j, k), oldT3d(i, j, k), rowconc, Wc, Wa, Ca, Ww)
                        row3d(i, j, k) = rowconc
                    End If
                Next
            Next
        Next
    End Sub

    Public Sub initializeap13d()
        For i As Integer = 1 To M
            For j As Integer = 1 To N
                For k As Integer = 1 To O
                    ap13d(i, j, k) = row3d(i, j, k) * Cp3d(i, j, k) * deltax3d(i, j, k) * deltay3d(i, j, k) * deltaz3d(i, j, k) / deltatconc
                Next
            Next
        Next
    End Sub

    Public Sub calcap3d()
        For i As Integer = 1 To M
            For j As Integer = 1 To N
                For k As Integer = 1 To O
                    ap3d(i, j, k) = ap13d(i, j, k)
                    ap13d(i, j, k) = row3d(i, j, k) * Cp3d(i, j, k) * deltax3d(i, j, k) * deltay3d(i, j, k) * deltaz3d(i, j, k) / deltatconc
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Width direction: a03d(i, j, k) links column j to j + 1 through the face deltay·deltaz.
    ''' </summary>
    Public Sub calca03d()
        For i As Integer = 1 To M
            For k As Integer = 1 To O
                For j As Integer = 1 To N - 1
                    a03d(i, j, k) = deltay3d(i, j, k) * deltaz3d(i, j, k) / (dx3d(i, j, k) / k3d(i, j, k) + dx3d(i, j + 1, k) / k3d(i, j + 1, k))
                Next
                a03d(i, 0, k) = 0
                a03d(i, N, k) = 0
                If formbeenremoved And i <= concbottom Then a03d(i, N - 1, k) = 0
            Next
        Next
    End Sub

    ''' <summary>
    ''' Depth direction through the face deltax·deltaz, with the top blanket rule of calca12d.
    ''' </summary>
    Public Sub calca13d()
        For j As Integer = 1 To N
            For k As Integer = 1 To O
                For i As Integer = 1 To M - 1
                    a13d(i, j, k) = deltax3d(i, j, k) * deltaz3d(i, j, k) / (dy3d(i, j, k) / k3d(i, j, k) + dy3d(i + 1, j, k) / k3d(i + 1, j, k))
                Next
                a13d(0, j, k) = 0
                a13d(M, j, k) = 0
                If Not cureblanketontop Or (formbeenremoved And Not steelformsused) Then a13d(1, j, k) = 0
            Next
        Next
    End Sub

    ''' <summary>
    ''' Length direction: a23d(i, j, k) links plane k to k + 1 through the face deltax·deltay.
    ''' </summary>
    Public Sub calca23d()
        For i As Integer = 1 To M
            For j As Integer = 1 To N
                For k As Integer = 1 To O - 1
                    a23d(i, j, k) = deltax3d(i, j, k) * deltay3d(i, j, k) / (dz3d(i, j, k) / k3d(i, j, k) + dz3d(i, j, k + 1) / k3d(i, j, k + 1))
                Next
                a23d(i, j, 0) = 0
                a23d(i, j, O) = 0
                If formbeenremoved And i <= concbottom Then a23d(i, j, O - 1) = 0
            Next
        Next
    End Sub

    Public Sub calcteetc3d()
        For i As Integer = 2 To concbottom
            For j As Integer = 1 To N - 1
                For k As Integer = 1 To O - 1
                    s3d(i, j, k) = hydrationrate(oldte3d(i, j, k), Qtotal3d(i, j, k), alpha3d(i, j, k), oldT3d(i, j, k), E, Tau, Beta, alphau, Hu * Wc)
                Next
            Next
        Next
    End Sub

    Public Sub calctempbeforeblanket3d()
        Call advancetemps3d(2, N, O)
    End Sub

    Public Sub calctempbeforeblanketsteelforms3d()
        Call advancetemps3d(2, N - 1, O - 1)
    End Sub

    Public Sub calctempaftercureblanket3d()
        Call advancetemps3d(1, N, O)
    End Sub

    Public Sub calctempaftercureblanketsteelforms3d()
        Call advancetemps3d(1, N - 1, O - 1)
    End Sub

    Public Sub calctempafterformremoval3d()
        Call advancetemps3d(2, N - 1, O - 1)
    End Sub

    Public Sub calctempwithsideblanket3d()
        Call advancetemps3d(1, N, O)
    End Sub

    ''' <summary>
    ''' Explicit step as advancetemps2d with the two length neighbours added. Footing rows run to
    ''' column lastj and plane lastk, soil rows to N and O; row M is held, and outer faces below
    ''' the water line take the water temperature.
    ''' </summary>
    Private Sub advancetemps3d(ByVal firstrow As Integer, ByVal lastj As Integer, ByVal lastk As Integer)
        Dim i, j, k, slot As Integer
        Dim waterrow As Integer = firstwaterrow()
        For i = firstrow To M - 1
            For j = 1 To If(i <= concbottom, lastj, N)
                For k = 1 To If(i <= concbottom, lastk, O)
                    newT3d(i, j, k) = (oldT3d(i, j - 1, k) * a03d(i, j - 1, k) + oldT3d(i, j + 1, k) * a03d(i, j, k) + oldT3d(i - 1, j, k) * a13d(i - 1, j, k) + oldT3d(i + 1, j, k) * a13d(i, j, k) + oldT3d(i, j, k - 1) * a23d(i, j, k - 1) + oldT3d(i, j, k + 1) * a23d(i, j, k) + q3d(i, j, k) +
                        (ap3d(i, j, k) - a03d(i, j - 1, k) - a03d(i, j, k) - a13d(i - 1, j, k) - a13d(i, j, k) - a23d(i, j, k - 1) - a23d(i, j, k)) * oldT3d(i, j, k)) / ap13d(i, j, k)
                    If i >= waterrow And i <= concbottom And (j = lastj Or k = lastk) Then newT3d(i, j, k) = watertemp
                Next
            Next
        Next
        For i = firstrow To M - 1
            For j = 1 To If(i <= concbottom, lastj, N)
                For k = 1 To If(i <= concbottom, lastk, O)
                    oldT3d(i, j, k) = newT3d(i, j, k)
                Next
            Next
        Next
        slot = chartslot()
        If slot < 0 Then Exit Sub
        For i = 1 To M
            For j = 1 To N
                For k = 1 To O
                    T3d(i, j, k, slot) = oldT3d(i, j, k)
                Next
            Next
        Next
    End Sub

End Class
