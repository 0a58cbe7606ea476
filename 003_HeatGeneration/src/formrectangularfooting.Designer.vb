<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formrectangularfooting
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formrectangularfooting))
        Me.fradimensions = New System.Windows.Forms.GroupBox()
        Me.nuddepth = New System.Windows.Forms.NumericUpDown()
        Me.nudlength = New System.Windows.Forms.NumericUpDown()
        Me.nudwidth = New System.Windows.Forms.NumericUpDown()
        Me.frasealslab = New System.Windows.Forms.GroupBox()
        Me.nudsealdepth = New System.Windows.Forms.NumericUpDown()
        Me.lblsealdepthunits = New System.Windows.Forms.Label()
        Me.nudseallength = New System.Windows.Forms.NumericUpDown()
        Me.lblseallengthunits = New System.Windows.Forms.Label()
        Me.nudsealwidth = New System.Windows.Forms.NumericUpDown()
        Me.txtseallength = New System.Windows.Forms.TextBox()
        Me.lblseallength = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblsealwidthunits = New System.Windows.Forms.Label()
        Me.txtsealdepth = New System.Windows.Forms.TextBox()
        Me.txtsealwidth = New System.Windows.Forms.TextBox()
        Me.lblsealdepth = New System.Windows.Forms.Label()
        Me.lblsealwidth = New System.Windows.Forms.Label()
        Me.chksealslab = New System.Windows.Forms.CheckBox()
        Me.lblfootingdimensions = New System.Windows.Forms.Label()
        Me.rad1danalysis = New System.Windows.Forms.RadioButton()
        Me.lblunit3 = New System.Windows.Forms.Label()
        Me.rad3danalysis = New System.Windows.Forms.RadioButton()
        Me.rad2danalysis = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtlength = New System.Windows.Forms.TextBox()
        Me.lbllength = New System.Windows.Forms.Label()
        Me.chksoil = New System.Windows.Forms.CheckBox()
        Me.lblsides = New System.Windows.Forms.Label()
        Me.chksubmerged = New System.Windows.Forms.CheckBox()
        Me.lblunits2 = New System.Windows.Forms.Label()
        Me.lblunits1 = New System.Windows.Forms.Label()
        Me.txtdepth = New System.Windows.Forms.TextBox()
        Me.txtwidth = New System.Windows.Forms.TextBox()
        Me.lbdepth = New System.Windows.Forms.Label()
        Me.lblwidth = New System.Windows.Forms.Label()
        Me.cmdnext = New System.Windows.Forms.Button()
        Me.cmdback = New System.Windows.Forms.Button()
        Me.imgshape = New System.Windows.Forms.PictureBox()
        Me.lblnoteonwidth = New System.Windows.Forms.Label()
        Me.chksealslabunderwater = New System.Windows.Forms.CheckBox()
        Me.fradimensions.SuspendLayout()
        CType(Me.nuddepth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudlength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudwidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frasealslab.SuspendLayout()
        CType(Me.nudsealdepth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudseallength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudsealwidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgshape, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fradimensions
        '
        Me.fradimensions.Controls.Add(Me.chksealslabunderwater)
        Me.fradimensions.Controls.Add(Me.nuddepth)
        Me.fradimensions.Controls.Add(Me.nudlength)
        Me.fradimensions.Controls.Add(Me.nudwidth)
        Me.fradimensions.Controls.Add(Me.frasealslab)
        Me.fradimensions.Controls.Add(Me.chksealslab)
        Me.fradimensions.Controls.Add(Me.lblfootingdimensions)
        Me.fradimensions.Controls.Add(Me.rad1danalysis)
        Me.fradimensions.Controls.Add(Me.lblunit3)
        Me.fradimensions.Controls.Add(Me.rad3danalysis)
        Me.fradimensions.Controls.Add(Me.rad2danalysis)
        Me.fradimensions.Controls.Add(Me.Label1)
        Me.fradimensions.Controls.Add(Me.txtlength)
        Me.fradimensions.Controls.Add(Me.lbllength)
        Me.fradimensions.Controls.Add(Me.chksoil)
        Me.fradimensions.Controls.Add(Me.lblsides)
        Me.fradimensions.Controls.Add(Me.chksubmerged)
        Me.fradimensions.Controls.Add(Me.lblunits2)
        Me.fradimensions.Controls.Add(Me.lblunits1)
        Me.fradimensions.Controls.Add(Me.txtdepth)
        Me.fradimensions.Controls.Add(Me.txtwidth)
        Me.fradimensions.Controls.Add(Me.lbdepth)
        Me.fradimensions.Controls.Add(Me.lblwidth)
        Me.fradimensions.Location = New System.Drawing.Point(304, 16)
        Me.fradimensions.Name = "fradimensions"
        Me.fradimensions.Size = New System.Drawing.Size(231, 477)
        Me.fradimensions.TabIndex = 0
        Me.fradimensions.TabStop = False
        Me.fradimensions.Text = "Dimensions"
        '
        'nuddepth
        '
        Me.nuddepth.DecimalPlaces = 1
        Me.nuddepth.Location = New System.Drawing.Point(100, 115)
        Me.nuddepth.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nuddepth.Name = "nuddepth"
        Me.nuddepth.Size = New System.Drawing.Size(56, 20)
        Me.nuddepth.TabIndex = 31
        Me.nuddepth.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'nudlength
        '
        Me.nudlength.DecimalPlaces = 1
        Me.nudlength.Location = New System.Drawing.Point(100, 86)
        Me.nudlength.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudlength.Name = "nudlength"
        Me.nudlength.Size = New System.Drawing.Size(56, 20)
        Me.nudlength.TabIndex = 30
        Me.nudlength.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'nudwidth
        '
        Me.nudwidth.DecimalPlaces = 1
        Me.nudwidth.Location = New System.Drawing.Point(100, 57)
        Me.nudwidth.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudwidth.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudwidth.Name = "nudwidth"
        Me.nudwidth.Size = New System.Drawing.Size(56, 20)
        Me.nudwidth.TabIndex = 29
        Me.nudwidth.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'frasealslab
        '
        Me.frasealslab.Controls.Add(Me.nudsealdepth)
        Me.frasealslab.Controls.Add(Me.lblsealdepthunits)
        Me.frasealslab.Controls.Add(Me.nudseallength)
        Me.frasealslab.Controls.Add(Me.lblseallengthunits)
        Me.frasealslab.Controls.Add(Me.nudsealwidth)
        Me.frasealslab.Controls.Add(Me.txtseallength)
        Me.frasealslab.Controls.Add(Me.lblseallength)
        Me.frasealslab.Controls.Add(Me.Label5)
        Me.frasealslab.Controls.Add(Me.lblsealwidthunits)
        Me.frasealslab.Controls.Add(Me.txtsealdepth)
        Me.frasealslab.Controls.Add(Me.txtsealwidth)
        Me.frasealslab.Controls.Add(Me.lblsealdepth)
        Me.frasealslab.Controls.Add(Me.lblsealwidth)
        Me.frasealslab.Location = New System.Drawing.Point(6, 193)
        Me.frasealslab.Name = "frasealslab"
        Me.frasealslab.Size = New System.Drawing.Size(219, 117)
        Me.frasealslab.TabIndex = 28
        Me.frasealslab.TabStop = False
        Me.frasealslab.Text = "Seal Slab Dimensions"
        Me.frasealslab.Visible = False
        '
        'nudsealdepth
        '
        Me.nudsealdepth.DecimalPlaces = 1
        Me.nudsealdepth.Location = New System.Drawing.Point(94, 86)
        Me.nudsealdepth.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudsealdepth.Name = "nudsealdepth"
        Me.nudsealdepth.Size = New System.Drawing.Size(56, 20)
        Me.nudsealdepth.TabIndex = 34
        Me.nudsealdepth.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'lblsealdepthunits
        '
        Me.lblsealdepthunits.AutoSize = True
        Me.lblsealdepthunits.Location = New System.Drawing.Point(154, 85)
        Me.lblsealdepthunits.Name = "lblsealdepthunits"
        Me.lblsealdepthunits.Size = New System.Drawing.Size(0, 13)
        Me.lblsealdepthunits.TabIndex = 26
        '
        'nudseallength
        '
        Me.nudseallength.DecimalPlaces = 1
        Me.nudseallength.Location = New System.Drawing.Point(94, 57)
        Me.nudseallength.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudseallength.Name = "nudseallength"
        Me.nudseallength.Size = New System.Drawing.Size(56, 20)
        Me.nudseallength.TabIndex = 33
        Me.nudseallength.Value = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudseallength.Visible = False
        '
        'lblseallengthunits
        '
        Me.lblseallengthunits.AutoSize = True
        Me.lblseallengthunits.Location = New System.Drawing.Point(154, 57)
        Me.lblseallengthunits.Name = "lblseallengthunits"
        Me.lblseallengthunits.Size = New System.Drawing.Size(0, 13)
        Me.lblseallengthunits.TabIndex = 22
        Me.lblseallengthunits.Visible = False
        '
        'nudsealwidth
        '
        Me.nudsealwidth.DecimalPlaces = 1
        Me.nudsealwidth.Location = New System.Drawing.Point(94, 28)
        Me.nudsealwidth.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudsealwidth.Name = "nudsealwidth"
        Me.nudsealwidth.Size = New System.Drawing.Size(56, 20)
        Me.nudsealwidth.TabIndex = 32
        Me.nudsealwidth.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'txtseallength
        '
        Me.txtseallength.Location = New System.Drawing.Point(94, 57)
        Me.txtseallength.Name = "txtseallength"
        Me.txtseallength.Size = New System.Drawing.Size(56, 20)
        Me.txtseallength.TabIndex = 21
        Me.txtseallength.Visible = False
        '
        'lblseallength
        '
        Me.lblseallength.AutoSize = True
        Me.lblseallength.Location = New System.Drawing.Point(14, 57)
        Me.lblseallength.Name = "lblseallength"
        Me.lblseallength.Size = New System.Drawing.Size(40, 13)
        Me.lblseallength.TabIndex = 20
        Me.lblseallength.Text = "Length"
        Me.lblseallength.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(154, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(0, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Visible = False
        '
        'lblsealwidthunits
        '
        Me.lblsealwidthunits.AutoSize = True
        Me.lblsealwidthunits.Location = New System.Drawing.Point(154, 27)
        Me.lblsealwidthunits.Name = "lblsealwidthunits"
        Me.lblsealwidthunits.Size = New System.Drawing.Size(0, 13)
        Me.lblsealwidthunits.TabIndex = 19
        '
        'txtsealdepth
        '
        Me.txtsealdepth.Location = New System.Drawing.Point(94, 85)
        Me.txtsealdepth.Name = "txtsealdepth"
        Me.txtsealdepth.Size = New System.Drawing.Size(56, 20)
        Me.txtsealdepth.TabIndex = 25
        '
        'txtsealwidth
        '
        Me.txtsealwidth.Location = New System.Drawing.Point(94, 27)
        Me.txtsealwidth.Name = "txtsealwidth"
        Me.txtsealwidth.Size = New System.Drawing.Size(56, 20)
        Me.txtsealwidth.TabIndex = 18
        '
        'lblsealdepth
        '
        Me.lblsealdepth.AutoSize = True
        Me.lblsealdepth.Location = New System.Drawing.Point(14, 85)
        Me.lblsealdepth.Name = "lblsealdepth"
        Me.lblsealdepth.Size = New System.Drawing.Size(36, 13)
        Me.lblsealdepth.TabIndex = 24
        Me.lblsealdepth.Text = "Depth"
        '
        'lblsealwidth
        '
        Me.lblsealwidth.AutoSize = True
        Me.lblsealwidth.Location = New System.Drawing.Point(14, 27)
        Me.lblsealwidth.Name = "lblsealwidth"
        Me.lblsealwidth.Size = New System.Drawing.Size(39, 13)
        Me.lblsealwidth.TabIndex = 17
        Me.lblsealwidth.Text = "Width*"
        '
        'chksealslab
        '
        Me.chksealslab.AutoSize = True
        Me.chksealslab.Location = New System.Drawing.Point(27, 146)
        Me.chksealslab.Name = "chksealslab"
        Me.chksealslab.Size = New System.Drawing.Size(121, 17)
        Me.chksealslab.TabIndex = 27
        Me.chksealslab.Text = "Seal Slab Modeled?"
        Me.chksealslab.UseVisualStyleBackColor = True
        '
        'lblfootingdimensions
        '
        Me.lblfootingdimensions.AutoSize = True
        Me.lblfootingdimensions.Location = New System.Drawing.Point(20, 25)
        Me.lblfootingdimensions.Name = "lblfootingdimensions"
        Me.lblfootingdimensions.Size = New System.Drawing.Size(99, 13)
        Me.lblfootingdimensions.TabIndex = 15
        Me.lblfootingdimensions.Text = "Footing Dimensions"
        '
        'rad1danalysis
        '
        Me.rad1danalysis.Location = New System.Drawing.Point(49, 398)
        Me.rad1danalysis.Name = "rad1danalysis"
        Me.rad1danalysis.Size = New System.Drawing.Size(140, 21)
        Me.rad1danalysis.TabIndex = 14
        Me.rad1danalysis.Text = "1-dimensional analysis"
        '
        'lblunit3
        '
        Me.lblunit3.AutoSize = True
        Me.lblunit3.Location = New System.Drawing.Point(160, 114)
        Me.lblunit3.Name = "lblunit3"
        Me.lblunit3.Size = New System.Drawing.Size(0, 13)
        Me.lblunit3.TabIndex = 8
        '
        'rad3danalysis
        '
        Me.rad3danalysis.Location = New System.Drawing.Point(49, 451)
        Me.rad3danalysis.Name = "rad3danalysis"
        Me.rad3danalysis.Size = New System.Drawing.Size(140, 20)
        Me.rad3danalysis.TabIndex = 13
        Me.rad3danalysis.Text = "3-dimensional analysis"
        '
        'rad2danalysis
        '
        Me.rad2danalysis.Location = New System.Drawing.Point(49, 424)
        Me.rad2danalysis.Name = "rad2danalysis"
        Me.rad2danalysis.Size = New System.Drawing.Size(140, 21)
        Me.rad2danalysis.TabIndex = 12
        Me.rad2danalysis.Text = "2-dimensional analysis"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(160, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 13)
        Me.Label1.TabIndex = 5
        '
        'txtlength
        '
        Me.txtlength.Location = New System.Drawing.Point(100, 86)
        Me.txtlength.Name = "txtlength"
        Me.txtlength.Size = New System.Drawing.Size(56, 20)
        Me.txtlength.TabIndex = 4
        '
        'lbllength
        '
        Me.lbllength.AutoSize = True
        Me.lbllength.Location = New System.Drawing.Point(20, 86)
        Me.lbllength.Name = "lbllength"
        Me.lbllength.Size = New System.Drawing.Size(40, 13)
        Me.lbllength.TabIndex = 3
        Me.lbllength.Text = "Length"
        '
        'chksoil
        '
        Me.chksoil.Location = New System.Drawing.Point(49, 368)
        Me.chksoil.Name = "chksoil"
        Me.chksoil.Size = New System.Drawing.Size(103, 24)
        Me.chksoil.TabIndex = 11
        Me.chksoil.Text = "Soil"
        '
        'lblsides
        '
        Me.lblsides.AutoSize = True
        Me.lblsides.Location = New System.Drawing.Point(49, 313)
        Me.lblsides.Name = "lblsides"
        Me.lblsides.Size = New System.Drawing.Size(106, 13)
        Me.lblsides.TabIndex = 9
        Me.lblsides.Text = "What's on the sides?"
        '
        'chksubmerged
        '
        Me.chksubmerged.Location = New System.Drawing.Point(49, 333)
        Me.chksubmerged.Name = "chksubmerged"
        Me.chksubmerged.Size = New System.Drawing.Size(120, 25)
        Me.chksubmerged.TabIndex = 10
        Me.chksubmerged.Text = "Fully Submerged"
        '
        'lblunits2
        '
        Me.lblunits2.AutoSize = True
        Me.lblunits2.Location = New System.Drawing.Point(160, 88)
        Me.lblunits2.Name = "lblunits2"
        Me.lblunits2.Size = New System.Drawing.Size(0, 13)
        Me.lblunits2.TabIndex = 5
        '
        'lblunits1
        '
        Me.lblunits1.AutoSize = True
        Me.lblunits1.Location = New System.Drawing.Point(160, 56)
        Me.lblunits1.Name = "lblunits1"
        Me.lblunits1.Size = New System.Drawing.Size(0, 13)
        Me.lblunits1.TabIndex = 2
        '
        'txtdepth
        '
        Me.txtdepth.Location = New System.Drawing.Point(100, 114)
        Me.txtdepth.Name = "txtdepth"
        Me.txtdepth.Size = New System.Drawing.Size(56, 20)
        Me.txtdepth.TabIndex = 7
        '
        'txtwidth
        '
        Me.txtwidth.Location = New System.Drawing.Point(100, 56)
        Me.txtwidth.Name = "txtwidth"
        Me.txtwidth.Size = New System.Drawing.Size(56, 20)
        Me.txtwidth.TabIndex = 1
        '
        'lbdepth
        '
        Me.lbdepth.AutoSize = True
        Me.lbdepth.Location = New System.Drawing.Point(20, 114)
        Me.lbdepth.Name = "lbdepth"
        Me.lbdepth.Size = New System.Drawing.Size(36, 13)
        Me.lbdepth.TabIndex = 6
        Me.lbdepth.Text = "Depth"
        '
        'lblwidth
        '
        Me.lblwidth.AutoSize = True
        Me.lblwidth.Location = New System.Drawing.Point(20, 56)
        Me.lblwidth.Name = "lblwidth"
        Me.lblwidth.Size = New System.Drawing.Size(39, 13)
        Me.lblwidth.TabIndex = 0
        Me.lblwidth.Text = "Width*"
        '
        'cmdnext
        '
        Me.cmdnext.Location = New System.Drawing.Point(394, 499)
        Me.cmdnext.Name = "cmdnext"
        Me.cmdnext.Size = New System.Drawing.Size(112, 40)
        Me.cmdnext.TabIndex = 3
        Me.cmdnext.Text = "Next"
        '
        'cmdback
        '
        Me.cmdback.Location = New System.Drawing.Point(266, 499)
        Me.cmdback.Name = "cmdback"
        Me.cmdback.Size = New System.Drawing.Size(112, 40)
        Me.cmdback.TabIndex = 2
        Me.cmdback.Text = "Back"
        '
        'imgshape
        '
        Me.imgshape.Location = New System.Drawing.Point(8, 8)
        Me.imgshape.Name = "imgshape"
        Me.imgshape.Size = New System.Drawing.Size(272, 272)
        Me.imgshape.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgshape.TabIndex = 11
        Me.imgshape.TabStop = False
        '
        'lblnoteonwidth
        '
        Me.lblnoteonwidth.Location = New System.Drawing.Point(13, 291)
        Me.lblnoteonwidth.Name = "lblnoteonwidth"
        Me.lblnoteonwidth.Size = New System.Drawing.Size(234, 42)
        Me.lblnoteonwidth.TabIndex = 1
        Me.lblnoteonwidth.Text = "*Note - The width side is the shorter of the two horizontal dimensions, and is the side used in the 2 dimensional analysis"
        '
        'chksealslabunderwater
        '
        Me.chksealslabunderwater.AutoSize = True
        Me.chksealslabunderwater.Location = New System.Drawing.Point(27, 169)
        Me.chksealslabunderwater.Name = "chksealslabunderwater"
        Me.chksealslabunderwater.Size = New System.Drawing.Size(166, 17)
        Me.chksealslabunderwater.TabIndex = 32
        Me.chksealslabunderwater.Text = "Seal Slab Cured Underwater?"
        Me.chksealslabunderwater.UseVisualStyleBackColor = True
        Me.chksealslabunderwater.Visible = False
        '
        'formrectangularfooting
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(547, 569)
        Me.Controls.Add(Me.lblnoteonwidth)
        Me.Controls.Add(Me.fradimensions)
        Me.Controls.Add(Me.cmdnext)
        Me.Controls.Add(Me.cmdback)
        Me.Controls.Add(Me.imgshape)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formrectangularfooting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rectangular Footing Dimensions"
        Me.fradimensions.ResumeLayout(False)
        Me.fradimensions.PerformLayout()
        CType(Me.nuddepth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudlength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudwidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frasealslab.ResumeLayout(False)
        Me.frasealslab.PerformLayout()
        CType(Me.nudsealdepth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudseallength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudsealwidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgshape, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fradimensions As System.Windows.Forms.GroupBox
    Friend WithEvents chksubmerged As System.Windows.Forms.CheckBox
    Friend WithEvents lblunits2 As System.Windows.Forms.Label
    Friend WithEvents lblunits1 As System.Windows.Forms.Label
    Friend WithEvents txtdepth As System.Windows.Forms.TextBox
    Friend WithEvents txtwidth As System.Windows.Forms.TextBox
    Friend WithEvents lbdepth As System.Windows.Forms.Label
    Friend WithEvents lblwidth As System.Windows.Forms.Label
    Friend WithEvents cmdnext As System.Windows.Forms.Button
    Friend WithEvents cmdback As System.Windows.Forms.Button
    Friend WithEvents imgshape As System.Windows.Forms.PictureBox
    Friend WithEvents lblsides As System.Windows.Forms.Label
    Friend WithEvents chksoil As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtlength As System.Windows.Forms.TextBox
    Friend WithEvents lbllength As System.Windows.Forms.Label
    Friend WithEvents rad2danalysis As System.Windows.Forms.RadioButton
    Friend WithEvents rad3danalysis As System.Windows.Forms.RadioButton
    Friend WithEvents lblnoteonwidth As System.Windows.Forms.Label
    Friend WithEvents lblunit3 As System.Windows.Forms.Label
    Friend WithEvents rad1danalysis As System.Windows.Forms.RadioButton
    Friend WithEvents lblfootingdimensions As System.Windows.Forms.Label
    Friend WithEvents chksealslab As System.Windows.Forms.CheckBox
    Friend WithEvents lblsealdepthunits As System.Windows.Forms.Label
    Friend WithEvents lblseallengthunits As System.Windows.Forms.Label
    Friend WithEvents txtseallength As System.Windows.Forms.TextBox
    Friend WithEvents lblseallength As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblsealwidthunits As System.Windows.Forms.Label
    Friend WithEvents txtsealdepth As System.Windows.Forms.TextBox
    Friend WithEvents txtsealwidth As System.Windows.Forms.TextBox
    Friend WithEvents lblsealdepth As System.Windows.Forms.Label
    Friend WithEvents lblsealwidth As System.Windows.Forms.Label
    Friend WithEvents frasealslab As System.Windows.Forms.GroupBox
    Friend WithEvents nuddepth As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudlength As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudwidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudsealdepth As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudseallength As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudsealwidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents chksealslabunderwater As System.Windows.Forms.CheckBox

End Class
