' Restores a saved project by reading values in a fixed order from the sequential file already
' open as VB file number 1, writing them straight into the controls and fields of the other input
' forms. openfileversion2_0_2 runs the load by calling each section reader in turn. Every INPUT
' call takes the next field from the same stream, so the order of the calls, and of the reads
' inside each reader, must match the order the file was written in; adding, dropping or moving one
' read shifts every value after it. Some readers also reconfigure the UI as they go, selecting the
' member shape, the member-type panels and the sieve grids.
Partial Public Class formtoc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads every section in file order, then lets frmmembertype apply the loaded values; file
    ''' number 1 must already be open for input before this is called.
    ''' </summary>
    Public Sub openfileversion2_0_2()
        opengeneralinputsversion2_0_2()
        openmembershapeinputsversion2_0_2()
        opendeckdimensionsversion2_0_2()
        openmixtureproportioninputsversion2_0_2()
        openprecastpanelmixproportioninputsversion2_0_2()
        openfrmaci211inputsversion2_0_2()
        openfrmprecastpanelaci211inputsversion2_0_2()
        openmaterialpropertiesinputsversion2_0_2()
        openmechanicalpropertiesversion2_0_2()
        openconstructioninputsversion2_0_2()
        opentempinputsversion2_0_2()
        openenvironmentinputsversion2_0_2()
        opencorrosioninputsversion2_0_2()
        ' Runs only after all sections are read, so it sees the complete set of loaded values.
        frmmembertype.setdata()

        ' Makes the save button visible and enabled on the first load; the flag set afterwards
        ' stops this from repeating on later loads.
        If frmGeneral.filebeenopened = False Then
            Me.ToolBarButtonSave.Enabled = True
            Me.ToolBarButtonSave.Visible = True
        End If
        frmGeneral.filebeenopened = True
    End Sub
    Public Sub opengeneralinputsversion2_0_2()
        ' v2.0
        ' added newunittype to store number as either 1 for English or 2 for SI units

        Dim datnewplacementtime As Date
        Dim firstline, secondline As String

        ' Both strings are replaced by the two reads further down before they are used.
        firstline = " "
        secondline = " "
        ' Save, save-as and print become available once a project has been loaded.
        Me.mnusave.Enabled = True
        Me.mnusaveas.Enabled = True
        Me.mnuprint.Enabled = True
        Dim tempstring As String
        ' 11/19/2014  Input .unittype = 1 if English, 2 if SI
        INPUT(1, frmGeneral.unitlength)
        INPUT(1, frmGeneral.unitweight)
        INPUT(1, frmGeneral.unittype)
        ' Keeps a second copy of the loaded unit type, so a later change by the user can be found
        ' by comparing the two values.
        frmGeneral.newunittype = frmGeneral.unittype 'added as a check to if the user changes unittype
        INPUT(1, frmGeneral.unitdegree)
        INPUT(1, frmGeneral.unitH)
        INPUT(1, frmGeneral.unitF)
        INPUT(1, frmGeneral.cbochlorideunits.Text)
        ' The duration is stored as text and mapped to the numeric control, for example "14 days"
        ' sets 14; text not listed here leaves nudtempduration unchanged.
        tempstring = ""
        INPUT(1, tempstring)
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
        INPUT(1, frmGeneral.cboreliability.Text)

        INPUT(1, frmGeneral.cboplacementtime.Text)
        ' State and project location are read as two consecutive fields into locals, then assigned
        ' to the combo boxes.
        INPUT(1, firstline) : INPUT(1, secondline)

        frmGeneral.cbostate.Text = firstline
        frmGeneral.cboprojectlocation.Text = secondline

        ' The placement date is read as a Date and becomes the calendar's selected start date.
        INPUT(1, datnewplacementtime)

        frmGeneral.MonthCalendar1.SelectionStart = datnewplacementtime

    End Sub
    Public Sub openmembershapeinputsversion2_0_2()

        ' The surrounded setting is also copied into surroundtemp, so that variable matches the
        ' loaded file.
        INPUT(1, frmshape.surrounded)
        surroundtemp = frmshape.surrounded

        ' The shape number is passed to optshape before its radio button is checked; 15 checks the
        ' same button as 1, and a value outside 1 to 15 checks none.
        INPUT(1, frmshape.Choice)
        Call frmshape.optshape(frmshape.Choice)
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

        ' The member type id chooses which display setup runs below.
        INPUT(1, frmmembertype.membertypeid)

        ' All three toolbars are hidden first; the setup and showmembertypes calls that follow
        ' decide what is shown for the loaded type.
        toolBarbridgedeck.Visible = False
        toolBar1.Visible = False
        Me.toolbarprecastbeams.Visible = False

        ' Common controls are reset before the type-specific setup; only the bridge deck (2) also
        ' sets up corrosion inputs, and an id other than 1 to 4 gets no type-specific setup.
        frmmembertype.hideallnotincommon()
        ' show the visable boxes
        Select Case frmmembertype.membertypeid
            Case 1 ' mass concrete
                frmmembertype.setupmassconcretedisplay()
            Case 2 ' bridge deck
                frmmembertype.setupbridgedeckdisplay()
                frmmembertype.newcorrosioninputs()
            Case 3 ' precast beam element
                frmmembertype.setupprecastconcretedisplay()
            Case 4 ' pavement
                frmmembertype.setuppavementdisplay()
        End Select
        ' The duration choices are rebuilt for the new member type, and the selected and new-file
        ' flags are set before showmembertypes runs.
        frmmembertype.addtemperatureanalysisdurationchoices()
        frmmembertype.membertypeselected = True
        frmmembertype.startnewfile = True
        Call showmembertypes()

        ' The dimensions of every shape are read whatever shape was chosen, because the file
        ' stores all of them in this fixed order.
        INPUT(1, frmrectangularcolumn.chksubmerged.Checked)
        INPUT(1, frmrectangularcolumn.rectcolwidth)
        INPUT(1, frmrectangularcolumn.rectcoldepth)
        INPUT(1, frmrectangularfooting.chksoil.Checked)
        INPUT(1, frmrectangularfooting.chksubmerged.Checked)
        INPUT(1, frmrectangularfooting.rectfootwidth)
        INPUT(1, frmrectangularfooting.rectfootdepth)
        INPUT(1, frmrectangularfooting.rectfootlength)
        INPUT(1, frmrectangularfooting.rad2danalysis.Checked)
        INPUT(1, frmrectangularfooting.rad3danalysis.Checked)
        INPUT(1, frmpartiallysubmerged.chksoil.Checked)
        INPUT(1, frmpartiallysubmerged.partsubwidth)
        INPUT(1, frmpartiallysubmerged.partsubdepth)
        INPUT(1, frmpartiallysubmerged.partsubwaterdepth)
        INPUT(1, frmpartiallysubmerged.partsublength)
        INPUT(1, frmpartiallysubmerged.rad2danalysis.Checked)
        INPUT(1, frmpartiallysubmerged.rad3danalysis.Checked)
        INPUT(1, frmTshapedcap.Tshapewidth)
        INPUT(1, frmTshapedcap.Tshapeheight)
        INPUT(1, frmTshapedcap.Tshapeseatheight)
        INPUT(1, frmTshapedcap.Tshapetopwidth)
        INPUT(1, frmrectangularcap.rectcapwidth)
        INPUT(1, frmrectangularcap.rectcapdepth)
        INPUT(1, frmrectangularcap.chkdolphin.Checked)
        INPUT(1, frmcircularcolumn.chksubmerged.Checked)
        INPUT(1, frmcircularcolumn.chksoil.Checked)
        INPUT(1, frmcircularcolumn.circcolumndiameter)

    End Sub
    Public Sub opendeckdimensionsversion2_0_2()

        ' Deck geometry is read directly into the numeric controls, so each loaded value takes the
        ' place of the control's current value.
        INPUT(1, frmdeckdimensions.nuddeckthickness.Value)
        INPUT(1, frmdeckdimensions.nudcoverdepth.Value)
        INPUT(1, frmdeckdimensions.nudnummatssteel.Value)
        INPUT(1, frmdeckdimensions.nudbottommatcover.Value)
        INPUT(1, frmdeckdimensions.chkprecastpanel.Checked)
        INPUT(1, frmdeckdimensions.nudprecastpanelthickness.Value)

    End Sub
    Public Sub openmixtureproportioninputsversion2_0_2()
        ' Admixture checkboxes, contents, ratios and water reducer type, in the order they were
        ' saved.
        INPUT(1, frmmixtureproportioninputs.cboclassc.Checked)
        INPUT(1, frmmixtureproportioninputs.cboclassf.Checked)
        INPUT(1, frmmixtureproportioninputs.cboslag.Checked)
        INPUT(1, frmmixtureproportioninputs.cbosilicafume.Checked)
        INPUT(1, frmmixtureproportioninputs.chkultrafine.Checked)
        INPUT(1, frmmixtureproportioninputs.cementcontent)
        INPUT(1, frmmixtureproportioninputs.watercontent)
        INPUT(1, frmmixtureproportioninputs.coarseaggregatecontent)
        INPUT(1, frmmixtureproportioninputs.fineaggregatecontent)
        INPUT(1, frmmixtureproportioninputs.aircontent)
        INPUT(1, frmmixtureproportioninputs.classccontent)
        INPUT(1, frmmixtureproportioninputs.classcCaO)
        INPUT(1, frmmixtureproportioninputs.classfcontent)
        INPUT(1, frmmixtureproportioninputs.classfCaO)
        INPUT(1, frmmixtureproportioninputs.slagcontent)
        INPUT(1, frmmixtureproportioninputs.silicafumecontent)
        INPUT(1, frmmixtureproportioninputs.ultrafinecontent)
        INPUT(1, frmmixtureproportioninputs.chklowrange.Checked)
        INPUT(1, frmmixtureproportioninputs.chkmidrange.Checked)
        INPUT(1, frmmixtureproportioninputs.chkhighrange.Checked)
        INPUT(1, frmmixtureproportioninputs.chkpchrwr.Checked)
        INPUT(1, frmmixtureproportioninputs.chkretarder.Checked)
        INPUT(1, frmmixtureproportioninputs.chkaccelerator.Checked)
        INPUT(1, frmmixtureproportioninputs.chkdci.Checked)
        INPUT(1, frmmixtureproportioninputs.chksra.Checked)
        INPUT(1, frmmixtureproportioninputs.sackscement)
        INPUT(1, frmmixtureproportioninputs.waterpersack)
        INPUT(1, frmmixtureproportioninputs.watertocement)
        INPUT(1, frmmixtureproportioninputs.watertocementitious)
        INPUT(1, frmmixtureproportioninputs.waterreducertype)

    End Sub
    Public Sub openprecastpanelmixproportioninputsversion2_0_2()
        ' The precast panel mixture follows the same field layout and order as the main mixture
        ' above, but it is loaded into its own form.
        INPUT(1, frmprecastpanelmixproportions.cboclassc.Checked)
        INPUT(1, frmprecastpanelmixproportions.cboclassf.Checked)
        INPUT(1, frmprecastpanelmixproportions.cboslag.Checked)
        INPUT(1, frmprecastpanelmixproportions.cbosilicafume.Checked)
        INPUT(1, frmprecastpanelmixproportions.chkultrafine.Checked)
        INPUT(1, frmprecastpanelmixproportions.cementcontent)
        INPUT(1, frmprecastpanelmixproportions.watercontent)
        INPUT(1, frmprecastpanelmixproportions.coarseaggregatecontent)
        INPUT(1, frmprecastpanelmixproportions.fineaggregatecontent)
        INPUT(1, frmprecastpanelmixproportions.aircontent)
        INPUT(1, frmprecastpanelmixproportions.classccontent)
        INPUT(1, frmprecastpanelmixproportions.classcCaO)
        INPUT(1, frmprecastpanelmixproportions.classfcontent)
        INPUT(1, frmprecastpanelmixproportions.classfCaO)
        INPUT(1, frmprecastpanelmixproportions.slagcontent)
        INPUT(1, frmprecastpanelmixproportions.silicafumecontent)
        INPUT(1, frmprecastpanelmixproportions.ultrafinecontent)
        INPUT(1, frmprecastpanelmixproportions.chklowrange.Checked)
        INPUT(1, frmprecastpanelmixproportions.chkmidrange.Checked)
        INPUT(1, frmprecastpanelmixproportions.chkhighrange.Checked)
        INPUT(1, frmprecastpanelmixproportions.chkpchrwr.Checked)
        INPUT(1, frmprecastpanelmixproportions.chkretarder.Checked)
        INPUT(1, frmprecastpanelmixproportions.chkaccelerator.Checked)
        INPUT(1, frmprecastpanelmixproportions.chkdci.Checked)
        INPUT(1, frmprecastpanelmixproportions.chksra.Checked)
        INPUT(1, frmprecastpanelmixproportions.sackscement)
        INPUT(1, frmprecastpanelmixproportions.waterpersack)
        INPUT(1, frmprecastpanelmixproportions.watertocement)
        INPUT(1, frmprecastpanelmixproportions.watertocementitious)
        INPUT(1, frmprecastpanelmixproportions.waterreducertype)
    End Sub
    Public Sub openfrmaci211inputsversion2_0_2()
        ' Loop indices for the sieve table read at the end.
        Dim xset As Integer 'for loop
        Dim yset As Integer 'for loop
        Dim tempadvtechtemp As Double
        Dim tempadvtechground As Boolean
        Dim defaultgradation As Integer

        INPUT(1, frmaci211.nudspecifiedstrength.Value)
        ' The number of standard-deviation tests is not stored in the file; it is taken from the
        ' default held on frmGeneral.
        frmaci211.cbonumberstddevtests.Text = frmGeneral.deffrmaci211cbonumberstddevtests
        ' This field is read into a local only to keep the stream position in step; the value is
        ' not applied to any control here.
        INPUT(1, tempadvtechtemp)
        INPUT(1, frmaci211.nudair.Value)
        INPUT(1, frmaci211.nudslump.Value)
        INPUT(1, frmaci211.nudstandarddeviation.Value)
        ' The gradation number is read and then passed to assigndefaultgradation, which applies it
        ' before the remaining fields are loaded.
        INPUT(1, defaultgradation)
        frmaci211.assigndefaultgradation(defaultgradation)
        INPUT(1, frmaci211.radnegligible.Checked)
        INPUT(1, frmaci211.chkdeicing.Checked)
        INPUT(1, frmaci211.chkfreezingthawing.Checked)
        INPUT(1, frmaci211.chklowpermeability.Checked)
        ' Read into a local for the same reason as tempadvtechtemp, to move past this field.
        INPUT(1, tempadvtechground)
        INPUT(1, frmaci211.nudcfa.Value)
        INPUT(1, frmaci211.nudsgcfa.Value)
        INPUT(1, frmaci211.nudffa.Value)
        INPUT(1, frmaci211.nudsgffa.Value)
        INPUT(1, frmaci211.nudslag.Value)
        INPUT(1, frmaci211.nudsgslag.Value)
        INPUT(1, frmaci211.nudsilica.Value)
        INPUT(1, frmaci211.nudsgsilica.Value)
        INPUT(1, frmaci211.nuduffa.Value)
        INPUT(1, frmaci211.nudsguffa.Value)
        INPUT(1, frmaci211.nudsgcement.Value)
        INPUT(1, frmaci211.nudsgcoarse.Value)
        INPUT(1, frmaci211.nudfineness.Value)
        INPUT(1, frmaci211.nudsgfine.Value)
        ' Track bar positions are restored directly from the file.
        INPUT(1, frmaci211.trkair.Value)
        INPUT(1, frmaci211.trkaggshape.Value)
        INPUT(1, frmaci211.trkgrading.Value)
        INPUT(1, frmaci211.trkmineral.Value)
        INPUT(1, frmaci211.trkother.Value)
        ' The sieve table takes 6 × 16 = 96 values, read row by row: all 16 values (0 to 15) for
        ' row 1, then row 2, and so on through row 6.
        For xset = 1 To 6
            For yset = 0 To 15
                INPUT(1, frmaci211.aggregatesieve(xset, yset))
            Next yset
        Next
        ' The coarse and fine sieve displays are rebuilt from aggregatesieve only after the whole
        ' table has been read.
        frmaci211.reloadsievecoarsedata()
        frmaci211.reloadsievefinedata()

    End Sub

End Class
