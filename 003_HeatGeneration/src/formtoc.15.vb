' Restores a saved project into the input forms by reading fields one at a time from file number 1
' with Input, which must already be open. Each read takes the next field, so the order of calls
' must match the order in which the file was written. openfileversion2_1_3 calls one reader per
' input section in a fixed sequence and then marks the file as opened, while the two 2_0_6 readers
' handle the older environment and corrosion layouts. Before a stored value goes into a numeric
' up-down control, that control's Minimum and Maximum are set for the current unit system so the
' value falls inside its range. Several readers also rebuild dependent tables or displays once
' their data have been read.
Imports System.Math
Imports System.Windows.Forms

Partial Public Class formtoc
    Inherits System.Windows.Forms.Form



    Public Sub openenvironmentinputsversion2_0_6()
        Dim pointsperyear As Integer
        Dim day As Integer
        Dim number As Integer

        ' calcweather runs both before and after the five manual flags are read, so the second run
        ' sees the flags as loaded from the file.
        frmenvironment.calcweather()

        Input(1, frmenvironment.chkmanualtemp.Checked)
        Input(1, frmenvironment.chkmanualhumidity.Checked)
        Input(1, frmenvironment.chkmanualwind.Checked)
        Input(1, frmenvironment.chkmanualcloud.Checked)
        Input(1, frmenvironment.chkmanualyearlytemp.Checked)

        frmenvironment.calcweather()

        ' The duration plus one sets how many daily entries each series holds, so a 7-day analysis
        ' reads 8 entries per series, at indices 0 to 7.
        day = CInt(frmGeneral.nudtempduration.Value + 1)

        If frmenvironment.chkmanualtemp.Checked = True Then
            For number = 1 To day
                ' Temperature is series 1 and humidity is series 2, and each takes two fields per
                ' day, in slots 0 and 1 of the last dimension.
                Input(1, frmenvironment.newminandmaxes(1, number - 1, 0))
                Input(1, frmenvironment.newminandmaxes(1, number - 1, 1))
            Next
            frmenvironment.reloadtempdata()
        End If

        If frmenvironment.chkmanualhumidity.Checked = True Then
            For number = 1 To day
                Input(1, frmenvironment.newminandmaxes(2, number - 1, 0))
                Input(1, frmenvironment.newminandmaxes(2, number - 1, 1))
            Next
            frmenvironment.reloadhumiditydata()
        End If

        If frmenvironment.chkmanualwind.Checked = True Then
            For number = 1 To day
                ' Wind keeps only slot 0 of series 3, so this block takes one field per day, half
                ' as many as temperature or humidity.
                Input(1, frmenvironment.newminandmaxes(3, number - 1, 0))
            Next
            frmenvironment.reloadwinddata()
        End If

        If frmenvironment.chkmanualcloud.Checked = True Then
            For number = 1 To day
                ' Cloud data is one field per day in its own array, and reloadclouddata is then
                ' called with True.
                Input(1, frmenvironment.clouddata(number - 1))
            Next
            frmenvironment.reloadclouddata(True)
        End If

        Controls.Add(toolBar1)
        formhide()
        ' Setting an unchecked box to True and then back to False raises CheckedChanged twice, so
        ' its handler runs while the box ends up unchecked; a box that is already checked is left
        ' alone.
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

        ' The points-per-year text is read whether or not manual yearly temperature is on, so the
        ' fields after it stay in step with the file.
        Input(1, frmenvironment.cbotemppointsperyear.Text)

        If frmenvironment.chkmanualyearlytemp.Checked = True Then
            ' Text other than the four listed values leaves pointsperyear at 0, and the loop below
            ' then reads a single value.
            Select Case frmenvironment.cbotemppointsperyear.Text
                Case "12"
                    pointsperyear = 12
                Case "24"
                    pointsperyear = 24
                Case "52"
                    pointsperyear = 52
                Case "365"
                    pointsperyear = 365
            End Select

            frmenvironment.getyeartempdatafromdatatable()

            ' The bounds are inclusive, so "12" reads 13 values into Tconc(1, 0) through Tconc(1,
            ' 12).
            For number = 0 To pointsperyear
                Input(1, frmenvironment.Tconc(1, number))
            Next
        End If

    End Sub
    Private Sub opencorrosioninputsversion2_0_6()

        Dim index As Integer

        ' Each Input takes the next field, so these two calls take two fields in a row and the
        ' checkbox keeps the second one.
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
        ' Choices 7 to 10 are the precast panel and the three deck options checked in
        ' openmembershapeinputsversion2_1_3. Only these choices read an initial chloride profile,
        ' for indices 0 through numinitialdepthintervals inclusive, after which
        ' GetTheTableinitialCl refreshes the table.
        If frmshape.Choice = 7 Or frmshape.Choice = 8 Or frmshape.Choice = 9 Or frmshape.Choice = 10 Then
            For index = 0 To frmcorrosioninputs.numinitialdepthintervals
                Input(1, frmcorrosioninputs.initialCl(1, index))
            Next
            frmcorrosioninputs.GetTheTableinitialCl()
        End If

        Input(1, frmcorrosioninputs.radnobarrier.Checked)
        Input(1, frmcorrosioninputs.radmembrane.Checked)
        Input(1, frmcorrosioninputs.radsealer.Checked)
        Input(1, frmcorrosioninputs.cboexposureclass.Text)

        ' A NumericUpDown throws ArgumentOutOfRangeException when Value is set outside its range,
        ' so the range is widened before the stored values are read. Unit type 1 works in inches,
        ' where the cover minimum drops to 0.5. The other unit type works in millimetres, where
        ' the maximum rises to 76.2, which is 3 inches times 25.4.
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

        ' After the values are read, the other bound is narrowed. In inches the cover maximum is
        ' 3. In millimetres the cover minimum is 12.7, which is 0.5 times 25.4, and the dose
        ' becomes 10 and up in steps of 5.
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
    ''' The section readers must run in this order, because each one takes its fields from the file
    ''' where the previous one stopped.
    ''' </summary>
    Public Sub openfileversion2_1_3()

        opengeneralinputsversion2_1_3()

        openmembershapeinputsversion2_1_3()

        opendeckdimensionsversion2_1_3()


        openmixtureproportioninputsversion2_1_3()

        openprecastpanelmixproportioninputsversion2_1_3()

        openfrmaci211inputsversion2_1_3()


        openfrmprecastpanelaci211inputsversion2_1_3()


        openmaterialpropertiesinputsversion2_1_3()

        openmechanicalpropertiesversion2_1_3()

        openconstructioninputsversion2_1_3()

        opentempinputsversion2_1_3()

        openenvironmentinputsversion2_1_3()

        opencorrosioninputsversion2_1_3()

        ' setdata runs only after every section has been read, so it sees the complete loaded
        ' state.
        frmmembertype.setdata()

        ' The save button is enabled and shown only on the first open, since filebeenopened is set
        ' to True right after this check.
        If frmGeneral.filebeenopened = False Then
            ToolBarButtonSave.Enabled = True
            ToolBarButtonSave.Visible = True
        End If


        frmGeneral.filebeenopened = True
    End Sub

    Public Sub opengeneralinputsversion2_1_3()

        Dim StringPlaceholder As String = " "
        Dim Dateholder As Date
        Dim tempstring As String = " "

        mnusave.Enabled = True
        mnusaveas.Enabled = True
        mnuprint.Enabled = True

        ' The unit fields come first, because later readers such as opendeckdimensionsversion2_1_3
        ' and the corrosion readers choose control limits by unittype.
        Input(1, frmGeneral.unitlength)
        Input(1, frmGeneral.unitweight)
        Input(1, frmGeneral.unittype)
        frmGeneral.newunittype = frmGeneral.unittype
        Input(1, frmGeneral.unitdegree)
        Input(1, frmGeneral.unitH)
        Input(1, frmGeneral.unitF)
        Input(1, frmGeneral.cbochlorideunits.Text)

        Dim holdingstring As String = ""
        ' The analysis duration is stored as its display text, such as "7 days", and mapped back
        ' to a number here; unrecognized text leaves the control's value unchanged. The
        ' environment reader later uses this value plus one as its day count.
        Input(1, holdingstring)

        Select Case holdingstring
            Case "1 day"
                frmGeneral.nudtempduration.Value = 1
            Case "2 days"
                frmGeneral.nudtempduration.Value = 2
            Case "3 days"
                frmGeneral.nudtempduration.Value = 3
            Case "4 days"
                frmGeneral.nudtempduration.Value = 4
            Case "5 days"
                frmGeneral.nudtempduration.Value = 5
            Case "6 days"
                frmGeneral.nudtempduration.Value = 6
            Case "7 days"
                frmGeneral.nudtempduration.Value = 7
            Case "14 days"
                frmGeneral.nudtempduration.Value = 14
        End Select

        Input(1, frmGeneral.cboreliability.Text)
        Input(1, frmGeneral.cboplacementtime.Text)
        ' The state and the project location are read into locals first and then copied to the
        ' combo box text.
        Input(1, StringPlaceholder)
        Input(1, tempstring)
        frmGeneral.cbostate.Text = StringPlaceholder
        frmGeneral.cboprojectlocation.Text = tempstring
        Input(1, Dateholder)
        frmGeneral.MonthCalendar1.SelectionStart = Dateholder

    End Sub

    Public Sub openmembershapeinputsversion2_1_3()
        Input(1, frmshape.surrounded)
        ' surroundtemp keeps a copy of the loaded surrounded value on this form.
        surroundtemp = frmshape.surrounded
        Input(1, frmshape.Choice)

        frmshape.optshape(frmshape.Choice)

        ' Choices 1 and 15 both check rectangularcolumn, and any value outside 1 to 15 checks no
        ' button.
        Select Case frmshape.Choice
            Case 1
                frmshape.rectangularcolumn.Checked = True
            Case 2
                frmshape.rectangularfooting.Checked = True
            Case 3
                frmshape.partiallysubmerged.Checked = True
            Case 4
                frmshape.rectanglecap.Checked = True
            Case 5
                frmshape.tshapecap.Checked = True
            Case 6
                frmshape.circularcolumn.Checked = True
            Case 7
                frmshape.radprecastpanel.Checked = True
            Case 8
                frmshape.radpandeck.Checked = True
            Case 9
                frmshape.raddeckwoodforms.Checked = True
            Case 10
                frmshape.raddeckuserdefined.Checked = True
            Case 11
                frmshape.radboxbeam.Checked = True
            Case 12
                frmshape.radtypeIV.Checked = True
            Case 13
                frmshape.radU40.Checked = True
            Case 14
                frmshape.radU54.Checked = True
            Case 15
                frmshape.rectangularcolumn.Checked = True
        End Select

        Input(1, frmmembertype.membertypeid)

        ' All three toolbars and the controls that are not common to every member type are hidden
        ' before one member-type display is set up. An id outside 1 to 4 leaves them all hidden,
        ' and a bridge deck (id 2) also gets newcorrosioninputs.
        toolBarbridgedeck.Visible = False
        toolBar1.Visible = False
        toolbarprecastbeams.Visible = False
        frmmembertype.hideallnotincommon()
        Select Case frmmembertype.membertypeid
            Case 1
                frmmembertype.setupmassconcretedisplay()
            Case 2
                frmmembertype.setupbridgedeckdisplay()
                frmmembertype.newcorrosioninputs()
            Case 3
                frmmembertype.setupprecastconcretedisplay()
            Case 4
                frmmembertype.setuppavementdisplay()
        End Select
        frmmembertype.addtemperatureanalysisdurationchoices()
        frmmembertype.membertypeselected = True
        frmmembertype.startnewfile = True

        showmembertypes()


        ' The dimension fields of every shape are read whatever the value of Choice, so this part
        ' of the file has the same layout for every member.
        Input(1, frmrectangularcolumn.chksubmerged.Checked)
        Input(1, frmrectangularcolumn.rectcolwidth)
        Input(1, frmrectangularcolumn.rectcoldepth)

        Input(1, frmrectangularfooting.chksoil.Checked)
        Input(1, frmrectangularfooting.chksubmerged.Checked)
        Input(1, frmrectangularfooting.rectfootwidth)
        Input(1, frmrectangularfooting.rectfootdepth)
        Input(1, frmrectangularfooting.rectfootlength)
        Input(1, frmrectangularfooting.rad2danalysis.Checked)
        Input(1, frmrectangularfooting.rad3danalysis.Checked)

        Input(1, frmpartiallysubmerged.chksoil.Checked)
        Input(1, frmpartiallysubmerged.partsubwidth)
        Input(1, frmpartiallysubmerged.partsubdepth)
        Input(1, frmpartiallysubmerged.partsubwaterdepth)
        Input(1, frmpartiallysubmerged.partsublength)
        Input(1, frmpartiallysubmerged.rad2danalysis.Checked)
        Input(1, frmpartiallysubmerged.rad3danalysis.Checked)

        Input(1, frmTshapedcap.Tshapewidth)
        Input(1, frmTshapedcap.Tshapeheight)
        Input(1, frmTshapedcap.Tshapeseatheight)
        Input(1, frmTshapedcap.Tshapetopwidth)

        Input(1, frmrectangularcap.rectcapwidth)
        Input(1, frmrectangularcap.rectcapdepth)
        Input(1, frmrectangularcap.chkdolphin.Checked)

        Input(1, frmcircularcolumn.chksubmerged.Checked)
        Input(1, frmcircularcolumn.chksoil.Checked)
        Input(1, frmcircularcolumn.circcolumndiameter)
    End Sub


    Public Sub opendeckdimensionsversion2_1_3()

        Dim x As Integer = 1
        Dim lengthunitconverter As Double '0.5932764
        Dim feetunitconverter As Double '0.3048
        Dim inchesunitconverter As Double
        Dim megapascalunitconverter As Double
        Dim poundspersquareunitconverter As Double
        Dim NumberDecimalPlaces As Integer = 4

        ' Unit type 1 uses a factor of 1, which keeps inches and psi. Any other unit type converts
        ' inches to millimetres with 25.4 and psi to MPa with 0.006894744825494008.
        If frmGeneral.unittype = 1 Then
            lengthunitconverter = 1
            feetunitconverter = 1
            inchesunitconverter = 1
            megapascalunitconverter = 1
            poundspersquareunitconverter = 1
        Else
            lengthunitconverter = 0.5932764
            feetunitconverter = 0.3048
            inchesunitconverter = 25.4
            megapascalunitconverter = 0.17622803939595935
            poundspersquareunitconverter = 0.006894744825494008
        End If
        ' The maximum is reset to the psi value before it is converted, so each open starts from
        ' 15000 rather than multiplying an already converted limit a second time.
        frmmechanicalproperties.nudfult.Maximum = 15000
        ' The English maximum is converted, so 15000 psi becomes a metric maximum of 103.4212.
        frmmechanicalproperties.nudfult.Maximum = Round(frmmechanicalproperties.nudfult.Maximum * poundspersquareunitconverter, NumberDecimalPlaces)

        ' The minimums are set before the maximums and are not converted. The maximums are reset
        ' to inch values and then scaled, so in millimetres 14 becomes 355.6, 4 becomes 101.6, 13
        ' becomes 330.2 and 8 becomes 203.2.
        frmdeckdimensions.nuddeckthickness.Minimum = 3
        frmdeckdimensions.nudprecastpanelthickness.Minimum = 2
        frmdeckdimensions.nudcoverdepth.Minimum = 0.5
        frmdeckdimensions.nudbottommatcover.Minimum = 2

        frmdeckdimensions.nuddeckthickness.Maximum = 14
        frmdeckdimensions.nudprecastpanelthickness.Maximum = 8
        frmdeckdimensions.nudcoverdepth.Maximum = 4
        frmdeckdimensions.nudbottommatcover.Maximum = 13

        frmdeckdimensions.nuddeckthickness.Maximum = Round(frmdeckdimensions.nuddeckthickness.Maximum * inchesunitconverter, NumberDecimalPlaces)
        frmdeckdimensions.nudcoverdepth.Maximum = Round(frmdeckdimensions.nudcoverdepth.Maximum * inchesunitconverter, NumberDecimalPlaces)
        frmdeckdimensions.nudbottommatcover.Maximum = Round(frmdeckdimensions.nudbottommatcover.Maximum * inchesunitconverter, NumberDecimalPlaces)
        frmdeckdimensions.nudprecastpanelthickness.Maximum = Round(frmdeckdimensions.nudprecastpanelthickness.Maximum * inchesunitconverter, NumberDecimalPlaces)

        ' The pavement limits follow the same pattern, and the 24 inch maximum becomes 609.6
        ' millimetres when metric units are in use.
        frmpavementdimensions.nudpavementthickness.Minimum = 4
        frmpavementdimensions.nudsubbase1thickness.Minimum = 1
        frmpavementdimensions.nudsubbase2thickness.Minimum = 1

        frmpavementdimensions.nudpavementthickness.Maximum = 24
        frmpavementdimensions.nudsubbase1thickness.Maximum = 24
        frmpavementdimensions.nudsubbase2thickness.Maximum = 24

        frmpavementdimensions.nudpavementthickness.Maximum = Round(frmpavementdimensions.nudpavementthickness.Maximum * inchesunitconverter, NumberDecimalPlaces)
        frmpavementdimensions.nudsubbase1thickness.Maximum = Round(frmpavementdimensions.nudsubbase1thickness.Maximum * inchesunitconverter, NumberDecimalPlaces)
        frmpavementdimensions.nudsubbase2thickness.Maximum = Round(frmpavementdimensions.nudsubbase2thickness.Maximum * inchesunitconverter, NumberDecimalPlaces)

        ' The deck values are read only after the limits above are in place, so a stored value in
        ' the active unit system fits its control's range.
        Input(1, frmdeckdimensions.nuddeckthickness.Value)
        Input(1, frmdeckdimensions.nudcoverdepth.Value)
        Input(1, frmdeckdimensions.nudnummatssteel.Value)
        Input(1, frmdeckdimensions.nudbottommatcover.Value)
        Input(1, frmdeckdimensions.chkprecastpanel.Checked)
        Input(1, frmdeckdimensions.nudprecastpanelthickness.Value)


    End Sub


End Class
