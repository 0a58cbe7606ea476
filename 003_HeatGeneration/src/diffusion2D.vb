''' <summary>
''' Chloride ingress into a corner of a member, the two-dimensional sibling of diffusion1D. Row 0
''' and column 0 of the grid are the two exposed faces; the far row and column are impermeable.
''' Conc is held as (stored step, node in x, node in y), one stored step every tenth of a year.
''' </summary>
Public Class diffusion2D

    Dim D2D(,) As Double                    'diffusion coefficient per node
    Dim a02D(,) As Double                   'conductance between node (i, j) and (i + 1, j)
    Dim a12D(,) As Double                   'conductance between node (i, j) and (i, j + 1)
    Dim dx2D() As Double                    'node to cell face distance [m]
    Dim deltax2D() As Double                'cell width [m]
    Public depthnodex(,) As Double          'depth of each node from the x face [mm]
    Public depthnodey(,) As Double          'depth of each node from the y face [mm]
    Public Conc(,,) As Double               'concentration per stored step and node
    Dim topsurfaceC2D As Double             'surface concentration at the current step

    Dim numnodes2D As Integer               'nodes in each direction
    Dim nodespacing2D As Integer            'node spacing [mm]
    Dim numtimestepsperyear2D As Integer
    Dim numtimesteps2D As Integer
    Dim animationsteps As Integer           'steps between two stored results

    Dim newD(,) As Double
    Public steelCl() As Double
    Public timetocorrosioninitiation As Double
    Public maxcl As Double                  'highest concentration of the stored results

    Public Sub calc2Ddiffusion(ByVal numyears As Double, ByVal concretedepth As Integer, ByVal depthsteel As Integer, ByVal m As Double, ByVal Dref As Double, ByVal tref As Double, ByVal initialconc As Double, ByVal Tconc(,) As Double,
                                ByVal Tr As Double, ByVal startdate As Integer, ByVal senderform As Object)

        redimarraysconc2d(depthsteel, concretedepth, numyears)
        calcdistances2d()
        initializeconcentration2d(initialconc)

        Dim i As Integer
        Dim Temperature As Double

        ' As in the 1-D model: D first, then the conductances and the surface value, then the
        ' nodes, each from the previous result.
        For i = 1 To numtimesteps2D
            senderform.ReportProgress(CInt(i / numtimesteps2D * 100))
            Temperature = calculatetemperature(i, startdate, Tconc)
            calcD2d(i, Dref, m, tref, Tr, Temperature)
            calca02d()
            calcsurfaceconcentration2d(i)
            calcconcentration2d(i)
        Next

    End Sub

    Private Sub redimarraysconc2d(ByVal depthsteel As Integer, ByVal concretedepth As Integer, ByVal numyears As Double)
        ' 5 mm spacing: a 200 mm grid gives 41 nodes each way.
        nodespacing2D = 5
        numnodes2D = (Decimal.Truncate(concretedepth / nodespacing2D)) + 1
        numtimestepsperyear2D = 500
        numtimesteps2D = CInt(numtimestepsperyear2D * numyears)
        ' One result is stored every 50 steps, 10 per year; row 0 is the initial state.
        animationsteps = Decimal.Truncate(numtimestepsperyear2D / 10)

        ReDim D2D(numnodes2D, numnodes2D)
        ReDim Conc(numtimesteps2D / animationsteps, numnodes2D, numnodes2D)
        ReDim a02D(numnodes2D, numnodes2D), a12D(numnodes2D, numnodes2D)
        ReDim dx2D(numnodes2D), deltax2D(numnodes2D)
        ReDim depthnodex(numnodes2D, numnodes2D), depthnodey(numnodes2D, numnodes2D)
        ReDim newD(numnodes2D, numnodes2D)
    End Sub

    Private Sub calcdistances2d()
        Dim i, j As Integer
        ' The same spacing both ways. End nodes own half a cell, interior nodes a full one.
        For i = 0 To numnodes2D - 1
            dx2D(i) = (nodespacing2D / 2) / 1000
            deltax2D(i) = nodespacing2D / 1000
        Next
        deltax2D(0) = dx2D(0)
        deltax2D(numnodes2D - 1) = dx2D(numnodes2D - 1)
        For i = 0 To numnodes2D - 1
            For j = 0 To numnodes2D - 1
                depthnodex(i, j) = i * nodespacing2D
                depthnodey(i, j) = j * nodespacing2D
            Next
        Next
    End Sub

    Private Sub initializeconcentration2d(ByVal initialconc As Double)
        Dim i, j As Integer
        For i = 0 To numnodes2D - 1
            For j = 0 To numnodes2D - 1
                Conc(0, i, j) = initialconc
                newD(i, j) = initialconc
            Next
        Next
    End Sub

    'interpolates the concrete temperature of the yearly table at a time step
    Public Function calculatetemperature(ByVal i As Integer, ByVal startdate As Integer, ByVal Tconc(,) As Double) As Double
        Dim found As Boolean = False
        Dim Tconcrete As Double
        Dim yeartime As Double
        Dim Concretestartdate As Integer = 0
        Dim concretemax As Integer = 0

        yeartime = i * 365 / numtimestepsperyear2D
        ' Day of the year, e.g. yeartime 400 plus startdate 30 gives day 65.
        Tconcrete = yeartime + startdate - Convert.ToDouble(Decimal.Multiply(Decimal.Truncate((yeartime + startdate) / 365), 365))
        concretemax = Tconc.GetUpperBound(1)

        ' Row 0 of Tconc holds day numbers and row 1 temperatures. The start index is the last
        ' entry on or before the day; a day before the first entry starts from the last entry, a
        ' year earlier.
        If Tconcrete >= Tconc(0, concretemax - 1) Then
            Concretestartdate = concretemax - 1
        ElseIf Tconcrete < Tconc(0, 0) Then
            Concretestartdate = concretemax - 1
            Tconcrete = Tconcrete + 365
        Else
            While found = False
                If Tconcrete < Tconc(0, Concretestartdate + 1) Then
                    found = True
                Else
                    Concretestartdate = Concretestartdate + 1
                End If
            End While
        End If

        Dim k As Double
        Dim tempstart As Integer = Concretestartdate
        Dim tempend As Integer
        Dim Tdelta As Double

        If tempstart = concretemax - 1 Then
            tempend = 0
            ' Past the last entry the interpolation wraps to the first one.
            Tdelta = 365 - Tconc(0, tempstart) + Tconc(0, tempend)
        Else
            tempend = tempstart + 1
            Tdelta = Tconc(0, tempend) - Tconc(0, tempstart)
        End If
        k = (Tconcrete - Tconc(0, tempstart)) / Tdelta
        Return Tconc(1, tempstart) - (Tconc(1, tempstart) - Tconc(1, tempend)) * k

    End Function

    Private Sub calcD2d(ByVal i As Integer, ByVal Dref As Double, ByVal m As Double,
                        ByVal tref As Double, ByVal Tr As Double, ByVal Tconcrete As Double)
        Dim sensreftemp, cvalue, time As Double
        Dim ii, jj As Integer

        sensreftemp = 4209.527676562023
        time = (i * 365) / numtimestepsperyear2D

        ' Dref at age tref and temperature Tr; older concrete lowers D, warmer concrete raises it.
        cvalue = Dref * ((tref / time) ^ m) * Math.Exp(sensreftemp * (1 / (Tr + 273) - 1 / (Tconcrete + 273)))

        For ii = 0 To numnodes2D - 1
            For jj = 0 To numnodes2D - 1
                D2D(ii, jj) = cvalue
            Next
        Next
    End Sub

    'conductances between neighbouring nodes in both directions
    Private Sub calca02d()
        Dim i, j As Integer
        For i = 0 To numnodes2D - 1
            For j = 0 To numnodes2D - 1
                If i < numnodes2D - 1 Then
                    a02D(i, j) = (dx2D(i) / D2D(i, j) + dx2D(i + 1) / D2D(i + 1, j)) ^ -1
                Else
                    ' Nothing passes beyond the inner faces.
                    a02D(i, j) = 0
                End If
                If j < numnodes2D - 1 Then
                    a12D(i, j) = (dx2D(j) / D2D(i, j) + dx2D(j + 1) / D2D(i, j + 1)) ^ -1
                Else
                    a12D(i, j) = 0
                End If
            Next
        Next
    End Sub

    Private Sub calcsurfaceconcentration2d(ByVal i As Integer)
        Dim Tt, maxCs, buildup As Double
        ' Exposure starts at 28 days as in the 1-D model. The surface builds up towards the
        ' maximum surface concentration of the corrosion inputs, at once in the splash zone.
        Tt = (i * 365) / numtimestepsperyear2D - 28
        maxCs = CDbl(formtoc.frmcorrosioninputs.nudmaxCs.Value)
        buildup = CDbl(formtoc.frmcorrosioninputs.nudbuildupconstant.Value)

        If formtoc.frmcorrosioninputs.cboexposureclass.Text = "Splash Zone" Then
            topsurfaceC2D = maxCs
        Else
            topsurfaceC2D = maxCs * (buildup * Tt / 365 / (1 + buildup * Tt / 365))
        End If
        If topsurfaceC2D > maxCs Then topsurfaceC2D = maxCs
        If Tt <= 0 Then topsurfaceC2D = 0
    End Sub

    'explicit step for all nodes; the exposed faces take the surface value
    Private Sub calcconcentration2d(ByVal i As Integer)
        Dim ii, jj, sub2D, numsub As Integer
        Dim olddiffusion(numnodes2D, numnodes2D) As Double
        Dim timefactorprevyear As Double = 365 / numtimestepsperyear2D * 24 * 60 * 60

        ' The explicit step is split so that D·dt/Δx² stays at or below 1/4, the 2-D limit.
        numsub = Math.Max(1, CInt(Math.Ceiling(D2D(0, 0) * timefactorprevyear / (0.25 * (nodespacing2D / 1000) ^ 2))))

        For sub2D = 1 To numsub
            For ii = 0 To numnodes2D - 1
                For jj = 0 To numnodes2D - 1
                    olddiffusion(ii, jj) = newD(ii, jj)
                Next
            Next
            For ii = 0 To numnodes2D - 1
                newD(ii, 0) = topsurfaceC2D
                newD(0, ii) = topsurfaceC2D
            Next
            For ii = 1 To numnodes2D - 1
                For jj = 1 To numnodes2D - 1
                    newD(ii, jj) = olddiffusion(ii, jj) + ((olddiffusion(ii - 1, jj) - olddiffusion(ii, jj)) * a02D(ii - 1, jj) + (olddiffusion(ii + 1, jj) - olddiffusion(ii, jj)) * a02D(ii, jj)) * timefactorprevyear / numsub / deltax2D(ii) +
                                                           ((olddiffusion(ii, jj - 1) - olddiffusion(ii, jj)) * a12D(ii, jj - 1) + (olddiffusion(ii, jj + 1) - olddiffusion(ii, jj)) * a12D(ii, jj)) * timefactorprevyear / numsub / deltax2D(jj)
                Next
            Next
        Next

        ' Saves when i is a multiple of 50, e.g. step 150 goes to row 3.
        If i / animationsteps = Convert.ToDouble(Decimal.Truncate(i / animationsteps)) Then
            For ii = 0 To numnodes2D - 1
                For jj = 0 To numnodes2D - 1
                    Conc(i / animationsteps, ii, jj) = newD(ii, jj)
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Chloride at a corner bar, cover deep from both exposed faces, interpolated between the four
    ''' nodes around it for every stored step; then the time to corrosion initiation.
    ''' </summary>
    Public Sub concatsteel(ByVal Clprofile(,,) As Double, ByVal cover As Integer, ByVal nodespace As Integer, ByVal depthx(,) As Double, ByVal depthy(,) As Double, ByVal Clthreshhold As Double)

        Dim i, nodebeforex, nodebeforey As Integer
        Dim maxnodethickness As Integer = Clprofile.GetUpperBound(1)
        Dim maxtimesteps As Integer = Clprofile.GetUpperBound(0)
        Dim weightx, weighty As Double

        For i = 0 To maxnodethickness - 2
            If cover >= depthx(i, 0) And cover < depthx(i + 1, 0) Then nodebeforex = i
            If cover >= depthy(0, i) And cover < depthy(0, i + 1) Then nodebeforey = i
        Next
        weightx = (cover - depthx(nodebeforex, 0)) / (depthx(nodebeforex + 1, 0) - depthx(nodebeforex, 0))
        weighty = (cover - depthy(0, nodebeforey)) / (depthy(0, nodebeforey + 1) - depthy(0, nodebeforey))

        ReDim steelCl(maxtimesteps)
        For i = 0 To maxtimesteps
            steelCl(i) = (Clprofile(i, nodebeforex, nodebeforey) * (1 - weightx) + Clprofile(i, nodebeforex + 1, nodebeforey) * weightx) * (1 - weighty) +
                         (Clprofile(i, nodebeforex, nodebeforey + 1) * (1 - weightx) + Clprofile(i, nodebeforex + 1, nodebeforey + 1) * weightx) * weighty
        Next

        calctimetostartofcorrosion(Clthreshhold, maxtimesteps)

    End Sub

    Public Sub calctimetostartofcorrosion(ByVal Clthreshhold As Double, ByVal conctimesteps As Integer)

        Dim conctimestepcounter As Integer
        ' Never passing the threshold within the life cycle is shown as longer than it.
        timetocorrosioninitiation = 10000
        conctimestepcounter = 0

        While conctimestepcounter < conctimesteps
            conctimestepcounter += 1
            If steelCl(conctimestepcounter) > Clthreshhold Then
                ' For example, row 30 of 200 with a life cycle of 20 gives 3.0.
                timetocorrosioninitiation = Math.Round(Decimal.Divide(Decimal.Multiply(conctimestepcounter, formtoc.frmGeneral.nudlifecycletime.Value), (conctimesteps)), 1)
                conctimestepcounter = conctimesteps + 1
            End If
        End While

    End Sub

    Public Sub calcmaxchloride(ByVal Clprofile(,,) As Double)
        Dim i, ii, jj As Integer
        maxcl = 0
        For i = 0 To Clprofile.GetUpperBound(0)
            For ii = 0 To Clprofile.GetUpperBound(1)
                For jj = 0 To Clprofile.GetUpperBound(2)
                    If Clprofile(i, ii, jj) > maxcl Then maxcl = Clprofile(i, ii, jj)
                Next
            Next
        Next
    End Sub

End Class
