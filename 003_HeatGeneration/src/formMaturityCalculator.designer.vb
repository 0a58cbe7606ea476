<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formMaturityCalculator
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ChartArea9 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend9 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series25 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formMaturityCalculator))
        Me.dgmaturity = New System.Windows.Forms.DataGridView()
        Me.cmdadd = New System.Windows.Forms.Button()
        Me.nudmaturity = New System.Windows.Forms.NumericUpDown()
        Me.nudstrength = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblmaturityunits = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblstrengthunits = New System.Windows.Forms.Label()
        Me.cmddelete = New System.Windows.Forms.Button()
        Me.nuddelete = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmdUpdateMaturityParameters = New System.Windows.Forms.Button()
        Me.lblb = New System.Windows.Forms.Label()
        Me.lbla = New System.Windows.Forms.Label()
        Me.chtmaturity = New System.Windows.Forms.DataVisualization.Charting.Chart()
        CType(Me.dgmaturity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudmaturity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudstrength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nuddelete, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.chtmaturity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgmaturity
        '
        Me.dgmaturity.AllowUserToAddRows = False
        Me.dgmaturity.AllowUserToDeleteRows = False
        Me.dgmaturity.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgmaturity.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgmaturity.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgmaturity.Location = New System.Drawing.Point(513, 288)
        Me.dgmaturity.Name = "dgmaturity"
        Me.dgmaturity.RowTemplate.Height = 14
        Me.dgmaturity.Size = New System.Drawing.Size(259, 192)
        Me.dgmaturity.TabIndex = 3
        '
        'cmdadd
        '
        Me.cmdadd.Location = New System.Drawing.Point(42, 19)
        Me.cmdadd.Name = "cmdadd"
        Me.cmdadd.Size = New System.Drawing.Size(115, 23)
        Me.cmdadd.TabIndex = 4
        Me.cmdadd.Text = "Add Data Point"
        Me.cmdadd.UseVisualStyleBackColor = True
        '
        'nudmaturity
        '
        Me.nudmaturity.Location = New System.Drawing.Point(135, 55)
        Me.nudmaturity.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudmaturity.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudmaturity.Name = "nudmaturity"
        Me.nudmaturity.Size = New System.Drawing.Size(70, 20)
        Me.nudmaturity.TabIndex = 5
        Me.nudmaturity.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudstrength
        '
        Me.nudstrength.Location = New System.Drawing.Point(135, 84)
        Me.nudstrength.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.nudstrength.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudstrength.Name = "nudstrength"
        Me.nudstrength.Size = New System.Drawing.Size(70, 20)
        Me.nudstrength.TabIndex = 6
        Me.nudstrength.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(39, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Concrete Maturity"
        '
        'lblmaturityunits
        '
        Me.lblmaturityunits.AutoSize = True
        Me.lblmaturityunits.Location = New System.Drawing.Point(211, 57)
        Me.lblmaturityunits.Name = "lblmaturityunits"
        Me.lblmaturityunits.Size = New System.Drawing.Size(29, 13)
        Me.lblmaturityunits.TabIndex = 8
        Me.lblmaturityunits.Text = "°F-hr"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(5, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(124, 29)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Concrete Compressive Strength"
        '
        'lblstrengthunits
        '
        Me.lblstrengthunits.AutoSize = True
        Me.lblstrengthunits.Location = New System.Drawing.Point(211, 86)
        Me.lblstrengthunits.Name = "lblstrengthunits"
        Me.lblstrengthunits.Size = New System.Drawing.Size(20, 13)
        Me.lblstrengthunits.TabIndex = 10
        Me.lblstrengthunits.Text = "psi"
        '
        'cmddelete
        '
        Me.cmddelete.Location = New System.Drawing.Point(6, 19)
        Me.cmddelete.Name = "cmddelete"
        Me.cmddelete.Size = New System.Drawing.Size(75, 23)
        Me.cmddelete.TabIndex = 11
        Me.cmddelete.Text = "Delete Data Point"
        Me.cmddelete.UseVisualStyleBackColor = True
        '
        'nuddelete
        '
        Me.nuddelete.Location = New System.Drawing.Point(209, 22)
        Me.nuddelete.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nuddelete.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nuddelete.Name = "nuddelete"
        Me.nuddelete.Size = New System.Drawing.Size(44, 20)
        Me.nuddelete.TabIndex = 12
        Me.nuddelete.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(100, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(103, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Data Point to Delete"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdadd)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.nudmaturity)
        Me.GroupBox1.Controls.Add(Me.nudstrength)
        Me.GroupBox1.Controls.Add(Me.lblmaturityunits)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lblstrengthunits)
        Me.GroupBox1.Location = New System.Drawing.Point(515, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(259, 125)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Add Compressive Strength Data Point"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmddelete)
        Me.GroupBox2.Controls.Add(Me.nuddelete)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Location = New System.Drawing.Point(513, 142)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(259, 60)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Delete Data Point"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmdUpdateMaturityParameters)
        Me.GroupBox3.Controls.Add(Me.lblb)
        Me.GroupBox3.Controls.Add(Me.lbla)
        Me.GroupBox3.Location = New System.Drawing.Point(513, 208)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(259, 74)
        Me.GroupBox3.TabIndex = 18
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Calculated Maturity Parameters"
        '
        'cmdUpdateMaturityParameters
        '
        Me.cmdUpdateMaturityParameters.Location = New System.Drawing.Point(146, 19)
        Me.cmdUpdateMaturityParameters.Name = "cmdUpdateMaturityParameters"
        Me.cmdUpdateMaturityParameters.Size = New System.Drawing.Size(96, 43)
        Me.cmdUpdateMaturityParameters.TabIndex = 2
        Me.cmdUpdateMaturityParameters.Text = "Accept Maturity Parameters"
        Me.cmdUpdateMaturityParameters.UseVisualStyleBackColor = True
        '
        'lblb
        '
        Me.lblb.AutoSize = True
        Me.lblb.Location = New System.Drawing.Point(28, 49)
        Me.lblb.Name = "lblb"
        Me.lblb.Size = New System.Drawing.Size(19, 13)
        Me.lblb.TabIndex = 1
        Me.lblb.Text = "b="
        '
        'lbla
        '
        Me.lbla.AutoSize = True
        Me.lbla.Location = New System.Drawing.Point(28, 26)
        Me.lbla.Name = "lbla"
        Me.lbla.Size = New System.Drawing.Size(19, 13)
        Me.lbla.TabIndex = 0
        Me.lbla.Text = "a="
        '
        'chtmaturity
        '
        ChartArea9.Name = "ChartArea1"
        Me.chtmaturity.ChartAreas.Add(ChartArea9)
        Legend9.Name = "Legend1"
        Me.chtmaturity.Legends.Add(Legend9)
        Me.chtmaturity.Location = New System.Drawing.Point(12, 11)
        Me.chtmaturity.Name = "chtmaturity"
        Series25.ChartArea = "ChartArea1"
        Series25.Legend = "Legend1"
        Series25.Name = "Series1"
        Me.chtmaturity.Series.Add(Series25)
        Me.chtmaturity.Size = New System.Drawing.Size(497, 469)
        Me.chtmaturity.TabIndex = 19
        Me.chtmaturity.Text = "Chart1"
        '
        'formMaturityCalculator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 492)
        Me.Controls.Add(Me.chtmaturity)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.dgmaturity)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formMaturityCalculator"
        Me.Text = "MaturityCalculator"
        CType(Me.dgmaturity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudmaturity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudstrength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nuddelete, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.chtmaturity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgmaturity As System.Windows.Forms.DataGridView
    Friend WithEvents cmdadd As System.Windows.Forms.Button
    Friend WithEvents nudmaturity As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudstrength As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblmaturityunits As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblstrengthunits As System.Windows.Forms.Label
    Friend WithEvents cmddelete As System.Windows.Forms.Button
    Friend WithEvents nuddelete As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblb As System.Windows.Forms.Label
    Friend WithEvents lbla As System.Windows.Forms.Label
    Friend WithEvents cmdUpdateMaturityParameters As System.Windows.Forms.Button
    Friend WithEvents chtmaturity As System.Windows.Forms.DataVisualization.Charting.Chart
End Class
