Partial Public Class formGeneral
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the text is NOT a valid positive number: the check of
    ''' checktextallownegative, with a minus sign rejected as well. "12.5" gives False, while "-3",
    ''' "1.2.3" and "" give True.
    ''' </summary>
    Public Function checktext(ByVal txt As Object) As Boolean
        checktext = checktextallownegative(txt) Or InStr(txt, "-") > 0
    End Function

    ''' <summary>
    ''' Converts the construction inputs from metric to English: the placement, water and soil
    ''' temperatures and the constituent temperatures of the fresh concrete, rounded to roundCC
    ''' decimals. As in initializedata, a value of 0 is an empty box and stays as it is.
    ''' </summary>
    Public Sub converttoenglish(ByVal roundCC As Integer)
        convertconstructiontemperatures(roundCC, False)
    End Sub

    ''' <summary>The English-to-metric counterpart of converttoenglish.</summary>
    Public Sub converttometric(ByVal roundCC As Integer)
        convertconstructiontemperatures(roundCC, True)
    End Sub

    Private Sub convertconstructiontemperatures(ByVal roundCC As Integer, ByVal tometric As Boolean)
        With formtoc.frmconstructioninputs
            ' Each text box reads its field back in its TextChanged handler.
            If .placementtemp <> 0 Then .txtplacementtemp.Text = convertedtemperature(.placementtemp, tometric, roundCC)
            If .extwatertemp <> 0 Then .txtwatertemp.Text = convertedtemperature(.extwatertemp, tometric, roundCC)
            If .extsoiltemp <> 0 Then .txtsoiltemp.Text = convertedtemperature(.extsoiltemp, tometric, roundCC)
        End With
        With formtoc.frmtempinputs
            If .cementtemp <> 0 Then .cementtemp = convertedtemperature(.cementtemp, tometric, roundCC)
            If .watertemp <> 0 Then .watertemp = convertedtemperature(.watertemp, tometric, roundCC)
            If .coarsetemp <> 0 Then .coarsetemp = convertedtemperature(.coarsetemp, tometric, roundCC)
            If .finetemp <> 0 Then .finetemp = convertedtemperature(.finetemp, tometric, roundCC)
            .putbacktempinputs()
        End With
    End Sub

    Private Function convertedtemperature(ByVal value As Double, ByVal tometric As Boolean, ByVal roundCC As Integer) As Double
        Dim conversion As New Unit_Conversion
        If tometric Then Return Math.Round(conversion.ConvertToMetric(False, "Temperature", value), roundCC)
        Return Math.Round(conversion.ConvertToEnglish(False, "Temperature", value), roundCC)
    End Function

    ''' <summary>
    ''' Makes English the unit system of the inputs: unittype and the unit texts that the input
    ''' forms put in their labels when they are entered, then the chloride labels of the corrosion
    ''' inputs.
    ''' </summary>
    Public Sub changeunitlabelstoenglish()
        setunitsystem(unittypeenum.English, "ft", "lb/yd" & ChrW(179), ChrW(176) & "F", 112.0, "hr-ft²-°F/BTU")
    End Sub

    ''' <summary>The metric counterpart of changeunitlabelstoenglish.</summary>
    Public Sub changeunitlabelstometric()
        setunitsystem(unittypeenum.SI, "m", "kg/m" & ChrW(179), ChrW(176) & "C", 62.2, "m²-°C/W")
    End Sub

    Private Sub setunitsystem(ByVal newtype As Integer, ByVal length As String, ByVal weight As String, ByVal degree As String, ByVal F As Double, ByVal rvalue As String)
        unittype = newtype
        unitlength = length
        unitweight = weight
        unitdegree = degree
        unitH = 0.22
        unitF = F
        rvalueunit = rvalue
        formtoc.frmcorrosioninputs.assignchloridelabels()
    End Sub

    ''' <summary>
    ''' Rescales the surface chloride and threshold values of the corrosion inputs (used for the
    ''' bridge deck and pavement surfaces) when they are entered as mass per volume: e = 1 gives
    ''' lb/yd³, any other value kg/m³. Percent of concrete is the same in both systems. With
    ''' labelsonly True only the chloride labels are refreshed.
    ''' </summary>
    Public Sub changechloridesurfaceunits(ByVal e As Integer, ByVal labelsonly As Boolean)
        Dim factor As Double
        If e = 1 Then factor = 1.6855549959512968 Else factor = 0.5932764
        If Not labelsonly And cbochlorideunits.Text = "Mass/Volume" Then
            With formtoc.frmcorrosioninputs
                For Each nud As NumericUpDown In New NumericUpDown() {.nudmaxCs, .nudtopClthresshold, .nudbottomClthresshold}
                    ' The Maximum is raised before a value grows and lowered after it shrinks, so
                    ' the value is never clipped.
                    If factor > 1 Then nud.Maximum = nud.Maximum * factor
                    nud.Value = Math.Round(nud.Value * factor, nud.DecimalPlaces)
                    If factor < 1 Then nud.Maximum = nud.Maximum * factor
                Next
            End With
        End If
        formtoc.frmcorrosioninputs.assignchloridelabels()
    End Sub
End Class
