Public Class IowaSpecs

    ''' <summary>
    ''' True at the first exceedance, False if none, including arrays of one element or fewer.
    ''' </summary>
    Public Function IowaTempLimits(ByVal speclimits(,) As Double, ByVal selectedTempDifference() As Double) As Boolean
        '==========================================================================
        '   This blocks checks temperature limits based on the Iowa Specificaitons
        '   for the temperature difference
        '
        'The speclimits are chosen from the form based on the desired structure
        'The 2-D array for example would have the follow format for Barrier Railing
        'speclimits = [1,70;3,230;9,230] then makes sense because for a thickness of
        '5 to 9", the temp difference is 70 F.  However, for 9 inches the temp difference
        'should be 230F
        '==========================================================================

        Dim i As Integer
        Dim j As Integer
        'variable for intervals in the temperature difference history

        '---------- temperature checks ----------
        For i = 1 To selectedTempDifference.GetLength(0) - 1
            ' The history loop starts at 1, so history entry 0 is never checked.
            For j = 0 To speclimits.GetLength(0) - 1
                ' Example: i = 30 gives 2.5, so every row whose column 0 is above 2.5 applies its
                ' column-1 limit.
                If (i / 12.0 < speclimits(j, 0) And selectedTempDifference(i) > speclimits(j, 1)) Then
                    Return True
                End If

            Next j

        Next i

        Return False

    End Function


End Class
