' Turns the simulated concrete temperature field T into maturity and compressive-strength
' histories, and runs a timed colour animation of those temperatures. showcalculations is the
' entry point once results exist. It picks the temperature-time (nursesaul) or equivalent-age
' (equivage) maturity method from the mechanical-properties form. It then shows the strength chart
' only when that method's coefficients are nonzero. Both maturity methods fill maturity(i, j, k)
' over nodes i = 2..concbottom and j = 1..N-1, adding each 5-minute step k to layer k-1. The
' animation runs from a button click through a short delay timer and showanimationtemperature to
' conctemptimer ticks, which redraw frames until the run length is covered.
Imports HeatGeneration.formtoc
Imports System.Math
Imports System.Threading
Partial Public Class formprecasttypeIV
    Public Sub showcalculations()
        showdata()
        ' The radio button on the mechanical-properties form selects the maturity method. The same
        ' check is repeated below to decide which strength coefficients must be present.
        If formtoc.frmmechanicalproperties.radnursesaul.Checked = True Then
            nursesaul()
        Else
            equivage()
        End If
        If formtoc.frmmechanicalproperties.radnursesaul.Checked = True Then
            ' Nurse-Saul strength needs both a and b nonzero. Otherwise the chart is hidden and a
            ' label asks for strength input instead.
            If (a <> 0) And (b <> 0) Then
                chtcompstrength.Visible = True
                lblentercompstrength.Visible = False
                showcompstrength()
            Else
                chtcompstrength.Visible = False
                lblentercompstrength.Visible = True
            End If
        Else
            ' The equivalent-age strength curve uses fcult, taus and betas, so any of them being
            ' zero hides the chart.
            If fcult <> 0 And taus <> 0 And betas <> 0 Then
                chtcompstrength.Visible = True
                lblentercompstrength.Visible = False
                showcompstrength()
            Else
                chtcompstrength.Visible = False
                lblentercompstrength.Visible = True
            End If
        End If
        showmaturity()
        cmdexportexcel.Enabled = True
        cmdcomparison.Enabled = True
        ' When formfocus is 2, the progress form is hidden here, once every result display is
        ' built.
        If frminputcheck.formfocus = 2 Then
            frmprogress.Hide()
            frmGeneral.showprintbutton = True
        End If
        frmGeneral.showprintbutton = True

        ' The three timers are switched off last, after the maturity, strength and display steps
        ' have run.
        atimer.Enabled = False
        btimer.Enabled = False
        ctimer.Enabled = False
    End Sub

    Public Sub nursesaulold()
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim ii As Integer
        ' Counts 15-minute steps of 900 s each, so a 1-day run gives 86400 / 900 = 96 steps.
        ' Assigning the result to an Integer rounds any fractional value.
        ii = totaltime * 24 * 3600 / 900
        For k = 1 To ii
            For i = 2 To concbottom
                For j = 1 To N - 1
                    ' T is read at k * 3 because T holds 5-minute steps, so every third entry
                    ' lines up with a 15-minute step. The added term is the scaled temperature
                    ' times a quarter hour.
                    maturity(i, j, k) = (T(i, j, k * 3) * unit1 + unit2) * 1 / 4 + maturity(i, j, k - 1)
                Next
            Next
        Next
    End Sub
    Public Sub equivageold()
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim ii As Integer
        Dim q As Double
        Dim tr As Double
        If formtoc.frmGeneral.unittype = 1 Then
            ' For unit type 1, both Q and Tr are divided by 1.8, which puts them on the
            ' Kelvin-sized degree used with T + 273.15 below.
            q = formtoc.frmmechanicalproperties.equivageQ / 1.8
            tr = formtoc.frmmechanicalproperties.equivageTr / 1.8
        Else
            q = formtoc.frmmechanicalproperties.equivageQ
            tr = formtoc.frmmechanicalproperties.equivageTr
        End If
        ii = totaltime * 24 * 3600 / 900
        For k = 1 To ii
            For i = 2 To concbottom
                For j = 1 To N - 1
                    ' Each step adds the Arrhenius-type age factor times a quarter hour. Abs makes
                    ' the sign of the entered Q irrelevant.
                    maturity(i, j, k) = Exp(-Abs(q) * (1 / (T(i, j, k * 3) + 273.15) - 1 / tr)) * (1 / 4) + maturity(i, j, k - 1)
                Next
            Next
        Next
    End Sub
    Public Sub compressivestrength()
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim ii As Integer
        Dim unit As Double
        If formtoc.frmGeneral.unittype = 1 Then
            unit = 145.038
        Else
            unit = 1
        End If
        ' Uses 5-minute steps, so a 1-day run gives 288 steps, the same count nursesaul and
        ' equivage fill.
        ii = totaltime * 24 * 3600 / 300
        ' Strength at step k uses maturity from step k-1, so step 1 reads the initial maturity
        ' layer at index 0.
        For k = 1 To ii
            For i = 2 To concbottom
                For j = 1 To N - 1
                    ' The strength is a + b * log10(maturity). The factor 145.038 converts MPa to
                    ' psi for unit type 1, where a and b were divided by it. Log10 of zero
                    ' maturity gives negative infinity.
                    compressstrength(i, j, k) = (Log10(maturity(i, j, k - 1)) * b + a) * unit
                Next
            Next
        Next
    End Sub
    Public Sub nursesaul()
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim ii As Integer
        ' ii counts 5-minute steps (288 per day). k starts at 1 so that each step can read the
        ' previous layer k-1.
        ii = totaltime * 24 * 3600 / 300
        For k = 1 To ii
            For i = 2 To concbottom
                For j = 1 To N - 1
                    ' Only temperatures above zero add maturity. At zero or below, the node keeps
                    ' its previous value.
                    If T(i, j, k) > 0 Then
                        ' Adds the scaled temperature times 1/12 hour (1/4 divided by 3). Example:
                        ' T = 20, unit1 = 1 and unit2 = 0 add 20 / 12 ≈ 1.67 per step, or 20 per
                        ' hour.
                        maturity(i, j, k) = (T(i, j, k) * unit1 + unit2) * 1 / 4 / 3 + maturity(i, j, k - 1)
                    Else
                        maturity(i, j, k) = maturity(i, j, k - 1)
                    End If
                Next
            Next
        Next
    End Sub
    Public Sub equivage()
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim ii As Integer
        Dim q As Double
        Dim tr As Double
        ' Q and Tr get the same 1.8 division as in equivageold, so both maturity methods read the
        ' inputs alike.
        If formtoc.frmGeneral.unittype = 1 Then
            q = formtoc.frmmechanicalproperties.equivageQ / 1.8
            tr = formtoc.frmmechanicalproperties.equivageTr / 1.8
        Else
            q = formtoc.frmmechanicalproperties.equivageQ
            tr = formtoc.frmmechanicalproperties.equivageTr
        End If
        ii = totaltime * 24 * 3600 / 300
        For k = 1 To ii
            For i = 2 To concbottom
                For j = 1 To N - 1
                    ' As in nursesaul, nodes at or below zero carry their equivalent age forward
                    ' unchanged.
                    If T(i, j, k) > 0 Then
                        ' The factor equals 1 when T + 273.15 equals tr, so 12 steps at that
                        ' temperature add exactly 1 hour of equivalent age. Warmer nodes add more
                        ' and colder ones less.
                        maturity(i, j, k) = Exp(-Abs(q) * (1 / (T(i, j, k) + 273.15) - 1 / tr)) * (1 / 4) / 3 + maturity(i, j, k - 1)
                    Else
                        maturity(i, j, k) = maturity(i, j, k - 1)
                    End If
                Next
            Next
        Next
    End Sub

    Public Sub compressivestrengthequivage()
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim ii As Integer
        ii = totaltime * 24 * 3600 / 300
        For k = 1 To ii
            For i = 2 To concbottom
                For j = 1 To N - 1
                    ' Exponential strength-maturity curve. When maturity equals taus, strength is
                    ' fcult * exp(-1) ≈ 0.37 fcult, and it nears fcult as maturity grows. Zero
                    ' maturity with positive taus and betas gives infinity inside, and
                    ' exp(-infinity) = 0.
                    compressstrength(i, j, k) = fcult * Exp(-(taus / maturity(i, j, k - 1)) ^ betas)
                    ' Written as Not ... > 0 so that NaN, which fails every comparison, is reset
                    ' to 0 along with negative values.
                    If Not compressstrength(i, j, k) > 0 Then
                        compressstrength(i, j, k) = 0
                    End If
                Next
            Next
        Next
    End Sub

    Private Sub cmdstopanimatetemp_Click(sender As Object, e As EventArgs) Handles cmdstopanimatetemp.Click
        ' Stops both the running animation and any pending start delay, so a click during the
        ' delay also cancels the start.
        conctemptimer.Enabled = False
        delaytimernew.Enabled = False
    End Sub

    Private Sub cmdanimatetemp_Click(sender As Object, e As EventArgs) Handles cmdanimatetemp.Click
        ' A click while frames are already running is ignored, so the animation does not restart
        ' partway through.
        If conctemptimer.Enabled = True Then Exit Sub

        delaytheanimationbuttonnew()
    End Sub

    Public Sub delaytheanimationbuttonnew()
        ' The counter starts at 1 and the interval is 100 ms, so ondelaytimernew reaches 5 after
        ' four ticks, about 400 ms.
        timerdelay = 1

        delaytimernew.Interval = 100

        delaytimernew.Enabled = True
    End Sub

    Public Sub ondelaytimernew(source As Object, e As Timers.ElapsedEventArgs)
        timerdelay = timerdelay + 1

        ' The delay timer is disabled before the animation starts, so the start runs once per
        ' click.
        If timerdelay >= 5 Then
            delaytimernew.Enabled = False
            showanimationtemperature()
        End If
    End Sub

    Public Sub showanimationtemperature()
        ' Resets the frame counter that onconctemptimer advances and uses for the time label.
        temptimertime = 0
        ' tempanimationsteps is the number of 5-minute steps in the run, 288 per day.
        tempanimationsteps = totaltime * 24 * 3600 / 300
        If formtoc.frmGeneral.unittype = 1 Then
        Else
        End If

        showtempscale()

        ' A new frame is drawn every 200 ms.
        conctemptimer.Interval = 200

        conctemptimer.Enabled = True
    End Sub

    Public Sub showtempscale()
        Dim g As Graphics
        ' The 41 brushes move from blue through cyan, green and yellow to red, changing one
        ' channel by 25 at each step.
        Dim sb1 As New SolidBrush(Color.FromArgb(0, 0, 250))
        Dim sb2 As New SolidBrush(Color.FromArgb(0, 25, 250))
        Dim sb3 As New SolidBrush(Color.FromArgb(0, 50, 250))
        Dim sb4 As New SolidBrush(Color.FromArgb(0, 75, 250))
        Dim sb5 As New SolidBrush(Color.FromArgb(0, 100, 250))
        Dim sb6 As New SolidBrush(Color.FromArgb(0, 125, 250))
        Dim sb7 As New SolidBrush(Color.FromArgb(0, 150, 250))
        Dim sb8 As New SolidBrush(Color.FromArgb(0, 175, 250))
        Dim sb9 As New SolidBrush(Color.FromArgb(0, 200, 250))
        Dim sb10 As New SolidBrush(Color.FromArgb(0, 225, 250))
        Dim sb12 As New SolidBrush(Color.FromArgb(0, 250, 250))
        Dim sb13 As New SolidBrush(Color.FromArgb(0, 250, 225))
        Dim sb14 As New SolidBrush(Color.FromArgb(0, 250, 200))
        Dim sb15 As New SolidBrush(Color.FromArgb(0, 250, 175))
        Dim sb17 As New SolidBrush(Color.FromArgb(0, 250, 150))
        Dim sb18 As New SolidBrush(Color.FromArgb(0, 250, 125))
        Dim sb19 As New SolidBrush(Color.FromArgb(0, 250, 100))
        Dim sb20 As New SolidBrush(Color.FromArgb(0, 250, 75))
        Dim sb22 As New SolidBrush(Color.FromArgb(0, 250, 50))
        Dim sb23 As New SolidBrush(Color.FromArgb(0, 250, 25))
        Dim sb24 As New SolidBrush(Color.FromArgb(0, 250, 0))
        Dim sb25 As New SolidBrush(Color.FromArgb(25, 250, 0))
        Dim sb27 As New SolidBrush(Color.FromArgb(50, 250, 0))
        Dim sb28 As New SolidBrush(Color.FromArgb(75, 250, 0))
        Dim sb29 As New SolidBrush(Color.FromArgb(100, 250, 0))
        Dim sb30 As New SolidBrush(Color.FromArgb(125, 250, 0))
        Dim sb32 As New SolidBrush(Color.FromArgb(150, 250, 0))
        Dim sb33 As New SolidBrush(Color.FromArgb(175, 250, 0))
        Dim sb34 As New SolidBrush(Color.FromArgb(200, 250, 0))
        Dim sb35 As New SolidBrush(Color.FromArgb(225, 250, 0))
        Dim sb37 As New SolidBrush(Color.FromArgb(250, 250, 0))
        Dim sb38 As New SolidBrush(Color.FromArgb(250, 225, 0))
        Dim sb39 As New SolidBrush(Color.FromArgb(250, 200, 0))
        Dim sb40 As New SolidBrush(Color.FromArgb(250, 175, 0))
        Dim sb42 As New SolidBrush(Color.FromArgb(250, 150, 0))
        Dim sb43 As New SolidBrush(Color.FromArgb(250, 125, 0))
        Dim sb44 As New SolidBrush(Color.FromArgb(250, 100, 0))
        Dim sb45 As New SolidBrush(Color.FromArgb(250, 75, 0))
        Dim sb47 As New SolidBrush(Color.FromArgb(250, 50, 0))
        Dim sb48 As New SolidBrush(Color.FromArgb(250, 25, 0))
        Dim sb49 As New SolidBrush(Color.FromArgb(250, 0, 0))
        Dim k20 As Integer
        Dim maxscale As Double
        Dim minscale As Double
        Dim convertcoef As Double
        Dim addcoef As Integer
        k20 = 5

        g = Me.CreateGraphics()
        ' Bands are stacked 5 px high at x = 350 from y = 150 to y = 355. Red is at the top next
        ' to the maxscale label and blue at the bottom next to minscale.
        tabtempanimation.CreateGraphics.FillRectangle(sb49, 350, 150 + k20 * 0, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb48, 350, 150 + k20 * 1, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb47, 350, 150 + k20 * 2, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb45, 350, 150 + k20 * 3, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb44, 350, 150 + k20 * 4, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb43, 350, 150 + k20 * 5, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb42, 350, 150 + k20 * 6, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb40, 350, 150 + k20 * 7, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb39, 350, 150 + k20 * 8, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb38, 350, 150 + k20 * 9, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb37, 350, 150 + k20 * 10, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb35, 350, 150 + k20 * 11, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb34, 350, 150 + k20 * 12, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb33, 350, 150 + k20 * 13, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb32, 350, 150 + k20 * 14, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb30, 350, 150 + k20 * 15, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb29, 350, 150 + k20 * 16, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb28, 350, 150 + k20 * 17, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb27, 350, 150 + k20 * 18, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb25, 350, 150 + k20 * 19, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb24, 350, 150 + k20 * 20, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb23, 350, 150 + k20 * 21, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb22, 350, 150 + k20 * 22, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb20, 350, 150 + k20 * 23, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb19, 350, 150 + k20 * 24, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb18, 350, 150 + k20 * 25, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb17, 350, 150 + k20 * 26, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb15, 350, 150 + k20 * 27, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb14, 350, 150 + k20 * 28, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb13, 350, 150 + k20 * 29, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb12, 350, 150 + k20 * 30, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb10, 350, 150 + k20 * 31, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb9, 350, 150 + k20 * 32, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb8, 350, 150 + k20 * 33, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb7, 350, 150 + k20 * 34, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb6, 350, 150 + k20 * 35, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb5, 350, 150 + k20 * 36, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb4, 350, 150 + k20 * 37, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb3, 350, 150 + k20 * 38, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb2, 350, 150 + k20 * 39, 20, k20)
        tabtempanimation.CreateGraphics.FillRectangle(sb1, 350, 150 + k20 * 40, 20, k20)

        Dim notfont As New Font(Me.Font, FontStyle.Regular)
        Dim notbrush As New SolidBrush(Color.Black)

        If formtoc.frmGeneral.unittype = 1 Then
            ' Fahrenheit labels use F = C * 1.8 + 32, so minimum and maximum are treated as
            ' Celsius.
            convertcoef = 1.8
            addcoef = 32
            tabtempanimation.CreateGraphics.DrawString("Temp. (°F)", notfont, notbrush, 350, 130)
        Else
            tabtempanimation.CreateGraphics.DrawString("Temp. (°C)", notfont, notbrush, 350, 130)
            convertcoef = 1
            addcoef = 0
        End If

        ' Truncation goes toward zero to a multiple of 10, and the top adds 10. Example: a minimum
        ' of 12.3 and a maximum of 47.8 give 10 and 50, while a minimum of -12.3 gives -10.
        minscale = Decimal.Truncate((minimum * convertcoef + addcoef) / 10) * 10
        maxscale = Decimal.Truncate((maximum * convertcoef + addcoef) / 10) * 10 + 10

        ' Nine labels sit at x = 380, one every five bands (25 px). The label n bands from the top
        ' shows minscale + (maxscale - minscale) * (40 - n) / 40, so a 10..50 scale puts 45 at
        ' band 5.
        tabtempanimation.CreateGraphics.DrawString(" " & maxscale, notfont, notbrush, 380, 150)
        tabtempanimation.CreateGraphics.DrawString(" " & Round((maxscale - minscale) / 40 * 35 + minscale, 1), notfont, notbrush, 380, 150 + k20 * 5)
        tabtempanimation.CreateGraphics.DrawString(" " & Round((maxscale - minscale) / 40 * 30 + minscale, 1), notfont, notbrush, 380, 150 + k20 * 10)
        tabtempanimation.CreateGraphics.DrawString(" " & Round((maxscale - minscale) / 40 * 25 + minscale, 1), notfont, notbrush, 380, 150 + k20 * 15)
        tabtempanimation.CreateGraphics.DrawString(" " & Round((maxscale - minscale) / 40 * 20 + minscale, 1), notfont, notbrush, 380, 150 + k20 * 20)
        tabtempanimation.CreateGraphics.DrawString(" " & Round((maxscale - minscale) / 40 * 15 + minscale, 1), notfont, notbrush, 380, 150 + k20 * 25)
        tabtempanimation.CreateGraphics.DrawString(" " & Round((maxscale - minscale) / 40 * 10 + minscale, 1), notfont, notbrush, 380, 150 + k20 * 30)
        tabtempanimation.CreateGraphics.DrawString(" " & Round((maxscale - minscale) / 40 * 5 + minscale, 1), notfont, notbrush, 380, 150 + k20 * 35)
        tabtempanimation.CreateGraphics.DrawString(" " & minscale, notfont, notbrush, 380, 150 + k20 * 40)
    End Sub

    Public Sub onconctemptimer(source As Object, e As Timers.ElapsedEventArgs)
        ' The label is set before the counter advances and shows whole hours, with each tick
        ' standing for a quarter hour. Counter values 0 to 2 show 0, and value 3 shows 1.
        lbltemptime.Text = Decimal.Truncate((temptimertime + 1) / 4)
        temptimertime = temptimertime + 1
        showtempanimations()
        showskyanimations()

        ' Stops after totaltime * 96 ticks. A 2-day run ends after 192 ticks, about 38 s at 200 ms
        ' per tick.
        If temptimertime / 4 >= totaltime * 24 Then
            conctemptimer.Enabled = False
        End If
    End Sub

End Class
