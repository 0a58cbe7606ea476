' Writes the project's inputs to an XML export file and holds helpers that stop calculations, hide
' forms and load hydration parameters. exportforsitemanager opens one XmlWriter and passes it
' through a fixed sequence of section writers. Each writer adds one named element holding values
' read straight from the other forms, and the file's element order follows that call sequence.
' Each value is stored under an element named after its source form and member, such as
' frmtempinputs.watertemp, so the names act as keys. The environment and corrosion sections call
' the forms' table-reading methods before writing their arrays, and the hydration menu handler
' reads a small text file into the material inputs form.
Partial Public Class formtoc
    Inherits System.Windows.Forms.Form

    'set up temporary variables for checking file for opening the hydration parameters

    'set up general menu

    'set up geometry menus

    'set up material menus

    'set up action menus

    'set up other menu

    'set up module forms

    'set up mech props form



    Private Sub sitemanagerconstructioninputs(ByVal sitemanagerwriter As System.Xml.XmlWriter)
        ' Writes the construction form's values first, then the defaults held on frmGeneral.
        ' Boolean and numeric values become strings through Visual Basic's implicit conversion, so
        ' a checked box is stored as True.
        sitemanagerwriter.WriteStartElement("Construction_Inputs")
        sitemanagerwriter.WriteElementString("frmconstructioninputs.cboformcolor.Text", frmconstructioninputs.cboformcolor.Text)
        sitemanagerwriter.WriteElementString("frmconstructioninputs.cboformtype.Text", frmconstructioninputs.cboformtype.Text)
        sitemanagerwriter.WriteElementString("frmconstructioninputs.removalage", frmconstructioninputs.removalage)
        sitemanagerwriter.WriteElementString("frmconstructioninputs.nudrvalue.Value", frmconstructioninputs.nudrvalue.Value)
        sitemanagerwriter.WriteElementString("frmconstructioninputs.nudformRvalue.Value", frmconstructioninputs.nudformRvalue.Value)
        ' The element keeps the chkmanualplacement name while its value comes from the
        ' radmanualplacement button, so a reader must look up this exact name.
        sitemanagerwriter.WriteElementString("frmconstructioninputs.chkmanualplacement.Checked", frmconstructioninputs.radmanualplacement.Checked)
        sitemanagerwriter.WriteElementString("frmconstructioninputs.placementtemp", frmconstructioninputs.placementtemp)
        sitemanagerwriter.WriteElementString("frmconstructioninputs.extwatertemp", frmconstructioninputs.extwatertemp)
        sitemanagerwriter.WriteElementString("frmconstructioninputs.extsoiltemp", frmconstructioninputs.extsoiltemp)
        sitemanagerwriter.WriteElementString("frmconstructioninputs.chkblackplastic.Checked", frmconstructioninputs.chkblackplastic.Checked)
        sitemanagerwriter.WriteElementString("frmconstructioninputs.chkclearplastic.Checked", frmconstructioninputs.chkclearplastic.Checked)
        sitemanagerwriter.WriteElementString("frmconstructioninputs.chkcure.Checked", frmconstructioninputs.chkcure.Checked)
        sitemanagerwriter.WriteElementString("frmconstructioninputs.chkwetblanket.Checked", frmconstructioninputs.chkwetblanket.Checked)
        sitemanagerwriter.WriteElementString("frmconstructioninputs.delay", frmconstructioninputs.delay)
        sitemanagerwriter.WriteElementString("frmconstructioninputs.cbosubbase.Text", frmconstructioninputs.cbosubbase.Text)
        sitemanagerwriter.WriteElementString("frmconstructioninputs.blanketcuretime", frmconstructioninputs.blanketcuretime)
        sitemanagerwriter.WriteElementString("frmconstructioninputs.chkfootblackplastic.Checked", frmconstructioninputs.chkfootblackplastic.Checked)
        sitemanagerwriter.WriteElementString("frmconstructioninputs.chkfootclear.Checked", frmconstructioninputs.chkfootclear.Checked)
        sitemanagerwriter.WriteElementString("frmconstructioninputs.cbocapbottom.Text", frmconstructioninputs.cbocapbottom.Text)
        sitemanagerwriter.WriteElementString("frmconstructioninputs.chkdepthformliner.Checked", frmconstructioninputs.chkdepthformliner.Checked)
        sitemanagerwriter.WriteElementString("frmconstructioninputs.chkwidthformliner.Checked", frmconstructioninputs.chkwidthformliner.Checked)
        sitemanagerwriter.WriteElementString("frmconstructioninputs.formbottomthick", frmconstructioninputs.formbottomthick)
        sitemanagerwriter.WriteElementString("frmconstructioninputs.chkfootingsidesshaded.Checked", frmconstructioninputs.chkfootingsidesshaded.Checked)

        ' These ten entries are construction defaults kept on frmGeneral. They are written inside
        ' Construction_Inputs under a frmGeneral prefix, which keeps them apart from the form's
        ' current values.
        sitemanagerwriter.WriteElementString("frmGeneral.deffrmconstructioninputscbopavementcuretext", frmGeneral.deffrmconstructioninputscbopavementcuretext)
        sitemanagerwriter.WriteElementString("frmGeneral.deffrmconstructioninputsnudapplicationrate", frmGeneral.deffrmconstructioninputsnudapplicationrate)
        sitemanagerwriter.WriteElementString("frmGeneral.deffrmconstructioninputsnudtimedelay", frmGeneral.deffrmconstructioninputsnudtimedelay)
        sitemanagerwriter.WriteElementString("frmGeneral.deffrmconstructioninputsnudcureremoval", frmGeneral.deffrmconstructioninputsnudcureremoval)
        sitemanagerwriter.WriteElementString("frmGeneral.deffrmconstructioninputscbocuremethodcolortext", frmGeneral.deffrmconstructioninputscbocuremethodcolortext)
        sitemanagerwriter.WriteElementString("frmGeneral.deffrmconstructioninputschkwhitebridgeplastic", frmGeneral.deffrmconstructioninputschkwhitebridgeplastic)
        sitemanagerwriter.WriteElementString("frmGeneral.deffrmconstructioninputschkblackbridgeplastic", frmGeneral.deffrmconstructioninputschkblackbridgeplastic)
        sitemanagerwriter.WriteElementString("frmGeneral.deffrmconstructioninputsnudbridgeblankettime", frmGeneral.deffrmconstructioninputsnudbridgeblankettime)
        sitemanagerwriter.WriteElementString("frmGeneral.deffrmconstructioninputsnudblanketremovalage", frmGeneral.deffrmconstructioninputsnudblanketremovalage)
        sitemanagerwriter.WriteElementString("frmGeneral.deffrmconstructioninputsnudconcremovalage", frmGeneral.deffrmconstructioninputsnudconcremovalage)

        ' Closes Construction_Inputs, so both groups above end up as its children.
        sitemanagerwriter.WriteEndElement()
    End Sub

    Private Sub sitemanagertemperatureinputs(ByVal sitemanagerwriter As System.Xml.XmlWriter)
        ' Writes the nine material temperature and moisture values as flat child elements, with no
        ' conditions or loops.
        sitemanagerwriter.WriteStartElement("Temperature_Inputs")
        sitemanagerwriter.WriteElementString("frmtempinputs.cementtemp", frmtempinputs.cementtemp)
        sitemanagerwriter.WriteElementString("frmtempinputs.watertemp", frmtempinputs.watertemp)
        sitemanagerwriter.WriteElementString("frmtempinputs.iceamount", frmtempinputs.iceamount)
        sitemanagerwriter.WriteElementString("frmtempinputs.coarsetemp", frmtempinputs.coarsetemp)
        sitemanagerwriter.WriteElementString("frmtempinputs.finetemp", frmtempinputs.finetemp)
        sitemanagerwriter.WriteElementString("frmtempinputs.coarsepercentmoist", frmtempinputs.coarsepercentmoist)
        sitemanagerwriter.WriteElementString("frmtempinputs.finepercentmoist", frmtempinputs.finepercentmoist)
        sitemanagerwriter.WriteElementString("frmtempinputs.coarseabsorption", frmtempinputs.coarseabsorption)
        sitemanagerwriter.WriteElementString("frmtempinputs.fineabsorption", frmtempinputs.fineabsorption)

        sitemanagerwriter.WriteEndElement()
    End Sub

    Private Sub sitemanagerenvironment(ByVal sitemanagerwriter As System.Xml.XmlWriter)
        Dim a As Integer
        Dim monthstep As Integer

        sitemanagerwriter.WriteStartElement("Environment_Inputs")
        ' The five manual-entry flags come first. The Temperature, Humidity, Wind, Cloud and
        ' yearly blocks below hold data only when the matching flag is set, so these flags tell a
        ' reader whether an empty block is expected.
        sitemanagerwriter.WriteElementString("frmenvironment.chkmanualtemp.Checked", frmenvironment.chkmanualtemp.Checked)

        sitemanagerwriter.WriteElementString("frmenvironment.chkmanualhumidity.Checked", frmenvironment.chkmanualhumidity.Checked)
        sitemanagerwriter.WriteElementString("frmenvironment.chkmanualwind.Checked", frmenvironment.chkmanualwind.Checked)
        sitemanagerwriter.WriteElementString("frmenvironment.chkmanualcloud.Checked", frmenvironment.chkmanualcloud.Checked)
        sitemanagerwriter.WriteElementString("frmenvironment.chkmanualyearlytemp.Checked", frmenvironment.chkmanualyearlytemp.Checked)

        Dim tempchangeweather As Boolean
        ' changeweather is saved here and held False while the table reads and daily blocks run.
        ' It is restored after the Cloud block, so the export leaves the form's flag as it found
        ' it.
        tempchangeweather = frmenvironment.changeweather
        frmenvironment.changeweather = False
        Dim slope As Double
        Dim intercept As Double
        Dim windslope As Double
        If frmGeneral.unittype = 1 Then
            slope = 9 / 5
            intercept = 32
            windslope = 2.23694
        Else
            slope = 1
            intercept = 0
            windslope = 1
        End If


        ' The four table-reading calls run before any daily value is written, so newminandmaxes
        ' and clouddata are written as they stand after these calls return.
        frmenvironment.gettempdatafromdatatable()
        frmenvironment.gethumiditydatafromdatatable()
        frmenvironment.getclouddatafromdatatable()
        frmenvironment.getwinddatafromdatatable()

        sitemanagerwriter.WriteStartElement("Temperature")
        If frmenvironment.chkmanualtemp.Checked Then
            ' Writes one min/max pair per day, with a running from 0 to days - 1. With days = 3
            ' this gives six elements, newminandmaxes1_0_0 through newminandmaxes1_2_1. With days
            ' = 0 the Temperature element is written empty.
            For a = 0 To frmenvironment.days - 1
                sitemanagerwriter.WriteElementString("frmenvironment.newminandmaxes1_" & a & "_0", frmenvironment.newminandmaxes(1, a, 0))   'minimum temperature
                sitemanagerwriter.WriteElementString("frmenvironment.newminandmaxes1_" & a & "_1", frmenvironment.newminandmaxes(1, a, 1))   'maximum temperature
            Next
        End If
        sitemanagerwriter.WriteEndElement()

        ' The first array index picks the quantity: 1 for temperature above, 2 for humidity here
        ' and 3 for wind below.
        sitemanagerwriter.WriteStartElement("Humidity")
        If frmenvironment.chkmanualhumidity.Checked Then
            For a = 0 To frmenvironment.days - 1
                sitemanagerwriter.WriteElementString("frmenvironment.newminandmaxes2_" & a & "_0", frmenvironment.newminandmaxes(2, a, 0))    ' minimum humidity
                sitemanagerwriter.WriteElementString("frmenvironment.newminandmaxes2_" & a & "_1", frmenvironment.newminandmaxes(2, a, 1))    ' maximum humidity
            Next
        End If
        sitemanagerwriter.WriteEndElement()

        sitemanagerwriter.WriteStartElement("Wind")
        If frmenvironment.chkmanualwind.Checked Then
            For a = 0 To frmenvironment.days - 1
                ' Wind stores only index 0 for each day, so this block has one element per day
                ' rather than a pair.
                sitemanagerwriter.WriteElementString("frmenvironment.newminandmaxes3_" & a & "_0", frmenvironment.newminandmaxes(3, a, 0))    ' average wind speed
            Next
        End If
        sitemanagerwriter.WriteEndElement()

        sitemanagerwriter.WriteStartElement("Cloud")
        If frmenvironment.chkmanualcloud.Checked Then
            frmenvironment.getclouddatafromdatatable()
            For a = 0 To frmenvironment.days - 1
                ' Cloud values come from the one-dimensional clouddata array, so the names are
                ' clouddata0, clouddata1 and so on, with no min/max suffix.
                sitemanagerwriter.WriteElementString("frmenvironment.clouddata" & a, frmenvironment.clouddata(a))
            Next
        End If

        sitemanagerwriter.WriteEndElement()
        frmenvironment.changeweather = tempchangeweather

        sitemanagerwriter.WriteStartElement("year_temperature_profile")

        ' The points-per-year text is written even when manual yearly temperatures are off.
        sitemanagerwriter.WriteElementString("frmenvironment.cbotemppointsperyear", frmenvironment.cbotemppointsperyear.Text)
        If frmenvironment.chkmanualyearlytemp.Checked Then
            ' Only these four texts set monthstep. Any other text leaves it at 0, so the loop
            ' below then writes only Tconc(1, 0).
            Select Case (frmenvironment.cbotemppointsperyear.Text)
                Case "12"
                    monthstep = 12
                Case "24"
                    monthstep = 24
                Case "52"
                    monthstep = 52
                Case "365"
                    monthstep = 365
            End Select

            frmenvironment.getyeartempdatafromdatatable()
            ' The bound is inclusive, so 12 points gives 13 elements, Tconc1_0 through Tconc1_12,
            ' and 365 gives 366. The element names use the spelling frmenvrionment, which a reader
            ' must match exactly.
            For a = 0 To monthstep
                sitemanagerwriter.WriteElementString("frmenvrionment.Tconc1_" & a, frmenvironment.Tconc(1, a))
            Next
        End If

        sitemanagerwriter.WriteEndElement()

        ' Closes Environment_Inputs, the outer element opened at the start of this method; the
        ' five inner elements above are already closed.
        sitemanagerwriter.WriteEndElement()
    End Sub

    Private Sub sitemanagercorrosioninputs(ByVal sitemanagerwriter As System.Xml.XmlWriter)
        sitemanagerwriter.WriteStartElement("Corrosion_Inputs")
        sitemanagerwriter.WriteElementString("frmcorrosioninputs.chkmanualClthresshold.Checked", frmcorrosioninputs.chkmanualClthresshold.Checked)
        sitemanagerwriter.WriteElementString("frmcorrosioninputs.chkmanualClthresshold.Checked", frmcorrosioninputs.chkmanualClthresshold.Checked)
        sitemanagerwriter.WriteElementString("frmcorrosioninputs.chkmanualprecastpaneldiffusion.Checked", frmcorrosioninputs.chkmanualprecastpaneldiffusion.Checked)
        sitemanagerwriter.WriteElementString("frmcorrosioninputs.chkmanualcastinplaceDiffusion.Checked", frmcorrosioninputs.chkmanualcastinplaceDiffusion.Checked)
        sitemanagerwriter.WriteElementString("frmcorrosioninputs.nudtopD.Value", frmcorrosioninputs.nudtopD.Value)
        sitemanagerwriter.WriteElementString("frmcorrosioninputs.nudtopm.Value", frmcorrosioninputs.nudtopm.Value)
        sitemanagerwriter.WriteElementString("frmcorrosioninputs.nudbottomD.Value", frmcorrosioninputs.nudbottomD.Value)
        sitemanagerwriter.WriteElementString("frmcorrosioninputs.nudbottomm.Value", frmcorrosioninputs.nudbottomm.Value)
        sitemanagerwriter.WriteElementString("frmcorrosioninputs.cbotypetopmatsteel.Text", frmcorrosioninputs.cbotypetopmatsteel.Text)
        sitemanagerwriter.WriteElementString("frmcorrosioninputs.cbotypebottommatsteel.Text", frmcorrosioninputs.cbotypebottommatsteel.Text)
        sitemanagerwriter.WriteElementString("frmcorrosioninputs.nudtopClthresshold.Value", frmcorrosioninputs.nudtopClthresshold.Value)
        sitemanagerwriter.WriteElementString("frmcorrosioninputs.nudbottomClthresshold.Value", frmcorrosioninputs.nudbottomClthresshold.Value)
        sitemanagerwriter.WriteElementString("frmcorrosioninputs.nudprecastage.Value", frmcorrosioninputs.nudprecastage.Value)
        sitemanagerwriter.WriteElementString("frmcorrosioninputs.nudagefirstexposure.Value", frmcorrosioninputs.nudagefirstexposure.Value)
        sitemanagerwriter.WriteElementString("frmcorrosioninputs.chkmanualinitialCl.Checked", frmcorrosioninputs.chkmanualinitialCl.Checked)
        sitemanagerwriter.WriteElementString("frmcorrosioninputs.chkexistingstructure.Checked", frmcorrosioninputs.chkexistingstructure.Checked)
        sitemanagerwriter.WriteElementString("frmcorrosioninputs.nudintervaldepth.Value", frmcorrosioninputs.nudintervaldepth.Value)
        sitemanagerwriter.WriteElementString("frmcorrosioninputs.nudexistingstructureage.Value", frmcorrosioninputs.nudexistingstructureage.Value)

        ' initial_corrosion_values sits inside Corrosion_Inputs and is filled only after
        ' getinitialCldatafromdatatable returns.
        sitemanagerwriter.WriteStartElement("initial_corrosion_values")
        frmcorrosioninputs.getinitialCldatafromdatatable()
        Dim a As Integer
        ' The bound is inclusive: with numinitialdepthintervals = 4, five values are written,
        ' initialCl(1, 0) through initialCl(1, 4). These element names use the frmcorosioninputs
        ' spelling.
        For a = 0 To frmcorrosioninputs.numinitialdepthintervals
            sitemanagerwriter.WriteElementString("frmcorosioninputs.initialCl1_" & a, frmcorrosioninputs.initialCl(1, a))
        Next
        sitemanagerwriter.WriteEndElement()

        sitemanagerwriter.WriteEndElement()
    End Sub

    Public Sub exportforsitemanager(ByVal sitemanagerfile As String)
        ' Indent and NewLineOnAttributes change only the layout; every value here is written as an
        ' element, not an attribute.
        Dim xmlsettings As New System.Xml.XmlWriterSettings
        xmlsettings.Indent = True
        xmlsettings.NewLineOnAttributes = True

        'creates sitemanager export file
        Try
            ' The Using block disposes the writer when the sections finish or an exception leaves
            ' the block, which flushes and closes the file.
            Using sitemanagerwriter As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(sitemanagerfile, xmlsettings)
                ' The final WriteEndElement closes the innermost open element. It therefore closes
                ' this root only if each section writer has closed every element it opened.
                sitemanagerwriter.WriteStartElement("ConcreteWorks")
                sitemanagerwriter.WriteComment("This is a ConcreteWorks File Version 1.1.0")
                sitemanagerwriter.WriteComment("Copyright, 2006 Example Materials Lab, by Jane Doe")
                ' The order of these calls sets the order of the sections in the file.
                sitemanagergeneral(sitemanagerwriter)
                sitemanagershapes(sitemanagerwriter)
                sitemanagerdeckdimensions(sitemanagerwriter)
                sitemanagermixproportions(sitemanagerwriter)
                sitemanagerprecastpanelmixproportions(sitemanagerwriter)
                sitemanageraci211(sitemanagerwriter)
                sitemanagerprecastpanelaci211(sitemanagerwriter)
                sitemanagermaterials(sitemanagerwriter)
                sitemanagerconstructioninputs(sitemanagerwriter)
                sitemanagertemperatureinputs(sitemanagerwriter)
                sitemanagerenvironment(sitemanagerwriter)
                sitemanagercorrosioninputs(sitemanagerwriter)

                sitemanagerwriter.WriteEndElement()
            End Using
        Catch ex As System.IO.IOException
            MsgBox("You have the file already open.  You must close the file in order to write over it.") ' the file is open
        End Try
    End Sub

    ''' <summary>
    ''' Calls stopthreadcalculate on each of the nine listed forms in turn, on the calling thread,
    ''' one after another.
    ''' </summary>
    Public Sub stopcalculationthreads()
        formtoc.frmrectcolfinite.stopthreadcalculate()
        formtoc.frmrectfootfinite.stopthreadcalculate()
        formtoc.frmrectfootsoilfinite.stopthreadcalculate()
        formtoc.frmrectcapfinite.stopthreadcalculate()
        formtoc.frmtshapedfinite.stopthreadcalculate()
        formtoc.frmcircularfinite.stopthreadcalculate()
        formtoc.frm1Dresults.stopthreadcalculate()
        formtoc.frmprecasttypeIV.stopthreadcalculate()
        formtoc.frmrectprecastfinite.stopthreadcalculate()
    End Sub

    ''' <summary>
    ''' Hides 33 forms referenced through formtoc. Hide only makes a form invisible, so each
    ''' instance keeps its values, and formtoc itself stays shown.
    ''' </summary>
    Public Sub formhide()
        formtoc.frmGeneral.Hide()
        formtoc.frmshape.Hide()
        formtoc.frmrectangularcolumn.Hide()
        formtoc.frmrectangularfooting.Hide()
        formtoc.frmpartiallysubmerged.Hide()
        formtoc.frmrectangularcap.Hide()
        formtoc.frmTshapedcap.Hide()
        formtoc.frmcircularcolumn.Hide()
        formtoc.frmmixtureproportioninputs.Hide()
        formtoc.frmprecastpanelmixproportions.Hide()
        formtoc.frmmaterialinputs.Hide()
        formtoc.frmmechanicalproperties.Hide()
        formtoc.frmaci211.Hide()
        formtoc.frmprecastpanelaci211.Hide()
        formtoc.frmconstructioninputs.Hide()
        formtoc.frmtempinputs.Hide()
        formtoc.frmenvironment.Hide()
        formtoc.frminputcheck.Hide()
        formtoc.frmrectcolfinite.Hide()
        formtoc.frmrectfootfinite.Hide()
        formtoc.frmrectfootsoilfinite.Hide()
        formtoc.frmcircularfinite.Hide()
        formtoc.frmrectcapfinite.Hide()
        formtoc.frmtshapedfinite.Hide()
        formtoc.frmprogress.Hide()
        formtoc.frmcorrosioninputs.Hide()
        formtoc.frm1Dresults.Hide()
        formtoc.frmdeckdimensions.Hide()
        formtoc.frmmembertype.Hide()
        formtoc.frmpavementdimensions.Hide()
        formtoc.frmpavementfinite.Hide()
        formtoc.frmprecasttypeIV.Hide()
        formtoc.frmrectprecastfinite.Hide()
    End Sub

    Private Sub mnuHydrationParameters_Click(sender As System.Object, e As System.EventArgs) Handles mnuHydrationParameters.Click
        ' Nothing is read unless the dialog returns OK and frmGeneral.filebeenopened is True. The
        ' two flags at the end are set in every case, including a cancelled dialog.
        If Me.open1.ShowDialog = Windows.Forms.DialogResult.OK Then
            If frmGeneral.filebeenopened = True Then
                Try
                    ' Uses Visual Basic file number 1 in sequential input mode. Each Input call
                    ' reads the next comma- or line-separated field, so the file must hold the
                    ' header and then activation energy, tau, beta, alpha and Hu, in that order.
                    FileOpen(1, Me.open1.FileName, OpenMode.Input)
                    Input(1, filecheck)
                    ' A file whose first field differs from this exact header is closed without
                    ' changing any value.
                    If filecheck = "Heat of Hydration Parameters V. 1.0" Then
                        ' Manual hydration is switched on first: while it is off, each value set
                        ' below makes the material inputs recompute all five from the cement.
                        frmmaterialinputs.cbomanualhydration.Checked = True
                        Input(1, frmmaterialinputs.actenergy)
                        ' Each value is read into the form's field, copied to a temporary field
                        ' and then shown in its numeric box. The same three steps repeat for all
                        ' five parameters.
                        tempactenergy = frmmaterialinputs.actenergy
                        frmmaterialinputs.nudactivationenergy.Value = tempactenergy
                        Input(1, frmmaterialinputs.tau)
                        temptau = frmmaterialinputs.tau
                        frmmaterialinputs.nudtau.Value = temptau
                        Input(1, frmmaterialinputs.beta)
                        tempbeta = frmmaterialinputs.beta
                        frmmaterialinputs.nudbeta.Value = tempbeta
                        Input(1, frmmaterialinputs.alpha)
                        tempalpha = frmmaterialinputs.alpha
                        frmmaterialinputs.nudalpha.Value = tempalpha
                        Input(1, frmmaterialinputs.hu)
                        temphu = frmmaterialinputs.hu
                        frmmaterialinputs.nudHu.Value = temphu
                    End If
                    FileClose(1)
                Catch ex As IO.IOException
                    MsgBox("There is an error in opening the file.  Make sure that it follows the format required for hydration parameters.")
                End Try
            End If
        End If

        frmenvironment.changetab = True
        frmGeneral.playrolltidesong = True
    End Sub

End Class
