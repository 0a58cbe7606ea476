Partial Class formrectangularbentcap
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(formrectangularbentcap))
        Me.fradimensions = New System.Windows.Forms.GroupBox()
        Me.chkdolphin = New System.Windows.Forms.CheckBox()
        Me.lblunits2 = New System.Windows.Forms.Label()
        Me.lblunits1 = New System.Windows.Forms.Label()
        Me.txtdepth = New System.Windows.Forms.TextBox()
        Me.txtwidth = New System.Windows.Forms.TextBox()
        Me.lbdepth = New System.Windows.Forms.Label()
        Me.lblwidth = New System.Windows.Forms.Label()
        Me.cmdnext = New System.Windows.Forms.Button()
        Me.cmdback = New System.Windows.Forms.Button()
        Me.imgshape = New System.Windows.Forms.PictureBox()
        Me.fradimensions.SuspendLayout()
        Me.SuspendLayout()
        '
        'fradimensions
        '
        Me.fradimensions.Controls.Add(Me.chkdolphin)
        Me.fradimensions.Controls.Add(Me.lblunits2)
        Me.fradimensions.Controls.Add(Me.lblunits1)
        Me.fradimensions.Controls.Add(Me.txtdepth)
        Me.fradimensions.Controls.Add(Me.txtwidth)
        Me.fradimensions.Controls.Add(Me.lbdepth)
        Me.fradimensions.Controls.Add(Me.lblwidth)
        Me.fradimensions.Location = New System.Drawing.Point(408, 63)
        Me.fradimensions.Name = "fradimensions"
        Me.fradimensions.Size = New System.Drawing.Size(280, 185)
        Me.fradimensions.TabIndex = 0
        Me.fradimensions.TabStop = False
        Me.fradimensions.Text = "Dimensions"
        '
        'chkdolphin
        '
        Me.chkdolphin.Location = New System.Drawing.Point(16, 120)
        Me.chkdolphin.Name = "chkdolphin"
        Me.chkdolphin.Size = New System.Drawing.Size(256, 56)
        Me.chkdolphin.TabIndex = 6
        Me.chkdolphin.Text = "Bent cap is directly above water, and the bottom formwork is in the splash zone (E" &
    "xample: dolphin)"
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
        'cmdnext
        '
        Me.cmdnext.Location = New System.Drawing.Point(542, 405)
        Me.cmdnext.Name = "cmdnext"
        Me.cmdnext.Size = New System.Drawing.Size(135, 46)
        Me.cmdnext.TabIndex = 2
        Me.cmdnext.Text = "Next"
        '
        'cmdback
        '
        Me.cmdback.Location = New System.Drawing.Point(389, 405)
        Me.cmdback.Name = "cmdback"
        Me.cmdback.Size = New System.Drawing.Size(134, 46)
        Me.cmdback.TabIndex = 1
        Me.cmdback.Text = "Back"
        '
        'imgshape
        '
        Me.imgshape.Location = New System.Drawing.Point(43, 54)
        Me.imgshape.Name = "imgshape"
        Me.imgshape.Size = New System.Drawing.Size(346, 296)
        Me.imgshape.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgshape.TabIndex = 22
        Me.imgshape.TabStop = False
        '
        'formrectangularbentcap
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(700, 468)
        Me.Controls.Add(Me.fradimensions)
        Me.Controls.Add(Me.cmdnext)
        Me.Controls.Add(Me.cmdback)
        Me.Controls.Add(Me.imgshape)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formrectangularbentcap"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rectangular Bent Cap Dimensions"
        Me.fradimensions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents fradimensions As System.Windows.Forms.GroupBox
    Friend WithEvents lblunits2 As System.Windows.Forms.Label
    Friend WithEvents lblunits1 As System.Windows.Forms.Label
    Friend WithEvents txtdepth As System.Windows.Forms.TextBox
    Friend WithEvents txtwidth As System.Windows.Forms.TextBox
    Friend WithEvents lbdepth As System.Windows.Forms.Label
    Friend WithEvents lblwidth As System.Windows.Forms.Label
    Friend WithEvents cmdnext As System.Windows.Forms.Button
    Friend WithEvents cmdback As System.Windows.Forms.Button
    Friend WithEvents imgshape As System.Windows.Forms.PictureBox
    Friend WithEvents chkdolphin As System.Windows.Forms.CheckBox
End Class
