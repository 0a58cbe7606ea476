<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formcircularcolumn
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

    Friend WithEvents fradimensions As System.Windows.Forms.GroupBox
    Friend WithEvents chksubmerged As System.Windows.Forms.CheckBox
    Friend WithEvents lblunits1 As System.Windows.Forms.Label
    Friend WithEvents txtdiameter As System.Windows.Forms.TextBox
    Friend WithEvents lbldiameter As System.Windows.Forms.Label
    Friend WithEvents cmdnext As System.Windows.Forms.Button
    Friend WithEvents cmdback As System.Windows.Forms.Button
    Friend WithEvents imgshape As System.Windows.Forms.PictureBox
    Friend WithEvents lblsubmerged As System.Windows.Forms.Label
    Friend WithEvents chksoil As System.Windows.Forms.CheckBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(formcircularcolumn))
        Me.fradimensions = New System.Windows.Forms.GroupBox
        Me.lblsubmerged = New System.Windows.Forms.Label
        Me.chksubmerged = New System.Windows.Forms.CheckBox
        Me.lblunits1 = New System.Windows.Forms.Label
        Me.txtdiameter = New System.Windows.Forms.TextBox
        Me.lbldiameter = New System.Windows.Forms.Label
        Me.cmdnext = New System.Windows.Forms.Button
        Me.cmdback = New System.Windows.Forms.Button
        Me.imgshape = New System.Windows.Forms.PictureBox
        Me.chksoil = New System.Windows.Forms.CheckBox
        Me.fradimensions.SuspendLayout()
        Me.SuspendLayout()
        '
        'fradimensions
        '
        Me.fradimensions.Controls.Add(Me.chksoil)
        Me.fradimensions.Controls.Add(Me.lblsubmerged)
        Me.fradimensions.Controls.Add(Me.chksubmerged)
        Me.fradimensions.Controls.Add(Me.lblunits1)
        Me.fradimensions.Controls.Add(Me.txtdiameter)
        Me.fradimensions.Controls.Add(Me.lbldiameter)
        Me.fradimensions.Location = New System.Drawing.Point(374, 28)
        Me.fradimensions.Name = "fradimensions"
        Me.fradimensions.Size = New System.Drawing.Size(258, 203)
        Me.fradimensions.TabIndex = 0
        Me.fradimensions.TabStop = False
        Me.fradimensions.Text = "Dimensions"
        '
        'lblsubmerged
        '
        Me.lblsubmerged.Location = New System.Drawing.Point(58, 102)
        Me.lblsubmerged.Name = "lblsubmerged"
        Me.lblsubmerged.Size = New System.Drawing.Size(144, 18)
        Me.lblsubmerged.TabIndex = 3
        Me.lblsubmerged.Text = "Is the column :"
        '
        'chksubmerged
        '
        Me.chksubmerged.Location = New System.Drawing.Point(16, 136)
        Me.chksubmerged.Name = "chksubmerged"
        Me.chksubmerged.Size = New System.Drawing.Size(124, 28)
        Me.chksubmerged.TabIndex = 4
        Me.chksubmerged.Text = "Submerged"
        '
        'lblunits1
        '
        Me.lblunits1.AutoSize = True
        Me.lblunits1.Location = New System.Drawing.Point(192, 37)
        Me.lblunits1.Name = "lblunits1"
        Me.lblunits1.Size = New System.Drawing.Size(0, 18)
        Me.lblunits1.TabIndex = 2
        '
        'txtdiameter
        '
        Me.txtdiameter.Location = New System.Drawing.Point(115, 37)
        Me.txtdiameter.Name = "txtdiameter"
        Me.txtdiameter.Size = New System.Drawing.Size(67, 22)
        Me.txtdiameter.TabIndex = 1
        Me.txtdiameter.Text = ""
        '
        'lbldiameter
        '
        Me.lbldiameter.AutoSize = True
        Me.lbldiameter.Location = New System.Drawing.Point(19, 37)
        Me.lbldiameter.Name = "lbldiameter"
        Me.lbldiameter.Size = New System.Drawing.Size(59, 18)
        Me.lbldiameter.TabIndex = 0
        Me.lbldiameter.Text = "Diameter"
        '
        'cmdnext
        '
        Me.cmdnext.Location = New System.Drawing.Point(480, 369)
        Me.cmdnext.Name = "cmdnext"
        Me.cmdnext.Size = New System.Drawing.Size(134, 46)
        Me.cmdnext.TabIndex = 2
        Me.cmdnext.Text = "Next"
        '
        'cmdback
        '
        Me.cmdback.Location = New System.Drawing.Point(326, 369)
        Me.cmdback.Name = "cmdback"
        Me.cmdback.Size = New System.Drawing.Size(135, 46)
        Me.cmdback.TabIndex = 1
        Me.cmdback.Text = "Back"
        '
        'imgshape
        '
        Me.imgshape.Location = New System.Drawing.Point(19, 18)
        Me.imgshape.Name = "imgshape"
        Me.imgshape.Size = New System.Drawing.Size(327, 314)
        Me.imgshape.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgshape.TabIndex = 11
        Me.imgshape.TabStop = False
        '
        'chksoil
        '
        Me.chksoil.Location = New System.Drawing.Point(16, 160)
        Me.chksoil.Name = "chksoil"
        Me.chksoil.Size = New System.Drawing.Size(224, 28)
        Me.chksoil.TabIndex = 5
        Me.chksoil.Text = "Surrounded by soil (Drilled Shaft) "
        '
        'formcircularcolumn
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(643, 440)
        Me.Controls.Add(Me.fradimensions)
        Me.Controls.Add(Me.cmdnext)
        Me.Controls.Add(Me.cmdback)
        Me.Controls.Add(Me.imgshape)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formcircularcolumn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Circular Column Dimensions"
        Me.fradimensions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
