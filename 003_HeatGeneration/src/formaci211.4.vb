' Builds the mixture-proportion report as a string table with columns 1 to 3 for material, value
' and units. It works from form fields holding cement, water, aggregate and supplementary material
' weights, plus an aggregate sieve table. It makes two passes over the same conditions: the first
' sizes the array, and the second fills the rows in order. Row 0, column 0 and row 2 are never
' filled, so callers get Nothing there.
Partial Public Class formaci211
    Inherits System.Windows.Forms.Form

    Public Function buildmixtureproportionsreport() As String(,)
        ' Six fixed rows (title, blank, subtitle, column headers, cement and water) come before
        ' any optional row. Each optional row adds one, so the table has between 8 and 16 rows.
        Dim rowcount As Integer = 6
        Dim rowused As Integer = 6
        Dim coursecoarse As Integer = 0 'how many coarse materials are in play
        Dim coursefine As Integer = 0 'how many FA are in play
        ' Each supplementary material gets a row only when its weight is positive. The same tests
        ' are repeated in the fill pass, and both passes must stay identical or the fill overruns
        ' or leaves rows empty.
        If cfashweight > 0 Then
            rowcount = rowcount + 1
        End If
        If ffashweight > 0 Then
            rowcount = rowcount + 1
        End If
        If slagweight > 0 Then
            rowcount = rowcount + 1
        End If
        If silicaweight > 0 Then
            rowcount = rowcount + 1
        End If
        If uffaweight > 0 Then
            rowcount = rowcount + 1
        End If

        ' Rows 1 to 3 of the sieve table are coarse courses, and column 14 is read as a
        ' percentage. A course counts only when that value is above 0 and at most 100. If no
        ' course qualifies, one combined coarse row is still reserved.
        If (aggregatesieve(1, 14) > 0 And aggregatesieve(1, 14) <= 100) Or (aggregatesieve(2, 14) > 0 And aggregatesieve(2, 14) <= 100) Or (aggregatesieve(3, 14) > 0 And aggregatesieve(3, 14) <= 100) Then
            'multiple courses
            If (aggregatesieve(1, 14) > 0 And aggregatesieve(1, 14) <= 100) Then
                rowcount = rowcount + 1
            End If
            If (aggregatesieve(2, 14) > 0 And aggregatesieve(2, 14) <= 100) Then
                rowcount = rowcount + 1
            End If
            If (aggregatesieve(3, 14) > 0 And aggregatesieve(3, 14) <= 100) Then
                rowcount = rowcount + 1
            End If
        Else
            rowcount = rowcount + 1
        End If

        ' Sieve rows 4 and 5 are the fine courses, counted by the same rule as the coarse ones
        ' with a single fallback row.
        If (aggregatesieve(4, 14) > 0 And aggregatesieve(4, 14) <= 100) Or (aggregatesieve(5, 14) > 0 And aggregatesieve(5, 14) <= 100) Then
            'multiple courses
            If (aggregatesieve(4, 14) > 0 And aggregatesieve(4, 14) <= 100) Then
                rowcount = rowcount + 1
            End If
            If (aggregatesieve(5, 14) > 0 And aggregatesieve(5, 14) <= 100) Then
                rowcount = rowcount + 1
            End If
        Else
            rowcount = rowcount + 1
        End If

        ' The upper bounds are inclusive, so indexes 1 to rowcount and 1 to 3 are all valid.
        Dim outputtable(rowcount, 3) As String

        ' Row 2 is skipped and stays Nothing, which gives a blank line between the title and the
        ' subtitle.
        outputtable(1, 1) = "Concrete Mixture Proportion Designed Using ConcreteWorks"
        outputtable(3, 1) = "Final Concrete Design Weights"

        outputtable(4, 1) = "Material "
        outputtable(4, 2) = "Value "
        outputtable(4, 3) = "Units"

        outputtable(5, 1) = "Cement "
        ' CStr formats with the current culture, so decimal separators follow the machine
        ' settings.
        outputtable(5, 2) = CStr(cementweight)
        outputtable(5, 3) = "lb."

        outputtable(6, 1) = "Water "
        outputtable(6, 2) = CStr(adjustedwater)
        outputtable(6, 3) = "lb."

        ' The fill pass must test the same conditions as the sizing pass above, in the same order.
        If (aggregatesieve(1, 14) > 0 And aggregatesieve(1, 14) <= 100) Or (aggregatesieve(2, 14) > 0 And aggregatesieve(2, 14) <= 100) Or (aggregatesieve(3, 14) > 0 And aggregatesieve(3, 14) <= 100) Then
            'multiple courses
            If (aggregatesieve(1, 14) > 0 And aggregatesieve(1, 14) <= 100) Then
                rowused = rowused + 1
                ' Course numbers count only the courses that qualify, so they have no gaps. For
                ' example, if only sieve rows 1 and 3 qualify, they are labelled #1 and #2.
                coursecoarse = coursecoarse + 1
                outputtable(rowused, 1) = "Coarse Agg. #" & coursecoarse & " Content"
                ' A course's weight is its share of the total coarse weight. For example, a
                ' coarseweight of 1800 with a value of 60 in column 14 gives 1800 * 60 / 100 =
                ' 1080.
                outputtable(rowused, 2) = CStr(coarseweight * aggregatesieve(1, 14) / 100)
                outputtable(rowused, 3) = "lb."
            End If
            If (aggregatesieve(2, 14) > 0 And aggregatesieve(2, 14) <= 100) Then
                rowused = rowused + 1
                coursecoarse = coursecoarse + 1
                outputtable(rowused, 1) = "Coarse Agg. #" & coursecoarse & " Content"
                outputtable(rowused, 2) = CStr(coarseweight * aggregatesieve(2, 14) / 100)
                outputtable(rowused, 3) = "lb."
            End If
            If (aggregatesieve(3, 14) > 0 And aggregatesieve(3, 14) <= 100) Then
                rowused = rowused + 1
                coursecoarse = coursecoarse + 1
                outputtable(rowused, 1) = "Coarse Agg. #" & coursecoarse & " Content"
                outputtable(rowused, 2) = CStr(coarseweight * aggregatesieve(3, 14) / 100)
                outputtable(rowused, 3) = "lb."
            End If
        Else
            rowused = rowused + 1
            ' When no course percentage is usable, the whole coarse weight is reported as one
            ' unnumbered row.
            outputtable(rowused, 1) = "Coarse Agg. Content"
            outputtable(rowused, 2) = CStr(coarseweight)
            outputtable(rowused, 3) = "lb."
        End If
        If (aggregatesieve(4, 14) > 0 And aggregatesieve(4, 14) <= 100) Or (aggregatesieve(5, 14) > 0 And aggregatesieve(5, 14) <= 100) Then
            'multiple courses
            If (aggregatesieve(4, 14) > 0 And aggregatesieve(4, 14) <= 100) Then
                rowused = rowused + 1
                coursefine = coursefine + 1
                outputtable(rowused, 1) = "Fine Agg. #" & coursefine & " Content"
                ' Each fine course gets its percentage of fineweight, in the same way as the
                ' coarse courses.
                outputtable(rowused, 2) = CStr(fineweight * aggregatesieve(4, 14) / 100)
                outputtable(rowused, 3) = "lb."
            End If
            If (aggregatesieve(5, 14) > 0 And aggregatesieve(5, 14) <= 100) Then
                rowused = rowused + 1
                coursefine = coursefine + 1
                outputtable(rowused, 1) = "Fine Agg. #" & coursefine & " Content"
                outputtable(rowused, 2) = CStr(fineweight * aggregatesieve(5, 14) / 100)
                outputtable(rowused, 3) = "lb."
            End If
        Else
            rowused = rowused + 1
            outputtable(rowused, 1) = "Fine Agg. Content"
            outputtable(rowused, 2) = CStr(fineweight)
            outputtable(rowused, 3) = "lb."
        End If

        ' The supplementary material rows follow the aggregate rows in a fixed order, and each
        ' appears only when its weight is positive.
        If cfashweight > 0 Then
            rowused = rowused + 1
            outputtable(rowused, 1) = "Class C Fly Ash"
            outputtable(rowused, 2) = CStr(cfashweight)
            outputtable(rowused, 3) = "lb."
        End If
        If ffashweight > 0 Then
            rowused = rowused + 1
            outputtable(rowused, 1) = "Class F Fly Ash"
            outputtable(rowused, 2) = CStr(ffashweight)
            outputtable(rowused, 3) = "lb."
        End If
        If slagweight > 0 Then
            rowused = rowused + 1
            outputtable(rowused, 1) = "Slag Cement"
            outputtable(rowused, 2) = CStr(slagweight)
            outputtable(rowused, 3) = "lb."
        End If
        If silicaweight > 0 Then
            rowused = rowused + 1
            outputtable(rowused, 1) = "Silica Fume"
            outputtable(rowused, 2) = CStr(silicaweight)
            outputtable(rowused, 3) = "lb."
        End If
        If uffaweight > 0 Then
            rowused = rowused + 1
            outputtable(rowused, 1) = "Ultra-Fine Fly Ash"
            outputtable(rowused, 2) = CStr(uffaweight)
            outputtable(rowused, 3) = "lb."
        End If

        ' At this point rowused equals rowcount when both passes agree, so the table has no unused
        ' trailing rows.
        Return outputtable
    End Function

End Class
