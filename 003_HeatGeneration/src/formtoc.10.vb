' Restores a saved project by reading values in sequence from the already-open file number 1 with
' Input, placing each into a control or field on the precast-panel mix, material, mechanical,
' construction and temperature forms. Each method reads a fixed run of fields in a fixed order, so
' the order of Input calls must match how the file was written. The methods must also run in the
' order their sections appear in the file; one extra or missing read shifts every later value.
' Input takes its target ByRef, so VB copies each value back into the property, and control
' setters and their range checks run as values arrive. The construction and temperature readers
' share the placement temperature through tempplacementtemp.
Partial Public Class formtoc
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads the mix-design section, including the trackbar settings and the full sieve table, in
    ''' the order it was written.
    ''' </summary>
    Sub openfrmprecastpanelaci211inputsversion2_0_2()
        Dim i As Integer
        Dim j As Integer
        Dim tempdouble As Double
        Dim classification As Integer
        Dim negligible As Boolean

        Input(1, frmprecastpanelaci211.nudspecifiedstrength.Value)
        ' The stored count of standard-deviation tests is not applied; the combo box takes the
        ' frmGeneral default instead. The matching field is read into tempdouble next and
        ' discarded so later reads stay in step.
        frmprecastpanelaci211.cbonumberstddevtests.Text = frmGeneral.deffrmprecastpanelaci211cbonumberstddevtests
        Input(1, tempdouble)
        Input(1, frmprecastpanelaci211.nudair.Value)
        Input(1, frmprecastpanelaci211.nudslump.Value)
        Input(1, frmprecastpanelaci211.nudstandarddeviation.Value)
        ' The classification is passed straight to assigndefaultgradation, which runs before the
        ' saved sieve table below is loaded.
        Input(1, classification)
        frmprecastpanelaci211.assigndefaultgradation(classification)
        Input(1, frmprecastpanelaci211.radnegligible.Checked)
        Input(1, frmprecastpanelaci211.chkdeicing.Checked)
        Input(1, frmprecastpanelaci211.chkfreezingthawing.Checked)
        Input(1, frmprecastpanelaci211.chklowpermeability.Checked)
        ' negligible is read and then not used; this read only advances past that field.
        Input(1, negligible)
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

        'open coarse data and fine data
        For i = 1 To 6
            ' Fills aggregatesieve row by row, 6 rows of 16 values (columns 0 to 15), 96 fields in
            ' all, with j varying fastest to match the written layout.
            For j = 0 To 15
                Input(1, frmprecastpanelaci211.aggregatesieve(i, j))
            Next
        Next
        ' The coarse and fine grids are rebuilt from aggregatesieve only after the whole table has
        ' been read.
        frmprecastpanelaci211.reloadsievecoarsedata()
        frmprecastpanelaci211.reloadsievefinedata()

    End Sub


    ''' <summary>
    ''' Reads the cement, hydration and aggregate section. The oxide and phase values go into
    ''' fields, and selections go into combo text.
    ''' </summary>
    Sub openmaterialpropertiesinputsversion2_0_2()
        'material properties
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

        ' Each hydration parameter is copied into its temp variable right after being read, so a
        ' second copy of the loaded value exists apart from the form field.
        tempactenergy = frmmaterialinputs.actenergy
        Input(1, frmmaterialinputs.tau)
        temptau = frmmaterialinputs.tau
        Input(1, frmmaterialinputs.beta)
        tempbeta = frmmaterialinputs.beta
        Input(1, frmmaterialinputs.alpha)
        tempalpha = frmmaterialinputs.alpha
        Input(1, frmmaterialinputs.hu)
        temphu = frmmaterialinputs.hu

        ' Aggregate type selections are restored as combo text before their percentages and the
        ' thermal values that follow.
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
        Input(1, frmmaterialinputs.nudCTE.Value)
        Input(1, frmmaterialinputs.nudconcretek.Value)
        Input(1, frmmaterialinputs.nudaggregateCp.Value)
    End Sub

    ''' <summary>
    ''' The stored flag decides whether the Q and Tr fields are present in the file.
    ''' </summary>
    Sub openmechanicalpropertiesversion2_0_2()
        Dim newtrack As Boolean
        'mechanical properties
        Input(1, newtrack)
        ' When newtrack is True, the file holds no Q or Tr: Nurse-Saul is selected and both take
        ' frmGeneral defaults. When False, equivalent age is selected and the next two fields are
        ' read as Q and Tr. The two branches therefore consume different numbers of fields.
        If newtrack Then
            frmmechanicalproperties.radnursesaul.Checked = True
            frmmechanicalproperties.equivageQ = frmGeneral.deffrmmechanicalpropertiesQ
            frmmechanicalproperties.equivageTr = frmGeneral.deffrmmechanicalpropertiesTr
        Else
            frmmechanicalproperties.radequivalentage.Checked = True
            Input(1, frmmechanicalproperties.equivageQ)
            Input(1, frmmechanicalproperties.equivageTr)
        End If
        ' a and b follow on both branches, so they are read at the same position relative to the
        ' flag's outcome.
        Input(1, frmmechanicalproperties.a)
        Input(1, frmmechanicalproperties.b)
        Input(1, frmmechanicalproperties.chkcalculatethermalstresses.Checked)
        Input(1, frmmechanicalproperties.chkmanualEmod.Checked)
        Input(1, frmmechanicalproperties.chkmanualsplittingtensile.Checked)
        Input(1, frmmechanicalproperties.chkmanualLLM.Checked)
        ' NumericUpDown rejects a Value outside Minimum..Maximum. For English units the maximum is
        ' raised to 15000 before the read so a large stored value fits. For SI, the value is read
        ' under whatever maximum is already set, and the SI limit is applied afterward.
        If frmGeneral.unittype = unittypeenum.English Then
            frmmechanicalproperties.nudfult.Maximum = 15000
            Input(1, frmmechanicalproperties.nudfult.Value)
        Else
            Input(1, frmmechanicalproperties.nudfult.Value)
            frmmechanicalproperties.nudfult.Maximum = 103.42117238241D
        End If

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

    ''' <summary>
    ''' Reads the formwork, curing and placement section.
    ''' </summary>
    Sub openconstructioninputsversion2_0_2()
        'open constructionss
        Input(1, frmconstructioninputs.cboformcolor.Text)
        Input(1, frmconstructioninputs.cboformtype.Text)
        Input(1, frmconstructioninputs.removalage)
        ' Limits go on both R-value boxes before any value is assigned, so the converted value
        ' below is checked against these bounds and not earlier ones.
        frmconstructioninputs.nudrvalue.Maximum = 11.348931798D
        frmconstructioninputs.nudrvalue.Minimum = 0.0440570098489898D

        frmconstructioninputs.nudformRvalue.Maximum = 11.348931798D
        frmconstructioninputs.nudformRvalue.Minimum = 0.0440570098489898D

        Dim rvalue As Double
        ' One stored R-value feeds both boxes. In SI it is used as is; otherwise it is divided by
        ' 12, so a stored 24.0 shows as 2.0 in both boxes.
        Input(1, rvalue)
        If frmGeneral.unittype = unittypeenum.SI Then
            frmconstructioninputs.nudrvalue.Value = rvalue
            frmconstructioninputs.nudformRvalue.Value = rvalue
        Else
            frmconstructioninputs.nudrvalue.Value = rvalue / 12.0
            frmconstructioninputs.nudformRvalue.Value = rvalue / 12.0
        End If

        ' The three placement-temperature options are read in turn, and each Checked value is
        ' assigned as it arrives.
        Input(1, frmconstructioninputs.radconstituenttemperatures.Checked)
        Input(1, frmconstructioninputs.radambienttemperature.Checked)
        Input(1, frmconstructioninputs.radmanualplacement.Checked)
        ' The placement temperature is copied to tempplacementtemp so opentempinputsversion2_0_2
        ' can put it back at the end of its own reads.
        Input(1, frmconstructioninputs.placementtemp)
        tempplacementtemp = frmconstructioninputs.placementtemp
        Input(1, frmconstructioninputs.extwatertemp)
        Input(1, frmconstructioninputs.extsoiltemp)
        Input(1, frmconstructioninputs.chkblackplastic.Checked)
        Input(1, frmconstructioninputs.chkclearplastic.Checked)
        Input(1, frmconstructioninputs.chkcure.Checked)
        Input(1, frmconstructioninputs.chkwetblanket.Checked)
        Input(1, frmconstructioninputs.delay)
        Input(1, frmconstructioninputs.cbosubbase.Text)
        Input(1, frmconstructioninputs.blanketcuretime)
        Input(1, frmconstructioninputs.chkfootblackplastic.Checked)
        Input(1, frmconstructioninputs.chkfootclear.Checked)
        Input(1, frmconstructioninputs.cbocapbottom.Text)
        Input(1, frmconstructioninputs.chkdepthformliner.Checked)
        Input(1, frmconstructioninputs.chkwidthformliner.Checked)
        Input(1, frmconstructioninputs.formbottomthick)
        Input(1, frmconstructioninputs.chkfootingsidesshaded.Checked)
        Input(1, frmconstructioninputs.cbopavementcure.Text)
        ' These NumericUpDown values pass through the controls' own range checks as they are
        ' assigned.
        Input(1, frmconstructioninputs.nudapplicationrate.Value)
        Input(1, frmconstructioninputs.nudtimedelay.Value)
        Input(1, frmconstructioninputs.nudcureremoval.Value)
        Input(1, frmconstructioninputs.cbocuremethodcolor.Text)
        Input(1, frmconstructioninputs.chkwhitebridgeplastic.Checked)
        Input(1, frmconstructioninputs.chkblackbridgeplastic.Checked)
        Input(1, frmconstructioninputs.nudbridgeblankettime.Value)
        Input(1, frmconstructioninputs.nudblanketremovalage.Value)
        Input(1, frmconstructioninputs.nudconcremovalage.Value)
        Input(1, frmconstructioninputs.cboprecastsubbase.Text)
        Input(1, frmconstructioninputs.cboprecastsubbase.Text)
        Input(1, frmconstructioninputs.chkprecastwhiteplastic.Checked)
        Input(1, frmconstructioninputs.chkprecastblackplastic.Checked)
        Input(1, frmconstructioninputs.chkprecastblanket.Checked)
        Input(1, frmconstructioninputs.chkcureonsides.Checked)
        Input(1, frmconstructioninputs.nudprecastcuretime.Value)
    End Sub

    ''' <summary>
    ''' Reads the constituent temperatures, moisture and absorption values into fields on
    ''' frmtempinputs.
    ''' </summary>
    Sub opentempinputsversion2_0_2()
        Input(1, frmtempinputs.cementtemp)
        Input(1, frmtempinputs.watertemp)
        Input(1, frmtempinputs.iceamount)
        Input(1, frmtempinputs.coarsetemp)
        Input(1, frmtempinputs.finetemp)
        Input(1, frmtempinputs.coarsepercentmoist)
        Input(1, frmtempinputs.finepercentmoist)
        Input(1, frmtempinputs.coarseabsorption)
        Input(1, frmtempinputs.fineabsorption)
        ' Restores the placement temperature captured in openconstructioninputsversion2_0_2. This
        ' relies on that method having run earlier in the same load; otherwise tempplacementtemp
        ' holds whatever it last held.
        frmconstructioninputs.placementtemp = tempplacementtemp
    End Sub

End Class
