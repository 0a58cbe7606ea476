' Restores a saved project by reading values one after another from open file number 1 with Input
' and storing each straight into controls and fields on the project's forms. A sequential file has
' no field names, so every Input must run in exactly the order the values were written; one extra
' or missing read shifts every later value. The 2.0.3 routines read construction, temperature,
' environment and corrosion data, and openfileversion2_0_6 chains a full set of readers in file
' order. The placement temperature saved in tempplacementtemp links the construction reader to the
' temperature reader, so the construction reader must run first.
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class formtoc
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

#End Region


#Region "Version 2.0.3 Functions"


    ''' <summary>
    ''' Reads the construction block, so file number 1 must already be open and positioned at its
    ''' first field; controls passed to Input are set when the call returns.
    ''' </summary>
    Public Sub openconstructioninputsversion2_0_3()

        Input(1, frmconstructioninputs.cboformcolor.Text)
        Input(1, frmconstructioninputs.cboformtype.Text)
        Input(1, frmconstructioninputs.removalage)
        ' The limits are set before any Value is assigned, because a NumericUpDown rejects a Value
        ' outside its Minimum and Maximum.
        frmconstructioninputs.nudrvalue.Maximum = 11.348931798D
        frmconstructioninputs.nudrvalue.Minimum = 0.0440570098489898D
        frmconstructioninputs.nudformRvalue.Maximum = 11.348931798D
        frmconstructioninputs.nudformRvalue.Minimum = 0.0440570098489898D
        ' The R-value is read into a local first so it can be scaled before it reaches either
        ' control.
        Dim rvalue As Double
        Input(1, rvalue)
        ' With unittype 0 the stored value is used as is; any other unit type divides it by 12, so
        ' a stored 24 shows as 2.
        If frmGeneral.unittype = 0 Then
            frmconstructioninputs.nudrvalue.Value = rvalue
            frmconstructioninputs.nudformRvalue.Value = rvalue
        Else
            frmconstructioninputs.nudrvalue.Value = rvalue / 12
            frmconstructioninputs.nudformRvalue.Value = rvalue / 12
        End If
        Input(1, frmconstructioninputs.radconstituenttemperatures.Checked)
        Input(1, frmconstructioninputs.radambienttemperature.Checked)
        Input(1, frmconstructioninputs.radmanualplacement.Checked)
        Input(1, frmconstructioninputs.placementtemp)
        ' Keeps the placement temperature just read so opentempinputsversion2_0_3 can put it back
        ' after its own reads.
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
        ' Two consecutive fields are read into the same combo box, so the control keeps only the
        ' second one.
        Input(1, frmconstructioninputs.cboprecastsubbase.Text)
        Input(1, frmconstructioninputs.cboprecastsubbase.Text)
        Input(1, frmconstructioninputs.chkprecastwhiteplastic.Checked)
        Input(1, frmconstructioninputs.chkprecastblackplastic.Checked)
        Input(1, frmconstructioninputs.chkprecastblanket.Checked)
        Input(1, frmconstructioninputs.chkcureonsides.Checked)
        Input(1, frmconstructioninputs.nudprecastcuretime.Value)
    End Sub


    ''' <summary>
    ''' Reads the temperature block, which must directly follow the construction block in the file.
    ''' </summary>
    Public Sub opentempinputsversion2_0_3()
        Input(1, frmtempinputs.cementtemp)
        Input(1, frmtempinputs.watertemp)
        Input(1, frmtempinputs.iceamount)
        Input(1, frmtempinputs.coarsetemp)
        Input(1, frmtempinputs.finetemp)
        Input(1, frmtempinputs.coarsepercentmoist)
        Input(1, frmtempinputs.finepercentmoist)
        Input(1, frmtempinputs.coarseabsorption)
        Input(1, frmtempinputs.fineabsorption)
        ' Puts back the value saved in tempplacementtemp, so placementtemp ends up equal to what
        ' the construction block read, whatever happened to it between the two calls.
        frmconstructioninputs.placementtemp = tempplacementtemp
    End Sub


    Public Sub openenvironmentinputsversion2_0_3()
        Dim i, m As Integer
        ' calcweather runs before the manual flags are read and again after them, so the second
        ' run sees the flags loaded from the file.
        frmenvironment.calcweather()
        Input(1, frmenvironment.chkmanualtemp.Checked)
        Input(1, frmenvironment.chkmanualhumidity.Checked)
        Input(1, frmenvironment.chkmanualwind.Checked)
        Input(1, frmenvironment.chkmanualcloud.Checked)
        Input(1, frmenvironment.chkmanualyearlytemp.Checked)
        frmenvironment.calcweather()

        ' The file holds one entry per day plus one, so a duration of 7 reads 8 entries into
        ' indices 0 to 7.
        m = CInt(frmGeneral.nudtempduration.Value + 1)
        ' Each manual block is present in the file only when its flag was read as checked, so
        ' these flags decide how many values follow.
        If frmenvironment.chkmanualtemp.Checked Then
            For i = 1 To m
                ' Each temperature entry stores two values at positions 0 and 1 of the third
                ' index.
                Input(1, frmenvironment.newminandmaxes(1, i - 1, 0))
                Input(1, frmenvironment.newminandmaxes(1, i - 1, 1))
            Next
            ' The reload routine runs only after all entries are read, so it works on the full
            ' restored series.
            frmenvironment.reloadtempdata()
        End If

        If frmenvironment.chkmanualhumidity.Checked Then
            For i = 1 To m
                Input(1, frmenvironment.newminandmaxes(2, i - 1, 0))
                Input(1, frmenvironment.newminandmaxes(2, i - 1, 1))
            Next
            frmenvironment.reloadhumiditydata()
        End If
        If frmenvironment.chkmanualwind.Checked Then
            For i = 1 To m
                ' Wind stores only one value per entry, unlike the temperature and humidity pairs.
                Input(1, frmenvironment.newminandmaxes(3, i - 1, 0))
            Next
            frmenvironment.reloadwinddata()
        End If
        If frmenvironment.chkmanualcloud.Checked Then
            For i = 1 To m
                Input(1, frmenvironment.clouddata(i - 1))
            Next
            ' Cloud data goes into a separate one-dimensional array indexed by entry.
            frmenvironment.reloadclouddata(True)
        End If
        Controls.Add(toolBar1)
        formhide()
        ' Setting a CheckBox to the value it already has raises no change event, so an unchecked
        ' box is checked and then unchecked to make its handlers run once each way, leaving it
        ' unchecked.
        If Not frmmaterialinputs.cbomanualhydration.Checked Then
            frmmaterialinputs.cbomanualhydration.Checked = True
            frmmaterialinputs.cbomanualhydration.Checked = False
        End If
        If Not frmmaterialinputs.chksealmanualhydration.Checked Then
            frmmaterialinputs.chksealmanualhydration.Checked = True
            frmmaterialinputs.chksealmanualhydration.Checked = False
        End If
        frmGeneral.Show()
        ' Clears the changeweather flag after the restored data is in place.
        frmenvironment.changeweather = False
        ' The points-per-year text is always read, even when manual yearly temperatures are off.
        Input(1, frmenvironment.cbotemppointsperyear.Text)
        Dim index As String

        If frmenvironment.chkmanualyearlytemp.Checked Then
            Dim numtemptimes As Integer
            index = frmenvironment.cbotemppointsperyear.Text

            ' A text other than the four listed leaves numtemptimes at 0, so the loop below still
            ' reads one value.
            Select Case index
                Case "12" : numtemptimes = 12
                Case "24" : numtemptimes = 24
                Case "52" : numtemptimes = 52
                Case "365" : numtemptimes = 365
            End Select


            ' Table data is loaded before the file values are read, so the values read next
            ' replace what it loaded at the same positions.
            frmenvironment.getyeartempdatafromdatatable()

            ' The loop runs from 0 to numtemptimes inclusive, so "12" reads 13 values into
            ' Tconc(1, 0) to Tconc(1, 12).
            For i = 0 To numtemptimes
                Input(1, frmenvironment.Tconc(1, i))
            Next

        End If

    End Sub

    ''' <summary>
    ''' Reads the corrosion block, the last block of a 2.0.3 file in this class.
    ''' </summary>
    Private Sub opencorrosioninputsversion2_0_3()
        Dim i As Integer
        Input(1, frmcorrosioninputs.chkmanualClthresshold.Checked)
        ' This flag is read twice in a row, consuming two fields, and the checkbox keeps the
        ' second one.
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

        'Reading Initial Chloride Profile Data

        If frmshape.Choice = 7 Or frmshape.Choice = 8 Or frmshape.Choice = 9 Or frmshape.Choice = 10 Then
            ' Only shape choices 7 to 10 store an initial chloride profile,
            ' numinitialdepthintervals plus one values, which GetTheTableinitialCl then takes up.
            For i = 0 To frmcorrosioninputs.numinitialdepthintervals
                Input(1, frmcorrosioninputs.initialCl(1, i))
            Next

            frmcorrosioninputs.GetTheTableinitialCl()
        End If

        ' The radio buttons are read one by one in saved order, so each must keep its own saved
        ' value for the group to come back as it was.
        Input(1, frmcorrosioninputs.radnobarrier.Checked)
        Input(1, frmcorrosioninputs.radmembrane.Checked)
        Input(1, frmcorrosioninputs.radsealer.Checked)
        Input(1, frmcorrosioninputs.cboexposureclass.Text)
 
        Input(1, frmcorrosioninputs.nudsteelcover.Value)
        Input(1, frmcorrosioninputs.radnocorrosioninhibitor.Checked)
        Input(1, frmcorrosioninputs.radCNI.Checked)
        Input(1, frmcorrosioninputs.radaminesandesters.Checked)
        Input(1, frmcorrosioninputs.nudCNIdose.Value)
    End Sub


#End Region
    ''' <summary>
    ''' Loads a 2.0.6 file, with each reader taking up where the previous one stopped, so the call
    ''' order must match the order the blocks were written.
    ''' </summary>
    Sub openfileversion2_0_6()
        Call opengeneralinputsversion2_0_6()
        Call openmembershapeinputsversion2_0_6()
        Call opendeckdimensionsversion2_0_6()
        Call openmixtureproportioninputsversion2_0_6()
        Call openprecastpanelmixproportioninputsversion2_0_6()
        Call openfrmaci211inputsversion2_0_6()
        Call openfrmprecastpanelaci211inputsversion2_0_6()
        Call openmaterialpropertiesinputsversion2_0_6()
        Call openmechanicalpropertiesversion2_0_6()
        Call openconstructioninputsversion2_0_6()
        Call opentempinputsversion2_0_6()
        Call openenvironmentinputsversion2_0_6()
        Call opencorrosioninputsversion2_0_6()
        ' setdata runs only after every block is read, so it sees the complete restored project.
        frmmembertype.setdata()
        ' The Save button is enabled and shown only on the first open; filebeenopened is set
        ' afterwards so later opens skip this.
        If Not frmGeneral.filebeenopened Then
            ToolBarButtonSave.Enabled = True
            ToolBarButtonSave.Visible = True
        End If
        frmGeneral.filebeenopened = True

    End Sub
    Sub opengeneralinputsversion2_0_6()
        Dim state As String = " "
        Dim location As String = " "

        ' Save, Save As and Print become available once a file is being loaded.
        mnusave.Enabled = True
        mnusaveas.Enabled = True
        mnuprint.Enabled = True

        Input(1, frmGeneral.unitlength)
        Input(1, frmGeneral.unitweight)
        Input(1, frmGeneral.unittype)
        ' newunittype is aligned with the unit type just read, so both begin equal after a load.
        frmGeneral.newunittype = frmGeneral.unittype
        Input(1, frmGeneral.unitdegree)
        Input(1, frmGeneral.unitH)
        Input(1, frmGeneral.unitF)
        Input(1, frmGeneral.cbochlorideunits.Text)

        'control to ensure old files open properly after temp duration change
        Dim tempduration As String
        tempduration = ""
        ' The duration is stored as text; for example "14 days" sets the control to 14, and
        ' unmatched text leaves its current value.
        Input(1, tempduration)
        Select Case tempduration
            Case "1 day" : frmGeneral.nudtempduration.Value = 1
            Case "2 days" : frmGeneral.nudtempduration.Value = 2
            Case "3 days" : frmGeneral.nudtempduration.Value = 3
            Case "4 days" : frmGeneral.nudtempduration.Value = 4
            Case "5 days" : frmGeneral.nudtempduration.Value = 5
            Case "6 days" : frmGeneral.nudtempduration.Value = 6
            Case "7 days" : frmGeneral.nudtempduration.Value = 7
            Case "14 days" : frmGeneral.nudtempduration.Value = 14
        End Select

        Input(1, frmGeneral.cboreliability.Text)
        Input(1, frmGeneral.cboplacementtime.Text)
        ' State and location are read into strings first, with a space as the starting value, and
        ' then copied into the combo boxes.
        Input(1, state)
        Input(1, location)
        frmGeneral.cbostate.Text = state
        frmGeneral.cboprojectlocation.Text = location
        Dim openingdate As Date
        ' The saved date becomes the calendar's selection start.
        Input(1, openingdate)
        frmGeneral.MonthCalendar1.SelectionStart = openingdate

    End Sub

End Class
