' Builds concrete maturity over time from a stored temperature field, turns that maturity into
' compressive strength, and drives timed animations on the form. equivage fills maturity for each
' grid cell and 15-minute step; compressivestrength and compressivestrengthequivage read it one
' step behind, so equivage must run first. Both strength methods use the same loop bounds and
' write the same compressstrength array, so whichever runs last decides what it holds. The
' temperature animation works in stages: a button starts a short delay timer, which then draws the
' colour scale and starts a 200 ms timer that advances a quarter-hour counter until totaltime is
' reached. The delay handlers share timerdelay, and the three other animations share timertime.
Imports System.Drawing.Drawing2D
Partial Public Class formrectprecastfinite
    Inherits System.Windows.Forms.Form

    Public Sub equivage()
        Dim m As Integer 'counting time
        Dim mm, mmm As Integer
        Dim QR, TR As Double
        'unit cinvert
        If formtoc.frmGeneral.unittype = 1 Then
            ' In unit type 1 both constants are divided by 1.8 to turn Fahrenheit-sized degrees
            ' into Kelvin-sized ones, because the loop below works in Celsius plus 273.15.
            QR = formtoc.frmmechanicalproperties.equivageQ / 1.8
            TR = formtoc.frmmechanicalproperties.equivageTr / 1.8
        Else
            QR = formtoc.frmmechanicalproperties.equivageQ
            TR = formtoc.frmmechanicalproperties.equivageTr
        End If
        ' The upper bound is the number of 15-minute steps in totaltime days; for example, 2 days
        ' gives 2*86400/900 = 192 steps. Step 0 is never written, so maturity(…, 0) must already
        ' hold the starting value.
        For m = 1 To CInt(totaltime * 24 * 3600 / (15 * 60))
            ' Row indices below 2 and column indices below 4 are left untouched by all three
            ' calculations.
            For mmm = 2 To concbottom
                For mm = 4 To N
                    ' Each step adds an Arrhenius factor times 0.25 hours, so maturity builds up
                    ' in hours. T is read at index m*3, so T holds three samples per 15-minute
                    ' step. Only the size of QR is used, so its sign has no effect. At T + 273.15
                    ' = TR the factor is exp(0) = 1, and one day at that temperature adds 96*0.25
                    ' = 24.
                    maturity(mmm, mm, m) = Math.Exp(-(Math.Abs(QR)) * (1 / (T(mmm, mm, m * 3) + 273.15) - 1 / TR)) * 0.25 + maturity(mmm, mm, m - 1)
                Next
            Next

        Next
    End Sub

    Public Sub compressivestrength()
        Dim m As Integer 'counting time
        Dim mm, mmm As Integer
        Dim unitcal As Double 'unit change excess

        ' This choice of scale factor depends only on the unit type. The exponential model below
        ' also checks the radio button.
        If formtoc.frmGeneral.unittype = 1 Then
            ' 145.038 is the number of psi in one MPa. In unit type 1, a and b were divided by it
            ' in getstrengthcoefficients, so the strength is scaled back to psi.
            unitcal = 145.038
        Else
            unitcal = 1
        End If

        For m = 1 To CInt(totaltime * 24 * 3600 / (15 * 60))
            For mmm = 2 To concbottom
                For mm = 4 To N

                    ' The log-linear model uses a + b*log10(maturity). Strength at step m comes
                    ' from maturity at step m-1. This formula has no clamp, so a maturity of zero
                    ' makes Log10 return negative infinity.
                    compressstrength(mmm, mm, m) = (Math.Log10(maturity(mmm, mm, m - 1)) * b + a) * unitcal

                Next
            Next

        Next

    End Sub
    Public Sub compressivestrengthequivage()
        Dim m As Integer 'counting time
        Dim mm, mmm As Integer
        Dim unitcal As Double 'unit change excess

        ' Both sides of And are always evaluated. The factor computed here is not used in the
        ' formula below.
        If formtoc.frmGeneral.unittype = 1 And formtoc.frmmechanicalproperties.radequivalentage.Checked = True Then
            unitcal = 145.038
        Else
            unitcal = 1
        End If

        For m = 1 To CInt(totaltime * 24 * 3600 / (15 * 60))
            For mmm = 2 To concbottom
                For mm = 4 To N

                    ' The exponential model uses fcult*exp(-(taus/maturity)^betas). When maturity
                    ' equals taus the result is fcult*e^-1, about 0.368*fcult. A zero maturity
                    ' makes taus/0 infinite, and with a positive betas the exponential then goes
                    ' to 0.
                    compressstrength(mmm, mm, m) = fcult * (Math.Exp(-(taus / (maturity(mmm, mm, m - 1))) ^ betas))

                    ' Any result at or below zero is stored as 0, so the array never holds
                    ' negative strengths from this model.
                    If compressstrength(mmm, mm, m) <= 0 Then
                        compressstrength(mmm, mm, m) = 0
                    End If
                Next
            Next

        Next
    End Sub

    Private Sub cmdanimate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A new run starts only when none of the three animation timers is running.
        If atimer.Enabled = False And btimer.Enabled = False And ctimer.Enabled = False Then
            ' The handlers take System.Timers.ElapsedEventArgs, so they run on thread-pool
            ' threads. Turning this check off stops cross-thread control access from throwing;
            ' cmdstop_Click turns it back on.
            CheckForIllegalCrossThreadCalls = False
            delaytheanimationbutton()
        End If
    End Sub
    Public Sub delaytheanimationbutton()
        ' timerdelay is shared with ondelaytimernew, so starting either delay resets the other's
        ' count.
        timerdelay = 1
        delaytimer.Interval = 100
        delaytimer.Enabled = True
    End Sub
    Public Sub ondelaytimer(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)
        timerdelay = timerdelay + 1
        ' Starting from 1, the count reaches 5 on the fourth tick, about 400 ms after the timer is
        ' enabled.
        If timerdelay >= 5 Then
            delaytimer.Enabled = False
        End If
    End Sub
    Private Sub cmdstop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        atimer.Enabled = False
        btimer.Enabled = False
        ctimer.Enabled = False
        CheckForIllegalCrossThreadCalls = True
    End Sub
    Public Sub showanimationmaturity()
        ' timertime is one counter shared by all three animations, so starting any of them
        ' restarts the count for the others.
        timertime = 1
        btimer.Interval = 75
        btimer.Enabled = True
    End Sub
    Public Sub showanimationcompstrength()
        timertime = 1
        ctimer.Interval = 75
        ctimer.Enabled = True
    End Sub
    Public Sub showanimationtemp()
        timertime = 1
        atimer.Interval = 100
        atimer.Enabled = True
    End Sub

    'temp animation
    Private Sub cmdstopanimatetemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstopanimatetemp.Click
        ' The pending delay timer is stopped as well, so pressing Stop during the delay also
        ' cancels the animation that was about to start.
        conctemptimer.Enabled = False

        delaytimernew.Enabled = False
    End Sub

    Private Sub cmdanimatetemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdanimatetemp.Click
        ' Pressing again while the delay is running sets timerdelay back to 1, which restarts the
        ' roughly 400 ms wait.
        If conctemptimer.Enabled = False Then
            delaytheanimationbuttonnew()
        End If
    End Sub
    Public Sub delaytheanimationbuttonnew()
        timerdelay = 1
        delaytimernew.Interval = 100
        delaytimernew.Enabled = True
    End Sub
    Public Sub ondelaytimernew(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)
        timerdelay = timerdelay + 1
        If timerdelay >= 5 Then
            delaytimernew.Enabled = False
            ' This runs on the timer's thread once the fourth tick is reached.
            showanimationtemperature()
        End If
    End Sub
    Public Sub showanimationtemperature()
        temptimertime = 0
        ' This is the number of 5-minute (300 s) steps in totaltime days; for example, 1 day gives
        ' 288.
        tempanimationsteps = CInt(totaltime * 24 * 3600 / (3.75 * 80))
        ' The scale is drawn once before the first tick, because the tick handler does not redraw
        ' it.
        showtempscale()
        conctemptimer.Interval = 200
        conctemptimer.Enabled = True
    End Sub
    Public Sub showtempscale()
        Dim g As Graphics
        Dim brvBlue As New SolidBrush(Color.FromArgb(0, 0, 250))
        Dim brvBlue1 As New SolidBrush(Color.FromArgb(0, 25, 250))
        Dim brvBlue2 As New SolidBrush(Color.FromArgb(0, 50, 250))
        Dim brvBlue3 As New SolidBrush(Color.FromArgb(0, 75, 250))
        Dim brvBlue4 As New SolidBrush(Color.FromArgb(0, 100, 250))
        Dim brvBlue5 As New SolidBrush(Color.FromArgb(0, 125, 250))
        Dim brvBlue6 As New SolidBrush(Color.FromArgb(0, 150, 250))
        Dim brvBlue7 As New SolidBrush(Color.FromArgb(0, 175, 250))
        Dim brvBlue8 As New SolidBrush(Color.FromArgb(0, 200, 250))
        Dim brvBlue9 As New SolidBrush(Color.FromArgb(0, 225, 250))
        Dim brvBlueGreen As New SolidBrush(Color.FromArgb(0, 250, 250))
        Dim brvgreen As New SolidBrush(Color.FromArgb(0, 250, 225))
        Dim brvgreen1 As New SolidBrush(Color.FromArgb(0, 250, 200))
        Dim brvgreen2 As New SolidBrush(Color.FromArgb(0, 250, 175))
        Dim brvgreen3 As New SolidBrush(Color.FromArgb(0, 250, 150))
        Dim brvgreen4 As New SolidBrush(Color.FromArgb(0, 250, 125))
        Dim brvgreen5 As New SolidBrush(Color.FromArgb(0, 250, 100))
        Dim brvgreen6 As New SolidBrush(Color.FromArgb(0, 250, 75))
        Dim brvgreen7 As New SolidBrush(Color.FromArgb(0, 250, 50))
        Dim brvgreen8 As New SolidBrush(Color.FromArgb(0, 250, 25))
        Dim brvgreen9 As New SolidBrush(Color.FromArgb(0, 250, 0))
        Dim brvgreen10 As New SolidBrush(Color.FromArgb(25, 250, 0))
        Dim brvgreen11 As New SolidBrush(Color.FromArgb(50, 250, 0))
        Dim brvgreen12 As New SolidBrush(Color.FromArgb(75, 250, 0))
        Dim brvgreen13 As New SolidBrush(Color.FromArgb(100, 250, 0))
        Dim brvgreen14 As New SolidBrush(Color.FromArgb(125, 250, 0))
        Dim brvgreen15 As New SolidBrush(Color.FromArgb(150, 250, 0))
        Dim brvgreen16 As New SolidBrush(Color.FromArgb(175, 250, 0))
        Dim brvgreen17 As New SolidBrush(Color.FromArgb(200, 250, 0))
        Dim brvgreen18 As New SolidBrush(Color.FromArgb(225, 250, 0))
        Dim brvYellow As New SolidBrush(Color.FromArgb(250, 250, 0))
        Dim brvYellow1 As New SolidBrush(Color.FromArgb(250, 225, 0))
        Dim brvYellow2 As New SolidBrush(Color.FromArgb(250, 200, 0))
        Dim brvYellow3 As New SolidBrush(Color.FromArgb(250, 175, 0))
        Dim brvYellow4 As New SolidBrush(Color.FromArgb(250, 150, 0))
        Dim brvYellow5 As New SolidBrush(Color.FromArgb(250, 125, 0))
        Dim brvYellow6 As New SolidBrush(Color.FromArgb(250, 100, 0))
        Dim brvYellow7 As New SolidBrush(Color.FromArgb(250, 75, 0))
        Dim brvYellow8 As New SolidBrush(Color.FromArgb(250, 50, 0))
        Dim brvYellow9 As New SolidBrush(Color.FromArgb(250, 25, 0))
        Dim brvred As New SolidBrush(Color.FromArgb(250, 0, 0))
        Dim transtop As Integer = 5
        g = Me.CreateGraphics()
        ' There are 41 bands, each 5 px high and 20 px wide. They run from red at y = 150 down to
        ' blue at y = 350, and each band changes one colour channel by 25.
        tabtempanimation.CreateGraphics().FillRectangle(brvred, 350, 150 + transtop * 0, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvYellow9, 350, 150 + transtop * 1, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvYellow8, 350, 150 + transtop * 2, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvYellow7, 350, 150 + transtop * 3, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvYellow6, 350, 150 + transtop * 4, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvYellow5, 350, 150 + transtop * 5, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvYellow4, 350, 150 + transtop * 6, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvYellow3, 350, 150 + transtop * 7, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvYellow2, 350, 150 + transtop * 8, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvYellow1, 350, 150 + transtop * 9, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvYellow, 350, 150 + transtop * 10, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvgreen18, 350, 150 + transtop * 11, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvgreen17, 350, 150 + transtop * 12, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvgreen16, 350, 150 + transtop * 13, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvgreen15, 350, 150 + transtop * 14, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvgreen14, 350, 150 + transtop * 15, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvgreen13, 350, 150 + transtop * 16, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvgreen12, 350, 150 + transtop * 17, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvgreen11, 350, 150 + transtop * 18, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvgreen10, 350, 150 + transtop * 19, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvgreen9, 350, 150 + transtop * 20, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvgreen8, 350, 150 + transtop * 21, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvgreen7, 350, 150 + transtop * 22, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvgreen6, 350, 150 + transtop * 23, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvgreen5, 350, 150 + transtop * 24, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvgreen4, 350, 150 + transtop * 25, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvgreen3, 350, 150 + transtop * 26, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvgreen2, 350, 150 + transtop * 27, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvgreen1, 350, 150 + transtop * 28, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvgreen, 350, 150 + transtop * 29, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvBlueGreen, 350, 150 + transtop * 30, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvBlue9, 350, 150 + transtop * 31, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvBlue8, 350, 150 + transtop * 32, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvBlue7, 350, 150 + transtop * 33, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvBlue6, 350, 150 + transtop * 34, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvBlue5, 350, 150 + transtop * 35, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvBlue4, 350, 150 + transtop * 36, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvBlue3, 350, 150 + transtop * 37, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvBlue2, 350, 150 + transtop * 38, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvBlue1, 350, 150 + transtop * 39, 20, transtop)
        tabtempanimation.CreateGraphics().FillRectangle(brvBlue, 350, 150 + transtop * 40, 20, transtop)
        Dim Tempunit, TempUnit2 As Double

        ' Create font and brush.

        Dim drawFont As New Font(Font, FontStyle.Regular)
        Dim drawBrush As New SolidBrush(Color.Black)

        ' unit1 and unit2 convert Celsius to Fahrenheit as °F = °C*1.8 + 32, or leave values as
        ' they are. They are assigned here before the labels below use them.
        If formtoc.frmGeneral.unittype = 1 Then
            unit1 = 1.8
            unit2 = 32
            ' Draw string to screen.
            tabtempanimation.CreateGraphics().DrawString("Temp. (°F)", drawFont, drawBrush, 350, 130)
        Else
            ' Draw string to screen.
            tabtempanimation.CreateGraphics().DrawString("Temp. (°C)", drawFont, drawBrush, 350, 130)
            unit1 = 1
            unit2 = 0
        End If
        ' minimum and maximum are converted with unit1 and unit2, so they are taken as Celsius.
        ' The bottom label is minimum truncated to tens, and the top is maximum truncated to tens
        ' plus 10. Truncation moves toward zero, so a negative minimum is rounded up, not down.
        Tempunit = Decimal.Truncate(CDec((minimum * unit1 + unit2) / 10)) * 10
        TempUnit2 = Decimal.Truncate(CDec((maximum * unit1 + unit2) / 10)) * 10 + 10

        ' A label is placed every 5 bands (25 px), showing Tempunit + (TempUnit2 - Tempunit)*(40 -
        ' bands from top)/40. For example, minimum 12.3 °C and maximum 47.8 °C give 10 and 50, so
        ' the labels read 50, 45, 40 and so on down to 10.
        tabtempanimation.CreateGraphics().DrawString(" " & TempUnit2, drawFont, drawBrush, 380, 150)
        tabtempanimation.CreateGraphics().DrawString(" " & Math.Round(((TempUnit2 - Tempunit) / 40) * 35 + Tempunit, 1), drawFont, drawBrush, 380, 150 + transtop * 5)
        tabtempanimation.CreateGraphics().DrawString(" " & Math.Round(((TempUnit2 - Tempunit) / 40) * 30 + Tempunit, 1), drawFont, drawBrush, 380, 150 + transtop * 10)
        tabtempanimation.CreateGraphics().DrawString(" " & Math.Round(((TempUnit2 - Tempunit) / 40) * 25 + Tempunit, 1), drawFont, drawBrush, 380, 150 + transtop * 15)
        tabtempanimation.CreateGraphics().DrawString(" " & Math.Round(((TempUnit2 - Tempunit) / 40) * 20 + Tempunit, 1), drawFont, drawBrush, 380, 150 + transtop * 20)
        tabtempanimation.CreateGraphics().DrawString(" " & Math.Round(((TempUnit2 - Tempunit) / 40) * 15 + Tempunit, 1), drawFont, drawBrush, 380, 150 + transtop * 25)
        tabtempanimation.CreateGraphics().DrawString(" " & Math.Round(((TempUnit2 - Tempunit) / 40) * 10 + Tempunit, 1), drawFont, drawBrush, 380, 150 + transtop * 30)
        tabtempanimation.CreateGraphics().DrawString(" " & Math.Round(((TempUnit2 - Tempunit) / 40) * 5 + Tempunit, 1), drawFont, drawBrush, 380, 150 + transtop * 35)
        tabtempanimation.CreateGraphics().DrawString(" " & Tempunit, drawFont, drawBrush, 380, 150 + transtop * 40)

    End Sub

    Public Sub onconctemptimer(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)

        ' The label is computed before the counter advances, so it shows trunc(new count/4), the
        ' number of whole hours. Each tick stands for a quarter hour.
        lbltemptime.Text = CStr(Decimal.Truncate(CDec((temptimertime + 1) / 4)))
        temptimertime = temptimertime + 1
        ' Both drawing routines are called after the counter advances, so any use of temptimertime
        ' in them sees the new value.
        showtempanimations()
        showskyanimations()

        ' With four ticks per hour, 1 day stops after 96 ticks, which is about 19 seconds at 200
        ' ms per tick.
        If temptimertime / 4 >= totaltime * 24 Then
            conctemptimer.Enabled = False
        End If
    End Sub

End Class
