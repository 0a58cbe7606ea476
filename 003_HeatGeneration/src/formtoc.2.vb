Imports System.IO
Imports dbAutoTrack.dbAutoTrack.PDFWriter
Imports BYOBServiceInputSets
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Resources

Partial Public Class formtoc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so a Handles clause can bind to their Click events; InitializeComponent
    ''' makes them the File menu's "Open" item at index 1 and "Close" item at index 10.
    ''' </summary>
    Public WithEvents mnuopen As System.Windows.Forms.MenuItem
    Public WithEvents mnuclose As System.Windows.Forms.MenuItem

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formtoc))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnufile = New System.Windows.Forms.MenuItem()
        Me.mnunew = New System.Windows.Forms.MenuItem()
        Me.mnuopen = New System.Windows.Forms.MenuItem()
        Me.mnusave = New System.Windows.Forms.MenuItem()
        Me.mnusaveas = New System.Windows.Forms.MenuItem()
        Me.mnudefaults = New System.Windows.Forms.MenuItem()
        Me.mnuprintsetup = New System.Windows.Forms.MenuItem()
        Me.mnuprintpreview = New System.Windows.Forms.MenuItem()
        Me.mnuprint = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.mnuHydrationParameters = New System.Windows.Forms.MenuItem()
        Me.mnuexportto = New System.Windows.Forms.MenuItem()
        Me.mnuexportpdf = New System.Windows.Forms.MenuItem()
        Me.mnusitemanager = New System.Windows.Forms.MenuItem()
        Me.mnuclose = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.mnuoptions = New System.Windows.Forms.MenuItem()
        Me.mnuBogue = New System.Windows.Forms.MenuItem()
        Me.mnuRietveld = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.mnubasicspecs = New System.Windows.Forms.MenuItem()
        Me.mnuTxDOT2004 = New System.Windows.Forms.MenuItem()
        Me.mnuIDOT2018 = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.mnuusermanual = New System.Windows.Forms.MenuItem()
        Me.mnuaboutconcreteworks = New System.Windows.Forms.MenuItem()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.PrintDialog = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument = New System.Drawing.Printing.PrintDocument()
        Me.ppview2 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDocument2 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolBar2 = New System.Windows.Forms.ToolBar()
        Me.ToolBarButtonNew = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButtonOpen = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButtonSave = New System.Windows.Forms.ToolBarButton()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.SaveSiteManager = New System.Windows.Forms.SaveFileDialog()
        Me.SuspendLayout()
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnufile, Me.MenuItem2, Me.MenuItem1})
        Me.mnufile.Index = 0
        Me.mnufile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnunew, Me.mnuopen, Me.mnusave, Me.mnusaveas, Me.mnudefaults, Me.mnuprintsetup, Me.mnuprintpreview, Me.mnuprint, Me.MenuItem4, Me.mnuexportto, Me.mnuclose})
        Me.mnufile.Text = "File"
        Me.mnunew.Index = 0
        Me.mnunew.Text = "New"
        Me.mnuopen.Index = 1
        Me.mnuopen.Text = "Open"
        Me.mnusave.Enabled = False
        Me.mnusave.Index = 2
        Me.mnusave.Text = "Save"
        Me.mnusaveas.Enabled = False
        Me.mnusaveas.Index = 3
        Me.mnusaveas.Text = "Save As..."
        Me.mnudefaults.Index = 4
        Me.mnudefaults.Text = "Change Defaults"
        Me.mnuprintsetup.Index = 5
        Me.mnuprintsetup.Text = "Print Setup"
        Me.mnuprintpreview.Index = 6
        Me.mnuprintpreview.Text = "Print Preview"
        Me.mnuprint.Enabled = False
        Me.mnuprint.Index = 7
        Me.mnuprint.Text = "Print"
        Me.MenuItem4.Index = 8
        Me.MenuItem4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHydrationParameters})
        Me.MenuItem4.Text = "Import"
        Me.mnuHydrationParameters.Index = 0
        Me.mnuHydrationParameters.Text = "Hydration Parameters"
        Me.mnuexportto.Index = 9
        Me.mnuexportto.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuexportpdf, Me.mnusitemanager})
        Me.mnuexportto.Text = "Export  to..."
        Me.mnuexportpdf.Index = 0
        Me.mnuexportpdf.Text = "pdf"
        Me.mnusitemanager.Index = 1
        Me.mnusitemanager.Text = "SiteManager"
        Me.mnuclose.Index = 10
        Me.mnuclose.Text = "Close"
        Me.MenuItem2.Index = 1
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuoptions, Me.MenuItem3})
        Me.MenuItem2.Text = "Tools"
        Me.mnuoptions.Index = 0
        Me.mnuoptions.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuBogue, Me.mnuRietveld})
        Me.mnuoptions.Text = "Cement Analysis Method"
        Me.mnuBogue.Checked = True
        Me.mnuBogue.Index = 0
        Me.mnuBogue.RadioCheck = True
        Me.mnuBogue.Text = "Bogue (ASTM C 150)"
        Me.mnuRietveld.Checked = True
        Me.mnuRietveld.Index = 1
        Me.mnuRietveld.RadioCheck = True
        Me.mnuRietveld.Text = "Rietveld"
        Me.MenuItem3.Index = 1
        Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnubasicspecs, Me.mnuTxDOT2004, Me.mnuIDOT2018})
        Me.MenuItem3.Text = "Specifications Used"
        Me.mnubasicspecs.Checked = True
        Me.mnubasicspecs.Index = 0
        Me.mnubasicspecs.RadioCheck = True
        Me.mnubasicspecs.Text = "Basic ASR & DEF prescriptive specifications"
        Me.mnuTxDOT2004.Checked = True
        Me.mnuTxDOT2004.Index = 1
        Me.mnuTxDOT2004.RadioCheck = True
        Me.mnuTxDOT2004.Text = "TxDOT 2004"
        Me.mnuIDOT2018.Checked = True
        Me.mnuIDOT2018.Index = 2
        Me.mnuIDOT2018.Text = "Iowa 2018"
        Me.MenuItem1.Index = 2
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuusermanual, Me.mnuaboutconcreteworks})
        Me.MenuItem1.Text = "Help"
        Me.mnuusermanual.Index = 0
        Me.mnuusermanual.Text = "View User Manual"
        Me.mnuaboutconcreteworks.Index = 1
        Me.mnuaboutconcreteworks.Text = "About ConcreteWorks"
        Me.ppview2.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.ppview2.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.ppview2.ClientSize = New System.Drawing.Size(400, 300)
        Me.ppview2.Document = Me.PrintDocument
        Me.ppview2.Enabled = True
        Me.ppview2.Icon = CType(resources.GetObject("ppview2.Icon"), System.Drawing.Icon)
        Me.ppview2.Name = "ppview2"
        Me.ppview2.Visible = False
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ToolBar2.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButtonNew, Me.ToolBarButtonOpen, Me.ToolBarButtonSave})
        Me.ToolBar2.DropDownArrows = True
        Me.ToolBar2.ImageList = Me.ImageList1
        Me.ToolBar2.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar2.Name = "ToolBar2"
        Me.ToolBar2.ShowToolTips = True
        Me.ToolBar2.Size = New System.Drawing.Size(1621, 28)
        Me.ToolBar2.TabIndex = 0
        Me.ToolBarButtonNew.ImageIndex = 0
        Me.ToolBarButtonNew.Name = "ToolBarButtonNew"
        Me.ToolBarButtonNew.ToolTipText = "New File"
        Me.ToolBarButtonOpen.ImageIndex = 1
        Me.ToolBarButtonOpen.Name = "ToolBarButtonOpen"
        Me.ToolBarButtonOpen.ToolTipText = "Open Existing File"
        Me.ToolBarButtonSave.Enabled = False
        Me.ToolBarButtonSave.ImageIndex = 2
        Me.ToolBarButtonSave.Name = "ToolBarButtonSave"
        Me.ToolBarButtonSave.ToolTipText = "Save File"
        Me.ToolBarButtonSave.Visible = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1621, 1022)
        Me.Controls.Add(Me.ToolBar2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "formtoc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ConcreteWorks"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    ''' <summary>
    ''' Runs as the main window starts to close: when frmGeneral.filebeenopened is set, it offers to
    ''' save the current analysis through save1 and saves(), then always lets the close go ahead.
    ''' </summary>
    Public Sub formtoc_closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' When filebeenopened is False, no prompt appears and the window closes straight away.
        If frmGeneral.filebeenopened = True Then
            Dim prompt As MsgBoxResult

            ' Answering No skips saving entirely, but the flag is still cleared below.
            prompt = MsgBox("Save Before Closing Program?", MsgBoxStyle.YesNo, "Save Changes")
            If prompt = MsgBoxResult.Yes Then
                ' "new" marks an analysis that has never been saved. If the user cancels the
                ' dialog, nothing is written and closing still continues.
                If filename = "new" Then
                    If save1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        filename = save1.FileName
                        ' filename is updated before saves() runs, and Save is enabled because the
                        ' analysis now has a name.
                        saves()
                        mnusave.Enabled = True
                    End If
                Else
                    ' An analysis that already has a name is written again without showing a
                    ' dialog.
                    saves()
                End If
            End If
            ' Cleared so that, if Closing is raised again, the save prompt is not shown a second
            ' time. The window is already closing, so no further Close is called.
            frmGeneral.filebeenopened = False
        End If
        ' Closing is never cancelled, whatever the user answered.
        e.Cancel = False

    End Sub
    ''' <summary>
    ''' Makes startup depend on the agreement dialog. After acceptance it attaches the child forms
    ''' to this window, creates their controls, and loads defaults, weather file names and pictures.
    ''' It then picks the starting specification and analysis method by clicking menu items.
    ''' </summary>
    Private Sub formtoc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim finishedform As New EULADialog
        Dim i As Integer
        i = 8

        ' Only acceptance of the agreement continues startup; any other result closes the program.
        Select Case finishedform.ShowDialog
            Case Windows.Forms.DialogResult.OK
                ' Data files (weather files, defaultvalues.dat) are looked up under the start-up folder.
                frmGeneral.appstartuppath = Application.StartupPath
                ' While the program runs, closing an input or result window only hides it.
                frmGeneral.programclose = True

                ' Child forms get their MdiParent before initializeuserinputs shows them, so they
                ' open inside this window rather than as separate top-level windows.
                setchildforms()           'organize the children forms so that they all show up in the toc form
                initializeuserinputs()
                frmGeneral.resetdefaults()
                weatherfilenames()
                loadpicturefilesfromresources()

                ' These settings apply to save1, the dialog the closing handler shows when
                ' filename is still "new".
                save1.AddExtension = True
                ' With AddExtension set, ".dat" is appended when the user types a name without an
                ' extension.
                save1.DefaultExt = ".dat"

                ' loaddefaultvalues comes after resetdefaults, so the reset does not undo anything
                ' it sets.
                frmGeneral.loaddefaultvalues()
                ' As a foreground thread it keeps the process running until it finishes, even
                ' after the main window closes.
                threadshowmembertypes.IsBackground = False

                'set initial settings for code and hydration method
                mnuIDOT2018.PerformClick()
                ' The designer leaves every method and specification item checked. These clicks
                ' raise the items' Click events so the starting choices are set the same way a
                ' user's choice would be.
                mnuBogue.PerformClick()

            Case Else
                ' Closing the main form during Load ends the program. The Closing handler still
                ' runs, but it prompts only if frmGeneral.filebeenopened is already set.
                Me.Close()

        End Select


    End Sub

    ''' <summary>
    ''' Turns this window into the MDI container and makes it the parent of each listed input,
    ''' result, progress and calculator form, so they all open inside it.
    ''' </summary>
    Public Sub setchildforms()

        ' This window must be an MDI container before any form names it as MdiParent, so this line
        ' has to stay first.
        Me.IsMdiContainer = True
        frmtitle.MdiParent = Me
        frmGeneral.MdiParent = Me
        frmshape.MdiParent = Me
        frmrectangularcolumn.MdiParent = Me
        frmrectangularfooting.MdiParent = Me
        frmcircularcolumn.MdiParent = Me
        frmTshapedcap.MdiParent = Me
        frmrectangularcap.MdiParent = Me
        frmpartiallysubmerged.MdiParent = Me
        frmtempinputs.MdiParent = Me
        frmmixtureproportioninputs.MdiParent = Me
        frmmaterialinputs.MdiParent = Me
        frmmechanicalproperties.MdiParent = Me
        frmaci211.MdiParent = Me
        frmconstructioninputs.MdiParent = Me
        frmenvironment.MdiParent = Me
        frminputcheck.MdiParent = Me
        frmrectcolfinite.MdiParent = Me
        frmrectfootfinite.MdiParent = Me
        frmrectfootsoilfinite.MdiParent = Me
        frmcircularfinite.MdiParent = Me
        frmrectcapfinite.MdiParent = Me
        frmtshapedfinite.MdiParent = Me
        frmprogress.MdiParent = Me
        frmcorrosioninputs.MdiParent = Me
        frm1Dresults.MdiParent = Me
        frmdeckdimensions.MdiParent = Me
        frmmembertype.MdiParent = Me
        frmprecastpanelmixproportions.MdiParent = Me
        frmprecastpanelaci211.MdiParent = Me
        frmpavementdimensions.MdiParent = Me
        frmpavementfinite.MdiParent = Me
        frmprecasttypeIV.MdiParent = Me
        frmrectprecastfinite.MdiParent = Me
        frmmaturitycalculator.MdiParent = Me

    End Sub
    ''' <summary>
    ''' Loads the finite-element and progress forms and builds the toolbar. It also sets the
    ''' starting check states, captions and chloride table on the child forms. It depends on
    ''' setchildforms having run first, so these Show calls open inside this window.
    ''' </summary>
    Public Sub initializeuserinputs()

        ' Show followed by Hide forces each form to be loaded and its controls created without
        ' leaving it on screen, so later code can read and set them.
        frmrectcolfinite.Show()
        frmrectcolfinite.Hide()
        frmrectfootfinite.Show()
        frmrectfootfinite.Hide()
        frmrectfootsoilfinite.Show()
        frmrectfootsoilfinite.Hide()
        frmcircularfinite.Show()
        frmcircularfinite.Hide()
        frmrectcapfinite.Show()
        frmrectcapfinite.Hide()
        frmtshapedfinite.Show()
        frmtshapedfinite.Hide()

        frmprogress.Show()
        frmprogress.Hide()

        InitializeMyToolBar()

        ' All four supplementary cementitious materials start checked on the main mixture form;
        ' the precast panel form below gets the same starting state.
        frmmixtureproportioninputs.cboclassc.Checked = True
        frmmixtureproportioninputs.cboclassf.Checked = True
        frmmixtureproportioninputs.cboslag.Checked = True
        frmmixtureproportioninputs.cbosilicafume.Checked = True

        ' Manual placement is the starting construction choice.
        frmconstructioninputs.radmanualplacement.Checked = True

        'initialize text for precast panel mix proportions
        frmprecastpanelmixproportions.Text = "Precast Panel Mixture Proportions Inputs"
        ' The precast panel mixture form uses its Next and Back buttons as OK and Cancel and hides
        ' cmdpanelprops, so the same form can serve the precast panel case.
        frmprecastpanelmixproportions.cmdnext.Text = "OK"
        frmprecastpanelmixproportions.cmdback.Text = "Cancel"
        frmprecastpanelaci211.Text = "Design of Mixture Proportions for Precast Panel"
        frmprecastpanelmixproportions.cmdpanelprops.Visible = False

        'initialize computed cementitious default checked
        frmprecastpanelmixproportions.cboclassc.Checked = True
        frmprecastpanelmixproportions.cboclassf.Checked = True
        frmprecastpanelmixproportions.cboslag.Checked = True
        frmprecastpanelmixproportions.cbosilicafume.Checked = True

        'set up initial chloride concentration values
        frmcorrosioninputs.numinitialdepthintervals = CInt(Fix(frmdeckdimensions.nuddeckthickness.Value / frmcorrosioninputs.nudintervaldepth.Value) + 1)
        ' ReDim without Preserve discards any earlier values, so resetinitialCl must run after it.
        ' Upper bounds are inclusive, giving 3 rows by numinitialdepthintervals + 1 columns.
        ReDim frmcorrosioninputs.initialCl(2, frmcorrosioninputs.numinitialdepthintervals)
        ' numinitialdepthintervals is the deck thickness divided by the interval depth, truncated
        ' by Fix, plus one. For example, a thickness of 8 with an interval of 0.5 gives 16 + 1 =
        ' 17, so initialCl is 3 by 18. A thickness of 8 with an interval of 3 gives 2 + 1 = 3.
        ' resetinitialCl then fills the newly sized array.
        frmcorrosioninputs.resetinitialCl()

    End Sub

End Class
