Imports System.Windows.Forms.DataVisualization.Charting
Imports dbAutoTrack.PDFWriter

Partial Public Class formtoc
    Inherits Form

    Dim tempalpha As Double
    Dim temptau As Double
    Dim tempbeta As Double
    Dim temphu As Double
    Dim tempactenergy As Double

    Sub openprecastpanelmixproportioninputsversion2_0_3()

        Dim tempboolean As Boolean

        Input(1, tempboolean)
        frmprecastpanelmixproportions.cboclassc.Checked = tempboolean
        Input(1, tempboolean)
        frmprecastpanelmixproportions.cboclassf.Checked = tempboolean
        Input(1, tempboolean)
        frmprecastpanelmixproportions.cboslag.Checked = tempboolean
        Input(1, tempboolean)
        frmprecastpanelmixproportions.cbosilicafume.Checked = tempboolean
        Input(1, tempboolean)
        frmprecastpanelmixproportions.chkultrafine.Checked = tempboolean
        Input(1, frmprecastpanelmixproportions.cementcontent)
        Input(1, frmprecastpanelmixproportions.watercontent)
        Input(1, frmprecastpanelmixproportions.coarseaggregatecontent)
        Input(1, frmprecastpanelmixproportions.fineaggregatecontent)
        Input(1, frmprecastpanelmixproportions.aircontent)
        Input(1, frmprecastpanelmixproportions.classccontent)
        Input(1, frmprecastpanelmixproportions.classcCaO)
        Input(1, frmprecastpanelmixproportions.classfcontent)
        Input(1, frmprecastpanelmixproportions.classfCaO)
        Input(1, frmprecastpanelmixproportions.slagcontent)
        Input(1, frmprecastpanelmixproportions.silicafumecontent)
        Input(1, frmprecastpanelmixproportions.ultrafinecontent)
        Input(1, tempboolean)
        frmprecastpanelmixproportions.chklowrange.Checked = tempboolean
        Input(1, tempboolean)
        frmprecastpanelmixproportions.chkmidrange.Checked = tempboolean
        Input(1, tempboolean)
        frmprecastpanelmixproportions.chkhighrange.Checked = tempboolean
        Input(1, tempboolean)
        frmprecastpanelmixproportions.chkpchrwr.Checked = tempboolean
        Input(1, tempboolean)
        frmprecastpanelmixproportions.chkretarder.Checked = tempboolean
        Input(1, tempboolean)
        frmprecastpanelmixproportions.chkaccelerator.Checked = tempboolean
        Input(1, tempboolean)
        frmprecastpanelmixproportions.chkdci.Checked = tempboolean
        Input(1, tempboolean)
        frmprecastpanelmixproportions.chksra.Checked = tempboolean
        Input(1, frmprecastpanelmixproportions.sackscement)
        Input(1, frmprecastpanelmixproportions.waterpersack)
        Input(1, frmprecastpanelmixproportions.watertocement)
        Input(1, frmprecastpanelmixproportions.watertocementitious)
        Input(1, frmprecastpanelmixproportions.waterreducertype)

    End Sub

    Sub openfrmaci211inputsversion2_0_3()

        Dim tempint1, tempint2 As Integer
        Dim tempstring As String
        Dim tempdec1 As Decimal
        Dim tempboolean As Boolean

        Input(1, tempdec1)
        frmaci211.nudspecifiedstrength.Value = tempdec1
        Input(1, tempstring)
        frmaci211.cbonumberstddevtests.Text = tempstring
        Input(1, tempdec1)
        frmaci211.nudair.Value = tempdec1
        Input(1, tempdec1)
        frmaci211.nudslump.Value = tempdec1
        Input(1, tempdec1)
        frmaci211.nudstandarddeviation.Value = tempdec1

        Input(1, tempint1)
        frmaci211.assigndefaultgradation(tempint1)

        Input(1, tempboolean)
        frmaci211.radnegligible.Checked = tempboolean
        Input(1, tempboolean)
        frmaci211.chkdeicing.Checked = tempboolean
        Input(1, tempboolean)
        frmaci211.chkfreezingthawing.Checked = tempboolean
        Input(1, tempboolean)
        frmaci211.chklowpermeability.Checked = tempboolean
        Input(1, tempdec1)
        frmaci211.nudcfa.Value = tempdec1
        Input(1, tempdec1)
        frmaci211.nudsgcfa.Value = tempdec1
        Input(1, tempdec1)
        frmaci211.nudffa.Value = tempdec1
        Input(1, tempdec1)
        frmaci211.nudsgffa.Value = tempdec1
        Input(1, tempdec1)
        frmaci211.nudslag.Value = tempdec1
        Input(1, tempdec1)
        frmaci211.nudsgslag.Value = tempdec1
        Input(1, tempdec1)
        frmaci211.nudsilica.Value = tempdec1
        Input(1, tempdec1)
        frmaci211.nudsgsilica.Value = tempdec1
        Input(1, tempdec1)
        frmaci211.nuduffa.Value = tempdec1
        Input(1, tempdec1)
        frmaci211.nudsguffa.Value = tempdec1
        Input(1, tempdec1)
        frmaci211.nudsgcement.Value = tempdec1
        Input(1, tempdec1)
        frmaci211.nudsgcoarse.Value = tempdec1
        Input(1, tempdec1)
        frmaci211.nudfineness.Value = tempdec1
        Input(1, tempdec1)
        frmaci211.nudsgfine.Value = tempdec1
        Input(1, tempint1)
        frmaci211.trkair.Value = tempint1
        Input(1, tempint1)
        frmaci211.trkaggshape.Value = tempint1
        Input(1, tempint1)
        frmaci211.trkgrading.Value = tempint1
        Input(1, tempint1)
        frmaci211.trkmineral.Value = tempint1
        Input(1, tempint1)
        frmaci211.trkother.Value = tempint1

        For tempint1 = 1 To 6
            For tempint2 = 0 To 15
                Input(1, frmaci211.aggregatesieve(tempint1, tempint2))
            Next
        Next
        frmaci211.reloadsievecoarsedata()
        frmaci211.reloadsievefinedata()

    End Sub

    Sub openfrmprecastpanelaci211inputsversion2_0_3()

        Dim tempint1, tempint2 As Integer
        Dim tempstring As String
        Dim tempdec1 As Decimal
        Dim tempboolean As Boolean

        Input(1, tempdec1)
        frmprecastpanelaci211.nudspecifiedstrength.Value = tempdec1
        Input(1, tempstring)
        frmprecastpanelaci211.cbonumberstddevtests.Text = tempstring
        Input(1, tempdec1)
        frmprecastpanelaci211.nudair.Value = tempdec1
        Input(1, tempdec1)
        frmprecastpanelaci211.nudslump.Value = tempdec1
        Input(1, tempdec1)
        frmprecastpanelaci211.nudstandarddeviation.Value = tempdec1

        Input(1, tempint1)
        frmprecastpanelaci211.assigndefaultgradation(tempint1)

        Input(1, tempboolean)
        frmprecastpanelaci211.radnegligible.Checked = tempboolean
        Input(1, tempboolean)
        frmprecastpanelaci211.chkdeicing.Checked = tempboolean
        Input(1, tempboolean)
        frmprecastpanelaci211.chkfreezingthawing.Checked = tempboolean
        Input(1, tempboolean)
        frmprecastpanelaci211.chklowpermeability.Checked = tempboolean
        Input(1, tempdec1)
        frmprecastpanelaci211.nudcfa.Value = tempdec1
        Input(1, tempdec1)
        frmprecastpanelaci211.nudsgcfa.Value = tempdec1
        Input(1, tempdec1)
        frmprecastpanelaci211.nudffa.Value = tempdec1
        Input(1, tempdec1)
        frmprecastpanelaci211.nudsgffa.Value = tempdec1
        Input(1, tempdec1)
        frmprecastpanelaci211.nudslag.Value = tempdec1
        Input(1, tempdec1)
        frmprecastpanelaci211.nudsgslag.Value = tempdec1
        Input(1, tempdec1)
        frmprecastpanelaci211.nudsilica.Value = tempdec1
        Input(1, tempdec1)
        frmprecastpanelaci211.nudsgsilica.Value = tempdec1
        Input(1, tempdec1)
        frmprecastpanelaci211.nuduffa.Value = tempdec1
        Input(1, tempdec1)
        frmprecastpanelaci211.nudsguffa.Value = tempdec1
        Input(1, tempdec1)
        frmprecastpanelaci211.nudsgcement.Value = tempdec1
        Input(1, tempdec1)
        frmprecastpanelaci211.nudsgcoarse.Value = tempdec1
        Input(1, tempdec1)
        frmprecastpanelaci211.nudfineness.Value = tempdec1
        Input(1, tempdec1)
        frmprecastpanelaci211.nudsgfine.Value = tempdec1
        Input(1, tempint1)
        frmprecastpanelaci211.trkair.Value = tempint1
        Input(1, tempint1)
        frmprecastpanelaci211.trkaggshape.Value = tempint1
        Input(1, tempint1)
        frmprecastpanelaci211.trkgrading.Value = tempint1
        Input(1, tempint1)
        frmprecastpanelaci211.trkmineral.Value = tempint1
        Input(1, tempint1)
        frmprecastpanelaci211.trkother.Value = tempint1

        For tempint1 = 1 To 6
            For tempint2 = 0 To 15
                Input(1, frmprecastpanelaci211.aggregatesieve(tempint1, tempint2))
            Next
        Next
        frmprecastpanelaci211.reloadsievecoarsedata()
        frmprecastpanelaci211.reloadsievefinedata()

    End Sub

    Sub openmaterialpropertiesinputsversion2_0_3()

        Dim tempdec1 As Decimal
        Dim tempstring As String
        Dim tempboolean As Boolean

        Input(1, tempstring)
        frmmaterialinputs.cbocementtype.Text = tempstring
        Input(1, tempboolean)
        frmmaterialinputs.cbomanualcement.Checked = tempboolean
        Input(1, tempboolean)
        frmmaterialinputs.cbomanualhydration.Checked = tempboolean
        Input(1, frmmaterialinputs.C3S)
        Input(1, frmmaterialinputs.C2S)
        Input(1, frmmaterialinputs.C3A)
        Input(1, frmmaterialinputs.C4AF)
        Input(1, frmmaterialinputs.freeCaO)
        Input(1, frmmaterialinputs.SO3)
        Input(1, frmmaterialinputs.MgO)
        Input(1, frmmaterialinputs.blaine)
        Input(1, frmmaterialinputs.Na2O)
        Input(1, frmmaterialinputs.K2O)
        Input(1, frmmaterialinputs.alite)
        Input(1, frmmaterialinputs.belite)
        Input(1, frmmaterialinputs.aluminate)
        Input(1, frmmaterialinputs.ferrite)
        Input(1, frmmaterialinputs.gypsum)
        Input(1, frmmaterialinputs.bassanite)
        Input(1, frmmaterialinputs.anhydrite)
        Input(1, frmmaterialinputs.periclase)
        Input(1, frmmaterialinputs.arcanite)
        Input(1, frmmaterialinputs.calcite)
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
        Input(1, tempstring)
        frmmaterialinputs.cbocoarseaggtype.Text = tempstring
        Input(1, tempstring)
        frmmaterialinputs.cbosecondcoarseagg.Text = tempstring
        Input(1, tempstring)
        frmmaterialinputs.cbothirdcoarseagg.Text = tempstring
        Input(1, tempstring)
        frmmaterialinputs.cbofineaggtype.Text = tempstring
        Input(1, tempstring)
        frmmaterialinputs.cbosecondfineagg.Text = tempstring
        Input(1, tempstring)
        frmmaterialinputs.cbonumcoarseagg.Text = tempstring
        Input(1, tempstring)
        frmmaterialinputs.cbonumfineagg.Text = tempstring
        Input(1, tempdec1)
        frmmaterialinputs.nudfirstcoarsepercent.Value = tempdec1
        Input(1, tempdec1)
        frmmaterialinputs.nudsecondcoarsepercent.Value = tempdec1
        Input(1, tempdec1)
        frmmaterialinputs.nudthirdcoarsepercent.Value = tempdec1
        Input(1, tempdec1)
        frmmaterialinputs.nudfirstfinepercent.Value = tempdec1
        Input(1, tempdec1)
        frmmaterialinputs.nudsecondfinepercent.Value = tempdec1
        Input(1, tempboolean)
        frmmaterialinputs.chkmanualCTE.Checked = tempboolean
        Input(1, tempdec1)
        frmmaterialinputs.nudCTE.Value = tempdec1
        Input(1, tempdec1)
        frmmaterialinputs.nudconcretek.Value = tempdec1
        Input(1, tempdec1)
        frmmaterialinputs.nudaggregateCp.Value = tempdec1

    End Sub

    Sub openmechanicalpropertiesversion2_0_3()

        Dim tempboolean As Boolean
        Dim tempdec1 As Decimal

        Input(1, tempboolean)
        If tempboolean = True Then
            frmmechanicalproperties.radnursesaul.Checked = True
            frmmechanicalproperties.equivageQ = frmGeneral.deffrmmechanicalpropertiesQ
            frmmechanicalproperties.equivageTr = frmGeneral.deffrmmechanicalpropertiesTr
        Else
            frmmechanicalproperties.radequivalentage.Checked = True
            Input(1, frmmechanicalproperties.equivageQ)
            Input(1, frmmechanicalproperties.equivageTr)
        End If
        Input(1, frmmechanicalproperties.a)
        Input(1, frmmechanicalproperties.b)
        Input(1, tempboolean)
        frmmechanicalproperties.chkcalculatethermalstresses.Checked = tempboolean
        Input(1, tempboolean)
        frmmechanicalproperties.chkmanualEmod.Checked = tempboolean
        Input(1, tempboolean)
        frmmechanicalproperties.chkmanualsplittingtensile.Checked = tempboolean
        Input(1, tempboolean)
        frmmechanicalproperties.chkmanualLLM.Checked = tempboolean
        If frmGeneral.unittype = 1 Then
            frmmechanicalproperties.nudfult.Maximum = 15000
            Input(1, tempdec1)
            frmmechanicalproperties.nudfult.Value = tempdec1
        Else
            Input(1, tempdec1)
            frmmechanicalproperties.nudfult.Value = tempdec1
            frmmechanicalproperties.nudfult.Maximum = 103.42117238241D
        End If

        Input(1, tempdec1)
        frmmechanicalproperties.nudtaus.Value = tempdec1
        Input(1, tempdec1)
        frmmechanicalproperties.nudbetas.Value = tempdec1
        Input(1, tempdec1)
        frmmechanicalproperties.nudEmodcoeff.Value = tempdec1
        Input(1, tempdec1)
        frmmechanicalproperties.nudEmodexp.Value = tempdec1
        Input(1, tempdec1)
        frmmechanicalproperties.nudftcoeff.Value = tempdec1
        Input(1, tempdec1)
        frmmechanicalproperties.nudftexp.Value = tempdec1
        Input(1, tempdec1)
        frmmechanicalproperties.nuddeltat0.Value = tempdec1
        Input(1, tempdec1)
        frmmechanicalproperties.nuddeltat1.Value = tempdec1
        Input(1, tempdec1)
        frmmechanicalproperties.nuda1min.Value = tempdec1
        Input(1, tempdec1)
        frmmechanicalproperties.nuda1max.Value = tempdec1
        Input(1, tempdec1)
        frmmechanicalproperties.nudta1.Value = tempdec1
        Input(1, tempdec1)
        frmmechanicalproperties.nudna1.Value = tempdec1
        Input(1, tempdec1)
        frmmechanicalproperties.nuda2min.Value = tempdec1
        Input(1, tempdec1)
        frmmechanicalproperties.nuda2max.Value = tempdec1
        Input(1, tempdec1)
        frmmechanicalproperties.nudta2.Value = tempdec1
        Input(1, tempdec1)
        frmmechanicalproperties.nudna2.Value = tempdec1
        Input(1, tempdec1)
        frmmechanicalproperties.nudtempadjfactor.Value = tempdec1

    End Sub

End Class
