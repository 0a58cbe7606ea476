<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formdeckdimensions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents imgshape As System.Windows.Forms.PictureBox
    Friend WithEvents cmdnext As System.Windows.Forms.Button
    Friend WithEvents cmdback As System.Windows.Forms.Button
    Friend WithEvents fraprecastpanel As System.Windows.Forms.GroupBox
    Friend WithEvents lblpanelthicknessunits As System.Windows.Forms.Label
    Friend WithEvents lblpanelthickness As System.Windows.Forms.Label
    Friend WithEvents nudprecastpanelthickness As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkprecastpanel As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents nudnummatssteel As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblnummatsofsteel As System.Windows.Forms.Label
    Friend WithEvents lblbottommatsteelcoverunits As System.Windows.Forms.Label
    Friend WithEvents lblbottommatcover As System.Windows.Forms.Label
    Friend WithEvents nudbottommatcover As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbldeckthicknessunits As System.Windows.Forms.Label
    Friend WithEvents lbldeckthickness As System.Windows.Forms.Label
    Friend WithEvents nuddeckthickness As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblsteelcoverunits As System.Windows.Forms.Label
    Friend WithEvents lblSteelcover As System.Windows.Forms.Label
    Friend WithEvents nudcoverdepth As System.Windows.Forms.NumericUpDown

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formdeckdimensions))
        Me.imgshape = New System.Windows.Forms.PictureBox()
        Me.cmdnext = New System.Windows.Forms.Button()
        Me.cmdback = New System.Windows.Forms.Button()
        Me.fraprecastpanel = New System.Windows.Forms.GroupBox()
        Me.chkprecastpanel = New System.Windows.Forms.CheckBox()
        Me.lblpanelthickness = New System.Windows.Forms.Label()
        Me.lblpanelthicknessunits = New System.Windows.Forms.Label()
        Me.nudprecastpanelthickness = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.nudnummatssteel = New System.Windows.Forms.NumericUpDown()
        Me.lblnummatsofsteel = New System.Windows.Forms.Label()
        Me.lblbottommatsteelcoverunits = New System.Windows.Forms.Label()
        Me.lblbottommatcover = New System.Windows.Forms.Label()
        Me.nudbottommatcover = New System.Windows.Forms.NumericUpDown()
        Me.lbldeckthicknessunits = New System.Windows.Forms.Label()
        Me.lbldeckthickness = New System.Windows.Forms.Label()
        Me.nuddeckthickness = New System.Windows.Forms.NumericUpDown()
        Me.lblsteelcoverunits = New System.Windows.Forms.Label()
        Me.lblSteelcover = New System.Windows.Forms.Label()
        Me.nudcoverdepth = New System.Windows.Forms.NumericUpDown()
        CType(Me.imgshape, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraprecastpanel.SuspendLayout()
        CType(Me.nudprecastpanelthickness, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudnummatssteel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudbottommatcover, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nuddeckthickness, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudcoverdepth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgshape
        '
        Me.imgshape.Location = New System.Drawing.Point(7, 10)
        Me.imgshape.Name = "imgshape"
        Me.imgshape.Size = New System.Drawing.Size(354, 392)
        Me.imgshape.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgshape.TabIndex = 15
        Me.imgshape.TabStop = False
        '
        'cmdnext
        '
        Me.cmdnext.Location = New System.Drawing.Point(513, 322)
        Me.cmdnext.Name = "cmdnext"
        Me.cmdnext.Size = New System.Drawing.Size(112, 40)
        Me.cmdnext.TabIndex = 14
        Me.cmdnext.Text = "Next"
        '
        'cmdback
        '
        Me.cmdback.Location = New System.Drawing.Point(385, 322)
        Me.cmdback.Name = "cmdback"
        Me.cmdback.Size = New System.Drawing.Size(112, 40)
        Me.cmdback.TabIndex = 13
        Me.cmdback.Text = "Back"
        '
        'fraprecastpanel
        '
        Me.fraprecastpanel.Controls.Add(Me.chkprecastpanel)
        Me.fraprecastpanel.Controls.Add(Me.lblpanelthickness)
        Me.fraprecastpanel.Controls.Add(Me.lblpanelthicknessunits)
        Me.fraprecastpanel.Controls.Add(Me.nudprecastpanelthickness)
        Me.fraprecastpanel.Location = New System.Drawing.Point(372, 172)
        Me.fraprecastpanel.Name = "fraprecastpanel"
        Me.fraprecastpanel.Size = New System.Drawing.Size(273, 104)
        Me.fraprecastpanel.TabIndex = 12
        Me.fraprecastpanel.TabStop = False
        Me.fraprecastpanel.Text = "Precast Panel Inputs"
        '
        'chkprecastpanel
        '
        Me.chkprecastpanel.Location = New System.Drawing.Point(13, 35)
        Me.chkprecastpanel.Name = "chkprecastpanel"
        Me.chkprecastpanel.Size = New System.Drawing.Size(180, 20)
        Me.chkprecastpanel.TabIndex = 31
        Me.chkprecastpanel.Text = "Check if precast panel is used"
        '
        'lblpanelthickness
        '
        Me.lblpanelthickness.Location = New System.Drawing.Point(7, 69)
        Me.lblpanelthickness.Name = "lblpanelthickness"
        Me.lblpanelthickness.Size = New System.Drawing.Size(126, 28)
        Me.lblpanelthickness.TabIndex = 33
        Me.lblpanelthickness.Text = "Precast Panel Thickness"
        '
        'lblpanelthicknessunits
        '
        Me.lblpanelthicknessunits.Location = New System.Drawing.Point(193, 69)
        Me.lblpanelthicknessunits.Name = "lblpanelthicknessunits"
        Me.lblpanelthicknessunits.Size = New System.Drawing.Size(27, 21)
        Me.lblpanelthicknessunits.TabIndex = 34
        Me.lblpanelthicknessunits.Text = "mm"
        '
        'nudprecastpanelthickness
        '
        Me.nudprecastpanelthickness.DecimalPlaces = 1
        Me.nudprecastpanelthickness.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudprecastpanelthickness.Location = New System.Drawing.Point(133, 67)
        Me.nudprecastpanelthickness.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.nudprecastpanelthickness.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudprecastpanelthickness.Name = "nudprecastpanelthickness"
        Me.nudprecastpanelthickness.Size = New System.Drawing.Size(54, 20)
        Me.nudprecastpanelthickness.TabIndex = 32
        Me.nudprecastpanelthickness.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.nudnummatssteel)
        Me.GroupBox1.Controls.Add(Me.lblnummatsofsteel)
        Me.GroupBox1.Controls.Add(Me.lblbottommatsteelcoverunits)
        Me.GroupBox1.Controls.Add(Me.lblbottommatcover)
        Me.GroupBox1.Controls.Add(Me.nudbottommatcover)
        Me.GroupBox1.Controls.Add(Me.lbldeckthicknessunits)
        Me.GroupBox1.Controls.Add(Me.lbldeckthickness)
        Me.GroupBox1.Controls.Add(Me.nuddeckthickness)
        Me.GroupBox1.Controls.Add(Me.lblsteelcoverunits)
        Me.GroupBox1.Controls.Add(Me.lblSteelcover)
        Me.GroupBox1.Controls.Add(Me.nudcoverdepth)
        Me.GroupBox1.Location = New System.Drawing.Point(372, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(273, 156)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Reinforcement Inputs"
        '
        'nudnummatssteel
        '
        Me.nudnummatssteel.Location = New System.Drawing.Point(160, 49)
        Me.nudnummatssteel.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudnummatssteel.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudnummatssteel.Name = "nudnummatssteel"
        Me.nudnummatssteel.Size = New System.Drawing.Size(53, 20)
        Me.nudnummatssteel.TabIndex = 12
        Me.nudnummatssteel.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblnummatsofsteel
        '
        Me.lblnummatsofsteel.Location = New System.Drawing.Point(7, 49)
        Me.lblnummatsofsteel.Name = "lblnummatsofsteel"
        Me.lblnummatsofsteel.Size = New System.Drawing.Size(100, 20)
        Me.lblnummatsofsteel.TabIndex = 11
        Me.lblnummatsofsteel.Text = "# Mats of Steel"
        '
        'lblbottommatsteelcoverunits
        '
        Me.lblbottommatsteelcoverunits.Location = New System.Drawing.Point(220, 118)
        Me.lblbottommatsteelcoverunits.Name = "lblbottommatsteelcoverunits"
        Me.lblbottommatsteelcoverunits.Size = New System.Drawing.Size(33, 21)
        Me.lblbottommatsteelcoverunits.TabIndex = 10
        Me.lblbottommatsteelcoverunits.Text = "mm"
        '
        'lblbottommatcover
        '
        Me.lblbottommatcover.Location = New System.Drawing.Point(7, 118)
        Me.lblbottommatcover.Name = "lblbottommatcover"
        Me.lblbottommatcover.Size = New System.Drawing.Size(153, 28)
        Me.lblbottommatcover.TabIndex = 9
        Me.lblbottommatcover.Text = "Cover from Top Surface for Bottom Mat of Steel "
        '
        'nudbottommatcover
        '
        Me.nudbottommatcover.DecimalPlaces = 1
        Me.nudbottommatcover.Increment = New Decimal(New Integer() {75, 0, 0, 131072})
        Me.nudbottommatcover.Location = New System.Drawing.Point(160, 118)
        Me.nudbottommatcover.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.nudbottommatcover.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudbottommatcover.Name = "nudbottommatcover"
        Me.nudbottommatcover.Size = New System.Drawing.Size(53, 20)
        Me.nudbottommatcover.TabIndex = 8
        Me.nudbottommatcover.Value = New Decimal(New Integer() {55, 0, 0, 65536})
        '
        'lbldeckthicknessunits
        '
        Me.lbldeckthicknessunits.Location = New System.Drawing.Point(220, 21)
        Me.lbldeckthicknessunits.Name = "lbldeckthicknessunits"
        Me.lbldeckthicknessunits.Size = New System.Drawing.Size(40, 21)
        Me.lbldeckthicknessunits.TabIndex = 7
        Me.lbldeckthicknessunits.Text = "mm"
        '
        'lbldeckthickness
        '
        Me.lbldeckthickness.Location = New System.Drawing.Point(7, 21)
        Me.lbldeckthickness.Name = "lbldeckthickness"
        Me.lbldeckthickness.Size = New System.Drawing.Size(93, 28)
        Me.lbldeckthickness.TabIndex = 6
        Me.lbldeckthickness.Text = "Overall Deck Thickness"
        '
        'nuddeckthickness
        '
        Me.nuddeckthickness.DecimalPlaces = 1
        Me.nuddeckthickness.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nuddeckthickness.Location = New System.Drawing.Point(160, 21)
        Me.nuddeckthickness.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.nuddeckthickness.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nuddeckthickness.Name = "nuddeckthickness"
        Me.nuddeckthickness.Size = New System.Drawing.Size(53, 20)
        Me.nuddeckthickness.TabIndex = 5
        Me.nuddeckthickness.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'lblsteelcoverunits
        '
        Me.lblsteelcoverunits.Location = New System.Drawing.Point(220, 83)
        Me.lblsteelcoverunits.Name = "lblsteelcoverunits"
        Me.lblsteelcoverunits.Size = New System.Drawing.Size(33, 21)
        Me.lblsteelcoverunits.TabIndex = 4
        Me.lblsteelcoverunits.Text = "mm"
        '
        'lblSteelcover
        '
        Me.lblSteelcover.Location = New System.Drawing.Point(7, 83)
        Me.lblSteelcover.Name = "lblSteelcover"
        Me.lblSteelcover.Size = New System.Drawing.Size(140, 28)
        Me.lblSteelcover.TabIndex = 3
        Me.lblSteelcover.Text = "Cover for Top Mat of Steel "
        '
        'nudcoverdepth
        '
        Me.nudcoverdepth.DecimalPlaces = 1
        Me.nudcoverdepth.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudcoverdepth.Location = New System.Drawing.Point(160, 83)
        Me.nudcoverdepth.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudcoverdepth.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudcoverdepth.Name = "nudcoverdepth"
        Me.nudcoverdepth.Size = New System.Drawing.Size(53, 20)
        Me.nudcoverdepth.TabIndex = 2
        Me.nudcoverdepth.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'formdeckdimensions
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(655, 414)
        Me.Controls.Add(Me.imgshape)
        Me.Controls.Add(Me.cmdnext)
        Me.Controls.Add(Me.cmdback)
        Me.Controls.Add(Me.fraprecastpanel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formdeckdimensions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dimensions"
        CType(Me.imgshape, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraprecastpanel.ResumeLayout(False)
        CType(Me.nudprecastpanelthickness, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.nudnummatssteel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudbottommatcover, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nuddeckthickness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudcoverdepth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
