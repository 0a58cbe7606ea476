' Restores a saved project by reading values one at a time from file number 1 with INPUT and
' writing them straight into fields and controls of the other input forms. File number 1 must
' already be open, and each reader consumes its own section of it. The count, order and type of
' the INPUT calls must therefore match the file's layout exactly, and flags read early in a
' section decide whether later blocks are present. The 2_2_0 driver calls its section readers in a
' fixed order, then setdata, and enables the Save button the first time a file is opened.
' tempplacementtemp carries the placement temperature from the construction reader to the
' temperature reader, so those two must run in that order.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.OleDb
Imports System.Math


Partial Public Class formtoc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the mechanical-properties section. The first Boolean decides how many values follow:
    ''' True takes Q and Tr from frmGeneral's defaults without reading them, while False reads two
    ''' more values for Q and Tr before a and b.
    ''' </summary>
    Public Sub openmechanicalpropertiesversion2_1_3()
        Dim tempbool As Boolean

        ' The file stores this choice as a Boolean, with True meaning Nurse Saul, so this read
        ' must stay first in the section.
        INPUT(1, tempbool) 'The method by which equivalent age is calculated. 

        If tempbool = True Then
            'Nurse Saul was selected.

            frmmechanicalproperties.radnursesaul.Checked = True
            frmmechanicalproperties.equivageQ = frmGeneral.deffrmmechanicalpropertiesQ
            frmmechanicalproperties.equivageTr = frmGeneral.deffrmmechanicalpropertiesTr
        Else
            'Equivalent age was selected

            frmmechanicalproperties.radequivalentage.Checked = True
            INPUT(1, frmmechanicalproperties.equivageQ)
            INPUT(1, frmmechanicalproperties.equivageTr)
        End If

        ' a and b are read whichever method was chosen, so they occupy the file even when Nurse
        ' Saul is selected.
        INPUT(1, frmmechanicalproperties.a) 'The a used for equivalent age. This is of relevance if Equivalent Age was Chosen.
        INPUT(1, frmmechanicalproperties.b) 'The b used for equivalent age. This is of relevance if Equivalent Age was Chosen.
        INPUT(1, frmmechanicalproperties.chkcalculatethermalstresses.Checked)
        INPUT(1, frmmechanicalproperties.chkmanualEmod.Checked)
        INPUT(1, frmmechanicalproperties.chkmanualsplittingtensile.Checked)
        INPUT(1, frmmechanicalproperties.chkmanualLLM.Checked)

        ' NumericUpDown throws if Value is assigned outside its range. With unittype 1 the Maximum
        ' is raised before the read. Otherwise the value is read first and the smaller Maximum is
        ' applied afterward, which clamps any larger stored Value down to that Maximum.
        If frmGeneral.unittype = 1 Then
            frmmechanicalproperties.nudfult.Maximum = 15000
            INPUT(1, frmmechanicalproperties.nudfult.Value)
        Else
            INPUT(1, frmmechanicalproperties.nudfult.Value)
            frmmechanicalproperties.nudfult.Maximum = 103.42117238241D
        End If

        INPUT(1, frmmechanicalproperties.nudtaus.Value) 'Retarder coefficient for splitting tensile strain.
        INPUT(1, frmmechanicalproperties.nudbetas.Value) 'Retarder exponent for splitting tensile strain.
        INPUT(1, frmmechanicalproperties.nudEmodcoeff.Value) 'Coefficient of the Modulus of Elasticity.
        INPUT(1, frmmechanicalproperties.nudEmodexp.Value) 'Exponent of the Modulus of Elasticity.
        INPUT(1, frmmechanicalproperties.nudftcoeff.Value) 'Coefficient of the Splitting Tensile Strength
        INPUT(1, frmmechanicalproperties.nudftexp.Value) 'Exponent of the Splitting Tensile Strength.
        INPUT(1, frmmechanicalproperties.nuddeltat0.Value) 'Coefficient of Thermal Expansion.

        'Temperature Adjustment data.

        INPUT(1, frmmechanicalproperties.nuddeltat1.Value) 'Value of the second strain term.

        INPUT(1, frmmechanicalproperties.nuda1min.Value) 'Minimum threshold strain left tail.
        INPUT(1, frmmechanicalproperties.nuda1max.Value) 'Maximum threshold strain left tail.
        INPUT(1, frmmechanicalproperties.nudta1.Value) 'Thermal threshold.
        INPUT(1, frmmechanicalproperties.nudna1.Value) 'Parameter.

        INPUT(1, frmmechanicalproperties.nuda2min.Value) 'Minimum threshold strain.
        INPUT(1, frmmechanicalproperties.nuda2max.Value) 'Maximum threshold strain.
        INPUT(1, frmmechanicalproperties.nudta2.Value) 'Thermal threshold.
        INPUT(1, frmmechanicalproperties.nudna2.Value) 'Parameter.

        INPUT(1, frmmechanicalproperties.nudtempadjfactor.Value) 'What they are adjusting their values from.

    End Sub

    ''' <summary>
    ''' Reads the construction section: form choices, R-values, temperature source options, curing
    ''' and covering flags, and the precast curing settings.
    ''' </summary>
    Public Sub openconstructioninputsversion2_1_3()
        INPUT(1, frmconstructioninputs.cboformcolor.Text)
        INPUT(1, frmconstructioninputs.cboformtype.Text)
        INPUT(1, frmconstructioninputs.removalage)

        ' The range is set before any Value is assigned, because assigning a Value outside the
        ' current range of a NumericUpDown throws.
        frmconstructioninputs.nudrvalue.Maximum = 11.348931798D
        frmconstructioninputs.nudrvalue.Minimum = 0.0440570098489898D

        frmconstructioninputs.nudformRvalue.Maximum = 11.348931798D
        frmconstructioninputs.nudformRvalue.Minimum = 0.0440570098489898D

        Dim tempdouble As Double
        ' One stored number feeds both R-value controls. With unittype 0 it is used as is;
        ' otherwise it is divided by 12, so a stored 24 becomes 2 in both controls.
        INPUT(1, tempdouble)

        If frmGeneral.unittype = 0 Then
            frmconstructioninputs.nudrvalue.Value = tempdouble
            frmconstructioninputs.nudformRvalue.Value = tempdouble
        Else
            frmconstructioninputs.nudrvalue.Value = tempdouble / 12
            frmconstructioninputs.nudformRvalue.Value = tempdouble / 12
        End If

        INPUT(1, frmconstructioninputs.radconstituenttemperatures.Checked)
        INPUT(1, frmconstructioninputs.radambienttemperature.Checked)
        INPUT(1, frmconstructioninputs.radmanualplacement.Checked)
        INPUT(1, frmconstructioninputs.placementtemp)
        ' The placement temperature is kept here so opentempinputsversion2_1_3 can restore it
        ' after reading the constituent temperatures.
        tempplacementtemp = frmconstructioninputs.placementtemp
        INPUT(1, frmconstructioninputs.extwatertemp)
        INPUT(1, frmconstructioninputs.extsoiltemp)

        INPUT(1, frmconstructioninputs.chkblackplastic.Checked)
        INPUT(1, frmconstructioninputs.chkclearplastic.Checked)
        INPUT(1, frmconstructioninputs.chkcure.Checked)
        INPUT(1, frmconstructioninputs.chkwetblanket.Checked)

        INPUT(1, frmconstructioninputs.delay) 'Delay 
        INPUT(1, frmconstructioninputs.cbosubbase.Text)
        INPUT(1, frmconstructioninputs.blanketcuretime) 'Curing Time

        INPUT(1, frmconstructioninputs.chkfootblackplastic.Checked)
        INPUT(1, frmconstructioninputs.chkfootclear.Checked)
        INPUT(1, frmconstructioninputs.cbocapbottom.Text)

        INPUT(1, frmconstructioninputs.chkdepthformliner.Checked)
        INPUT(1, frmconstructioninputs.chkwidthformliner.Checked)
        INPUT(1, frmconstructioninputs.formbottomthick)

        INPUT(1, frmconstructioninputs.chkfootingsidesshaded.Checked)

        INPUT(1, frmconstructioninputs.cbopavementcure.Text)
        INPUT(1, frmconstructioninputs.nudapplicationrate.Value)
        INPUT(1, frmconstructioninputs.nudtimedelay.Value)
        INPUT(1, frmconstructioninputs.nudcureremoval.Value)
        INPUT(1, frmconstructioninputs.cbocuremethodcolor.Text)
        INPUT(1, frmconstructioninputs.chkwhitebridgeplastic.Checked)
        INPUT(1, frmconstructioninputs.chkblackbridgeplastic.Checked)

        INPUT(1, frmconstructioninputs.nudbridgeblankettime.Value)
        INPUT(1, frmconstructioninputs.nudblanketremovalage.Value)
        INPUT(1, frmconstructioninputs.nudconcremovalage.Value)

        ' Two consecutive values are read into the same combo box. Both reads advance the file
        ' position, and the second value is the one that remains.
        INPUT(1, frmconstructioninputs.cboprecastsubbase.Text)
        INPUT(1, frmconstructioninputs.cboprecastsubbase.Text)
        INPUT(1, frmconstructioninputs.chkprecastwhiteplastic.Checked)
        INPUT(1, frmconstructioninputs.chkprecastblackplastic.Checked)
        INPUT(1, frmconstructioninputs.chkprecastblanket.Checked)
        INPUT(1, frmconstructioninputs.chkcureonsides.Checked)
        INPUT(1, frmconstructioninputs.nudprecastcuretime.Value)
    End Sub

    ''' <summary>
    ''' Reads the constituent temperatures, ice amount, moisture and absorption values into
    ''' frmtempinputs fields.
    ''' </summary>
    Public Sub opentempinputsversion2_1_3()
        INPUT(1, frmtempinputs.cementtemp)
        INPUT(1, frmtempinputs.watertemp)
        INPUT(1, frmtempinputs.iceamount)
        INPUT(1, frmtempinputs.coarsetemp)
        INPUT(1, frmtempinputs.finetemp)
        INPUT(1, frmtempinputs.coarsepercentmoist)
        INPUT(1, frmtempinputs.finepercentmoist)
        INPUT(1, frmtempinputs.coarseabsorption)
        INPUT(1, frmtempinputs.fineabsorption)

        ' Writes back the value saved by the construction reader, so the placement temperature
        ' from the file is what remains after these assignments. This relies on the construction
        ' reader having run first.
        frmconstructioninputs.placementtemp = tempplacementtemp

    End Sub

    ''' <summary>
    ''' Reads the environment section and then performs the display steps that follow loading. The
    ''' five manual flags read first decide which per-day blocks follow in the file.
    ''' </summary>
    Public Sub openenvironmentinputsversion2_1_3()
        Call frmenvironment.calcweather() 'Force the weather database to be built.

        INPUT(1, frmenvironment.chkmanualtemp.Checked)
        INPUT(1, frmenvironment.chkmanualhumidity.Checked)
        INPUT(1, frmenvironment.chkmanualwind.Checked)
        INPUT(1, frmenvironment.chkmanualcloud.Checked)
        INPUT(1, frmenvironment.chkmanualyearlytemp.Checked)

        Dim numberofdays As Integer
        Dim ii As Integer

        Call frmenvironment.calcweather() 'Force the weather database to be built.


        ' The per-day blocks hold duration plus one entries. A duration of 3 gives 4 days, stored
        ' at indices 0 to 3.
        numberofdays = CInt(frmGeneral.nudtempduration.Value + 1)

        If frmenvironment.chkmanualtemp.Checked = True Then
            'Input the data.

            For ii = 1 To numberofdays
                ' Temperature stores two values per day, at index 0 and index 1 of the third
                ' dimension, so a 4-day file holds 8 numbers here.
                INPUT(1, frmenvironment.newminandmaxes(1, ii - 1, 0))
                INPUT(1, frmenvironment.newminandmaxes(1, ii - 1, 1))
            Next

            ' Called only after the whole block is read, so the reload works from the complete set
            ' of days.
            Call frmenvironment.reloadtempdata() 'Make the minandamsmess variable and all.
        End If

        If frmenvironment.chkmanualhumidity.Checked = True Then
            'Input the data.

            For ii = 1 To numberofdays
                ' Humidity follows the same two-values-per-day layout as temperature, under first
                ' index 2.
                INPUT(1, frmenvironment.newminandmaxes(2, ii - 1, 0))
                INPUT(1, frmenvironment.newminandmaxes(2, ii - 1, 1))
            Next

            Call frmenvironment.reloadhumiditydata() 'Make the minandamsmess variable and all.
        End If

        If frmenvironment.chkmanualwind.Checked = True Then
            'Input the data.

            For ii = 1 To numberofdays
                ' Wind stores a single value per day, at index 0 only.
                INPUT(1, frmenvironment.newminandmaxes(3, ii - 1, 0))
            Next

            Call frmenvironment.reloadwinddata() 'Make the minandamsmess variable and all.
        End If

        If frmenvironment.chkmanualcloud.Checked = True Then
            'Input the data.

            For ii = 1 To numberofdays
                ' Cloud data is one value per day, kept in its own array rather than in
                ' newminandmaxes.
                INPUT(1, frmenvironment.clouddata(ii - 1))
            Next

            Call frmenvironment.reloadclouddata(True) 'Make the minandamsmess variable and all.
        End If

        Me.Controls.Add(toolBar1)

        Call Me.formhide()

        ' Setting the box to True and back to False leaves it False but raises CheckedChanged
        ' twice, so its handler runs. If the box is already True, nothing is changed.
        If frmmaterialinputs.cbomanualhydration.Checked = False Then
            frmmaterialinputs.cbomanualhydration.Checked = True
            frmmaterialinputs.cbomanualhydration.Checked = False
        End If

        If frmmaterialinputs.chksealmanualhydration.Checked = False Then
            frmmaterialinputs.chksealmanualhydration.Checked = True
            frmmaterialinputs.chksealmanualhydration.Checked = False
        End If

        frmGeneral.Show()
        ' Cleared after the weather data has been loaded and reloaded above.
        frmenvironment.changeweather = False

        ' The points-per-year text is read even when the yearly temperatures are automatic, so the
        ' file position stays the same either way.
        INPUT(1, frmenvironment.cbotemppointsperyear.Text)

        If frmenvironment.chkmanualyearlytemp.Checked = True Then
            Dim sizer As Integer

            ' Text other than the four listed values leaves sizer at 0, and then a single value is
            ' read.
            Select Case frmenvironment.cbotemppointsperyear.Text
                Case "12"
                    sizer = 12
                Case "24"
                    sizer = 24
                Case "52"
                    sizer = 52
                Case "365"
                    sizer = 365
            End Select
            Call frmenvironment.getyeartempdatafromdatatable()

            ' The loop runs from 0 to sizer inclusive, so it reads sizer plus one values; "12"
            ' reads 13 values into Tconc(1, 0) through Tconc(1, 12).
            For ii = 0 To sizer
                INPUT(1, frmenvironment.Tconc(1, ii))
            Next

        End If
    End Sub

    ''' <summary>
    ''' Reads the corrosion section. The initial chloride profile is present in the file only for
    ''' shape choices 7 to 10.
    ''' </summary>
    Private Sub opencorrosioninputsversion2_1_3()
        Dim level As Integer

        ' Two consecutive values are read into the same checkbox. Both reads advance the file
        ' position, and the second value is the one that remains.
        INPUT(1, frmcorrosioninputs.chkmanualClthresshold.Checked)
        INPUT(1, frmcorrosioninputs.chkmanualClthresshold.Checked)
        INPUT(1, frmcorrosioninputs.chkmanualprecastpaneldiffusion.Checked)
        INPUT(1, frmcorrosioninputs.chkmanualcastinplaceDiffusion.Checked)

        INPUT(1, frmcorrosioninputs.nudtopD.Value)
        INPUT(1, frmcorrosioninputs.nudtopm.Value)
        INPUT(1, frmcorrosioninputs.nudbottomD.Value)
        INPUT(1, frmcorrosioninputs.nudbottomm.Value)

        INPUT(1, frmcorrosioninputs.cbotypetopmatsteel.Text)
        INPUT(1, frmcorrosioninputs.cbotypebottommatsteel.Text)

        INPUT(1, frmcorrosioninputs.nudtopClthresshold.Value)
        INPUT(1, frmcorrosioninputs.nudbottomClthresshold.Value)

        INPUT(1, frmcorrosioninputs.nudprecastage.Value)
        INPUT(1, frmcorrosioninputs.nudagefirstexposure.Value)
        INPUT(1, frmcorrosioninputs.chkmanualinitialCl.Checked)
        INPUT(1, frmcorrosioninputs.chkexistingstructure.Checked)
        INPUT(1, frmcorrosioninputs.nudintervaldepth.Value) 'Give the program the size of the interval data just to be safe.
        INPUT(1, frmcorrosioninputs.nudexistingstructureage.Value)

        ' The depth profile spans numinitialdepthintervals plus one entries, starting at index 0.
        ' GetTheTableinitialCl is called after all of them are read.
        If frmshape.Choice = 7 Or frmshape.Choice = 8 Or frmshape.Choice = 9 Or frmshape.Choice = 10 Then

            For level = 0 To frmcorrosioninputs.numinitialdepthintervals
                INPUT(1, frmcorrosioninputs.initialCl(1, level))
            Next

            Call frmcorrosioninputs.GetTheTableinitialCl()

        End If

        INPUT(1, frmcorrosioninputs.radnobarrier.Checked)
        INPUT(1, frmcorrosioninputs.radmembrane.Checked)
        INPUT(1, frmcorrosioninputs.radsealer.Checked)
        INPUT(1, frmcorrosioninputs.cboexposureclass.Text)

        ' The bound that could reject the stored value is widened before the read, and the unit's
        ' other bound is tightened afterward. NumericUpDown clamps Value when a bound moves past
        ' it, so a metric cover read as 10 becomes 12.7 once Minimum is set to 12.7 below.
        If frmGeneral.unittype = 1 Then
            frmcorrosioninputs.nudsteelcover.Minimum = 0.5D
            frmcorrosioninputs.nudCNIdose.Minimum = 2
            frmcorrosioninputs.nudCNIdose.Increment = 1
        Else
            frmcorrosioninputs.nudsteelcover.Maximum = 76.2D
            frmcorrosioninputs.nudCNIdose.Maximum = 30
        End If
        INPUT(1, frmcorrosioninputs.nudsteelcover.Value)
        INPUT(1, frmcorrosioninputs.radnocorrosioninhibitor.Checked)
        INPUT(1, frmcorrosioninputs.radCNI.Checked)
        INPUT(1, frmcorrosioninputs.radaminesandesters.Checked)
        INPUT(1, frmcorrosioninputs.nudCNIdose.Value)
        If frmGeneral.unittype = 1 Then
            frmcorrosioninputs.nudsteelcover.Maximum = 3
            frmcorrosioninputs.nudCNIdose.Maximum = 6
        Else
            frmcorrosioninputs.nudsteelcover.Minimum = 12.7D
            frmcorrosioninputs.nudCNIdose.Increment = 5
            frmcorrosioninputs.nudCNIdose.Minimum = 10
        End If

    End Sub

    ''' <summary>
    ''' Runs the section readers in the order their data is stored, since each one continues reading
    ''' where the previous one stopped. It then applies the data through frmmembertype.setdata.
    ''' </summary>
    Public Sub openfileversion2_2_0()


        Call opengeneralinputsversion2_2_0() 'Opens in version 2.2.0
        Call openmembershapeinputsversion2_2_0() 'Opens in version 2.2.0.
        Call opendeckdimensionsversion2_2_0() 'Opens in version 2.2.0. (This incorporates both the bridge deck and the railway bridge.)
        Call openmixtureproportioninputsversion2_2_0() 'Opens in version 2.2.0.
        Call openprecastpanelmixproportioninputsversion2_2_0() 'Opens in version 2.2.0.
        Call openfrmaci211inputsversion2_2_0() 'Opens in version 2.2.0.
        Call openfrmprecastpanelaci211inputsversion2_2_0() 'Opens in version 2.2.0.
        Call openmaterialpropertiesinputsversion2_2_0() 'Opens in version 2.2.0.
        Call openmechanicalpropertiesversion2_2_0() 'Opens in version 2.2.0.
        Call openconstructioninputsversion2_2_0() 'Opens in version 2.2.0.
        Call opentempinputsversion2_2_0() 'Opens in version 2.2.0.
        Call openenvironmentinputsversion2_2_0() 'Opens in version 2.2.0.
        Call opencorrosioninputsversion2_2_0() 'Opens in version 2.2.0.

        Call frmmembertype.setdata() 'sets the data.

        ' Checked before filebeenopened is set, so the Save button is enabled and shown only on
        ' the first open.
        If frmGeneral.filebeenopened = False Then
            ToolBarButtonSave.Enabled = True
            ToolBarButtonSave.Visible = True
        End If

        frmGeneral.filebeenopened = True
    End Sub

End Class
