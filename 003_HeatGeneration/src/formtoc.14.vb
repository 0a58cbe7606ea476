' Restores saved project inputs into the program's input forms by reading values in order from
' open file number 1 with Input, each routine mainly filling one form. Input assigns to a ByRef
' argument, and VB copies that back into a passed property, so each call sets a control or form
' field directly. The calls must take fields in exactly the order the file holds them; one read
' too many or too few shifts every later value. Numeric limits on several controls are widened
' before a read and narrowed after it, depending on frmGeneral.unittype. Some read values are also
' kept in shared temp fields, so opentempinputsversion2_0_6 relies on
' openconstructioninputsversion2_0_6 having run first.
Partial Public Class formtoc
    Inherits System.Windows.Forms.Form

#Region "Calculations Open"

    Public Sub openfrmprecastpanelaci211inputsversion2_0_6()
        Dim rowcount As Integer
        Dim columncount As Integer
        Dim defaultgradation As Integer
        Input(1, frmprecastpanelaci211.nudspecifiedstrength.Value)
        ' The number of tests is restored through the combo's Text, so it matches by displayed
        ' text rather than by item index.
        Input(1, frmprecastpanelaci211.cbonumberstddevtests.Text)
        Input(1, frmprecastpanelaci211.nudair.Value)
        Input(1, frmprecastpanelaci211.nudslump.Value)
        Input(1, frmprecastpanelaci211.nudstandarddeviation.Value)
        ' The gradation choice goes into a local, not a control, so assigndefaultgradation can
        ' apply it to the form itself.
        Input(1, defaultgradation)
        frmprecastpanelaci211.assigndefaultgradation(defaultgradation)
        Input(1, frmprecastpanelaci211.radnegligible.Checked)
        Input(1, frmprecastpanelaci211.chkdeicing.Checked)
        Input(1, frmprecastpanelaci211.chkfreezingthawing.Checked)
        Input(1, frmprecastpanelaci211.chklowpermeability.Checked)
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
        ' Fills rows 1 to 6 and columns 0 to 15 of aggregatesieve, row by row, which is 96 fields;
        ' row 0 is neither read nor changed.
        For rowcount = 1 To 6
            For columncount = 0 To 15
                Input(1, frmprecastpanelaci211.aggregatesieve(rowcount, columncount))
            Next
        Next
        ' The coarse and fine sieve displays are rebuilt only after all 96 cells are loaded, so
        ' they see the complete table.
        frmprecastpanelaci211.reloadsievecoarsedata()
        frmprecastpanelaci211.reloadsievefinedata()
    End Sub

    Public Sub openmaterialpropertiesinputsversion2_0_6()
        Dim minimum As Double
        Dim maximum As Double
        Input(1, frmmaterialinputs.cbocementtype.Text)
        Input(1, frmmaterialinputs.cbomanualcement.Checked)
        Input(1, frmmaterialinputs.cbomanualhydration.Checked)
        'Manual cement compounds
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
        'manual hydration parameters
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
        ' Each hydration kinetics parameter is copied into a shared temp field right after it is
        ' read, keeping the loaded value apart from later edits on the form.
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
        ' These two values serve as multipliers for the control limits set below, not as limits
        ' themselves.
        minimum = 0.5781759824
        maximum = 0.0002388458966
        ' NumericUpDown throws if Value is set outside Minimum and Maximum, so any limit that
        ' could reject a stored value is adjusted before the CTE, conductivity and Cp reads below.
        If frmGeneral.unittype = 1 Then
            minimum = 0.5781759824
            maximum = 0.0002388458966
            frmmaterialinputs.nudCTE.Maximum = 15
            frmmaterialinputs.nudCTE.Minimum = 1
            ' With unittype 1, the Cp minimum becomes 400 × 0.0002388458966 ≈ 0.0955 and the
            ' conductivity minimum 0.001 × 0.5781759824 ≈ 0.000578, low enough that stored values
            ' in those units are accepted.
            frmmaterialinputs.nudaggregateCp.Minimum = CDec(400 * maximum)
            frmmaterialinputs.nudconcretek.Minimum = CDec(0.001 * minimum)
        Else
            minimum = 1.729577206
            maximum = 4186.8
            ' The CTE maximum is raised before reading: 15 per °F is 27 per °C.
            frmmaterialinputs.nudCTE.Maximum = 27
            ' Cp and conductivity maxima are raised to 1300 and 5 before reading, so stored values
            ' up to those can be assigned without an exception.
            frmmaterialinputs.nudaggregateCp.Maximum = CDec(1300)
            frmmaterialinputs.nudconcretek.Maximum = 5
        End If
        Input(1, frmmaterialinputs.nudCTE.Value)
        Input(1, frmmaterialinputs.nudconcretek.Value)
        Input(1, frmmaterialinputs.nudaggregateCp.Value)
        ' For unittype 0, the minima are set only after the values are in; raising Minimum above
        ' the current Value moves Value up to it, so a smaller value from the file is clamped
        ' rather than rejected.
        If frmGeneral.unittype = 0 Then
            ' The CTE minimum is raised only after reading: 1 per °F is 1.8 per °C.
            frmmaterialinputs.nudCTE.Minimum = 1.8D
            frmmaterialinputs.nudaggregateCp.Minimum = 400
            frmmaterialinputs.nudconcretek.Minimum = 0.001D
        Else
            ' After reading, the maxima shrink to 1300 × 0.0002388458966 ≈ 0.3105 for Cp and 5 ×
            ' 0.5781759824 ≈ 2.891 for conductivity, and a larger value just read drops to the new
            ' Maximum.
            frmmaterialinputs.nudaggregateCp.Maximum = CDec(1300 * maximum)
            frmmaterialinputs.nudconcretek.Maximum = CDec(5 * minimum)
        End If
    End Sub

    Public Sub openmechanicalpropertiesversion2_0_6()
        Dim dummyequivalentage As Boolean
        ' This flag decides the file layout. True selects the Nurse-Saul option and takes Q and Tr
        ' from frmGeneral defaults without reading them, so the file holds two fewer fields. False
        ' selects equivalent age and reads both values.
        Input(1, dummyequivalentage)
        If dummyequivalentage = True Then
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
        ' For unittype 1, the ultimate strength maximum is raised to 15000 before the read so a
        ' large stored value fits. Otherwise the value is read under the current limit, and the
        ' maximum is then lowered, which clamps a larger value to 103.42117238241.
        If frmGeneral.unittype = 1 Then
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

    Public Sub openconstructioninputsversion2_0_6()
        Dim dummythickness As Double
        Input(1, frmconstructioninputs.cboformcolor.Text)
        Input(1, frmconstructioninputs.cboformtype.Text)
        Input(1, frmconstructioninputs.removalage)
        ' Both R-value controls get their limits before any Value is assigned, since an
        ' out-of-range assignment would throw.
        frmconstructioninputs.nudrvalue.Maximum = 11.348931798D
        frmconstructioninputs.nudrvalue.Minimum = 0.0440570098489898D
        frmconstructioninputs.nudformRvalue.Maximum = 11.348931798D
        frmconstructioninputs.nudformRvalue.Minimum = 0.0440570098489898D
        ' One stored number feeds both R-value controls. For unittype 0 it is used as is; for
        ' other unit types it is divided by 12, so 24 becomes 2. The result must fall inside the
        ' limits just set.
        Input(1, dummythickness)
        If frmGeneral.unittype = 0 Then
            frmconstructioninputs.nudrvalue.Value = CDec(dummythickness)
            frmconstructioninputs.nudformRvalue.Value = CDec(dummythickness)
        Else
            frmconstructioninputs.nudrvalue.Value = CDec(dummythickness / 12)
            frmconstructioninputs.nudformRvalue.Value = CDec(dummythickness / 12)
        End If
        Input(1, frmconstructioninputs.radconstituenttemperatures.Checked)
        Input(1, frmconstructioninputs.radambienttemperature.Checked)
        Input(1, frmconstructioninputs.radmanualplacement.Checked)
        Input(1, frmconstructioninputs.placementtemp)
        ' The placement temperature is kept in a shared field so opentempinputsversion2_0_6 can
        ' put it back after its own reads.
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

    Public Sub opentempinputsversion2_0_6()
        ' Reads the constituent temperatures, ice amount, and aggregate moisture and absorption
        ' values straight into frmtempinputs fields, in file order.
        Input(1, frmtempinputs.cementtemp)
        Input(1, frmtempinputs.watertemp)
        Input(1, frmtempinputs.iceamount)
        Input(1, frmtempinputs.coarsetemp)
        Input(1, frmtempinputs.finetemp)
        Input(1, frmtempinputs.coarsepercentmoist)
        Input(1, frmtempinputs.finepercentmoist)
        Input(1, frmtempinputs.coarseabsorption)
        Input(1, frmtempinputs.fineabsorption)
        ' Restores the placement temperature saved by the construction routine, overwriting
        ' anything that changed frmconstructioninputs.placementtemp in between; if that routine
        ' has not run, tempplacementtemp holds whatever it held before.
        frmconstructioninputs.placementtemp = tempplacementtemp
    End Sub

#End Region

End Class
