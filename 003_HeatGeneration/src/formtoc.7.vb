' Restores a saved project by reading comma-delimited fields in a fixed order from file number 1
' with the Input statement, writing each value straight into controls and fields of the other
' input forms. openfileversion1_1_1 drives the load, calling one reader per form in the order
' their fields appear in the file, so each reader starts where the previous one stopped.
' Reordering calls or reads shifts every later value onto the wrong target. Some fields exist only
' when a flag read just before them is set, and some readers hand values to later ones through
' shared fields such as tempplacementtemp.
Imports GeneralMatrix.Matrix
Imports UserControls.XPPanel
Imports UserControls.AutoListControl
Imports System.Drawing.Imaging
Imports UserControls.UserControl1
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class formtoc
    Inherits System.Windows.Forms.Form

#Region " Variables for calculations"
    '2.0  Material Properties Input Variables
    '2.1  Placement date
    '2.2  Weather
    'Temperatures are entered in the material properties form so they can be applied to other mat. props. forms
    'Other members of the form
    '3.0  Environmental data inputs for the project duration
#End Region


#Region " toolbars and menus variables "
#End Region

#Region " Forms Variable "
#End Region


    ''' <summary>
    ''' Reads the mix design inputs for frmaci211. Every Input here consumes one field, including
    ''' those read into locals, so the count and order must match the saved layout exactly.
    ''' </summary>
    Public Sub openfrmaci211inputsversion1_1_0()
        Dim cnt1, cnt2 As Integer
        Dim tempaddmixture As Double
        Dim tempaddsoreg As Boolean
        Dim defaultgradation As Integer

        Input(1, frmaci211.nudspecifiedstrength.Value)
        frmaci211.cbonumberstddevtests.Text = frmGeneral.deffrmaci211cbonumberstddevtests

        ' The value read into this local is not applied to the form, but reading it keeps the
        ' following fields aligned.
        Input(1, tempaddmixture)


        Input(1, frmaci211.nudair.Value)
        Input(1, frmaci211.nudslump.Value)
        Input(1, frmaci211.nudstandarddeviation.Value)
        ' The gradation index is read first and applied through assigndefaultgradation before the
        ' remaining fields are read.
        Input(1, defaultgradation)
        'load up gradation table
        frmaci211.assigndefaultgradation(defaultgradation)

        Input(1, frmaci211.radnegligible.Checked)
        Input(1, frmaci211.chkdeicing.Checked)
        Input(1, frmaci211.chkfreezingthawing.Checked)
        Input(1, frmaci211.chklowpermeability.Checked)
        Input(1, tempaddsoreg)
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
        ' Reads 6 rows by 16 columns, row by row, for 96 values in total. Rows are indexed from 1
        ' and columns from 0, so the first value goes to aggregatesieve(1, 0) and the last to
        ' aggregatesieve(6, 15).
        For cnt1 = 1 To 6
            For cnt2 = 0 To 15
                Input(1, frmaci211.aggregatesieve(cnt1, cnt2))
            Next
        Next

        ' The sieve array was filled directly, so the coarse and fine displays are rebuilt from it
        ' only after all 96 values are in.
        frmaci211.reloadsievecoarsedata()
        frmaci211.reloadsievefinedata()
    End Sub
    ''' <summary>
    ''' Reads cement chemistry and the hydration and maturity parameters into frmmaterialinputs,
    ''' then chooses the maturity method on frmmechanicalproperties.
    ''' </summary>
    Public Sub openmaterialpropertiesinputsversion1_1_0()
        Dim tempmanualcement As Boolean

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
        Dim tempna2oequivalent As Double
        ' Only the combined alkali value is stored. It is split so that Na2O + 0.658 × K2O gives
        ' it back, with one third carried by Na2O and two thirds by the K2O term. For example, 0.6
        ' gives Na2O = 0.2 and K2O = 0.4 / 0.658 ≈ 0.608.
        Input(1, tempna2oequivalent)
        frmmaterialinputs.Na2O = tempna2oequivalent / 3.0
        frmmaterialinputs.K2O = ((tempna2oequivalent / 3.0) * 2) / 0.658
        'added version 1.0.4 to handle change of units for these values
        Input(1, frmmaterialinputs.actenergy)
        tempactenergy = frmmaterialinputs.actenergy     'Added version 1.0.4 to help with decimal display of dateinput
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
        'Temperatures are entered in the material properties form so they can be applied to other mat. props. forms
        Input(1, tempmanualcement)
        ' The layout depends on this flag. When it is True, the file holds no Q or Tr fields and
        ' fixed values of 0 and 293 are used with the Nurse-Saul option. When it is False, two
        ' more fields are read for the equivalent-age option.
        If tempmanualcement = True Then
            frmmechanicalproperties.radnursesaul.Checked = True
            frmmechanicalproperties.equivageQ = 0
            frmmechanicalproperties.equivageTr = 293
        Else
            frmmechanicalproperties.radequivalentage.Checked = True
            Input(1, frmmechanicalproperties.equivageQ)
            Input(1, frmmechanicalproperties.equivageTr)

        End If
        'both below added version1.0.04
        Input(1, frmmechanicalproperties.a)
        Input(1, frmmechanicalproperties.b)
    End Sub
    ''' <summary>
    ''' Reads form, curing and footing construction inputs into frmconstructioninputs.
    ''' </summary>
    Public Sub openconstructioninputsversion1_1_0()
        Dim temprvalue As Double
        Dim tempfootinginsulated As Boolean

        Input(1, frmconstructioninputs.cboformcolor.Text)
        Input(1, frmconstructioninputs.cboformtype.Text)
        Input(1, frmconstructioninputs.removalage)
        ' The bounds of both R-value controls are set before any Value is assigned, because a
        ' NumericUpDown rejects a Value outside its Minimum and Maximum.
        frmconstructioninputs.nudrvalue.Maximum = 11.348931798D
        frmconstructioninputs.nudrvalue.Minimum = 0.0440570098489898D
        frmconstructioninputs.nudformRvalue.Maximum = 11.348931798D
        frmconstructioninputs.nudformRvalue.Minimum = 0.0440570098489898D
        Input(1, temprvalue)
        ' With unittype 0 the stored R-value is used as is. Otherwise it is divided by 12, so a
        ' stored 24 becomes 2. Both controls always receive the same number.
        If frmGeneral.unittype = 0 Then
            frmconstructioninputs.nudrvalue.Value = CDec(temprvalue)
            frmconstructioninputs.nudformRvalue.Value = CDec(temprvalue)
        Else
            frmconstructioninputs.nudrvalue.Value = CDec(temprvalue / 12.0)
            frmconstructioninputs.nudformRvalue.Value = CDec(temprvalue / 12.0)
        End If

        ' The constituent option is checked first, so the value read next for the manual option
        ' decides which placement option ends up selected.
        frmconstructioninputs.radconstituenttemperatures.Checked = True
        Input(1, frmconstructioninputs.radmanualplacement.Checked)
        Input(1, frmconstructioninputs.placementtemp)
        ' Saved here so that opentempinputsversion1_1_0, which must run later, can put this value
        ' back.
        tempplacementtemp = frmconstructioninputs.placementtemp     'Added version 1.0.4 to help with decimal display of effective date input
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
        Input(1, tempfootinginsulated)
        Input(1, frmconstructioninputs.cbocapbottom.Text)
        Input(1, frmconstructioninputs.chkdepthformliner.Checked)
        Input(1, frmconstructioninputs.chkwidthformliner.Checked)
        Input(1, frmconstructioninputs.formbottomthick)
        Input(1, frmconstructioninputs.chkfootingsidesshaded.Checked)

    End Sub
    ''' <summary>
    ''' Reads the constituent temperatures, moisture and absorption values into frmtempinputs.
    ''' </summary>
    Public Sub opentempinputsversion1_1_0()

        Input(1, frmtempinputs.cementtemp)
        Input(1, frmtempinputs.watertemp)
        Input(1, frmtempinputs.iceamount)
        Input(1, frmtempinputs.coarsetemp)
        Input(1, frmtempinputs.finetemp)
        Input(1, frmtempinputs.coarsepercentmoist)
        Input(1, frmtempinputs.finepercentmoist)
        Input(1, frmtempinputs.coarseabsorption)
        Input(1, frmtempinputs.fineabsorption)
        ' Depends on openconstructioninputsversion1_1_0 having stored tempplacementtemp. Assigning
        ' it last overrides any placement temperature that was set while the constituent values
        ' above were assigned.
        frmconstructioninputs.placementtemp = tempplacementtemp     'Added version 1.0.4 to help with problems with placement temperatures >=100 degress F not displayed properly in the inputs
    End Sub
    ''' <summary>
    ''' Reads the manual weather flags and, for each flag that is set, the manual series. It then
    ''' runs the refresh steps that make the forms recompute from everything loaded, and shows
    ''' frmGeneral.
    ''' </summary>
    Public Sub openenvironmentinputsversion1_1_0()
        Dim cnt1 As Integer
        Dim tempweathertime As Integer

        frmenvironment.calcweather()
        Input(1, frmenvironment.chkmanualtemp.Checked)     'changed from retrieving data to calculating data so this stays
        Input(1, frmenvironment.chkmanualhumidity.Checked) 'changed from retrieving data to calculating data so this stays
        Input(1, frmenvironment.chkmanualwind.Checked)      'changed from retrieving data to calculating data so this stays
        Input(1, frmenvironment.chkmanualcloud.Checked)     'changed from retrieving data to calculating data so this stays
        ' Run again after the flags are known, so that every grid slot has a default before manual
        ' values are laid over it.
        frmenvironment.calcweather()       'not all the weather data is retrieved here only the intervals.  This needs to be set
        'calcweather places default weather in environmentdata and the environmentinputs forms
        'needs to be done for tempweathertimes only tempweathertime -1 spaces on the grid need to have default entries
        tempweathertime = CInt(frmGeneral.nudtempduration.Value + 1)

        ' Manual temperature data appears in the file only when this flag is set, as a minimum and
        ' maximum pair per entry in slice 1.
        If frmenvironment.chkmanualtemp.Checked = True Then
            For cnt1 = 1 To tempweathertime

                Input(1, frmenvironment.newminandmaxes(1, cnt1 - 1, 0))
                Input(1, frmenvironment.newminandmaxes(1, cnt1 - 1, 1))
            Next

            frmenvironment.reloadtempdata()
        End If

        ' Humidity follows the same pattern in slice 2, as pairs per entry.
        If frmenvironment.chkmanualhumidity.Checked = True Then
            For cnt1 = 1 To tempweathertime

                Input(1, frmenvironment.newminandmaxes(2, cnt1 - 1, 0))
                Input(1, frmenvironment.newminandmaxes(2, cnt1 - 1, 1))
            Next

            frmenvironment.reloadhumiditydata()
        End If

        ' Wind stores a single value per entry, in slice 3 at position 0.
        If frmenvironment.chkmanualwind.Checked = True Then
            For cnt1 = 1 To tempweathertime

                Input(1, frmenvironment.newminandmaxes(3, cnt1 - 1, 0))
            Next

            frmenvironment.reloadwinddata()
        End If
        ' Cloud values go into a flat array, one per entry, before the display is reloaded.
        If frmenvironment.chkmanualcloud.Checked = True Then
            For cnt1 = 1 To tempweathertime

                Input(1, frmenvironment.clouddata(cnt1 - 1))
            Next

            frmenvironment.reloadclouddata(True)
        End If


        Controls.Add(toolBar1)

        formhide()
        ' A CheckedChanged handler runs only when the value actually changes. Switching to True
        ' and back to False makes any handler attached to this box run while leaving it unchecked.
        If frmmaterialinputs.cbomanualhydration.Checked = False Then
            frmmaterialinputs.cbomanualhydration.Checked = True
            frmmaterialinputs.cbomanualhydration.Checked = False
        End If
        'ADDED VERSION1.0.10 handles sealing concrete go to manual sealing and back to membrane sealing to ensure calcs are done correctly in construction prediction
        If frmmaterialinputs.chksealmanualhydration.Checked = False Then
            frmmaterialinputs.chksealmanualhydration.Checked = True
            frmmaterialinputs.chksealmanualhydration.Checked = False
        End If

        frmGeneral.Show()
        ' Cleared as the last step, after every weather assignment above has been made.
        frmenvironment.changeweather = False
    End Sub


    ''' <summary>
    ''' Top-level loader. The calls run in the same order as the sections of the file, and the
    ''' construction reader must come before the temperature reader because of the shared placement
    ''' temperature.
    ''' </summary>
    Public Sub openfileversion1_1_1()
        Call opengeneralinputsversion1_1_1()
        openmembershapeinputsversion1_1_1()
        opendeckdimensionsversion2_0_2()
        openmixtureproportioninputsversion1_1_0()
        openprecastpanelmixproportioninputsversion2_0_2()
        openfrmaci211inputsversion1_1_0()
        openfrmprecastpanelaci211inputsversion2_0_2()
        openmaterialpropertiesinputsversion2_0_1()
        openmechanicalpropertiesversion2_0_1()
        openconstructioninputsversion2_0_1()
        opentempinputsversion2_0_1()
        openenvironmentinputsversion2_0_1()
        opencorrosioninputsversion2_0_1()
        ' Called only after every section has been read, so it sees the complete restored state.
        frmmembertype.setdata()
        ' The save button is enabled and shown only on the first file opened. The flag is set
        ' afterwards, so later opens skip this step.
        If (frmGeneral.filebeenopened = False) Then
            ToolBarButtonSave.Enabled = True
            ToolBarButtonSave.Visible = True
        End If
        frmGeneral.filebeenopened = True
    End Sub
    ''' <summary>
    ''' Reads unit settings, duration, reliability, placement time, location and placement date into
    ''' frmGeneral, and enables the save and print menus.
    ''' </summary>
    Public Sub opengeneralinputsversion1_1_1()
        Dim temppdate As Date
        Dim tempproject As String
        Dim tempstate As String

        tempstate = " "
        tempproject = " "

        mnusave.Enabled = True
        mnusaveas.Enabled = True
        mnuprint.Enabled = True


        Input(1, frmGeneral.unitlength)
        Input(1, frmGeneral.unitweight)
        Input(1, frmGeneral.unittype)
        ' Keeps newunittype equal to the loaded unittype.
        frmGeneral.newunittype = frmGeneral.unittype
        Input(1, frmGeneral.unitdegree)
        Input(1, frmGeneral.unitH)
        Input(1, frmGeneral.unitF)


        Input(1, frmGeneral.cbochlorideunits.Text)


        Dim tempstring As String

        tempstring = ""
        Input(1, tempstring)

        ' Only these eight labels are recognised. Any other text leaves nudtempduration at its
        ' current value, and that value later sets how many weather entries the environment reader
        ' expects.
        Select Case tempstring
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
        ' State and project are read into locals initialised to a single space and then copied
        ' into the combo boxes.
        Input(1, tempstate)
        Input(1, tempproject)
        frmGeneral.cbostate.Text = tempstate
        frmGeneral.cboprojectlocation.Text = tempproject
        Input(1, temppdate)
        frmGeneral.MonthCalendar1.SelectionStart = temppdate
    End Sub
    ''' <summary>
    ''' Reads the cross-section choice and the member type, sets up the matching display, then reads
    ''' the dimensions of every shape form whether or not that shape is the one chosen.
    ''' </summary>
    Public Sub openmembershapeinputsversion1_1_1()
        'Cross section inputs
        Input(1, frmshape.surrounded)         'STORE1.VAR
        surroundtemp = frmshape.surrounded                      'Added version 1.0.4 to help with decimal display of Surrounded inputs
        Input(1, frmshape.Choice)                  'REARTH.VAR
        ' optshape is called with the loaded Choice before the matching option button is checked.
        frmshape.optshape(frmshape.Choice)

        ' Choices 1 and 15 both check rectangularcolumn. Any value outside 1 to 15 checks no
        ' option.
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

        ' All three toolbars are hidden first. The setup call for member type 1 to 4 then
        ' configures its own display, and bridge decks (2) also get new corrosion inputs.
        toolBarbridgedeck.Visible = False
        toolBar1.Visible = False
        toolbarprecastbeams.Visible = False

        Call frmmembertype.hideallnotincommon()
        Select Case frmmembertype.membertypeid
            Case 1
                Call frmmembertype.setupmassconcretedisplay()
            Case 2
                Call frmmembertype.setupbridgedeckdisplay()
                Call frmmembertype.newcorrosioninputs()
            Case 3
                Call frmmembertype.setupprecastconcretedisplay()
            Case 4
                Call frmmembertype.setuppavementdisplay()
        End Select

        frmmembertype.membertypeselected = True
        frmmembertype.startnewfile = True
        Call showmembertypes()
        ' From here the file holds the fields of every shape form in a fixed sequence, so all of
        ' them are read even when only one shape is in use.
        Input(1, frmrectangularcolumn.chksubmerged.Checked)
        Input(1, frmrectangularcolumn.rectcolwidth)
        Input(1, frmrectangularcolumn.rectcoldepth)
        'rectangular footing
        Input(1, frmrectangularfooting.chksoil.Checked)
        Input(1, frmrectangularfooting.chksubmerged.Checked)
        Input(1, frmrectangularfooting.rectfootwidth)
        Input(1, frmrectangularfooting.rectfootdepth)
        Input(1, frmrectangularfooting.rectfootlength)
        Input(1, frmrectangularfooting.rad2danalysis.Checked)
        Input(1, frmrectangularfooting.rad3danalysis.Checked)
        'portion of object submerged in water
        Input(1, frmpartiallysubmerged.chksoil.Checked)
        Input(1, frmpartiallysubmerged.partsubwidth)
        Input(1, frmpartiallysubmerged.partsubdepth)
        Input(1, frmpartiallysubmerged.partsubwaterdepth)
        Input(1, frmpartiallysubmerged.partsublength)

        Input(1, frmpartiallysubmerged.rad2danalysis.Checked)
        Input(1, frmpartiallysubmerged.rad3danalysis.Checked)


        'Ashrae T-shape bent cap - platform cap
        Input(1, frmTshapedcap.Tshapewidth)
        Input(1, frmTshapedcap.Tshapeheight)
        Input(1, frmTshapedcap.Tshapeseatheight)
        Input(1, frmTshapedcap.Tshapetopwidth)


        'ashrae rectangular bent cap
        Input(1, frmrectangularcap.rectcapwidth)
        Input(1, frmrectangularcap.rectcapdepth)
        Input(1, frmrectangularcap.chkdolphin.Checked)
        'Ashrae circular column
        Input(1, frmcircularcolumn.chksubmerged.Checked)

        Input(1, frmcircularcolumn.chksoil.Checked)
        Input(1, frmcircularcolumn.circcolumndiameter)
    End Sub

End Class
