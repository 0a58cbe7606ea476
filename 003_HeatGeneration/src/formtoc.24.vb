Partial Public Class formtoc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The buttons of each workflow bar in the order InitializeMyToolBar adds them. The bars share
    ''' their ToolBarButton objects; where a button sits in one bar only (Mono moves it to the bar it
    ''' was added to last), showmembertypes puts the shown bar's buttons back.
    ''' </summary>
    Private barbuttons As New Dictionary(Of ToolBar, ToolBarButton())

    ''' <summary>
    ''' Shows the workflow toolbar of the chosen member type (frmmembertype.membertypeid: 1 mass
    ''' concrete, 2 bridge deck, 3 precast beam, 4 pavement) and hides the other three. It is also
    ''' the start routine of threadshowmembertypes, so from another thread it runs again on the UI
    ''' thread through Invoke.
    ''' </summary>
    Public Sub showmembertypes()
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf showmembertypes))
            Return
        End If
        Dim bars() As ToolBar = {toolBar1, toolBarbridgedeck, toolbarprecastbeams, toolbarpavements}
        For i = 0 To 3
            If frmmembertype.membertypeid = i + 1 AndAlso bars(i).Buttons.Count <> barbuttons(bars(i)).Length Then
                bars(i).Buttons.Clear()
                bars(i).Buttons.AddRange(barbuttons(bars(i)))
            End If
            bars(i).Visible = (frmmembertype.membertypeid = i + 1)
        Next
    End Sub

    ''' <summary>
    ''' New analysis: the member type choice comes first; its OK loads the defaults, shows the
    ''' toolbar and opens the general inputs. "new" marks an analysis never saved, so Save asks for
    ''' a file name.
    ''' </summary>
    Private Sub mnunew_Click(sender As Object, e As EventArgs) Handles mnunew.Click
        formhide()
        stopcalculationthreads()
        filename = "new"
        ToolBarButtonSave.Enabled = True
        ToolBarButtonSave.Visible = True
        frmGeneral.filebeenopened = True
        frmmembertype.Show()
    End Sub

    ''' <summary>
    ''' Save, Save As and Print need an analysis, new or opened.
    ''' </summary>
    Private Sub mnufile_Select(sender As Object, e As EventArgs) Handles mnufile.Select
        mnusave.Enabled = frmGeneral.filebeenopened
        mnusaveas.Enabled = frmGeneral.filebeenopened
        mnuprint.Enabled = frmGeneral.filebeenopened
    End Sub

    ''' <summary>
    ''' The pdf and SiteManager exports also need an analysis.
    ''' </summary>
    Private Sub mnuexportto_Click(sender As Object, e As EventArgs) Handles mnuexportto.Click
        mnuexportpdf.Enabled = frmGeneral.filebeenopened
        mnusitemanager.Enabled = frmGeneral.filebeenopened
    End Sub

    Private Sub mnuclose_Click(sender As Object, e As EventArgs) Handles mnuclose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Bogue: cement phases from the oxide analysis (frabogue). Rietveld: measured phases
    ''' (fraRietveld). Both frames sit at the same place on the material inputs form. As choosing the
    ''' cement type does, the switch loads that method's values for the cement type, unless they are
    ''' entered by hand, and recomputes the hydration parameters the analyses read.
    ''' </summary>
    Private Sub mnuBogue_Click(sender As Object, e As EventArgs) Handles mnuBogue.Click
        frmmaterialinputs.usebogueequations = True
        frmmaterialinputs.frabogue.Visible = True
        frmmaterialinputs.fraRietveld.Visible = False
        If Not frmmaterialinputs.cbomanualcement.Checked Then frmmaterialinputs.assignBoguecementchemistry(frmmaterialinputs.cementtype)
        frmmaterialinputs.assignalphabetatau()
        frmmaterialinputs.assignsealalphabetatau()
        mnuBogue.Checked = True
        mnuRietveld.Checked = False
    End Sub

    Private Sub mnuRietveld_Click(sender As Object, e As EventArgs) Handles mnuRietveld.Click
        frmmaterialinputs.usebogueequations = False
        frmmaterialinputs.frabogue.Visible = False
        frmmaterialinputs.fraRietveld.Visible = True
        If Not frmmaterialinputs.cbomanualcement.Checked Then frmmaterialinputs.assignRietveldcementchemistry(frmmaterialinputs.cementtype)
        frmmaterialinputs.assignalphabetatau()
        frmmaterialinputs.assignsealalphabetatau()
        mnuBogue.Checked = False
        mnuRietveld.Checked = True
    End Sub

    Private Sub mnubasicspecs_Click(sender As Object, e As EventArgs) Handles mnubasicspecs.Click
        frmGeneral.specificationtouse = "basicspecs"
        mnubasicspecs.Checked = True
        mnuTxDOT2004.Checked = False
        mnuIDOT2018.Checked = False
    End Sub

    Private Sub mnuTxDOT2004_Click(sender As Object, e As EventArgs) Handles mnuTxDOT2004.Click
        frmGeneral.specificationtouse = "TxDOT 2004"
        mnubasicspecs.Checked = False
        mnuTxDOT2004.Checked = True
        mnuIDOT2018.Checked = False
    End Sub

    ''' <summary>
    ''' Also fills the Iowa DOT 2018 time-dependent limits on the core-to-surface temperature
    ''' difference: rows of (hours after placement, limit in °C), drawn as steps of 20, 30, 40 and
    ''' 50 °F for the first, second, third day and up to 7 days. IowaSpecs.IowaTempLimits applies
    ''' each row's limit before its time.
    ''' </summary>
    Private Sub mnuIDOT2018_Click(sender As Object, e As EventArgs) Handles mnuIDOT2018.Click
        frmGeneral.specificationtouse = "Iowa DOT 2018"
        frmGeneral.iowatempdifflimits = New Double(,) {{0, 20 / 1.8}, {24, 20 / 1.8}, {24, 30 / 1.8}, {48, 30 / 1.8},
                                                       {48, 40 / 1.8}, {72, 40 / 1.8}, {72, 50 / 1.8}, {168, 50 / 1.8}}
        mnubasicspecs.Checked = False
        mnuTxDOT2004.Checked = False
        mnuIDOT2018.Checked = True
    End Sub

    Private Sub mnuaboutconcreteworks_Click(sender As Object, e As EventArgs) Handles mnuaboutconcreteworks.Click
        MsgBox(Me.Text & ControlChars.NewLine & "Version " & My.Application.Info.Version.ToString(3), MsgBoxStyle.Information, mnuaboutconcreteworks.Text)
    End Sub

    ''' <summary>
    ''' The manual is a text file beside the program. It opens in the system viewer; where there is
    ''' none (Mono without xdg-open), it is shown in a read-only window.
    ''' </summary>
    Private Sub mnuusermanual_Click(sender As Object, e As EventArgs) Handles mnuusermanual.Click
        Dim manual As String = IO.Path.Combine(frmGeneral.appstartuppath, "User Manual.txt")
        Try
            Process.Start(manual)
        Catch ex As System.ComponentModel.Win32Exception
            Dim viewer As New Form With {.Text = "User Manual", .Size = New Size(800, 700)}
            viewer.Controls.Add(New RichTextBox With {.Dock = DockStyle.Fill, .ReadOnly = True, .Text = IO.File.ReadAllText(manual)})
            viewer.Show()
        End Try
    End Sub

    ''' <summary>
    ''' The input forms refresh themselves in their Enter handlers. Mono raises Activated but not Enter
    ''' when an MDI child becomes the active window, so there the active child's Enter is raised here,
    ''' once each time the active child changes (not again when the child's own message box closes).
    ''' </summary>
    Private enteredchild As Form
    Private Sub formtoc_MdiChildActivate(sender As Object, e As EventArgs) Handles Me.MdiChildActivate
        If Me.ActiveMdiChild Is enteredchild Then Return
        enteredchild = Me.ActiveMdiChild
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso Me.ActiveMdiChild IsNot Nothing Then
            GetType(Control).GetMethod("OnEnter", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Me.ActiveMdiChild, New Object() {EventArgs.Empty})
        End If
    End Sub

End Class
