<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formpavementdimensions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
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
        Me.fraconcretedimensions = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbosubgrade = New System.Windows.Forms.ComboBox()
        Me.cmdredrawpavement = New System.Windows.Forms.Button()
        Me.chksecondsubbase = New System.Windows.Forms.CheckBox()
        Me.cbosubbase2type = New System.Windows.Forms.ComboBox()
        Me.lblsubbase2type = New System.Windows.Forms.Label()
        Me.lblsubbase2thicknessunits = New System.Windows.Forms.Label()
        Me.nudsubbase2thickness = New System.Windows.Forms.NumericUpDown()
        Me.lblsubbase2thickness = New System.Windows.Forms.Label()
        Me.cbosubbase1type = New System.Windows.Forms.ComboBox()
        Me.lblsubbase1type = New System.Windows.Forms.Label()
        Me.lblsubbase1thicknessunits = New System.Windows.Forms.Label()
        Me.nudsubbase1thickness = New System.Windows.Forms.NumericUpDown()
        Me.lblsubbase1thickness = New System.Windows.Forms.Label()
        Me.lblpavementthicknessunits = New System.Windows.Forms.Label()
        Me.nudpavementthickness = New System.Windows.Forms.NumericUpDown()
        Me.lblpavementthickness = New System.Windows.Forms.Label()
        Me.frapavementsystemdrawing = New System.Windows.Forms.GroupBox()
        Me.cmdback = New System.Windows.Forms.Button()
        Me.cmdnext = New System.Windows.Forms.Button()
        Me.fraconcretedimensions.SuspendLayout()
        CType(Me.nudsubbase2thickness, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudsubbase1thickness, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudpavementthickness, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraconcretedimensions
        '
        Me.fraconcretedimensions.Controls.Add(Me.Label1)
        Me.fraconcretedimensions.Controls.Add(Me.cbosubgrade)
        Me.fraconcretedimensions.Controls.Add(Me.cmdredrawpavement)
        Me.fraconcretedimensions.Controls.Add(Me.chksecondsubbase)
        Me.fraconcretedimensions.Controls.Add(Me.cbosubbase2type)
        Me.fraconcretedimensions.Controls.Add(Me.lblsubbase2type)
        Me.fraconcretedimensions.Controls.Add(Me.lblsubbase2thicknessunits)
        Me.fraconcretedimensions.Controls.Add(Me.nudsubbase2thickness)
        Me.fraconcretedimensions.Controls.Add(Me.lblsubbase2thickness)
        Me.fraconcretedimensions.Controls.Add(Me.cbosubbase1type)
        Me.fraconcretedimensions.Controls.Add(Me.lblsubbase1type)
        Me.fraconcretedimensions.Controls.Add(Me.lblsubbase1thicknessunits)
        Me.fraconcretedimensions.Controls.Add(Me.nudsubbase1thickness)
        Me.fraconcretedimensions.Controls.Add(Me.lblsubbase1thickness)
        Me.fraconcretedimensions.Controls.Add(Me.lblpavementthicknessunits)
        Me.fraconcretedimensions.Controls.Add(Me.nudpavementthickness)
        Me.fraconcretedimensions.Controls.Add(Me.lblpavementthickness)
        Me.fraconcretedimensions.Location = New System.Drawing.Point(9, 10)
        Me.fraconcretedimensions.Margin = New System.Windows.Forms.Padding(2)
        Me.fraconcretedimensions.Name = "fraconcretedimensions"
        Me.fraconcretedimensions.Padding = New System.Windows.Forms.Padding(2)
        Me.fraconcretedimensions.Size = New System.Drawing.Size(351, 343)
        Me.fraconcretedimensions.TabIndex = 0
        Me.fraconcretedimensions.TabStop = False
        Me.fraconcretedimensions.Text = "Concrete Dimensions"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 207)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Subgrade Type"
        '
        'cbosubgrade
        '
        Me.cbosubgrade.Location = New System.Drawing.Point(110, 202)
        Me.cbosubgrade.Margin = New System.Windows.Forms.Padding(2)
        Me.cbosubgrade.Name = "cbosubgrade"
        Me.cbosubgrade.Size = New System.Drawing.Size(231, 21)
        Me.cbosubgrade.TabIndex = 18
        '
        'cmdredrawpavement
        '
        Me.cmdredrawpavement.Location = New System.Drawing.Point(57, 306)
        Me.cmdredrawpavement.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdredrawpavement.Name = "cmdredrawpavement"
        Me.cmdredrawpavement.Size = New System.Drawing.Size(160, 24)
        Me.cmdredrawpavement.TabIndex = 17
        Me.cmdredrawpavement.Text = "Re-Draw Pavement System"
        Me.cmdredrawpavement.UseVisualStyleBackColor = True
        '
        'chksecondsubbase
        '
        Me.chksecondsubbase.AutoSize = True
        Me.chksecondsubbase.Location = New System.Drawing.Point(15, 106)
        Me.chksecondsubbase.Margin = New System.Windows.Forms.Padding(2)
        Me.chksecondsubbase.Name = "chksecondsubbase"
        Me.chksecondsubbase.Size = New System.Drawing.Size(214, 17)
        Me.chksecondsubbase.TabIndex = 16
        Me.chksecondsubbase.Text = "Check here to model a second subbase"
        Me.chksecondsubbase.UseVisualStyleBackColor = True
        '
        'cbosubbase2type
        '
        Me.cbosubbase2type.FormattingEnabled = True
        Me.cbosubbase2type.Items.AddRange(New Object() {"Asphalt Concrete", "Cement Stabilized", "Asphalt Stabilized", "Granular", "Existing Concrete (Unbonded Overlay)"})
        Me.cbosubbase2type.Location = New System.Drawing.Point(110, 133)
        Me.cbosubbase2type.Margin = New System.Windows.Forms.Padding(2)
        Me.cbosubbase2type.Name = "cbosubbase2type"
        Me.cbosubbase2type.Size = New System.Drawing.Size(231, 21)
        Me.cbosubbase2type.TabIndex = 15
        Me.cbosubbase2type.Visible = False
        '
        'lblsubbase2type
        '
        Me.lblsubbase2type.AutoSize = True
        Me.lblsubbase2type.Location = New System.Drawing.Point(13, 133)
        Me.lblsubbase2type.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblsubbase2type.Name = "lblsubbase2type"
        Me.lblsubbase2type.Size = New System.Drawing.Size(85, 13)
        Me.lblsubbase2type.TabIndex = 14
        Me.lblsubbase2type.Text = "Subbase 2 Type"
        Me.lblsubbase2type.Visible = False
        '
        'lblsubbase2thicknessunits
        '
        Me.lblsubbase2thicknessunits.AutoSize = True
        Me.lblsubbase2thicknessunits.Location = New System.Drawing.Point(180, 162)
        Me.lblsubbase2thicknessunits.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblsubbase2thicknessunits.Name = "lblsubbase2thicknessunits"
        Me.lblsubbase2thicknessunits.Size = New System.Drawing.Size(38, 13)
        Me.lblsubbase2thicknessunits.TabIndex = 13
        Me.lblsubbase2thicknessunits.Text = "inches"
        Me.lblsubbase2thicknessunits.Visible = False
        '
        'nudsubbase2thickness
        '
        Me.nudsubbase2thickness.DecimalPlaces = 1
        Me.nudsubbase2thickness.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudsubbase2thickness.Location = New System.Drawing.Point(128, 161)
        Me.nudsubbase2thickness.Margin = New System.Windows.Forms.Padding(2)
        Me.nudsubbase2thickness.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudsubbase2thickness.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudsubbase2thickness.Name = "nudsubbase2thickness"
        Me.nudsubbase2thickness.Size = New System.Drawing.Size(47, 20)
        Me.nudsubbase2thickness.TabIndex = 12
        Me.nudsubbase2thickness.Value = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudsubbase2thickness.Visible = False
        '
        'lblsubbase2thickness
        '
        Me.lblsubbase2thickness.AutoSize = True
        Me.lblsubbase2thickness.Location = New System.Drawing.Point(13, 165)
        Me.lblsubbase2thickness.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblsubbase2thickness.Name = "lblsubbase2thickness"
        Me.lblsubbase2thickness.Size = New System.Drawing.Size(110, 13)
        Me.lblsubbase2thickness.TabIndex = 11
        Me.lblsubbase2thickness.Text = "Subbase 2 Thickness"
        Me.lblsubbase2thickness.Visible = False
        '
        'cbosubbase1type
        '
        Me.cbosubbase1type.FormattingEnabled = True
        Me.cbosubbase1type.Items.AddRange(New Object() {"Asphalt Concrete", "Cement Stabilized", "Asphalt Stabilized", "Granular", "Existing Concrete (Bonded Overlay)"})
        Me.cbosubbase1type.Location = New System.Drawing.Point(110, 81)
        Me.cbosubbase1type.Margin = New System.Windows.Forms.Padding(2)
        Me.cbosubbase1type.Name = "cbosubbase1type"
        Me.cbosubbase1type.Size = New System.Drawing.Size(231, 21)
        Me.cbosubbase1type.TabIndex = 10
        '
        'lblsubbase1type
        '
        Me.lblsubbase1type.AutoSize = True
        Me.lblsubbase1type.Location = New System.Drawing.Point(13, 81)
        Me.lblsubbase1type.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblsubbase1type.Name = "lblsubbase1type"
        Me.lblsubbase1type.Size = New System.Drawing.Size(85, 13)
        Me.lblsubbase1type.TabIndex = 9
        Me.lblsubbase1type.Text = "Subbase 1 Type"
        '
        'lblsubbase1thicknessunits
        '
        Me.lblsubbase1thicknessunits.AutoSize = True
        Me.lblsubbase1thicknessunits.Location = New System.Drawing.Point(180, 52)
        Me.lblsubbase1thicknessunits.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblsubbase1thicknessunits.Name = "lblsubbase1thicknessunits"
        Me.lblsubbase1thicknessunits.Size = New System.Drawing.Size(38, 13)
        Me.lblsubbase1thicknessunits.TabIndex = 5
        Me.lblsubbase1thicknessunits.Text = "inches"
        '
        'nudsubbase1thickness
        '
        Me.nudsubbase1thickness.DecimalPlaces = 1
        Me.nudsubbase1thickness.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudsubbase1thickness.Location = New System.Drawing.Point(128, 50)
        Me.nudsubbase1thickness.Margin = New System.Windows.Forms.Padding(2)
        Me.nudsubbase1thickness.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudsubbase1thickness.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudsubbase1thickness.Name = "nudsubbase1thickness"
        Me.nudsubbase1thickness.Size = New System.Drawing.Size(47, 20)
        Me.nudsubbase1thickness.TabIndex = 4
        Me.nudsubbase1thickness.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'lblsubbase1thickness
        '
        Me.lblsubbase1thickness.AutoSize = True
        Me.lblsubbase1thickness.Location = New System.Drawing.Point(13, 52)
        Me.lblsubbase1thickness.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblsubbase1thickness.Name = "lblsubbase1thickness"
        Me.lblsubbase1thickness.Size = New System.Drawing.Size(110, 13)
        Me.lblsubbase1thickness.TabIndex = 3
        Me.lblsubbase1thickness.Text = "Subbase 1 Thickness"
        '
        'lblpavementthicknessunits
        '
        Me.lblpavementthicknessunits.AutoSize = True
        Me.lblpavementthicknessunits.Location = New System.Drawing.Point(180, 26)
        Me.lblpavementthicknessunits.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblpavementthicknessunits.Name = "lblpavementthicknessunits"
        Me.lblpavementthicknessunits.Size = New System.Drawing.Size(38, 13)
        Me.lblpavementthicknessunits.TabIndex = 2
        Me.lblpavementthicknessunits.Text = "inches"
        '
        'nudpavementthickness
        '
        Me.nudpavementthickness.DecimalPlaces = 1
        Me.nudpavementthickness.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudpavementthickness.Location = New System.Drawing.Point(128, 24)
        Me.nudpavementthickness.Margin = New System.Windows.Forms.Padding(2)
        Me.nudpavementthickness.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudpavementthickness.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudpavementthickness.Name = "nudpavementthickness"
        Me.nudpavementthickness.Size = New System.Drawing.Size(47, 20)
        Me.nudpavementthickness.TabIndex = 1
        Me.nudpavementthickness.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'lblpavementthickness
        '
        Me.lblpavementthickness.AutoSize = True
        Me.lblpavementthickness.Location = New System.Drawing.Point(13, 26)
        Me.lblpavementthickness.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblpavementthickness.Name = "lblpavementthickness"
        Me.lblpavementthickness.Size = New System.Drawing.Size(107, 13)
        Me.lblpavementthickness.TabIndex = 0
        Me.lblpavementthickness.Text = "Pavement Thickness"
        '
        'frapavementsystemdrawing
        '
        Me.frapavementsystemdrawing.Location = New System.Drawing.Point(378, 11)
        Me.frapavementsystemdrawing.Margin = New System.Windows.Forms.Padding(2)
        Me.frapavementsystemdrawing.Name = "frapavementsystemdrawing"
        Me.frapavementsystemdrawing.Padding = New System.Windows.Forms.Padding(2)
        Me.frapavementsystemdrawing.Size = New System.Drawing.Size(294, 301)
        Me.frapavementsystemdrawing.TabIndex = 1
        Me.frapavementsystemdrawing.TabStop = False
        Me.frapavementsystemdrawing.Text = "Pavement System"
        '
        'cmdback
        '
        Me.cmdback.Location = New System.Drawing.Point(456, 316)
        Me.cmdback.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdback.Name = "cmdback"
        Me.cmdback.Size = New System.Drawing.Size(100, 37)
        Me.cmdback.TabIndex = 9
        Me.cmdback.Text = "Back"
        '
        'cmdnext
        '
        Me.cmdnext.Location = New System.Drawing.Point(572, 316)
        Me.cmdnext.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdnext.Name = "cmdnext"
        Me.cmdnext.Size = New System.Drawing.Size(100, 37)
        Me.cmdnext.TabIndex = 10
        Me.cmdnext.Text = "Next"
        '
        'formpavementdimensions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(683, 362)
        Me.Controls.Add(Me.cmdback)
        Me.Controls.Add(Me.cmdnext)
        Me.Controls.Add(Me.frapavementsystemdrawing)
        Me.Controls.Add(Me.fraconcretedimensions)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "formpavementdimensions"
        Me.Text = "Pavement Dimensions"
        Me.fraconcretedimensions.ResumeLayout(False)
        Me.fraconcretedimensions.PerformLayout()
        CType(Me.nudsubbase2thickness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudsubbase1thickness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpavementthickness, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents fraconcretedimensions As System.Windows.Forms.GroupBox
    Friend WithEvents lblsubbase1thicknessunits As System.Windows.Forms.Label
    Friend WithEvents nudsubbase1thickness As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblsubbase1thickness As System.Windows.Forms.Label
    Friend WithEvents lblpavementthicknessunits As System.Windows.Forms.Label
    Friend WithEvents nudpavementthickness As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblpavementthickness As System.Windows.Forms.Label
    Friend WithEvents cbosubbase1type As System.Windows.Forms.ComboBox
    Friend WithEvents lblsubbase1type As System.Windows.Forms.Label
    Friend WithEvents cbosubbase2type As System.Windows.Forms.ComboBox
    Friend WithEvents lblsubbase2type As System.Windows.Forms.Label
    Friend WithEvents lblsubbase2thicknessunits As System.Windows.Forms.Label
    Friend WithEvents nudsubbase2thickness As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblsubbase2thickness As System.Windows.Forms.Label
    Friend WithEvents chksecondsubbase As System.Windows.Forms.CheckBox
    Friend WithEvents cmdredrawpavement As System.Windows.Forms.Button
    Friend WithEvents frapavementsystemdrawing As System.Windows.Forms.GroupBox
    Friend WithEvents cmdback As System.Windows.Forms.Button
    Friend WithEvents cmdnext As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbosubgrade As System.Windows.Forms.ComboBox
End Class
