<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formmembertype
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

    Friend WithEvents radmassconcrete As System.Windows.Forms.RadioButton
    Friend WithEvents framembertype As System.Windows.Forms.GroupBox
    Friend WithEvents radbridgedeck As System.Windows.Forms.RadioButton
    Friend WithEvents radprecastconcretebeam As System.Windows.Forms.RadioButton
    Friend WithEvents radpavement As System.Windows.Forms.RadioButton
    Friend WithEvents cmdok As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formmembertype))
        Me.radmassconcrete = New System.Windows.Forms.RadioButton()
        Me.framembertype = New System.Windows.Forms.GroupBox()
        Me.radpavement = New System.Windows.Forms.RadioButton()
        Me.radprecastconcretebeam = New System.Windows.Forms.RadioButton()
        Me.radbridgedeck = New System.Windows.Forms.RadioButton()
        Me.cmdok = New System.Windows.Forms.Button()
        Me.framembertype.SuspendLayout()
        Me.SuspendLayout()
        '
        'radmassconcrete
        '
        Me.radmassconcrete.Location = New System.Drawing.Point(7, 28)
        Me.radmassconcrete.Name = "radmassconcrete"
        Me.radmassconcrete.Size = New System.Drawing.Size(120, 21)
        Me.radmassconcrete.TabIndex = 0
        Me.radmassconcrete.Text = "Mass Concrete"
        '
        'framembertype
        '
        Me.framembertype.Controls.Add(Me.radpavement)
        Me.framembertype.Controls.Add(Me.radprecastconcretebeam)
        Me.framembertype.Controls.Add(Me.radbridgedeck)
        Me.framembertype.Controls.Add(Me.radmassconcrete)
        Me.framembertype.Location = New System.Drawing.Point(7, 7)
        Me.framembertype.Name = "framembertype"
        Me.framembertype.Size = New System.Drawing.Size(144, 122)
        Me.framembertype.TabIndex = 1
        Me.framembertype.TabStop = False
        Me.framembertype.Text = "Concrete Type"
        '
        'radpavement
        '
        Me.radpavement.Location = New System.Drawing.Point(7, 90)
        Me.radpavement.Name = "radpavement"
        Me.radpavement.Size = New System.Drawing.Size(86, 21)
        Me.radpavement.TabIndex = 3
        Me.radpavement.Text = "Pavement"
        '
        'radprecastconcretebeam
        '
        Me.radprecastconcretebeam.Location = New System.Drawing.Point(7, 69)
        Me.radprecastconcretebeam.Name = "radprecastconcretebeam"
        Me.radprecastconcretebeam.Size = New System.Drawing.Size(120, 21)
        Me.radprecastconcretebeam.TabIndex = 2
        Me.radprecastconcretebeam.Text = "Precast Concrete Beam "
        '
        'radbridgedeck
        '
        Me.radbridgedeck.Location = New System.Drawing.Point(7, 49)
        Me.radbridgedeck.Name = "radbridgedeck"
        Me.radbridgedeck.Size = New System.Drawing.Size(120, 20)
        Me.radbridgedeck.TabIndex = 1
        Me.radbridgedeck.Text = "Bridge Deck"
        '
        'cmdok
        '
        Me.cmdok.Location = New System.Drawing.Point(181, 48)
        Me.cmdok.Name = "cmdok"
        Me.cmdok.Size = New System.Drawing.Size(87, 49)
        Me.cmdok.TabIndex = 2
        Me.cmdok.Text = "OK"
        '
        'formmembertype
        '
        Me.AcceptButton = Me.cmdok
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(286, 145)
        Me.Controls.Add(Me.cmdok)
        Me.Controls.Add(Me.framembertype)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formmembertype"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MemberType"
        Me.framembertype.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
