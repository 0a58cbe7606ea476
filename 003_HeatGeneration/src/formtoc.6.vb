' Restores a saved project from the already-open file number 1. It reads values with Input in one
' fixed order and writes them into fields and controls on the program's input forms.
' openfileversion1_1_0 drives the load by calling the section readers one after another, so each
' reader must consume exactly the fields its section holds, or every later value lands in the
' wrong place. Some state carries between readers: placementtemp is saved into tempplacementtemp
' and later written back, and the environment reader sizes its daily loops from nudtempduration,
' which the general reader sets. Once every section is read, setdata runs and the file is marked
' as opened.
Imports System.Math
Imports System.Data.OleDb
Imports System.Drawing.Color
Imports System.IO
Imports HeatGeneration.GlobalRoutines
Imports ConcreteWorks.UserControls
Partial Public Class formtoc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the construction settings from file 1 in their stored order: form colour and type,
    ''' removal age, R-value, placement and exterior temperatures, curing and plastic options,
    ''' subbase, cap bottom, form liners and footing shading.
    ''' </summary>
    Sub openconstructioninputsversion1_0_4()
        Dim RValue As Double
        Dim hold As Boolean
        Dim nextLine As String
        Dim input1 As Integer = 1 'file num 1
        Input(input1, nextLine) : frmconstructioninputs.cboformcolor.Text = nextLine
        Dim input2 As Integer = 1 'file num 1
        Input(input2, nextLine) : frmconstructioninputs.cboformtype.Text = nextLine
        Input(1, frmconstructioninputs.removalage)
        ' The range is set before Value because NumericUpDown throws ArgumentOutOfRangeException
        ' when Value falls outside Minimum to Maximum. A stored R-value outside these bounds still
        ' throws.
        frmconstructioninputs.nudrvalue.Maximum = 11.348931798D
        frmconstructioninputs.nudrvalue.Minimum = 0.0440570098489898D
        frmconstructioninputs.nudformRvalue.Maximum = 11.348931798D
        frmconstructioninputs.nudformRvalue.Minimum = 0.0440570098489898D
        Input(1, RValue)
        ' Unit type 0 uses the stored R-value unchanged, and any other unit type divides it by 12.
        ' For example, a stored 24 shows as 2 in both controls.
        If frmGeneral.unittype = 0 Then
            frmconstructioninputs.nudrvalue.Value = RValue
            frmconstructioninputs.nudformRvalue.Value = RValue
        Else
            frmconstructioninputs.nudrvalue.Value = RValue / 12
            frmconstructioninputs.nudformRvalue.Value = RValue / 12
        End If
        frmconstructioninputs.radconstituenttemperatures.Checked = True
        Input(1, hold) : frmconstructioninputs.radmanualplacement.Checked = hold

        ' The placement temperature is kept in tempplacementtemp so the temperature reader can
        ' restore it after reading the constituent temperatures.
        Input(1, frmconstructioninputs.placementtemp) : tempplacementtemp = frmconstructioninputs.placementtemp
        Input(1, frmconstructioninputs.extwatertemp)
        Input(1, frmconstructioninputs.extsoiltemp)
        Input(1, hold) : frmconstructioninputs.chkblackplastic.Checked = hold
        Input(1, hold) : frmconstructioninputs.chkclearplastic.Checked = hold
        Input(1, hold) : frmconstructioninputs.chkcure.Checked = hold
        Input(1, hold) : frmconstructioninputs.chkwetblanket.Checked = hold

        Input(1, frmconstructioninputs.delay)
        Dim input12 As Integer = 1 'file num 1
        Input(input12, nextLine) : frmconstructioninputs.cbosubbase.Text = nextLine
        Input(1, frmconstructioninputs.blanketcuretime)
        Input(1, hold) : frmconstructioninputs.chkfootblackplastic.Checked = hold
        Input(1, hold) : frmconstructioninputs.chkfootclear.Checked = hold
        Input(1, hold)
        Dim input13 As Integer = 1 'file num 1
        Input(input13, nextLine) : frmconstructioninputs.cbocapbottom.Text = nextLine
        Input(1, hold) : frmconstructioninputs.chkdepthformliner.Checked = hold
        Input(1, hold) : frmconstructioninputs.chkwidthformliner.Checked = hold
        Input(1, frmconstructioninputs.formbottomthick)
        Input(1, hold) : frmconstructioninputs.chkfootingsidesshaded.Checked = hold
    End Sub
    ''' <summary>
    ''' Reads the cement, water, ice and aggregate temperature, moisture and absorption values, then
    ''' puts placementtemp back from tempplacementtemp. This means it must run after the
    ''' construction reader has filled that field.
    ''' </summary>
    Sub opentempinputsversion1_0_4()
        Input(1, frmtempinputs.cementtemp)
        Input(1, frmtempinputs.watertemp)
        Input(1, frmtempinputs.iceamount)
        Input(1, frmtempinputs.coarsetemp)
        Input(1, frmtempinputs.finetemp)
        Input(1, frmtempinputs.coarsepercentmoist)
        Input(1, frmtempinputs.finepercentmoist)
        Input(1, frmtempinputs.coarseabsorption)
        Input(1, frmtempinputs.fineabsorption)
        frmconstructioninputs.placementtemp = tempplacementtemp
    End Sub
    ''' <summary>
    ''' Reads the four manual-weather flags, then reads only the per-day series whose flag is set,
    ''' applies each with its reload method, and finally restores the main form's toolbar and shows
    ''' the general form.
    ''' </summary>
    Sub openenvironmentinputsversion1_0_4()
        Dim hold As Boolean
        Input(1, hold) : frmenvironment.chkmanualtemp.Checked = hold
        Input(1, hold) : frmenvironment.chkmanualhumidity.Checked = hold
        Input(1, hold) : frmenvironment.chkmanualwind.Checked = hold
        Input(1, hold) : frmenvironment.chkmanualcloud.Checked = hold
        ' calcweather runs before any manual series is read, and each reload call comes right
        ' after its own series has been filled.
        frmenvironment.calcweather()
        Dim sixty As Integer
        Dim q As Integer
        ' The loops cover one entry more than the duration. With nudtempduration at 3 they run q =
        ' 1 to 4 and fill indices 0 to 3, so the file must hold exactly that many entries for each
        ' manual series.
        sixty = CInt(frmGeneral.nudtempduration.Value + 1)
        If frmenvironment.chkmanualtemp.Checked = True Then
            ' The first index of newminandmaxes picks the series (1 here, 2 for humidity, 3 for
            ' wind), and the last index holds the two values stored for each day.
            For q = 1 To sixty
                Input(1, frmenvironment.newminandmaxes(1, q - 1, 0))
                Input(1, frmenvironment.newminandmaxes(1, q - 1, 1))
            Next
            frmenvironment.reloadtempdata()
        End If
        If frmenvironment.chkmanualhumidity.Checked = True Then
            For q = 1 To sixty
                Input(1, frmenvironment.newminandmaxes(2, q - 1, 0))
                Input(1, frmenvironment.newminandmaxes(2, q - 1, 1))
            Next
            frmenvironment.reloadhumiditydata()
        End If
        If frmenvironment.chkmanualwind.Checked = True Then
            For q = 1 To sixty
                ' Wind keeps one value per day, only in slot 0 of the last index, so this loop
                ' reads half as many fields as the temperature and humidity loops.
                Input(1, frmenvironment.newminandmaxes(3, q - 1, 0))
            Next
            frmenvironment.reloadwinddata()
        End If
        If frmenvironment.chkmanualcloud.Checked = True Then
            For q = 1 To sixty
                Input(1, frmenvironment.clouddata(q - 1))
            Next
            frmenvironment.reloadclouddata(True)
        End If
        Me.Controls.Add(Me.toolBar1)
        formhide()
        ' Setting an unchecked box to True and back to False leaves it unchecked but raises
        ' CheckedChanged twice, so its handlers run against the loaded data. A box that is already
        ' checked is left untouched.
        If frmmaterialinputs.cbomanualhydration.Checked <> True Then
            frmmaterialinputs.cbomanualhydration.Checked = True
            frmmaterialinputs.cbomanualhydration.Checked = False
        End If
        If frmmaterialinputs.chksealmanualhydration.Checked <> True Then
            frmmaterialinputs.chksealmanualhydration.Checked = True
            frmmaterialinputs.chksealmanualhydration.Checked = False
        End If
        frmGeneral.Show()
        ' changeweather is cleared only after all the loading and event handling above, so it ends
        ' False whatever those steps did to it.
        frmenvironment.changeweather = False
    End Sub
    ''' <summary>
    ''' Reads the unit settings, analysis duration, reliability, placement time, state, project
    ''' location and placement date, and enables the save, save-as and print menu items.
    ''' </summary>
    Sub opengeneralinputsversion1_1_0()
        Dim day1 As New Date
        Dim state As String = " "
        Dim project As String = " "
        mnusave.Enabled = True
        mnusaveas.Enabled = True
        mnuprint.Enabled = True
        Input(1, frmGeneral.unitlength)
        Input(1, frmGeneral.unitweight)
        Input(1, frmGeneral.unittype) : frmGeneral.newunittype = frmGeneral.unittype
        Input(1, frmGeneral.unitdegree)
        Input(1, frmGeneral.unitH)
        Input(1, frmGeneral.unitF)
        Dim anevalName As String, holding As String
        anevalName = ""
        Input(1, anevalName)
        ' Only these eight labels are recognised, and any other text leaves nudtempduration at its
        ' current value. That value later decides how many daily entries the environment reader
        ' expects, so an unrecognised label can throw the rest of the load out of step.
        Select Case anevalName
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
        Input(1, holding) : frmGeneral.cboreliability.Text = holding
        Input(1, holding) : frmGeneral.cboplacementtime.Text = holding
        ' State and project are both read into locals before either combo box is assigned.
        Input(1, state)
        Input(1, project)
        frmGeneral.cbostate.Text = state : frmGeneral.cboprojectlocation.Text = project
        Input(1, day1) : frmGeneral.MonthCalendar1.SelectionStart = day1
    End Sub
    ''' <summary>
    ''' Reads the chosen shape and member type, sets up the matching display, then reads the
    ''' dimensions and options for every shape form.
    ''' </summary>
    Sub openmembershapeinputsversion1_1_0()
        Input(1, frmshape.surrounded) : surroundtemp = frmshape.surrounded
        ' Choice is passed to optshape before its radio button is checked. Values 1 to 15 select a
        ' button, 15 checks the same rectangular-column button as 1, and any other value checks
        ' none.
        Input(1, frmshape.Choice) : frmshape.optshape(frmshape.Choice)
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
        ' All three toolbars are hidden and hideallnotincommon runs before the setup for
        ' membertypeid. Values 1 to 4 each run one setup, only 2 also calls newcorrosioninputs,
        ' and any other value runs no setup.
        Input(1, frmmembertype.membertypeid)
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
        ' Both flags are set before showmembertypes is called.
        frmmembertype.membertypeselected = True
        frmmembertype.startnewfile = True
        showmembertypes()
        Dim show As Boolean
        ' Every shape form's fields are read whatever Choice is, because each shape's values sit
        ' at fixed positions in the file and skipping any would shift all later fields.
        Input(1, show) : frmrectangularcolumn.chksubmerged.Checked = show
        Input(1, frmrectangularcolumn.rectcolwidth)
        Input(1, frmrectangularcolumn.rectcoldepth)
        Input(1, show) : frmrectangularfooting.chksoil.Checked = show
        Input(1, show) : frmrectangularfooting.chksubmerged.Checked = show
        Input(1, frmrectangularfooting.rectfootwidth)
        Input(1, frmrectangularfooting.rectfootdepth)
        Input(1, frmrectangularfooting.rectfootlength)
        Input(1, show) : frmrectangularfooting.rad2danalysis.Checked = show
        Input(1, show) : frmrectangularfooting.rad3danalysis.Checked = show
        Input(1, show) : frmpartiallysubmerged.chksoil.Checked = show
        Input(1, frmpartiallysubmerged.partsubwidth)
        Input(1, frmpartiallysubmerged.partsubdepth)
        Input(1, frmpartiallysubmerged.partsubwaterdepth)
        Input(1, frmpartiallysubmerged.partsublength)
        Input(1, show) : frmpartiallysubmerged.rad2danalysis.Checked = show
        Input(1, show) : frmpartiallysubmerged.rad3danalysis.Checked = show
        Input(1, frmTshapedcap.Tshapewidth)
        Input(1, frmTshapedcap.Tshapeheight)
        Input(1, frmTshapedcap.Tshapeseatheight)
        Input(1, frmTshapedcap.Tshapetopwidth)
        Input(1, frmrectangularcap.rectcapwidth)
        Input(1, frmrectangularcap.rectcapdepth)
        Input(1, show) : frmrectangularcap.chkdolphin.Checked = show
        Input(1, show) : frmcircularcolumn.chksubmerged.Checked = show
        Input(1, show) : frmcircularcolumn.chksoil.Checked = show
        Input(1, frmcircularcolumn.circcolumndiameter)
    End Sub
    ''' <summary>
    ''' Reads the supplementary-material flags, mixture contents, admixture flags, and then the
    ''' sack, water and water-ratio values. The ratios are loaded as stored and not recomputed here.
    ''' </summary>
    Sub openmixtureproportioninputsversion1_1_0()
        Dim hold As Boolean
        Input(1, hold) : frmmixtureproportioninputs.cboclassc.Checked = hold
        Input(1, hold) : frmmixtureproportioninputs.cboclassf.Checked = hold
        Input(1, hold) : frmmixtureproportioninputs.cboslag.Checked = hold
        Input(1, hold) : frmmixtureproportioninputs.cbosilicafume.Checked = hold
        Input(1, hold) : frmmixtureproportioninputs.chkultrafine.Checked = hold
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
        Input(1, hold) : frmmixtureproportioninputs.chklowrange.Checked = hold
        Input(1, hold) : frmmixtureproportioninputs.chkmidrange.Checked = hold
        Input(1, hold) : frmmixtureproportioninputs.chkhighrange.Checked = hold
        Input(1, hold) : frmmixtureproportioninputs.chkpchrwr.Checked = hold
        Input(1, hold) : frmmixtureproportioninputs.chkretarder.Checked = hold
        Input(1, hold) : frmmixtureproportioninputs.chkaccelerator.Checked = hold
        Input(1, hold) : frmmixtureproportioninputs.chkdci.Checked = hold
        Input(1, hold) : frmmixtureproportioninputs.chksra.Checked = hold
        Input(1, frmmixtureproportioninputs.sackscement)
        Input(1, frmmixtureproportioninputs.waterpersack)
        Input(1, frmmixtureproportioninputs.watertocement)
        Input(1, frmmixtureproportioninputs.watertocementitious)
        Input(1, frmmixtureproportioninputs.waterreducertype)
    End Sub
    ''' <summary>
    ''' The section readers are called in the order the sections appear in the file, and swapping
    ''' any two calls would misalign every field after them.
    ''' </summary>
    Sub openfileversion1_1_0()
        opengeneralinputsversion1_1_0()
        openmembershapeinputsversion1_1_0()
        openmixtureproportioninputsversion1_1_0()
        openfrmaci211inputsversion1_1_0()
        openmaterialpropertiesinputsversion1_1_0()
        openconstructioninputsversion1_1_0()
        opentempinputsversion1_1_0()
        openenvironmentinputsversion1_1_0()
        ' setdata runs only after every section has been read.
        frmmembertype.setdata()
        ' The save toolbar button is enabled and shown only while filebeenopened is still False.
        ' Because the flag is set True right after, later opens skip this branch.
        If frmGeneral.filebeenopened <> False Then
        Else
            ToolBarButtonSave.Enabled = True
            ToolBarButtonSave.Visible = True
        End If
        frmGeneral.filebeenopened = True
    End Sub

End Class
