''' <summary>
''' Turns finished thermal, durability and cracking results into user-facing output, mainly rows
''' appended to a results list whose running row number c is passed in and returned by each list
''' method, so the caller can chain them. Temperature, ASR, CO2, corrosion, cracking and plastic
''' shrinkage sections each add their rows, and questionablevalues paints any row that breaks a
''' limit. The specification in formtoc.frmGeneral.specificationtouse picks both which temperature
''' rows are written and which ASR rule runs. Temperatures arrive in °C and are converted for
''' display from formtoc.frmGeneral.unittype. stepmaxima and showcomparisonchart also turn a 3-D
''' temperature field into a chart of peak temperature over time.
''' </summary>
Public Class postprocessor
    ''' <summary>
    ''' Maps a cracking value to an index from 1 to 4 by fixed bands, e.g. 0.70 is in [0.67, 0.74)
    ''' and gives 3. A NaN input fails every comparison and reaches the final Return 1.
    ''' </summary>
    Function getcrackingindex(crackinginput As Double) As Integer
        If crackinginput >= 0.74 Then
            Return 4
        ElseIf crackinginput >= 0.67 And crackinginput < 0.74 Then
            Return 3
        ElseIf crackinginput >= 0.61 And crackinginput < 0.67 Then
            Return 2
        ElseIf crackinginput < 0.61 Then
            Return 1
        End If
        Return 1
    End Function
    ''' <summary>
    ''' Any index outside 1 to 4 leaves the variable at its default Color value, which is what gets
    ''' returned.
    ''' </summary>
    Function getcrackingcolor(crackingindex As Integer) As Color
        Dim partialsubmergence As Color
        If crackingindex = 4 Then
            partialsubmergence = Color.Red
        ElseIf crackingindex = 3 Then
            partialsubmergence = Color.Orange
        ElseIf crackingindex = 2 Then
            partialsubmergence = Color.Yellow
        ElseIf crackingindex = 1 Then
            partialsubmergence = Color.Green
        End If
        Return partialsubmergence
    End Function

    ''' <summary>
    ''' The title comes from formtoc.frmshape.Choice. Any choice outside 1 to 15 returns an empty
    ''' string.
    ''' </summary>
    Function getcomparisoncharttitle(shapenumber As Integer) As String
        Dim comparisontitle As String = ""
        Select Case formtoc.frmshape.Choice
            Case 1
                comparisontitle = "Rectangular Column Comparison"
            Case 2
                'SLAB ON GRADE FOOTING
                comparisontitle = "Rectangular Footing Comparison"
            Case 3
                'PARTIALLY SUBMERGED FOOTING
                comparisontitle = "Partially Submerged Rectangular Footing Comparison"
            Case 4
                'RECTANGULAR BENT CAP
                comparisontitle = "Rectangular Bent Cap Comparison"
            Case 5
                'T-Shaped CAP
                comparisontitle = "T Shaped Bent Cap Comparison"
            Case 6
                'CIRCULAR COLUMN
                comparisontitle = "Circular Column Comparison"
            Case 7, 8, 9, 10
                'Voided Slab, Solid Slab, Inverted T Beam, Ramp Deck
                comparisontitle = "Bridge Deck Comparison"
            Case 11
                'BOX BEAM
                comparisontitle = "Box Beam Comparison"
            Case 12
                'TYPE IV BEAM
                comparisontitle = "Type IV Beam Comparison"
            Case 13
                'U40 Beam
                comparisontitle = "U40 Beam Comparison"
            Case 14
                'U54 Beam
                comparisontitle = "U54 Beam Comparison"
            Case 15
                'COncrete pavement
                comparisontitle = "Pavement Comparison"
        End Select
        Return comparisontitle
    End Function
    ''' <summary>
    ''' The highest concrete temperature T(i, j, step), rows 2 to lastrow and columns 1 to lastcol,
    ''' of each 300 s step from 1 to steps, for showcomparisonchart.
    ''' </summary>
    Function stepmaxima(T(,,) As Double, lastrow As Integer, lastcol As Integer, steps As Integer) As Double()
        ' The array has steps + 1 slots, and slot 0 is never filled, so it stays 0, matching
        ' showcomparisonchart, which starts reading at index 1.
        Dim maxtinval(steps) As Double
        For slot As Integer = 1 To steps
            ' Seeding with -1000 lets any real temperature replace it. If lastrow is below 2 or
            ' lastcol below 1, the slot keeps -1000.
            maxtinval(slot) = -1000
            For i As Integer = 2 To lastrow
                For j As Integer = 1 To lastcol
                    maxtinval(slot) = Math.Max(maxtinval(slot), T(i, j, slot))
                Next
            Next
        Next
        Return maxtinval
    End Function
    ''' <summary>
    ''' Opens a window titled title charting maxtemps, the highest concrete temperature (°C) of
    ''' each 300 s step from index 1, in the analysis's temperature unit against hours.
    ''' </summary>
    Sub showcomparisonchart(title As String, maxtemps() As Double)
        Dim window As New Form
        Dim chart As New DataVisualization.Charting.Chart
        ' For unittype 1, the °C maxima are converted as T × 1.8 + 32, e.g. 30 °C plots as 86.
        ' Otherwise, they are plotted unchanged.
        Dim factor As Double = If(formtoc.frmGeneral.unittype = 1, 1.8, 1)
        Dim offset As Double = If(formtoc.frmGeneral.unittype = 1, 32, 0)
        chart.ChartAreas.Add("Temperature")
        chart.Titles.Add(title)
        chart.Series.Add("Max Concrete Temp").ChartType = DataVisualization.Charting.SeriesChartType.Spline
        For k As Integer = 1 To maxtemps.GetUpperBound(0)
            ' Each index is one 300 s step, so k / 12 gives hours: step 24 is plotted at 2 h.
            chart.Series(0).Points.AddXY(k / 12, maxtemps(k) * factor + offset)
        Next
        chart.ChartAreas(0).AxisX.Title = "Time from Concrete Placement (Hrs)"
        chart.ChartAreas(0).AxisY.Title = "Max Concrete Temp " & formtoc.frmGeneral.unitdegree
        chart.Dock = DockStyle.Fill
        window.Text = title
        window.Size = New Size(800, 500)
        window.Controls.Add(chart)
        window.Show()
    End Sub
    ''' <summary>
    ''' Dispatches on the specification name. An unmatched name writes no rows and returns c
    ''' unchanged. c must be one more than the rows already listed, because each new row is then
    ''' reached as Items(c - 1).
    ''' </summary>
    Function listtemps(listresults As Object, c As Integer, ByVal maxdiff As Double, ByVal maximum As Double, cement As Double, Wc As Double, listmaxtempdiff As Boolean, selectedtempdiff() As Double) As Integer
        Select Case formtoc.frmGeneral.specificationtouse
            Case "basicspecs"
                c = listbasicspecstemperature(listresults, c, maxdiff, maximum, cement, Wc, listmaxtempdiff)
            Case "TxDOT 2004"
                c = listTxDOT2004temperature(listresults, c, maxdiff, maximum, cement, Wc, listmaxtempdiff)
            Case "Iowa DOT 2018"
                'add temp under iowa 2018 specifications
                listresults.Items.Add("Iowa 2018 Specifications Used", c)
                c = c + 1
                'instantiaAy a new class of iowaspecs 
                Dim Iowa As New IowaSpecs
                'add specification subitems
                listresults.Items.Add("Iowa DOT temperature limits ", c)
                ' A True result from IowaTempLimits is what marks the row "exceeded" and paints it
                ' through questionablevalues with the not yet incremented c.
                Dim passiowatemplimit = Iowa.IowaTempLimits(formtoc.frmGeneral.iowatempdifflimits, selectedtempdiff)
                If passiowatemplimit = True Then
                    listresults.Items(c - 1).SubItems.Add("exceeded")
                    questionablevalues(listresults, c, 1)
                Else
                    listresults.Items(c - 1).SubItems.Add("not exceeded")
                End If
                c = c + 1
                'add max temperature difference and max temperature
                If formtoc.frmGeneral.unittype = 0 Then

                    listresults.Items.Add("Max Temperature", c)
                    listresults.Items(c - 1).SubItems.Add(Decimal.Truncate(maximum))
                    listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
                    c = c + 1
                Else
                    'metric units
                    listresults.Items.Add("Max Temperature", c)
                    listresults.Items(c - 1).SubItems.Add(Decimal.Truncate(maximum * (9 / 5) + 32))
                    listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
                    c = c + 1
                End If
                ' maximum is always in °C here, so the test is a 158 °F limit, reached above 70
                ' °C: 71 °C gives 159.8 and paints the Max Temperature row, which c - 1 points to
                ' after the increment.
                If maximum * (9 / 5) + 32 > 158 Then
                    questionablevalues(listresults, c - 1, 1)
                End If
        End Select
        Return c
    End Function
    ''' <summary>
    ''' Writes a heading row, an optional temperature-difference row and a Max Temperature row. When
    ''' unittype is 0, values are shown as given. Otherwise, the difference is scaled by 9/5 and the
    ''' maximum by 9/5 + 32. Decimal.Truncate drops the fraction toward zero, so 69.9 is listed as
    ''' 69.
    ''' </summary>
    Function listTxDOT2004temperature(listresults As Object, c As Integer, ByVal maxdiff As Double, ByVal maximum As Double, cement As Double, Wc As Double, listmaxtempdiff As Boolean) As Integer
        listresults.Items.Add("TxDOT 2004 Specifications Used", c)
        c = c + 1
        If formtoc.frmGeneral.unittype = 0 Then
            If listmaxtempdiff = True Then
                listresults.Items.Add("Max Temperature Difference", c)
                listresults.Items(c - 1).SubItems.Add(Decimal.Truncate(maxdiff))
                listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
                ' The difference is judged in °F whatever the display unit, so it is flagged above
                ' about 19.4 °C. At this point c has not been incremented, so questionablevalues
                ' paints the row just added.
                If maxdiff * 9 / 5 > 35 Then
                    questionablevalues(listresults, c, 1)
                End If
                c = c + 1
            End If
            listresults.Items.Add("Max Temperature", c)
            listresults.Items(c - 1).SubItems.Add(Decimal.Truncate(maximum))
            listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
            c = c + 1
        Else
            'metric units
            If listmaxtempdiff = True Then
                listresults.Items.Add("Max Temperature Difference", c)
                listresults.Items(c - 1).SubItems.Add(Decimal.Truncate(maxdiff * (9 / 5)))
                listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
                If maxdiff * (9 / 5) > 35 Then
                    questionablevalues(listresults, c, 1)
                End If
                c = c + 1
            End If
            listresults.Items.Add("Max Temperature", c)
            listresults.Items(c - 1).SubItems.Add(Decimal.Truncate(maximum * (9 / 5) + 32))
            listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
            c = c + 1
        End If
        If maximum * (9 / 5) + 32 > 158 Then
            questionablevalues(listresults, c - 1, 1)
        End If
        Return c
    End Function
    ''' <summary>
    ''' Lists the cementitious CO2 figure from formtoc.frmmaterialinputs rounded to a whole number,
    ''' in the unit-weight label, and advances c by one.
    ''' </summary>
    Function listCO2emissions(listresults As Object, c As Integer) As Integer
        listresults.Items.Add("Original Concrete Materials CO2 emissions", c)
        Dim CO2originalCementitious As Double
        CO2originalCementitious = formtoc.frmmaterialinputs.CO2Cementitious
        listresults.Items(c - 1).SubItems.Add(Math.Round(formtoc.frmmaterialinputs.CO2Cementitious, 0))
        listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitweight)
        c = c + 1
        Return c
    End Function
    ''' <summary>
    ''' Follows the same row layout and unit handling as listTxDOT2004temperature. Only the 158 °F
    ''' check on the maximum paints a row here.
    ''' </summary>
    Function listbasicspecstemperature(listresults As Object, c As Integer, ByVal maxdiff As Double, ByVal maximum As Double, cement As Double, Wc As Double, listmaxtempdiff As Boolean) As Integer
        listresults.Items.Add("No Specifications Used", c)
        c = c + 1
        If formtoc.frmGeneral.unittype = 0 Then
            If listmaxtempdiff = True Then
                listresults.Items.Add("Max Temperature Difference", c)
                listresults.Items(c - 1).SubItems.Add(Decimal.Truncate(maxdiff))
                listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
                If maxdiff * (9 / 5) > 35 Then
                End If
                c = c + 1
            End If
            listresults.Items.Add("Max Temperature", c)
            listresults.Items(c - 1).SubItems.Add(Decimal.Truncate(maximum))
            listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
            c = c + 1
        Else
            'unittype = 1
            If listmaxtempdiff = True Then
                listresults.Items.Add("Max Temperature Difference", c)
                listresults.Items(c - 1).SubItems.Add(Decimal.Truncate(maxdiff * (9 / 5)))
                listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
                If maxdiff * (9 / 5) > 35 Then
                End If
                c = c + 1
            End If
            listresults.Items.Add("Max Temperature", c)
            listresults.Items(c - 1).SubItems.Add(Decimal.Truncate(maximum * (9 / 5) + 32))
            listresults.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
            c = c + 1
        End If
        If maximum * (9 / 5) + 32 > 158 Then
            questionablevalues(listresults, c - 1, 1)
        End If
        Return c
    End Function
    ''' <summary>
    ''' Paints the row at c - numrows red on white. Callers pass numrows 1, so the row painted
    ''' depends on whether c was already advanced past the flagged row.
    ''' </summary>
    Sub questionablevalues(listresults As Object, c As Integer, numrows As Integer)
        listresults.Items(c - numrows).BackColor = Color.Red
        listresults.Items(c - numrows).ForeColor = Color.White
    End Sub
    ''' <summary>
    ''' Returns a short label for the active specification, or an empty string for any other name.
    ''' </summary>
    Function specname() As String
        Dim sp As String = ""
        Select Case formtoc.frmGeneral.specificationtouse
            Case "basicspecs"
                sp = "basic spec."
            Case "TxDOT 2004"
                sp = "TxDOT 2004"
            Case "Iowa DOT 2018"
                sp = "Iowa 2018"
        End Select
        Return sp
    End Function

    ''' <summary>
    ''' Only "basicspecs" and "TxDOT 2004" produce ASR rows. For any other specification, the CO2
    ''' row and one trailing blank row are still appended.
    ''' </summary>
    Function listasr(listresults As Object, c As Integer, cement As Double, flyf As Double, flyc As Double, slag As Double, silica As Double, ultrafine As Double) As Integer
        Dim passedasr As Boolean
        Select Case formtoc.frmGeneral.specificationtouse
            Case "basicspecs"
                passedasr = basicasrspecs(cement, flyf, flyc, slag, silica, ultrafine)
                c = listbasicasr(listresults, c, passedasr)
            Case "TxDOT 2004"
                passedasr = TxDOT2004asr(cement, flyf, flyc, slag, silica, ultrafine)
                c = listTxDOTasr(listresults, c, passedasr)

        End Select
        'APPEND CO2 EMISSIONS per c.y. of concrete
        c = listCO2emissions(listresults, c)

        listresults.Items.Add("", c)
        c = c + 1
        Return c
    End Function
    ''' <summary>
    ''' Runs the same ASR rule as listasr without writing rows. Names without a case return the
    ''' Boolean default False.
    ''' </summary>
    Function passasrspec(ByVal cement As Double, ByVal flyf As Double, ByVal flyc As Double, ByVal slag As Double, ByVal silica As Double, ByVal ultrafine As Double) As Boolean
        Dim passes As Boolean
        Dim specifications As String

        'check if mix design passes asr specifications
        specifications = formtoc.frmGeneral.specificationtouse
        Select Case specifications
            Case "basicspecs"
                passes = basicasrspecs(cement, flyf, flyc, slag, silica, ultrafine)

            Case "TxDOT 2004"
                passes = TxDOT2004asr(cement, flyf, flyc, slag, silica, ultrafine)
        End Select
        Return passes
    End Function
    ''' <summary>
    ''' A mix passes if any one share of total binder meets its floor: flyf ≥ 0.2, slag ≥ 0.35, slag
    ''' + flyf + silica ≥ 0.35, or ultrafine + flyc + silica ≥ 0.35 with silica ≥ 0.06. For example,
    ''' cement 400 with flyf 100 gives 100 / 500 = 0.2 and passes. A zero total makes every ratio
    ''' NaN, so every test fails and the result is False.
    ''' </summary>
    Function basicasrspecs(ByVal cement As Double, ByVal flyf As Double, ByVal flyc As Double, ByVal slag As Double, ByVal silica As Double, ByVal ultrafine As Double) As Boolean
        Dim passes As Boolean
        Dim flyfRatio As Double
        Dim flycRatio As Double
        Dim Na2Oeq As Double
        Dim slagRatio As Double
        Dim silicaRatio As Double
        Dim SCMRatio As Double
        Dim ufsilicaRatio As Double

        passes = False

        ' The non-English branch applies two extra factors to the same oxide sum times cement
        ' content.
        If formtoc.frmGeneral.optenglish.Checked = True Then
            Na2Oeq = (formtoc.frmmaterialinputs.Na2O + formtoc.frmmaterialinputs.K2O * 0.658) * formtoc.frmmixtureproportioninputs.cementcontent * 0.01
        Else
            Na2Oeq = (formtoc.frmmaterialinputs.Na2O + formtoc.frmmaterialinputs.K2O * 0.658) * formtoc.frmmixtureproportioninputs.cementcontent * 0.01 * 2.205 * 0.76455
        End If

        flyfRatio = flyf / (flyf + flyc + cement + slag + silica + ultrafine)

        flycRatio = flyc / (flyf + flyc + cement + slag + silica + ultrafine)
        Na2Oeq = Math.Round(Na2Oeq, 2)

        If flyfRatio >= 0.2 And passes = False Then passes = True

        slagRatio = slag / (flyf + flyc + cement + slag + silica + ultrafine)
        If slagRatio >= 0.35 And passes = False Then passes = True

        silicaRatio = silica / (flyf + flyc + cement + slag + silica + ultrafine)
        SCMRatio = (slag + flyf + silica) / (flyf + flyc + cement + slag + silica + ultrafine)

        If SCMRatio >= 0.35 And passes = False Then passes = True

        ufsilicaRatio = (ultrafine + flyc + silica) / (flyf + flyc + cement + slag + silica + ultrafine)

        If ufsilicaRatio >= 0.35 And silicaRatio >= 0.06 And passes = False Then passes = True
        Return passes
    End Function
    ''' <summary>
    ''' A failing mix gets one painted advisory row. A passing mix gets the TxDOT row plus a caution
    ''' row added without c, which the extra increment keeps in step. Both end with a blank row.
    ''' </summary>
    Function listbasicasr(listresults As Object, c As Integer, passedasr As Boolean) As Integer
        If passedasr = False Then
            listresults.Items.Add("More investigations should be done on this mixture's resistance to ASR.", c)
            questionablevalues(listresults, c, 1)
        Else
            listresults.Items.Add("This mix meets the minimum amounts of SCMs to prevent ASR as defined by:", c)
            listresults.Items(c - 1).SubItems.Add("TxDOT")
            c = c + 1
            listresults.Items.Add("Caution: Using prescriptive amounts of SCMs is not a gaurantee that ASR will not occur")
        End If
        c = c + 1
        'insert a blank cell
        listresults.Items.Add("", c)
        c = c + 1
        Return c
    End Function
    ''' <summary>
    ''' Like basicasrspecs, but each share must fall inside a band rather than just meet a floor. A
    ''' mix with no supplementary materials at all passes only through the Na2Oeq test. For example,
    ''' cement 300 with flyf 100 gives 0.25 and passes. Cement 300 with flyf 200 gives 0.4, which
    ''' fails the flyf band, and the combined rule is then blocked by its flyfRatio ≤ 0.35
    ''' condition.
    ''' </summary>
    Function TxDOT2004asr(ByVal cement As Double, ByVal flyf As Double, ByVal flyc As Double, ByVal slag As Double, ByVal silica As Double, ByVal ultrafine As Double) As Boolean
        Dim passes As Boolean
        Dim flyfRatio As Double
        Dim flycRatio As Double
        Dim Na2Oeq As Double
        Dim slagRatio As Double
        Dim silicaRatio As Double
        Dim SCMRatio As Double
        Dim ufsilicaRatio As Double

        passes = False

        If formtoc.frmGeneral.optenglish.Checked = True Then
            Na2Oeq = (formtoc.frmmaterialinputs.Na2O + formtoc.frmmaterialinputs.K2O * 0.658) * formtoc.frmmixtureproportioninputs.cementcontent * 0.01
        Else
            Na2Oeq = (formtoc.frmmaterialinputs.Na2O + formtoc.frmmaterialinputs.K2O * 0.658) * formtoc.frmmixtureproportioninputs.cementcontent * 0.01 * 2.205 * 0.76455
        End If

        flyfRatio = flyf / (flyf + flyc + cement + slag + silica + ultrafine)
        flycRatio = flyc / (flyf + flyc + cement + slag + silica + ultrafine)
        ' Rounding to two places happens before the < 4 test, so 3.996 becomes 4.00 and does not
        ' pass.
        Na2Oeq = Math.Round(Na2Oeq, 2)

        If Na2Oeq < 4 And flyf = 0 And flyc = 0 And slag = 0 And ultrafine = 0 And silica = 0 Then passes = True
        If flyfRatio >= 0.2 And flyfRatio <= 0.35 And passes = False Then passes = True

        slagRatio = slag / (flyf + flyc + cement + slag + silica + ultrafine)
        If slagRatio >= 0.35 And slagRatio <= 0.5 And passes = False Then passes = True

        silicaRatio = silica / (flyf + flyc + cement + slag + silica + ultrafine)
        SCMRatio = (slag + flyf + silica) / (flyf + flyc + cement + slag + silica + ultrafine)

        ' The combined-SCM route also caps the flyf share at 0.35 and the silica share at 0.1, so
        ' a high share of one material cannot pass through the sum.
        If SCMRatio >= 0.35 And SCMRatio <= 0.5 And flyfRatio <= 0.35 And silicaRatio <= 0.1 And passes = False Then passes = True

        ufsilicaRatio = (ultrafine + flyc + silica) / (flyf + flyc + cement + slag + silica + ultrafine)

        ' This route needs silica between 0.06 and 0.1 of the binder and the flyc share at most
        ' 0.35, in addition to the 0.35 to 0.5 band on the sum.
        If ufsilicaRatio >= 0.35 And ufsilicaRatio <= 0.5 And flycRatio <= 0.35 And silicaRatio <= 0.1 And silicaRatio >= 0.06 And passes = False Then passes = True
        Return passes
    End Function
    ''' <summary>
    ''' Writes one row naming TxDOT and paints it when the mix failed. c advances by one either way.
    ''' </summary>
    Function listTxDOTasr(listresults As Object, c As Integer, passedasr As Boolean) As Integer
        If passedasr = False Then
            listresults.Items.Add("This mix is ASR susceptable as defined by:", c)
            listresults.Items(c - 1).SubItems.Add("TxDOT")
            questionablevalues(listresults, c, 1)
        Else
            listresults.Items.Add("This mix is not ASR susceptable as defined by:", c)
            listresults.Items(c - 1).SubItems.Add("TxDOT")
        End If
        c = c + 1
        Return c
    End Function

    ''' <summary>
    ''' Writes a bold heading, two time rows and a blank row, so c advances by four. When initiation
    ''' comes after the life-cycle time from nudlifecycletime, both times are shown as lower bounds
    ''' instead of exact years.
    ''' </summary>
    Function listClresults(listresults As Object, c As Integer, ByVal timetocorrosioninitiation As Integer, ByVal timetocorrosiondamage As Integer, boldfont As Font) As Integer
        listresults.Items.Add("Steel Corrosion Results", c)
        listresults.Items(c - 1).Font = boldfont
        c = c + 1
        listresults.Items.Add("Time to steel Corrosion", c)
        'display "> [lifetime cycle time]" if the initiation time is greater than the lifetime
        If timetocorrosioninitiation > formtoc.frmGeneral.nudlifecycletime.Value Then
            listresults.Items(c - 1).SubItems.Add("> " & formtoc.frmGeneral.nudlifecycletime.Value)
            listresults.Items(c - 1).SubItems.Add("Years")
            c = c + 1
            listresults.Items.Add("Time to Concrete Damage From Top Mat Steel Corrosion", c)
            ' The addition binds tighter than &, so the bound is the life-cycle time plus the
            ' damage-minus-initiation gap: life 75, initiation 80 and damage 90 give "> 85".
            listresults.Items(c - 1).SubItems.Add("> " & formtoc.frmGeneral.nudlifecycletime.Value + (timetocorrosiondamage - timetocorrosioninitiation))
            listresults.Items(c - 1).SubItems.Add("Years")
            c = c + 1
        Else

            listresults.Items(c - 1).SubItems.Add(timetocorrosioninitiation)
            listresults.Items(c - 1).SubItems.Add("Years")
            c = c + 1
            listresults.Items.Add("Time to Concrete Damage From Steel Corrosion", c)
            listresults.Items(c - 1).SubItems.Add(timetocorrosiondamage)
            listresults.Items(c - 1).SubItems.Add("Years")
            c = c + 1
        End If
        'insert a blank cell
        listresults.Items.Add("", c)
        c = c + 1
        Return c
    End Function

    ''' <summary>
    ''' Classifies by the largest cracking value and writes a bold heading, three caution rows and
    ''' the classification row, advancing c by five.
    ''' </summary>
    Function listcrackingresults(listresults As Object, c As Integer, ByVal crackingrisk() As Double, boldfont As Font) As Integer
        Dim temp1 As Double
        Dim crackingprobabilityclassification As String
        Dim crackingindex As Integer

        ' The scan starts at index 1 and temp1 starts at 0, so index 0 and negative values never
        ' count. An array of zero or one element leaves 0, which gives index 1, "Low".
        For l As Integer = 1 To crackingrisk.GetLength(0) - 1
            If temp1 < crackingrisk(l) Then temp1 = crackingrisk(l)
        Next
        ' For example, a peak of 0.65 falls in [0.61, 0.67) and is listed as "Medium".
        crackingindex = getcrackingindex(temp1)
        listresults.Items.Add("Cracking Probability Index", c)
        listresults.Items(c - 1).Font = boldfont
        c = c + 1
        listresults.Items.Add("*Caution: A low cracking probability classification does not gaurantee that cracking will not occur.", c)
        c = c + 1
        listresults.Items.Add("A low cracking probability classification only indicates that the concrete member may have a lower", c)
        c = c + 1
        listresults.Items.Add("probability of cracking than one with a higher cracking probability classification.", c)
        c = c + 1
        listresults.Items.Add("Cracking Probability Classification", c)
        crackingprobabilityclassification = "Low"
        Select Case crackingindex
            Case 1
                crackingprobabilityclassification = "Low"
            Case 2
                crackingprobabilityclassification = "Medium"
            Case 3
                crackingprobabilityclassification = "High"
            Case 4
                crackingprobabilityclassification = "Very High"
        End Select
        listresults.Items(c - 1).SubItems.Add(crackingprobabilityclassification)
        c = c + 1
        Return c
    End Function

    ''' <summary>
    ''' Writes a note row, the maximum evaporation rate and a classification row, advancing c by
    ''' three. The classification compares the unconverted maxEvap with limits set by the silica
    ''' fume ratio.
    ''' </summary>
    Function listPlasticShrinkagePotential(listresults As Object, c As Integer, ByVal maxEvap As Double, ByVal SilicaFumeRatio As Double, boldfont As Font) As Integer
        Dim unitconversion As Double
        Dim unityp As String
        Dim psCrack As String
        Dim maxpermissableevap As Double

        ' For unittype 1 the rate is shown as given in lb/ft²/hr. Otherwise, it is scaled by the
        ' constant for the kg/m²/hr label, and only the displayed number changes.
        If formtoc.frmGeneral.unittype = 1 Then
            unitconversion = 1
            unityp = "lb/ft²/hr"
        Else
            unitconversion = 4.882427959300363
            unityp = "kg/m²/hr"
        End If

        listresults.Items.Add("Plastic shrinkage cracking classification is based on the maximum free-water evaporation rate calculated before initial set.", c)
        c = c + 1
        listresults.Items.Add("Maximum Evaporation Rate")
        listresults.Items(c - 1).SubItems.Add(Convert.ToString(Math.Round(maxEvap * unitconversion, 3)))
        listresults.Items(c - 1).SubItems.Add(unityp)
        c = c + 1

        listresults.Items.Add("Plastic Shrinkage Cracking Probability Classification", c)

        psCrack = "Low"
        ' Up to a ratio of 0.05, the permissible rate falls linearly, 1 − 15 × ratio, and is fixed
        ' at 0.25 above that. Both pieces give 0.25 at 0.05. For example, a ratio of 0.02 gives
        ' 0.7.
        If SilicaFumeRatio > 0.05 Then
            maxpermissableevap = 0.25
        Else
            maxpermissableevap = 1 - (SilicaFumeRatio * 0.75 / 0.05)
        End If
        ' The two thresholds are 10% and 20% of the permissible rate. With 0.7, a maxEvap above
        ' 0.07 is "High" and one above 0.14 is "Very High", while anything at or below 0.07 stays
        ' "Low".
        If maxEvap > (0.1 * maxpermissableevap) Then        'Never is now low (0) and moderate is high for engr. performance guide 
            psCrack = "High: Consider Preventive Measures"
            If maxEvap > (0.2 * maxpermissableevap) Then        'High is now very high for engr. performance guide wording
                psCrack = "Very High: Preventive Measures Required"
            End If
        End If
        listresults.Items(c - 1).SubItems.Add(psCrack)
        c = c + 1


        Return c


    End Function
End Class
