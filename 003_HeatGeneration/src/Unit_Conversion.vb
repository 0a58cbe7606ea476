Public Class Unit_Conversion
    'Function to convert english to metric
    'It will take in bool metric_selected which determines which type of units should be converted to or from.
    'Measurementtype defines what measurment is being converted (ex: length)
    'numToconvert is the number that will be converted
    Public Function ConvertToMetric(ByVal metric_selected As Boolean, Measurementtype As String, numToConvert As Double) As Double
        ' Starts at 0 and there is no Case Else, so an unknown or differently cased
        ' Measurementtype returns 0 rather than failing. True means the value is already metric
        ' and is passed through.
        Dim toReturn As Double = 0
        If metric_selected = False Then
            'If english
            Select Case Measurementtype
                Case "length"
                    'in to meter
                    toReturn = numToConvert * 0.0254
                Case "Temperature"
                    'F to C
                    toReturn = (numToConvert - 32) / 1.8
                Case "density"
                    'lb/yd^3 to kg/m^3
                    toReturn = numToConvert * 0.59327641875
                ' Example: 39.5 lb/yd^3 gives 39.5 / 3950 * 100 = 1.
                Case "%wt. conc."
                    'back to percent of 3950
                    toReturn = numToConvert / 3950 * 100
                ' Example: 1 gives 39.5 lb/yd^3, which is about 23.43 kg/m^3.
                Case "density from %"
                    'Going from % to actual value per m
                    toReturn = numToConvert * 3950 * 0.59327641875 / 100
                Case "diffusion"
                    'in^2/hr to m^2/hr
                    toReturn = numToConvert * 0.0254 * 0.0254
                Case "lengthmm"
                    ' Example: 1 in gives 25.4 mm.
                    toReturn = numToConvert * 0.0254 * 1000
            End Select
        Else
            toReturn = numToConvert
        End If

        Return toReturn
    End Function
    'This function will take an double and it will return a string that is equelvent to the date
    'Can use this for a more human friendly interface to cl input
    Function convertDatesToString(numToConvert As Double) As String
        Dim toReturn As String = ""
        Dim theDay As Integer = 0
        If numToConvert <= 31 Then
            toReturn = "January"
            ' Convert.ToInt16 rounds to the nearest day, with halves going to the even number. So
            ' 31.6 lands in February as day 1.
            theDay = Convert.ToInt16(numToConvert)
        ElseIf numToConvert > 31 And numToConvert <= 59 Then
            toReturn = "February"
            theDay = Convert.ToInt16(numToConvert - 31)
        ElseIf numToConvert > 59 And numToConvert <= 90 Then
            toReturn = "March"
            theDay = Convert.ToInt16(numToConvert - 59)
        ElseIf numToConvert > 90 And numToConvert <= 120 Then
            toReturn = "April"
            theDay = Convert.ToInt16(numToConvert - 90)
        ElseIf numToConvert > 120 And numToConvert <= 151 Then
            toReturn = "May"
            theDay = Convert.ToInt16(numToConvert - 120)
        ElseIf numToConvert > 151 And numToConvert <= 181 Then
            toReturn = "June"
            theDay = Convert.ToInt16(numToConvert - 151)
        ElseIf numToConvert > 181 And numToConvert <= 212 Then
            toReturn = "July"
            theDay = Convert.ToInt16(numToConvert - 181)
        ElseIf numToConvert > 212 And numToConvert <= 243 Then
            toReturn = "August"
            theDay = Convert.ToInt16(numToConvert - 212)
        ElseIf numToConvert > 243 And numToConvert <= 273 Then
            toReturn = "September"
            theDay = Convert.ToInt16(numToConvert - 243)
        ElseIf numToConvert > 273 And numToConvert <= 304 Then
            toReturn = "October"
            theDay = Convert.ToInt16(numToConvert - 273)
        ElseIf numToConvert > 304 And numToConvert <= 334 Then
            toReturn = "November"
            theDay = Convert.ToInt16(numToConvert - 304)
        ElseIf numToConvert > 334 And numToConvert <= 365 Then
            toReturn = "December"
            theDay = Convert.ToInt16(numToConvert - 334)
        End If
        If theDay = 0 AndAlso toReturn <> "" Then theDay = 1
        ' Input above 365 matches no branch and yields " 0".
        toReturn = toReturn & " " & theDay.ToString
        Return toReturn
    End Function
    ''' <summary>
    ''' Same flag rule as ConvertToMetric: False converts, True returns the input, and unknown types
    ''' return 0.
    ''' </summary>
    Public Function ConvertToEnglish(ByVal metric_selected As Boolean, Measurementtype As String, numToConvert As Double) As Double
        Dim toReturn As Double = 0
        If metric_selected = False Then
            'If english
            Select Case Measurementtype
                Case "length"
                    'meter to in
                    toReturn = numToConvert / 0.0254
                Case "Temperature"
                    'C to F
                    toReturn = numToConvert * 1.8 + 32
                Case "density"
                    'kg/m^3 to lb/yd^3
                    toReturn = numToConvert / (0.59327641875)
                ' Unlike ConvertToMetric, the input here is in kg/m^3. About 23.43 becomes roughly
                ' 39.5 lb/yd^3, then 1.
                Case "%wt. conc."
                    'back to percent of 3950
                    toReturn = numToConvert / 0.59327641875 / 3950 * 100
                ' The result stays in lb/yd^3, so 1 gives 39.5.
                Case "density from %"
                    'Going from % to actual value
                    toReturn = numToConvert * 3950 / 100
                Case "diffusion"
                    'm^2/hr to in^2/hr
                    toReturn = numToConvert / 0.0254 / 0.0254
                Case "lengthmm"
                    ' Millimetres to inches: 25.4 gives 1.
                    toReturn = numToConvert / 0.0254 / 1000
            End Select
        Else
            toReturn = numToConvert
        End If

        Return toReturn
    End Function
    'if metric is initially selected it will convert the percent_selected object
    'if the english units are selected, instead of converting "english" units to metric it will convert percent_selected to english
    Public Function convertFromPercentCl(metric_selected As Boolean, percent_selected As Boolean, num_to_convert As Double) As Double
        If metric_selected Then
            Return ConvertToMetric(percent_selected, "density from %", num_to_convert)
        Else
            Return ConvertToEnglish(percent_selected, "density from %", num_to_convert)
        End If

    End Function
    'Will return the appropriate conversion conversing things to percent_select units.
    'If metric is selectedit will covnert to metric units while unselected will be converted to english units.
    Public Function convertToPercentCl(metric_selected As Boolean, percent_selected As Boolean, num_to_convert As Double) As Double
        If metric_selected Then
            Return ConvertToMetric(percent_selected, "%wt. conc.", num_to_convert)
        Else
            Return ConvertToEnglish(percent_selected, "%wt. conc.", num_to_convert)
        End If

    End Function
End Class
