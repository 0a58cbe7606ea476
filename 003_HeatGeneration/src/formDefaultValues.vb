' Lets the user view and edit the program-wide default inputs, which are held as def* fields on
' formtoc.frmGeneral. On Load, list-filling routines add the fixed combo-box choices and the
' weather-station names, and then load*defaultvalues routines copy frmGeneral's stored defaults
' into the controls, scaling lengths and mixture contents when the default unit system is not 1.
' OK runs a matching chain of set* routines and then writedefaultstofile, Cancel asks frmGeneral
' to reload its defaults, and Reset calls frmGeneral.resetdefaults before re-running the Load
' routine. Boolean defaults travel through combo boxes as the text "True" or "False", and Option
' Strict Off lets numeric results be assigned straight to Text properties.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Data.OleDb
Partial Public Class formDefaultValues
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Each list-filling routine (loadgeneral, loadmember) runs before the routine that sets the
    ''' matching combo-box Text, so the chosen text can match an entry that is already in the list.
    ''' Every tab is filled from frmGeneral's current defaults each time the dialog opens.
    ''' </summary>
    Private Sub formDefaultValues_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        loadgeneral()
        loaddefaultgeneralvalues()
        loadmember()
        loadmemberdefaultvalues()
        loaddeckpavementandprecastdefaultvalues()
        loadmixturedefaultvalues()
        loadpanelmixturedefaultvalues()
        loadcementpropertiesdefaultvalues()
        loadconstructioninputs()
        loadaci211inputs()
        loadpanelaci211inputs()
        loadcorrosion()
        loadmaterialtemperatures()
        loadmaterialproperties()
        loadmechanical()
        loadenvironment()


    End Sub

    ''' <summary>
    ''' The set* routines all run before writedefaultstofile, so anything they store is in place
    ''' before the write. The dialog closes only after the write returns.
    ''' </summary>
    Private Sub cmdok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdok.Click
        setgeneraldefaults()
        setmemberdefaults()
        setdeckpavementandprecastdefaults()
        setmixturedefaults()
        setpanelmixturedefaults()
        setcementpropertiesdefaults()
        setconstructioninputs()
        setaci211inputs()
        setpanelaci211inputs()
        setmaterialtemperatures()
        setmaterialproperties()
        setmechanicalproperties()
        setenvironment()
        setcorrosion()
        writedefaultstofile()



        Me.Close()

    End Sub

    ''' <summary>
    ''' None of the set* routines run here, so no control value is copied back or written.
    ''' frmGeneral reloads its own defaults before the dialog closes.
    ''' </summary>
    Private Sub cmdcancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdcancel.Click
        formtoc.frmGeneral.loaddefaultvalues()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Re-running the Load handler refills every control from the defaults that
    ''' frmGeneral.resetdefaults has just restored, so the dialog shows them without being reopened.
    ''' </summary>
    Private Sub cmdresetdefaults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdresetdefaults.Click
        'Reset to program defaults
        formtoc.frmGeneral.resetdefaults()
        'Load all controls back, as the dialog's Load does
        formDefaultValues_Load(Me, EventArgs.Empty)
    End Sub
    ''' <summary>
    ''' Turns a Boolean default into the text form used by the true/false combo boxes on the member
    ''' and mixture tabs.
    ''' </summary>
    Function trueorfalse2(ByVal val As Boolean) As String
        If val Then
            Return "True"
        Else
            Return "False"
        End If

    End Function
    ''' <summary>
    ''' Copies the general-tab defaults into their controls. It relies on loadgeneral having already
    ''' filled the combo-box lists.
    ''' </summary>
    Sub loaddefaultgeneralvalues()
        'set combo box values
        cboplacementtime.Text = formtoc.frmGeneral.deftime
        ' Only a stored unit type of 1 shows as English. Every other value, including 0, shows as
        ' Metric.
        If formtoc.frmGeneral.defunittype = 1 Then
            cbounitsystem.Text = "English"
        Else
            cbounitsystem.Text = "Metric"
        End If
        cbochlorideunits.Text = formtoc.frmGeneral.deffrmgeneralcbochlorideunits
        cboprojectlocation.Text = formtoc.frmGeneral.deflocation
        cboanalysisduration.Text = formtoc.frmGeneral.defduration
        ' A NumericUpDown raises ArgumentOutOfRangeException when Value is set outside its
        ' Minimum..Maximum, so the stored life-cycle default has to fall within that range.
        nudlifecycletime.Value = formtoc.frmGeneral.defnudlifecycletime
    End Sub
    ''' <summary>
    ''' Fills the general-tab lists: unit systems, chloride units, 24 hourly placement times, 1 to
    ''' 30 day analysis durations, and project locations taken from the weather files on disk.
    ''' </summary>
    Public Sub loadgeneral()
        'subroutine to add weather station names to general tab and other items that only get loaded upon start-up of 
        'of the program

        Dim tarray() As String
        Dim strfilename As String
        Dim strdirector As String
        Dim infoidentifier As String
        strfilename = " "
        ' A single space can never equal the weather-file marker, so a file adds a location only
        ' if its first field was actually read.
        infoidentifier = " "
        'List in comboboxes

        cbounitsystem.Items.Add("Metric")
        cbounitsystem.Items.Add("English")
        cbochlorideunits.Items.Add("Mass/Volume")
        cbochlorideunits.Items.Add("Percent of Concrete")
        ' The placement-time entries run hourly from midnight through 11 pm, with midnight and
        ' noon labelled explicitly.
        cboplacementtime.Items.Add("12 am(midnight)")
        cboplacementtime.Items.Add("1 am")
        cboplacementtime.Items.Add("2 am")
        cboplacementtime.Items.Add("3 am")
        cboplacementtime.Items.Add("4 am")
        cboplacementtime.Items.Add("5 am")
        cboplacementtime.Items.Add("6 am")
        cboplacementtime.Items.Add("7 am")
        cboplacementtime.Items.Add("8 am")
        cboplacementtime.Items.Add("9 am")
        cboplacementtime.Items.Add("10 am")
        cboplacementtime.Items.Add("11 am")
        cboplacementtime.Items.Add("12 pm(noon)")
        cboplacementtime.Items.Add("1 pm")
        cboplacementtime.Items.Add("2 pm")
        cboplacementtime.Items.Add("3 pm")
        cboplacementtime.Items.Add("4 pm")
        cboplacementtime.Items.Add("5 pm")
        cboplacementtime.Items.Add("6 pm")
        cboplacementtime.Items.Add("7 pm")
        cboplacementtime.Items.Add("8 pm")
        cboplacementtime.Items.Add("9 pm")
        cboplacementtime.Items.Add("10 pm")
        cboplacementtime.Items.Add("11 pm")
        ' The analysis durations run from 1 to 30 days, one entry per day.
        cboanalysisduration.Items.Add("1 day")
        cboanalysisduration.Items.Add("2 days")
        cboanalysisduration.Items.Add("3 days")
        cboanalysisduration.Items.Add("4 days")
        cboanalysisduration.Items.Add("5 days")
        cboanalysisduration.Items.Add("6 days")
        cboanalysisduration.Items.Add("7 days")
        cboanalysisduration.Items.Add("8 days")
        cboanalysisduration.Items.Add("9 days")
        cboanalysisduration.Items.Add("10 days")
        cboanalysisduration.Items.Add("11 days")
        cboanalysisduration.Items.Add("12 days")
        cboanalysisduration.Items.Add("13 days")
        cboanalysisduration.Items.Add("14 days")
        cboanalysisduration.Items.Add("15 days")
        cboanalysisduration.Items.Add("16 days")
        cboanalysisduration.Items.Add("17 days")
        cboanalysisduration.Items.Add("18 days")
        cboanalysisduration.Items.Add("19 days")
        cboanalysisduration.Items.Add("20 days")
        cboanalysisduration.Items.Add("21 days")
        cboanalysisduration.Items.Add("22 days")
        cboanalysisduration.Items.Add("23 days")
        cboanalysisduration.Items.Add("24 days")
        cboanalysisduration.Items.Add("25 days")
        cboanalysisduration.Items.Add("26 days")
        cboanalysisduration.Items.Add("27 days")
        cboanalysisduration.Items.Add("28 days")
        cboanalysisduration.Items.Add("29 days")
        cboanalysisduration.Items.Add("30 days")


        ' Weather files are looked up relative to the application start-up path that frmGeneral
        ' keeps.
        strdirector = formtoc.frmGeneral.appstartuppath


        'Load datafiles from default location

        'Add only datafiles
        Dim diWeatherFile As New System.IO.DirectoryInfo(strdirector & "\Weather Files")
        ' GetFiles with only a pattern searches the top directory alone, so .dat files in
        ' subfolders of Weather Files are not listed.
        Dim fiWeatherarray As System.IO.FileInfo() = diWeatherFile.GetFiles("*.dat")
        Dim fiWeatherfile As System.IO.FileInfo

        For Each fiWeatherfile In fiWeatherarray
            'Catch file already open error
            Try
                ' Every file is read through file number 5. The Finally block closes it on each
                ' pass, so the same number is free for the next file.
                FileOpen(5, diWeatherFile.FullName & "\" & fiWeatherfile.Name, OpenMode.Input)
                ' Input reads only the first delimited field of the file. That field is compared
                ' with the weather-file marker below.
                Input(5, infoidentifier)
            Catch objException As System.Exception
                MsgBox("You have the file already open.  You must close the weather file in order to use it.")
                ' A file that cannot be opened or read is skipped, not judged by the last file's marker.
                infoidentifier = " "
            Finally
                ' The marker test sits in Finally, so it runs whether or not the open succeeded. A
                ' failed open has already reset the identifier, so no location is added for that
                ' file.
                If infoidentifier = "This is a concrete durability center weather file" Then
                    'Only create array if file is our weatherfile, otherwise the array is empty and an error is thrown
                    tarray = Split(fiWeatherfile.Name, ".")
                    strfilename = tarray(0)

                    cboprojectlocation.Items.Add(strfilename)
                End If
                ' The file is closed on every pass, including after a failed open or read.
                FileClose(5)
            End Try

        Next fiWeatherfile
    End Sub
    ''' <summary>
    ''' The order of each list matches the numeric codes used by the default loaders: shapes 1 to 6,
    ''' deck types 7 to 10 and precast beams 11 to 14.
    ''' </summary>
    Public Sub loadmember()
        cboshape.Items.Add("Rectangular Column")
        cboshape.Items.Add("Rectangular Footing")
        cboshape.Items.Add("Part Submerged Rect. Footing")
        cboshape.Items.Add("Rectangular Cap")
        cboshape.Items.Add("T-Shaped Cap")
        cboshape.Items.Add("Circular Column")

        cbobridgedecktype.Items.Add("Precast Panels")
        cbobridgedecktype.Items.Add("Metal Pan as Formwork")
        cbobridgedecktype.Items.Add("Wood Forms")
        cbobridgedecktype.Items.Add("Custom")

        cboprecastbeamtype.Items.Add("Box Beam (Type 5B40)")
        cboprecastbeamtype.Items.Add("Type IV I-Beam")
        cboprecastbeamtype.Items.Add("U40 Beam")
        cboprecastbeamtype.Items.Add("U54 Beam")


    End Sub
    ''' <summary>
    ''' Copies the member-geometry defaults into their controls, scaling each length by the unit
    ''' factor and rounding it to one decimal place.
    ''' </summary>
    Public Sub loadmemberdefaultvalues()

        Dim flngformatconversion As Double

        If formtoc.frmGeneral.defunittype = 1 Then
            flngformatconversion = 1
        Else
            ' Any unit type other than 1 multiplies the stored lengths by this factor. For
            ' example, a stored 1.0 is displayed as Math.Round(3.2808..., 1) = 3.3.
            flngformatconversion = 3.280839895013123
        End If

        ' A shape code outside 1 to 6 matches no case, so the combo box keeps whatever text it
        ' already had.
        Select Case formtoc.frmGeneral.defChoice
            Case 1
                cboshape.Text = "Rectangular Column"
            Case 2
                cboshape.Text = "Rectangular Footing"
            Case 3
                cboshape.Text = "Part Submerged Rect. Footing"
            Case 4
                cboshape.Text = "Rectangular Cap"
            Case 5
                cboshape.Text = "T-Shaped Cap"
            Case 6
                cboshape.Text = "Circular Column"
        End Select
        ' The submerged and soil flags go to combo boxes as "True" or "False" text, through
        ' trueorfalse2.
        cborectcolsubmerged.Text = trueorfalse2(formtoc.frmGeneral.deffrmrectangularcolumnchksubmergedChecked)
        ' Math.Round with digits rounds halves to even by default, so a scaled 2.25 would display
        ' as 2.2 rather than 2.3.
        nudrectcolwidth.Text = Math.Round(formtoc.frmGeneral.deffrmrectangularcolumnrectcolwidth * flngformatconversion, 1)
        nudrectcoldepth.Text = Math.Round(formtoc.frmGeneral.deffrmrectangularcolumnrectcoldepth * flngformatconversion, 1)

        cborectfootsoil.Text = trueorfalse2(formtoc.frmGeneral.deffrmrectangularfootingchksoilChecked)
        cborectfootsubmerged.Text = trueorfalse2(formtoc.frmGeneral.deffrmrectangularfootingchksubmergedChecked)
        nudrectfootwidth.Text = Math.Round(formtoc.frmGeneral.deffrmrectangularfootingrectfootwidth * flngformatconversion, 1)
        nudrectfootdepth.Text = Math.Round(formtoc.frmGeneral.deffrmrectangularfootingrectfootdepth * flngformatconversion, 1)
        nudrectfootlength.Text = Math.Round(formtoc.frmGeneral.deffrmrectangularfootingrectfootlength * flngformatconversion, 1)
        ' The number of dimensions is copied unchanged, with no scaling and no rounding.
        cborectfootdimensions.Text = formtoc.frmGeneral.deffrmrectangularfootingnumberdimensions

        cbopartsubsoil.Text = trueorfalse2(formtoc.frmGeneral.deffrmpartiallysubmergedchksoilChecked)
        nudpartsubwidth.Text = Math.Round(formtoc.frmGeneral.deffrmpartiallysubmergedpartsubwidth * flngformatconversion, 1)
        nudpartsubdepth.Text = Math.Round(formtoc.frmGeneral.deffrmpartiallysubmergedpartsubdepth * flngformatconversion, 1)
        nudpartsubwaterdepth.Text = Math.Round(formtoc.frmGeneral.deffrmpartiallysubmergedpartsubwaterdepth * flngformatconversion, 1)
        nudpartsublength.Text = Math.Round(formtoc.frmGeneral.deffrmpartiallysubmergedpartsublength * flngformatconversion, 1)
        cbopartsubdimensions.Text = formtoc.frmGeneral.deffrmpartiallysubmergedpartsubnumberdimensions

        nudtshapedwidth.Text = Math.Round(formtoc.frmGeneral.deffrmTshapedcapTshapewidth * flngformatconversion, 1)
        nudtshapedheight.Text = Math.Round(formtoc.frmGeneral.deffrmTshapedcapTshapeheight * flngformatconversion, 1)
        nudtshapedtopwidth.Text = Math.Round(formtoc.frmGeneral.deffrmTshapedcapTshapetopwidth * flngformatconversion, 1)
        nudtshapedcorbelheight.Text = Math.Round(formtoc.frmGeneral.deffrmTshapedcapTshapeseatheight * flngformatconversion, 1)

        nudrectcapwidth.Text = Math.Round(formtoc.frmGeneral.deffrmrectangularcaprectcapwidth * flngformatconversion, 1)
        nudrectcapdepth.Text = Math.Round(formtoc.frmGeneral.deffrmrectangularcaprectcapdepth * flngformatconversion, 1)
        ' The dolphin flag goes straight into a checkbox as a Boolean, unlike the other flags,
        ' which go into combo boxes as text.
        chkdolphin.Checked = formtoc.frmGeneral.deffrmrectangularcapchkdolphin

        cbocirccolsubmerged.Text = trueorfalse2(formtoc.frmGeneral.deffrmcircularcolumnchksubmergedChecked)
        cbodrilledshaft.Text = trueorfalse2(formtoc.frmGeneral.deffrmcircularcolumnchksoilchecked)
        nudcirccoldiameter.Text = Math.Round(formtoc.frmGeneral.deffrmcircularcolumncirccolumndiameter * flngformatconversion, 1)
    End Sub
    ''' <summary>
    ''' The deck and precast codes carry on the numbering after the six shape codes. A deck code
    ''' outside 7 to 10, or a precast code outside 11 to 14, leaves its combo box unchanged.
    ''' </summary>
    Sub loaddeckpavementandprecastdefaultvalues()
        Select Case formtoc.frmGeneral.defbridgedeckchoice
            Case 7
                cbobridgedecktype.Text = "Precast Panels"
            Case 8
                cbobridgedecktype.Text = "Metal Pan as Formwork"
            Case 9
                cbobridgedecktype.Text = "Wood Forms"
            Case 10
                cbobridgedecktype.Text = "Custom"
        End Select
        Select Case formtoc.frmGeneral.defprecastchoice
            Case 11
                cboprecastbeamtype.Text = "Box Beam (Type 5B40)"
            Case 12
                cboprecastbeamtype.Text = "Type IV I-Beam"
            Case 13
                cboprecastbeamtype.Text = "U40 Beam"
            Case 14
                cboprecastbeamtype.Text = "U54 Beam"
        End Select

    End Sub
    ''' <summary>
    ''' Copies the main mixture-proportion defaults into their controls. Only the material contents
    ''' are scaled by the unit factor; the percentages and flags are copied as stored.
    ''' </summary>
    Sub loadmixturedefaultvalues()
        Dim flngformatconversion As Single

        If formtoc.frmGeneral.defunittype = 1 Then
            flngformatconversion = 1
        Else
            ' Under Metric, each content is multiplied by this factor and rounded to one decimal
            ' place. For example, a stored 100 becomes 168.6 (168.5555 rounded).
            flngformatconversion = 1.685555F
        End If
        nudcement.Text = Math.Round(formtoc.frmGeneral.deffrmmixtureproportioninputscementcontent * flngformatconversion, 1)
        nudwater.Text = Math.Round(formtoc.frmGeneral.deffrmmixtureproportioninputswatercontent * flngformatconversion, 1)
        nudcoarse.Text = Math.Round(formtoc.frmGeneral.deffrmmixtureproportioninputscoarseaggregatecontent * flngformatconversion, 1)
        nudfine.Text = Math.Round(formtoc.frmGeneral.deffrmmixtureproportioninputsfineaggregatecontent * flngformatconversion, 1)
        ' The air content is neither scaled nor rounded.
        nudair.Text = formtoc.frmGeneral.deffrmmixtureproportioninputsaircontent
        nudcashcontent.Text = Math.Round(formtoc.frmGeneral.deffrmmixtureproportioninputsclassccontent * flngformatconversion, 1)
        nudfashcontent.Text = Math.Round(formtoc.frmGeneral.deffrmmixtureproportioninputsclassfcontent * flngformatconversion, 1)
        nudslagcontent.Text = Math.Round(formtoc.frmGeneral.deffrmmixtureproportioninputsslagcontent * flngformatconversion, 1)
        nudsilicacontent.Text = Math.Round(formtoc.frmGeneral.deffrmmixtureproportioninputssilicafumecontent * flngformatconversion, 1)
        nuduffacontent.Text = Math.Round(formtoc.frmGeneral.deffrmmixtureproportioninputsultrafinecontent * flngformatconversion, 1)

        ' The CaO values are rounded to one decimal place, but they are not unit-scaled.
        nudcashCaO.Text = Math.Round(formtoc.frmGeneral.deffrmmixtureproportioninputsclasscCaO, 1)
        nudfashCaO.Text = Math.Round(formtoc.frmGeneral.deffrmmixtureproportioninputsclassfCaO, 1)

        cbocash.Text = trueorfalse2(formtoc.frmGeneral.deffrmmixtureproportioninputsclasscchecked)
        cbofash.Text = trueorfalse2(formtoc.frmGeneral.deffrmmixtureproportioninputsclassfchecked)
        cboslag.Text = trueorfalse2(formtoc.frmGeneral.deffrmmixtureproportioninputsslagchecked)
        ' The slag oxide values are copied exactly as stored.
        nudslagalkali.Text = formtoc.frmGeneral.deffrmmixtureproportioninputsslagalkalicontent
        nudslagmgo.Text = formtoc.frmGeneral.deffrmmixtureproportioninputsslagcalciumoxidecontent
        nudslagaluminacontent.Text = formtoc.frmGeneral.deffrmmixtureproportioninputsslagaluminacontent

        cbosilica.Text = trueorfalse2(formtoc.frmGeneral.deffrmmixtureproportioninputssilicafumechecked)
        cbouffa.Text = trueorfalse2(formtoc.frmGeneral.deffrmmixtureproportioninputsuffachecked)
        cbolrwr.Text = trueorfalse2(formtoc.frmGeneral.deffrmmixtureproportioninputschklowrangeChecked)
        cbomidrange.Text = trueorfalse2(formtoc.frmGeneral.deffrmmixtureproportioninputschkmidrangeChecked)
        cbohrwr.Text = trueorfalse2(formtoc.frmGeneral.deffrmmixtureproportioninputschkhighrangeChecked)
        cbopchrwr.Text = trueorfalse2(formtoc.frmGeneral.deffrmmixtureproportioninputschkpchighrangeChecked)
        cboretarder.Text = trueorfalse2(formtoc.frmGeneral.deffrmmixtureproportioninputschkretarderChecked)
        cboaccelerator.Text = trueorfalse2(formtoc.frmGeneral.deffrmmixtureproportioninputschkacceleratorChecked)

        ' The DCI and SRA flags use the same "True"/"False" text as the other admixture combo
        ' boxes.
        cbodci.Text = trueorfalse2(formtoc.frmGeneral.deffrmmixtureproportioninputschkdcichecked)
        cbosra.Text = trueorfalse2(formtoc.frmGeneral.deffrmmixtureproportioninputschksrachecked)
    End Sub

    ''' <summary>
    ''' Mirrors loadmixturedefaultvalues for the precast-panel mixture. It follows the same rules:
    ''' contents are scaled and rounded, air and slag oxides are copied raw, and CaO is rounded
    ''' only.
    ''' </summary>
    Sub loadpanelmixturedefaultvalues()
        Dim flngformatconversion As Single

        If formtoc.frmGeneral.defunittype = 1 Then
            flngformatconversion = 1
        Else
            flngformatconversion = 1.685555F
        End If
        ' The panel contents use the same Single factor as the main mixture, so both tabs display
        ' the same number for the same stored value.
        nudpanelcement.Text = Math.Round(formtoc.frmGeneral.deffrmprecastpanelmixproportionscementcontent * flngformatconversion, 1)
        nudpanelwater.Text = Math.Round(formtoc.frmGeneral.deffrmprecastpanelmixproportionswatercontent * flngformatconversion, 1)
        nudpanelcoarse.Text = Math.Round(formtoc.frmGeneral.deffrmprecastpanelmixproportionscoarseaggregatecontent * flngformatconversion, 1)
        nudpanelfine.Text = Math.Round(formtoc.frmGeneral.deffrmprecastpanelmixproportionsfineaggregatecontent * flngformatconversion, 1)
        nudpanelair.Text = formtoc.frmGeneral.deffrmprecastpanelmixproportionsaircontent
        nudpanelcashcontent.Text = Math.Round(formtoc.frmGeneral.deffrmprecastpanelmixproportionsclassccontent * flngformatconversion, 1)
        nudpanelfashcontent.Text = Math.Round(formtoc.frmGeneral.deffrmprecastpanelmixproportionsclassfcontent * flngformatconversion, 1)
        nudpanelslagcontent.Text = Math.Round(formtoc.frmGeneral.deffrmprecastpanelmixproportionsslagcontent * flngformatconversion, 1)
        nudpanelsilicacontent.Text = Math.Round(formtoc.frmGeneral.deffrmprecastpanelmixproportionssilicafumecontent * flngformatconversion, 1)
        nudpaneluffacontent.Text = Math.Round(formtoc.frmGeneral.deffrmprecastpanelmixproportionsultrafinecontent * flngformatconversion, 1)

        nudpanelcashCaO.Text = Math.Round(formtoc.frmGeneral.deffrmprecastpanelmixproportionsclasscCaO, 1)
        nudpanelfashCaO.Text = Math.Round(formtoc.frmGeneral.deffrmprecastpanelmixproportionsclassfCaO, 1)

        cbopanelcash.Text = trueorfalse2(formtoc.frmGeneral.deffrmprecastpanelmixproportionsclasscchecked)
        cbopanelfash.Text = trueorfalse2(formtoc.frmGeneral.deffrmprecastpanelmixproportionsclassfchecked)
        cbopanelslag.Text = trueorfalse2(formtoc.frmGeneral.deffrmprecastpanelmixproportionsslagchecked)
        nudpanelslagalkali.Text = formtoc.frmGeneral.deffrmprecastpanelmixproportionsslagalkalicontent
        nudpanelslagmgo.Text = formtoc.frmGeneral.deffrmprecastpanelmixproportionsslagcalciumoxidecontent
        nudpanelslagalumina.Text = formtoc.frmGeneral.deffrmprecastpanelmixproportionsslagaluminacontent

        cbopanelsilica.Text = trueorfalse2(formtoc.frmGeneral.deffrmprecastpanelmixproportionssilicafumechecked)
        cbopaneluffa.Text = trueorfalse2(formtoc.frmGeneral.deffrmprecastpanelmixproportionsuffachecked)
        cbopanellrwr.Text = trueorfalse2(formtoc.frmGeneral.deffrmprecastpanelmixproportionschklowrangeChecked)
        cbopanelmidrange.Text = trueorfalse2(formtoc.frmGeneral.deffrmprecastpanelmixproportionschkmidrangeChecked)
        cbopanelhrwr.Text = trueorfalse2(formtoc.frmGeneral.deffrmprecastpanelmixproportionschkhighrangeChecked)
        cbopanelpchrwr.Text = trueorfalse2(formtoc.frmGeneral.deffrmprecastpanelmixproportionschkpchighrangeChecked)
        cbopanelretarder.Text = trueorfalse2(formtoc.frmGeneral.deffrmprecastpanelmixproportionschkretarderChecked)
        cbopanelaccelerator.Text = trueorfalse2(formtoc.frmGeneral.deffrmprecastpanelmixproportionschkacceleratorChecked)
        cbopaneldci.Text = trueorfalse2(formtoc.frmGeneral.deffrmprecastpanelmixproportionschkdcichecked)
        cbopanelsra.Text = trueorfalse2(formtoc.frmGeneral.deffrmprecastpanelmixproportionschksrachecked)

    End Sub

    ''' <summary>
    ''' Copies the cement-chemistry defaults for five cement groups (typeI, typeII, typeI_II,
    ''' typeIII, typeV). Each group gets the same ten fields, in the same order.
    ''' </summary>
    Sub loadcementpropertiesdefaultvalues()

        ' These are NumericUpDown Value assignments, so each stored value must lie within its
        ' control's Minimum..Maximum. Otherwise the assignment raises ArgumentOutOfRangeException,
        ' and the remaining fields are not filled.
        nudtypeIc3s.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeIc3sText
        nudtypeIc2s.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeIc2sText
        nudtypeIc3a.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeIc3aText
        nudtypeIc4af.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeIc4afText
        nudtypeIfreecao.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeIfreecaoText
        nudtypeIso3.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeIso3Text
        nudtypeImgo.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeImgoText
        nudtypeIblaine.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeIblaineText
        nudTypeINa2O.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeINa2OText
        nudTypeIK2O.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeIK2OText

        ' The typeII block repeats the typeI field order exactly, so a new field has to be added
        ' to all five blocks.
        nudtypeIIc3s.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIc3sText
        nudtypeIIc2s.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIc2sText
        nudtypeIIc3a.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIc3aText
        nudtypeIIc4af.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIc4afText
        nudtypeIIfreecao.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIfreecaoText
        nudtypeIIso3.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIso3Text
        nudtypeIImgo.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeIImgoText
        nudtypeIIblaine.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIblaineText
        nudtypeIINa2O.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeIINa2OText
        nudtypeIIK2O.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIK2OText

        nudtypeI_IIc3s.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIc3sText
        nudtypeI_IIc2s.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIc2sText
        nudtypeI_IIc3a.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIc3aText
        nudtypeI_IIc4af.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIc4afText
        nudtypeI_IIfreecao.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIfreecaoText
        nudtypeI_IIso3.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIso3Text
        nudtypeI_IImgo.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IImgoText
        nudtypeI_IIblaine.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIblaineText
        nudtypeI_IINa2O.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IINa2OText
        nudtypeI_IIK2O.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIK2OText

        nudtypeIIIc3s.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIc3sText
        nudtypeIIIc2s.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIc2sText
        nudtypeIIIc3a.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIc3aText
        nudtypeIIIc4af.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIc4afText
        nudtypeIIIfreecao.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIfreecaoText
        nudtypeIIIso3.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIso3Text
        nudtypeIIImgo.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIImgoText
        nudtypeIIIblaine.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIblaineText
        nudtypeIIINa2O.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIINa2OText
        nudtypeIIIK2O.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIK2OText

        ' The typeV block is the last one filled. An exception in any earlier block stops the
        ' routine before it reaches these fields.
        nudtypeVc3s.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeVc3sText
        nudtypeVc2s.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeVc2sText
        nudtypeVc3a.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeVc3aText
        nudtypeVc4af.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeVc4afText
        nudtypeVfreecao.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeVfreecaoText
        nudtypeVso3.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeVso3Text
        nudtypeVmgo.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeVmgoText
        nudtypeVblaine.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeVblaineText
        nudtypeVNa2O.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeVNa2OText
        nudtypeVK2O.Value = formtoc.frmGeneral.deffrmmaterialinputsnudtypeVK2OText
    End Sub
End Class
