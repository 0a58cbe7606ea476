' Restores a saved project by reading values, in a fixed order, from a file that must already be
' open as file number 1, using Visual Basic's Input statement, and writes each value into fields
' and controls on the application's other forms. openfileversion2_0_3 drives the newer layout by
' calling the section readers one after another, so each reader picks up where the previous one
' stopped; the version 2_0_2 readers handle the environment and corrosion sections of the older
' layout. Every Input call consumes the next field, so the sequence of calls must match the order
' in which the file was written. Some sections hold a variable number of values, set by flags or
' counts read earlier.
Imports System.Math
Imports System.Globalization.CultureInfo


Partial Public Class formtoc
    Inherits System.Windows.Forms.Form







    ''' <summary>
    ''' Reads the 2_0_2 environment section: the manual-override flags, then day-by-day series only
    ''' for the overrides that were saved as checked, then the yearly temperature points.
    ''' </summary>
    Public Sub openenvironmentinputsversion2_0_2()

        dim i,j,k as Integer
        Dim title As String


        ' Weather is recalculated once before the manual flags are restored and again after them,
        ' so the second pass runs with the restored flag states.
        Call frmenvironment.calcweather()

        Input(1, frmenvironment.chkmanualtemp.Checked)
        Input(1, frmenvironment.chkmanualhumidity.Checked)
        Input(1, frmenvironment.chkmanualwind.Checked)
        Input(1, frmenvironment.chkmanualcloud.Checked)
        Input(1, frmenvironment.chkmanualyearlytemp.Checked)

        Call frmenvironment.calcweather()

        ' Example: a duration of 7 gives enddate 8, so each loop below reads eight entries,
        ' filling array indices 0 through 7.
        Dim enddate As Integer = frmGeneral.nudtempduration.Value + 1

        If frmenvironment.chkmanualtemp.Checked = True Then
            For i = 1 To enddate

                ' Each day stores a pair for series 1, index 0 then index 1; wind below stores
                ' only index 0 per day.
                Input(1, frmenvironment.newminandmaxes(1, i - 1, 0))
                Input(1, frmenvironment.newminandmaxes(1, i - 1, 1))
            Next
            ' The reload runs only after every day of the series has been read into
            ' newminandmaxes.
            Call frmenvironment.reloadtempdata()

        End If

        If frmenvironment.chkmanualhumidity.Checked = True Then
            For i = 1 To enddate
                Input(1, frmenvironment.newminandmaxes(2, i - 1, 0))
                Input(1, frmenvironment.newminandmaxes(2, i - 1, 1))
            Next
            Call frmenvironment.reloadhumiditydata()

        End If

        If frmenvironment.chkmanualwind.Checked = True Then

            For i = 1 To enddate
                Input(1, frmenvironment.newminandmaxes(3, i - 1, 0))
            Next
            Call frmenvironment.reloadwinddata()
        End If


        If frmenvironment.chkmanualcloud.Checked = True Then

            For i = 1 To enddate
                ' Cloud data is one value per day, kept in a one-dimensional array rather than in
                ' newminandmaxes.
                Input(1, frmenvironment.clouddata(i - 1))
            Next
            Call frmenvironment.reloadclouddata(True)
        End If

        Me.Controls.Add(toolBar1)

        Call formhide()

        ' Setting an unchecked box to True and then back to False leaves it unchecked, but raises
        ' its CheckedChanged event twice so that any attached handlers run.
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

        ' The points-per-year text is always present in the file, even when the yearly override is
        ' off and no points follow it.
        Input(1, frmenvironment.cbotemppointsperyear.Text)


        If frmenvironment.chkmanualyearlytemp.Checked = True Then
            'then the user's input year temps will be used to define the data

            Select Case frmenvironment.cbotemppointsperyear.Text
                Case "12"
                    j = 12
                Case "24"
                    j = 24
                Case "52"
                    j = 52
                Case "365"
                    j = 365
            End Select

            ' Called before the saved points are read, so the Input calls below run after whatever
            ' this call does.
            frmenvironment.getyeartempdatafromdatatable()

            For i = 0 To j
                Input(1, frmenvironment.Tconc(1, i))
            Next
        End If


    End Sub

    ''' <summary>
    ''' Reads the 2_0_2 corrosion section into frmcorrosioninputs: the manual flags, steel layer
    ''' settings, ages, an optional initial chloride profile, the barrier choice, exposure class,
    ''' cover and inhibitor settings.
    ''' </summary>
    Private Sub opencorrosioninputsversion2_0_2()

        Dim i As Integer
        Dim search As String
        Dim start As Integer
        Dim title As String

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

        ' The initial chloride profile is stored only for shape choices 7 through 10, so
        ' frmshape.Choice must already hold the value restored from the shape section, or the
        ' reads that follow fall out of step.
        If frmshape.Choice = 7 Or frmshape.Choice = 8 Or frmshape.Choice = 9 Or frmshape.Choice = 10 Then
            ' The loop reads numinitialdepthintervals plus one values; for example, 5 intervals
            ' read six entries, initialCl(1, 0) through initialCl(1, 5).
            For i = 0 To frmcorrosioninputs.numinitialdepthintervals
                Input(1, frmcorrosioninputs.initialCl(1, i))
            Next

            Call frmcorrosioninputs.GetTheTableinitialCl()
        End If

        ' Each radio button's Checked state is read back in the saved order: first the three
        ' barrier options, then the three inhibitor options.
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

    ''' <summary>
    ''' The section readers run in the same order in which the sections sit in the file; reordering
    ''' or skipping a call shifts every later read onto the wrong field.
    ''' </summary>
    Public Sub openfileversion2_0_3()

        Call opengeneralinputsversion2_0_3()

        Call openmembershapeinputsversion2_0_3()

        Call opendeckdimensionsversion2_0_3()

        Call openmixtureproportioninputsversion2_0_3()


        Call openprecastpanelmixproportioninputsversion2_0_3()

        Call openfrmaci211inputsversion2_0_3()

        Call openfrmprecastpanelaci211inputsversion2_0_3()

        Call openmaterialpropertiesinputsversion2_0_3()

        Call openmechanicalpropertiesversion2_0_3()


        Call openconstructioninputsversion2_0_3()

        Call opentempinputsversion2_0_3()


        Call openenvironmentinputsversion2_0_3()

        Call opencorrosioninputsversion2_0_3()

        frmmembertype.setdata()

        ' The save button is enabled and shown only on the first file opened in the session, and
        ' filebeenopened is then set so later opens skip this step.
        If Not frmGeneral.filebeenopened Then
            ToolBarButtonSave.Enabled = True
            ToolBarButtonSave.Visible = True
        End If

        frmGeneral.filebeenopened = True

    End Sub
    ''' <summary>
    ''' Reads the general section: units, chloride units, analysis duration, reliability, placement
    ''' time, state and location, and the placement date, and enables the save and print menus.
    ''' </summary>
    Public Sub opengeneralinputsversion2_0_3()

        Dim svariable As String
        Dim testdate As Date
        Dim state As String = " "
        Dim location As String = " "

        mnusave.Enabled = True
        mnusaveas.Enabled = True
        mnuprint.Enabled = True

        Input(1, frmGeneral.unitlength)
        Input(1, frmGeneral.unitweight)
        Input(1, frmGeneral.unittype)
        ' newunittype starts equal to the unit type just read from the file.
        frmGeneral.newunittype = frmGeneral.unittype

        Input(1, frmGeneral.unitdegree)
        Input(1, frmGeneral.unitH)
        Input(1, frmGeneral.unitF)

        Input(1, frmGeneral.cbochlorideunits.Text)


        Input(1, svariable)
        ' Maps the saved duration text to a number, for example "14 days" to 14; any text not
        ' listed leaves nudtempduration unchanged.
        Select Case svariable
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

        ' State and location are read into locals first and then copied into the combo box text.
        Input(1, state)
        Input(1, location)
        frmGeneral.cbostate.Text = state
        frmGeneral.cboprojectlocation.Text = location

        ' The saved date becomes the start of the calendar's selection.
        Input(1, testdate)
        frmGeneral.MonthCalendar1.SelectionStart = testdate


    End Sub

    ''' <summary>
    ''' Reads the shape section: the surrounded flag, the shape choice and member type, which
    ''' rebuild the visible forms and toolbars, then the dimensions of every shape form.
    ''' </summary>
    Public Sub openmembershapeinputsversion2_0_3()


        Input(1, frmshape.surrounded)
        ' surroundtemp keeps a copy of the restored surrounded value.
        surroundtemp = frmshape.surrounded


        Input(1, frmshape.Choice)
        frmshape.optshape(frmshape.Choice)

        ' Checks the radio button that matches the restored choice; choice 15 checks the same
        ' button as choice 1, and a value outside 1 to 15 checks none.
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

        ' All three toolbars are hidden before the setup routine for the member type is chosen
        ' below.
        toolBarbridgedeck.Visible = False
        toolBar1.Visible = False
        toolbarprecastbeams.Visible = False

        frmmembertype.hideallnotincommon()

        ' Type 2 also calls newcorrosioninputs; types outside 1 to 4 get no setup call, but the
        ' later steps still run.
        Select Case frmmembertype.membertypeid
            Case 1 'typical concrete
                frmmembertype.setupmassconcretedisplay()
            Case 2 'for decks
                frmmembertype.setupbridgedeckdisplay()

                frmmembertype.newcorrosioninputs()

            Case 3 'precast beams
                frmmembertype.setupprecastconcretedisplay()
            Case 4 ' pavement
                frmmembertype.setuppavementdisplay()
        End Select

        frmmembertype.addtemperatureanalysisdurationchoices()

        frmmembertype.membertypeselected = True
        frmmembertype.startnewfile = True
        Call showmembertypes()

        ' The dimensions of every shape form are read whatever shape was chosen, because the file
        ' stores all of them in this fixed sequence.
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
    ''' Reads the deck dimensions, which are always present in the file, into the numeric boxes and
    ''' the precast panel check box on frmdeckdimensions.
    ''' </summary>
    Public Sub opendeckdimensionsversion2_0_3()

        Input(1, frmdeckdimensions.nuddeckthickness.Value)
        Input(1, frmdeckdimensions.nudcoverdepth.Value)
        Input(1, frmdeckdimensions.nudnummatssteel.Value)
        Input(1, frmdeckdimensions.nudbottommatcover.Value)
        Input(1, frmdeckdimensions.chkprecastpanel.Checked)
        Input(1, frmdeckdimensions.nudprecastpanelthickness.Value)


    End Sub

    ''' <summary>
    ''' Reads the mixture section: the supplementary material flags, the contents and oxide fields,
    ''' the admixture flags, the sack-based quantities, the water ratios and the water reducer type,
    ''' in the saved order.
    ''' </summary>
    Public Sub openmixtureproportioninputsversion2_0_3()


        Input(1, frmmixtureproportioninputs.cboclassc.Checked)
        Input(1, frmmixtureproportioninputs.cboclassf.Checked)
        Input(1, frmmixtureproportioninputs.cboslag.Checked)
        Input(1, frmmixtureproportioninputs.cbosilicafume.Checked)
        Input(1, frmmixtureproportioninputs.chkultrafine.Checked)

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

        Input(1, frmmixtureproportioninputs.sackscement)
        Input(1, frmmixtureproportioninputs.waterpersack)

        Input(1, frmmixtureproportioninputs.watertocement)
        Input(1, frmmixtureproportioninputs.watertocementitious)

        Input(1, frmmixtureproportioninputs.waterreducertype)


    End Sub
End Class
