Partial Class formEULA
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
    Friend WithEvents cmdok As System.Windows.Forms.Button
    Friend WithEvents rtxtEULA As System.Windows.Forms.RichTextBox

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formEULA))
        Me.rtxtEULA = New System.Windows.Forms.RichTextBox()
        Me.cmdok = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'rtxtEULA
        '
        Me.rtxtEULA.Location = New System.Drawing.Point(7, 7)
        Me.rtxtEULA.Name = "rtxtEULA"
        Me.rtxtEULA.Size = New System.Drawing.Size(333, 208)
        Me.rtxtEULA.TabIndex = 0
        Me.rtxtEULA.Text = ""
        '
        'cmdok
        '
        Me.cmdok.Location = New System.Drawing.Point(267, 229)
        Me.cmdok.Name = "cmdok"
        Me.cmdok.Size = New System.Drawing.Size(60, 34)
        Me.cmdok.TabIndex = 1
        Me.cmdok.Text = "OK"
        '
        'formEULA
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(356, 316)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdok)
        Me.Controls.Add(Me.rtxtEULA)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formEULA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ConcreteWorks End-User License Agreement"
        Me.ResumeLayout(False)

    End Sub

End Class
