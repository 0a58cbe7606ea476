<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formprintsetup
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
    Friend WithEvents chkprinttemp As System.Windows.Forms.CheckBox
    Friend WithEvents fraprintgraph As System.Windows.Forms.GroupBox
    Friend WithEvents chkprintmaturity As System.Windows.Forms.CheckBox
    Friend WithEvents chkprintcompstrength As System.Windows.Forms.CheckBox
    Friend WithEvents lblcompstrengthnote As System.Windows.Forms.Label
    Friend WithEvents cmdok As System.Windows.Forms.Button
    Friend WithEvents chkcorrosion As System.Windows.Forms.CheckBox
    Friend WithEvents chkcrackingrisk As System.Windows.Forms.CheckBox
    Friend WithEvents chkthermocouple As System.Windows.Forms.CheckBox
    Friend WithEvents cmdcancel As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formprintsetup))
        Me.chkprinttemp = New System.Windows.Forms.CheckBox()
        Me.fraprintgraph = New System.Windows.Forms.GroupBox()
        Me.chkcorrosion = New System.Windows.Forms.CheckBox()
        Me.chkcrackingrisk = New System.Windows.Forms.CheckBox()
        Me.lblcompstrengthnote = New System.Windows.Forms.Label()
        Me.chkprintcompstrength = New System.Windows.Forms.CheckBox()
        Me.chkprintmaturity = New System.Windows.Forms.CheckBox()
        Me.cmdok = New System.Windows.Forms.Button()
        Me.cmdcancel = New System.Windows.Forms.Button()
        Me.chkthermocouple = New System.Windows.Forms.CheckBox()
        Me.fraprintgraph.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkprinttemp
        '
        Me.chkprinttemp.Location = New System.Drawing.Point(16, 24)
        Me.chkprinttemp.Name = "chkprinttemp"
        Me.chkprinttemp.Size = New System.Drawing.Size(192, 24)
        Me.chkprinttemp.TabIndex = 0
        Me.chkprinttemp.Text = "Max-Min Temperature Graph"
        '
        'fraprintgraph
        '
        Me.fraprintgraph.Controls.Add(Me.chkthermocouple)
        Me.fraprintgraph.Controls.Add(Me.chkcorrosion)
        Me.fraprintgraph.Controls.Add(Me.chkcrackingrisk)
        Me.fraprintgraph.Controls.Add(Me.lblcompstrengthnote)
        Me.fraprintgraph.Controls.Add(Me.chkprintcompstrength)
        Me.fraprintgraph.Controls.Add(Me.chkprintmaturity)
        Me.fraprintgraph.Controls.Add(Me.chkprinttemp)
        Me.fraprintgraph.Location = New System.Drawing.Point(8, 16)
        Me.fraprintgraph.Name = "fraprintgraph"
        Me.fraprintgraph.Size = New System.Drawing.Size(232, 282)
        Me.fraprintgraph.TabIndex = 0
        Me.fraprintgraph.TabStop = False
        Me.fraprintgraph.Text = "Check which graphs should be printed"
        '
        'chkcorrosion
        '
        Me.chkcorrosion.Location = New System.Drawing.Point(16, 148)
        Me.chkcorrosion.Name = "chkcorrosion"
        Me.chkcorrosion.Size = New System.Drawing.Size(192, 24)
        Me.chkcorrosion.TabIndex = 5
        Me.chkcorrosion.Text = "Chloride Conc. at Steel Graph"
        '
        'chkcrackingrisk
        '
        Me.chkcrackingrisk.Location = New System.Drawing.Point(16, 118)
        Me.chkcrackingrisk.Name = "chkcrackingrisk"
        Me.chkcrackingrisk.Size = New System.Drawing.Size(192, 24)
        Me.chkcrackingrisk.TabIndex = 4
        Me.chkcrackingrisk.Text = "Cracking Potential Graph"
        '
        'lblcompstrengthnote
        '
        Me.lblcompstrengthnote.Location = New System.Drawing.Point(4, 223)
        Me.lblcompstrengthnote.Name = "lblcompstrengthnote"
        Me.lblcompstrengthnote.Size = New System.Drawing.Size(216, 56)
        Me.lblcompstrengthnote.TabIndex = 3
        Me.lblcompstrengthnote.Text = "*Note: Comp. Strength, Cracking Risk, and Chloride Conc. at Steel will only be pr" &
    "inted if calculated for the member."
        '
        'chkprintcompstrength
        '
        Me.chkprintcompstrength.Location = New System.Drawing.Point(16, 88)
        Me.chkprintcompstrength.Name = "chkprintcompstrength"
        Me.chkprintcompstrength.Size = New System.Drawing.Size(192, 24)
        Me.chkprintcompstrength.TabIndex = 2
        Me.chkprintcompstrength.Text = "Max-Min Comp. Strength Graph"
        '
        'chkprintmaturity
        '
        Me.chkprintmaturity.Location = New System.Drawing.Point(16, 56)
        Me.chkprintmaturity.Name = "chkprintmaturity"
        Me.chkprintmaturity.Size = New System.Drawing.Size(192, 24)
        Me.chkprintmaturity.TabIndex = 1
        Me.chkprintmaturity.Text = "Max-Min Maturity Graph"
        '
        'cmdok
        '
        Me.cmdok.Location = New System.Drawing.Point(248, 16)
        Me.cmdok.Name = "cmdok"
        Me.cmdok.Size = New System.Drawing.Size(64, 32)
        Me.cmdok.TabIndex = 1
        Me.cmdok.Text = "OK"
        '
        'cmdcancel
        '
        Me.cmdcancel.Location = New System.Drawing.Point(248, 56)
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Size = New System.Drawing.Size(64, 32)
        Me.cmdcancel.TabIndex = 2
        Me.cmdcancel.Text = "Cancel"
        '
        'chkthermocouple
        '
        Me.chkthermocouple.Location = New System.Drawing.Point(16, 178)
        Me.chkthermocouple.Name = "chkthermocouple"
        Me.chkthermocouple.Size = New System.Drawing.Size(192, 24)
        Me.chkthermocouple.TabIndex = 6
        Me.chkthermocouple.Text = "Thermocouple Points Graph"
        '
        'formprintsetup
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(342, 338)
        Me.Controls.Add(Me.cmdcancel)
        Me.Controls.Add(Me.cmdok)
        Me.Controls.Add(Me.fraprintgraph)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formprintsetup"
        Me.Text = "Print Setup"
        Me.fraprintgraph.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
