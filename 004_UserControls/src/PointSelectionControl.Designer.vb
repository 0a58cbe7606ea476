Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PointSelectionControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.unitdisplay = New System.Windows.Forms.Label()
        Me.unitlblEY = New System.Windows.Forms.Label()
        Me.unitlblCY = New System.Windows.Forms.Label()
        Me.unitlblEX = New System.Windows.Forms.Label()
        Me.unitlblCX = New System.Windows.Forms.Label()
        Me.engmet = New System.Windows.Forms.ComboBox()
        Me.uxEdgeY = New System.Windows.Forms.NumericUpDown()
        Me.lbledgeY = New System.Windows.Forms.Label()
        Me.uxEdgeX = New System.Windows.Forms.NumericUpDown()
        Me.lbledgeX = New System.Windows.Forms.Label()
        Me.uxCoreY = New System.Windows.Forms.NumericUpDown()
        Me.lblcoreY = New System.Windows.Forms.Label()
        Me.uxCoreX = New System.Windows.Forms.NumericUpDown()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.imgmember = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblcoreX = New System.Windows.Forms.Label()
        Me.cmdcore = New System.Windows.Forms.Button()
        Me.cmdedge = New System.Windows.Forms.Button()
        Me.fraEntryMethod = New System.Windows.Forms.GroupBox()
        Me.radEnterNumbers = New System.Windows.Forms.RadioButton()
        Me.radclickposition = New System.Windows.Forms.RadioButton()
        CType(Me.uxEdgeY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uxEdgeX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uxCoreY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uxCoreX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgmember, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraEntryMethod.SuspendLayout()
        Me.SuspendLayout()
        '
        'unitdisplay
        '
        Me.unitdisplay.AutoSize = True
        Me.unitdisplay.Location = New System.Drawing.Point(494, 466)
        Me.unitdisplay.Name = "unitdisplay"
        Me.unitdisplay.Size = New System.Drawing.Size(41, 15)
        Me.unitdisplay.TabIndex = 42
        Me.unitdisplay.Text = "Metric"
        Me.unitdisplay.Visible = False
        '
        'unitlblEY
        '
        Me.unitlblEY.AutoSize = True
        Me.unitlblEY.Location = New System.Drawing.Point(430, 428)
        Me.unitlblEY.Name = "unitlblEY"
        Me.unitlblEY.Size = New System.Drawing.Size(45, 15)
        Me.unitlblEY.TabIndex = 41
        Me.unitlblEY.Text = "Meters"
        Me.unitlblEY.Visible = False
        '
        'unitlblCY
        '
        Me.unitlblCY.AutoSize = True
        Me.unitlblCY.Location = New System.Drawing.Point(430, 399)
        Me.unitlblCY.Name = "unitlblCY"
        Me.unitlblCY.Size = New System.Drawing.Size(45, 15)
        Me.unitlblCY.TabIndex = 40
        Me.unitlblCY.Text = "Meters"
        Me.unitlblCY.Visible = False
        '
        'unitlblEX
        '
        Me.unitlblEX.AutoSize = True
        Me.unitlblEX.Location = New System.Drawing.Point(223, 428)
        Me.unitlblEX.Name = "unitlblEX"
        Me.unitlblEX.Size = New System.Drawing.Size(45, 15)
        Me.unitlblEX.TabIndex = 39
        Me.unitlblEX.Text = "Meters"
        Me.unitlblEX.Visible = False
        '
        'unitlblCX
        '
        Me.unitlblCX.AutoSize = True
        Me.unitlblCX.Location = New System.Drawing.Point(223, 399)
        Me.unitlblCX.Name = "unitlblCX"
        Me.unitlblCX.Size = New System.Drawing.Size(45, 15)
        Me.unitlblCX.TabIndex = 38
        Me.unitlblCX.Text = "Meters"
        Me.unitlblCX.Visible = False
        '
        'engmet
        '
        Me.engmet.FormattingEnabled = True
        Me.engmet.Items.AddRange(New Object() {"English"})
        Me.engmet.Location = New System.Drawing.Point(469, 458)
        Me.engmet.Name = "engmet"
        Me.engmet.Size = New System.Drawing.Size(61, 21)
        Me.engmet.TabIndex = 37
        Me.engmet.Visible = False
        '
        'uxEdgeY
        '
        Me.uxEdgeY.DecimalPlaces = 2
        Me.uxEdgeY.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.uxEdgeY.Location = New System.Drawing.Point(348, 426)
        Me.uxEdgeY.Name = "uxEdgeY"
        Me.uxEdgeY.Size = New System.Drawing.Size(76, 20)
        Me.uxEdgeY.TabIndex = 36
        Me.uxEdgeY.Visible = False
        '
        'lbledgeY
        '
        Me.lbledgeY.AutoSize = True
        Me.lbledgeY.Location = New System.Drawing.Point(466, 428)
        Me.lbledgeY.Name = "lbledgeY"
        Me.lbledgeY.Size = New System.Drawing.Size(37, 15)
        Me.lbledgeY.TabIndex = 35
        Me.lbledgeY.Text = "down"
        Me.lbledgeY.Visible = False
        '
        'uxEdgeX
        '
        Me.uxEdgeX.DecimalPlaces = 2
        Me.uxEdgeX.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.uxEdgeX.Location = New System.Drawing.Point(141, 426)
        Me.uxEdgeX.Name = "uxEdgeX"
        Me.uxEdgeX.Size = New System.Drawing.Size(76, 20)
        Me.uxEdgeX.TabIndex = 34
        Me.uxEdgeX.Visible = False
        '
        'lbledgeX
        '
        Me.lbledgeX.AutoSize = True
        Me.lbledgeX.Location = New System.Drawing.Point(259, 428)
        Me.lbledgeX.Name = "lbledgeX"
        Me.lbledgeX.Size = New System.Drawing.Size(31, 15)
        Me.lbledgeX.TabIndex = 33
        Me.lbledgeX.Text = "right"
        Me.lbledgeX.Visible = False
        '
        'uxCoreY
        '
        Me.uxCoreY.DecimalPlaces = 2
        Me.uxCoreY.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.uxCoreY.Location = New System.Drawing.Point(348, 397)
        Me.uxCoreY.Name = "uxCoreY"
        Me.uxCoreY.Size = New System.Drawing.Size(76, 20)
        Me.uxCoreY.TabIndex = 32
        Me.uxCoreY.Visible = False
        '
        'lblcoreY
        '
        Me.lblcoreY.AutoSize = True
        Me.lblcoreY.Location = New System.Drawing.Point(466, 399)
        Me.lblcoreY.Name = "lblcoreY"
        Me.lblcoreY.Size = New System.Drawing.Size(37, 15)
        Me.lblcoreY.TabIndex = 31
        Me.lblcoreY.Text = "down"
        Me.lblcoreY.Visible = False
        '
        'uxCoreX
        '
        Me.uxCoreX.DecimalPlaces = 2
        Me.uxCoreX.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.uxCoreX.Location = New System.Drawing.Point(141, 397)
        Me.uxCoreX.Name = "uxCoreX"
        Me.uxCoreX.Size = New System.Drawing.Size(76, 20)
        Me.uxCoreX.TabIndex = 30
        Me.uxCoreX.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Circular Column", "Rectangular Bent Cap", "Rectangular Column", "Rectangular Footing", "Partially Submerged Rectangular Footing", "T Shaped Cap"})
        Me.ComboBox1.Location = New System.Drawing.Point(369, 485)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(152, 21)
        Me.ComboBox1.TabIndex = 29
        Me.ComboBox1.Visible = False
        '
        'imgmember
        '
        Me.imgmember.InitialImage = Nothing
        Me.imgmember.Location = New System.Drawing.Point(12, 12)
        Me.imgmember.Name = "imgmember"
        Me.imgmember.Size = New System.Drawing.Size(519, 378)
        Me.imgmember.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.imgmember.TabIndex = 28
        Me.imgmember.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(294, 488)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 15)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Column Type"
        Me.Label3.Visible = False
        '
        'lblcoreX
        '
        Me.lblcoreX.AutoSize = True
        Me.lblcoreX.Location = New System.Drawing.Point(259, 399)
        Me.lblcoreX.Name = "lblcoreX"
        Me.lblcoreX.Size = New System.Drawing.Size(31, 15)
        Me.lblcoreX.TabIndex = 26
        Me.lblcoreX.Text = "right"
        Me.lblcoreX.Visible = False
        '
        'cmdcore
        '
        Me.cmdcore.Location = New System.Drawing.Point(16, 396)
        Me.cmdcore.Name = "cmdcore"
        Me.cmdcore.Size = New System.Drawing.Size(111, 23)
        Me.cmdcore.TabIndex = 25
        Me.cmdcore.Text = "Change Core Point"
        Me.cmdcore.UseVisualStyleBackColor = True
        '
        'cmdedge
        '
        Me.cmdedge.Location = New System.Drawing.Point(16, 425)
        Me.cmdedge.Name = "cmdedge"
        Me.cmdedge.Size = New System.Drawing.Size(111, 23)
        Me.cmdedge.TabIndex = 24
        Me.cmdedge.Text = "Change Edge Point"
        Me.cmdedge.UseVisualStyleBackColor = True
        '
        'fraEntryMethod
        '
        Me.fraEntryMethod.Controls.Add(Me.radclickposition)
        Me.fraEntryMethod.Controls.Add(Me.radEnterNumbers)
        Me.fraEntryMethod.Location = New System.Drawing.Point(17, 466)
        Me.fraEntryMethod.Name = "fraEntryMethod"
        Me.fraEntryMethod.Size = New System.Drawing.Size(271, 59)
        Me.fraEntryMethod.TabIndex = 43
        Me.fraEntryMethod.TabStop = False
        Me.fraEntryMethod.Text = "Point Selection Method"
        '
        'radEnterNumbers
        '
        Me.radEnterNumbers.AutoSize = True
        Me.radEnterNumbers.Location = New System.Drawing.Point(143, 22)
        Me.radEnterNumbers.Name = "radEnterNumbers"
        Me.radEnterNumbers.Size = New System.Drawing.Size(108, 20)
        Me.radEnterNumbers.TabIndex = 0
        Me.radEnterNumbers.Text = "Enter Position"
        Me.radEnterNumbers.UseVisualStyleBackColor = True
        '
        'radclickposition
        '
        Me.radclickposition.AutoSize = True
        Me.radclickposition.Checked = True
        Me.radclickposition.Location = New System.Drawing.Point(6, 22)
        Me.radclickposition.Name = "radclickposition"
        Me.radclickposition.Size = New System.Drawing.Size(122, 20)
        Me.radclickposition.TabIndex = 1
        Me.radclickposition.TabStop = True
        Me.radclickposition.Text = "Click on Position"
        Me.radclickposition.UseVisualStyleBackColor = True
        '
        'PointSelectionControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.fraEntryMethod)
        Me.Controls.Add(Me.unitdisplay)
        Me.Controls.Add(Me.unitlblEY)
        Me.Controls.Add(Me.unitlblCY)
        Me.Controls.Add(Me.unitlblEX)
        Me.Controls.Add(Me.unitlblCX)
        Me.Controls.Add(Me.engmet)
        Me.Controls.Add(Me.uxEdgeY)
        Me.Controls.Add(Me.lbledgeY)
        Me.Controls.Add(Me.uxEdgeX)
        Me.Controls.Add(Me.lbledgeX)
        Me.Controls.Add(Me.uxCoreY)
        Me.Controls.Add(Me.lblcoreY)
        Me.Controls.Add(Me.uxCoreX)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.imgmember)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblcoreX)
        Me.Controls.Add(Me.cmdcore)
        Me.Controls.Add(Me.cmdedge)
        Me.Name = "PointSelectionControl"
        Me.Size = New System.Drawing.Size(543, 540)
        CType(Me.uxEdgeY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uxEdgeX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uxCoreY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uxCoreX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgmember, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraEntryMethod.ResumeLayout(False)
        Me.fraEntryMethod.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents unitdisplay As Label
    Friend WithEvents unitlblEY As Label
    Friend WithEvents unitlblCY As Label
    Friend WithEvents unitlblEX As Label
    Friend WithEvents unitlblCX As Label
    Friend WithEvents engmet As ComboBox
    Friend WithEvents uxEdgeY As NumericUpDown
    Friend WithEvents lbledgeY As Label
    Friend WithEvents uxEdgeX As NumericUpDown
    Friend WithEvents lbledgeX As Label
    Friend WithEvents uxCoreY As NumericUpDown
    Friend WithEvents lblcoreY As Label
    Friend WithEvents uxCoreX As NumericUpDown
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents imgmember As PictureBox
    Friend WithEvents Label3 As Label
    Friend WithEvents lblcoreX As Label
    Friend WithEvents cmdcore As Button
    Friend WithEvents cmdedge As Button
    Friend WithEvents fraEntryMethod As GroupBox
    Friend WithEvents radclickposition As RadioButton
    Friend WithEvents radEnterNumbers As RadioButton
End Class
