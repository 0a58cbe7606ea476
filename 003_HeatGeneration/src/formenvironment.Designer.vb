Partial Public Class formenvironment
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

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
    Friend WithEvents lbllocation As System.Windows.Forms.Label
    Friend WithEvents tabweather As System.Windows.Forms.TabControl
    Friend WithEvents tabtemp As System.Windows.Forms.TabPage
    Friend WithEvents tabhumidity As System.Windows.Forms.TabPage
    Friend WithEvents tabwind As System.Windows.Forms.TabPage
    Friend WithEvents tabcloud As System.Windows.Forms.TabPage
    Friend WithEvents tabyeartemp As System.Windows.Forms.TabPage
    Friend WithEvents chkmanualtemp As System.Windows.Forms.CheckBox
    Friend WithEvents chkmanualhumidity As System.Windows.Forms.CheckBox
    Friend WithEvents chkmanualwind As System.Windows.Forms.CheckBox
    Friend WithEvents chkmanualcloud As System.Windows.Forms.CheckBox
    Friend WithEvents chkmanualyearlytemp As System.Windows.Forms.CheckBox
    Friend WithEvents dgtemp As System.Windows.Forms.DataGridView
    Friend WithEvents dghumidity As System.Windows.Forms.DataGridView
    Friend WithEvents dgwind As System.Windows.Forms.DataGridView
    Friend WithEvents dgcloud As System.Windows.Forms.DataGridView
    Friend WithEvents dgyeartemp As System.Windows.Forms.DataGridView
    Friend WithEvents lblpointsperyear As System.Windows.Forms.Label
    Friend WithEvents cbotemppointsperyear As System.Windows.Forms.ComboBox
    Friend WithEvents cmdback As System.Windows.Forms.Button
    Friend WithEvents cmdnext As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lbllocation = New System.Windows.Forms.Label()
        Me.tabweather = New System.Windows.Forms.TabControl()
        Me.tabtemp = New System.Windows.Forms.TabPage()
        Me.tabhumidity = New System.Windows.Forms.TabPage()
        Me.tabwind = New System.Windows.Forms.TabPage()
        Me.tabcloud = New System.Windows.Forms.TabPage()
        Me.tabyeartemp = New System.Windows.Forms.TabPage()
        Me.chkmanualtemp = New System.Windows.Forms.CheckBox()
        Me.chkmanualhumidity = New System.Windows.Forms.CheckBox()
        Me.chkmanualwind = New System.Windows.Forms.CheckBox()
        Me.chkmanualcloud = New System.Windows.Forms.CheckBox()
        Me.chkmanualyearlytemp = New System.Windows.Forms.CheckBox()
        Me.dgtemp = New System.Windows.Forms.DataGridView()
        Me.dghumidity = New System.Windows.Forms.DataGridView()
        Me.dgwind = New System.Windows.Forms.DataGridView()
        Me.dgcloud = New System.Windows.Forms.DataGridView()
        Me.dgyeartemp = New System.Windows.Forms.DataGridView()
        Me.lblpointsperyear = New System.Windows.Forms.Label()
        Me.cbotemppointsperyear = New System.Windows.Forms.ComboBox()
        Me.cmdback = New System.Windows.Forms.Button()
        Me.cmdnext = New System.Windows.Forms.Button()
        Me.tabweather.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbllocation
        '
        Me.lbllocation.AutoSize = True
        Me.lbllocation.Location = New System.Drawing.Point(12, 12)
        Me.lbllocation.Name = "lbllocation"
        Me.lbllocation.TabIndex = 0
        '
        'tabweather
        '
        Me.tabweather.Controls.Add(Me.tabtemp)
        Me.tabweather.Controls.Add(Me.tabhumidity)
        Me.tabweather.Controls.Add(Me.tabwind)
        Me.tabweather.Controls.Add(Me.tabcloud)
        Me.tabweather.Controls.Add(Me.tabyeartemp)
        Me.tabweather.Location = New System.Drawing.Point(12, 40)
        Me.tabweather.Name = "tabweather"
        Me.tabweather.SelectedIndex = 0
        Me.tabweather.Size = New System.Drawing.Size(760, 560)
        Me.tabweather.TabIndex = 1
        '
        'tabtemp, tabhumidity, tabwind, tabcloud, tabyeartemp: a manual box above a table
        '
        Me.tabtemp.Controls.Add(Me.chkmanualtemp)
        Me.tabtemp.Controls.Add(Me.dgtemp)
        Me.tabtemp.Name = "tabtemp"
        Me.tabtemp.Text = "Temperature"
        Me.tabhumidity.Controls.Add(Me.chkmanualhumidity)
        Me.tabhumidity.Controls.Add(Me.dghumidity)
        Me.tabhumidity.Name = "tabhumidity"
        Me.tabhumidity.Text = "Relative Humidity"
        Me.tabwind.Controls.Add(Me.chkmanualwind)
        Me.tabwind.Controls.Add(Me.dgwind)
        Me.tabwind.Name = "tabwind"
        Me.tabwind.Text = "Wind Speed"
        Me.tabcloud.Controls.Add(Me.chkmanualcloud)
        Me.tabcloud.Controls.Add(Me.dgcloud)
        Me.tabcloud.Name = "tabcloud"
        Me.tabcloud.Text = "Cloud Cover"
        Me.tabyeartemp.Controls.Add(Me.chkmanualyearlytemp)
        Me.tabyeartemp.Controls.Add(Me.lblpointsperyear)
        Me.tabyeartemp.Controls.Add(Me.cbotemppointsperyear)
        Me.tabyeartemp.Controls.Add(Me.dgyeartemp)
        Me.tabyeartemp.Name = "tabyeartemp"
        Me.tabyeartemp.Text = "Yearly Temperature"
        Me.chkmanualtemp.AutoSize = True
        Me.chkmanualtemp.Location = New System.Drawing.Point(10, 10)
        Me.chkmanualtemp.Name = "chkmanualtemp"
        Me.chkmanualtemp.Text = "Check to manually enter temperature values"
        Me.chkmanualhumidity.AutoSize = True
        Me.chkmanualhumidity.Location = New System.Drawing.Point(10, 10)
        Me.chkmanualhumidity.Name = "chkmanualhumidity"
        Me.chkmanualhumidity.Text = "Check to manually enter relative humidity values"
        Me.chkmanualwind.AutoSize = True
        Me.chkmanualwind.Location = New System.Drawing.Point(10, 10)
        Me.chkmanualwind.Name = "chkmanualwind"
        Me.chkmanualwind.Text = "Check to manually enter wind speed values"
        Me.chkmanualcloud.AutoSize = True
        Me.chkmanualcloud.Location = New System.Drawing.Point(10, 10)
        Me.chkmanualcloud.Name = "chkmanualcloud"
        Me.chkmanualcloud.Text = "Check to manually enter cloud cover values"
        Me.chkmanualyearlytemp.AutoSize = True
        Me.chkmanualyearlytemp.Location = New System.Drawing.Point(10, 10)
        Me.chkmanualyearlytemp.Name = "chkmanualyearlytemp"
        Me.chkmanualyearlytemp.Text = "Check to manually enter yearly temperature values"
        Me.lblpointsperyear.AutoSize = True
        Me.lblpointsperyear.Location = New System.Drawing.Point(420, 12)
        Me.lblpointsperyear.Name = "lblpointsperyear"
        Me.lblpointsperyear.Text = "Points per year"
        Me.cbotemppointsperyear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbotemppointsperyear.Items.AddRange(New Object() {"12", "24", "52", "365"})
        Me.cbotemppointsperyear.Location = New System.Drawing.Point(540, 8)
        Me.cbotemppointsperyear.Name = "cbotemppointsperyear"
        Me.cbotemppointsperyear.Size = New System.Drawing.Size(80, 21)
        '
        'dgtemp, dghumidity, dgwind, dgcloud, dgyeartemp: read only until the manual box is checked
        '
        For Each grid As System.Windows.Forms.DataGridView In New System.Windows.Forms.DataGridView() {Me.dgtemp, Me.dghumidity, Me.dgwind, Me.dgcloud, Me.dgyeartemp}
            grid.AllowUserToAddRows = False
            grid.AllowUserToDeleteRows = False
            grid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
            grid.Location = New System.Drawing.Point(10, 40)
            grid.ReadOnly = True
            grid.RowHeadersVisible = False
            grid.Size = New System.Drawing.Size(730, 480)
        Next
        Me.dgtemp.Name = "dgtemp"
        Me.dghumidity.Name = "dghumidity"
        Me.dgwind.Name = "dgwind"
        Me.dgcloud.Name = "dgcloud"
        Me.dgyeartemp.Name = "dgyeartemp"
        '
        'cmdback
        '
        Me.cmdback.Location = New System.Drawing.Point(530, 612)
        Me.cmdback.Name = "cmdback"
        Me.cmdback.Size = New System.Drawing.Size(112, 40)
        Me.cmdback.TabIndex = 2
        Me.cmdback.Text = "Back"
        '
        'cmdnext
        '
        Me.cmdnext.Location = New System.Drawing.Point(660, 612)
        Me.cmdnext.Name = "cmdnext"
        Me.cmdnext.Size = New System.Drawing.Size(112, 40)
        Me.cmdnext.TabIndex = 3
        Me.cmdnext.Text = "Next"
        '
        'formenvironment
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(784, 664)
        Me.Controls.Add(Me.lbllocation)
        Me.Controls.Add(Me.tabweather)
        Me.Controls.Add(Me.cmdback)
        Me.Controls.Add(Me.cmdnext)
        Me.Name = "formenvironment"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Environment Inputs"
        Me.tabweather.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
