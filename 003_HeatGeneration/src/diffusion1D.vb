Public Class diffusion1D

    Dim D1D() As Double                     'diffusionsniveau 1D array
    Dim a01D() As Double                    'verdelingsfunctie 1D array
    Public dx1D() As Double                 'verdelingsfunctie 1D array
    Public deltax1D() As Double             'knolafstand 1D array
    Public depthnode() As Double            'diepte van de node
    Public Conc1D(,) As Double              'concentratie per opgeslagen tijdstap en node 1D array
    Dim topsurfaceC1D As Double             'evolutiefunctie indringing oppervlak

    Dim Temperature1D As Double
    Dim U1D As Double                       'evolutiefucntie indringing oppervlak

    'instelling
    Dim numnodes1D As Integer               'aantal knopen
    Dim nodespacing1D As Integer            'tussenafstand van de knopen [mm]
    Dim numtimestepsperyear1D As Integer    'aantal tijdstappen per jaar [-]
    Dim numtimesteps1D As Integer           'aantal tijdstep

    Dim timertime As Integer                'aantal milliseconde van de timer
    Dim conctimer As New Timers.Timer       'tijd van de timer

    Dim animationsteps As Integer           'aantal stappen in de animatiefiguur

    Dim newD() As Double
    Public steelCl() As Double
    Public timetocorrosioninitiation As Double          'besamp tijdstip materiaalverlies wapening gekoppeld aan 1D analyse

    'procedure voor het analyseren van de chloriden indringing over de tijd
    Public Sub calc1Ddiffusion(ByVal numyears As Double, ByVal concretedepth As Integer, ByVal depthsteel As Integer, ByVal m As Double, ByVal Dref As Double, ByVal tref As Double, ByVal initialconc As Double, ByVal Tconc(,) As Double,
                                ByVal Tr As Double, ByVal startdate As Integer, ByVal senderform As Object)

        redimarraysconc1d(depthsteel, concretedepth, numyears)               'hertekenen van de arrays in dit model
        calcdistances1d()                                                    'berekenen van de afstanden
        initializeconcentration1d(initialconc)                               'instellingswaarde van de concentratie initializeren

        Dim i As Integer                   'controle welke tijdstap aan de beurt is
        'for each timestep up to the end year

        Dim Temperature As Double

        ' Each step covers 365/500 = 0.73 days. D must be set before a0, and a0 and the surface
        ' value before the node update, because each reads the previous result.
        For i = 1 To numtimesteps1D

            ' This call is late bound, so senderform must expose ReportProgress taking a
            ' percentage from 0 to 100.
            senderform.ReportProgress(i / numtimesteps1D * 100)
            Temperature = calculatetemperature(i, startdate, Tconc)              'calculating temperature in 1D analylsis

            calcD1d(i, Dref, m, tref, Tr, Temperature)

            calca01d()
            calcsurfaceconcentration1d(i)                                        'top surface factor calculation
            calcconcentration1d(i)                                               'concentration calcaultion for all nodes

        Next

    End Sub

    'procedure for redimensioning the concentration arrays
    Private Sub redimarraysconc1d(ByVal depthsteel As Integer, ByVal concretedepth As Integer, ByVal numyears As Double)
        nodespacing1D = 2                                                           'nodespacing is 2 mm
        ' Nodes sit every 2 mm including both faces, e.g. 100 mm gives 51 nodes. A depth under 2
        ' mm gives one node, and the distance loop then reads index -1.
        numnodes1D = (Decimal.Truncate(concretedepth / nodespacing1D)) + 1          'digit behind the comma is reomoved by truncate
        numtimestepsperyear1D = 500
        numtimesteps1D = CInt(numtimestepsperyear1D * numyears)                        '
        ' One profile is stored every 50 steps, which is 10 per year.
        animationsteps = Decimal.Truncate(numtimestepsperyear1D / 10)               'aantal stappen tussen twee opgeslagen resultaten

        ReDim D1D(numnodes1D)
        ' Row r holds the profile after step r*50. Row 0 is the initial state.
        ReDim Conc1D(numtimesteps1D / animationsteps, numnodes1D)                   'max time steps / aantal stappen in grafiek
        ReDim a01D(numnodes1D)
        ReDim dx1D(numnodes1D)
        ReDim deltax1D(numnodes1D)                                                  'resultion steps
        ReDim depthnode(numnodes1D)
        ReDim newD(numnodes1D)
    End Sub

    'procedure for calculating the distances dx() and deltax()
    Private Sub calcdistances1d()

        ' Distances are in metres. The end nodes own half a cell (0.001 m) and interior nodes a
        ' full 0.002 m. depthnode is in mm, so node i lies at 2*i mm.
        dx1D(0) = (nodespacing1D / 2) / 1000                        'calculating dx for 1st node at the surface
        deltax1D(0) = dx1D(0)
        depthnode(0) = 0

        Dim i As Integer
        For i = 1 To numnodes1D - 2 'ik verstond hier dat alle knooppunten even ver van elkaar waren
            dx1D(i) = (nodespacing1D / 2) / 1000        'calculating dx for all other nodes
            deltax1D(i) = nodespacing1D / 1000          'calculating deltax for all other nodes except the last one. 
            depthnode(i) = dx1D(i - 1) * 1000 + dx1D(i) * 1000 + depthnode(i - 1)
        Next
        dx1D(numnodes1D - 1) = nodespacing1D / 2 / 1000                 'calculating distance for last node
        deltax1D(numnodes1D - 1) = dx1D(numnodes1D - 1)
        depthnode(numnodes1D - 1) = dx1D(numnodes1D - 2) * 1000 + dx1D(numnodes1D - 1) * 1000 + depthnode(numnodes1D - 2)
    End Sub

    'procedure for initialising the concentrations
    Private Sub initializeconcentration1d(ByVal initialconc As Double)
        Dim i As Integer
        For i = 0 To numnodes1D - 1
            ' Only row 0 is filled here. newD carries the running profile between steps.
            Conc1D(0, i) = initialconc                  'giving all concentrations their initial value at timestep 0
            newD(i) = initialconc
        Next
    End Sub

    'procedure for interpolating the concrete temperature at a timestep
    Public Function calculatetemperature(ByVal i As Integer, ByVal startdate As Integer, ByVal Tconc(,) As Double) As Double
        'interpolating Concrete temperature
        Dim i2 As Integer = 0
        Dim found As Boolean = False
        Dim Tconcrete As Double
        Dim yeartime As Double
        Dim Concretestartdate As Integer = 0
        Dim concretemax As Integer = 0

        yeartime = i * 365 / numtimestepsperyear1D                         'calculating the actual simulation time in days
        ' This gives the day of the year, e.g. yeartime 400 plus startdate 30 gives day 65.
        Tconcrete = yeartime + startdate - Convert.ToDouble(Decimal.Multiply(Decimal.Truncate((yeartime + startdate) / 365), 365)) 'finding the actual time from the table
        concretemax = Tconc.GetUpperBound(1)                          'finding the maximum index of the showgraph

        ' Row 0 of Tconc holds day numbers and row 1 holds temperatures. Only columns up to
        ' concretemax - 1 are read, and days must rise. The start index is the last entry on or
        ' before the day; a day before the first entry starts from the last entry, a year earlier.
        If Tconcrete >= Tconc(0, concretemax - 1) Then      'finding the startdate for interpolation. checking wherever the actual time is higher than the input temperature of concrete
            Concretestartdate = concretemax - 1             'assinging start index for interpolation
        ElseIf Tconcrete < Tconc(0, 0) Then
            Concretestartdate = concretemax - 1
            Tconcrete = Tconcrete + 365
        Else
            While found = False                             'searching for the start index
                If Tconcrete < Tconc(0, Concretestartdate + 1) Then
                    found = True
                Else
                    Concretestartdate = Concretestartdate + 1
                End If
            End While

        End If

        Dim k As Double
        Dim tempstart As Integer = Concretestartdate             'start
        Dim tempend As Integer
        Dim Tdelta As Double
        Dim U, tempfactor As Double

        If tempstart = concretemax - 1 Then
            tempend = 0
            ' Past the last entry, interpolation wraps to the first entry. For example, a last day
            ' of 350 and a first day of 15 give Tdelta = 30.
            Tdelta = 365 - Tconc(0, tempstart) + Tconc(0, tempend)               'intervalTconc
        Else
            tempend = tempstart + 1
            Tdelta = Tconc(0, tempend) - Tconc(0, tempstart)
        End If
        ' Two equal day values make Tdelta 0, so k is not finite.
        k = (Tconcrete - Tconc(0, tempstart)) / Tdelta
        U = Tconc(1, tempstart) - (Tconc(1, tempstart) - Tconc(1, tempend)) * k                '_ xintercept* slope(Y2-Y1)  /(X2-X1)
        tempfactor = U
        Return tempfactor

    End Function

    Private Sub calcD1d(ByVal i As Integer, ByVal Dref As Double, ByVal m As Double,
                        ByVal tref As Double, ByVal Tr As Double, ByVal Tconcrete As Double)
        Dim sensreftemp, cvalue, time As Double
        Dim ii As Integer

        sensreftemp = 4209.527676562023
        ' The loop starts at step 1, so time is never 0 in the power term.
        time = (i * 365) / numtimestepsperyear1D                          'calculating actual time in days

        ' Temperatures in °C are turned into kelvin. At Tconcrete = Tr and time = tref this
        ' returns Dref. Warmer concrete raises D.
        cvalue = Dref * ((tref / time) ^ m) * Math.Exp(sensreftemp * (1 / (Tr + 273) - 1 / (Tconcrete + 273)))

        For ii = 0 To numnodes1D - 1
            D1D(ii) = cvalue
        Next

    End Sub

    'procedure for calculating the coefficients a0
    Private Sub calca01d()
        Dim j As Integer
        Dim a0value, b0value As Double
        For j = 0 To numnodes1D - 2
            Try
                ' Each value is the series conductance between node j and node j+1. With uniform D
                ' it equals D / 0.002.
                a0value = dx1D(j) / D1D(j)
                b0value = dx1D(j + 1) / D1D(j + 1)

            Catch ex As DivideByZeroException
                MsgBox("You are dividing by zero in a0")
            Finally
                If a0value = 0 And b0value = 0 Then
                    a01D(j) = 0
                ElseIf a0value = 0 Then
                    a01D(j) = b0value ^ -1
                ElseIf b0value = 0 Then
                    a01D(j) = a0value ^ -1
                Else
                    a01D(j) = (a0value + b0value) ^ -1


                End If
            End Try

        Next
        ' A zero at the deepest node means nothing passes beyond the inner face.
        a01D(numnodes1D - 1) = 0

    End Sub

    Private Sub calcsurfaceconcentration1d(ByVal i As Integer)
        Dim Tt, maxCs, buildup As Double
        ' Exposure starts at 28 days. The surface builds up towards the maximum surface
        ' concentration of the corrosion inputs, at once in the splash zone, as in diffusion2D.
        Tt = (i * 365) / numtimestepsperyear1D - 28
        maxCs = CDbl(formtoc.frmcorrosioninputs.nudmaxCs.Value)
        buildup = CDbl(formtoc.frmcorrosioninputs.nudbuildupconstant.Value)

        If formtoc.frmcorrosioninputs.cboexposureclass.Text = "Splash Zone" Then
            topsurfaceC1D = maxCs
        Else
            topsurfaceC1D = maxCs * (buildup * Tt / 365 / (1 + buildup * Tt / 365))
        End If
        If topsurfaceC1D > maxCs Then topsurfaceC1D = maxCs
        ' The value stays 0 through the first 28 days.
        If Tt <= 0 Then topsurfaceC1D = 0
    End Sub

    'procedure for calculating the concentration in all nodes at each timestep
    Private Sub calcconcentration1d(ByVal i As Integer)
        Dim j, k As Integer
        Dim a0value, b0value As Double

        ' The old values are copied first so that every node updates from the previous step only.
        Dim olddiffusion() As Double = New Double(numnodes1D) {}        'is an array with the same type of stuff as U. and numnodes will be numnodes

        For j = 0 To numnodes1D - 1
            olddiffusion(j) = newD(j)                                        'setting everything the same as in newU. or saving everything to oldU
        Next

        ' aantal jaren * 365 * 24 * 60 * 60 /1 dag /aantal uitkomsttijdstappen per jaar
        Dim timefactorprevyear As Double = 365 / numtimestepsperyear1D * 24 * 60 * 60

        ' The surface node is imposed, not computed.
        newD(0) = topsurfaceC1D                                        'setting the top surface concentration to some other value to start the first node calculation
        For j = 1 To numnodes1D - 2
            ' This is an explicit update with dt = 63072 s, so D is taken in m²/s. It stays stable
            ' only while D*dt/deltax² ≤ 0.5, i.e. D up to about 3.2e-11 m²/s at 2 mm spacing.
            newD(j) = olddiffusion(j) + ((olddiffusion(j - 1) * a01D(j - 1) + olddiffusion(j + 1) * a01D(j) - olddiffusion(j) * a01D(j - 1)) - olddiffusion(j) * a01D(j)) * timefactorprevyear / deltax1D(j)
        Next

        'then a special calculation for the last node more inside
        newD(numnodes1D - 1) = olddiffusion(numnodes1D - 1) + (olddiffusion(numnodes1D - 2) * a01D(numnodes1D - 2) - olddiffusion(numnodes1D - 1) * a01D(numnodes1D - 2)) * timefactorprevyear / deltax1D(numnodes1D - 1)

        ' This saves when i is a multiple of 50, e.g. step 150 goes to row 3.
        If i / animationsteps = Convert.ToDouble(Decimal.Truncate(i / animationsteps)) Then 'WE need to save every xth time we do the calculation so that we get not 2 stesp for 1 year lets say
            For j = 0 To numnodes1D - 1
                Conc1D(i / animationsteps, j) = newD(j)
            Next
        End If

    End Sub


    Public Sub concatsteel(ByVal Clprofile(,) As Double, ByVal cover As Integer, ByVal nodespace As Integer, ByVal nodedepth() As Double, ByVal Clthreshhold As Double)

        Dim i, nodebefore, nodeafter As Integer
        nodebefore = 0
        nodeafter = 0
        Dim maxnodethickness As Integer = Clprofile.GetUpperBound(1)            'maximal nummber of nodes
        Dim maxtimesteps As Integer = Clprofile.GetUpperBound(0)
        Dim weightfactor As Double

        For i = 0 To maxnodethickness - 1
            ' nodedepth is in mm. For example, cover 45 lies between nodes 22 (44 mm) and 23 (46
            ' mm), giving weightfactor 0.5. If no interval matches, nodes 0 and 1 are used.
            If cover >= nodedepth(i) And cover < nodedepth(i + 1) Then
                nodebefore = i
            End If
        Next
        nodeafter = nodebefore + 1
        weightfactor = (cover - nodedepth(nodebefore)) / (nodedepth(nodeafter) - nodedepth(nodebefore))

        ReDim steelCl(maxtimesteps)
        For i = 0 To maxtimesteps
            ' Stored row i maps to steelCl(i).
            steelCl(i) = Clprofile(i, nodebefore) - (Clprofile(i, nodebefore) - Clprofile(i, nodeafter)) * weightfactor
        Next

        'time to start of corrosion
        calctimetostartofcorrosion(Clthreshhold, maxtimesteps)


    End Sub

    Public Sub calctimetostartofcorrosion(ByVal Clthreshhold As Double, ByVal conctimesteps As Integer)

        Dim conctimestepcounter As Integer
        ' Never passing the threshold within the life cycle is shown as longer than it.
        timetocorrosioninitiation = 10000
        conctimestepcounter = 0

        While conctimestepcounter < conctimesteps

            conctimestepcounter += 1
            ' Index 0 is never tested.
            If steelCl(conctimestepcounter) > Clthreshhold Then
                ' For example, row 30 of 500 with a life cycle of 50 gives 3.0. Math.Round rounds
                ' a midpoint to even.
                timetocorrosioninitiation = Math.Round(Decimal.Divide(Decimal.Multiply(conctimestepcounter, formtoc.frmGeneral.nudlifecycletime.Value), (conctimesteps)), 1)
                ' Pushing the counter past the end stops at the first crossing.
                conctimestepcounter = conctimesteps + 1
            End If

        End While

    End Sub

End Class
