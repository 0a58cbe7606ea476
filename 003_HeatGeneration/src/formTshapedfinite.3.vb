''' <summary>
''' This is form for the finite difference program for T-shaped cap.  This form is carried
''' over from the T-beam section.  So, any comments in the Tbeamfinite form are relevant to
''' this form as well.
''' </summary>
''' <remarks></remarks>
Partial Public Class formTshapedfinite
    Inherits System.Windows.Forms.Form

#Region "Finite Difference Methodology"
    'This function checks the inputs to make sure everything is right for the heat generation
    Function checkinputs() As Boolean
        ' Each failed check only clears the result, so every problem is reported in one pass
        ' instead of stopping at the first.
        checkinputs = True
        ' totaltime is set here so that the blanket check does not depend on assignstarttime. The
        ' run covers totaltime × 24 hours.
        totaltime = formtoc.frmenvironment.days - 1
        timeform = CDbl(Decimal.Truncate(CDec(formtoc.frmconstructioninputs.removalage)))
        If formtoc.frmconstructioninputs.placementtemp = 0 Then
            MsgBox("You chose the fresh placement temperature to be 0. Please Re-enter the fresh concrete temperature.")
            checkinputs = False
        End If

        If formtoc.frmconstructioninputs.removalage = 0 Then
            MsgBox("You chose the form removal age to be 0.  Please Re-enter the form removal age.")
            checkinputs = False
        End If

        If formtoc.frmconstructioninputs.delay = 0 And specialcure = True Then
            MsgBox("You chose the delay time to be 0.  Please Re-enter the delay time.")
            checkinputs = False
        End If

        If formtoc.frmconstructioninputs.blanketcuretime = 0 Then
            MsgBox("You chose the time until a blanket is placed on the top of the cap be 0.  Please Re-enter the time.")
            checkinputs = False
        ElseIf formtoc.frmconstructioninputs.blanketcuretime > timeform Or formtoc.frmconstructioninputs.blanketcuretime > totaltime * 24 Then
            MsgBox("You chose the time until a blanket is placed on the top of the cap to be greater than the total time.  A cure method is required.  Please Re-enter the time.")
            checkinputs = False
        End If


        If formtoc.frmmixtureproportioninputs.cementcontent = 0 Then
            MsgBox("You chose the cement content to be 0. Please Re-enter the cement content.")
            checkinputs = False
        End If

        If formtoc.frmmixtureproportioninputs.watercontent = 0 Then
            MsgBox("You chose the water content to be 0. Please Re-enter the water content.")
            checkinputs = False
        End If

        If formtoc.frmmixtureproportioninputs.coarseaggregatecontent = 0 Then
            MsgBox("You chose the coarse aggregate content to be 0. Please Re-enter the coarse aggregate content.")
            checkinputs = False
        End If

        If formtoc.frmmixtureproportioninputs.fineaggregatecontent = 0 Then
            MsgBox("You chose the fine aggregate content to be 0. Please Re-enter the fine aggregate content.")
            checkinputs = False
        End If

        If formtoc.frmGeneral.unittype = 1 Then
            ' The limits 1.5 and 0.75 match 0.4572 and 0.2286 in the other branch, since 1 ft =
            ' 0.3048 m. Rounding to 4 places keeps a difference of exactly 1.5 from failing
            ' through floating-point error.
            If Math.Round(formtoc.frmTshapedcap.Tshapeheight - formtoc.frmTshapedcap.Tshapeseatheight, 4) < 1.5 Or Math.Round(formtoc.frmTshapedcap.Tshapeseatheight, 4) < 0.75 Or Math.Round(formtoc.frmTshapedcap.Tshapewidth - formtoc.frmTshapedcap.Tshapetopwidth, 4) < 1.5 Or formtoc.frmTshapedcap.Tshapetopwidth < 1.5 Then
                MsgBox("You chose a member dimension not allowed.  Please re-enter the member dimensions.")
                checkinputs = False
            End If
        Else
            If Math.Round(formtoc.frmTshapedcap.Tshapeheight - formtoc.frmTshapedcap.Tshapeseatheight, 4) < 0.4572 Or formtoc.frmTshapedcap.Tshapeseatheight < 0.2286 Or Math.Round(formtoc.frmTshapedcap.Tshapewidth - formtoc.frmTshapedcap.Tshapetopwidth, 4) < 0.4572 Or formtoc.frmTshapedcap.Tshapetopwidth < 0.4572 Then
                MsgBox("You chose a member dimension not allowed.  Please re-enter the member dimensions.")
                checkinputs = False
            End If
        End If

        ' Class F CaO must lie in (0, 20] and class C in [20, 30]. Each range is checked only when
        ' that fly ash is ticked.
        If (formtoc.frmmixtureproportioninputs.classfCaO = 0 Or formtoc.frmmixtureproportioninputs.classfCaO > 20) And formtoc.frmmixtureproportioninputs.cboclassf.Checked = True Then
            MsgBox("You have an invalid fly ash CaO content.  Please Re-enter the fly ash CaO content.")
            checkinputs = False
        End If

        If (formtoc.frmmixtureproportioninputs.classcCaO < 20 Or formtoc.frmmixtureproportioninputs.classcCaO > 30) And formtoc.frmmixtureproportioninputs.cboclassc.Checked = True Then
            MsgBox("You have an invalid fly ash CaO content.  Please Re-enter the fly ash CaO content.")
            checkinputs = False
        End If

        ' C3S and C2S must be nonzero. The other oxides may be 0 but not negative.
        If formtoc.frmmaterialinputs.C3S = 0 Or formtoc.frmmaterialinputs.C2S = 0 Or formtoc.frmmaterialinputs.C3A < 0 Or formtoc.frmmaterialinputs.C4AF < 0 Or formtoc.frmmaterialinputs.SO3 < 0 Or formtoc.frmmaterialinputs.freeCaO < 0 Or formtoc.frmmaterialinputs.MgO < 0 Then
            MsgBox("You have an invalid Chemical/Physical Property.  Please Re-enter the Chemical/Physical Properties.")
            checkinputs = False
        End If

        ' alpha must lie in (0, 1] and hu must be above 0. actenergy, beta and tau must be
        ' nonzero.
        If formtoc.frmmaterialinputs.actenergy = 0 Or formtoc.frmmaterialinputs.beta = 0 Or formtoc.frmmaterialinputs.tau = 0 Or formtoc.frmmaterialinputs.alpha <= 0 Or formtoc.frmmaterialinputs.alpha > 1 Or formtoc.frmmaterialinputs.hu <= 0 Then
            MsgBox("You have an invalid hydration parameter.  Please Re-enter the hydration parameters.")
            checkinputs = False
        End If

    End Function

    'This section calcualtes the cure method
    Sub curing()
        'This code tests for a special cure type
        specialcure = False
        ' specialcure and hasblanket are cleared on each call, so only the boxes ticked now count.
        ' checkinputs reads specialcure to decide whether a zero delay is an error, so this must
        ' run before it.
        hasblanket = False
        topblanketthick = 0.02
        If formtoc.frmGeneral.unittype = 1 Then
            ' Conductivity is the thickness over the entered R-value, so the layer reproduces that
            ' R-value. For example, R 0.5 gives 0.02 / 0.5 = 0.04. For unittype 1, the factor
            ' 5.674465899 converts the R-value's units.
            topblanketk = topblanketthick / formtoc.frmconstructioninputs.nudrvalue.Value * 5.674465899
        Else
            topblanketk = topblanketthick / formtoc.frmconstructioninputs.nudrvalue.Value
        End If

        topblanketrow = 320
        topblanketcp = 2000
        topblanketemm = 0.95F
        topblanketabs = 0.65F

        If formtoc.frmconstructioninputs.chkfootblackplastic.Checked = True Then
            topblanketemm = 0.96F
            topblanketabs = 0.65F
        End If
        ' If both boxes are ticked, the clear plastic values override the black ones.
        If formtoc.frmconstructioninputs.chkfootclear.Checked = True Then
            topblanketemm = 0.92F
            topblanketabs = 0.6F
        End If

        ' Of the cure boxes, the last ticked in the order membrane, wet blanket, black plastic,
        ' clear plastic sets afterconcemm and afterconcabs.
        If formtoc.frmconstructioninputs.chkcure.Checked = True Then
            'these numbers are for the white pigmented membrane
            specialcure = True
            afterconcemm = 0.92F
            afterconcabs = 0.5
        End If

        If formtoc.frmconstructioninputs.chkwetblanket.Checked = True Then
            'These are numbers taken for saturated blankets
            specialcure = True
            afterconcemm = 0.95F
            afterconcabs = 0.65F 'this number comes from Cambridge chart
            hasblanket = True
            ' The wet blanket takes the top blanket's thickness, conductivity, density and heat
            ' capacity.
            blanketk = topblanketk
            blanketthick = topblanketthick
            blanketrow = topblanketrow
            blanketcp = topblanketcp
            blankettimestep = 10
        End If

        'Set definitions so later program can recognize plastic was placed after the form removal
        plasitconsidesafterremoval = False

        ' Only black or clear plastic sets plasitconsidesafterremoval back to True.
        If formtoc.frmconstructioninputs.chkblackplastic.Checked = True Then
            'These are numbers taken for black plastic
            specialcure = True
            afterconcemm = 0.96F
            afterconcabs = 0.65F
            plasitconsidesafterremoval = True
        End If
        If formtoc.frmconstructioninputs.chkclearplastic.Checked = True Then
            'These are numbers taken for clear plastic
            specialcure = True
            afterconcemm = 0.92F
            afterconcabs = 0.6F
            plasitconsidesafterremoval = True
        End If
    End Sub

    'This section converts all the weights to the correct units for the program.
    Sub calcrowconc()
        Dim generalcalcs1 As New generalcalcs
        Dim unitfactor As Double
        Dim cpfactor As Double

        If formtoc.frmGeneral.unittype = 1 Then
            ' For unittype 1, conductivity is scaled by 1.729577206 and aggregate specific heat by
            ' 4186.8. For example, 0.22 × 4186.8 = 921.1.
            unitfactor = 1.729577206
            cpfactor = 4186.8        'J/kg
        Else
            unitfactor = 1
            cpfactor = 1
        End If

        cement = generalcalcs1.getweigthtpervolume(formtoc.frmmixtureproportioninputs.cementcontent, formtoc.frmGeneral.unittype)
        Ww = generalcalcs1.getweigthtpervolume(formtoc.frmmixtureproportioninputs.watercontent, formtoc.frmGeneral.unittype)
        coarse = generalcalcs1.getweigthtpervolume(formtoc.frmmixtureproportioninputs.coarseaggregatecontent, formtoc.frmGeneral.unittype)
        fine = generalcalcs1.getweigthtpervolume(formtoc.frmmixtureproportioninputs.fineaggregatecontent, formtoc.frmGeneral.unittype)
        Wa = coarse + fine
        Ca = formtoc.frmmaterialinputs.nudaggregateCp.Value * cpfactor
        kconc = formtoc.frmmaterialinputs.nudconcretek.Value * unitfactor

        ' Zero contents skip the conversion. All six binders are summed into Wc.
        If formtoc.frmmixtureproportioninputs.classccontent = 0 Then
            flyc = 0
        Else
            flyc = generalcalcs1.getweigthtpervolume(formtoc.frmmixtureproportioninputs.classccontent, formtoc.frmGeneral.unittype)
        End If
        If formtoc.frmmixtureproportioninputs.classfcontent = 0 Then
            flyf = 0
        Else
            flyf = generalcalcs1.getweigthtpervolume(formtoc.frmmixtureproportioninputs.classfcontent, formtoc.frmGeneral.unittype)
        End If
        If formtoc.frmmixtureproportioninputs.slagcontent = 0 Then
            slag = 0
        Else
            slag = generalcalcs1.getweigthtpervolume(formtoc.frmmixtureproportioninputs.slagcontent, formtoc.frmGeneral.unittype)
        End If
        If formtoc.frmmixtureproportioninputs.silicafumecontent = 0 Then
            silica = 0
        Else
            silica = generalcalcs1.getweigthtpervolume(formtoc.frmmixtureproportioninputs.silicafumecontent, formtoc.frmGeneral.unittype)
        End If
        If formtoc.frmmixtureproportioninputs.ultrafinecontent = 0 Then
            ultrafine = 0
        Else
            ultrafine = generalcalcs1.getweigthtpervolume(formtoc.frmmixtureproportioninputs.ultrafinecontent, formtoc.frmGeneral.unittype)
        End If

        Wc = cement + flyc + flyf + slag + silica + ultrafine
        ' The density is the sum of the converted masses per volume. For example, 350 + 150 + 1850
        ' = 2350.
        rowconc = Wc + Ww + Wa
    End Sub

    'This procedure assigns the dimensions as required by the heat transfer program
    Sub assigndimensions()
        'This part assigns the node spacing as required by the parameters
        'The node spacings for the top of the T-shape
        Dim generalcalcs1 As New generalcalcs
        nodesizex = 0.1
        nodesizey = 0.1

        x = generalcalcs1.getlength(formtoc.frmTshapedcap.Tshapewidth, formtoc.frmGeneral.unittype)    'width of bottom of pier cap
        y = generalcalcs1.getlength(formtoc.frmTshapedcap.Tshapeheight, formtoc.frmGeneral.unittype)  'height of pier cap
        h = generalcalcs1.getlength(formtoc.frmTshapedcap.Tshapeseatheight, formtoc.frmGeneral.unittype)   'Height of bottom of T-shaped pier cap
        w = generalcalcs1.getlength(formtoc.frmTshapedcap.Tshapetopwidth, formtoc.frmGeneral.unittype)    'width of T-shaped pier cap

        ' A part narrower than 0.6 gets the finer 0.05 grid. For example, x 2.0 with w 1.0 leaves
        ' 0.5 per side, so nodesizex becomes 0.05.
        If x / 2 - w / 2 < 0.6 Or w / 2 < 0.6 Then nodesizex = 0.05
        If x / 2 - w / 2 < 0.3 Or w / 2 < 0.3 Then nodesizex = 0.05

        If y - h < 0.6 Or h < 0.6 Then nodesizey = 0.05
        If h < 0.3 Then nodesizey = 0.05

    End Sub

    'this section assigns the hydration parameters from the new form
    Sub assignhydration()
        E = formtoc.frmmaterialinputs.actenergy
        Beta = formtoc.frmmaterialinputs.beta
        Tau = formtoc.frmmaterialinputs.tau
        alphau = formtoc.frmmaterialinputs.alpha
        Hu = formtoc.frmmaterialinputs.hu

    End Sub

    'This sub assigns the time increment for the heat generation program
    Sub assigntimeincrement()
        afterform = 15
        afterform = 15
        blankettimestep = 10
        If nodesizex = 0.15 Or nodesizey = 0.15 Then
            deltat = 10
            afterform = 10
            blankettimestep = 10
        End If

        If nodesizex = 0.1 Or nodesizey = 0.1 Then
            deltat = 10
            afterform = 10
            blankettimestep = 10
        End If

        ' deltat can change once the forms come off, so the pre-removal step is kept here.
        ' singlevariables rebuilds the elapsed time from it.
        originaldeltat = deltat
        'Number of times on the record chart
        numtimes = 300 / deltat
        numtimesform = 300 / afterform
        numtimesblanket = 300 / blankettimestep
    End Sub

    'This procedure assigns the starting time
    Sub assignstarttime()
        Dim generalcalcs1 As New generalcalcs
        totaltime = formtoc.frmenvironment.days - 1
        starttime = generalcalcs1.getstarttime(formtoc.frmGeneral.cboplacementtime.Text)
    End Sub

    'This section redims the arrays based on the program size
    Sub redimarrays()
        ReDim deltax(M, N)
        ReDim deltay(M, N)
        ReDim dx(M, N)
        ReDim dy(M, N)
        ReDim k(M, N)
        ReDim Cp(M, N)
        ReDim row(M, N)
        ReDim a0(M + 1, N + 1)
        ReDim a1(M + 1, N + 1)
        ReDim ap(M + 1, N + 1)
        ReDim ap1(M + 1, N + 1)
        ReDim te(M, N)
        ReDim sumte(M, N)
        ReDim oldte(M, N)
        ReDim alpha(M, N)
        ReDim Qtotal(M, N)
        ReDim Qlast(M, N)
        ReDim s(M, N)
        ReDim q(M, N)
        ' There is one slot per 300 s of simulated time, and one per 900 s for maturity and
        ' strength. For example, totaltime 6 gives 6 × 24 × 3600 / 300 = 1728 slots. M, N and
        ' totaltime must already be set.
        ReDim T(M + 1, N + 1, totaltime * 24 * 3600 / 300)
        ReDim oldT(M + 1, N + 1)
        ReDim newT(M + 1, N + 1)
        ReDim Tinf(totaltime * 24 * 3600 / 300)
        ReDim Gradient(totaltime * 24 * 3600 / 300)
        ReDim xlocation(M, N)
        ReDim ylocation(M, N)
        ReDim maturity(M + 1, N + 1, totaltime * 24 * 3600 / 900)
        ReDim compressstrength(M + 1, N + 1, totaltime * 24 * 3600 / 900)
    End Sub

    'This section creates the constant arrays that are not dependent on time.
    Sub constantarrays()

        'Evaluates all of the deltax values in the i direction
        For i As Integer = 1 To M
            'setup the 0 column of deltax such that everything reacts properly
            deltax(i, 0) = 0
            dx(i, 0) = deltax(i, 0)

            ' Columns 2 to topcorner−2 are full nodesizex cells, and columns 1 and topcorner−1
            ' split what is left of w/2 equally. With w/2 = 0.75, nodesizex 0.1 and topcorner 8,
            ' each gets (0.75 − 0.5) / 2 = 0.125, and 0.125 + 5 × 0.1 + 0.125 = 0.75.
            deltax(i, 1) = (w / 2 - nodesizex * (topcorner - 3)) / 2
            dx(i, 1) = deltax(i, 1)

            'This section designates the size of the different sections
            For j As Integer = 2 To N
                ' The loop fills every column first, and the edge, form and end columns below
                ' overwrite it, so those lines must stay after the loop. Interior cells use half
                ' their width for dx, while edge cells use the full width.
                deltax(i, j) = nodesizex
                dx(i, j) = deltax(i, j) / 2
            Next j
            'evaluating the dx away from the center of the form
            deltax(i, topcorner - 1) = (w / 2 - nodesizex * (topcorner - 3)) / 2
            dx(i, topcorner - 1) = deltax(i, topcorner - 1)

            deltax(i, topcorner) = formthicknessfornodespacing  'this section is for the form thickness and the center of the form
            dx(i, topcorner) = deltax(i, topcorner)

            ' Rows up to bottomcorner take the side form thickness at column topcorner, and rows
            ' below take formthicknessfornodespacing.
            If i <= bottomcorner Then
                deltax(i, topcorner) = formsidethick    'this section is for the form thickness and the center of the form
                dx(i, topcorner) = deltax(i, topcorner)
            End If


            ' What is left of x/2 − w/2, after the form thickness and (N − topcorner − 3) full
            ' nodes, is split equally between columns topcorner+1 and N−1.
            deltax(i, topcorner + 1) = (x / 2 - w / 2 - formthicknessfornodespacing - (N - topcorner - 3) * nodesizex) / 2
            dx(i, topcorner + 1) = deltax(i, topcorner + 1) / 2

            deltax(i, N - 1) = (x / 2 - w / 2 - formthicknessfornodespacing - (N - topcorner - 3) * nodesizex) / 2
            dx(i, N - 1) = deltax(i, N - 1)

            deltax(i, N) = formsidethick
            dx(i, N) = deltax(i, N)

        Next i

        'Evaluates all of the deltax values in the j direction
        For j As Integer = 1 To N
            'setup the 0 column of deltax such that everything reacts properly
            deltay(0, j) = 0
            dy(0, j) = deltay(0, j)

            ' Row 1 is the top blanket layer. Rows 2 and bottomcorner−1 share what is left of y −
            ' h after the form thickness and (bottomcorner − 4) full rows.
            deltay(1, j) = topblanketthick
            dy(1, j) = deltay(1, j)
            deltay(2, j) = (y - formthicknessfornodespacing - h - (bottomcorner - 4) * nodesizey) / 2
            dy(2, j) = deltay(2, j)

            For i As Integer = 3 To M - 2
                deltay(i, j) = nodesizey
                dy(i, j) = deltay(i, j) / 2
            Next i

            'evaluating the dy away from the center of the form
            deltay(bottomcorner - 1, j) = (y - formthicknessfornodespacing - h - (bottomcorner - 4) * nodesizey) / 2
            dy(bottomcorner - 1, j) = deltay(bottomcorner - 1, j) / 2

            deltay(bottomcorner, j) = formsidethick     'this section is for the form thickness and the center of the form
            dy(bottomcorner, j) = deltay(bottomcorner, j)

            ' At row bottomcorner, columns inside topcorner take formthicknessfornodespacing and
            ' the rest take formsidethick.
            If j < topcorner Then
                deltay(bottomcorner, j) = formthicknessfornodespacing     'this section is for the form thickness and the center of the form
                dy(bottomcorner, j) = deltay(bottomcorner, j)
            End If


            ' The lower part holds truncate(h / nodesizey) − 1 full rows, and the two edge rows
            ' share the rest. For example, h 1.25 with nodesizey 0.1 gives 11 full rows and (1.25
            ' − 1.1) / 2 = 0.075 for each edge row.
            deltay(bottomcorner + 1, j) = (h - CDbl(Decimal.Truncate(CDec(h / nodesizey)) - 1) * nodesizey) / 2
            dy(bottomcorner + 1, j) = deltay(bottomcorner + 1, j)

            deltay(M - 1, j) = (h - CDbl(Decimal.Truncate(CDec(h / nodesizey)) - 1) * nodesizey) / 2
            dy(M - 1, j) = deltay(M - 1, j)

            deltay(M, j) = formbottomthick
            dy(M, j) = deltay(M, j)

        Next j

        Dim prevx As Double
        'Evaluates all of the x locations of the nodes
        For i As Integer = 2 To M - 1
            prevx = 0
            For j As Integer = 1 To N - 1
                ' Locations count from column 1 at 0. Nodes in rows up to bottomcorner and at or
                ' beyond topcorner lie outside the T, so they keep location 0.
                If i <= bottomcorner And j >= topcorner Then

                Else
                    xlocation(i, j) = prevx
                End If

                If j = N - 1 Then
                ElseIf j = topcorner - 1 Then
                    prevx = dx(i, j + 1) + prevx
                ElseIf j = topcorner Then
                    prevx = dx(i, j + 1) + prevx
                Else
                    prevx = dx(i, j) + dx(i, j + 1) + prevx
                End If
            Next j
        Next i

        Dim prevy As Double
        'Evaluates all of the y locations of the nodes
        For j As Integer = 1 To N - 1
            prevy = 0
            For i As Integer = 2 To M - 1
                If i <= bottomcorner And j >= topcorner Then

                Else
                    ylocation(i, j) = prevy
                End If

                If i = M - 1 Then
                ElseIf i = bottomcorner - 1 Then
                    prevy = dy(i, j) + prevy
                ElseIf i = bottomcorner Then
                    prevy = dy(i, j) + prevy
                Else
                    prevy = dy(i, j) + dy(i + 1, j) + prevy
                End If
            Next i
        Next j
    End Sub

    'This section initializes several arrays for the heat transfer program to start.
    Sub initializearrays()
        For j As Integer = 0 To N
            For i As Integer = 0 To M
                Qtotal(i, j) = 0
                oldT(i, j) = freshtemp
                newT(i, j) = freshtemp
                T(i, j, 0) = freshtemp 'Initializes temperature array for time = 0
                oldte(i, j) = 0
            Next i
        Next j
    End Sub

    'This section initializes the ap1 values
    Sub initializeap1()
        For i As Integer = 1 To M
            For j As Integer = 1 To N
                ' This is each cell's heat storage per step, ρ·Cp·Δx·Δy/Δt. For example, 2400 ×
                ' 1000 × 0.1 × 0.1 / 10 = 2400. It goes stale if deltat changes, and row, Cp and
                ' the cell sizes must be filled first.
                ap1(i, j) = row(i, j) * Cp(i, j) * deltax(i, j) * deltay(i, j) / deltat
            Next j
        Next i
    End Sub

    'This section calculates the needed singles variables for the heat transfer program for each iteration.
    Sub singlevariables()

        Dim oldtime As Double
        ' oldtime is the elapsed hours, rebuilt from the step count of each phase. Steps before
        ' timetoremoval used originaldeltat, later steps use the current deltat, and with a
        ' blanket the steps between timetoremoval and timeblanket used afterform. For example, 720
        ' steps of 10 s followed by 240 of 15 s give 2 + 1 = 3 hours.
        If formbeenremoved = False And blanketon = False Then
            oldtime = time * deltat / 3600
        ElseIf formbeenremoved = True And blanketon = False Then
            oldtime = (timetoremoval * originaldeltat / 3600) + (time - timetoremoval) * deltat / 3600
        ElseIf formbeenremoved = False And blanketon = True Then
            oldtime = (timetoremoval * originaldeltat / 3600) + (timeblanket - timetoremoval) * afterform / 3600 + (time - timeblanket) * deltat / 3600
        ElseIf formbeenremoved = True And blanketon = True Then
            oldtime = (timetoremoval * originaldeltat / 3600) + (timeblanket - timetoremoval) * afterform / 3600 + (time - timeblanket) * deltat / 3600
        End If

        Dim currenttime As Double = oldtime + starttime
        Dim effectivetime As Double
        ' The whole days in currenttime index newclouddata and newminandmax. For example, 53.5
        ' hours gives 2.
        Dim dayoftheyear As Integer = CInt(Decimal.Truncate(CDec(currenttime / 24)))

        ' Progress is reported only on whole hours, as a share of totaltime × 24. For example,
        ' hour 36 of 144 gives 25.
        If CDbl(Decimal.Truncate(CDec(oldtime))) = oldtime Then
            backgroundCalculator.ReportProgress((oldtime / (totaltime * 24)) * 100)
        End If
        Dim prevtemp As Double
        Dim curtemp As Double
        Dim prevsolar As Double
        Dim cursolar As Double
        Dim prevhumid As Double
        Dim curhumid As Double
        Dim prevwind As Double
        Dim curwind As Double
        Dim dhumid As Double
        ' An index outside newweatherdata is caught here. Any value not yet read stays 0, and the
        ' step carries on with it.
        Try
            ' When this index is 0 there is no earlier row, so both ends of the blend use the same
            ' row and the values stay flat for that hour.
            If Decimal.Truncate(CDec(time * deltat / 3600)) + CDec(starttime) = 0 Then
                prevtemp = newweatherdata(CInt(Decimal.Truncate(CDec(oldtime)) + CDec(starttime)), 1)
                curtemp = newweatherdata(CInt(Decimal.Truncate(CDec(oldtime)) + CDec(starttime)), 1)
                prevsolar = newweatherdata(CInt(Decimal.Truncate(CDec(oldtime)) + CDec(starttime)), 0)
                cursolar = newweatherdata(CInt(Decimal.Truncate(CDec(oldtime)) + CDec(starttime)), 0)
                prevwind = newweatherdata(CInt(Decimal.Truncate(CDec(oldtime)) + CDec(starttime)), 3)
                curwind = newweatherdata(CInt(Decimal.Truncate(CDec(oldtime)) + CDec(starttime)), 3)
                prevhumid = newweatherdata(CInt(Decimal.Truncate(CDec(oldtime)) + CDec(starttime)), 2)
                curhumid = newweatherdata(CInt(Decimal.Truncate(CDec(oldtime)) + CDec(starttime)), 2)
            Else
                ' Columns of newweatherdata are read as 0 solar, 1 air temperature, 2 humidity and
                ' 3 wind. Each value blends row H−1 with row H, where H is the whole hours of
                ' oldtime plus starttime, weighted by the fraction of the hour. For example,
                ' oldtime 5.25 with starttime 8 gives Ts = row 12 + 0.25 × (row 13 − row 12).
                prevtemp = newweatherdata(CInt(Decimal.Truncate(CDec(oldtime)) + CDec(starttime) - 1), 1)
                curtemp = newweatherdata(CInt(Decimal.Truncate(CDec(oldtime)) + CDec(starttime)), 1)
                prevsolar = newweatherdata(CInt(Decimal.Truncate(CDec(oldtime)) + CDec(starttime) - 1), 0)
                cursolar = newweatherdata(CInt(Decimal.Truncate(CDec(oldtime)) + CDec(starttime)), 0)
                prevwind = newweatherdata(CInt(Decimal.Truncate(CDec(oldtime)) + CDec(starttime) - 1), 3)
                curwind = newweatherdata(CInt(Decimal.Truncate(CDec(oldtime)) + CDec(starttime)), 3)
                prevhumid = newweatherdata(CInt(Decimal.Truncate(CDec(oldtime)) + CDec(starttime) - 1), 2)
                curhumid = newweatherdata(CInt(Decimal.Truncate(CDec(oldtime)) + CDec(starttime)), 2)
            End If
        Catch ex As IndexOutOfRangeException

        End Try

        Dim deltatemp As Double = (curtemp - prevtemp)
        Dim deltasolar As Double = (cursolar - prevsolar)
        Dim deltawind As Double = (curwind - prevwind)
        dhumid = curhumid - prevhumid
        Dim dttime As Double = oldtime - CDbl(Decimal.Truncate(CDec(oldtime)))

        Ts = prevtemp + deltatemp * dttime
        ' Humidity is held as a percentage and used as a fraction, so 65 becomes 0.65.
        humidity = (prevhumid + dhumid * dttime) / 100
        solar = prevsolar + deltasolar * dttime
        wind = prevwind + deltawind * dttime

        'This section determines the solar radiation after sunset.  The program uses the previous
        'and next days low and high respectively to effectively interpolate between the values.
        If prevsolar = 0 And cursolar > 0 Then
            Dim noonext As Double
            Dim nexthour As Double = newweatherdata(CInt(Decimal.Truncate(CDec(oldtime)) + CDec(starttime) + 1), 0) - cursolar
            noonext = CDbl(Decimal.Truncate(CDec(oldtime)) + 1) - cursolar / nexthour
            If oldtime < noonext Then
                solar = 0
            Else
                Dim hoursfromnoon As Double = oldtime - noonext
                solar = hoursfromnoon * nexthour
            End If
        End If
        If prevsolar > 0 And cursolar = 0 Then
            Dim noonext As Double
            Dim nexthour As Double = newweatherdata(CInt(Decimal.Truncate(CDec(oldtime)) + CDec(starttime) - 2), 0) - prevsolar
            noonext = CDbl(Decimal.Truncate(CDec(oldtime))) + prevsolar / nexthour
            If oldtime > noonext Then
                solar = 0
            Else
                Dim hoursfromnext As Double = noonext - oldtime
                solar = hoursfromnext * nexthour
            End If
        End If
        ' Tinf is written only on record steps, and its index counts records. In the later phases
        ' the index is offset by timechart or timechart2. For example, deltat 10 and time 90 write
        ' Tinf(3).
        If formbeenremoved = False And blanketon = False And time / numtimes = CDbl(Decimal.Truncate(CDec(time / numtimes))) Then
            Tinf(CInt(time / numtimes)) = Ts
        End If
        If formbeenremoved = True And blanketon = False And (time - timetoremoval) / numtimesform = CDbl(Decimal.Truncate(CDec((time - timetoremoval) / numtimesform))) Then
            Tinf(CInt(timechart + (time - timetoremoval) / numtimesform)) = Ts
        End If
        If blanketon = True And formbeenremoved = False And (time - timeblanket) / numtimesblanket = CDbl(Decimal.Truncate(CDec((time - timeblanket) / numtimesblanket))) Then
            Tinf(CInt(timechart2 + (time - timeblanket) / numtimesblanket)) = Ts
        End If
        If blanketon = True And formbeenremoved = True And (time - timeblanket) / numtimesform = CDbl(Decimal.Truncate(CDec((time - timeblanket) / numtimesform))) Then
            Tinf(CInt(timechart2 + (time - timeblanket) / numtimesform)) = Ts
        End If

        Tsapp = Ts

        'Updates for the cloud fractions
        cloudcoverfraction = (newclouddata(dayoftheyear)) / 100

        'Calculates the new air emmissivity
        calcairemmissivity()

        'Calculates the solar angles
        calcsolarangles(currenttime, dayoftheyear)

        'If there is a problem with high solar for low (beta) solar angles, this code will reduce the thickness so the area under the curve stays constant
        'The idea is to apply all of the solar as the sun rises and then have no heat past this peak.  This will create a gain in concrete temperature
        If solar / Math.Sin(solarbeta * Math.PI / 180) > newminandmax(dayoftheyear) Then formsolarcalwidth = formsolarcalwidth / (solar / Math.Sin(solarbeta * Math.PI / 180) / newminandmax(dayoftheyear))

    End Sub

#End Region

End Class
