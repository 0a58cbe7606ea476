Partial Public Class formtempinputs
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
    Friend WithEvents cmdcancel As System.Windows.Forms.Button
    Friend WithEvents cmdok As System.Windows.Forms.Button
    Friend WithEvents lblcementtemp As System.Windows.Forms.Label
    Friend WithEvents txtcementtemp As System.Windows.Forms.TextBox
    Friend WithEvents txtwatertemp As System.Windows.Forms.TextBox
    Friend WithEvents lblwatertemp As System.Windows.Forms.Label
    Friend WithEvents txticeamount As System.Windows.Forms.TextBox
    Friend WithEvents lbliceamount As System.Windows.Forms.Label
    Friend WithEvents txtcoarsetemp As System.Windows.Forms.TextBox
    Friend WithEvents lblcoarsetemp As System.Windows.Forms.Label
    Friend WithEvents txtfinetemp As System.Windows.Forms.TextBox
    Friend WithEvents lblfinetemp As System.Windows.Forms.Label
    Friend WithEvents txtcoarsepercentmoist As System.Windows.Forms.TextBox
    Friend WithEvents lblcoarsepercentmoist As System.Windows.Forms.Label
    Friend WithEvents txtfinepercentmoist As System.Windows.Forms.TextBox
    Friend WithEvents lblfinepercentmoist As System.Windows.Forms.Label
    Friend WithEvents txtcoarseabsorption As System.Windows.Forms.TextBox
    Friend WithEvents lblcoarseabsorption As System.Windows.Forms.Label
    Friend WithEvents txtfineabsorption As System.Windows.Forms.TextBox
    Friend WithEvents lblfineabsorption As System.Windows.Forms.Label
    Friend WithEvents lblunits1 As System.Windows.Forms.Label
    Friend WithEvents lblunits2 As System.Windows.Forms.Label
    Friend WithEvents lblunits3 As System.Windows.Forms.Label
    Friend WithEvents lblunits4 As System.Windows.Forms.Label
    Friend WithEvents lblunits5 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(formtempinputs))
        Me.cmdcancel = New System.Windows.Forms.Button
        Me.cmdok = New System.Windows.Forms.Button
        Me.lblcementtemp = New System.Windows.Forms.Label
        Me.txtcementtemp = New System.Windows.Forms.TextBox
        Me.txtwatertemp = New System.Windows.Forms.TextBox
        Me.lblwatertemp = New System.Windows.Forms.Label
        Me.txticeamount = New System.Windows.Forms.TextBox
        Me.lbliceamount = New System.Windows.Forms.Label
        Me.txtcoarsetemp = New System.Windows.Forms.TextBox
        Me.lblcoarsetemp = New System.Windows.Forms.Label
        Me.txtfinetemp = New System.Windows.Forms.TextBox
        Me.lblfinetemp = New System.Windows.Forms.Label
        Me.txtcoarsepercentmoist = New System.Windows.Forms.TextBox
        Me.lblcoarsepercentmoist = New System.Windows.Forms.Label
        Me.txtfinepercentmoist = New System.Windows.Forms.TextBox
        Me.lblfinepercentmoist = New System.Windows.Forms.Label
        Me.txtcoarseabsorption = New System.Windows.Forms.TextBox
        Me.lblcoarseabsorption = New System.Windows.Forms.Label
        Me.txtfineabsorption = New System.Windows.Forms.TextBox
        Me.lblfineabsorption = New System.Windows.Forms.Label
        Me.lblunits1 = New System.Windows.Forms.Label
        Me.lblunits2 = New System.Windows.Forms.Label
        Me.lblunits3 = New System.Windows.Forms.Label
        Me.lblunits4 = New System.Windows.Forms.Label
        Me.lblunits5 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdcancel
        '
        Me.cmdcancel.Location = New System.Drawing.Point(278, 83)
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Size = New System.Drawing.Size(106, 46)
        Me.cmdcancel.TabIndex = 24
        Me.cmdcancel.Text = "Cancel"
        '
        'cmdok
        '
        Me.cmdok.Location = New System.Drawing.Point(278, 18)
        Me.cmdok.Name = "cmdok"
        Me.cmdok.Size = New System.Drawing.Size(106, 47)
        Me.cmdok.TabIndex = 23
        Me.cmdok.Text = "OK"
        '
        'lblcementtemp
        '
        Me.lblcementtemp.Location = New System.Drawing.Point(10, 28)
        Me.lblcementtemp.Name = "lblcementtemp"
        Me.lblcementtemp.Size = New System.Drawing.Size(134, 37)
        Me.lblcementtemp.TabIndex = 0
        Me.lblcementtemp.Text = "Cementitious Material Temperature"
        '
        'txtcementtemp
        '
        Me.txtcementtemp.Location = New System.Drawing.Point(154, 28)
        Me.txtcementtemp.Name = "txtcementtemp"
        Me.txtcementtemp.Size = New System.Drawing.Size(57, 22)
        Me.txtcementtemp.TabIndex = 1
        Me.txtcementtemp.Text = ""
        '
        'txtwatertemp
        '
        Me.txtwatertemp.Location = New System.Drawing.Point(154, 65)
        Me.txtwatertemp.Name = "txtwatertemp"
        Me.txtwatertemp.Size = New System.Drawing.Size(57, 22)
        Me.txtwatertemp.TabIndex = 4
        Me.txtwatertemp.Text = ""
        '
        'lblwatertemp
        '
        Me.lblwatertemp.Location = New System.Drawing.Point(10, 65)
        Me.lblwatertemp.Name = "lblwatertemp"
        Me.lblwatertemp.Size = New System.Drawing.Size(134, 37)
        Me.lblwatertemp.TabIndex = 3
        Me.lblwatertemp.Text = "Water Temperature"
        '
        'txticeamount
        '
        Me.txticeamount.Location = New System.Drawing.Point(152, 320)
        Me.txticeamount.Name = "txticeamount"
        Me.txticeamount.Size = New System.Drawing.Size(57, 22)
        Me.txticeamount.TabIndex = 21
        Me.txticeamount.Text = ""
        '
        'lbliceamount
        '
        Me.lbliceamount.Location = New System.Drawing.Point(8, 320)
        Me.lbliceamount.Name = "lbliceamount"
        Me.lbliceamount.Size = New System.Drawing.Size(134, 36)
        Me.lbliceamount.TabIndex = 20
        Me.lbliceamount.Text = "Amount of Ice"
        '
        'txtcoarsetemp
        '
        Me.txtcoarsetemp.Location = New System.Drawing.Point(152, 96)
        Me.txtcoarsetemp.Name = "txtcoarsetemp"
        Me.txtcoarsetemp.Size = New System.Drawing.Size(57, 22)
        Me.txtcoarsetemp.TabIndex = 7
        Me.txtcoarsetemp.Text = ""
        '
        'lblcoarsetemp
        '
        Me.lblcoarsetemp.Location = New System.Drawing.Point(8, 96)
        Me.lblcoarsetemp.Name = "lblcoarsetemp"
        Me.lblcoarsetemp.Size = New System.Drawing.Size(134, 37)
        Me.lblcoarsetemp.TabIndex = 6
        Me.lblcoarsetemp.Text = "Coarse Aggregate Temperature"
        '
        'txtfinetemp
        '
        Me.txtfinetemp.Location = New System.Drawing.Point(152, 136)
        Me.txtfinetemp.Name = "txtfinetemp"
        Me.txtfinetemp.Size = New System.Drawing.Size(57, 22)
        Me.txtfinetemp.TabIndex = 10
        Me.txtfinetemp.Text = ""
        '
        'lblfinetemp
        '
        Me.lblfinetemp.Location = New System.Drawing.Point(8, 136)
        Me.lblfinetemp.Name = "lblfinetemp"
        Me.lblfinetemp.Size = New System.Drawing.Size(134, 37)
        Me.lblfinetemp.TabIndex = 9
        Me.lblfinetemp.Text = "Fine Aggregate Temperature"
        '
        'txtcoarsepercentmoist
        '
        Me.txtcoarsepercentmoist.Location = New System.Drawing.Point(152, 168)
        Me.txtcoarsepercentmoist.Name = "txtcoarsepercentmoist"
        Me.txtcoarsepercentmoist.Size = New System.Drawing.Size(57, 22)
        Me.txtcoarsepercentmoist.TabIndex = 13
        Me.txtcoarsepercentmoist.Text = ""
        '
        'lblcoarsepercentmoist
        '
        Me.lblcoarsepercentmoist.Location = New System.Drawing.Point(8, 168)
        Me.lblcoarsepercentmoist.Name = "lblcoarsepercentmoist"
        Me.lblcoarsepercentmoist.Size = New System.Drawing.Size(134, 37)
        Me.lblcoarsepercentmoist.TabIndex = 12
        Me.lblcoarsepercentmoist.Text = "Coarse Aggregate % Moisture"
        '
        'txtfinepercentmoist
        '
        Me.txtfinepercentmoist.Location = New System.Drawing.Point(152, 208)
        Me.txtfinepercentmoist.Name = "txtfinepercentmoist"
        Me.txtfinepercentmoist.Size = New System.Drawing.Size(57, 22)
        Me.txtfinepercentmoist.TabIndex = 15
        Me.txtfinepercentmoist.Text = ""
        '
        'lblfinepercentmoist
        '
        Me.lblfinepercentmoist.Location = New System.Drawing.Point(8, 208)
        Me.lblfinepercentmoist.Name = "lblfinepercentmoist"
        Me.lblfinepercentmoist.Size = New System.Drawing.Size(134, 37)
        Me.lblfinepercentmoist.TabIndex = 14
        Me.lblfinepercentmoist.Text = "Fine Aggregate % Moisture"
        '
        'txtcoarseabsorption
        '
        Me.txtcoarseabsorption.Location = New System.Drawing.Point(152, 248)
        Me.txtcoarseabsorption.Name = "txtcoarseabsorption"
        Me.txtcoarseabsorption.Size = New System.Drawing.Size(57, 22)
        Me.txtcoarseabsorption.TabIndex = 17
        Me.txtcoarseabsorption.Text = ""
        '
        'lblcoarseabsorption
        '
        Me.lblcoarseabsorption.Location = New System.Drawing.Point(8, 248)
        Me.lblcoarseabsorption.Name = "lblcoarseabsorption"
        Me.lblcoarseabsorption.Size = New System.Drawing.Size(134, 37)
        Me.lblcoarseabsorption.TabIndex = 16
        Me.lblcoarseabsorption.Text = "Coarse Aggregate % Absorption"
        '
        'txtfineabsorption
        '
        Me.txtfineabsorption.Location = New System.Drawing.Point(152, 280)
        Me.txtfineabsorption.Name = "txtfineabsorption"
        Me.txtfineabsorption.Size = New System.Drawing.Size(57, 22)
        Me.txtfineabsorption.TabIndex = 19
        Me.txtfineabsorption.Text = ""
        '
        'lblfineabsorption
        '
        Me.lblfineabsorption.Location = New System.Drawing.Point(8, 280)
        Me.lblfineabsorption.Name = "lblfineabsorption"
        Me.lblfineabsorption.Size = New System.Drawing.Size(134, 37)
        Me.lblfineabsorption.TabIndex = 18
        Me.lblfineabsorption.Text = "Fine Aggregate % Absorption"
        '
        'lblunits1
        '
        Me.lblunits1.AutoSize = True
        Me.lblunits1.Location = New System.Drawing.Point(221, 28)
        Me.lblunits1.Name = "lblunits1"
        Me.lblunits1.Size = New System.Drawing.Size(0, 18)
        Me.lblunits1.TabIndex = 2
        '
        'lblunits2
        '
        Me.lblunits2.AutoSize = True
        Me.lblunits2.Location = New System.Drawing.Point(221, 65)
        Me.lblunits2.Name = "lblunits2"
        Me.lblunits2.Size = New System.Drawing.Size(0, 18)
        Me.lblunits2.TabIndex = 5
        '
        'lblunits3
        '
        Me.lblunits3.AutoSize = True
        Me.lblunits3.Location = New System.Drawing.Point(224, 320)
        Me.lblunits3.Name = "lblunits3"
        Me.lblunits3.Size = New System.Drawing.Size(0, 18)
        Me.lblunits3.TabIndex = 22
        '
        'lblunits4
        '
        Me.lblunits4.AutoSize = True
        Me.lblunits4.Location = New System.Drawing.Point(216, 96)
        Me.lblunits4.Name = "lblunits4"
        Me.lblunits4.Size = New System.Drawing.Size(0, 18)
        Me.lblunits4.TabIndex = 8
        '
        'lblunits5
        '
        Me.lblunits5.AutoSize = True
        Me.lblunits5.Location = New System.Drawing.Point(216, 136)
        Me.lblunits5.Name = "lblunits5"
        Me.lblunits5.Size = New System.Drawing.Size(0, 18)
        Me.lblunits5.TabIndex = 11
        '
        'formtempinputs
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(393, 385)
        Me.Controls.Add(Me.lblunits5)
        Me.Controls.Add(Me.lblunits4)
        Me.Controls.Add(Me.lblunits3)
        Me.Controls.Add(Me.lblunits2)
        Me.Controls.Add(Me.lblunits1)
        Me.Controls.Add(Me.txtfineabsorption)
        Me.Controls.Add(Me.lblfineabsorption)
        Me.Controls.Add(Me.txtcoarseabsorption)
        Me.Controls.Add(Me.lblcoarseabsorption)
        Me.Controls.Add(Me.txtfinepercentmoist)
        Me.Controls.Add(Me.lblfinepercentmoist)
        Me.Controls.Add(Me.txtcoarsepercentmoist)
        Me.Controls.Add(Me.lblcoarsepercentmoist)
        Me.Controls.Add(Me.txtfinetemp)
        Me.Controls.Add(Me.lblfinetemp)
        Me.Controls.Add(Me.txtcoarsetemp)
        Me.Controls.Add(Me.lblcoarsetemp)
        Me.Controls.Add(Me.txticeamount)
        Me.Controls.Add(Me.lbliceamount)
        Me.Controls.Add(Me.txtwatertemp)
        Me.Controls.Add(Me.lblwatertemp)
        Me.Controls.Add(Me.txtcementtemp)
        Me.Controls.Add(Me.lblcementtemp)
        Me.Controls.Add(Me.cmdcancel)
        Me.Controls.Add(Me.cmdok)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formtempinputs"
        Me.Text = "Raw Material Temperature Inputs"
        Me.ResumeLayout(False)

    End Sub

End Class
