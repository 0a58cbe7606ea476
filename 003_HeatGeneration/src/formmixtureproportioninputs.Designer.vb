<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formmixtureproportioninputs
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formmixtureproportioninputs))
        Me.framixproportion = New System.Windows.Forms.GroupBox()
        Me.lblair = New System.Windows.Forms.Label()
        Me.lblfineunit = New System.Windows.Forms.Label()
        Me.lblcoarseunit = New System.Windows.Forms.Label()
        Me.lblwaterunit = New System.Windows.Forms.Label()
        Me.lblcementunit = New System.Windows.Forms.Label()
        Me.txtair = New System.Windows.Forms.TextBox()
        Me.txtfineagg = New System.Windows.Forms.TextBox()
        Me.txtcoarseagg = New System.Windows.Forms.TextBox()
        Me.txtwater = New System.Windows.Forms.TextBox()
        Me.txtcement = New System.Windows.Forms.TextBox()
        Me.lblaircontent = New System.Windows.Forms.Label()
        Me.lblfineaggregate = New System.Windows.Forms.Label()
        Me.lblcoarseaggreagate = New System.Windows.Forms.Label()
        Me.lblwatercontent = New System.Windows.Forms.Label()
        Me.lblcement = New System.Windows.Forms.Label()
        Me.framineralad = New System.Windows.Forms.GroupBox()
        Me.lblslagalumina = New System.Windows.Forms.Label()
        Me.txtslagalumina = New System.Windows.Forms.TextBox()
        Me.lblslagcalciumoxide = New System.Windows.Forms.Label()
        Me.txtslagcalciumoxide = New System.Windows.Forms.TextBox()
        Me.lblslagalkali = New System.Windows.Forms.Label()
        Me.txtslagalkali = New System.Windows.Forms.TextBox()
        Me.lblultrafineunits = New System.Windows.Forms.Label()
        Me.txtultrafine = New System.Windows.Forms.TextBox()
        Me.chkultrafine = New System.Windows.Forms.CheckBox()
        Me.lblclassfCaO = New System.Windows.Forms.Label()
        Me.lblclasscCaO = New System.Windows.Forms.Label()
        Me.txtclassfCaO = New System.Windows.Forms.TextBox()
        Me.txtclasscCaO = New System.Windows.Forms.TextBox()
        Me.lblmineralhowto = New System.Windows.Forms.Label()
        Me.cboclassc = New System.Windows.Forms.CheckBox()
        Me.cboclassf = New System.Windows.Forms.CheckBox()
        Me.cboslag = New System.Windows.Forms.CheckBox()
        Me.cbosilicafume = New System.Windows.Forms.CheckBox()
        Me.lblsilicaunit = New System.Windows.Forms.Label()
        Me.lblslagunit = New System.Windows.Forms.Label()
        Me.lblclassfunit = New System.Windows.Forms.Label()
        Me.lblclasscunit = New System.Windows.Forms.Label()
        Me.txtsilicafume = New System.Windows.Forms.TextBox()
        Me.txt120slag = New System.Windows.Forms.TextBox()
        Me.txtclassf = New System.Windows.Forms.TextBox()
        Me.txtclassc = New System.Windows.Forms.TextBox()
        Me.cmdback = New System.Windows.Forms.Button()
        Me.cmdnext = New System.Windows.Forms.Button()
        Me.frachemical = New System.Windows.Forms.GroupBox()
        Me.lblchemicaladmixturehelp = New System.Windows.Forms.Label()
        Me.chkpchrwr = New System.Windows.Forms.CheckBox()
        Me.chkhighrange = New System.Windows.Forms.CheckBox()
        Me.chkmidrange = New System.Windows.Forms.CheckBox()
        Me.chksra = New System.Windows.Forms.CheckBox()
        Me.chkdci = New System.Windows.Forms.CheckBox()
        Me.chkaccelerator = New System.Windows.Forms.CheckBox()
        Me.chkretarder = New System.Windows.Forms.CheckBox()
        Me.chklowrange = New System.Windows.Forms.CheckBox()
        Me.fracalculatedmixture = New System.Windows.Forms.GroupBox()
        Me.lblwatertocementitiousunit = New System.Windows.Forms.Label()
        Me.lblwatertocementunit = New System.Windows.Forms.Label()
        Me.lblwaterbatchunit = New System.Windows.Forms.Label()
        Me.lblsackunit = New System.Windows.Forms.Label()
        Me.txtwatertocementitious = New System.Windows.Forms.TextBox()
        Me.txtwatertocement = New System.Windows.Forms.TextBox()
        Me.txtwaterbatch = New System.Windows.Forms.TextBox()
        Me.txtsacks = New System.Windows.Forms.TextBox()
        Me.lblwatertocementitious = New System.Windows.Forms.Label()
        Me.lblwatertocement = New System.Windows.Forms.Label()
        Me.lblwaterper = New System.Windows.Forms.Label()
        Me.lblsackscement = New System.Windows.Forms.Label()
        Me.cmddesign = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.cmdpanelprops = New System.Windows.Forms.Button()
        Me.tipchemicaladmixtures = New System.Windows.Forms.ToolTip(Me.components)
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.framixproportion.SuspendLayout()
        Me.framineralad.SuspendLayout()
        Me.frachemical.SuspendLayout()
        Me.fracalculatedmixture.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'framixproportion
        '
        Me.framixproportion.Controls.Add(Me.lblair)
        Me.framixproportion.Controls.Add(Me.lblfineunit)
        Me.framixproportion.Controls.Add(Me.lblcoarseunit)
        Me.framixproportion.Controls.Add(Me.lblwaterunit)
        Me.framixproportion.Controls.Add(Me.lblcementunit)
        Me.framixproportion.Controls.Add(Me.txtair)
        Me.framixproportion.Controls.Add(Me.txtfineagg)
        Me.framixproportion.Controls.Add(Me.txtcoarseagg)
        Me.framixproportion.Controls.Add(Me.txtwater)
        Me.framixproportion.Controls.Add(Me.txtcement)
        Me.framixproportion.Controls.Add(Me.lblaircontent)
        Me.framixproportion.Controls.Add(Me.lblfineaggregate)
        Me.framixproportion.Controls.Add(Me.lblcoarseaggreagate)
        Me.framixproportion.Controls.Add(Me.lblwatercontent)
        Me.framixproportion.Controls.Add(Me.lblcement)
        Me.framixproportion.Location = New System.Drawing.Point(13, 12)
        Me.framixproportion.Name = "framixproportion"
        Me.framixproportion.Size = New System.Drawing.Size(486, 269)
        Me.framixproportion.TabIndex = 0
        Me.framixproportion.TabStop = False
        Me.framixproportion.Text = "Mix Proportion Inputs"
        '
        'lblair
        '
        Me.lblair.AutoSize = True
        Me.lblair.Location = New System.Drawing.Point(397, 222)
        Me.lblair.Name = "lblair"
        Me.lblair.Size = New System.Drawing.Size(23, 20)
        Me.lblair.TabIndex = 14
        Me.lblair.Text = "%"
        '
        'lblfineunit
        '
        Me.lblfineunit.AutoSize = True
        Me.lblfineunit.Location = New System.Drawing.Point(397, 175)
        Me.lblfineunit.Name = "lblfineunit"
        Me.lblfineunit.Size = New System.Drawing.Size(0, 20)
        Me.lblfineunit.TabIndex = 11
        '
        'lblcoarseunit
        '
        Me.lblcoarseunit.AutoSize = True
        Me.lblcoarseunit.Location = New System.Drawing.Point(397, 129)
        Me.lblcoarseunit.Name = "lblcoarseunit"
        Me.lblcoarseunit.Size = New System.Drawing.Size(0, 20)
        Me.lblcoarseunit.TabIndex = 8
        '
        'lblwaterunit
        '
        Me.lblwaterunit.AutoSize = True
        Me.lblwaterunit.Location = New System.Drawing.Point(397, 82)
        Me.lblwaterunit.Name = "lblwaterunit"
        Me.lblwaterunit.Size = New System.Drawing.Size(0, 20)
        Me.lblwaterunit.TabIndex = 5
        '
        'lblcementunit
        '
        Me.lblcementunit.AutoSize = True
        Me.lblcementunit.Location = New System.Drawing.Point(397, 35)
        Me.lblcementunit.Name = "lblcementunit"
        Me.lblcementunit.Size = New System.Drawing.Size(0, 20)
        Me.lblcementunit.TabIndex = 2
        '
        'txtair
        '
        Me.txtair.Location = New System.Drawing.Point(320, 210)
        Me.txtair.Name = "txtair"
        Me.txtair.Size = New System.Drawing.Size(64, 26)
        Me.txtair.TabIndex = 13
        '
        'txtfineagg
        '
        Me.txtfineagg.Location = New System.Drawing.Point(320, 164)
        Me.txtfineagg.Name = "txtfineagg"
        Me.txtfineagg.Size = New System.Drawing.Size(64, 26)
        Me.txtfineagg.TabIndex = 10
        '
        'txtcoarseagg
        '
        Me.txtcoarseagg.Location = New System.Drawing.Point(320, 117)
        Me.txtcoarseagg.Name = "txtcoarseagg"
        Me.txtcoarseagg.Size = New System.Drawing.Size(64, 26)
        Me.txtcoarseagg.TabIndex = 7
        '
        'txtwater
        '
        Me.txtwater.Location = New System.Drawing.Point(320, 70)
        Me.txtwater.Name = "txtwater"
        Me.txtwater.Size = New System.Drawing.Size(64, 26)
        Me.txtwater.TabIndex = 4
        '
        'txtcement
        '
        Me.txtcement.Location = New System.Drawing.Point(320, 23)
        Me.txtcement.Name = "txtcement"
        Me.txtcement.Size = New System.Drawing.Size(64, 26)
        Me.txtcement.TabIndex = 1
        '
        'lblaircontent
        '
        Me.lblaircontent.AutoSize = True
        Me.lblaircontent.Location = New System.Drawing.Point(13, 222)
        Me.lblaircontent.Name = "lblaircontent"
        Me.lblaircontent.Size = New System.Drawing.Size(89, 20)
        Me.lblaircontent.TabIndex = 12
        Me.lblaircontent.Text = "Air Content"
        '
        'lblfineaggregate
        '
        Me.lblfineaggregate.AutoSize = True
        Me.lblfineaggregate.Location = New System.Drawing.Point(13, 175)
        Me.lblfineaggregate.Name = "lblfineaggregate"
        Me.lblfineaggregate.Size = New System.Drawing.Size(180, 20)
        Me.lblfineaggregate.TabIndex = 9
        Me.lblfineaggregate.Text = "Fine Aggregate Content"
        '
        'lblcoarseaggreagate
        '
        Me.lblcoarseaggreagate.AutoSize = True
        Me.lblcoarseaggreagate.Location = New System.Drawing.Point(13, 129)
        Me.lblcoarseaggreagate.Name = "lblcoarseaggreagate"
        Me.lblcoarseaggreagate.Size = New System.Drawing.Size(200, 20)
        Me.lblcoarseaggreagate.TabIndex = 6
        Me.lblcoarseaggreagate.Text = "Coarse Aggregate Content"
        '
        'lblwatercontent
        '
        Me.lblwatercontent.AutoSize = True
        Me.lblwatercontent.Location = New System.Drawing.Point(13, 82)
        Me.lblwatercontent.Name = "lblwatercontent"
        Me.lblwatercontent.Size = New System.Drawing.Size(113, 20)
        Me.lblwatercontent.TabIndex = 3
        Me.lblwatercontent.Text = "Water Content"
        '
        'lblcement
        '
        Me.lblcement.AutoSize = True
        Me.lblcement.Location = New System.Drawing.Point(13, 35)
        Me.lblcement.Name = "lblcement"
        Me.lblcement.Size = New System.Drawing.Size(126, 20)
        Me.lblcement.TabIndex = 0
        Me.lblcement.Text = "Cement Content"
        '
        'framineralad
        '
        Me.framineralad.Controls.Add(Me.lblslagalumina)
        Me.framineralad.Controls.Add(Me.txtslagalumina)
        Me.framineralad.Controls.Add(Me.lblslagcalciumoxide)
        Me.framineralad.Controls.Add(Me.txtslagcalciumoxide)
        Me.framineralad.Controls.Add(Me.lblslagalkali)
        Me.framineralad.Controls.Add(Me.txtslagalkali)
        Me.framineralad.Controls.Add(Me.lblultrafineunits)
        Me.framineralad.Controls.Add(Me.txtultrafine)
        Me.framineralad.Controls.Add(Me.chkultrafine)
        Me.framineralad.Controls.Add(Me.lblclassfCaO)
        Me.framineralad.Controls.Add(Me.lblclasscCaO)
        Me.framineralad.Controls.Add(Me.txtclassfCaO)
        Me.framineralad.Controls.Add(Me.txtclasscCaO)
        Me.framineralad.Controls.Add(Me.lblmineralhowto)
        Me.framineralad.Controls.Add(Me.cboclassc)
        Me.framineralad.Controls.Add(Me.cboclassf)
        Me.framineralad.Controls.Add(Me.cboslag)
        Me.framineralad.Controls.Add(Me.cbosilicafume)
        Me.framineralad.Controls.Add(Me.lblsilicaunit)
        Me.framineralad.Controls.Add(Me.lblslagunit)
        Me.framineralad.Controls.Add(Me.lblclassfunit)
        Me.framineralad.Controls.Add(Me.lblclasscunit)
        Me.framineralad.Controls.Add(Me.txtsilicafume)
        Me.framineralad.Controls.Add(Me.txt120slag)
        Me.framineralad.Controls.Add(Me.txtclassf)
        Me.framineralad.Controls.Add(Me.txtclassc)
        Me.framineralad.Location = New System.Drawing.Point(512, 12)
        Me.framineralad.Name = "framineralad"
        Me.framineralad.Size = New System.Drawing.Size(822, 269)
        Me.framineralad.TabIndex = 1
        Me.framineralad.TabStop = False
        Me.framineralad.Text = "Supplementary Cementing Materials"
        '
        'lblslagalumina
        '
        Me.lblslagalumina.AutoSize = True
        Me.lblslagalumina.Location = New System.Drawing.Point(731, 183)
        Me.lblslagalumina.Name = "lblslagalumina"
        Me.lblslagalumina.Size = New System.Drawing.Size(71, 20)
        Me.lblslagalumina.TabIndex = 25
        Me.lblslagalumina.Text = "% Al2O3"
        '
        'txtslagalumina
        '
        Me.txtslagalumina.Location = New System.Drawing.Point(655, 175)
        Me.txtslagalumina.Name = "txtslagalumina"
        Me.txtslagalumina.Size = New System.Drawing.Size(64, 26)
        Me.txtslagalumina.TabIndex = 24
        '
        'lblslagcalciumoxide
        '
        Me.lblslagcalciumoxide.AutoSize = True
        Me.lblslagcalciumoxide.Location = New System.Drawing.Point(572, 184)
        Me.lblslagcalciumoxide.Name = "lblslagcalciumoxide"
        Me.lblslagcalciumoxide.Size = New System.Drawing.Size(59, 20)
        Me.lblslagcalciumoxide.TabIndex = 23
        Me.lblslagcalciumoxide.Text = "% CaO"
        '
        'txtslagcalciumoxide
        '
        Me.txtslagcalciumoxide.Location = New System.Drawing.Point(502, 175)
        Me.txtslagcalciumoxide.Name = "txtslagcalciumoxide"
        Me.txtslagcalciumoxide.Size = New System.Drawing.Size(64, 26)
        Me.txtslagcalciumoxide.TabIndex = 22
        '
        'lblslagalkali
        '
        Me.lblslagalkali.AutoSize = True
        Me.lblslagalkali.Location = New System.Drawing.Point(410, 184)
        Me.lblslagalkali.Name = "lblslagalkali"
        Me.lblslagalkali.Size = New System.Drawing.Size(86, 20)
        Me.lblslagalkali.TabIndex = 21
        Me.lblslagalkali.Text = "% Na2Oeq"
        '
        'txtslagalkali
        '
        Me.txtslagalkali.Location = New System.Drawing.Point(333, 175)
        Me.txtslagalkali.Name = "txtslagalkali"
        Me.txtslagalkali.Size = New System.Drawing.Size(64, 26)
        Me.txtslagalkali.TabIndex = 20
        '
        'lblultrafineunits
        '
        Me.lblultrafineunits.AutoSize = True
        Me.lblultrafineunits.Location = New System.Drawing.Point(546, 216)
        Me.lblultrafineunits.Name = "lblultrafineunits"
        Me.lblultrafineunits.Size = New System.Drawing.Size(0, 20)
        Me.lblultrafineunits.TabIndex = 16
        Me.lblultrafineunits.Visible = False
        '
        'txtultrafine
        '
        Me.txtultrafine.Location = New System.Drawing.Point(469, 216)
        Me.txtultrafine.Name = "txtultrafine"
        Me.txtultrafine.Size = New System.Drawing.Size(64, 26)
        Me.txtultrafine.TabIndex = 15
        Me.txtultrafine.Visible = False
        '
        'chkultrafine
        '
        Me.chkultrafine.Location = New System.Drawing.Point(328, 205)
        Me.chkultrafine.Name = "chkultrafine"
        Me.chkultrafine.Size = New System.Drawing.Size(141, 58)
        Me.chkultrafine.TabIndex = 14
        Me.chkultrafine.Text = "Ultra Fine Fly Ash"
        '
        'lblclassfCaO
        '
        Me.lblclassfCaO.AutoSize = True
        Me.lblclassfCaO.Location = New System.Drawing.Point(410, 140)
        Me.lblclassfCaO.Name = "lblclassfCaO"
        Me.lblclassfCaO.Size = New System.Drawing.Size(59, 20)
        Me.lblclassfCaO.TabIndex = 10
        Me.lblclassfCaO.Text = "% CaO"
        '
        'lblclasscCaO
        '
        Me.lblclasscCaO.AutoSize = True
        Me.lblclasscCaO.Location = New System.Drawing.Point(410, 94)
        Me.lblclasscCaO.Name = "lblclasscCaO"
        Me.lblclasscCaO.Size = New System.Drawing.Size(59, 20)
        Me.lblclasscCaO.TabIndex = 5
        Me.lblclasscCaO.Text = "% CaO"
        '
        'txtclassfCaO
        '
        Me.txtclassfCaO.Location = New System.Drawing.Point(333, 129)
        Me.txtclassfCaO.Name = "txtclassfCaO"
        Me.txtclassfCaO.Size = New System.Drawing.Size(64, 26)
        Me.txtclassfCaO.TabIndex = 9
        '
        'txtclasscCaO
        '
        Me.txtclasscCaO.Location = New System.Drawing.Point(333, 82)
        Me.txtclasscCaO.Name = "txtclasscCaO"
        Me.txtclasscCaO.Size = New System.Drawing.Size(64, 26)
        Me.txtclasscCaO.TabIndex = 4
        '
        'lblmineralhowto
        '
        Me.lblmineralhowto.Location = New System.Drawing.Point(38, 35)
        Me.lblmineralhowto.Name = "lblmineralhowto"
        Me.lblmineralhowto.Size = New System.Drawing.Size(512, 35)
        Me.lblmineralhowto.TabIndex = 0
        Me.lblmineralhowto.Text = "Click on the check to indicate if an admixture is in the mix - uncheck it to remove the admixture from the mix"
        Me.lblmineralhowto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboclassc
        '
        Me.cboclassc.Location = New System.Drawing.Point(13, 82)
        Me.cboclassc.Name = "cboclassc"
        Me.cboclassc.Size = New System.Drawing.Size(166, 35)
        Me.cboclassc.TabIndex = 1
        Me.cboclassc.Text = "Class C Fly Ash"
        '
        'cboclassf
        '
        Me.cboclassf.Location = New System.Drawing.Point(13, 129)
        Me.cboclassf.Name = "cboclassf"
        Me.cboclassf.Size = New System.Drawing.Size(166, 35)
        Me.cboclassf.TabIndex = 6
        Me.cboclassf.Text = "Class F Fly Ash"
        '
        'cboslag
        '
        Me.cboslag.Location = New System.Drawing.Point(13, 175)
        Me.cboslag.Name = "cboslag"
        Me.cboslag.Size = New System.Drawing.Size(166, 35)
        Me.cboslag.TabIndex = 11
        Me.cboslag.Text = "Slag Cement"
        '
        'cbosilicafume
        '
        Me.cbosilicafume.Location = New System.Drawing.Point(13, 222)
        Me.cbosilicafume.Name = "cbosilicafume"
        Me.cbosilicafume.Size = New System.Drawing.Size(166, 35)
        Me.cbosilicafume.TabIndex = 17
        Me.cbosilicafume.Text = "Silica Fume"
        '
        'lblsilicaunit
        '
        Me.lblsilicaunit.AutoSize = True
        Me.lblsilicaunit.Location = New System.Drawing.Point(269, 222)
        Me.lblsilicaunit.Name = "lblsilicaunit"
        Me.lblsilicaunit.Size = New System.Drawing.Size(0, 20)
        Me.lblsilicaunit.TabIndex = 19
        '
        'lblslagunit
        '
        Me.lblslagunit.AutoSize = True
        Me.lblslagunit.Location = New System.Drawing.Point(269, 175)
        Me.lblslagunit.Name = "lblslagunit"
        Me.lblslagunit.Size = New System.Drawing.Size(0, 20)
        Me.lblslagunit.TabIndex = 13
        '
        'lblclassfunit
        '
        Me.lblclassfunit.AutoSize = True
        Me.lblclassfunit.Location = New System.Drawing.Point(269, 129)
        Me.lblclassfunit.Name = "lblclassfunit"
        Me.lblclassfunit.Size = New System.Drawing.Size(0, 20)
        Me.lblclassfunit.TabIndex = 8
        '
        'lblclasscunit
        '
        Me.lblclasscunit.AutoSize = True
        Me.lblclasscunit.Location = New System.Drawing.Point(269, 82)
        Me.lblclasscunit.Name = "lblclasscunit"
        Me.lblclasscunit.Size = New System.Drawing.Size(0, 20)
        Me.lblclasscunit.TabIndex = 3
        '
        'txtsilicafume
        '
        Me.txtsilicafume.Location = New System.Drawing.Point(192, 222)
        Me.txtsilicafume.Name = "txtsilicafume"
        Me.txtsilicafume.Size = New System.Drawing.Size(64, 26)
        Me.txtsilicafume.TabIndex = 18
        '
        'txt120slag
        '
        Me.txt120slag.Location = New System.Drawing.Point(192, 175)
        Me.txt120slag.Name = "txt120slag"
        Me.txt120slag.Size = New System.Drawing.Size(64, 26)
        Me.txt120slag.TabIndex = 12
        '
        'txtclassf
        '
        Me.txtclassf.Location = New System.Drawing.Point(192, 129)
        Me.txtclassf.Name = "txtclassf"
        Me.txtclassf.Size = New System.Drawing.Size(64, 26)
        Me.txtclassf.TabIndex = 7
        '
        'txtclassc
        '
        Me.txtclassc.Location = New System.Drawing.Point(192, 82)
        Me.txtclassc.Name = "txtclassc"
        Me.txtclassc.Size = New System.Drawing.Size(64, 26)
        Me.txtclassc.TabIndex = 2
        '
        'cmdback
        '
        Me.cmdback.Location = New System.Drawing.Point(771, 824)
        Me.cmdback.Name = "cmdback"
        Me.cmdback.Size = New System.Drawing.Size(179, 59)
        Me.cmdback.TabIndex = 6
        Me.cmdback.Text = "Back"
        '
        'cmdnext
        '
        Me.cmdnext.Location = New System.Drawing.Point(974, 824)
        Me.cmdnext.Name = "cmdnext"
        Me.cmdnext.Size = New System.Drawing.Size(180, 59)
        Me.cmdnext.TabIndex = 7
        Me.cmdnext.Text = "Next"
        '
        'frachemical
        '
        Me.frachemical.Controls.Add(Me.lblchemicaladmixturehelp)
        Me.frachemical.Controls.Add(Me.chkpchrwr)
        Me.frachemical.Controls.Add(Me.chkhighrange)
        Me.frachemical.Controls.Add(Me.chkmidrange)
        Me.frachemical.Controls.Add(Me.chksra)
        Me.frachemical.Controls.Add(Me.chkdci)
        Me.frachemical.Controls.Add(Me.chkaccelerator)
        Me.frachemical.Controls.Add(Me.chkretarder)
        Me.frachemical.Controls.Add(Me.chklowrange)
        Me.frachemical.Location = New System.Drawing.Point(13, 292)
        Me.frachemical.Name = "frachemical"
        Me.frachemical.Size = New System.Drawing.Size(1321, 184)
        Me.frachemical.TabIndex = 2
        Me.frachemical.TabStop = False
        Me.frachemical.Text = "Chemical Admixture Inputs"
        '
        'lblchemicaladmixturehelp
        '
        Me.lblchemicaladmixturehelp.AutoSize = True
        Me.lblchemicaladmixturehelp.Location = New System.Drawing.Point(422, 156)
        Me.lblchemicaladmixturehelp.Name = "lblchemicaladmixturehelp"
        Me.lblchemicaladmixturehelp.Size = New System.Drawing.Size(318, 20)
        Me.lblchemicaladmixturehelp.TabIndex = 8
        Me.lblchemicaladmixturehelp.Text = "Need Help with Chemical Admixture Inputs?"
        '
        'chkpchrwr
        '
        Me.chkpchrwr.Location = New System.Drawing.Point(960, 26)
        Me.chkpchrwr.Name = "chkpchrwr"
        Me.chkpchrwr.Size = New System.Drawing.Size(258, 51)
        Me.chkpchrwr.TabIndex = 3
        Me.chkpchrwr.Text = "Polycarboxylate High-Range Water Reducer(Type F)"
        '
        'chkhighrange
        '
        Me.chkhighrange.Location = New System.Drawing.Point(602, 29)
        Me.chkhighrange.Name = "chkhighrange"
        Me.chkhighrange.Size = New System.Drawing.Size(257, 47)
        Me.chkhighrange.TabIndex = 2
        Me.chkhighrange.Text = "Napthalene High-Range Water Reducer (Type F)"
        '
        'chkmidrange
        '
        Me.chkmidrange.Location = New System.Drawing.Point(358, 31)
        Me.chkmidrange.Name = "chkmidrange"
        Me.chkmidrange.Size = New System.Drawing.Size(167, 46)
        Me.chkmidrange.TabIndex = 1
        Me.chkmidrange.Text = "Mid-Range Water Reducer"
        '
        'chksra
        '
        Me.chksra.Location = New System.Drawing.Point(602, 110)
        Me.chksra.Name = "chksra"
        Me.chksra.Size = New System.Drawing.Size(296, 33)
        Me.chksra.TabIndex = 6
        Me.chksra.Text = "Shrinkage Reducing Admixture"
        Me.chksra.Visible = False
        '
        'chkdci
        '
        Me.chkdci.Location = New System.Drawing.Point(960, 113)
        Me.chkdci.Name = "chkdci"
        Me.chkdci.Size = New System.Drawing.Size(205, 30)
        Me.chkdci.TabIndex = 7
        Me.chkdci.Text = "Corrosion Inhibitor"
        Me.chkdci.Visible = False
        '
        'chkaccelerator
        '
        Me.chkaccelerator.Location = New System.Drawing.Point(358, 110)
        Me.chkaccelerator.Name = "chkaccelerator"
        Me.chkaccelerator.Size = New System.Drawing.Size(207, 35)
        Me.chkaccelerator.TabIndex = 5
        Me.chkaccelerator.Text = "Accelerator (Type C)"
        '
        'chkretarder
        '
        Me.chkretarder.Location = New System.Drawing.Point(18, 111)
        Me.chkretarder.Name = "chkretarder"
        Me.chkretarder.Size = New System.Drawing.Size(187, 34)
        Me.chkretarder.TabIndex = 4
        Me.chkretarder.Text = "Retarder (Type B)"
        '
        'chklowrange
        '
        Me.chklowrange.Location = New System.Drawing.Point(18, 29)
        Me.chklowrange.Name = "chklowrange"
        Me.chklowrange.Size = New System.Drawing.Size(206, 51)
        Me.chklowrange.TabIndex = 0
        Me.chklowrange.Text = "Low Range Water Reducer(Type A)"
        '
        'fracalculatedmixture
        '
        Me.fracalculatedmixture.Controls.Add(Me.lblwatertocementitiousunit)
        Me.fracalculatedmixture.Controls.Add(Me.lblwatertocementunit)
        Me.fracalculatedmixture.Controls.Add(Me.lblwaterbatchunit)
        Me.fracalculatedmixture.Controls.Add(Me.lblsackunit)
        Me.fracalculatedmixture.Controls.Add(Me.txtwatertocementitious)
        Me.fracalculatedmixture.Controls.Add(Me.txtwatertocement)
        Me.fracalculatedmixture.Controls.Add(Me.txtwaterbatch)
        Me.fracalculatedmixture.Controls.Add(Me.txtsacks)
        Me.fracalculatedmixture.Controls.Add(Me.lblwatertocementitious)
        Me.fracalculatedmixture.Controls.Add(Me.lblwatertocement)
        Me.fracalculatedmixture.Controls.Add(Me.lblwaterper)
        Me.fracalculatedmixture.Controls.Add(Me.lblsackscement)
        Me.fracalculatedmixture.Location = New System.Drawing.Point(758, 484)
        Me.fracalculatedmixture.Name = "fracalculatedmixture"
        Me.fracalculatedmixture.Size = New System.Drawing.Size(576, 212)
        Me.fracalculatedmixture.TabIndex = 4
        Me.fracalculatedmixture.TabStop = False
        Me.fracalculatedmixture.Text = "Calculated Mixture Proportion"
        '
        'lblwatertocementitiousunit
        '
        Me.lblwatertocementitiousunit.AutoSize = True
        Me.lblwatertocementitiousunit.Location = New System.Drawing.Point(371, 175)
        Me.lblwatertocementitiousunit.Name = "lblwatertocementitiousunit"
        Me.lblwatertocementitiousunit.Size = New System.Drawing.Size(0, 20)
        Me.lblwatertocementitiousunit.TabIndex = 11
        '
        'lblwatertocementunit
        '
        Me.lblwatertocementunit.AutoSize = True
        Me.lblwatertocementunit.Location = New System.Drawing.Point(371, 129)
        Me.lblwatertocementunit.Name = "lblwatertocementunit"
        Me.lblwatertocementunit.Size = New System.Drawing.Size(0, 20)
        Me.lblwatertocementunit.TabIndex = 8
        '
        'lblwaterbatchunit
        '
        Me.lblwaterbatchunit.AutoSize = True
        Me.lblwaterbatchunit.Location = New System.Drawing.Point(371, 82)
        Me.lblwaterbatchunit.Name = "lblwaterbatchunit"
        Me.lblwaterbatchunit.Size = New System.Drawing.Size(0, 20)
        Me.lblwaterbatchunit.TabIndex = 5
        '
        'lblsackunit
        '
        Me.lblsackunit.AutoSize = True
        Me.lblsackunit.Location = New System.Drawing.Point(371, 35)
        Me.lblsackunit.Name = "lblsackunit"
        Me.lblsackunit.Size = New System.Drawing.Size(0, 20)
        Me.lblsackunit.TabIndex = 2
        '
        'txtwatertocementitious
        '
        Me.txtwatertocementitious.Enabled = False
        Me.txtwatertocementitious.Location = New System.Drawing.Point(294, 164)
        Me.txtwatertocementitious.Name = "txtwatertocementitious"
        Me.txtwatertocementitious.Size = New System.Drawing.Size(64, 26)
        Me.txtwatertocementitious.TabIndex = 10
        '
        'txtwatertocement
        '
        Me.txtwatertocement.Enabled = False
        Me.txtwatertocement.Location = New System.Drawing.Point(294, 117)
        Me.txtwatertocement.Name = "txtwatertocement"
        Me.txtwatertocement.Size = New System.Drawing.Size(64, 26)
        Me.txtwatertocement.TabIndex = 7
        '
        'txtwaterbatch
        '
        Me.txtwaterbatch.Enabled = False
        Me.txtwaterbatch.Location = New System.Drawing.Point(294, 70)
        Me.txtwaterbatch.Name = "txtwaterbatch"
        Me.txtwaterbatch.Size = New System.Drawing.Size(64, 26)
        Me.txtwaterbatch.TabIndex = 4
        '
        'txtsacks
        '
        Me.txtsacks.Enabled = False
        Me.txtsacks.Location = New System.Drawing.Point(294, 23)
        Me.txtsacks.Name = "txtsacks"
        Me.txtsacks.Size = New System.Drawing.Size(64, 26)
        Me.txtsacks.TabIndex = 1
        '
        'lblwatertocementitious
        '
        Me.lblwatertocementitious.AutoSize = True
        Me.lblwatertocementitious.Location = New System.Drawing.Point(13, 175)
        Me.lblwatertocementitious.Name = "lblwatertocementitious"
        Me.lblwatertocementitious.Size = New System.Drawing.Size(0, 20)
        Me.lblwatertocementitious.TabIndex = 9
        '
        'lblwatertocement
        '
        Me.lblwatertocement.AutoSize = True
        Me.lblwatertocement.Location = New System.Drawing.Point(13, 129)
        Me.lblwatertocement.Name = "lblwatertocement"
        Me.lblwatertocement.Size = New System.Drawing.Size(0, 20)
        Me.lblwatertocement.TabIndex = 6
        '
        'lblwaterper
        '
        Me.lblwaterper.AutoSize = True
        Me.lblwaterper.Location = New System.Drawing.Point(13, 82)
        Me.lblwaterper.Name = "lblwaterper"
        Me.lblwaterper.Size = New System.Drawing.Size(0, 20)
        Me.lblwaterper.TabIndex = 3
        '
        'lblsackscement
        '
        Me.lblsackscement.AutoSize = True
        Me.lblsackscement.Location = New System.Drawing.Point(13, 35)
        Me.lblsackscement.Name = "lblsackscement"
        Me.lblsackscement.Size = New System.Drawing.Size(0, 20)
        Me.lblsackscement.TabIndex = 0
        '
        'cmddesign
        '
        Me.cmddesign.Location = New System.Drawing.Point(771, 742)
        Me.cmddesign.Name = "cmddesign"
        Me.cmddesign.Size = New System.Drawing.Size(179, 59)
        Me.cmddesign.TabIndex = 5
        Me.cmddesign.Text = "Go to Design of Mixture Proportion"
        '
        'cmdpanelprops
        '
        Me.cmdpanelprops.Location = New System.Drawing.Point(974, 732)
        Me.cmdpanelprops.Name = "cmdpanelprops"
        Me.cmdpanelprops.Size = New System.Drawing.Size(180, 72)
        Me.cmdpanelprops.TabIndex = 27
        Me.cmdpanelprops.Text = "Click to Change Bottom Panel Mixture Proportions"
        Me.cmdpanelprops.Visible = False
        '
        'tipchemicaladmixtures
        '
        Me.tipchemicaladmixtures.IsBalloon = True
        Me.tipchemicaladmixtures.ShowAlways = True
        Me.tipchemicaladmixtures.ToolTipTitle = "Chemical Admixtures"
        '
        'Chart1
        '
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(13, 484)
        Me.Chart1.Name = "Chart1"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Size = New System.Drawing.Size(721, 438)
        Me.Chart1.TabIndex = 28
        Me.Chart1.Text = "Chart1"
        '
        'formmixtureproportioninputs
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(8, 19)
        Me.ClientSize = New System.Drawing.Size(1373, 976)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.cmdpanelprops)
        Me.Controls.Add(Me.cmddesign)
        Me.Controls.Add(Me.fracalculatedmixture)
        Me.Controls.Add(Me.frachemical)
        Me.Controls.Add(Me.framineralad)
        Me.Controls.Add(Me.framixproportion)
        Me.Controls.Add(Me.cmdback)
        Me.Controls.Add(Me.cmdnext)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formmixtureproportioninputs"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mixture Proportion Inputs"
        Me.framixproportion.ResumeLayout(False)
        Me.framixproportion.PerformLayout()
        Me.framineralad.ResumeLayout(False)
        Me.framineralad.PerformLayout()
        Me.frachemical.ResumeLayout(False)
        Me.frachemical.PerformLayout()
        Me.fracalculatedmixture.ResumeLayout(False)
        Me.fracalculatedmixture.PerformLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblcement As System.Windows.Forms.Label
    Friend WithEvents lblwatercontent As System.Windows.Forms.Label
    Friend WithEvents lblcoarseaggreagate As System.Windows.Forms.Label
    Friend WithEvents lblfineaggregate As System.Windows.Forms.Label
    Friend WithEvents lblaircontent As System.Windows.Forms.Label
    Friend WithEvents txtcement As System.Windows.Forms.TextBox
    Friend WithEvents txtwater As System.Windows.Forms.TextBox
    Friend WithEvents txtcoarseagg As System.Windows.Forms.TextBox
    Friend WithEvents txtfineagg As System.Windows.Forms.TextBox
    Friend WithEvents txtair As System.Windows.Forms.TextBox
    Friend WithEvents lblcementunit As System.Windows.Forms.Label
    Friend WithEvents lblair As System.Windows.Forms.Label
    Friend WithEvents lblfineunit As System.Windows.Forms.Label
    Friend WithEvents lblwaterunit As System.Windows.Forms.Label
    Friend WithEvents framixproportion As System.Windows.Forms.GroupBox
    Friend WithEvents lblcoarseunit As System.Windows.Forms.Label
    Friend WithEvents framineralad As System.Windows.Forms.GroupBox
    Friend WithEvents txtclassc As System.Windows.Forms.TextBox
    Friend WithEvents txtclassf As System.Windows.Forms.TextBox
    Friend WithEvents txt120slag As System.Windows.Forms.TextBox
    Friend WithEvents txtsilicafume As System.Windows.Forms.TextBox
    Friend WithEvents lblclasscunit As System.Windows.Forms.Label
    Friend WithEvents lblclassfunit As System.Windows.Forms.Label
    Friend WithEvents lblslagunit As System.Windows.Forms.Label
    Friend WithEvents lblsilicaunit As System.Windows.Forms.Label
    Friend WithEvents frachemical As System.Windows.Forms.GroupBox
    Friend WithEvents chkretarder As System.Windows.Forms.CheckBox
    Friend WithEvents chkaccelerator As System.Windows.Forms.CheckBox
    Friend WithEvents fracalculatedmixture As System.Windows.Forms.GroupBox
    Friend WithEvents lblsackscement As System.Windows.Forms.Label
    Friend WithEvents lblwaterper As System.Windows.Forms.Label
    Friend WithEvents lblwatertocement As System.Windows.Forms.Label
    Friend WithEvents lblwatertocementitious As System.Windows.Forms.Label
    Friend WithEvents txtsacks As System.Windows.Forms.TextBox
    Friend WithEvents txtwaterbatch As System.Windows.Forms.TextBox
    Friend WithEvents txtwatertocementitious As System.Windows.Forms.TextBox
    Friend WithEvents lblsackunit As System.Windows.Forms.Label
    Friend WithEvents lblwaterbatchunit As System.Windows.Forms.Label
    Friend WithEvents lblwatertocementunit As System.Windows.Forms.Label
    Friend WithEvents lblwatertocementitiousunit As System.Windows.Forms.Label
    Friend WithEvents txtwatertocement As System.Windows.Forms.TextBox
    Friend WithEvents cmdback As System.Windows.Forms.Button
    Friend WithEvents cmdnext As System.Windows.Forms.Button
    Friend WithEvents cbosilicafume As System.Windows.Forms.CheckBox
    Friend WithEvents cboslag As System.Windows.Forms.CheckBox
    Friend WithEvents cboclassf As System.Windows.Forms.CheckBox
    Friend WithEvents cboclassc As System.Windows.Forms.CheckBox
    Friend WithEvents lblmineralhowto As System.Windows.Forms.Label
    Friend WithEvents lblclassfCaO As System.Windows.Forms.Label
    Friend WithEvents lblclasscCaO As System.Windows.Forms.Label
    Friend WithEvents txtclassfCaO As System.Windows.Forms.TextBox
    Friend WithEvents txtclasscCaO As System.Windows.Forms.TextBox
    Friend WithEvents chkultrafine As System.Windows.Forms.CheckBox
    Friend WithEvents txtultrafine As System.Windows.Forms.TextBox
    Friend WithEvents lblultrafineunits As System.Windows.Forms.Label
    Friend WithEvents chkdci As System.Windows.Forms.CheckBox
    Friend WithEvents chksra As System.Windows.Forms.CheckBox
    Friend WithEvents chkhighrange As System.Windows.Forms.CheckBox
    Friend WithEvents chkmidrange As System.Windows.Forms.CheckBox
    Friend WithEvents chklowrange As System.Windows.Forms.CheckBox
    Friend WithEvents cmddesign As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents chkpchrwr As System.Windows.Forms.CheckBox
    Friend WithEvents tipchemicaladmixtures As System.Windows.Forms.ToolTip
    Friend WithEvents lblchemicaladmixturehelp As Label
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents cmdpanelprops As System.Windows.Forms.Button
    Friend WithEvents lblslagcalciumoxide As System.Windows.Forms.Label
    Friend WithEvents txtslagcalciumoxide As System.Windows.Forms.TextBox
    Friend WithEvents lblslagalkali As System.Windows.Forms.Label
    Friend WithEvents txtslagalkali As System.Windows.Forms.TextBox
    Friend WithEvents lblslagalumina As System.Windows.Forms.Label
    Friend WithEvents txtslagalumina As System.Windows.Forms.TextBox
End Class
