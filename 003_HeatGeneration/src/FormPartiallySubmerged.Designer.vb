Partial Class formpartiallysubmerged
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
    Friend WithEvents fradimensions As System.Windows.Forms.GroupBox
    Friend WithEvents chksoil As System.Windows.Forms.CheckBox
    Friend WithEvents lblsides As System.Windows.Forms.Label
    Friend WithEvents lblunits1 As System.Windows.Forms.Label
    Friend WithEvents txtdepth As System.Windows.Forms.TextBox
    Friend WithEvents txtwidth As System.Windows.Forms.TextBox
    Friend WithEvents lbdepth As System.Windows.Forms.Label
    Friend WithEvents lblwidth As System.Windows.Forms.Label
    Friend WithEvents cmdnext As System.Windows.Forms.Button
    Friend WithEvents cmdback As System.Windows.Forms.Button
    Friend WithEvents txtwaterdepth As System.Windows.Forms.TextBox
    Friend WithEvents lblwaterdepth As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtlength As System.Windows.Forms.TextBox
    Friend WithEvents lbllength As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rad3danalysis As System.Windows.Forms.RadioButton
    Friend WithEvents rad2danalysis As System.Windows.Forms.RadioButton
    Friend WithEvents lblunits2 As System.Windows.Forms.Label
    Friend WithEvents lblunits3 As System.Windows.Forms.Label
    Friend WithEvents lblunits4 As System.Windows.Forms.Label
    Friend WithEvents lblnoteonwidth As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(formpartiallysubmerged))
        Me.imgshape = New System.Windows.Forms.PictureBox()
        Me.fradimensions = New System.Windows.Forms.GroupBox()
        Me.lblunits4 = New System.Windows.Forms.Label()
        Me.lblunits3 = New System.Windows.Forms.Label()
        Me.lblunits2 = New System.Windows.Forms.Label()
        Me.rad3danalysis = New System.Windows.Forms.RadioButton()
        Me.rad2danalysis = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtlength = New System.Windows.Forms.TextBox()
        Me.lbllength = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtwaterdepth = New System.Windows.Forms.TextBox()
        Me.lblwaterdepth = New System.Windows.Forms.Label()
        Me.chksoil = New System.Windows.Forms.CheckBox()
        Me.lblsides = New System.Windows.Forms.Label()
        Me.lblunits1 = New System.Windows.Forms.Label()
        Me.txtdepth = New System.Windows.Forms.TextBox()
        Me.txtwidth = New System.Windows.Forms.TextBox()
        Me.lbdepth = New System.Windows.Forms.Label()
        Me.lblwidth = New System.Windows.Forms.Label()
        Me.cmdnext = New System.Windows.Forms.Button()
        Me.cmdback = New System.Windows.Forms.Button()
        Me.lblnoteonwidth = New System.Windows.Forms.Label()
        Me.fradimensions.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgshape
        '
        Me.imgshape.Location = New System.Drawing.Point(29, 28)
        Me.imgshape.Name = "imgshape"
        Me.imgshape.Size = New System.Drawing.Size(345, 295)
        Me.imgshape.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgshape.TabIndex = 0
        Me.imgshape.TabStop = False
        '
        'fradimensions
        '
        Me.fradimensions.Controls.Add(Me.lblunits4)
        Me.fradimensions.Controls.Add(Me.lblunits3)
        Me.fradimensions.Controls.Add(Me.lblunits2)
        Me.fradimensions.Controls.Add(Me.rad3danalysis)
        Me.fradimensions.Controls.Add(Me.rad2danalysis)
        Me.fradimensions.Controls.Add(Me.Label1)
        Me.fradimensions.Controls.Add(Me.txtlength)
        Me.fradimensions.Controls.Add(Me.lbllength)
        Me.fradimensions.Controls.Add(Me.Label2)
        Me.fradimensions.Controls.Add(Me.txtwaterdepth)
        Me.fradimensions.Controls.Add(Me.lblwaterdepth)
        Me.fradimensions.Controls.Add(Me.chksoil)
        Me.fradimensions.Controls.Add(Me.lblsides)
        Me.fradimensions.Controls.Add(Me.lblunits1)
        Me.fradimensions.Controls.Add(Me.txtdepth)
        Me.fradimensions.Controls.Add(Me.txtwidth)
        Me.fradimensions.Controls.Add(Me.lbdepth)
        Me.fradimensions.Controls.Add(Me.lblwidth)
        Me.fradimensions.Location = New System.Drawing.Point(422, 37)
        Me.fradimensions.Name = "fradimensions"
        Me.fradimensions.Size = New System.Drawing.Size(240, 291)
        Me.fradimensions.TabIndex = 0
        Me.fradimensions.TabStop = False
        Me.fradimensions.Text = "Dimensions"
        '
        'lblunits4
        '
        Me.lblunits4.AutoSize = True
        Me.lblunits4.Location = New System.Drawing.Point(192, 104)
        Me.lblunits4.Name = "lblunits4"
        Me.lblunits4.Size = New System.Drawing.Size(0, 18)
        Me.lblunits4.TabIndex = 8
        '
        'lblunits3
        '
        Me.lblunits3.AutoSize = True
        Me.lblunits3.Location = New System.Drawing.Point(192, 80)
        Me.lblunits3.Name = "lblunits3"
        Me.lblunits3.Size = New System.Drawing.Size(0, 18)
        Me.lblunits3.TabIndex = 5
        '
        'lblunits2
        '
        Me.lblunits2.AutoSize = True
        Me.lblunits2.Location = New System.Drawing.Point(192, 136)
        Me.lblunits2.Name = "lblunits2"
        Me.lblunits2.Size = New System.Drawing.Size(0, 18)
        Me.lblunits2.TabIndex = 11
        '
        'rad3danalysis
        '
        Me.rad3danalysis.Location = New System.Drawing.Point(40, 248)
        Me.rad3danalysis.Name = "rad3danalysis"
        Me.rad3danalysis.Size = New System.Drawing.Size(168, 24)
        Me.rad3danalysis.TabIndex = 15
        Me.rad3danalysis.Text = "3-dimensional analysis"
        '
        'rad2danalysis
        '
        Me.rad2danalysis.Location = New System.Drawing.Point(40, 224)
        Me.rad2danalysis.Name = "rad2danalysis"
        Me.rad2danalysis.Size = New System.Drawing.Size(168, 24)
        Me.rad2danalysis.TabIndex = 14
        Me.rad2danalysis.Text = "2-dimensional analysis"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(192, 104)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 18)
        Me.Label1.TabIndex = 15
        '
        'txtlength
        '
        Me.txtlength.Location = New System.Drawing.Point(120, 104)
        Me.txtlength.Name = "txtlength"
        Me.txtlength.Size = New System.Drawing.Size(67, 22)
        Me.txtlength.TabIndex = 7
        Me.txtlength.Text = ""
        '
        'lbllength
        '
        Me.lbllength.AutoSize = True
        Me.lbllength.Location = New System.Drawing.Point(24, 104)
        Me.lbllength.Name = "lbllength"
        Me.lbllength.Size = New System.Drawing.Size(46, 18)
        Me.lbllength.TabIndex = 6
        Me.lbllength.Text = "Length"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(192, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 18)
        Me.Label2.TabIndex = 12
        '
        'txtwaterdepth
        '
        Me.txtwaterdepth.Location = New System.Drawing.Point(120, 136)
        Me.txtwaterdepth.Name = "txtwaterdepth"
        Me.txtwaterdepth.Size = New System.Drawing.Size(67, 22)
        Me.txtwaterdepth.TabIndex = 10
        Me.txtwaterdepth.Text = ""
        '
        'lblwaterdepth
        '
        Me.lblwaterdepth.AutoSize = True
        Me.lblwaterdepth.Location = New System.Drawing.Point(24, 136)
        Me.lblwaterdepth.Name = "lblwaterdepth"
        Me.lblwaterdepth.Size = New System.Drawing.Size(80, 18)
        Me.lblwaterdepth.TabIndex = 9
        Me.lblwaterdepth.Text = "Water Depth"
        '
        'chksoil
        '
        Me.chksoil.Location = New System.Drawing.Point(58, 194)
        Me.chksoil.Name = "chksoil"
        Me.chksoil.Size = New System.Drawing.Size(124, 28)
        Me.chksoil.TabIndex = 13
        Me.chksoil.Text = "Soil"
        '
        'lblsides
        '
        Me.lblsides.AutoSize = True
        Me.lblsides.Location = New System.Drawing.Point(48, 166)
        Me.lblsides.Name = "lblsides"
        Me.lblsides.Size = New System.Drawing.Size(128, 18)
        Me.lblsides.TabIndex = 12
        Me.lblsides.Text = "What's on the sides?"
        '
        'lblunits1
        '
        Me.lblunits1.AutoSize = True
        Me.lblunits1.Location = New System.Drawing.Point(192, 40)
        Me.lblunits1.Name = "lblunits1"
        Me.lblunits1.Size = New System.Drawing.Size(0, 18)
        Me.lblunits1.TabIndex = 2
        '
        'txtdepth
        '
        Me.txtdepth.Location = New System.Drawing.Point(120, 74)
        Me.txtdepth.Name = "txtdepth"
        Me.txtdepth.Size = New System.Drawing.Size(67, 22)
        Me.txtdepth.TabIndex = 4
        Me.txtdepth.Text = ""
        '
        'txtwidth
        '
        Me.txtwidth.Location = New System.Drawing.Point(120, 37)
        Me.txtwidth.Name = "txtwidth"
        Me.txtwidth.Size = New System.Drawing.Size(67, 22)
        Me.txtwidth.TabIndex = 1
        Me.txtwidth.Text = ""
        '
        'lbdepth
        '
        Me.lbdepth.AutoSize = True
        Me.lbdepth.Location = New System.Drawing.Point(24, 74)
        Me.lbdepth.Name = "lbdepth"
        Me.lbdepth.Size = New System.Drawing.Size(41, 18)
        Me.lbdepth.TabIndex = 3
        Me.lbdepth.Text = "Depth"
        '
        'lblwidth
        '
        Me.lblwidth.AutoSize = True
        Me.lblwidth.Location = New System.Drawing.Point(24, 37)
        Me.lblwidth.Name = "lblwidth"
        Me.lblwidth.Size = New System.Drawing.Size(39, 18)
        Me.lblwidth.TabIndex = 0
        Me.lblwidth.Text = "Width"
        '
        'cmdnext
        '
        Me.cmdnext.Location = New System.Drawing.Point(528, 378)
        Me.cmdnext.Name = "cmdnext"
        Me.cmdnext.Size = New System.Drawing.Size(134, 47)
        Me.cmdnext.TabIndex = 3
        Me.cmdnext.Text = "Next"
        '
        'cmdback
        '
        Me.cmdback.Location = New System.Drawing.Point(374, 378)
        Me.cmdback.Name = "cmdback"
        Me.cmdback.Size = New System.Drawing.Size(135, 47)
        Me.cmdback.TabIndex = 2
        Me.cmdback.Text = "Back"
        '
        'lblnoteonwidth
        '
        Me.lblnoteonwidth.Location = New System.Drawing.Point(24, 352)
        Me.lblnoteonwidth.Name = "lblnoteonwidth"
        Me.lblnoteonwidth.Size = New System.Drawing.Size(280, 48)
        Me.lblnoteonwidth.TabIndex = 1
        Me.lblnoteonwidth.Text = "*Note - The width side is the shorter of the two horizontal dimensions, and is th" & _
        "e side used in the 2 dimensional analysis"
        '
        'formpartiallysubmerged
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(700, 477)
        Me.Controls.Add(Me.lblnoteonwidth)
        Me.Controls.Add(Me.fradimensions)
        Me.Controls.Add(Me.cmdnext)
        Me.Controls.Add(Me.cmdback)
        Me.Controls.Add(Me.imgshape)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formpartiallysubmerged"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Partially Submerged Rectangular Footing"
        Me.fradimensions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
