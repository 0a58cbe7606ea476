' Restores saved project inputs from file number 1, which must already be open for sequential
' input, by reading one field after another with Input directly into form controls, form fields
' and local variables. When a property is passed ByRef, VB copies the value back into it after the
' read, so the control receives the loaded value. Each method reads one screen's section and
' carries on from wherever the previous read left the file position, so the statement order is the
' file layout and must change only together with the code that writes it. Where a stored value
' could fall outside a control's range, the bounds are adjusted before or after the read,
' depending on the unit system.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Partial Public Class formtoc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the mix-design section for frmaci211: strength and exposure values, then a gradation
    ''' index, then admixture amounts with their specific gravities, slider positions, a flag and a
    ''' sieve table.
    ''' </summary>
    Public Sub openfrmaci211inputsversion2_2_0()
        Dim otheri, otherj, temp As Integer
        Input(1, frmaci211.nudspecifiedstrength.Value)
        Input(1, frmaci211.cbonumberstddevtests.Text)
        Input(1, frmaci211.nudair.Value)
        Input(1, frmaci211.nudslump.Value)
        Input(1, frmaci211.nudstandarddeviation.Value)
        Input(1, temp)
        ' The gradation index is not stored as it is; it is passed to assigndefaultgradation at
        ' once, before the file position moves on to the exposure check boxes.
        frmaci211.assigndefaultgradation(temp)
        Input(1, frmaci211.radnegligible.Checked)
        Input(1, frmaci211.chkdeicing.Checked)
        Input(1, frmaci211.chkfreezingthawing.Checked)
        Input(1, frmaci211.chklowpermeability.Checked)
        'change made for versionnumber 2.1
        Input(1, frmaci211.nudcfa.Value)
        Input(1, frmaci211.nudsgcfa.Value)
        Input(1, frmaci211.nudffa.Value)
        Input(1, frmaci211.nudsgffa.Value)
        Input(1, frmaci211.nudslag.Value)
        Input(1, frmaci211.nudsgslag.Value)
        Input(1, frmaci211.nudsilica.Value)
        Input(1, frmaci211.nudsgsilica.Value)
        Input(1, frmaci211.nuduffa.Value)
        Input(1, frmaci211.nudsguffa.Value)
        Input(1, frmaci211.nudsgcement.Value)
        Input(1, frmaci211.nudsgcoarse.Value)
        Input(1, frmaci211.nudfineness.Value)
        Input(1, frmaci211.nudsgfine.Value)
        Input(1, frmaci211.trkair.Value)
        Input(1, frmaci211.trkaggshape.Value)
        Input(1, frmaci211.trkgrading.Value)
        Input(1, frmaci211.trkmineral.Value)
        Input(1, frmaci211.trkother.Value)
        Input(1, frmaci211.chkfixwtocm.Checked)

        ' Rows 1 to 6 and columns 0 to 15 give 96 values, read row by row; row 0 of the array is
        ' never read here.
        For otheri = 1 To 6 Step 1
            For otherj = 0 To 15 Step 1
                Input(1, frmaci211.aggregatesieve(otheri, otherj))
            Next otherj
        Next otheri

        ' These calls come only after all 96 sieve values are in place, so anything they take from
        ' aggregatesieve sees the loaded table.
        frmaci211.reloadsievecoarsedata()
        frmaci211.reloadsievefinedata()
    End Sub
    ''' <summary>
    ''' Reads exactly the same field sequence as the previous method, but into
    ''' frmprecastpanelaci211; the two must stay identical field for field, because any difference
    ''' would misalign every read that follows.
    ''' </summary>
    Public Sub openfrmprecastpanelaci211inputsversion2_2_0()
        Dim otheri, otherj, temp As Integer
        Input(1, frmprecastpanelaci211.nudspecifiedstrength.Value)
        Input(1, frmprecastpanelaci211.cbonumberstddevtests.Text)
        Input(1, frmprecastpanelaci211.nudair.Value)
        Input(1, frmprecastpanelaci211.nudslump.Value)
        Input(1, frmprecastpanelaci211.nudstandarddeviation.Value)
        Input(1, temp)
        frmprecastpanelaci211.assigndefaultgradation(temp)
        Input(1, frmprecastpanelaci211.radnegligible.Checked)
        Input(1, frmprecastpanelaci211.chkdeicing.Checked)
        Input(1, frmprecastpanelaci211.chkfreezingthawing.Checked)
        Input(1, frmprecastpanelaci211.chklowpermeability.Checked)
        'change made for versionnumber 2.1
        Input(1, frmprecastpanelaci211.nudcfa.Value)
        Input(1, frmprecastpanelaci211.nudsgcfa.Value)
        Input(1, frmprecastpanelaci211.nudffa.Value)
        Input(1, frmprecastpanelaci211.nudsgffa.Value)
        Input(1, frmprecastpanelaci211.nudslag.Value)
        Input(1, frmprecastpanelaci211.nudsgslag.Value)
        Input(1, frmprecastpanelaci211.nudsilica.Value)
        Input(1, frmprecastpanelaci211.nudsgsilica.Value)
        Input(1, frmprecastpanelaci211.nuduffa.Value)
        Input(1, frmprecastpanelaci211.nudsguffa.Value)
        Input(1, frmprecastpanelaci211.nudsgcement.Value)
        Input(1, frmprecastpanelaci211.nudsgcoarse.Value)
        Input(1, frmprecastpanelaci211.nudfineness.Value)
        Input(1, frmprecastpanelaci211.nudsgfine.Value)
        Input(1, frmprecastpanelaci211.trkair.Value)
        Input(1, frmprecastpanelaci211.trkaggshape.Value)
        Input(1, frmprecastpanelaci211.trkgrading.Value)
        Input(1, frmprecastpanelaci211.trkmineral.Value)
        Input(1, frmprecastpanelaci211.trkother.Value)
        Input(1, frmprecastpanelaci211.chkfixwtocm.Checked)

        For otheri = 1 To 6 Step 1
            For otherj = 0 To 15 Step 1
                Input(1, frmprecastpanelaci211.aggregatesieve(otheri, otherj))
            Next otherj
        Next otheri
        frmprecastpanelaci211.reloadsievecoarsedata()
        frmprecastpanelaci211.reloadsievefinedata()
    End Sub

    ''' <summary>
    ''' Reads the materials section: cement type and composition, hydration parameters, aggregate
    ''' choices and percentages, then thermal properties whose control ranges depend on
    ''' frmGeneral.unittype.
    ''' </summary>
    Public Sub openmaterialpropertiesinputsversion2_2_0()
        Dim conductivityconversion, specificheatconversion As Double
        Input(1, frmmaterialinputs.cbocementtype.Text)
        Input(1, frmmaterialinputs.nudCO2.Value)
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
        ' Each of the five hydration parameters is copied into its matching temp field right after
        ' it is read, so those fields start out holding the loaded values.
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
        Input(1, frmmaterialinputs.cbosecondcoarseagg.Text)
        Input(1, frmmaterialinputs.cbothirdcoarseagg.Text)
        Input(1, frmmaterialinputs.cbofineaggtype.Text)
        Input(1, frmmaterialinputs.cbosecondfineagg.Text)
        Input(1, frmmaterialinputs.cbonumcoarseagg.Text)
        Input(1, frmmaterialinputs.cbonumfineagg.Text)
        Input(1, frmmaterialinputs.nudfirstcoarsepercent.Value)
        Input(1, frmmaterialinputs.nudsecondcoarsepercent.Value)
        Input(1, frmmaterialinputs.nudthirdcoarsepercent.Value)

        Input(1, frmmaterialinputs.nudfirstfinepercent.Value)
        Input(1, frmmaterialinputs.nudsecondfinepercent.Value)
        Input(1, frmmaterialinputs.chkmanualCTE.Checked)
        'change the min. max. values for thermal expansion for versions 2.1 and higher
        conductivityconversion = 0.5781759824
        specificheatconversion = 0.0002388458966
        ' For unittype 1 the lower bounds are lowered before the reads: the Cp minimum becomes 400
        ' × 0.0002388458966 ≈ 0.0955 and the conductivity minimum becomes 0.001 × 0.5781759824 ≈
        ' 0.000578. This lets small values in this unit system be assigned without being rejected.
        If frmGeneral.unittype = 1 Then
            conductivityconversion = 0.5781759824
            specificheatconversion = 0.0002388458966
            frmmaterialinputs.nudCTE.Maximum = 15
            frmmaterialinputs.nudCTE.Minimum = 1
            'change the maximum possible input value to be in line with international values
            frmmaterialinputs.nudaggregateCp.Minimum = 400 * specificheatconversion
            frmmaterialinputs.nudconcretek.Minimum = 0.001 * conductivityconversion
        Else
            ' In this branch the upper bounds are raised before the reads instead (CTE 27, Cp
            ' 1300, conductivity 5), so the larger values of this unit system fit.
            conductivityconversion = 1.729577206
            specificheatconversion = 4186.8

            ' The English 15 per °F is 27 per °C, and the minimum 1 is 1.8 below.
            frmmaterialinputs.nudCTE.Maximum = 27
            'change the maximum possible input value to be in line with international values
            frmmaterialinputs.nudaggregateCp.Maximum = 1300
            frmmaterialinputs.nudconcretek.Maximum = 5
        End If

        ' Assigning a NumericUpDown Value outside its Minimum to Maximum range throws
        ' ArgumentOutOfRangeException, so these three reads must stay between the two bound
        ' adjustments.
        Input(1, frmmaterialinputs.nudCTE.Value)
        Input(1, frmmaterialinputs.nudconcretek.Value)
        Input(1, frmmaterialinputs.nudaggregateCp.Value)

        ' The remaining bounds are set only after the reads. For unittype 0 the minimums become
        ' 1.8, 400 and 0.001.
        If frmGeneral.unittype = 0 Then
            'change the min. max. values for thermal expansion for versions 2.1 and higher
            frmmaterialinputs.nudCTE.Minimum = 1.8D
            'change the maximum possible input value to be in line with international values
            frmmaterialinputs.nudaggregateCp.Minimum = 400
            frmmaterialinputs.nudconcretek.Minimum = 0.001

        Else

            'change the maximum possible input value to be in line with international values
            frmmaterialinputs.nudaggregateCp.Maximum = 1300 * specificheatconversion
            frmmaterialinputs.nudconcretek.Maximum = 5 * conductivityconversion

        End If
    End Sub

    ''' <summary>
    ''' Reads the mechanical-property section: the maturity method choice, model coefficients,
    ''' manual-override flags and strength and curve parameters.
    ''' </summary>
    Public Sub openmechanicalpropertiesversion2_2_0()
        Dim valueckbar As Boolean

        'nursesaul or equivalent age is to be used?
        Input(1, valueckbar)
        ' The file holds Q and Tr only when the flag is false. When it is true they come from the
        ' frmGeneral defaults and no fields are consumed, so this section is two fields shorter.
        If valueckbar Then
            'use Nurse-Saul approach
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
        Input(1, frmmechanicalproperties.chkcalculatethermalstresses.Checked)
        Input(1, frmmechanicalproperties.chkmanualEmod.Checked)
        Input(1, frmmechanicalproperties.chkmanualsplittingtensile.Checked)
        Input(1, frmmechanicalproperties.chkmanualLLM.Checked)
        ' For unittype 1 the maximum is raised to 15000 before the read so that a large stored
        ' value fits. Otherwise the value is read under the current maximum and the cap is lowered
        ' afterwards.
        If frmGeneral.unittype = 1 Then
            frmmechanicalproperties.nudfult.Maximum = 15000
            Input(1, frmmechanicalproperties.nudfult.Value)
        Else
            Input(1, frmmechanicalproperties.nudfult.Value)
            frmmechanicalproperties.nudfult.Maximum = 103.42117238241D
        End If
        ' The remaining fields are read in a fixed order with no range changes, so each stored
        ' value must already lie within its control's current bounds.
        Input(1, frmmechanicalproperties.nudtaus.Value)
        Input(1, frmmechanicalproperties.nudbetas.Value)
        Input(1, frmmechanicalproperties.nudEmodcoeff.Value)
        Input(1, frmmechanicalproperties.nudEmodexp.Value)
        Input(1, frmmechanicalproperties.nudftcoeff.Value)
        Input(1, frmmechanicalproperties.nudftexp.Value)
        Input(1, frmmechanicalproperties.nuddeltat0.Value)
        Input(1, frmmechanicalproperties.nuddeltat1.Value)
        Input(1, frmmechanicalproperties.nuda1min.Value)
        Input(1, frmmechanicalproperties.nuda1max.Value)
        Input(1, frmmechanicalproperties.nudta1.Value)
        Input(1, frmmechanicalproperties.nudna1.Value)
        Input(1, frmmechanicalproperties.nuda2min.Value)
        Input(1, frmmechanicalproperties.nuda2max.Value)
        Input(1, frmmechanicalproperties.nudta2.Value)
        Input(1, frmmechanicalproperties.nudna2.Value)
        Input(1, frmmechanicalproperties.nudtempadjfactor.Value)
    End Sub
End Class
