<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formrectangularcolumn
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
    Friend WithEvents imgshape As System.Windows.Forms.PictureBox
    Friend WithEvents cmdnext As System.Windows.Forms.Button
    Friend WithEvents cmdback As System.Windows.Forms.Button
    Friend WithEvents fradimensions As System.Windows.Forms.GroupBox
    Friend WithEvents lblwidth As System.Windows.Forms.Label
    Friend WithEvents lbdepth As System.Windows.Forms.Label
    Friend WithEvents txtwidth As System.Windows.Forms.TextBox
    Friend WithEvents txtdepth As System.Windows.Forms.TextBox
    Friend WithEvents lblunits1 As System.Windows.Forms.Label
    Friend WithEvents lblunits2 As System.Windows.Forms.Label
    Friend WithEvents chksubmerged As System.Windows.Forms.CheckBox
    Friend WithEvents lblnote As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(formrectangularcolumn))
        Me.imgshape = New System.Windows.Forms.PictureBox()
        Me.cmdnext = New System.Windows.Forms.Button()
        Me.cmdback = New System.Windows.Forms.Button()
        Me.fradimensions = New System.Windows.Forms.GroupBox()
        Me.lblnote = New System.Windows.Forms.Label()
        Me.chksubmerged = New System.Windows.Forms.CheckBox()
        Me.lblunits2 = New System.Windows.Forms.Label()
        Me.lblunits1 = New System.Windows.Forms.Label()
        Me.txtdepth = New System.Windows.Forms.TextBox()
        Me.txtwidth = New System.Windows.Forms.TextBox()
        Me.lbdepth = New System.Windows.Forms.Label()
        Me.lblwidth = New System.Windows.Forms.Label()
        Me.fradimensions.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgshape
        '
        Me.imgshape.Location = New System.Drawing.Point(29, 18)
        Me.imgshape.Name = "imgshape"
        Me.imgshape.Size = New System.Drawing.Size(326, 314)
        Me.imgshape.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgshape.TabIndex = 0
        Me.imgshape.TabStop = False
        '
        'cmdnext
        '
        Me.cmdnext.Location = New System.Drawing.Point(490, 369)
        Me.cmdnext.Name = "cmdnext"
        Me.cmdnext.Size = New System.Drawing.Size(134, 46)
        Me.cmdnext.TabIndex = 2
        Me.cmdnext.Text = "Next"
        '
        'cmdback
        '
        Me.cmdback.Location = New System.Drawing.Point(336, 369)
        Me.cmdback.Name = "cmdback"
        Me.cmdback.Size = New System.Drawing.Size(134, 46)
        Me.cmdback.TabIndex = 1
        Me.cmdback.Text = "Back"
        '
        'fradimensions
        '
        Me.fradimensions.Controls.Add(Me.lblnote)
        Me.fradimensions.Controls.Add(Me.chksubmerged)
        Me.fradimensions.Controls.Add(Me.lblunits2)
        Me.fradimensions.Controls.Add(Me.lblunits1)
        Me.fradimensions.Controls.Add(Me.txtdepth)
        Me.fradimensions.Controls.Add(Me.txtwidth)
        Me.fradimensions.Controls.Add(Me.lbdepth)
        Me.fradimensions.Controls.Add(Me.lblwidth)
        Me.fradimensions.Location = New System.Drawing.Point(384, 28)
        Me.fradimensions.Name = "fradimensions"
        Me.fradimensions.Size = New System.Drawing.Size(240, 230)
        Me.fradimensions.TabIndex = 0
        Me.fradimensions.TabStop = False
        Me.fradimensions.Text = "Dimensions"
        '
        'lblnote
        '
        Me.lblnote.Location = New System.Drawing.Point(29, 166)
        Me.lblnote.Name = "lblnote"
        Me.lblnote.Size = New System.Drawing.Size(192, 46)
        Me.lblnote.TabIndex = 7
        Me.lblnote.Text = "Note: The minimum dimension allowed is 3 ft (.9144 meters)"
        Me.lblnote.Visible = False
        '
        'chksubmerged
        '
        Me.chksubmerged.Location = New System.Drawing.Point(58, 129)
        Me.chksubmerged.Name = "chksubmerged"
        Me.chksubmerged.Size = New System.Drawing.Size(124, 28)
        Me.chksubmerged.TabIndex = 6
        Me.chksubmerged.Text = "Submerged"
        '
        'lblunits2
        '
        Me.lblunits2.AutoSize = True
        Me.lblunits2.Location = New System.Drawing.Point(192, 74)
        Me.lblunits2.Name = "lblunits2"
        Me.lblunits2.Size = New System.Drawing.Size(0, 18)
        Me.lblunits2.TabIndex = 5
        '
        'lblunits1
        '
        Me.lblunits1.AutoSize = True
        Me.lblunits1.Location = New System.Drawing.Point(192, 37)
        Me.lblunits1.Name = "lblunits1"
        Me.lblunits1.Size = New System.Drawing.Size(0, 18)
        Me.lblunits1.TabIndex = 2
        '
        'txtdepth
        '
        Me.txtdepth.Location = New System.Drawing.Point(115, 74)
        Me.txtdepth.Name = "txtdepth"
        Me.txtdepth.Size = New System.Drawing.Size(67, 22)
        Me.txtdepth.TabIndex = 4
        Me.txtdepth.Text = ""
        '
        'txtwidth
        '
        Me.txtwidth.Location = New System.Drawing.Point(115, 37)
        Me.txtwidth.Name = "txtwidth"
        Me.txtwidth.Size = New System.Drawing.Size(67, 22)
        Me.txtwidth.TabIndex = 1
        Me.txtwidth.Text = ""
        '
        'lbdepth
        '
        Me.lbdepth.AutoSize = True
        Me.lbdepth.Location = New System.Drawing.Point(19, 74)
        Me.lbdepth.Name = "lbdepth"
        Me.lbdepth.Size = New System.Drawing.Size(41, 18)
        Me.lbdepth.TabIndex = 3
        Me.lbdepth.Text = "Depth"
        '
        'lblwidth
        '
        Me.lblwidth.AutoSize = True
        Me.lblwidth.Location = New System.Drawing.Point(19, 37)
        Me.lblwidth.Name = "lblwidth"
        Me.lblwidth.Size = New System.Drawing.Size(39, 18)
        Me.lblwidth.TabIndex = 0
        Me.lblwidth.Text = "Width"
        '
        'formrectangularcolumn
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(652, 514)
        Me.Controls.Add(Me.fradimensions)
        Me.Controls.Add(Me.cmdnext)
        Me.Controls.Add(Me.cmdback)
        Me.Controls.Add(Me.imgshape)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formrectangularcolumn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rectangular Column Size"
        Me.fradimensions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
