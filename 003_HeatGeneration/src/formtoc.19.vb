' Restores a saved project by reading values in turn from open file number 1 straight into the
' fields and controls of the input forms. Each routine reads one form's group of values. The calls
' in openfileversion2_2_1, and the reads inside each routine, must follow the exact order in which
' the file stores them, since a skipped or extra read shifts every later value. The construction
' reader stores the placement temperature in tempplacementtemp and the temperature reader puts it
' back. Later reads depend on the duration and unit type loaded first by the general reader.
Imports UserControls
Partial Public Class formtoc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the construction-stage block: form, curing, placement-temperature and precast
    ''' settings, in the file's stored order.
    ''' </summary>
    Sub openconstructioninputsversion2_2_0()
        Input(1, frmconstructioninputs.cboformcolor.Text)
        Input(1, frmconstructioninputs.cboformtype.Text)
        Input(1, frmconstructioninputs.removalage)

        ' Both R-value boxes get their bounds before any value is assigned, because a
        ' NumericUpDown rejects a Value outside Minimum and Maximum.
        frmconstructioninputs.nudrvalue.Maximum = 11.348931798D
        frmconstructioninputs.nudrvalue.Minimum = 0.0440570098489898D
        frmconstructioninputs.nudformRvalue.Maximum = 11.348931798D
        frmconstructioninputs.nudformRvalue.Minimum = 0.0440570098489898D

        Dim value As Double
        Input(1, value)
        ' With unit type 0 the stored number is used as is; with any other unit type it is divided
        ' by 12, so a stored 24 shows as 2 in both boxes.
        If frmGeneral.unittype = 0 Then
            frmconstructioninputs.nudrvalue.Value = value
            frmconstructioninputs.nudformRvalue.Value = value
        Else
            frmconstructioninputs.nudrvalue.Value = value / 12
            frmconstructioninputs.nudformRvalue.Value = value / 12
        End If
        Input(1, frmconstructioninputs.radconstituenttemperatures.Checked)
        Input(1, frmconstructioninputs.radambienttemperature.Checked)
        Input(1, frmconstructioninputs.radmanualplacement.Checked)
        Input(1, frmconstructioninputs.placementtemp)
        ' Keeps the placement temperature just read so opentempinputsversion2_2_0 can restore it
        ' after reading the mix temperatures.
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
    ''' <summary>
    ''' Reads the mix constituent temperatures, ice amount, moisture and absorption values, and must
    ''' run after the construction reader so tempplacementtemp holds the value from this file.
    ''' </summary>
    Sub opentempinputsversion2_2_0()
        Input(1, frmtempinputs.cementtemp)
        Input(1, frmtempinputs.watertemp)
        Input(1, frmtempinputs.iceamount)
        Input(1, frmtempinputs.coarsetemp)
        Input(1, frmtempinputs.finetemp)
        Input(1, frmtempinputs.coarsepercentmoist)
        Input(1, frmtempinputs.finepercentmoist)
        Input(1, frmtempinputs.coarseabsorption)
        Input(1, frmtempinputs.fineabsorption)
        ' Puts back the placement temperature from the construction block, so that value is the
        ' one left once the constituent fields are set.
        frmconstructioninputs.placementtemp = tempplacementtemp
    End Sub
    ''' <summary>
    ''' Reads the weather settings: which weather series were entered by hand, then their daily
    ''' values, then the yearly temperature series.
    ''' </summary>
    Sub openenvironmentinputsversion2_2_0()
        ' Weather is calculated once before the manual flags are read and again after, so the
        ' flags just loaded apply before any manual values overwrite the data.
        frmenvironment.calcweather()
        Input(1, frmenvironment.chkmanualtemp.Checked)
        Input(1, frmenvironment.chkmanualhumidity.Checked)
        Input(1, frmenvironment.chkmanualwind.Checked)
        Input(1, frmenvironment.chkmanualcloud.Checked)
        Input(1, frmenvironment.chkmanualyearlytemp.Checked)
        frmenvironment.calcweather()
        ' One entry is stored per day plus one, indexed from 0; a 7-day duration reads 8 entries,
        ' at indexes 0 to 7.
        Dim count As Integer = frmGeneral.nudtempduration.Value + 1
        Dim j As Integer
        If frmenvironment.chkmanualtemp.Checked = True Then
            For j = 1 To count
                ' For temperature (first index 1) and humidity (first index 2), each entry holds a
                ' minimum at slot 0 and a maximum at slot 1. Wind (first index 3) reads only slot
                ' 0, and cloud reads one value per entry.
                Input(1, frmenvironment.newminandmaxes(1, j - 1, 0))
                Input(1, frmenvironment.newminandmaxes(1, j - 1, 1))
            Next
            ' Each hand-entered series is followed by its reload call, so the form picks up the
            ' values just read.
            frmenvironment.reloadtempdata()
        End If
        If frmenvironment.chkmanualhumidity.Checked = True Then
            For j = 1 To count
                Input(1, frmenvironment.newminandmaxes(2, j - 1, 0))
                Input(1, frmenvironment.newminandmaxes(2, j - 1, 1))
            Next
            frmenvironment.reloadhumiditydata()
        End If
        If frmenvironment.chkmanualwind.Checked = True Then
            For j = 1 To count
                Input(1, frmenvironment.newminandmaxes(3, j - 1, 0))
            Next
            frmenvironment.reloadwinddata()
        End If
        If frmenvironment.chkmanualcloud.Checked = True Then
            For j = 1 To count
                Input(1, frmenvironment.clouddata(j - 1))
            Next
            frmenvironment.reloadclouddata(True)
        End If
        Me.Controls.Add(toolBar1)
        formhide()
        ' Turning an unchecked box on and back off raises its change event twice and still leaves
        ' it unchecked, so its handler runs for the loaded data. A box that is already checked is
        ' left alone.
        If frmmaterialinputs.cbomanualhydration.Checked = False Then
            frmmaterialinputs.cbomanualhydration.Checked = True
            frmmaterialinputs.cbomanualhydration.Checked = False
        End If
        If frmmaterialinputs.chksealmanualhydration.Checked = False Then
            frmmaterialinputs.chksealmanualhydration.Checked = True
            frmmaterialinputs.chksealmanualhydration.Checked = False
        End If
        frmGeneral.Show()
        frmenvironment.changeweather = False
        ' The points-per-year choice is always read, even when the yearly series is not manual, so
        ' the file stays in step.
        Input(1, frmenvironment.cbotemppointsperyear.Text)
        If frmenvironment.chkmanualyearlytemp.Checked = True Then
            Dim maxnumber As Integer
            Select Case frmenvironment.cbotemppointsperyear.Text
                Case "12" : maxnumber = 12
                Case "24" : maxnumber = 24
                Case "52" : maxnumber = 52
                Case "365" : maxnumber = 365
            End Select
            frmenvironment.getyeartempdatafromdatatable()
            ' The loop runs from 0 to maxnumber inclusive, so 12 points read 13 values. Text
            ' matching none of the four cases leaves maxnumber at 0 and reads one value.
            For j = 0 To maxnumber
                Input(1, frmenvironment.Tconc(1, j))
            Next
        End If

    End Sub
    ''' <summary>
    ''' Reads the corrosion block: diffusion and chloride-threshold settings, steel types, ages,
    ''' barriers, cover and inhibitor dose.
    ''' </summary>
    Private Sub opencorrosioninputsversion2_2_0()
        Dim j As Integer
        Input(1, frmcorrosioninputs.chkmanualClthresshold.Checked)
        Input(1, frmcorrosioninputs.chkmanualClthresshold.Checked)
        Input(1, frmcorrosioninputs.chkmanualprecastpaneldiffusion.Checked)
        Input(1, frmcorrosioninputs.chkmanualcastinplaceDiffusion.Checked)
        Input(1, frmcorrosioninputs.nudtopD.Value)
        Input(1, frmcorrosioninputs.nudtopm.Value)
        Input(1, frmcorrosioninputs.nudbottomD.Value)
        Input(1, frmcorrosioninputs.nudbottomm.Value)
        Input(1, frmcorrosioninputs.cbotypetopmatsteel.Text)
        Input(1, frmcorrosioninputs.cbotypebottommatsteel.Text)
        Input(1, frmcorrosioninputs.nudtopClthresshold.Value)
        Input(1, frmcorrosioninputs.nudbottomClthresshold.Value)
        Input(1, frmcorrosioninputs.nudprecastage.Value)
        Input(1, frmcorrosioninputs.nudagefirstexposure.Value)
        Input(1, frmcorrosioninputs.chkmanualinitialCl.Checked)
        Input(1, frmcorrosioninputs.chkexistingstructure.Checked)
        Input(1, frmcorrosioninputs.nudintervaldepth.Value)
        Input(1, frmcorrosioninputs.nudexistingstructureage.Value)
        ' Only shape choices 7 to 10 store an initial chloride profile, read as
        ' numinitialdepthintervals + 1 values and then passed to the table.
        If frmshape.Choice = 7 Or frmshape.Choice = 8 Or frmshape.Choice = 9 Or frmshape.Choice = 10 Then
            For j = 0 To frmcorrosioninputs.numinitialdepthintervals
                Input(1, frmcorrosioninputs.initialCl(1, j))
            Next
            frmcorrosioninputs.GetTheTableinitialCl()
        End If
        Input(1, frmcorrosioninputs.radnobarrier.Checked)
        Input(1, frmcorrosioninputs.radmembrane.Checked)
        Input(1, frmcorrosioninputs.radsealer.Checked)
        Input(1, frmcorrosioninputs.cboexposureclass.Text)
        ' Before the cover and dose are read, the range is widened on one side for the unit
        ' system: lower minimums for unit type 1, higher maximums otherwise. This lets the stored
        ' values be assigned.
        If frmGeneral.unittype = 1 Then
            frmcorrosioninputs.nudsteelcover.Minimum = 0.5
            frmcorrosioninputs.nudCNIdose.Minimum = 2
            frmcorrosioninputs.nudCNIdose.Increment = 1
        Else
            frmcorrosioninputs.nudsteelcover.Maximum = 76.2
            frmcorrosioninputs.nudCNIdose.Maximum = 30
        End If
        Input(1, frmcorrosioninputs.nudsteelcover.Value)
        Input(1, frmcorrosioninputs.radnocorrosioninhibitor.Checked)
        Input(1, frmcorrosioninputs.radCNI.Checked)
        Input(1, frmcorrosioninputs.radaminesandesters.Checked)
        Input(1, frmcorrosioninputs.nudCNIdose.Value)
        ' After the read, the other bound is set. Unit type 1 ends at cover 0.5 to 3 and dose 2 to
        ' 6 in steps of 1; other unit types end at cover 12.7 to 76.2 and dose 10 to 30 in steps
        ' of 5.
        If frmGeneral.unittype = 1 Then
            frmcorrosioninputs.nudsteelcover.Maximum = 3
            frmcorrosioninputs.nudCNIdose.Maximum = 6
        Else
            frmcorrosioninputs.nudsteelcover.Minimum = 12.7
            frmcorrosioninputs.nudCNIdose.Increment = 5
            frmcorrosioninputs.nudCNIdose.Minimum = 10
        End If
    End Sub

    ''' <summary>
    ''' Runs every section reader in the fixed order the file uses, then has frmmembertype apply the
    ''' loaded data.
    ''' </summary>
    Sub openfileversion2_2_1()
        opengeneralinputsversion2_2_1()
        openmembershapeinputsversion2_2_0()
        opendeckdimensionsversion2_2_0()
        openmixtureproportioninputsversion2_2_0()
        openprecastpanelmixproportioninputsversion2_2_0()
        openfrmaci211inputsversion2_2_0()
        openfrmprecastpanelaci211inputsversion2_2_0()
        openmaterialpropertiesinputsversion2_2_0()
        openmechanicalpropertiesversion2_2_0()
        openconstructioninputsversion2_2_1()
        opentempinputsversion2_2_1()
        openenvironmentinputsversion2_2_1()
        opencorrosioninputsversion2_2_1()
        frmmembertype.setdata()
        ' The save button is enabled and shown only when the first file is opened; after that,
        ' filebeenopened stays True.
        If frmGeneral.filebeenopened = False Then
            ToolBarButtonSave.Enabled = True
            ToolBarButtonSave.Visible = True
        End If
        frmGeneral.filebeenopened = True
    End Sub
    ''' <summary>
    ''' Reads the units, duration, reliability, placement time, location and placement date, and
    ''' enables save, save-as and print.
    ''' </summary>
    Sub opengeneralinputsversion2_2_1()
        ' Input needs a variable to fill, so state and location are read into locals and then
        ' copied to the combo boxes.
        Dim state As String = " "
        Dim joblocation As String = " "
        Dim placementdate As Date

        mnusave.Enabled = True
        mnusaveas.Enabled = True
        mnuprint.Enabled = True
        Input(1, frmGeneral.unitlength)
        Input(1, frmGeneral.unitweight)
        ' The unit type is read early and copied to newunittype, because later readers use it to
        ' scale values and set control ranges.
        Input(1, frmGeneral.unittype)
        frmGeneral.newunittype = frmGeneral.unittype
        Input(1, frmGeneral.unitdegree)
        Input(1, frmGeneral.unitH)
        Input(1, frmGeneral.unitF)
        Input(1, frmGeneral.cbochlorideunits.Text)
        Dim duration As String
        duration = ""
        Input(1, duration)
        ' The duration is stored as text ("10 days"), and its number then sets how many weather
        ' entries are read.
        Select Case duration
            Case "1 day" : frmGeneral.nudtempduration.Value = 1
            Case "2 days" : frmGeneral.nudtempduration.Value = 2
            Case "3 days" : frmGeneral.nudtempduration.Value = 3
            Case "4 days" : frmGeneral.nudtempduration.Value = 4
            Case "5 days" : frmGeneral.nudtempduration.Value = 5
            Case "6 days" : frmGeneral.nudtempduration.Value = 6
            Case "7 days" : frmGeneral.nudtempduration.Value = 7
            Case "14 days" : frmGeneral.nudtempduration.Value = 14
            ' Any other text goes through Val, which takes its leading number, so "21 days" gives
            ' 21.
            Case Else : frmGeneral.nudtempduration.Value = Val(duration)
        End Select
        Input(1, frmGeneral.cboreliability.Text)
        Input(1, frmGeneral.cboplacementtime.Text)
        Input(1, state) : Input(1, joblocation)
        frmGeneral.cbostate.Text = state : frmGeneral.cboprojectlocation.Text = joblocation
        Input(1, placementdate)
        ' The stored placement date becomes the calendar's selected start date.
        frmGeneral.MonthCalendar1.SelectionStart = placementdate
    End Sub

End Class
