' Restores a saved project written in the 2.2.0 layout by reading values one at a time from file
' number 1, which must already be open for sequential input, into fields and controls on several
' other forms. Each routine reads a fixed series of values, and that order must match the order in
' which they were written, or every later value shifts into the wrong field. The deck dimensions
' routine scales control limits by frmGeneral.unittype, so the general inputs routine must have
' read the unit type first. The member shape and member type values read here decide which radio
' buttons, toolbars and member-type displays are shown before the remaining dimensions are loaded.
Partial Public Class formtoc
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region


#Region "Open menu items"

    ''' <summary>
    ''' Reads the general project settings in this order: units, chloride units, analysis duration,
    ''' reliability, placement time, state, location and date. It also enables the save, save as and
    ''' print menu items, so a file that has been opened can be saved or printed.
    ''' </summary>
    Public Sub opengeneralinputsversion2_2_0()

        'version 2.2.0

        Dim date1 As Date
        Dim state As String = " "
        Dim location As String = " "

        mnusave.Enabled = True
        mnusaveas.Enabled = True
        mnuprint.Enabled = True

        Input(1, frmGeneral.unitlength)
        Input(1, frmGeneral.unitweight)
        Input(1, frmGeneral.unittype)
        ' Copies the unit type just read into newunittype, so both hold the same value right after
        ' opening.
        frmGeneral.newunittype = frmGeneral.unittype
        Input(1, frmGeneral.unitdegree)
        Input(1, frmGeneral.unitH)
        Input(1, frmGeneral.unitF)
        Input(1, frmGeneral.cbochlorideunits.Text)

        Dim duration As String = ""
        Input(1, duration)

        ' Maps the stored duration text to a day count. For example, "14 days" sets the control to
        ' 14. Any other text leaves nudtempduration at whatever value it already had.
        Select Case duration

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
        ' State and location are read into local strings and then copied to the combo boxes, so
        ' both values are read before either combo box is set.
        Input(1, state)
        Input(1, location)

        frmGeneral.cbostate.Text = state
        frmGeneral.cboprojectlocation.Text = location
        ' The saved date becomes the calendar's selection start.
        Input(1, date1)
        frmGeneral.MonthCalendar1.SelectionStart = date1

    End Sub

    ''' <summary>
    ''' Reads the member shape, the member type and then the dimensions of every shape form. All of
    ''' these values are read no matter which shape is chosen, because the file holds them all in
    ''' sequence.
    ''' </summary>
    Public Sub openmembershapeinputsversion2_2_0()

        'version 2.2.0

        Input(1, frmshape.surrounded)
        ' Keeps a copy of the surrounded value in surroundtemp after reading it.
        surroundtemp = frmshape.surrounded

        Input(1, frmshape.Choice)
        ' optshape is given the stored choice before the matching radio button is checked. Choice
        ' 15 checks the same rectangular column button as choice 1, and values outside 1 to 15
        ' check no button.
        frmshape.optshape(frmshape.Choice)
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

        ' All three toolbars are hidden and the non-common controls are cleared before one
        ' member-type display is set up, so only the display for the stored type is left showing.
        ' A bridge deck (type 2) also gets newcorrosioninputs.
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
        ' After the display is rebuilt, the member type is marked as selected and the file is
        ' flagged as new on frmmembertype, and then showmembertypes is called.
        frmmembertype.membertypeselected = True
        frmmembertype.startnewfile = True
        Call showmembertypes()

        ' From here on, the dimensions for each shape form are read in a fixed form order:
        ' rectangular column, footing, partially submerged, T-shaped cap, rectangular cap and
        ' circular column.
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

    ''' <summary>
    ''' Sets the allowed ranges of the deck and pavement numeric controls for the current unit
    ''' system before reading the saved values into them.
    ''' </summary>
    Public Sub opendeckdimensionsversion2_2_0()

        'version 2.2.0

        Dim files As Integer = 1

        Dim hexunit As Double
        Dim lengthunit As Double
        Dim thicknessunit As Double
        Dim areaunit As Double
        Dim fultunits As Double
        Dim decimals As Integer = 4

        ' Unit type 1 keeps every factor at 1. Any other unit type uses metric factors, such as
        ' 25.4 for thickness and 0.006894744825494008 for the strength limit.
        If frmGeneral.unittype = 1 Then
            hexunit = 1
            lengthunit = 1
            thicknessunit = 1
            areaunit = 1
            fultunits = 1
        Else
            hexunit = 0.5932764
            lengthunit = 0.3048
            thicknessunit = 25.4
            areaunit = 0.17622803939595935
            fultunits = 0.006894744825494008
        End If

        'conversions
        frmmechanicalproperties.nudfult.Maximum = 15000
        ' The maximum is scaled: 15000 * 0.006894744825494008 = 103.4212 after rounding to 4
        ' decimals. With unit type 1 it stays 15000.
        frmmechanicalproperties.nudfult.Maximum = Math.Round(frmmechanicalproperties.nudfult.Maximum * fultunits, decimals)

        ' Each maximum is first reset to its base value and only then multiplied. This keeps the
        ' scaling from compounding if a file is opened more than once. The minimums are set in
        ' base values and are not multiplied.
        frmdeckdimensions.nuddeckthickness.Minimum = 3
        frmdeckdimensions.nudprecastpanelthickness.Minimum = 2
        frmdeckdimensions.nudcoverdepth.Minimum = 0.5
        frmdeckdimensions.nudbottommatcover.Minimum = 2

        frmdeckdimensions.nuddeckthickness.Maximum = 14
        frmdeckdimensions.nudprecastpanelthickness.Maximum = 8
        frmdeckdimensions.nudcoverdepth.Maximum = 4
        frmdeckdimensions.nudbottommatcover.Maximum = 13

        ' With metric factors, the deck maximums become 14 × 25.4 = 355.6, 4 × 25.4 = 101.6, 13 ×
        ' 25.4 = 330.2 and 8 × 25.4 = 203.2, rounded to 4 decimals.
        frmdeckdimensions.nuddeckthickness.Maximum = Math.Round(frmdeckdimensions.nuddeckthickness.Maximum * thicknessunit, decimals)
        frmdeckdimensions.nudcoverdepth.Maximum = Math.Round(frmdeckdimensions.nudcoverdepth.Maximum * thicknessunit, decimals)
        frmdeckdimensions.nudbottommatcover.Maximum = Math.Round(frmdeckdimensions.nudbottommatcover.Maximum * thicknessunit, decimals)
        frmdeckdimensions.nudprecastpanelthickness.Maximum = Math.Round(frmdeckdimensions.nudprecastpanelthickness.Maximum * thicknessunit, decimals)

        frmpavementdimensions.nudpavementthickness.Minimum = 4
        frmpavementdimensions.nudsubbase1thickness.Minimum = 1
        frmpavementdimensions.nudsubbase2thickness.Minimum = 1

        frmpavementdimensions.nudpavementthickness.Maximum = 24
        frmpavementdimensions.nudsubbase1thickness.Maximum = 24
        frmpavementdimensions.nudsubbase2thickness.Maximum = 24

        ' Each pavement and subbase maximum becomes 24 × 25.4 = 609.6 with metric factors, or
        ' stays at 24 otherwise.
        frmpavementdimensions.nudpavementthickness.Maximum = Math.Round(frmpavementdimensions.nudpavementthickness.Maximum * thicknessunit, decimals)
        frmpavementdimensions.nudsubbase1thickness.Maximum = Math.Round(frmpavementdimensions.nudsubbase1thickness.Maximum * thicknessunit, decimals)
        frmpavementdimensions.nudsubbase2thickness.Maximum = Math.Round(frmpavementdimensions.nudsubbase2thickness.Maximum * thicknessunit, decimals)

        ' The values are read only after the limits are set. A NumericUpDown throws
        ' ArgumentOutOfRangeException when given a value outside its Minimum and Maximum, so a
        ' large metric value needs the scaled maximum already in place.
        Input(1, frmdeckdimensions.nuddeckthickness.Value)
        Input(1, frmdeckdimensions.nudcoverdepth.Value)
        Input(1, frmdeckdimensions.nudnummatssteel.Value)
        Input(1, frmdeckdimensions.nudbottommatcover.Value)
        Input(1, frmdeckdimensions.chkprecastpanel.Checked)
        Input(1, frmdeckdimensions.nudprecastpanelthickness.Value)

        ' The pavement values are read right after the deck values, whichever member type is in
        ' use.
        Input(1, frmpavementdimensions.nudpavementthickness.Value)
        Input(1, frmpavementdimensions.nudsubbase1thickness.Value)
        Input(1, frmpavementdimensions.cbosubbase1type.Text)
        Input(1, frmpavementdimensions.chksecondsubbase.Checked)
        Input(1, frmpavementdimensions.cbosubbase2type.Text)
        Input(1, frmpavementdimensions.nudsubbase2thickness.Value)
        Input(1, frmpavementdimensions.cbosubgrade.Text)

    End Sub

    ''' <summary>
    ''' Reads the mixture inputs in this order: which supplementary materials are selected, the
    ''' material contents and CaO amounts, the admixture check boxes, and then the cement, water and
    ''' water-reducer figures.
    ''' </summary>
    Public Sub openmixtureproportioninputsversion2_2_0()

        'version 2.2.0

        Input(1, frmmixtureproportioninputs.cboclassc.Checked)
        Input(1, frmmixtureproportioninputs.cboclassf.Checked)
        Input(1, frmmixtureproportioninputs.cboslag.Checked)
        Input(1, frmmixtureproportioninputs.cbosilicafume.Checked)
        Input(1, frmmixtureproportioninputs.chkultrafine.Checked)

        ' The content fields are read in a fixed order: cement, water, coarse aggregate, fine
        ' aggregate, air, class C, class C CaO, class F, class F CaO, slag, silica fume and
        ' ultrafine.
        Input(1, frmmixtureproportioninputs.cementcontent)
        Input(1, frmmixtureproportioninputs.watercontent)
        Input(1, frmmixtureproportioninputs.coarseaggregatecontent)
        Input(1, frmmixtureproportioninputs.fineaggregatecontent)
        Input(1, frmmixtureproportioninputs.aircontent)
        Input(1, frmmixtureproportioninputs.classccontent)
        Input(1, frmmixtureproportioninputs.classcCaO)
        Input(1, frmmixtureproportioninputs.classfcontent)
        Input(1, frmmixtureproportioninputs.classfCaO)
        Input(1, frmmixtureproportioninputs.slagcontent)
        Input(1, frmmixtureproportioninputs.silicafumecontent)
        Input(1, frmmixtureproportioninputs.ultrafinecontent)

        Input(1, frmmixtureproportioninputs.chklowrange.Checked)
        Input(1, frmmixtureproportioninputs.chkmidrange.Checked)
        Input(1, frmmixtureproportioninputs.chkhighrange.Checked)
        Input(1, frmmixtureproportioninputs.chkpchrwr.Checked)
        Input(1, frmmixtureproportioninputs.chkretarder.Checked)
        Input(1, frmmixtureproportioninputs.chkaccelerator.Checked)
        Input(1, frmmixtureproportioninputs.chkdci.Checked)
        Input(1, frmmixtureproportioninputs.chksra.Checked)

        ' The sacks of cement, water per sack and both water ratios are read from the file as
        ' stored, not worked out again here.
        Input(1, frmmixtureproportioninputs.sackscement)
        Input(1, frmmixtureproportioninputs.waterpersack)
        Input(1, frmmixtureproportioninputs.watertocement)
        Input(1, frmmixtureproportioninputs.watertocementitious)
        Input(1, frmmixtureproportioninputs.waterreducertype)

    End Sub

    ''' <summary>
    ''' Reads the precast panel concrete mixture into frmprecastpanelmixproportions, in the same
    ''' field order as the main mixture routine, so the panel mix is stored separately from the main
    ''' mix.
    ''' </summary>
    Public Sub openprecastpanelmixproportioninputsversion2_2_0()

        'version 2.2.0

        Input(1, frmprecastpanelmixproportions.cboclassc.Checked)
        Input(1, frmprecastpanelmixproportions.cboclassf.Checked)
        Input(1, frmprecastpanelmixproportions.cboslag.Checked)
        Input(1, frmprecastpanelmixproportions.cbosilicafume.Checked)
        Input(1, frmprecastpanelmixproportions.chkultrafine.Checked)

        ' These content values follow the same order as the main mixture, starting with cement,
        ' water and aggregates and ending with slag, silica fume and ultrafine.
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

        Input(1, frmprecastpanelmixproportions.chklowrange.Checked)
        Input(1, frmprecastpanelmixproportions.chkmidrange.Checked)
        Input(1, frmprecastpanelmixproportions.chkhighrange.Checked)
        Input(1, frmprecastpanelmixproportions.chkpchrwr.Checked)
        Input(1, frmprecastpanelmixproportions.chkretarder.Checked)
        Input(1, frmprecastpanelmixproportions.chkaccelerator.Checked)
        Input(1, frmprecastpanelmixproportions.chkdci.Checked)
        Input(1, frmprecastpanelmixproportions.chksra.Checked)

        ' The last five values read are sacks of cement, water per sack, water to cement, water to
        ' cementitious and water reducer type.
        Input(1, frmprecastpanelmixproportions.sackscement)
        Input(1, frmprecastpanelmixproportions.waterpersack)
        Input(1, frmprecastpanelmixproportions.watertocement)
        Input(1, frmprecastpanelmixproportions.watertocementitious)
        Input(1, frmprecastpanelmixproportions.waterreducertype)

    End Sub

#End Region

End Class
