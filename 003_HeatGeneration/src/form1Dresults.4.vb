''' <summary>
''' The bridge deck analysis, after the 1-D pavement model of formpavementfinite: temperatures
''' through the deck thickness on backgroundCalculator, then maturity, strength, the thermal
''' stresses and the chloride service life through diffusion1D. Node 0 is the air above, node 1
''' the curing blanket, nodes 2 to deckbottomnode the deck concrete (the precast panel from
''' nodetopprecastpanel down, choices 7 and 10) and node M the wood form under the deck (choices 9
''' and 10 without a panel) until it is stripped. The galvanised pan of choice 8 stays and is
''' lumped into the bottom concrete node.
''' </summary>
Partial Public Class form1Dresults
    Inherits System.Windows.Forms.Form

    Private deckbottomnode As Integer   'the bottom concrete node
    Private castbottom As Integer       'the last cast-in-place node; precast panel nodes follow it
    Private hasform As Boolean          'a wood form hangs under the deck until timetoformoff
    Private panbottom As Boolean        'a galvanised steel pan stays under the deck
    Private crackingrisk() As Double    'highest stress to tensile strength ratio per stored sample

#Region "temperature"
    ''' <summary>
    ''' Disables animation and export, copies the weather, then starts a new BackgroundWorker. The
    ''' buttons are enabled again in RunWorkerCompleted.
    ''' </summary>
    Public Sub finitedifference()
        cmdanimatetemp.Enabled = False
        cmdexporttemperature.Enabled = False
        cmdanimateCl.Enabled = False
        cmdexport.Enabled = False
        cmdcomparison.Enabled = False
        ReDim newweatherdata(24 * formtoc.frmenvironment.days, 3)
        ReDim newclouddata(formtoc.frmenvironment.days)
        getweatherdata()
        stopprogressbar = False
        lblcalculating.Visible = True
        prgcalculating.Visible = True
        backgroundCalculator = New System.ComponentModel.BackgroundWorker
        backgroundCalculator.WorkerReportsProgress = True
        backgroundCalculator.WorkerSupportsCancellation = True
        backgroundCalculator.RunWorkerAsync()
    End Sub

    Private Sub getweatherdata()
        Dim i, j As Integer
        For i = 0 To formtoc.frmenvironment.days * 24 - 1
            For j = 0 To 3
                newweatherdata(i, j) = formtoc.frmenvironment.newweatherdata(i, j)
            Next
        Next
        For i = 0 To formtoc.frmenvironment.days - 1
            newclouddata(i) = formtoc.frmenvironment.clouddata(i)
        Next
    End Sub

    ''' <summary>
    ''' Runs on the worker thread: the temperature steps of 5 s, then strength, stresses and
    ''' chloride. Drawing is left to RunWorkerCompleted.
    ''' </summary>
    Private Sub backgroundCalculator_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles backgroundCalculator.DoWork
        firstinitialization()
        calculationlabel = "Calculating Temperatures"
        changelabel = True
        For time = 1 To CInt(totaltime * 24 * 3600 / deltatconc)
            If backgroundCalculator.CancellationPending Then
                e.Cancel = True
                Exit Sub
            End If
            singlevariables()
            setconstructionstage()
            calckandCp()
            calca0()
            calcap()
            calcteetc()
            calcq()
            calctemp()
        Next
        calcstrength()
        If strengthknown() Then calcthermalstresses()
        calculatechloride()
        stopprogressbar = True
        formtoc.frminputcheck.stopcalculating = True
    End Sub

    Private Sub firstinitialization()
        time = 1
        formbeenremoved = False
        blanketon = False
        maxEvaporation = 0
        assignconstants()
        redimarrays()
        constantarrays()
        singlevariables()
        ' Ambient at placement, the first point of the ambient series.
        Tinf(0) = Ts
        initializearrays()
        calckandCp()
        initializeap1()
    End Sub

    Private Sub assignconstants()
        Dim generalp As New generalcalcs
        startdate = formtoc.frmGeneral.MonthCalendar1.SelectionStart.DayOfYear
        If formtoc.frmGeneral.unittype = 1 Then unit1 = 1.8 : unit2 = 32 Else unit1 = 1 : unit2 = 0
        ' 5 s steps, one stored sample every 300 s; the run is one day shorter than the weather.
        deltatconc = 5
        numtimes = 300 / deltatconc
        alphaconc = 0.55
        emmconc = 0.88
        starttime = generalp.getstarttime(formtoc.frmGeneral.cboplacementtime.Text)
        totaltime = formtoc.frmenvironment.days - 1
        calcrowconc()
        assigndimensions()
        curing()
        E = formtoc.frmmaterialinputs.actenergy
        Beta = formtoc.frmmaterialinputs.beta
        Tau = formtoc.frmmaterialinputs.tau
        alphau = formtoc.frmmaterialinputs.alpha
        Hu = formtoc.frmmaterialinputs.hu
        If formtoc.frmGeneral.unittype = 1 Then
            freshtemp = (formtoc.frmconstructioninputs.placementtemp - 32) / 1.8
        Else
            freshtemp = formtoc.frmconstructioninputs.placementtemp
        End If
        ' Strengths are held in MPa; US a, b and ultimate strength are given in psi.
        If formtoc.frmGeneral.unittype = 1 Then
            a = formtoc.frmmechanicalproperties.a / 145.038
            b = formtoc.frmmechanicalproperties.b / 145.038
            fcult = CDbl(formtoc.frmmechanicalproperties.nudfult.Value) / 145.038
        Else
            a = formtoc.frmmechanicalproperties.a
            b = formtoc.frmmechanicalproperties.b
            fcult = CDbl(formtoc.frmmechanicalproperties.nudfult.Value)
        End If
        taus = CDbl(formtoc.frmmechanicalproperties.nudtaus.Value)
        betas = CDbl(formtoc.frmmechanicalproperties.nudbetas.Value)
    End Sub

    ''' <summary>US batch masses in lb/yd³ are turned into kg/m³.</summary>
    Private Function mixmass(ByVal content As Double) As Double
        If formtoc.frmGeneral.unittype = 1 Then Return content * 0.5932764 Else Return content
    End Function

    ''' <summary>The deck mixture, and the precast panel mixture when the deck has a panel.</summary>
    Private Sub calcrowconc()
        Dim mix As formmixtureproportioninputs = formtoc.frmmixtureproportioninputs
        Dim panel As formmixtureproportioninputs = formtoc.frmprecastpanelmixproportions
        If formtoc.frmGeneral.unittype = 1 Then
            Ca = formtoc.frmmaterialinputs.nudaggregateCp.Value * 4186.8
            kconc = formtoc.frmmaterialinputs.nudconcretek.Value * 1.729577206
        Else
            Ca = formtoc.frmmaterialinputs.nudaggregateCp.Value
            kconc = formtoc.frmmaterialinputs.nudconcretek.Value
        End If
        cement = mixmass(mix.cementcontent)
        flyc = mixmass(mix.classccontent)
        flyf = mixmass(mix.classfcontent)
        slag = mixmass(mix.slagcontent)
        silica = mixmass(mix.silicafumecontent)
        ultrafine = mixmass(mix.ultrafinecontent)
        Ww = mixmass(mix.watercontent)
        coarse = mixmass(mix.coarseaggregatecontent)
        fine = mixmass(mix.fineaggregatecontent)
        Wc = cement + flyc + flyf + slag + silica + ultrafine
        Wa = coarse + fine
        rowconc = Wc + Ww + Wa
        panelcement = mixmass(panel.cementcontent)
        panelflyc = mixmass(panel.classccontent)
        panelflyf = mixmass(panel.classfcontent)
        panelslag = mixmass(panel.slagcontent)
        panelsilica = mixmass(panel.silicafumecontent)
        panelultrafine = mixmass(panel.ultrafinecontent)
        panelWw = mixmass(panel.watercontent)
        panelcoarse = mixmass(panel.coarseaggregatecontent)
        panelfine = mixmass(panel.fineaggregatecontent)
        panelWc = panelcement + panelflyc + panelflyf + panelslag + panelsilica + panelultrafine
        panelWa = panelcoarse + panelfine
        panelconcrow = panelWc + panelWw + panelWa
        panelCa = Ca
        panelkconc = kconc
    End Sub

    ''' <summary>
    ''' Thickness, covers (mm, from the top surface) and the panel, and what is under the deck: the
    ''' steel and wood properties are those of the forms on the construction inputs.
    ''' </summary>
    Private Sub assigndimensions()
        Dim tometres As Double
        If formtoc.frmGeneral.unittype = 1 Then tometres = 0.0254 Else tometres = 0.001
        y = CDbl(formtoc.frmdeckdimensions.nuddeckthickness.Value) * tometres
        topsteelcover = CDbl(formtoc.frmdeckdimensions.nudcoverdepth.Value) * tometres * 1000
        bottomsteelcover = CDbl(formtoc.frmdeckdimensions.nudbottommatcover.Value) * tometres * 1000
        If formtoc.frmdeckdimensions.chkprecastpanel.Checked Then
            panelthickness = CDbl(formtoc.frmdeckdimensions.nudprecastpanelthickness.Value) * tometres
        Else
            panelthickness = 0
        End If
        nodesize = 0.0127
        deckbottomnode = CInt(Math.Truncate(y / nodesize)) + 2
        panbottom = formtoc.frmshape.Choice = 8
        hasform = formtoc.frmshape.Choice = 9 Or (formtoc.frmshape.Choice = 10 And panelthickness = 0)
        If hasform Then M = deckbottomnode + 1 Else M = deckbottomnode
        If hasform Then
            formthickness = 0.019
            formk = 0.12
            formcp = 1215
            formrow = 545
            emmbottom = formtoc.frmconstructioninputs.woodemm
        ElseIf panbottom Then
            formthickness = 0.00476
            formk = 60.5
            formcp = 434
            formrow = 7854
            emmbottom = 0.28    'galvanised steel
        Else
            emmbottom = emmconc
        End If
    End Sub

    ''' <summary>
    ''' The blanket goes on and comes off at the deck inputs' ages, with its R-value; plastic on top
    ''' of it sets the radiation properties of the top surface.
    ''' </summary>
    Private Sub curing()
        blanketthick = 0.02
        blanketrow = 320
        blanketcp = 2000
        If formtoc.frmGeneral.unittype = 1 Then
            blanketk = blanketthick / formtoc.frmconstructioninputs.nudrvalue.Value * 5.674465899
        Else
            blanketk = blanketthick / formtoc.frmconstructioninputs.nudrvalue.Value
        End If
        timeblanketon = formtoc.frmconstructioninputs.nudbridgeblankettime.Value
        timeblanketoff = formtoc.frmconstructioninputs.nudblanketremovalage.Value
        timetoformoff = formtoc.frmconstructioninputs.nudconcremovalage.Value
        If formtoc.frmconstructioninputs.chkblackbridgeplastic.Checked Then
            afterconcemm = blackplasticemm
            afterconcabs = blackplasticabs
        ElseIf formtoc.frmconstructioninputs.chkwhitebridgeplastic.Checked Then
            afterconcemm = clearplasticemm
            afterconcabs = clearplasticabs
        Else
            afterconcemm = wettopblanketemm
            afterconcabs = wettopblanketabs
        End If
    End Sub

    Private Sub redimarrays()
        Dim timesteps As Integer = CInt(totaltime * 24 * 3600 / 300)
        ReDim deltay(M + 1), dy(M + 1), ylocation(M + 1), k(M + 1), Cp(M + 1), a0(M + 1), ap(M + 1), ap1(M + 1), te(M), sumte(M), oldte(M), alpha(M), Qtotal(M), Qlast(M), s(M + 1), q(M + 1), T(M + 1, timesteps), oldT(M + 1), newT(M + 1), Tinf(timesteps), Gradient(timesteps), maturity(M + 1, timesteps), compressstrength(M + 1, timesteps), crackingrisk(timesteps)
    End Sub

    ''' <summary>
    ''' The surface and bottom concrete nodes lie on the faces and share what the whole 12.7 mm
    ''' cells leave over, as in the pavement; ylocation is the depth below the top surface.
    ''' </summary>
    Private Sub constantarrays()
        Dim ii As Integer
        deltay(1) = blanketthick
        dy(1) = blanketthick
        deltay(2) = (y - nodesize * (deckbottomnode - 3)) / 2
        dy(2) = deltay(2)
        For ii = 3 To deckbottomnode - 1
            deltay(ii) = nodesize
            dy(ii) = nodesize / 2
        Next
        deltay(deckbottomnode) = deltay(2)
        dy(deckbottomnode) = dy(2)
        ylocation(2) = 0
        For ii = 3 To deckbottomnode
            ylocation(ii) = ylocation(ii - 1) + dy(ii - 1) + dy(ii)
        Next
        If hasform Then
            deltay(M) = formthickness
            dy(M) = formthickness
            ylocation(M) = y + formthickness
        End If
        castbottom = deckbottomnode
        If panelthickness > 0 Then
            For ii = deckbottomnode To 2 Step -1
                If ylocation(ii) > y - panelthickness Then castbottom = ii - 1
            Next
        End If
        nodetopprecastpanel = castbottom + 1
    End Sub

    ''' <summary>
    ''' The fresh concrete starts at the placement temperature; the air, blanket, panel and form
    ''' at the air temperature, the panel fully hydrated.
    ''' </summary>
    Private Sub initializearrays()
        Dim ii As Integer
        For ii = 0 To M
            oldT(ii) = Ts
            newT(ii) = Ts
            T(ii, 0) = Ts
        Next
        For ii = 2 To deckbottomnode
            If ii <= castbottom Then
                oldT(ii) = freshtemp
                newT(ii) = freshtemp
                T(ii, 0) = freshtemp
            Else
                alpha(ii) = alphau
            End If
        Next
    End Sub

    ''' <summary>Weather at the current step, interpolated in the hour as in the pavement.</summary>
    Private Sub singlevariables()
        Dim row As Integer
        temptime = time * deltatconc / 3600
        If Math.Truncate(temptime) = temptime Then backgroundCalculator.ReportProgress(CInt(temptime / (totaltime * 24) * 100))
        row = CInt(Math.Truncate(temptime)) + starttime
        Ts = weatherat(row, 1)
        solar = weatherat(row, 0)
        humidity = weatherat(row, 2) / 100
        wind = weatherat(row, 3)
        Tinf(CInt(time / numtimes)) = Ts
        Tsapp = Ts
        cloudcoverfraction = newclouddata(CInt(Math.Truncate(row / 24))) / 100
        calcairemmissivity()
    End Sub

    ''' <summary>From the previous hourly row to row by the fraction of the hour elapsed.</summary>
    Private Function weatherat(ByVal row As Integer, ByVal column As Integer) As Double
        Dim before As Integer = Math.Max(row - 1, 0)
        Return newweatherdata(before, column) + (newweatherdata(row, column) - newweatherdata(before, column)) * (temptime - Math.Truncate(temptime))
    End Function

    Private Sub calcairemmissivity()
        Dim satvaporpressure, tempK As Double
        tempK = Ts + 273.15
        ' Saturation vapour pressure uses one fit above 0 °C and another at or below it.
        If Ts > 0 Then
            satvaporpressure = Math.E ^ (-5800.2206 / tempK - 5.516256 - 0.048640239 * tempK + 0.000041764768 * tempK ^ 2 - 0.000000014452093 * tempK ^ 3 + 6.5459673 * Math.Log(tempK))
        Else
            satvaporpressure = Math.E ^ (-5674.5359 / tempK - 0.521523058 - 0.009677843 * tempK + 0.00000062215701 * tempK ^ 2 + 0.0000000020747825 * tempK ^ 3 - 0.0000000000009484024 * tempK ^ 4 + 4.1635019 * Math.Log(tempK))
        End If
        watervaporpressure = humidity * satvaporpressure * 10
        airemmisivity = cloudcoverfraction + 1.24 * (1 - cloudcoverfraction) * (watervaporpressure / tempK) ^ (1 / 7)
    End Sub

    ''' <summary>
    ''' Stage 1 is the bare deck, stage 2 the blanket on, stage 3 the bare deck after the blanket
    ''' comes off. The wood form is stripped at its age and the concrete takes its place below.
    ''' </summary>
    Private Sub setconstructionstage()
        If temptime >= timeblanketon And temptime < timeblanketoff Then
            ' The blanket node starts at the air temperature.
            If Not blanketon Then oldT(1) = Ts
            blanketon = True
            constructionstage = 2
            topsurfacealpha = afterconcabs
            topsurfaceemm = afterconcemm
        Else
            blanketon = False
            If temptime < timeblanketon Then constructionstage = 1 Else constructionstage = 3
            topsurfacealpha = alphaconc
            topsurfaceemm = emmconc
        End If
        If hasform And Not formbeenremoved And temptime >= timetoformoff Then
            formbeenremoved = True
            emmbottom = emmconc
        End If
    End Sub

    Private Function topnode() As Integer
        If blanketon Then Return 1 Else Return 2
    End Function

    Private Function bottomnode() As Integer
        If hasform And Not formbeenremoved Then Return CInt(M) Else Return deckbottomnode
    End Function

    Private Sub calckandCp()
        Dim ii As Integer
        k(1) = blanketk
        Cp(1) = blanketcp
        For ii = 2 To deckbottomnode
            Ccef = 8.4 * oldT(ii) + 339
            If ii <= castbottom Then
                k(ii) = kconc * (1.33 - 0.33 * alpha(ii))
                Cp(ii) = 1 / rowconc * (Wc * alpha(ii) * Ccef + Wc * (1 - alpha(ii)) * Cc + Wa * Ca + Ww * Cw)
            Else
                k(ii) = panelkconc * (1.33 - 0.33 * alpha(ii))
                Cp(ii) = 1 / panelconcrow * (panelWc * alpha(ii) * Ccef + panelWc * (1 - alpha(ii)) * panelCc + panelWa * panelCa + panelWw * panelCw)
            End If
        Next
        If hasform Then
            k(M) = formk
            Cp(M) = formcp
        End If
    End Sub

    ''' <summary>
    ''' Series conductance between each node and the next. The blanket and the form each link
    ''' through their own thickness only, and are cut off while they are not in place.
    ''' </summary>
    Private Sub calca0()
        Dim ii As Integer
        For ii = 2 To deckbottomnode - 1
            a0(ii) = 1 / (dy(ii) / k(ii) + dy(ii + 1) / k(ii + 1))
        Next
        If blanketon Then a0(1) = k(1) / dy(1) Else a0(1) = 0
        If hasform And Not formbeenremoved Then a0(deckbottomnode) = k(M) / dy(M) Else a0(deckbottomnode) = 0
        a0(0) = 0
        a0(M) = 0
    End Sub

    ''' <summary>Storage coefficient ρ·Cp·Δy/Δt; the pan adds its own to the bottom node.</summary>
    Private Sub initializeap1()
        Dim ii As Integer
        ap1(1) = blanketrow * Cp(1) * deltay(1) / deltatconc
        For ii = 2 To deckbottomnode
            ap1(ii) = If(ii <= castbottom, rowconc, panelconcrow) * Cp(ii) * deltay(ii) / deltatconc
        Next
        If panbottom Then ap1(deckbottomnode) += formrow * formcp * formthickness / deltatconc
        If hasform Then ap1(M) = formrow * Cp(M) * deltay(M) / deltatconc
    End Sub

    ''' <summary>ap keeps last step's storage before ap1 is worked out from the new Cp.</summary>
    Private Sub calcap()
        Dim ii As Integer
        For ii = 1 To M
            ap(ii) = ap1(ii)
        Next
        initializeap1()
    End Sub

    ''' <summary>Equivalent age, degree of hydration and heat of the cast-in-place nodes.</summary>
    Private Sub calcteetc()
        Dim ii As Integer
        For ii = 2 To castbottom
            te(ii) = Math.Exp((E / R) * ((1 / (Tr + 273)) - (1 / (273 + oldT(ii))))) * (deltatconc / 3600)
            sumte(ii) = oldte(ii) + te(ii)
            oldte(ii) = sumte(ii)
            alpha(ii) = alphau * Math.Exp(-((Tau / sumte(ii)) ^ Beta))
            Qlast(ii) = Qtotal(ii)
            Qtotal(ii) = Hu * Wc * alpha(ii)
            s(ii) = (Qtotal(ii) - Qlast(ii)) / deltatconc
        Next
    End Sub

    Private Sub calcevaporativecooling()
        Dim eact, vpa, vpw, Escm As Double
        ' Evaporation cools the bare surface in the first 24 hours only.
        If temptime < 24 Then
            vpa = 0.61078 * Math.Exp(17.269 * oldT(2) / (oldT(2) + 237.3))
            vpw = 0.61078 * Math.Exp(17.269 * Ts / (Ts + 237.3))
            Escm = 0.0638 * (vpa - humidity * vpw) * (0.253 + 0.11055 * (0.868357 * wind * 2.236936292))
            ' The peak before the concrete sets feeds the plastic shrinkage result.
            If Escm > maxEvaporation And alpha(2) < 0.15 * (Ww / Wc) Then maxEvaporation = Escm
            eact = 0.313 * (vpa - humidity * vpw) * (0.253 + 0.06 * wind) * 1000 / 3600
            eact = eact * 0.7 * Math.Exp(-Math.Pow(temptime / 3.75, 1.5))
            qevaporation = (2500 + 1.859 * oldT(2)) * eact
        Else
            qevaporation = 0
        End If
    End Sub

    ''' <summary>Convection coefficient of a face at temperature Tface, as in the pavement.</summary>
    Private Function convection(ByVal htwind As Double, ByVal Tface As Double) As Double
        Return htwind * 0.27820808696020616 * ((Ts + Tface) / 2 + 17.8) ^ -0.181 * Math.Abs(Tface - Ts) ^ 0.266 * (1 + 2.8566 * wind) ^ 0.5
    End Function

    ''' <summary>
    ''' Hydration heat in every node; at the top face convection, sky long-wave, sun and (bare
    ''' concrete) evaporation; at the bottom face, shaded by the deck, convection and long-wave
    ''' exchange with the air below. A warm face looking down is the stable case, so there the two
    ''' convection coefficients swap.
    ''' </summary>
    Private Sub calcq()
        Dim ii, top, bottom As Integer
        For ii = 1 To M
            q(ii) = s(ii) * deltay(ii)
        Next
        top = topnode()
        bottom = bottomnode()
        h = convection(If(Ts > oldT(top), 10.15, 20.4), oldT(top))
        If blanketon Then qevaporation = 0 Else calcevaporativecooling()
        q(top) += h * (Ts - oldT(top)) + topsurfacealpha * bolt * airemmisivity * (Tsapp + 273) ^ 4 + topsurfacealpha * solar - topsurfaceemm * bolt * (oldT(top) + 273) ^ 4 - qevaporation
        q(bottom) += convection(If(Ts > oldT(bottom), 20.4, 10.15), oldT(bottom)) * (Ts - oldT(bottom)) + emmbottom * bolt * ((Ts + 273) ^ 4 - (oldT(bottom) + 273) ^ 4)
    End Sub

    ''' <summary>Explicit update of the nodes in place; a sample is stored every numtimes steps.</summary>
    Private Sub calctemp()
        Dim ii As Integer
        For ii = topnode() To bottomnode()
            newT(ii) = (oldT(ii - 1) * a0(ii - 1) + oldT(ii + 1) * a0(ii) + q(ii) + (ap(ii) - a0(ii - 1) - a0(ii)) * oldT(ii)) / ap1(ii)
        Next
        For ii = topnode() To bottomnode()
            oldT(ii) = newT(ii)
        Next
        If time / numtimes = Math.Truncate(time / numtimes) Then
            For ii = 1 To M
                T(ii, CInt(time / numtimes)) = oldT(ii)
            Next
        End If
    End Sub
#End Region

#Region "maturity, strength and stresses"
    ''' <summary>Whether the strength inputs of the chosen maturity method are given.</summary>
    Private Function strengthknown() As Boolean
        If formtoc.frmmechanicalproperties.radnursesaul.Checked Then Return a <> 0 And b <> 0
        Return fcult <> 0 And taus <> 0 And betas <> 0
    End Function

    ''' <summary>
    ''' Nurse-Saul time-temperature factor or equivalent age of the cast-in-place nodes per stored
    ''' sample, and the strength from the maturity of the sample before, as in the pavement.
    ''' </summary>
    Private Sub calcstrength()
        Dim ii, j As Integer
        Dim Qa, Trabs As Double
        Dim nursesaul As Boolean = formtoc.frmmechanicalproperties.radnursesaul.Checked
        If formtoc.frmGeneral.unittype = 1 Then
            Qa = formtoc.frmmechanicalproperties.equivageQ / 1.8
            Trabs = formtoc.frmmechanicalproperties.equivageTr / 1.8
        Else
            Qa = formtoc.frmmechanicalproperties.equivageQ
            Trabs = formtoc.frmmechanicalproperties.equivageTr
        End If
        For j = 1 To CInt(totaltime * 24 * 3600 / 300)
            For ii = 2 To castbottom
                If Not nursesaul Then
                    maturity(ii, j) = Math.Exp(-Math.Abs(Qa) * ((1 / (T(ii, j) + 273.15)) - (1 / Trabs))) * 0.25 / 3 + maturity(ii, j - 1)
                ElseIf T(ii, j) > 0 Then
                    maturity(ii, j) = ((T(ii, j) * unit1 + unit2) * 0.25) / 3 + maturity(ii, j - 1)
                Else
                    maturity(ii, j) = maturity(ii, j - 1)
                End If
                If strengthknown() Then
                    If nursesaul Then
                        compressstrength(ii, j) = Math.Log10(maturity(ii, j - 1)) * b + a
                    Else
                        compressstrength(ii, j) = fcult * Math.Exp(-(taus / maturity(ii, j - 1)) ^ betas)
                    End If
                    If Not compressstrength(ii, j) > 0 Then compressstrength(ii, j) = 0
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Stresses in the cast-in-place concrete from the temperature changes once every node has
    ''' 80 psi: the deck strains as a plate whose sections stay plane, so each sample's increments
    ''' of axial strain and curvature balance the restrained thermal strains, weighted by each
    ''' node's modulus (psi, from the mechanical properties). The stress to tensile strength ratio
    ''' of the worst node gives the cracking risk of the sample.
    ''' </summary>
    Private Sub calcthermalstresses()
        Dim ii, j As Integer
        Dim CTE, rowpcf, fc, sumE, sumEz, sumEzz, sumEa, sumEaz, det, de0, dkappa, ft As Double
        Dim Ec(M), dT(M), stress(M) As Double
        Dim started As Boolean
        If formtoc.frmGeneral.unittype = 1 Then
            CTE = CDbl(formtoc.frmmaterialinputs.nudCTE.Value) * 0.000001 * 1.8
        Else
            CTE = CDbl(formtoc.frmmaterialinputs.nudCTE.Value) * 0.000001
        End If
        rowpcf = rowconc * 0.06242796
        For j = 1 To CInt(totaltime * 24 * 3600 / 300)
            If Not started Then
                started = True
                For ii = 2 To castbottom
                    If compressstrength(ii, j) * 145.038 < 80 Then started = False
                Next
            End If
            If started Then
                sumE = 0 : sumEz = 0 : sumEzz = 0 : sumEa = 0 : sumEaz = 0
                For ii = 2 To castbottom
                    fc = compressstrength(ii, j) * 145.038
                    Ec(ii) = CDbl(formtoc.frmmechanicalproperties.nudEmodcoeff.Value) * fc ^ CDbl(formtoc.frmmechanicalproperties.nudEmodexp.Value) * rowpcf ^ 1.5 * deltay(ii)
                    dT(ii) = CTE * (T(ii, j) - T(ii, j - 1))
                    sumE += Ec(ii)
                    sumEz += Ec(ii) * ylocation(ii)
                    sumEzz += Ec(ii) * ylocation(ii) ^ 2
                    sumEa += Ec(ii) * dT(ii)
                    sumEaz += Ec(ii) * dT(ii) * ylocation(ii)
                Next
                det = sumE * sumEzz - sumEz ^ 2
                de0 = (sumEa * sumEzz - sumEaz * sumEz) / det
                dkappa = (sumE * sumEaz - sumEz * sumEa) / det
                For ii = 2 To castbottom
                    stress(ii) += Ec(ii) / deltay(ii) * (de0 + dkappa * ylocation(ii) - dT(ii))
                    ft = CDbl(formtoc.frmmechanicalproperties.nudftcoeff.Value) * (compressstrength(ii, j) * 145.038) ^ CDbl(formtoc.frmmechanicalproperties.nudftexp.Value)
                    If ft > 0 AndAlso stress(ii) / ft > crackingrisk(j) Then crackingrisk(j) = stress(ii) / ft
                Next
            End If
        Next
    End Sub
#End Region

#Region "chloride"
    ''' <summary>
    ''' Chloride into the deck from the top surface through diffusion1D over the life cycle, at a
    ''' reference temperature of 20 °C, and its concentration at the top and bottom steel with the
    ''' times to corrosion. diffusion1D keeps depths in mm; the animation draws depthnode in metres.
    ''' </summary>
    Private Sub calculatechloride()
        Dim diffusion As New diffusion1D
        Dim ii As Integer
        Dim lifecycle As Double = CDbl(formtoc.frmGeneral.nudlifecycletime.Value)
        calculationlabel = "Calculating Chloride Diffusion"
        changelabel = True
        topClthreshhold = CDbl(formtoc.frmcorrosioninputs.nudtopClthresshold.Value)
        bottomClthreshhold = CDbl(formtoc.frmcorrosioninputs.nudbottomClthresshold.Value)
        diffusion.calc1Ddiffusion(lifecycle, CInt(y * 1000), CInt(topsteelcover), CDbl(formtoc.frmcorrosioninputs.nudtopm.Value), CDbl(formtoc.frmcorrosioninputs.nudtopD.Value) * 1.0E-13, 28, 0, formtoc.frmenvironment.Tyearconc, 20, startdate, backgroundCalculator)
        Conc1D = diffusion.Conc1D
        dx1D = diffusion.dx1D
        deltax1D = diffusion.deltax1D
        conctimesteps = Conc1D.GetUpperBound(0)
        numnodes1D = Conc1D.GetUpperBound(1)
        ReDim depthnode(numnodes1D)
        For ii = 0 To numnodes1D
            depthnode(ii) = diffusion.depthnode(ii) / 1000
        Next
        ' Stored profiles per year; the animation shows one a year.
        numtimestepsperyear1D = CInt(conctimesteps / lifecycle)
        animationsteps = numtimestepsperyear1D
        diffusion.concatsteel(Conc1D, CInt(topsteelcover), 2, diffusion.depthnode, topClthreshhold)
        topsteelCl = diffusion.steelCl
        toptimetocorrosioninitiation = diffusion.timetocorrosioninitiation
        diffusion.concatsteel(Conc1D, CInt(bottomsteelcover), 2, diffusion.depthnode, bottomClthreshhold)
        bottomsteelCl = diffusion.steelCl
        bottomtimetocorrosioninitiation = diffusion.timetocorrosioninitiation
    End Sub
#End Region

End Class
