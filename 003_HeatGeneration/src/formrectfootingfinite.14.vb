Partial Public Class formrectfootingfinite
    Inherits System.Windows.Forms.Form

    ' 1-D column through the footing: row 1 is the top blanket, rows 2 to concbottom concrete and
    ' rows concbottom + 1 to M soil, row M held at the soil temperature. Heat leaves through the
    ' top only, so the side forms and side blankets do not enter; the results fill every column of
    ' T, and columns 1 and 2 (concside = 2) stand for the centre and the side of the section.

    ''' <summary>
    ''' Member sizes in metres, node sizes and soil depth (as formrectfootsoilfinite picks them) and
    ''' the water and soil temperatures. The 2-D, 3-D and seal-slab constants read the same values.
    ''' </summary>
    Public Sub assigndimensions1d()
        Dim gen As New generalcalcs
        If frmshape.Choice = 2 Then
            x = gen.getlength(frmrectangularfooting.rectfootwidth, frmGeneral.unittype)
            y = gen.getlength(frmrectangularfooting.rectfootdepth, frmGeneral.unittype)
            z = gen.getlength(frmrectangularfooting.rectfootlength, frmGeneral.unittype)
            sealx = gen.getlength(frmrectangularfooting.rectsealfootwidth, frmGeneral.unittype)
            sealy = gen.getlength(frmrectangularfooting.rectsealfootdepth, frmGeneral.unittype)
            Call assignwatertempsnotpartiallysubmerged()
        Else
            x = gen.getlength(frmpartiallysubmerged.partsubwidth, frmGeneral.unittype)
            y = gen.getlength(frmpartiallysubmerged.partsubdepth, frmGeneral.unittype)
            z = gen.getlength(frmpartiallysubmerged.partsublength, frmGeneral.unittype)
            waterdepth = gen.getlength(frmpartiallysubmerged.partsubwaterdepth, frmGeneral.unittype)
            Call assignwatertempspartiallysubmerged()
        End If
        nodesizex = 0.2
        nodesizey = 0.2
        soildepth = 2
        If x < 3 Then nodesizex = 0.15
        If y < 3 Then soildepth = 1.5
        If x > 6 Then nodesizex = 0.5
        If y > 6 Then
            nodesizey = 0.5
            soildepth = 3
        End If
        nodesizez = nodesizex
        If z > 6 Then nodesizez = 0.5
    End Sub

    ''' <summary>
    ''' Cell heights and node-to-face distances; the 2-D geometry arrays of the two result columns
    ''' are filled as well, since the charts and strength averages read them.
    ''' </summary>
    Public Sub constantarrays1d()
        For i As Integer = 1 To M
            deltay1d(i) = nodesizey
            dy1d(i) = nodesizey / 2
        Next
        deltay1d(1) = topblanketthick
        dy1d(1) = topblanketthick
        deltay1d(2) = nodesizey / 2
        deltay1d(concbottom) = nodesizey / 2
        deltay1d(M) = nodesizey / 2
        For i As Integer = 1 To M
            For j As Integer = 1 To 2
                deltax(i, j) = x / 4
                dx(i, j) = x / 4
                deltay(i, j) = deltay1d(i)
                dy(i, j) = dy1d(i)
            Next
        Next
        Call calclocations2d(concbottom, 2)
    End Sub

    Public Sub calckandCp1d()
        For i As Integer = 1 To M
            If i = 1 Then
                k1d(i) = topblanketk
                Cp1d(i) = topblanketcp
                row1d(i) = topblanketrow
            ElseIf i > concbottom Then
                k1d(i) = ksoil
                Cp1d(i) = cpsoil
                row1d(i) = rowsoil
            Else
                k1d(i) = kconc * (1.33 - 0.33 * alpha1d(i))
                Cp1d(i) = concretecp(alpha1d(i), oldT1d(i), rowconc, Wc, Wa, Ca, Ww)
                row1d(i) = rowconc
            End If
        Next
    End Sub

    ''' <summary>
    ''' a11d(i) links row i to i + 1; the top blanket row follows the same rule as calca12d.
    ''' </summary>
    Public Sub calca11d()
        For i As Integer = 1 To M - 1
            a11d(i) = 1 / (dy1d(i) / k1d(i) + dy1d(i + 1) / k1d(i + 1))
        Next
        a11d(0) = 0
        a11d(M) = 0
        If Not cureblanketontop Or (formbeenremoved And Not steelformsused) Then a11d(1) = 0
    End Sub

    Public Sub initializeap11d()
        For i As Integer = 1 To M
            ap11d(i) = row1d(i) * Cp1d(i) * deltay1d(i) / deltatconc
        Next
    End Sub

    Public Sub calcap1d()
        For i As Integer = 1 To M
            ap1d(i) = ap11d(i)
            ap11d(i) = row1d(i) * Cp1d(i) * deltay1d(i) / deltatconc
        Next
    End Sub

    Public Sub calcteetc1d()
        For i As Integer = 2 To concbottom
            s1d(i) = hydrationrate(oldte1d(i), Qtotal1d(i), alpha1d(i), oldT1d(i), E, Tau, Beta, alphau, Hu * Wc)
        Next
    End Sub

    ''' <summary>
    ''' Top blanket on: row 1 exchanges with the air through the blanket's surface, the concrete
    ''' rows release their hydration heat.
    ''' </summary>
    Public Sub calcqaftercureblanket1d()
        For i As Integer = 1 To M
            If i = 1 Then
                q1d(i) = topflux(oldT1d(i), topblanketabs, topblanketemm)
            ElseIf i <= concbottom Then
                q1d(i) = s1d(i) * deltay1d(i)
            Else
                q1d(i) = 0
            End If
        Next
    End Sub

    ''' <summary>
    ''' Bare top: row 2 exchanges with the air with the concrete's surface properties.
    ''' </summary>
    Public Sub calcqafterformremoval1d()
        For i As Integer = 1 To M
            If i > concbottom Or i = 1 Then
                q1d(i) = 0
            Else
                q1d(i) = s1d(i) * deltay1d(i)
            End If
        Next
        q1d(2) = q1d(2) + topflux(oldT1d(2), alphaconc, emmconc)
    End Sub

    ''' <summary>
    ''' Net heat per square metre into a horizontal top face: convection (10.15 for air warmer than
    ''' the face, else 20.4, times the roughness), absorbed sky radiation and sunlight less the
    ''' face's own emission, as in the 2-D top faces.
    ''' </summary>
    Private Function topflux(ByVal Tface As Double, ByVal absorb As Double, ByVal emit As Double) As Double
        Dim airh As Double = If(Ts > Tface, 10.15, 20.4) * 0.27820808696020616 * ((Ts + Tface) / 2 + 17.8) ^ (-0.181) * Math.Abs(Tface - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5 * toproughness
        Return airh * Ts + absorb * airemmisivity * bolt * (Tsapp + 273) ^ 4 + absorb * solar - (airh * Tface + emit * bolt * (Tface + 273) ^ 4)
    End Function

    Public Sub calctempwithsideblanket1d()
        Call advancetemps1d(1)
    End Sub

    Public Sub calctempafterformremoval1d()
        Call advancetemps1d(2)
    End Sub

    Private Sub advancetemps1d(ByVal firstrow As Integer)
        Dim i, slot As Integer
        For i = firstrow To M - 1
            newT1d(i) = (oldT1d(i - 1) * a11d(i - 1) + oldT1d(i + 1) * a11d(i) + q1d(i) + (ap1d(i) - a11d(i - 1) - a11d(i)) * oldT1d(i)) / ap11d(i)
        Next
        For i = firstrow To M - 1
            oldT1d(i) = newT1d(i)
        Next
        slot = chartslot()
        If slot < 0 Then Exit Sub
        For i = 1 To M
            For j As Integer = 0 To 3
                T(i, j, slot) = oldT1d(i)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Same stage order as the 2-D run. While the forms are on the top is bare until the blanket
    ''' goes on; removal only changes the step length and bares the top again. The stress model
    ''' needs a 2-D section, so a 1-D run has none.
    ''' </summary>
    Public Sub backgroundCalculator1D_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        time = 1
        formbeenremoved = False
        blanketon = False
        cureblanketontop = False
        issurfacerough = False
        steelformsused = False
        toproughness = 1.52
        sideroughness = 1.0
        Call assignconstants1d()
        Call redimarrays1d()
        Call constantarrays1d()
        Call singlevariables()
        Call calcenvironmentadjustments1d()
        Tinf(0) = Ts
        For i As Integer = 0 To M
            If i <= concbottom Then
                oldT1d(i) = freshtemp
            ElseIf i = M Then
                oldT1d(i) = soiltemp
            Else
                oldT1d(i) = calcsoiltempprofile((i - concbottom) * nodesizey / 0.3048)
            End If
            newT1d(i) = oldT1d(i)
            For j As Integer = 0 To 3
                T(i, j, 0) = oldT1d(i)
            Next
        Next
        Call calckandCp1d()
        Call initializeap11d()
        Call assignruntimesforconstructionstages()
        concside = N - 1
        performthermalstressanalysis = False

        Call calcfinitestage1d(beforeblanket, False)
        timetoblanketontop = time - 1
        timechartblanketontop = (time - 1) / numtimes
        cureblanketontop = True
        If frmconstructioninputs.chkfootblackplastic.Checked Or frmconstructioninputs.chkfootclear.Checked Then toproughness = 1.0
        Call calcfinitestage1d(beforeremoval, True)

        timetoremoval = time - 1
        timechart = (time - 1) / numtimes
        formbeenremoved = True
        issurfacerough = True
        deltatconc = afterform
        deltatform = afterform
        Call constantarrays1d()
        Call initializeap11d()
        Call calcfinitestage1d(afterremoval, False)
        timeblanket = time - 1
        timechart2 = timetoremoval / numtimes + (timeblanket - timetoremoval) / numtimesform

        blanketon = True
        If hasblanket Then
            Call calcfinitewithblanketonsides1d()
        Else
            Call calcfinitecuremethodwithoutblanket1d()
        End If
        Call calculatechloridedata(backgroundCalculator1D)
        Call calcstrength()
        Call finishcalculations1d()
    End Sub

    ''' <summary>
    ''' Runs hours of steps with the top blanket on (row 1 exchanges) or off (row 2 exchanges).
    ''' </summary>
    Private Sub calcfinitestage1d(ByVal hours As Double, ByVal blanketontop As Boolean)
        For stepcount As Long = 1 To CLng(Fix(CDec((hours * 3600.0) / deltatconc)))
            Call calckandCp1d()
            Call calca11d()
            Call calcap1d()
            Call calcteetc1d()
            If blanketontop Then
                Call calcqaftercureblanket1d()
                Call calctempwithsideblanket1d()
            Else
                Call calcqafterformremoval1d()
                Call calctempafterformremoval1d()
            End If
            time = time + 1
            Call singlevariables()
            Call calcenvironmentadjustments1d()
        Next
    End Sub

End Class
