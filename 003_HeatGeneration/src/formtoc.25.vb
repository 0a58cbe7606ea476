Partial Public Class formtoc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' First line of an analysis file; the version number follows it. mnuopen_Click picks the
    ''' openfileversion routine by the whole line, and saves writes the newest version, 2.2.1.
    ''' </summary>
    Private Const fileversionheader As String = "This is a ConcreteWorks File Version "

    Private Sub mnuopen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuopen.Click
        ' On cancel, the current analysis and filename stay as they were.
        If open1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' The file is opened before the Try, so if opening fails there is no file 1 for the
        ' Finally block to close.
        FileOpen(1, open1.FileName, OpenMode.Input)
        Try
            ' Input reads the first comma-delimited field. The header holds no comma, so the whole
            ' first line lands in filecheck.
            Input(1, filecheck)
            ' Each reader goes on from the second line of file 1 in its own version's layout. An
            ' unknown header stops the routine before filename is changed.
            Select Case filecheck
                Case fileversionheader & "1" : openfileversion1()
                Case fileversionheader & "1.0.4" : openfileversion1_0_4()
                Case fileversionheader & "1.1.0" : openfileversion1_1_0()
                Case fileversionheader & "1.1.1" : openfileversion1_1_1()
                Case fileversionheader & "2.0.2" : openfileversion2_0_2()
                Case fileversionheader & "2.0.3" : openfileversion2_0_3()
                Case fileversionheader & "2.0.6" : openfileversion2_0_6()
                Case fileversionheader & "2.1.3" : openfileversion2_1_3()
                Case fileversionheader & "2.2.0" : openfileversion2_2_0()
                Case fileversionheader & "2.2.1" : openfileversion2_2_1()
                Case Else
                    MsgBox("This file is not an analysis file of a version this program can open.")
                    ' Exit Sub inside the Try still runs the Finally block, so file 1 is closed.
                    Exit Sub
            End Select
            ' Save writes back to the file that was opened.
            filename = open1.FileName
            ' As after New, the unit buttons convert the inputs from here on.
            frmGeneral.changeunits = True
        Catch ex As IO.IOException
            ' Only IO errors get a message. Any other exception leaves the routine after the
            ' Finally block closes the file.
            MsgBox("There is an error in opening the file.")
        Finally
            FileClose(1)
        End Try
    End Sub

    Private Sub mnusave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusave.Click
        ' "new" marks an analysis that has never been saved, so it is asked for a name first.
        If filename = "new" Then
            mnusaveas_Click(sender, e)
        Else
            saves()
        End If
    End Sub

    Private Sub mnusaveas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusaveas.Click
        ' filename is set before saves because saves writes to filename. On cancel, both stay
        ' unchanged.
        If save1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            filename = save1.FileName
            saves()
            mnusave.Enabled = True
        End If
    End Sub

    Private Sub mnudefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnudefaults.Click
        Dim defaults As New formDefaultValues
        ' The defaults window is modal, so this handler returns only after it closes.
        defaults.ShowDialog()
    End Sub

    ''' <summary>
    ''' Writes the analysis to filename as file 3 in the 2.2.1 layout: the header line, then the
    ''' sections in the order openfileversion2_2_1 reads them, one value per line.
    ''' </summary>
    Sub saves()
        ' Output mode creates the file or overwrites it.
        FileOpen(3, filename, OpenMode.Output)
        Try
            ' The order of these calls is the file layout. Moving, adding or dropping one call
            ' shifts every later value that the 2.2.1 reader takes.
            PrintLine(3, fileversionheader & "2.2.1")
            savegeneralinputs()
            savemembershapeinputs()
            savedeckdimensions()
            ' The same routine writes the main mix and then the precast panel mix, 30 lines each.
            ' The ACI 211 calls below follow the same main-then-panel order.
            savemixtureproportioninputs(frmmixtureproportioninputs)
            savemixtureproportioninputs(frmprecastpanelmixproportions)
            saveaci211inputs(frmaci211)
            saveaci211inputs(frmprecastpanelaci211)
            savematerialinputs()
            savemechanicalproperties()
            saveconstructioninputs()
            savetempinputs()
            saveenvironmentinputs()
            savecorrosioninputs()
        Finally
            FileClose(3)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of opengeneralinputsversion2_2_1. The duration is written as the text that reader
    ''' matches ("1 day", "7 days").
    ''' </summary>
    Private Sub savegeneralinputs()
        PrintLine(3, frmGeneral.unitlength)
        PrintLine(3, frmGeneral.unitweight)
        PrintLine(3, frmGeneral.unittype)
        PrintLine(3, frmGeneral.unitdegree)
        PrintLine(3, frmGeneral.unitH)
        PrintLine(3, frmGeneral.unitF)
        PrintLine(3, frmGeneral.cbochlorideunits.Text)
        If frmGeneral.nudtempduration.Value = 1 Then
            PrintLine(3, "1 day")
        Else
            PrintLine(3, frmGeneral.nudtempduration.Value & " days")
        End If
        PrintLine(3, frmGeneral.cboreliability.Text)
        PrintLine(3, frmGeneral.cboplacementtime.Text)
        ' The location names hold a comma ("IA, Des Moines"), so they are written quoted.
        WriteLine(3, frmGeneral.cbostate.Text)
        WriteLine(3, frmGeneral.cboprojectlocation.Text)
        ' The placement date is the last value of the general section.
        PrintLine(3, frmGeneral.MonthCalendar1.SelectionStart)
    End Sub

    ''' <summary>
    ''' Mirror of openmembershapeinputsversion2_2_0: the shape choice and member type, then the
    ''' dimensions of every shape whatever the choice.
    ''' </summary>
    Private Sub savemembershapeinputs()
        ' The surrounding setting, the shape choice and the member type come before all the shape
        ' blocks.
        PrintLine(3, frmshape.surrounded)
        PrintLine(3, frmshape.Choice)
        PrintLine(3, frmmembertype.membertypeid)

        ' Every shape block is written whatever Choice holds. The section therefore always has 30
        ' lines (3 + 3 + 7 + 7 + 4 + 3 + 3), and the reader can take all of them in order.
        PrintLine(3, frmrectangularcolumn.chksubmerged.Checked)
        PrintLine(3, frmrectangularcolumn.rectcolwidth)
        PrintLine(3, frmrectangularcolumn.rectcoldepth)

        PrintLine(3, frmrectangularfooting.chksoil.Checked)
        PrintLine(3, frmrectangularfooting.chksubmerged.Checked)
        PrintLine(3, frmrectangularfooting.rectfootwidth)
        PrintLine(3, frmrectangularfooting.rectfootdepth)
        PrintLine(3, frmrectangularfooting.rectfootlength)
        PrintLine(3, frmrectangularfooting.rad2danalysis.Checked)
        PrintLine(3, frmrectangularfooting.rad3danalysis.Checked)

        PrintLine(3, frmpartiallysubmerged.chksoil.Checked)
        PrintLine(3, frmpartiallysubmerged.partsubwidth)
        PrintLine(3, frmpartiallysubmerged.partsubdepth)
        PrintLine(3, frmpartiallysubmerged.partsubwaterdepth)
        PrintLine(3, frmpartiallysubmerged.partsublength)
        PrintLine(3, frmpartiallysubmerged.rad2danalysis.Checked)
        PrintLine(3, frmpartiallysubmerged.rad3danalysis.Checked)

        PrintLine(3, frmTshapedcap.Tshapewidth)
        PrintLine(3, frmTshapedcap.Tshapeheight)
        PrintLine(3, frmTshapedcap.Tshapeseatheight)
        PrintLine(3, frmTshapedcap.Tshapetopwidth)

        PrintLine(3, frmrectangularcap.rectcapwidth)
        PrintLine(3, frmrectangularcap.rectcapdepth)
        PrintLine(3, frmrectangularcap.chkdolphin.Checked)

        PrintLine(3, frmcircularcolumn.chksubmerged.Checked)
        PrintLine(3, frmcircularcolumn.chksoil.Checked)
        PrintLine(3, frmcircularcolumn.circcolumndiameter)
    End Sub

    ''' <summary>
    ''' Mirror of opendeckdimensionsversion2_2_0: deck and pavement dimensions, both always.
    ''' </summary>
    Private Sub savedeckdimensions()
        ' The deck block has 6 lines and the pavement block has 7, and both are written for every
        ' member type.
        PrintLine(3, frmdeckdimensions.nuddeckthickness.Value)
        PrintLine(3, frmdeckdimensions.nudcoverdepth.Value)
        PrintLine(3, frmdeckdimensions.nudnummatssteel.Value)
        PrintLine(3, frmdeckdimensions.nudbottommatcover.Value)
        PrintLine(3, frmdeckdimensions.chkprecastpanel.Checked)
        PrintLine(3, frmdeckdimensions.nudprecastpanelthickness.Value)

        PrintLine(3, frmpavementdimensions.nudpavementthickness.Value)
        PrintLine(3, frmpavementdimensions.nudsubbase1thickness.Value)
        PrintLine(3, frmpavementdimensions.cbosubbase1type.Text)
        PrintLine(3, frmpavementdimensions.chksecondsubbase.Checked)
        PrintLine(3, frmpavementdimensions.cbosubbase2type.Text)
        PrintLine(3, frmpavementdimensions.nudsubbase2thickness.Value)
        PrintLine(3, frmpavementdimensions.cbosubgrade.Text)
    End Sub

    ''' <summary>
    ''' Mirror of openmixtureproportioninputsversion2_2_0 and of its precast panel twin; mix is
    ''' frmmixtureproportioninputs or frmprecastpanelmixproportions.
    ''' </summary>
    Private Sub savemixtureproportioninputs(ByVal mix As formmixtureproportioninputs)
        ' The mix section has 5 mineral flags, 12 amounts, 8 admixture flags and 5 derived values,
        ' giving 30 lines per call.
        PrintLine(3, mix.cboclassc.Checked)
        PrintLine(3, mix.cboclassf.Checked)
        PrintLine(3, mix.cboslag.Checked)
        PrintLine(3, mix.cbosilicafume.Checked)
        PrintLine(3, mix.chkultrafine.Checked)

        PrintLine(3, mix.cementcontent)
        PrintLine(3, mix.watercontent)
        PrintLine(3, mix.coarseaggregatecontent)
        PrintLine(3, mix.fineaggregatecontent)
        PrintLine(3, mix.aircontent)
        PrintLine(3, mix.classccontent)
        PrintLine(3, mix.classcCaO)
        PrintLine(3, mix.classfcontent)
        PrintLine(3, mix.classfCaO)
        PrintLine(3, mix.slagcontent)
        PrintLine(3, mix.silicafumecontent)
        PrintLine(3, mix.ultrafinecontent)

        PrintLine(3, mix.chklowrange.Checked)
        PrintLine(3, mix.chkmidrange.Checked)
        PrintLine(3, mix.chkhighrange.Checked)
        PrintLine(3, mix.chkpchrwr.Checked)
        PrintLine(3, mix.chkretarder.Checked)
        PrintLine(3, mix.chkaccelerator.Checked)
        PrintLine(3, mix.chkdci.Checked)
        PrintLine(3, mix.chksra.Checked)

        PrintLine(3, mix.sackscement)
        PrintLine(3, mix.waterpersack)
        PrintLine(3, mix.watertocement)
        PrintLine(3, mix.watertocementitious)
        PrintLine(3, mix.waterreducertype)
    End Sub

    ''' <summary>
    ''' Mirror of openfrmaci211inputsversion2_2_0 and of its precast panel twin; aci is frmaci211
    ''' or frmprecastpanelaci211. The gradation is written as the code assigndefaultgradation takes.
    ''' </summary>
    Private Sub saveaci211inputs(ByVal aci As formaci211)
        Dim sieverow, sievecolumn As Integer
        ' Each call writes 30 single values and then 96 sieve values, giving 126 lines in all.
        PrintLine(3, aci.nudspecifiedstrength.Value)
        PrintLine(3, aci.cbonumberstddevtests.Text)
        PrintLine(3, aci.nudair.Value)
        PrintLine(3, aci.nudslump.Value)
        PrintLine(3, aci.nudstandarddeviation.Value)
        ' The gradation is written as the code that getdefaultgradation returns, not as a
        ' control's text.
        PrintLine(3, aci.getdefaultgradation())
        PrintLine(3, aci.radnegligible.Checked)
        PrintLine(3, aci.chkdeicing.Checked)
        PrintLine(3, aci.chkfreezingthawing.Checked)
        PrintLine(3, aci.chklowpermeability.Checked)
        PrintLine(3, aci.nudcfa.Value)
        PrintLine(3, aci.nudsgcfa.Value)
        PrintLine(3, aci.nudffa.Value)
        PrintLine(3, aci.nudsgffa.Value)
        PrintLine(3, aci.nudslag.Value)
        PrintLine(3, aci.nudsgslag.Value)
        PrintLine(3, aci.nudsilica.Value)
        PrintLine(3, aci.nudsgsilica.Value)
        PrintLine(3, aci.nuduffa.Value)
        PrintLine(3, aci.nudsguffa.Value)
        PrintLine(3, aci.nudsgcement.Value)
        PrintLine(3, aci.nudsgcoarse.Value)
        PrintLine(3, aci.nudfineness.Value)
        PrintLine(3, aci.nudsgfine.Value)
        PrintLine(3, aci.trkair.Value)
        PrintLine(3, aci.trkaggshape.Value)
        PrintLine(3, aci.trkgrading.Value)
        PrintLine(3, aci.trkmineral.Value)
        PrintLine(3, aci.trkother.Value)
        PrintLine(3, aci.chkfixwtocm.Checked)
        ' The sieve loops cover rows 1 to 6 and columns 0 to 15, and row 0 is never written. That
        ' makes 6 × 16 = 96 lines, written row by row with the column varying fastest.
        For sieverow = 1 To 6
            For sievecolumn = 0 To 15
                PrintLine(3, aci.aggregatesieve(sieverow, sievecolumn))
            Next sievecolumn
        Next sieverow
    End Sub

End Class
