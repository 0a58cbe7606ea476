' Fills the General form's station lists from weather files on disk, binds embedded picture
' resources to fields on the General form, and builds and routes the navigation toolbars of the
' input forms. Weather loading reads only the first field of each .dat file in the Weather Files
' folder under frmGeneral.appstartuppath, lists the files whose header matches, shows the matching
' map link labels and picks the station the boxes display. Toolbar setup puts the same shared
' buttons on four toolbars in different orders and records each order in barbuttons. Each click
' handler maps the clicked button's index to a form, so the Buttons.Add order and the Case numbers
' must change together. The four navigation handlers do nothing while
' frminputcheck.stopcalculating is False, and otherwise call formhide and stopcalculationthreads
' before showing the chosen form.
Option Explicit

Imports System
Imports System.IO
Partial Public Class formtoc
    Inherits System.Windows.Forms.Form





    ''' <summary>
    ''' Station names come from the file names, not the file contents; each file is only opened to
    ''' check its header. The combo boxes and link labels on frmGeneral are filled as a side effect.
    ''' </summary>
    Sub weatherfilenames() 'this code reads the names of the weather file in the directory where the program is located.  We put in TX stations only because lack of data in other stations
        Dim currentweatherfilearray(), allweatherfilearray() As String
        Dim currentweatherfile, dummy As String
        Dim startupplace As String


        ' dummy starts as a single space so a file that fails to open or read never passes the
        ' header check. After a match it holds the state text, which does not match either.
        ' currentweatherfile stays a space when no file matches, and the lines after the loop then
        ' show that space.
        currentweatherfile = " "
        dummy = " "
        'loop through the directory for .dat files and add them to the location list
        startupplace = frmGeneral.appstartuppath
        ' If the Weather Files folder does not exist, GetFiles throws DirectoryNotFoundException
        ' and nothing in this method catches it.
        Dim di As New IO.DirectoryInfo(startupplace & "\Weather Files")
        Dim diar1 As IO.FileInfo() = di.GetFiles("*.dat")
        Dim dri As IO.FileInfo
        ' Only the map labels of stations whose file is found are shown.
        frmGeneral.hidelinks()
        For Each dri In diar1
            'check if the file is already open.
            Try
                ' File number 5 is reused for every file. FileClose in Finally releases it after
                ' each attempt so the next iteration can open it again.
                FileOpen(5, di.FullName & "\" & dri.Name, OpenMode.Input)

                ' Input reads one delimited field, so the file is accepted only if its first field
                ' is exactly the header sentence checked below.
                Input(5, dummy)
            Catch ex As Exception
                ' Any failure to open or read lands here, not only a file locked by another
                ' program. The file is then skipped, because dummy keeps its earlier value.
                MsgBox("You have the file already open.  You must close the file in order to use it.")
            Finally
                FileClose(5)
                ' The header check sits in Finally, so it runs after both success and failure.
                ' Only a successful read can have set dummy to the header text.
                If dummy = "This is a concrete durability center weather file" Then
                    'read the city name and state

                    allweatherfilearray = Split(dri.Name, ".")
                    currentweatherfile = allweatherfilearray(0)
                    ' For "TX, Houston.dat", the split on "." above gives "TX, Houston" as the
                    ' station, and this split on "," gives "TX" as the state, kept in dummy.
                    currentweatherfilearray = Split(dri.Name, ",")
                    dummy = currentweatherfilearray(0)
                    ' A state is added only when it differs from the text the state box currently
                    ' shows, so a run of files from one state adds it once. The box ends up
                    ' showing the state of the latest match.
                    If Not frmGeneral.cbostate.Text = dummy Then
                        frmGeneral.cbostate.Items.Add(dummy)
                        frmGeneral.cbostate.Text = dummy
                    End If
                    ' Every accepted file adds its station, so the location list follows the order
                    ' in which GetFiles returned the files.
                    frmGeneral.cboprojectlocation.Items.Add(currentweatherfile) 'add the city names to the drop down list 
                    frmGeneral.showstatelinks(currentweatherfile, dummy)
                    ' Only these Texas stations have their own labels here. A matching file with
                    ' any other name is still listed and passed to showstatelinks, but it makes
                    ' none of these labels visible.
                    Select Case currentweatherfile
                        Case "TX, Abilene"
                            frmGeneral.llblabilene.Visible = True
                        Case "TX, Amarillo"
                            frmGeneral.llblamarillo.Visible = True
                        Case "TX, Austin"
                            frmGeneral.llblaustin.Visible = True
                        Case "TX, Brownsville"
                            frmGeneral.llblbrownsville.Visible = True
                        Case "TX, Corpus Christi"
                            frmGeneral.llblcorpuschristi.Visible = True
                        Case "TX, El Paso"
                            frmGeneral.llblelpaso.Visible = True
                        Case "TX, Houston"
                            frmGeneral.llblhouston.Visible = True
                        Case "TX, Lubbock"
                            frmGeneral.llbllubbock.Visible = True
                        Case "TX, Lufkin"
                            frmGeneral.llbllufkin.Visible = True
                        Case "TX, Midland"
                            frmGeneral.llblmidland.Visible = True
                        Case "TX, Port Arthur"
                            frmGeneral.llblportarthur.Visible = True
                        Case "TX, San Angelo"
                            frmGeneral.llblsanangelo.Visible = True
                        Case "TX, San Antonio"
                            frmGeneral.llblsanantonio.Visible = True
                        Case "TX, Victoria"
                            frmGeneral.llblvictoria.Visible = True
                        Case "TX, Waco"
                            frmGeneral.llblwaco.Visible = True
                        Case "TX, Wichita Falls"
                            frmGeneral.llblwichitafalls.Visible = True
                        Case "TX, Fort Worth"
                            frmGeneral.llblfortworth.Visible = True
                    End Select
                    ' Houston becomes the default only when deflocation is still empty, so a
                    ' default already set elsewhere is kept.
                    If currentweatherfile = "TX, Houston" And frmGeneral.deflocation = "" Then 'set the default weather file as houston
                        frmGeneral.deflocation = currentweatherfile
                    End If
                End If
            End Try
        Next dri

        ' Both branches show the last matching file found in the loop. For "TX, Waco", the state
        ' box shows "TX" and the location box shows "TX, Waco", the entry of the list.
        If frmGeneral.deflocation = "" Then 'if there is not a default location, take the last file in the directory as default
            ' If no file matched, currentweatherfile is still the single space it started with,
            ' and both boxes are set to that space.
            currentweatherfilearray = Split(currentweatherfile, ", ")
            frmGeneral.cbostate.Text = currentweatherfilearray(0)
            frmGeneral.cboprojectlocation.Text = currentweatherfile
        Else
            currentweatherfilearray = Split(currentweatherfile, ", ")
            frmGeneral.cbostate.Text = currentweatherfilearray(0)
            frmGeneral.cboprojectlocation.Text = currentweatherfile

        End If
    End Sub

    ''' <summary>
    ''' Each embedded resource is matched on the second dot-separated segment of its manifest name,
    ''' the part after the root namespace. The opened stream is stored in a field on frmGeneral. The
    ''' streams are opened here, not read.
    ''' </summary>
    Sub loadpicturefilesfromresources()
        Dim arr() As String
        Dim name1 As String
        'use this array to split the object
        Dim array() As String
        ' Seeds the array with two single-space pieces so array(1) holds a value before the first
        ' real split.
        array = Split(" . ", ".")
        arr = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceNames
        For Each name1 In arr
            Try
                ' For a name such as "Root.Texas Map.jpg", array(1) becomes "Texas Map", the key
                ' compared below.
                array = Split(name1, ".")
            Catch ex As Exception
            Finally
                ' The checks are separate Ifs, so each resource name is tested against every key.
                ' If two resources share the same second segment, the one listed later replaces
                ' the earlier stream.
                If array(1) = "Circular Column" Then
                    frmGeneral.circularcolumn = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(name1)
                End If
                If array(1) = "Partially Submerged Rectangular Footing" Then
                    frmGeneral.partiallysubmergedfooting = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(name1)
                End If
                If array(1) = "Rectangular Bent Cap" Then
                    frmGeneral.rectangularbentcap = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(name1)
                End If
                If array(1) = "Rectangular Column" Then
                    frmGeneral.rectangularcolumn = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(name1)

                End If
                If array(1) = "Rectangular Footing" Then
                    frmGeneral.rectangularfooting = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(name1)
                End If
                If array(1) = "T Shaped Cap" Then
                    frmGeneral.tbentcap = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(name1)
                End If
                If array(1) = "Texas Map" Then
                    frmGeneral.texasmap = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(name1)
                End If
                If array(1) = "ConcreteWorksheader" Then
                    frmGeneral.printheader = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(name1)
                End If
                '<===== Bridge Deck Addition ============================================================================
                If array(1) = "Precast Panel Dimensions" Then
                    frmGeneral.deckprecastpaneldimensions = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(name1)
                End If
                If array(1) = "Precast Panel Drawing" Then
                    frmGeneral.deckprecastpaneldrawing = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(name1)
                End If
                If array(1) = "Removable Wood Forms Deck Dimensions" Then
                    frmGeneral.deckwoodformsdimensions = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(name1)
                End If
                If array(1) = "Removable Wood Forms Deck Drawing" Then
                    frmGeneral.deckwoodformsdrawing = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(name1)
                End If
                If array(1) = "Galvanized pan Dimensions" Then
                    frmGeneral.deckgalzanizedpandimensions = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(name1)
                End If
                If array(1) = "Galvanized pan Drawing" Then
                    frmGeneral.deckgalzanizedpandrawing = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(name1)
                End If
                If array(1) = "User Defined" Then
                    frmGeneral.deckuserdefined = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(name1)
                End If
                '=======> Bridge deck addition ===========================================
                '<===== Precast Beams Addition
                If array(1) = "Box Beam" Then
                    frmGeneral.boxbeam = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(name1)
                End If
                If array(1) = "Ubeam" Then
                    frmGeneral.ubeam = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(name1)
                End If
                If array(1) = "TypeIV" Then
                    frmGeneral.typeIV = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(name1)
                End If
                '=======> Precast Beams Addition
            End Try
        Next
    End Sub

    'Sub initializes the toolbar above the form
    Sub InitializeMyToolBar()

        toolBarButton1.Text = "General Inputs"
        toolBarButton2.Text = "Shape Inputs"
        toolBarButton3.Text = "Member Dimensions"
        toolBarButton4.Text = "Mixture Proportions"
        toolBarButton5.Text = "Material Properties"
        toolBarButton6.Text = "Construction Inputs"

        toolbarbutton7.Text = "Environment Inputs"
        toolbarbutton8.Text = "Input Check"
        toolbarbuttonmechanicalproperties.Text = "Mechanical Properties"
        toolbarbuttondeckcorrosion.Text = "Corrosion Inputs"

        'Added so to have two different toolbar for the bridge deck since it need an extra corrosion tool added

        toolBar1.Buttons.Add(toolBarButton1)
        ' The Add order sets each button's index, and toolBar1_ButtonClick routes on it: 0
        ' General, 1 Shape, 2 Member Dimensions, 3 Mixture, 4 Material, 5 Mechanical, 6
        ' Construction, 7 Environment, 8 Corrosion, 9 Input Check. Mechanical is placed before
        ' Construction even though its button was named later.
        toolBar1.Buttons.Add(toolBarButton2)
        toolBar1.Buttons.Add(toolBarButton3)
        toolBar1.Buttons.Add(toolBarButton4)
        toolBar1.Buttons.Add(toolBarButton5)
        toolBar1.Buttons.Add(toolbarbuttonmechanicalproperties)
        toolBar1.Buttons.Add(toolBarButton6)
        toolBar1.Buttons.Add(toolbarbutton7)
        toolBar1.Buttons.Add(toolbarbuttondeckcorrosion)

        toolBar1.Buttons.Add(toolbarbutton8)
        ' barbuttons is keyed by the toolbar itself and gets an array of that toolbar's buttons in
        ' their current order. It is taken after the last Add, so it includes every button.
        barbuttons(toolBar1) = toolBar1.Buttons.Cast(Of ToolBarButton).ToArray()

        ' Same buttons and order as toolBar1, but its handler sends index 2 to frmdeckdimensions
        ' instead of a shape-specific dimensions form.
        toolBarbridgedeck.Buttons.Add(toolBarButton1)
        toolBarbridgedeck.Buttons.Add(toolBarButton2)
        toolBarbridgedeck.Buttons.Add(toolBarButton3)
        toolBarbridgedeck.Buttons.Add(toolBarButton4)
        toolBarbridgedeck.Buttons.Add(toolBarButton5)
        toolBarbridgedeck.Buttons.Add(toolbarbuttonmechanicalproperties)
        toolBarbridgedeck.Buttons.Add(toolBarButton6)
        toolBarbridgedeck.Buttons.Add(toolbarbutton7)
        toolBarbridgedeck.Buttons.Add(toolbarbuttondeckcorrosion)

        toolBarbridgedeck.Buttons.Add(toolbarbutton8)
        barbuttons(toolBarbridgedeck) = toolBarbridgedeck.Buttons.Cast(Of ToolBarButton).ToArray()


        ' Member Dimensions and Corrosion are left out, so every later button shifts down. In
        ' toolbarprecastbeams_ButtonClick, index 2 is Mixture Proportions and 7 is Input Check.
        toolbarprecastbeams.Buttons.Add(toolBarButton1)
        toolbarprecastbeams.Buttons.Add(toolBarButton2)

        toolbarprecastbeams.Buttons.Add(toolBarButton4)
        toolbarprecastbeams.Buttons.Add(toolBarButton5)
        toolbarprecastbeams.Buttons.Add(toolbarbuttonmechanicalproperties)
        toolbarprecastbeams.Buttons.Add(toolBarButton6)
        toolbarprecastbeams.Buttons.Add(toolbarbutton7)

        toolbarprecastbeams.Buttons.Add(toolbarbutton8)
        barbuttons(toolbarprecastbeams) = toolbarprecastbeams.Buttons.Cast(Of ToolBarButton).ToArray()


        ' Shape Inputs and Corrosion are left out. Index 1 is the Member Dimensions button, which
        ' the pavement handler opens as frmpavementdimensions.
        toolbarpavements.Buttons.Add(toolBarButton1)
        toolbarpavements.Buttons.Add(toolBarButton3)
        toolbarpavements.Buttons.Add(toolBarButton4)
        toolbarpavements.Buttons.Add(toolBarButton5)
        toolbarpavements.Buttons.Add(toolbarbuttonmechanicalproperties)
        toolbarpavements.Buttons.Add(toolBarButton6)
        toolbarpavements.Buttons.Add(toolbarbutton7)
        toolbarpavements.Buttons.Add(toolbarbutton8)
        barbuttons(toolbarpavements) = toolbarpavements.Buttons.Cast(Of ToolBarButton).ToArray()

        AddHandler toolBar1.ButtonClick, AddressOf toolBar1_ButtonClick
        AddHandler toolBarbridgedeck.ButtonClick, AddressOf toolBarBridgeDeck_ButtonClick
        AddHandler toolbarprecastbeams.ButtonClick, AddressOf toolbarprecastbeams_ButtonClick
        AddHandler toolbarpavements.ButtonClick, AddressOf toolbarpavements_ButtonClick

        ' All four toolbars are placed on the form and then hidden, so none shows until other code
        ' displays one.
        Me.Controls.Add(toolBar1)
        Me.Controls.Add(toolBarbridgedeck)
        Me.Controls.Add(toolbarprecastbeams)
        Me.Controls.Add(toolbarpavements)
        toolBar1.Hide()
        toolBarbridgedeck.Hide()
        toolbarprecastbeams.Hide()
        toolbarpavements.Hide()

    End Sub
    'click event for the toolbar
    Protected Sub toolBar1_ButtonClick(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs)
        ' This check comes first, so while stopcalculating is False a click hides no form and
        ' stops no thread.
        If frminputcheck.stopcalculating = False Then
            MsgBox("Please wait until the program finishes the calculations")
            Return
        End If
        ' choice is captured before formhide and stopcalculationthreads run. After the new form is
        ' shown, it is used to check the matching shape radio button again.
        Dim choice As Integer
        choice = frmshape.Choice
        formhide()
        stopcalculationthreads()
        ' e.Button is looked up in toolBar1's own Buttons collection, so the Case numbers follow
        ' the Add order set in InitializeMyToolBar.
        Select Case toolBar1.Buttons.IndexOf(e.Button)
            Case 0
                frmGeneral.Show()
            Case 1
                frmshape.Show()

            Case 2
                ' Only choices 1 to 6 have a dimensions form here. For any other value, the Member
                ' Dimensions button shows nothing after the current forms have been hidden.
                Select Case frmshape.Choice
                    Case 1
                        frmrectangularcolumn.Show()
                    Case 2
                        frmrectangularfooting.Show()
                    Case 3
                        frmpartiallysubmerged.Show()
                    Case 4
                        frmrectangularcap.Show()
                    Case 5
                        frmTshapedcap.Show()
                    Case 6
                        frmcircularcolumn.Show()

                End Select
            Case 3
                frmmixtureproportioninputs.Show()
            Case 4
                frmmaterialinputs.Show()

            Case 5
                frmmechanicalproperties.Show()
            Case 6
                frmconstructioninputs.Show()
            Case 7
                frmenvironment.Show()
            Case 8
                frmcorrosioninputs.Show()
            Case 9
                frminputcheck.Show()

        End Select
        ' Every navigation handler clears showprintbutton after switching forms.
        frmGeneral.showprintbutton = False


        ' Choices 7 to 14 map to the deck and precast beam radio buttons, and 15 maps to the
        ' rectangular column button, the same as 1. Any other value checks no button.
        Select Case choice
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

    End Sub

    ''' <summary>
    ''' Unlike toolBar1's handler, this one does not save frmshape.Choice or check a shape radio
    ''' button again after navigating.
    ''' </summary>
    Protected Sub toolBarBridgeDeck_ButtonClick(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs)
        If frminputcheck.stopcalculating = False Then
            MsgBox("Please wait until the program finishes the calculations")
            Return
        End If
        formhide()
        stopcalculationthreads()
        Select Case toolBarbridgedeck.Buttons.IndexOf(e.Button)
            Case 0
                frmGeneral.Show()
            Case 1
                frmshape.Show()

            Case 2
                frmdeckdimensions.Show()


            Case 3
                frmmixtureproportioninputs.Show()
            Case 4
                frmmaterialinputs.Show()

            Case 5
                frmmechanicalproperties.Show()
            Case 6
                frmconstructioninputs.Show()
            Case 7
                frmenvironment.Show()
            Case 8
                frmcorrosioninputs.Show()
            Case 9
                frminputcheck.Show()

        End Select
        frmGeneral.showprintbutton = False


    End Sub
    Protected Sub toolbarprecastbeams_ButtonClick(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs)
        If frminputcheck.stopcalculating = False Then
            MsgBox("Please wait until the program finishes the calculations")
            Return
        End If
        formhide()
        stopcalculationthreads()
        ' Indexes follow the precast toolbar order, which has no Member Dimensions or Corrosion
        ' button, so index 2 is already Mixture Proportions.
        Select Case toolbarprecastbeams.Buttons.IndexOf(e.Button)
            Case 0
                frmGeneral.Show()
            Case 1
                frmshape.Show()


            Case 2
                frmmixtureproportioninputs.Show()
            Case 3
                frmmaterialinputs.Show()
            Case 4
                frmmechanicalproperties.Show()

            Case 5
                frmconstructioninputs.Show()
            Case 6
                frmenvironment.Show()

            Case 7
                frminputcheck.Show()

        End Select
        frmGeneral.showprintbutton = False


    End Sub

    Protected Sub toolbarpavements_ButtonClick(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs)
        If frminputcheck.stopcalculating = False Then
            MsgBox("Please wait until the program finishes the calculations")
            Return
        End If
        formhide()
        stopcalculationthreads()
        ' The pavement toolbar has no Shape Inputs button, so index 1 goes straight to the
        ' pavement dimensions form.
        Select Case toolbarpavements.Buttons.IndexOf(e.Button)
            Case 0
                frmGeneral.Show()
            Case 1
                frmpavementdimensions.Show()

            Case 2
                frmmixtureproportioninputs.Show()
            Case 3
                frmmaterialinputs.Show()
            Case 4
                frmmechanicalproperties.Show()

            Case 5
                frmconstructioninputs.Show()
            Case 6
                frmenvironment.Show()

            Case 7
                frminputcheck.Show()

        End Select
        frmGeneral.showprintbutton = False


    End Sub


    ''' <summary>
    ''' The first two buttons trigger the menu items through PerformClick, so the menus' Click
    ''' handlers do the work. Indexes above 2 do nothing.
    ''' </summary>
    Private Sub ToolBar2_ButtonClick(sender As Object, e As ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0
                mnunew.PerformClick()
            Case 1
                mnuopen.PerformClick()
            Case 2
                ' A filename of "new" marks a project that has no file yet. If the dialog is
                ' cancelled, filename stays "new" and nothing is written.
                If filename = "new" Then
                    If save1.ShowDialog = Windows.Forms.DialogResult.OK Then

                        filename = save1.FileName
                        Call saves()
                        ' mnusave is enabled only once a file name is known.
                        mnusave.Enabled = True
                    End If

                Else
                    ' A project that already has a file name is saved straight to it, without a
                    ' dialog.
                    Call saves()
                End If

        End Select
    End Sub

End Class
