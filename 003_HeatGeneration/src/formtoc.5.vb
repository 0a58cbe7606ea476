' Loads a saved heat-of-hydration project back into the application's forms by reading
' comma-delimited fields, one after another, from the already-open file number 1 with the Visual
' Basic Input statement. openfileversion1_0_4 drives the load, calling one reader per input sheet.
' Each reader stores values straight into controls and public fields of other forms. Because Input
' only moves forward, the readers must run in the same order, and each must read the same fields
' in the same order, as the file was written. openenvironmentinputsversion1 also relies on the day
' count set earlier by opengeneralinputsversion1_0_4.
Imports System.Data.OleDb
Partial Public Class formtoc
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

#End Region
    Public Sub openenvironmentinputsversion1()
        'Code opens the first environment input sheet for the heat of hydration
        Dim temppoint As Integer
        Dim i As Integer
        ' The four manual flags come first because they decide which per-day blocks appear later
        ' in the file. A block is present only when its flag was saved as True.
        Input(1, frmenvironment.chkmanualtemp.Checked)
        Input(1, frmenvironment.chkmanualhumidity.Checked)
        Input(1, frmenvironment.chkmanualwind.Checked)
        Input(1, frmenvironment.chkmanualcloud.Checked)
        frmenvironment.calcweather()
        ' Days are indexed from 0 to the duration, so there is one more record than the duration.
        ' For example, "7 days" gives temppoint 8 and reads indices 0 to 7.
        temppoint = frmGeneral.nudtempduration.Value + 1
        If frmenvironment.chkmanualtemp.Checked Then
            For i = 1 To temppoint
                ' Temperature stores a min and a max per day, so with temppoint 8 this loop reads
                ' 16 values.
                Input(1, frmenvironment.newminandmaxes(1, i - 1, 0))
                Input(1, frmenvironment.newminandmaxes(1, i - 1, 1))
            Next
            frmenvironment.reloadtempdata()
        End If

        If frmenvironment.chkmanualhumidity.Checked Then
            For i = 1 To temppoint
                Input(1, frmenvironment.newminandmaxes(2, i - 1, 0))
                Input(1, frmenvironment.newminandmaxes(2, i - 1, 1))
            Next
            frmenvironment.reloadhumiditydata()
        End If

        If frmenvironment.chkmanualwind.Checked Then
            For i = 1 To temppoint
                ' Wind reads only slot 0 of each day, so it takes half as many fields as
                ' temperature or humidity.
                Input(1, frmenvironment.newminandmaxes(3, i - 1, 0))
            Next
            frmenvironment.reloadwinddata()
        End If

        If frmenvironment.chkmanualcloud.Checked Then
            For i = 1 To temppoint
                Input(1, frmenvironment.clouddata(i - 1))
            Next
            frmenvironment.reloadclouddata(True)
        End If

        Me.Controls.Add(toolBar1)
        formhide()

        ''''''NOTE: there is some question as to if this should be kept.  I am uncertain if
        '''' there is an issue associated with this.
        If frmmaterialinputs.cbomanualhydration.Checked = False Then
            ' Setting the box to True and then back to False raises its CheckedChanged handler
            ' twice and leaves it unchecked. Skipping either assignment would change what those
            ' handlers do after a load.
            frmmaterialinputs.cbomanualhydration.Checked = True
            frmmaterialinputs.cbomanualhydration.Checked = False
        End If
        If frmmaterialinputs.chksealmanualhydration.Checked = False Then
            frmmaterialinputs.chksealmanualhydration.Checked = True
            frmmaterialinputs.chksealmanualhydration.Checked = False
        End If
        ''''''END OF POSSIBLE ISSUE.

        frmGeneral.Show()
        ' Cleared last, after all reloads have run.
        frmenvironment.changeweather = False
    End Sub


    Public Sub openfileversion1_0_4()
        'This procedure controls how the data files associated with the version
        ' 1_0_4 are opened by the computer
        opengeneralinputsversion1_0_4()
        ' Each call consumes the next fields of file 1, so reordering these calls would misalign
        ' every later read.
        openmembershapeinputsversion1_0_4()
        openmixtureproportioninputsversion1_0_4()
        openfrmaci211inputsversion1_0_4()
        openmaterialpropertiesinputsversion1_0_4()
        openconstructioninputsversion1_0_4()
        opentempinputsversion1_0_4()
        openenvironmentinputsversion1_0_4()
        ' Runs after every reader has filled the shape and material values.
        frmmembertype.setdata()
        ' The save button is only turned on the first time a file is opened; later opens find
        ' filebeenopened already True.
        If frmGeneral.filebeenopened = False Then
            ToolBarButtonSave.Enabled = True
            ToolBarButtonSave.Visible = True
        End If
        frmGeneral.filebeenopened = True

    End Sub

    Public Sub opengeneralinputsversion1_0_4()
        Dim strdesignation As String
        Dim strproject As String
        strdesignation = " "
        strproject = " "
        Dim teststring As String
        mnusave.Enabled = True
        mnusaveas.Enabled = True
        mnuprint.Enabled = True
        Input(1, frmGeneral.unitlength)
        Input(1, frmGeneral.unitweight)
        Input(1, frmGeneral.unittype)
        ' Keeps the pending unit system equal to the one just loaded, so no unit change appears to
        ' be pending after the load.
        frmGeneral.newunittype = frmGeneral.unittype
        Input(1, frmGeneral.unitdegree)
        Input(1, frmGeneral.unitH)
        Input(1, frmGeneral.unitF)
        teststring = ""
        Input(1, teststring)
        ' The duration is stored as display text and mapped to a numeric day count. Text matching
        ' none of these cases leaves nudtempduration at its prior value, and
        ' openenvironmentinputsversion1 would then use that old count.
        Select Case teststring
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
        ' Read into locals first and then copied to the combo boxes' Text.
        Input(1, strdesignation)
        Input(1, strproject)
        frmGeneral.cbostate.Text = strdesignation
        frmGeneral.cboprojectlocation.Text = strproject
        Input(1, frmGeneral.MonthCalendar1.SelectionStart)
    End Sub

    Public Sub openmembershapeinputsversion1_0_4()
        Input(1, frmshape.surrounded)
        ' Keeps a separate copy of the loaded surrounded value in surroundtemp.
        surroundtemp = frmshape.surrounded
        Input(1, frmshape.Choice)
        ' Choice must be read before this call and before the radio selection below.
        frmshape.optshape(frmshape.Choice)
        'the variable frmshape.choice acts as a control
        'with respect to what is shown on the menu.
        Select Case frmshape.Choice
        End Select

        toolBarbridgedeck.Visible = False
        toolBar1.Visible = False
        toolbarprecastbeams.Visible = False
        ' The member type is forced to 1 on both sides of setupmassconcretedisplay, so the id is 1
        ' after the display setup whatever that call leaves behind.
        frmmembertype.membertypeid = 1
        frmmembertype.setupmassconcretedisplay()
        frmmembertype.membertypeid = 1
        frmmembertype.membertypeselected = True
        frmmembertype.startnewfile = True
        showmembertypes()
        ' Only values 1 to 6 check a radio button; any other Choice checks none.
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
        End Select

        ' The dimensions of every shape are read whatever Choice is, because the file holds all of
        ' them in a fixed order.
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

    Public Sub openmixtureproportioninputsversion1_0_4()
        Input(1, frmmixtureproportioninputs.cboclassc.Checked)
        Input(1, frmmixtureproportioninputs.cboclassf.Checked)
        Input(1, frmmixtureproportioninputs.cboslag.Checked)
        Input(1, frmmixtureproportioninputs.cbosilicafume.Checked)
        ' Contents follow the four supplementary-material flags, with fixed positions whether or
        ' not each material is selected.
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

    Public Sub openfrmaci211inputsversion1_0_4()
        Dim tempdouble As Double
        Dim tempbool As Boolean
        Dim tempinteger As Integer
        Input(1, frmaci211.nudspecifiedstrength.Value)
        ' The number of standard-deviation tests is not read from the file; it is reset to the
        ' default held by frmGeneral.
        frmaci211.cbonumberstddevtests.Text = frmGeneral.deffrmaci211cbonumberstddevtests
        Input(1, tempdouble)
        Input(1, frmaci211.nudair.Value)
        Input(1, frmaci211.nudslump.Value)
        Input(1, frmaci211.nudstandarddeviation.Value)
        Input(1, tempinteger)
        ' The gradation number picks a default gradation through assigndefaultgradation rather
        ' than being stored directly.
        frmaci211.assigndefaultgradation(tempinteger)
        Input(1, frmaci211.radnegligible.Checked)
        Input(1, frmaci211.chkdeicing.Checked)
        Input(1, frmaci211.chkfreezingthawing.Checked)
        Input(1, frmaci211.chklowpermeability.Checked)
        Input(1, tempbool)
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
        ' The five track-bar positions close this sheet, so the material reader starts right after
        ' them.
        Input(1, frmaci211.trkair.Value)
        Input(1, frmaci211.trkaggshape.Value)
        Input(1, frmaci211.trkgrading.Value)
        Input(1, frmaci211.trkmineral.Value)
        Input(1, frmaci211.trkother.Value)
    End Sub

    Public Sub openmaterialpropertiesinputsversion1_0_4()
        Dim booltempselection As Boolean
        Dim temptemp As Double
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
        Input(1, temptemp)
        ' One stored value is split into Na2O and K2O. For example, 0.6 gives Na2O 0.2 and K2O 0.2
        ' × 2 / 0.658 ≈ 0.608.
        frmmaterialinputs.Na2O = temptemp / 3.0#
        frmmaterialinputs.K2O = temptemp / 3.0# * 2.0# / 0.658
        Input(1, frmmaterialinputs.actenergy)
        ' Each hydration parameter is read into frmmaterialinputs and also copied to a matching
        ' temp variable outside this form, so both hold the loaded value.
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
        Input(1, frmmaterialinputs.cbofineaggtype.Text)
        Input(1, booltempselection)
        ' When True, the file holds no Q or Tr fields: Nurse-Saul is selected and Q = 0, Tr = 293
        ' are set here. Otherwise Q and Tr are the next two fields, so this branch decides how
        ' many fields are consumed before a and b.
        If booltempselection = True Then
            frmmechanicalproperties.radnursesaul.Checked = True
            frmmechanicalproperties.equivageQ = 0
            frmmechanicalproperties.equivageTr = 293
        Else
            frmmechanicalproperties.radequivalentage.Checked = True
            Input(1, frmmechanicalproperties.equivageQ)
            Input(1, frmmechanicalproperties.equivageTr)
        End If
        Input(1, frmmechanicalproperties.a)
        Input(1, frmmechanicalproperties.b)
    End Sub

End Class
