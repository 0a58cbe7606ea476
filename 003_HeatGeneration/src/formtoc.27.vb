Partial Public Class formtoc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Version 1 material section: the 1.0.4 layout (openmaterialpropertiesinputsversion1_0_4)
    ''' without the maturity constants a and b, which were added in version 1.0.4, so they keep
    ''' their current values.
    ''' </summary>
    Public Sub openmaterialpropertiesinputsversion1()
        Dim nursesaul As Boolean
        Dim na2oequivalent As Double
        Input(1, frmmaterialinputs.cbocementtype.Text)
        Input(1, frmmaterialinputs.cbomanualcement.Checked)
        Input(1, frmmaterialinputs.cbomanualhydration.Checked)
        Input(1, frmmaterialinputs.C3S)
        Input(1, frmmaterialinputs.C2S)
        Input(1, frmmaterialinputs.C3A)
        Input(1, frmmaterialinputs.C4AF)
        Input(1, frmmaterialinputs.freeCaO)
        Input(1, frmmaterialinputs.SO3)
        Input(1, frmmaterialinputs.MgO)
        Input(1, frmmaterialinputs.blaine)
        ' One Na2O-equivalent value, split as in the 1.0.4 reader.
        Input(1, na2oequivalent)
        frmmaterialinputs.Na2O = na2oequivalent / 3.0#
        frmmaterialinputs.K2O = na2oequivalent / 3.0# * 2.0# / 0.658
        Input(1, frmmaterialinputs.actenergy)
        tempactenergy = frmmaterialinputs.actenergy
        Input(1, frmmaterialinputs.tau)
        temptau = frmmaterialinputs.tau
        Input(1, frmmaterialinputs.beta)
        tempbeta = frmmaterialinputs.beta
        Input(1, frmmaterialinputs.alpha)
        tempalpha = frmmaterialinputs.alpha
        Input(1, frmmaterialinputs.hu)
        temphu = frmmaterialinputs.hu
        Input(1, frmmaterialinputs.cbocoarseaggtype.Text)
        Input(1, frmmaterialinputs.cbofineaggtype.Text)
        ' Q and Tr are in the file only when the flag is False.
        Input(1, nursesaul)
        If nursesaul = True Then
            frmmechanicalproperties.radnursesaul.Checked = True
            frmmechanicalproperties.equivageQ = 0
            frmmechanicalproperties.equivageTr = 293
        Else
            frmmechanicalproperties.radequivalentage.Checked = True
            Input(1, frmmechanicalproperties.equivageQ)
            Input(1, frmmechanicalproperties.equivageTr)
        End If
    End Sub

End Class
