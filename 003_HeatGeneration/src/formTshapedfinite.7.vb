' Runs the post-curing temperature stages on the node grid, turns the stored temperatures into
' maturity and strength, works out chloride results, and fills the result charts. The two
' calcfinite routines each prepare surface settings and coefficient arrays, then advance the
' shared grid one time step per pass. finishcalculations then fills maturity and strength and
' stops the background worker; its completion handler draws the charts. T is indexed in 5-minute
' steps, while maturity and compressstrength use 15-minute steps, so step k reads T at 3k. Every
' grid loop skips nodes with the first index at or below bottomcorner and the second at or above
' topcorner.
Imports System.ComponentModel


Partial Public Class formTshapedfinite
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Stage with curing blankets still on the sides and bottom: both form layers take the
    ''' blanket's thickness, conductivity, density and heat capacity, and every exposed face uses
    ''' the after-concrete absorptivity and emissivity.
    ''' </summary>
    Public Sub calcfinitewithcureblanketonside()
        usewidthform = True
        usebottomform = True
        formbeenremoved = False

        issurfacerough = False
        formsidethick = blanketthick
        ksideform = blanketk
        rowsideform = blanketrow
        cpsideform = blanketcp
        formbottomthick = blanketthick
        kbottomform = blanketk
        rowbottomform = blanketrow
        cpbottomform = blanketcp
        alphasideform = afterconcabs
        emmform = afterconcemm
        topblanketabs = afterconcabs
        topblanketemm = afterconcemm
        alphabottomform = afterconcabs
        emmbottomform = afterconcemm
        alphasideform = afterconcabs

        ' Plastic left on the sides gives roughness 1 on all faces; otherwise all faces use 1.52.
        If plasitconsidesafterremoval = True Then
            toproughness = 1
            sideroughness = 1
            bottomroughness = 1
        Else
            toproughness = 1.52
            sideroughness = 1.52
            bottomroughness = 1.52
        End If

        ' The blanket time step replaces deltat here, so the step count below and any later stage
        ' that reads deltat use this value.
        deltat = blankettimestep

        Dim i, j As Integer
        Dim q As Int64

        ' Holds the last column and last row of the previous-step grid at Ts before the
        ' coefficient arrays are built.
        For j = 1 To M
            oldT(j, N) = Ts
        Next
        For i = 1 To N
            oldT(M, i) = Ts
        Next

        constantarrays()
        initializeap1()

        'calculating temperature based on time now

        If afterblanket <> 0 Then
            ' Step count is the stage length in hours converted to seconds over deltat, truncated;
            ' for example 24 h with deltat 100 s gives 86400 / 100 = 864 passes. The per-step
            ' calls run in a fixed order ending with the blanket heat-flux and temperature
            ' routines.
            For q = 1 To CLng(Fix(CDec(afterblanket * 3600.0# / deltat)))
                calckandCp()
                calca0()
                calca1()
                calcap()
                calcteetc()
                calcqafterblanket()
                calctempwithsideblanket()
                time = time + 1
                singlevariables()
            Next
        End If

    End Sub

    ''' <summary>
    ''' Stage after the forms come off: no side or bottom form layer is used, and the bare concrete
    ''' takes the after-concrete absorptivity and emissivity. Unlike the blanket stage, it leaves
    ''' deltat and the boundary values of oldT as they are.
    ''' </summary>
    Sub calcfinitewithoutcureblanketonside()
        alphaconc = afterconcabs
        emmconc = afterconcemm
        usewidthform = False
        usebottomform = False

        ' The surface counts as rough only when no plastic is left on the sides, which matches the
        ' 1.52 roughness chosen below.
        If plasitconsidesafterremoval = True Then
            issurfacerough = False
        Else
            issurfacerough = True
        End If

        If plasitconsidesafterremoval = True Then
            toproughness = 1
            sideroughness = 1
            bottomroughness = 1
        Else
            toproughness = 1.52
            sideroughness = 1.52
            bottomroughness = 1.52
        End If

        constantarrays()
        initializeap1()

        'calculating temperature based on time now

        If afterblanket <> 0 Then
            Dim q As Int64

            ' Same truncated count of afterblanket hours over deltat as the blanket stage. Only
            ' the heat-flux and temperature calls differ.
            For q = 1 To CLng(Fix(CDec(afterblanket * 3600.0# / deltat)))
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

    End Sub

    ''' <summary>
    ''' The radio button picks one maturity method. The log-linear strength then runs only when both
    ''' a and b are nonzero and overwrites any strength equivage wrote. Setting the stop flags and
    ''' cancelling the worker ends the run.
    ''' </summary>
    Sub finishcalculations()
        If formtoc.frmmechanicalproperties.radnursesaul.Checked = True Then
            nursesaul()
        Else
            equivage()
        End If
        If a <> 0 And b <> 0 Then
            compressivestrength()
        End If
        stopprogressbar = True
        formtoc.frminputcheck.stopcalculating = True
        backgroundCalculator.CancelAsync()
    End Sub

    ''' <summary>
    ''' The chloride wall is fixed at 200 thick with surface concentration C0 = 20. The cover input
    ''' is multiplied by 25.4 when unittype is 1 and then rounded into an Integer.
    ''' </summary>
    Private Sub calculatechloridedata()
        Dim gencal As New generalcalcs
        Dim C0 As Double = 20 'exterior ambient concentration
        Dim wallthickness As Integer = 200
        Dim diff2D As New diffusion2D
        Dim steelcover As Integer
        If formtoc.frmGeneral.unittype = 1 Then
            steelcover = formtoc.frmcorrosioninputs.nudsteelcover.Value * 25.4
        Else
            steelcover = formtoc.frmcorrosioninputs.nudsteelcover.Value
        End If
        Clthreshhold = formtoc.frmcorrosioninputs.nudtopClthresshold.Value

        changelabel = True
        calculationlabel = "Calculating Chloride Diffusion"

        ' The diffusion coefficient input is scaled by 10^-13 before it is passed. The worker is
        ' passed in as well so the solver can use it during the run.
        diff2D.calc2Ddiffusion(formtoc.frmGeneral.nudlifecycletime.Value, wallthickness, steelcover, formtoc.frmcorrosioninputs.nudtopm.Value, formtoc.frmcorrosioninputs.nudtopD.Value * 10 ^ -13, 28, 0, formtoc.frmenvironment.Tyearconc, C0, startdate, backgroundCalculator)
        Conc2D = diff2D.Conc
        depthx = diff2D.depthnodex
        depthy = diff2D.depthnodey
        ' Conc is laid out as (time step, depth node): dimension 0 gives the number of steps and
        ' dimension 1 gives the last node index.
        conclength = diff2D.Conc.GetUpperBound(1)
        conctimesteps = diff2D.Conc.GetUpperBound(0)
        ' animationsteps is steps per year of life, truncated. For example, 1200 steps over 50
        ' years gives 24.
        animationsteps = CInt(Fix(conctimesteps / formtoc.frmGeneral.nudlifecycletime.Value))
        ' Spacing is 200 divided by (last node index − 1), truncated. For example, an upper bound
        ' of 41 gives 200 / 40 = 5.
        nodespacing = CInt(Fix(CDec(wallthickness / (conclength - 1))))

        diff2D.concatsteel(Conc2D, steelcover, nodespacing, depthx, depthy, Clthreshhold)
        steelCl = diff2D.steelCl
        timetocorrosioninitiation = diff2D.timetocorrosioninitiation
        diff2D.calcmaxchloride(Conc2D)

        Dim epoxy As Boolean
        If formtoc.frmcorrosioninputs.cbotypetopmatsteel.Text = "Epoxy Coated Steel" Then
            epoxy = True
        Else
            epoxy = False
        End If

        ' The propagation period is added to the initiation time. The epoxy flag comes only from
        ' the exact combo text "Epoxy Coated Steel".
        timetocorrosiondamage = timetocorrosioninitiation + gencal.getpropogationperiod(False, epoxy)
    End Sub

    Public Sub backgroundCalculator_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        showdata()
        loadthermocouplepoints()
        lblcalculating.Visible = False
        prgcalculating.Visible = False
        ' The strength chart appears when the mechanical-properties form has nonzero a and b, or
        ' else when fcult, taus and betas are all nonzero. Otherwise a prompt label replaces the
        ' chart.
        If formtoc.frmmechanicalproperties.a <> 0 And formtoc.frmmechanicalproperties.b <> 0 Then
            Chtfc.Visible = True
            lblentercompstrength.Visible = False
            showcompstrength()
        Else
            If fcult <> 0 And taus <> 0 And betas <> 0 Then
                Chtfc.Visible = True
                lblentercompstrength.Visible = False
                showcompstrength()
            Else
                Chtfc.Visible = False
                lblentercompstrength.Visible = True
            End If
        End If
        showmaturity()
        showsteelCl(formtoc.frmGeneral.nudlifecycletime.Value)
        graphs()
        cmdexportexcel.Enabled = True
        cmdcomparison.Enabled = True
        If formtoc.frminputcheck.formfocus = 5 Then formtoc.frmGeneral.showprintbutton = True

        formtoc.frmGeneral.showprintbutton = True

        atimer.Enabled = False
        btimer.Enabled = False
        ctimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Maturity by summed temperature: each 15-minute step adds the node temperature, converted to
    ''' display units with unit1 and unit2, times 0.25 h. For example, a steady 20 °C (unit1 = 1,
    ''' unit2 = 0) adds 5 per step, or 480 per day. No datum temperature is subtracted.
    ''' </summary>
    Sub nursesaul()
        Dim i As Integer
        Dim j, k As Integer

        ' totaltime is in days, so there are 96 steps per day; the matching temperature is at
        ' index j*3 of the 5-minute series.
        For j = 1 To totaltime * 24.0# * 3600.0# / 900.0#
            For i = 2 To M - 1
                For k = 1 To N - 1
                    If i <= bottomcorner And k >= topcorner Then Continue For
                    maturity(i, k, j) = ((T(i, k, (j * 3)) * unit1) + unit2) * 0.25 + maturity(i, k, j - 1)
                Next k
            Next i
        Next j
    End Sub

    ''' <summary>
    ''' Equivalent age in hours. Each 15-minute step adds 0.25 × exp(−|Q|(1/(T + 273.15) − 1/Tr)),
    ''' so a node at exactly Tr adds 0.25 h. T is used without unit1 and unit2, while Q and Tr are
    ''' divided by 1.8 when unittype is 1.
    ''' </summary>
    Sub equivage()
        fcult = formtoc.frmmechanicalproperties.nudfult.Value
        taus = formtoc.frmmechanicalproperties.nudtaus.Value
        betas = formtoc.frmmechanicalproperties.nudbetas.Value

        Dim i, j As Integer
        Dim Q, Tr As Double

        If formtoc.frmGeneral.unittype = 1 Then
            Q = formtoc.frmmechanicalproperties.equivageQ / 1.8
            Tr = formtoc.frmmechanicalproperties.equivageTr / 1.8
        Else
            Q = formtoc.frmmechanicalproperties.equivageQ
            Tr = formtoc.frmmechanicalproperties.equivageTr
        End If

        For k As Integer = 1 To totaltime * 24 * 3600 / 900
            For j = 2 To M - 1
                For i = 1 To N - 1
                    If j <= bottomcorner And i >= topcorner Then Continue For
                    maturity(j, i, k) = Math.Exp(-Math.Abs(Q) * (1 / ((T(j, i, k * 3)) + 273.15) - 1 / Tr)) * 0.25 + maturity(j, i, k - 1)

                    ' Exponential strength curve fcult × exp(−(taus/age)^betas). The age here is
                    ' always positive, because every step adds a positive exponential term.
                    compressstrength(j, i, k) = fcult * Math.Exp(-(taus / maturity(j, i, k)) ^ betas)
                Next i
            Next j
        Next k
    End Sub

    ''' <summary>
    ''' The scale s is 145.038 only for unittype 1 together with equivalent age; every other case
    ''' leaves the values unscaled.
    ''' </summary>
    Sub compressivestrength()
        Dim i As Integer
        Dim j, k As Integer
        Dim s As Double
        If formtoc.frmGeneral.unittype = 1 And formtoc.frmmechanicalproperties.radequivalentage.Checked = True Then
            s = 145.038
        Else
            s = 1
        End If

        For k = 1 To totaltime * 24 * 3600 / 900.0#
            For j = 2 To M - 1
                For i = 1 To N - 1
                    If j <= bottomcorner And i >= topcorner Then Continue For
                    ' Log-linear strength a + b*log10(maturity), read from the same 15-minute
                    ' step k. It replaces any values equivage wrote.
                    compressstrength(j, i, k) = ((Math.Log10(maturity(j, i, k)) * b + a) * s)
                Next i
            Next j
        Next k
    End Sub

    ''' <summary>
    ''' Finds the hottest and coldest interior node at each 5-minute step and charts their values,
    ''' their difference and the ambient temperature. It also records the overall extremes, the
    ''' largest difference, the time of that difference and the node locations.
    ''' </summary>
    Sub showdata()
        Dim yo, yn As Double
        yo = 0 'reset these values before starting
        yn = 1000

        ' maxtemp holds one entry per 5-minute step, totaltime × 288 steps in all.
        ReDim maxtemp(totaltime * 24 * 3600 / 300)
        minloc(0) = 0
        maxloc(0) = 0

        minloc(1) = 0
        maxloc(1) = 0
        maxdiff = 0
        maximum = 0
        minimum = 1000

        Dim i, j, k As Integer
        With Chttemp
            If Not .Series.Count = 0 Then
                .Series.Clear()
            End If
            .Series.Add(0)
            .Series.Add(1)
            .Series.Add(2)
            .Series.Add(3)


            .Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .Series(3).ChartType = DataVisualization.Charting.SeriesChartType.Spline


            .Series(0).Name = "Max Temp in x-section"
            .Series(1).Name = "Min Temp in x-section"
            .Series(2).Name = "Max Temp Difference in x-section"
            .Series(3).Name = "Ambient Temp"


            ' Both the max and min series start from node (1, N) at time zero.
            .Series(0).Points.AddXY(0, T(1, N, 0) * unit1 + unit2)
            .Series(1).Points.AddXY(0, T(1, N, 0) * unit1 + unit2)
            .Series(2).Points.AddXY(0, 0)
            .Series(3).Points.AddXY(0, Tinf(0) * unit1 + unit2)
            For k = 1 To totaltime * 24.0# * 3600.0# / 300.0#
                For j = 2 To M - 1
                    For i = 1 To N - 1
                        If j <= bottomcorner And i >= topcorner Then Continue For
                        ' Only strict comparisons are used, so on a tie the first node found in
                        ' scan order keeps the location.
                        If T(j, i, k) < yn Then
                            yn = T(j, i, k)
                            tempminloc(0) = j
                            tempminloc(1) = i
                        End If
                        If T(j, i, k) > yo Then
                            yo = T(j, i, k)
                            tempmaxloc(0) = j
                            tempmaxloc(1) = i
                        End If
                    Next i
                Next j
                If yo > maximum Then

                    maximum = yo
                    maxtemplocx = xlocation(tempmaxloc(0), tempmaxloc(1))
                    maxtemplocy = ylocation(tempmaxloc(0), tempmaxloc(1))
                End If
                If yn < minimum Then minimum = yn
                maxtemp(k) = yo

                ' The first three series use k / steelheightbetweencrossbraces as their x value,
                ' while ambient uses k × 300 / 3600 = k / 12 hours. The two scales match only when
                ' that field is 12.
                .Series(0).Points.AddXY(k / steelheightbetweencrossbraces, yo * unit1 + unit2)
                .Series(1).Points.AddXY(k / steelheightbetweencrossbraces, yn * unit1 + unit2)
                ' Differences are scaled by unit1 alone because a temperature difference takes no
                ' offset; the Iowa limits below are scaled the same way.
                .Series(2).Points.AddXY(k / steelheightbetweencrossbraces, (yo - yn) * unit1)
                .Series(3).Points.AddXY((k * 300) / 3600.0#, Tinf(k) * unit1 + unit2)
                Gradient(k) = yo - yn

                If Math.Abs(yo - yn) > maxdiff Then
                    maxdiff = Math.Abs(yo - yn)
                    maximumtime = (k * 300) / 3600.0#
                    maxloc(0) = xlocation(tempmaxloc(0), tempmaxloc(1))
                    maxloc(1) = ylocation(tempmaxloc(0), tempmaxloc(1))
                    minloc(0) = xlocation(tempminloc(0), tempminloc(1))
                    minloc(1) = ylocation(tempminloc(0), tempminloc(1))
                End If
                ' These are reset after each step; only the first step starts from 0 and 1000.
                yo = -1000.0#
                yn = 1000.0#

            Next k

            'Iowa stuff
            If formtoc.frmGeneral.specificationtouse = "Iowa DOT 2018" Then
                .Series.Add(4)
                .Series(4).ChartType = DataVisualization.Charting.SeriesChartType.Line
                .Series(4).Name = "Iowa Temp. Diff. Limits"

                Dim uind As Integer
                ' Plots the eight limit points of the Iowa temperature-difference table as a red
                ' line.
                For uind = 0 To 7
                    .Series(4).Points.AddXY(formtoc.frmGeneral.iowatempdifflimits(uind, 0), formtoc.frmGeneral.iowatempdifflimits(uind, 1) * unit1)
                Next

                .Series(0).Color = Color.Orange
                .Series(1).Color = Color.Blue
                .Series(2).Color = Color.Purple
                .Series(3).Color = Color.Green
                .Series(4).Color = Color.Red

            End If


            listshowresults()

            .ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
            .ChartAreas(0).AxisX.Minimum = 0
            .ChartAreas(0).AxisX.Maximum = totaltime * 24
            .ChartAreas(0).AxisY.Minimum = 0
            .ChartAreas(0).AxisY.MajorTickMark.Enabled = True
            .ChartAreas(0).AxisX.MajorTickMark.Interval = steelheightbetweencrossbraces
            If formtoc.frmGeneral.unittype = 1 Then
                .ChartAreas(0).AxisY.Title = "°F"
                ' The top of the axis is the peak rounded down to tens plus 10. For example, 63.4
                ' °C gives 70, and in °F 63.4 × 1.8 + 32 = 146.12 gives 150. Applying 1.8 and 32
                ' here treats maximum as Celsius.
                .ChartAreas(0).AxisY.Maximum = Fix(CDec((maximum * 1.8 + 32) / 10)) * 10 + 10
            Else
                .ChartAreas(0).AxisY.Title = "°C"
                .ChartAreas(0).AxisY.Maximum = Fix(CDec(maximum / 10)) * 10 + 10
            End If
        End With
    End Sub


    ''' <summary>
    ''' Charts the highest and lowest maturity among interior nodes at each 15-minute step, plotted
    ''' at k/4 hours, along with their difference.
    ''' </summary>
    Sub showmaturity()
        Dim i As Integer
        Dim j, k As Integer

        Dim yo, yn As Double
        yo = 0
        yn = 1000

        maxmaturity = 0.0#
        Dim rat1, rat2 As Single

        If formtoc.frmGeneral.unittype = 1 Then
            rat1 = 1.8
            rat2 = 32
        Else
            rat1 = 1
            rat2 = 0
        End If

        With Chtmature

            If Not .Series.Count = 0 Then
                .Series.Clear()
            End If
            .Series.Add(0)
            .Series.Add(1)
            .Series.Add(2)

            .Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Spline


            .Series(0).Name = "Max Maturity in member"
            .Series(1).Name = "Min Maturity in member"
            .Series(2).Name = "Max Maturity Difference"


            .Series(0).Points.AddXY(0, 0)
            .Series(1).Points.AddXY(0, 0)
            .Series(2).Points.AddXY(0, 0)

            For k = 1 To totaltime * 24.0# * 3600.0# / 900.0#
                For j = 2 To M - 1
                    For i = 1 To N - 1
                        If j <= bottomcorner And i >= topcorner Then Continue For
                        If maturity(j, i, k) < yn Then

                            yn = maturity(j, i, k)
                        End If
                        If maturity(j, i, k) > yo Then
                            yo = maturity(j, i, k)
                        End If
                    Next i
                Next j

                .Series(0).Points.AddXY(k / 4, yo)
                .Series(1).Points.AddXY(k / 4, yn)
                .Series(2).Points.AddXY(k / 4, yo - yn)

                ' maxmaturity keeps the overall peak, which is then rounded up to the axis maximum
                ' below.
                If yo > maxmaturity Then maxmaturity = yo
                yo = -1000
                yn = 1000000
            Next k

            With Chtmature
                .ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
                .ChartAreas(0).AxisX.Minimum = 0
                .ChartAreas(0).AxisX.Maximum = totaltime * 24
                .ChartAreas(0).AxisY.Minimum = 0
                .ChartAreas(0).AxisY.MajorTickMark.Enabled = True
                .ChartAreas(0).AxisX.MajorTickMark.Interval = 24
                If formtoc.frmGeneral.unittype = 1 Then
                    If formtoc.frmmechanicalproperties.radequivalentage.Checked = True Then
                        ' Equivalent age rounds up to the next 100 above the truncated hundreds
                        ' (87 gives 100), and the time-temperature factor rounds to 1000 (1234
                        ' gives 2000). The rounded value is written back into maxmaturity, so
                        ' later readers see the axis limit rather than the raw peak.
                        .ChartAreas(0).AxisY.Maximum = Fix(CDec(maxmaturity / 100)) * 100 + 100
                        maxmaturity = Fix(CDec(maxmaturity / 100)) * 100 + 100
                        .ChartAreas(0).AxisY.Title = "Equivalent Age (hrs)"
                    Else
                        .ChartAreas(0).AxisY.Maximum = Fix(CDec(maxmaturity / 1000)) * 1000 + 1000
                        maxmaturity = Fix(CDec(maxmaturity / 1000)) * 1000 + 1000
                        .ChartAreas(0).AxisY.Title = "Time-Temp. Factor (°F-hrs)"
                    End If
                Else
                    If formtoc.frmmechanicalproperties.radequivalentage.Checked = True Then
                        .ChartAreas(0).AxisY.Maximum = Fix(CDec(maxmaturity / 100)) * 100 + 100
                        maxmaturity = Fix(CDec(maxmaturity / 100)) * 100 + 100
                        .ChartAreas(0).AxisY.Title = "Equivalent Age (hrs)"
                    Else
                        .ChartAreas(0).AxisY.Maximum = Fix(CDec(maxmaturity / 1000)) * 1000 + 1000
                        maxmaturity = Fix(CDec(maxmaturity / 1000)) * 1000 + 1000
                        .ChartAreas(0).AxisY.Title = "Time-Temp. Factor (°C-hrs)"
                    End If
                End If
            End With
        End With
    End Sub


End Class
