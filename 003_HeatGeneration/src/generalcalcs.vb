''' <summary>
''' Helper calculations with no shared state, so the methods can be called in any order. Two of them
''' scale an input by a fixed factor only when unitstouse is 1 and otherwise return it unchanged.
''' One maps a clock-time label to an hour number. One computes a diffusion value adjusted for age
''' and temperature. One picks a period from two flags.
''' </summary>
Public Class generalcalcs

    Public Function getweigthtpervolume(rawunconvertedunitweight As Double, unitstouse As Integer) As Double
        If unitstouse = 1 Then
            Return rawunconvertedunitweight * 0.5932764
        Else
            Return rawunconvertedunitweight
        End If
    End Function


    Public Function getlength(length As Double, unitstouse As Integer) As Double
        If unitstouse = 1 Then
            Return length * 0.3048
        Else
            Return length
        End If
    End Function


    ''' <summary>
    ''' Matching is exact and case-sensitive; for example "1 pm" returns 13. Midnight maps to 24
    ''' rather than 0, and any unlisted text falls through to 0, so 0 signals an unrecognised label.
    ''' </summary>
    Public Function getstarttime(timetostart As String) As Integer
        Select Case timetostart
            Case "1 am"
                Return 1
            Case "2 am"
                Return 2
            Case "3 am"
                Return 3
            Case "4 am"
                Return 4
            Case "5 am"
                Return 5
            Case "6 am"
                Return 6
            Case "7 am"
                Return 7
            Case "8 am"
                Return 8
            Case "9 am"
                Return 9
            Case "10 am"
                Return 10
            Case "11 am"
                Return 11
            Case "12 pm(noon)"
                Return 12
            Case "1 pm"
                Return 13
            Case "2 pm"
                Return 14
            Case "3 pm"
                Return 15
            Case "4 pm"
                Return 16
            Case "5 pm"
                Return 17
            Case "6 pm"
                Return 18
            Case "7 pm"
                Return 19
            Case "8 pm"
                Return 20
            Case "9 pm"
                Return 21
            Case "10 pm"
                Return 22
            Case "11 pm"
                Return 23
            Case "12 am(midnight)"
                Return 24
        End Select
        Return 0
    End Function
    Public Function getDiffusion(D28 As Double, m As Double, days As Double, Tconcrete As Double, treference As Double) As Double
        ' The age blend below tends toward Dinfinity as days grows, since (28/days)^m shrinks when
        ' m is positive.
        Dim Dinfinity As Double = D28 * ((28 / 36500) ^ m)
        ' At days = 28 the blend reduces exactly to D28, and the exponential factor is 1 when
        ' Tconcrete equals treference. A days value of 0 divides by zero.
        Dim Dti As Double = (((D28 * ((28 / days) ^ m) + Dinfinity * (1 - (28 / days) ^ m)) * Math.Exp((35000 / 8.31447) * ((1 / (treference + 273)) - (1 / (Tconcrete + 273))))))
        Return Dti
    End Function

    ''' <summary>
    ''' prestressed takes priority: it returns 0 whatever epoxycoated is. Otherwise the result is 20
    ''' with epoxy coating and 6 without.
    ''' </summary>
    Public Function getpropogationperiod(prestressed As Boolean, epoxycoated As Boolean) As Double
        If prestressed = True Then
            Return 0
        Else
            If epoxycoated = True Then
                Return 20
            Else
                Return 6
            End If
        End If
    End Function
End Class
