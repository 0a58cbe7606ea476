' Estimates a value for the mechanical-properties na2 control from mix proportions and cement
' composition, and recomputes CO2Cementitious whenever the CO2 input changes. Both calculations
' use Bogue compounds when usebogueequations is set and XRF phases otherwise.
Imports UserControls

Partial Public Class formmaterialinputs
    Inherits System.Windows.Forms.Form

#Region "Bogue Compositions"
#End Region

#Region "Bogue and CO2 Input Parameters"
    ' CO2 Calculator inputs


#End Region
#Region "XRF and Direct Compositions"
#End Region

#Region "Specific Surface Area"
#End Region

    Public Sub calcna2(ByVal wcm As Double)
        Dim na2 As Double
        Dim densityConversion As Double
        ' Both unit systems give a factor of 1, so Wc enters the exponent unscaled.
        If formtoc.frmGeneral.unittype = unittypeenum.SI Then
            densityConversion = 1
        Else
            densityConversion = 1
        End If
        If formtoc.frmmaterialinputs.usebogueequations = True Then  ' use Poole equation
            na2 = Math.Exp(6.165 - 5.41 * perfa - 6.19 * perslag - 0.00516 * (Wc * densityConversion) - 0.425 * C3A * cement / Wc - 0.572 * C4AF * cement / Wc + 0.0107 * blaine)
        Else   'use poole with xrf fractions
            na2 = Math.Exp(-26.735 + 7.05 * perfa + 7.2 * perslag + 6.586 * Math.Log(alite * cement / Wc) - 0.177 * ferrite * cement / Wc - 0.253 * aluminate * cement / Wc + 5.194 * wcm)
        End If
        ' The value is written only when strictly inside the control's Minimum and Maximum, so an
        ' estimate that is out of range leaves the control at its previous value.
        If na2 < formtoc.frmmechanicalproperties.nudna2.Maximum And na2 > formtoc.frmmechanicalproperties.nudna2.Minimum Then formtoc.frmmechanicalproperties.nudna2.Value = na2

    End Sub

    Private Sub lblCO2_Click(sender As Object, e As EventArgs) Handles lblCO2.Click

    End Sub

    Private Sub nudCO2_ValueChanged(sender As Object, e As EventArgs) Handles nudCO2.ValueChanged
        ' CO2Calculator
        CO2Calculator()
    End Sub
    Sub CO2Calculator()
        ' CO2Calculator
        Dim clinkercompossum As Double
        If usebogueequations Then
            ' Dividing by 100 turns the percentage sum into a fraction; compounds summing to 95
            ' give 0.95.
            clinkercompossum = (C3S + C2S + C3A + C4AF + freeCaO + MgO + Na2O + K2O) / 100
        Else
            clinkercompossum = (alite + belite + aluminate + ferrite + periclase) / 100
        End If
        ' The clinker part of the cement is multiplied by the nudCO2 factor, and water, slag and
        ' the two aggregate contents add fixed per-unit factors.
        CO2Cementitious = (cement * clinkercompossum * nudCO2.Value + water * 0.011 + slag * 0.105 + (formtoc.frmmixtureproportioninputs.coarseaggregatecontent + formtoc.frmmixtureproportioninputs.fineaggregatecontent) * 0.00078)

    End Sub
End Class
