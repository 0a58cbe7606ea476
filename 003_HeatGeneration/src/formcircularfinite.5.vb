' Computes and displays results for a circular member. It interpolates a 1D chloride diffusion
' profile at the top steel cover, estimates corrosion initiation and damage times, accumulates
' maturity and compressive strength over five-minute steps, and fills the temperature and maturity
' charts. calculateprofile runs the diffusion and passes Conc1D through concatsteel into
' calctimetostartofcorrosion. The completion handler then summarises T, builds yearly animation
' frames and decides whether the strength chart can be shown. A maturity routine must run before
' compressivestrength or compressivestrengthequivage, because those read maturity from the
' previous step; state is shared through fields such as T, maturity, Conc1D, steelCl and the
' max/min location values.
Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class formcircularfinite
    Inherits System.Windows.Forms.Form

    Public Sub calculateprofile()
        Dim gencalc As New generalcalcs

        ' Fixed at 20.0 for every run and passed to calc1Ddiffusion as the top steel rate; no
        ' input control changes it.
        Dim corrratetopsteel = 20.0

        ' Cover is stored in metres: with unittype 1 the input is multiplied by 25.4/1000 (2 →
        ' 0.0508), otherwise divided by 1000 (50 → 0.05).
        If formtoc.frmGeneral.unittype = 1 Then
            topsteelcover = Convert.ToDouble(formtoc.frmcorrosioninputs.nudsteelcover.Value) * 25.4 / 1000.0
        Else
            topsteelcover = Convert.ToDouble(formtoc.frmcorrosioninputs.nudsteelcover.Value / 1000)
        End If

        Dim agefirstexp As Double
        Dim iscoatedsteel As Boolean

        ' Only the exact item text "Epoxy Coated Steel" selects the coated propagation period; any
        ' other text counts as uncoated.
        If formtoc.frmcorrosioninputs.cbotypetopmatsteel.Text = "Epoxy Coated Steel" Then
            iscoatedsteel = True
        Else
            iscoatedsteel = False
        End If

        topClthreshhold = Convert.ToDouble(formtoc.frmcorrosioninputs.nudtopClthresshold.Value)
        agefirstexp = getagefirstexposure()

        ' Both D inputs are scaled by 10^-13 before the call, and the result lands in Conc1D, with
        ' time steps on the first dimension and depth nodes on the second, which is how
        ' concatsteel reads it.
        calc1Ddiffusion(Convert.ToDouble(formtoc.frmGeneral.nudlifecycletime.Value), radius, topsteelcover,
                                formtoc.frmcorrosioninputs.nudtopm.Value,
                                formtoc.frmcorrosioninputs.nudtopD.Value * 10 ^ -13, 28.0, 0.001,
                                         formtoc.frmenvironment.Tyearconc, corrratetopsteel,
                                         formtoc.frmGeneral.MonthCalendar1.SelectionStart.DayOfYear,
                                         formtoc.frmdeckdimensions.chkprecastpanel.Checked,
                                         formtoc.frmcorrosioninputs.nudbottomD.Value * 10 ^ -13,
                                         formtoc.frmcorrosioninputs.nudbottomm.Value,
                                         Convert.ToDouble(formtoc.frmcorrosioninputs.nudprecastage.Value), agefirstexp, formtoc.frmcorrosioninputs.initialCl)
        conctimesteps = Conc1D.GetUpperBound(0)

        'calculate chloride conc. at steel for top
        concatsteel(Conc1D, topsteelcover, nodespacing1D, dlocation1d)
        ' topsteelCl takes whatever steelCl concatsteel has just filled, so concatsteel must run
        ' before this line.
        topsteelCl = steelCl
        ' Initiation comes back in whole years, or 10000 when the threshold is never exceeded;
        ' that sentinel carries into timetocorrosiondamage, which adds the propagation period for
        ' uncoated or coated steel.
        timetocorrosioninitiation =
            calctimetostartofcorrosion(topClthreshhold, Convert.ToDouble(formtoc.frmGeneral.nudlifecycletime.Value), topsteelCl)
        timetocorrosiondamage = timetocorrosioninitiation +
                            gencalc.getpropogationperiod(False, iscoatedsteel)


    End Sub

    ''' <summary>
    ''' With a membrane selected, the warranty period is multiplied by 365 and the larger value
    ''' wins, e.g. age 1000 and warranty 5 give 1825; without a membrane the age is returned as
    ''' entered.
    ''' </summary>
    Private Function getagefirstexposure() As Double
        Dim temp As Double
        If formtoc.frmcorrosioninputs.radmembrane.Checked Then  'if yes then set age of first exposure as the max between age of first exposure and time from construction to warranty with warranty
            If formtoc.frmcorrosioninputs.nudagefirstexposure.Value > formtoc.frmcorrosioninputs.nudwarrantyperiod.Value * 365 Then
                temp = Convert.ToDouble((formtoc.frmcorrosioninputs.nudagefirstexposure.Value))
            Else
                temp = Convert.ToDouble(formtoc.frmcorrosioninputs.nudwarrantyperiod.Value * 365)
            End If
        Else
            temp = Convert.ToDouble((formtoc.frmcorrosioninputs.nudagefirstexposure.Value))
        End If
        Return temp
    End Function


    ''' <summary>
    ''' Interpolates every time row of Clprofile linearly at depth cover, writes the result into
    ''' steelCl, and leaves nodebelowsteel set for later readers.
    ''' </summary>
    Public Sub concatsteel(ByVal Clprofile(,) As Double, ByVal cover As Double, nodespace As Double, ByVal nodedepth() As Double)
        Dim tempnodeabovesteel As Integer = 0
        nodebelowsteel = 0
        Dim numnodes_x, numnodes_y As Integer

        numnodes_y = Clprofile.GetUpperBound(1)
        numnodes_x = Clprofile.GetUpperBound(0)

        ' nodedepth must decrease with index; the last pair with depth(y) ≥ cover > depth(y+1)
        ' wins, and if no pair brackets cover the upper node stays 0.
        For nodey = 0 To numnodes_y - 1
            If cover <= nodedepth(nodey) And cover > nodedepth(nodey + 1) Then
                tempnodeabovesteel = nodey
            End If
        Next nodey

        nodebelowsteel = tempnodeabovesteel + 1

        ' weight is the fraction of the way from the upper to the lower node: depths 0.05 and 0.04
        ' with cover 0.045 give (-0.005)/(-0.01) = 0.5, so steelCl becomes the midpoint of the two
        ' concentrations.
        Dim weight As Double
        weight = (cover - nodedepth(tempnodeabovesteel)) / (nodedepth(nodebelowsteel) -
                                                      nodedepth(tempnodeabovesteel))

        ' The loop runs to the upper bound inclusive, so steelCl must hold at least
        ' GetUpperBound(0)+1 entries.
        For nodex = 0 To numnodes_x
            steelCl(nodex) =
            Clprofile(nodex, tempnodeabovesteel) -
                (Clprofile(nodex, tempnodeabovesteel) - Clprofile(nodex, nodebelowsteel)) * weight
        Next nodex
    End Sub

    ''' <summary>
    ''' Treats index i of steelClprofile as time i*numyears/numnodes, where numnodes is the upper
    ''' bound, and returns the first such time whose value exceeds Clthreshhold.
    ''' </summary>
    Public Function calctimetostartofcorrosion(ByVal Clthreshhold As Double, ByVal numyears As Double,
                                               ByVal steelClprofile() As Double) As Double

        Dim numnodes As Integer = steelClprofile.GetUpperBound(0)
        Dim timetocorrinit As Double = -1.0
        Dim nodeatcorrinit As Integer = -1

        ' Setting the index past numnodes ends the loop at the first hit; e.g. upper bound 100,
        ' numyears 75 and a first exceedance at index 40 give 40*75/100 = 30.
        While nodeatcorrinit < numnodes
            nodeatcorrinit += 1
            If steelClprofile(nodeatcorrinit) > Clthreshhold Then
                ' Math.Round with 0 digits rounds halves to even, so 2.5 years becomes 2.
                timetocorrinit = Math.Round(nodeatcorrinit * numyears / numnodes, 0)
                nodeatcorrinit = numnodes + 1
            End If
        End While

        ' 10000 marks no initiation found; callers receive it unchanged, including the animation.
        If timetocorrinit = -1.0 Then timetocorrinit = 10000.0
        Return timetocorrinit

    End Function

    ''' <summary>
    ''' Runs after the background calculation ends and turns the stored results into charts and
    ''' animation, reading Conc1D, T and timetocorrosioninitiation as they were left.
    ''' </summary>
    Sub backgroundCalculator_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)


        showdata()
        loadthermocouplepoints()
        'setup concrete animation screen and animate
        Clanimationcontrol.updateYears(Convert.ToDouble(formtoc.frmGeneral.nudlifecycletime.Value))

        Dim setupunits As Boolean
        If formtoc.frmGeneral.unittype = 0 Then
            setupunits = True
        Else
            setupunits = False
        End If

        Dim materialtype As Integer

        ' Shapes 1–5 map to material 1, shape 6 to 2 and shapes 7–10 to 0; any other Choice leaves
        ' the Integer default of 0.
        Select Case formtoc.frmshape.Choice
            Case 1, 2, 3, 4, 5
                materialtype = 1
            Case 6
                materialtype = 2
            Case 7, 8, 9, 10
                materialtype = 0
        End Select

        ' One frame per whole year plus a final frame: 1201 rows at 12 steps per year give an
        ' upper bound of 100, rows 0, 12, …, 1188 fill frames 0–99, and frame 100 takes the last
        ' row, 1200.
        Dim Conc1Danimation(Math.Truncate(Conc1D.GetLength(0) / numtimestepsperyear1D), 0, Conc1D.GetLength(1)) As Double
        Dim dx1Danimation(1, 1, 1, dx1D.GetLength(0)) As Double
        Dim tempcount As Integer
        Dim tempcount2 As Integer
        Dim iscircular As Boolean

        For tempcount = 0 To Math.Truncate(Conc1D.GetLength(0) / numtimestepsperyear1D) - 1
            For tempcount2 = 0 To Conc1D.GetLength(1) - 1
                Conc1Danimation(tempcount, 0, tempcount2) = Conc1D(tempcount * numtimestepsperyear1D,
                                                                   tempcount2)
            Next
        Next tempcount

        ' Only the [0,0,0,*] slots are filled; every other slot keeps zero.
        For tempcount2 = 0 To dx1D.GetLength(0) - 1
            dx1Danimation(0, 0, 0, tempcount2) = deltax1D(tempcount2)
        Next tempcount2
        For tempcount2 = 0 To Conc1D.GetLength(1) - 1
            Conc1Danimation(Math.Truncate(Conc1D.GetLength(0) / numtimestepsperyear1D), 0,
                            tempcount2) = Conc1D(Conc1D.GetLength(0) - 1, tempcount2)
        Next
        iscircular = True

        ' topsteelcover is held in metres, so ×1000 passes millimetres.
        Clanimationcontrol.updateAnimation("% Conc.", setupunits,
                                           iscircular, materialtype,
                                           Conc1Danimation, dx1Danimation,
                                           topsteelcover * 1000, Convert.ToDouble(formtoc.frmGeneral.nudlifecycletime.Value),
                                           timetocorrosioninitiation, formtoc.frmcorrosioninputs.nudmaxCs.Value)
        lblcalculating.Visible = False
        prgcalculating.Visible = False

        ' With Nurse-Saul selected, the chart shows if avar and b are non-zero or, failing that,
        ' if fcult, taus and betas all are; otherwise only the second set is checked, and the
        ' entry prompt appears when it fails.
        If formtoc.frmmechanicalproperties.radnursesaul.Checked Then
            'only show concrete compressive strength if it has been input
            If avar <> 0 And b <> 0 Then 'If a value <> 0 then b will be <> 0 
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
        Else
            If fcult <> 0 And taus <> 0 And betas <> 0 Then
                Chtfc.Visible = True
                lblentercompstrength.Visible = False
                showcompstrength()
            Else
                Chtfc.Visible = False
                lblentercompstrength.Visible = True
                Chtfc.SendToBack()
            End If
        End If
        showmaturity()
        showsteelCl(Convert.ToDouble(formtoc.frmGeneral.nudlifecycletime.Value))
        cmdexportexcel.Enabled = True
        cmdcomparison.Enabled = True

        ' formfocus 6 also hides the progress form; the print button is enabled either way.
        If formtoc.frminputcheck.formfocus = 6 Then
            formtoc.frmGeneral.showprintbutton = True
            formtoc.frmprogress.Hide()
        End If

        formtoc.frmGeneral.showprintbutton = True

    End Sub

    ''' <summary>
    ''' Each step adds (T*unit1 + unit2)*0.25/3, i.e. one twelfth of an hour, to the previous step's
    ''' value; a term of 30 adds 2.5. Step 0 must already hold a value, and indices 0 and M are
    ''' never updated.
    ''' </summary>
    Public Sub nursesaul()

        Dim numnodes_y As Integer
        Dim kstep As Integer
        Dim numfivemindataperiods As Integer

        ' totaltime×86400/300 gives the step count, so 3 gives 864; assigning to an Integer rounds
        ' any fraction.
        numfivemindataperiods = (totaltime * 24 * 3600) / 300
        For kstep = 1 To numfivemindataperiods
            For numnodes_y = 1 To M - 1
                maturity(numnodes_y, kstep) =
                        (T(numnodes_y, kstep) * unit1 + unit2) * 0.25 / 3 +
                        maturity(numnodes_y, kstep - 1)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Each step adds exp(-|Q|(1/(T+273.15) - 1/Tr))/12 to the previous value, so when T+273.15
    ''' equals Tr a step adds exactly 1/12 and twelve steps add 1.
    ''' </summary>
    Public Sub equivage()

        Dim numnodes_y As Integer
        Dim kstep As Integer
        Dim numfivemindataperiods As Integer
        Dim equivageQval As Double
        Dim equivageTrval As Double

        ' With unittype 1, Q and Tr are both divided by 1.8 before entering the exponent.
        If formtoc.frmGeneral.unittype = 1 Then
            equivageQval = formtoc.frmmechanicalproperties.equivageQ / 1.8
            equivageTrval = formtoc.frmmechanicalproperties.equivageTr / 1.8
        Else
            equivageQval = formtoc.frmmechanicalproperties.equivageQ
            equivageTrval = formtoc.frmmechanicalproperties.equivageTr
        End If
        numfivemindataperiods = (totaltime * 24 * 3600) / 300
        For kstep = 1 To numfivemindataperiods
            For numnodes_y = 1 To M - 1
                maturity(numnodes_y, kstep) =
                        Math.Exp(-Math.Abs(equivageQval) * (1 / (T(numnodes_y, kstep) + 273.15) - 1 / equivageTrval)) * 0.25 / 3 +
                        maturity(numnodes_y, kstep - 1)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Strength is avar + b*log10 of the previous step's maturity, times valunitconvert: maturity
    ''' 1000, b 10 and avar 5 give 35. A maturity of 0 makes log10 return -Infinity, so step 0 must
    ''' be positive.
    ''' </summary>
    Public Sub compressivestrength()

        Dim numnodes_y As Integer
        Dim kstep As Integer
        Dim numfivemindataperiods As Integer
        Dim valunitconvert As Double

        ' The 145.038 factor applies only for unittype 1 with equivalent age selected; every other
        ' case keeps 1.0.
        If formtoc.frmGeneral.unittype = 1 And formtoc.frmmechanicalproperties.radequivalentage.Checked Then
            valunitconvert = 145.038
        Else
            valunitconvert = 1.0
        End If

        numfivemindataperiods = (totaltime * 24 * 3600) / 300
        For kstep = 1 To numfivemindataperiods
            For numnodes_y = 1 To M - 1
                compressstrength(numnodes_y, kstep) =
                        (Math.Log10(maturity(numnodes_y, kstep - 1)) * b + avar) *
                            valunitconvert
            Next
        Next
    End Sub

    ''' <summary>
    ''' Uses fcult*exp(-(taus/m)^betas) with m the previous step's maturity: m equal to taus gives
    ''' fcult/e ≈ 0.368 fcult, and larger m approaches fcult.
    ''' </summary>
    Public Sub compressivestrengthequivage()

        Dim numnodes_y As Integer
        Dim kstep As Integer
        Dim numfivemindataperiods As Integer
        Dim valunitconvert As Double

        If formtoc.frmGeneral.unittype = 1 And formtoc.frmmechanicalproperties.radequivalentage.Checked Then
            valunitconvert = 145.038
        Else
            valunitconvert = 1.0
        End If

        numfivemindataperiods = (totaltime * 24 * 3600) / 300
        For kstep = 1 To numfivemindataperiods
            For numnodes_y = 1 To M - 1
                compressstrength(numnodes_y, kstep) =
                        fcult * Math.Exp(-(taus / maturity(numnodes_y, kstep - 1)) ^ betas)
            Next
        Next
    End Sub

    ''' <summary>
    ''' The same per-step max/min scan as showdata without charting: it keeps the overall maximum
    ''' with its depth, plus the step with the largest max–min spread, together with that step's
    ''' hour and both depths.
    ''' </summary>
    Public Sub showdata2()
        Dim tempmax As Double
        Dim tempmin As Double = 1000

        minloc(0) = 0.0
        maxloc(0) = 0.0
        maxdiff = 0.0
        maximum = 0.0
        Dim nodey, kstep As Integer

        Dim valunitconvert As Single
        Dim valaddconvert As Single
        If formtoc.frmGeneral.unittype = 1 Then
            valunitconvert = 1.8
            valaddconvert = 32
        Else
            valunitconvert = 1.0
            valaddconvert = 0.0
        End If
        For kstep = 1 To Convert.ToInt32(Decimal.Truncate(totaltime * 24 * 3600 / 300))
            formtoc.frmprogress.ProgressBar1.PerformStep()
            For nodey = 1 To M - 1
                If T(nodey, kstep) < tempmin Then
                    tempmin = T(nodey, kstep)
                    tempminloc(0) = nodey
                End If
                If T(nodey, kstep) > tempmax Then
                    tempmax = T(nodey, kstep)
                    tempmaxloc(0) = nodey
                End If
            Next
            If tempmax > maximum Then
                maximum = tempmax
                maxtemplocd = dlocation(tempmaxloc(0))
            End If
            If Math.Abs(tempmax - tempmin) > maxdiff Then
                maxdiff = Math.Abs(tempmax - tempmin)
                ' Steps are 300 s apart, so step 36 records 3 hours.
                maximumtime = kstep * 300 / 3600
                maxloc(0) = dlocation(tempmaxloc(0))
                minloc(0) = dlocation(tempminloc(0))
            End If
            ' Resetting to -1000 and 1000 makes the next step's scan start fresh.
            tempmax = -1000
            tempmin = 1000
        Next
    End Sub

    ''' <summary>
    ''' For each five-minute step it scans T over nodes 1 to M-1, plots max, min, spread and Tinf
    ''' against hours (kstep*5/60), and stores the spread in Gradient(kstep). It also tracks the
    ''' overall maximum and minimum and the largest-spread step for listshowresults.
    ''' </summary>
    Public Sub showdata()
        Dim tempmax As Double
        Dim tempmin As Double = 1000
        minloc(0) = 0.0
        maxloc(0) = 0.0
        minloc(1) = 0.0
        maxloc(1) = 0.0
        maxdiff = 0.0
        maximum = 0.0
        minimum = 1000
        Dim nodey, kstep, tempcount As Integer

        If Chtmaxmin.Series.Count > 0 Then Chtmaxmin.Series.Clear()
        Chtmaxmin.Series.Add(0)
        Chtmaxmin.Series.Add(1)
        Chtmaxmin.Series.Add(2)
        Chtmaxmin.Series.Add(3)
        Chtmaxmin.Series(0).ChartType = SeriesChartType.Spline
        Chtmaxmin.Series(1).ChartType = SeriesChartType.Spline
        Chtmaxmin.Series(2).ChartType = SeriesChartType.Spline
        Chtmaxmin.Series(3).ChartType = SeriesChartType.Spline
        Chtmaxmin.Series(0).Name = "Max"
        Chtmaxmin.Series(1).Name = "Min"
        Chtmaxmin.Series(2).Name = "Temp. Diff."
        Chtmaxmin.Series(3).Name = "Ambient Temp"

        Dim valunitconvert As Single
        Dim valaddconvert As Double
        If formtoc.frmGeneral.unittype = 1 Then
            valunitconvert = 1.8
            valaddconvert = 32
            Chtmaxmin.ChartAreas(0).AxisY.Title = "Temperature °F"
        Else
            valunitconvert = 1.0
            valaddconvert = 0.0
            Chtmaxmin.ChartAreas(0).AxisY.Title = "Temperature °C"
        End If

        For kstep = 1 To totaltime * 24 * 3600 / 300
            For nodey = 1 To M - 1
                If T(nodey, kstep) < tempmin Then
                    tempmin = T(nodey, kstep)
                    tempminloc(0) = nodey

                End If
                If T(nodey, kstep) > tempmax Then
                    tempmax = T(nodey, kstep)
                    tempmaxloc(0) = nodey
                End If
            Next
            If tempmax > maximum Then
                maximum = tempmax
                maxtemplocd = dlocation(tempmaxloc(0))
            End If
            If tempmin < minimum Then
                minimum = tempmin
            End If
            ' Absolute values take both the 1.8 factor and the +32 offset, while the spread on
            ' series 2 takes only the factor, since a difference has no offset.
            Chtmaxmin.Series(0).Points.AddXY((kstep) * 5 / 60, tempmax * valunitconvert + valaddconvert)
            Chtmaxmin.Series(1).Points.AddXY((kstep) * 5 / 60, tempmin * valunitconvert + valaddconvert)
            Chtmaxmin.Series(2).Points.AddXY((kstep) * 5 / 60, (tempmax - tempmin) * valunitconvert)
            Chtmaxmin.Series(3).Points.AddXY((kstep * 300) / 3600, Tinf(kstep) * valunitconvert + valaddconvert)
            Gradient(kstep) = tempmax - tempmin

            If Math.Abs(tempmax - tempmin) > maxdiff Then
                maxdiff = Math.Abs(tempmax - tempmin)
                maximumtime = kstep * 300 / 3600
                maxloc(0) = dlocation(tempmaxloc(0))
                minloc(0) = dlocation(tempminloc(0))
            End If
            tempmax = -1000
            tempmin = 1000
        Next
        ' Only this exact specification text adds the eight-point limit series, whose y values are
        ' differences and so are scaled without offset.
        If formtoc.frmGeneral.specificationtouse = "Iowa DOT 2018" Then
            Chtmaxmin.Series.Add(4)
            Chtmaxmin.Series(4).ChartType = SeriesChartType.Line
            Chtmaxmin.Series(4).Name = "Iowa Temp. Diff. Limits"
            For tempcount = 0 To 7
                Chtmaxmin.Series(4).Points.AddXY(formtoc.frmGeneral.iowatempdifflimits(tempcount, 0),
                                                 formtoc.frmGeneral.iowatempdifflimits(tempcount, 1) * valunitconvert)
            Next
            Chtmaxmin.Series(0).Color = Color.Orange
            Chtmaxmin.Series(1).Color = Color.Blue
            Chtmaxmin.Series(2).Color = Color.Purple
            Chtmaxmin.Series(3).Color = Color.Green
            Chtmaxmin.Series(4).Color = Color.Red
        End If
        Chtmaxmin.ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
        Chtmaxmin.ChartAreas(0).AxisX.Minimum = 0
        listshowresults()
        With Chtmaxmin
            'X-AXIS
            .ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
            .ChartAreas(0).AxisX.Minimum = 0
            .ChartAreas(0).AxisX.Maximum = totaltime * 24
            'set axis minimums to 0
            .ChartAreas(0).AxisY.Minimum = 0.0
            .ChartAreas(0).AxisY.MajorTickMark.Enabled = True
            .ChartAreas(0).AxisX.MajorTickMark.Interval = steelheightbetweencrossbraces


            ' The axis maximum is the peak rounded down to tens plus 10: 63.4 °C gives 70, and in
            ' °F 63.4*1.8+32 = 146.12 gives 150.
            If formtoc.frmGeneral.unittype = 1 Then
                .ChartAreas(0).AxisY.Title = "°F"
                .ChartAreas(0).AxisY.Maximum = Decimal.Truncate((maximum * 1.8 + 32) / 10) * 10 + 10
            Else
                .ChartAreas(0).AxisY.Title = "°C"
                .ChartAreas(0).AxisY.Maximum = Decimal.Truncate(maximum / 10) * 10 + 10
            End If
        End With

    End Sub
    ''' <summary>
    ''' Samples maturity at every third five-minute step (15 minutes), so kstep 4 reads index 12 and
    ''' plots at hour 1, charting max, min and spread over nodes 1 to M-1.
    ''' </summary>
    Public Sub showmaturity()
        Dim tempmax As Double
        Dim tempmin As Double = 1000
        maxmaturity = 0
        Dim nodey, kstep As Integer


        If Chtmature.Series.Count > 0 Then Chtmature.Series.Clear()
        Chtmature.Series.Add(0)
        Chtmature.Series.Add(1)
        Chtmature.Series.Add(2)
        Chtmature.Series(0).ChartType = SeriesChartType.Spline
        Chtmature.Series(1).ChartType = SeriesChartType.Spline
        Chtmature.Series(2).ChartType = SeriesChartType.Spline
        Chtmature.Series(0).Name = "Max Maturity in member"
        Chtmature.Series(1).Name = "Min Maturity in member"
        Chtmature.Series(2).Name = "Max Maturity Difference"

        Dim valunitconvert As Single
        Dim valaddconvert As Double
        If formtoc.frmGeneral.unittype = 1 Then
            valunitconvert = 1.8
            valaddconvert = 32
        Else
            valunitconvert = 1.0
            valaddconvert = 0.0
        End If

        For kstep = 1 To totaltime * 24 * 3600 / 900
            For nodey = 1 To M - 1
                If maturity(nodey, kstep * 3) < tempmin Then
                    tempmin = maturity(nodey, kstep * 3)

                End If
                If maturity(nodey, kstep * 3) > tempmax Then
                    tempmax = maturity(nodey, kstep * 3)

                End If
            Next
            Chtmature.Series(0).Points.AddXY(kstep / 4, tempmax)
            Chtmature.Series(1).Points.AddXY(kstep / 4, tempmin)
            Chtmature.Series(2).Points.AddXY(kstep / 4, tempmax - tempmin)
            ' maxmaturity is later replaced by the rounded axis limit: 2345 becomes 3000 in steps
            ' of 1000, or 2400 when equivalent age uses steps of 100.
            If tempmax > maxmaturity Then
                maxmaturity = tempmax
            End If
            ' Resets the per-step extremes so each 15-minute sample is scanned on its own.
            tempmax = -1000
            tempmin = 1000000
        Next
        Chtmature.ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
        Chtmature.ChartAreas(0).AxisX.Minimum = 0

        With Chtmature
            .ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
            .ChartAreas(0).AxisX.Minimum = 0
            .ChartAreas(0).AxisX.Maximum = totaltime * 24
            'set axis minimums to 0
            .ChartAreas(0).AxisY.Minimum = 0.0
            .ChartAreas(0).AxisY.MajorTickMark.Enabled = True
            .ChartAreas(0).AxisX.MajorTickMark.Interval = 24

            If formtoc.frmGeneral.unittype = 1 Then
                If formtoc.frmmechanicalproperties.radequivalentage.Checked = True Then
                    .ChartAreas(0).AxisY.Maximum = Decimal.Truncate(maxmaturity / 100) * 100 + 100
                    maxmaturity = Decimal.Truncate(maxmaturity / 100) * 100 + 100
                    .ChartAreas(0).AxisY.Title = "Equivalent Age (hrs)"
                Else
                    .ChartAreas(0).AxisY.Maximum = Decimal.Truncate(maxmaturity / 1000) * 1000 + 1000
                    maxmaturity = Decimal.Truncate(maxmaturity / 1000) * 1000 + 1000
                    .ChartAreas(0).AxisY.Title = "Time-Temp. Factor (°F-hrs)"
                End If
            Else
                If formtoc.frmmechanicalproperties.radequivalentage.Checked = True Then
                    .ChartAreas(0).AxisY.Maximum = Decimal.Truncate(maxmaturity / 100) * 100 + 100
                    maxmaturity = Decimal.Truncate(maxmaturity / 100) * 100 + 100
                    .ChartAreas(0).AxisY.Title = "Equivalent Age (hrs)"
                Else
                    .ChartAreas(0).AxisY.Maximum = Decimal.Truncate(maxmaturity / 1000) * 1000 + 1000
                    maxmaturity = Decimal.Truncate(maxmaturity / 1000) * 1000 + 1000
                    .ChartAreas(0).AxisY.Title = "Time-Temp. Factor (°C-hrs)"
                End If
            End If
        End With
    End Sub
End Class
