Partial Class Main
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
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lstNU As System.Windows.Forms.ListBox
    Friend WithEvents lstNV As System.Windows.Forms.ListBox
    Friend WithEvents txtOne As System.Windows.Forms.TextBox
    Friend WithEvents txtFrom As System.Windows.Forms.TextBox
    Friend WithEvents txtStep As System.Windows.Forms.TextBox
    Friend WithEvents btnFixV As System.Windows.Forms.Button
    Friend WithEvents txtTo As System.Windows.Forms.TextBox
    Friend WithEvents btnFixU As System.Windows.Forms.Button
    Friend WithEvents rbLoop As System.Windows.Forms.RadioButton
    Friend WithEvents rbOne As System.Windows.Forms.RadioButton
    Friend WithEvents btnClearU As System.Windows.Forms.Button
    Friend WithEvents btnClearV As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtAlpha As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtElasticModulus As System.Windows.Forms.TextBox
    Friend WithEvents txtPoissonR As System.Windows.Forms.TextBox
    Friend WithEvents txtDensity As System.Windows.Forms.TextBox
    Friend WithEvents txtSpecificHeat As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtLx As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtLy As System.Windows.Forms.TextBox
    Friend WithEvents txthx As System.Windows.Forms.TextBox
    Friend WithEvents txthy As System.Windows.Forms.TextBox
    Friend WithEvents txtRefTemp As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtConductivity As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblUL As System.Windows.Forms.Label
    Friend WithEvents lblUR As System.Windows.Forms.Label
    Friend WithEvents lblBL As System.Windows.Forms.Label
    Friend WithEvents lblBR As System.Windows.Forms.Label
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtLoadFile As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lstNU = New System.Windows.Forms.ListBox()
        Me.txtOne = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFrom = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtStep = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnFixV = New System.Windows.Forms.Button()
        Me.txtTo = New System.Windows.Forms.TextBox()
        Me.btnFixU = New System.Windows.Forms.Button()
        Me.rbLoop = New System.Windows.Forms.RadioButton()
        Me.rbOne = New System.Windows.Forms.RadioButton()
        Me.lstNV = New System.Windows.Forms.ListBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnClearU = New System.Windows.Forms.Button()
        Me.btnClearV = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtAlpha = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtElasticModulus = New System.Windows.Forms.TextBox()
        Me.txtPoissonR = New System.Windows.Forms.TextBox()
        Me.txtDensity = New System.Windows.Forms.TextBox()
        Me.txtSpecificHeat = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtLx = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtLy = New System.Windows.Forms.TextBox()
        Me.txthx = New System.Windows.Forms.TextBox()
        Me.txthy = New System.Windows.Forms.TextBox()
        Me.txtRefTemp = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtConductivity = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblUL = New System.Windows.Forms.Label()
        Me.lblUR = New System.Windows.Forms.Label()
        Me.lblBL = New System.Windows.Forms.Label()
        Me.lblBR = New System.Windows.Forms.Label()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.txtLoadFile = New System.Windows.Forms.TextBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(10, 410)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(616, 46)
        Me.btnOK.TabIndex = 20
        Me.btnOK.Text = "&Run Analysis"
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.Location = New System.Drawing.Point(10, 466)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(607, 18)
        Me.lblInfo.TabIndex = 8
        Me.lblInfo.Text = "Ready!"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(10, 484)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(616, 28)
        Me.ProgressBar1.TabIndex = 33
        '
        'lstNU
        '
        Me.lstNU.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstNU.ItemHeight = 16
        Me.lstNU.Location = New System.Drawing.Point(278, 216)
        Me.lstNU.Name = "lstNU"
        Me.lstNU.Size = New System.Drawing.Size(164, 132)
        Me.lstNU.TabIndex = 34
        '
        'txtOne
        '
        Me.txtOne.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtOne.Location = New System.Drawing.Point(67, 253)
        Me.txtOne.Name = "txtOne"
        Me.txtOne.Size = New System.Drawing.Size(58, 22)
        Me.txtOne.TabIndex = 13
        Me.txtOne.Text = "1"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(10, 253)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 19)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "Node :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(10, 189)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 18)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "Fix Nodes"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.Location = New System.Drawing.Point(134, 253)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 19)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "From :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFrom
        '
        Me.txtFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtFrom.Enabled = False
        Me.txtFrom.Location = New System.Drawing.Point(192, 253)
        Me.txtFrom.Name = "txtFrom"
        Me.txtFrom.Size = New System.Drawing.Size(58, 22)
        Me.txtFrom.TabIndex = 14
        Me.txtFrom.Text = "1"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.Location = New System.Drawing.Point(144, 281)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 18)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "To :"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtStep
        '
        Me.txtStep.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtStep.Enabled = False
        Me.txtStep.Location = New System.Drawing.Point(192, 309)
        Me.txtStep.Name = "txtStep"
        Me.txtStep.Size = New System.Drawing.Size(58, 22)
        Me.txtStep.TabIndex = 16
        Me.txtStep.Text = "1"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.Location = New System.Drawing.Point(134, 309)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 18)
        Me.Label7.TabIndex = 37
        Me.Label7.Text = "Step :"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnFixV
        '
        Me.btnFixV.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnFixV.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnFixV.Location = New System.Drawing.Point(144, 355)
        Me.btnFixV.Name = "btnFixV"
        Me.btnFixV.Size = New System.Drawing.Size(106, 37)
        Me.btnFixV.TabIndex = 18
        Me.btnFixV.Text = "Fix V"
        '
        'txtTo
        '
        Me.txtTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTo.Enabled = False
        Me.txtTo.Location = New System.Drawing.Point(192, 281)
        Me.txtTo.Name = "txtTo"
        Me.txtTo.Size = New System.Drawing.Size(58, 22)
        Me.txtTo.TabIndex = 15
        Me.txtTo.Text = "41"
        '
        'btnFixU
        '
        Me.btnFixU.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnFixU.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnFixU.Location = New System.Drawing.Point(19, 355)
        Me.btnFixU.Name = "btnFixU"
        Me.btnFixU.Size = New System.Drawing.Size(106, 37)
        Me.btnFixU.TabIndex = 17
        Me.btnFixU.Text = "Fix U"
        '
        'rbLoop
        '
        Me.rbLoop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rbLoop.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbLoop.Location = New System.Drawing.Point(144, 216)
        Me.rbLoop.Name = "rbLoop"
        Me.rbLoop.Size = New System.Drawing.Size(96, 19)
        Me.rbLoop.TabIndex = 12
        Me.rbLoop.Text = "by a loop"
        '
        'rbOne
        '
        Me.rbOne.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rbOne.Checked = True
        Me.rbOne.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbOne.Location = New System.Drawing.Point(19, 216)
        Me.rbOne.Name = "rbOne"
        Me.rbOne.Size = New System.Drawing.Size(96, 19)
        Me.rbOne.TabIndex = 11
        Me.rbOne.TabStop = True
        Me.rbOne.Text = "one by one"
        '
        'lstNV
        '
        Me.lstNV.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstNV.ItemHeight = 16
        Me.lstNV.Location = New System.Drawing.Point(461, 216)
        Me.lstNV.Name = "lstNV"
        Me.lstNV.Size = New System.Drawing.Size(163, 132)
        Me.lstNV.TabIndex = 34
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(278, 189)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(154, 18)
        Me.Label8.TabIndex = 39
        Me.Label8.Text = "List of Nodes for U"
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(461, 189)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(153, 18)
        Me.Label9.TabIndex = 39
        Me.Label9.Text = "List of Nodes for V"
        '
        'btnClearU
        '
        Me.btnClearU.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnClearU.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClearU.Location = New System.Drawing.Point(278, 364)
        Me.btnClearU.Name = "btnClearU"
        Me.btnClearU.Size = New System.Drawing.Size(164, 28)
        Me.btnClearU.TabIndex = 21
        Me.btnClearU.Text = "Clear all U"
        '
        'btnClearV
        '
        Me.btnClearV.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnClearV.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClearV.Location = New System.Drawing.Point(461, 364)
        Me.btnClearV.Name = "btnClearV"
        Me.btnClearV.Size = New System.Drawing.Size(163, 28)
        Me.btnClearV.TabIndex = 22
        Me.btnClearV.Text = "Clear all V"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(394, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(172, 74)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "Node numbering must start with 1 at top-left corner and incremented by 1 from lef" & _
    "t to right. Continue  numbering from top to bottom."
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(192, 9)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(134, 19)
        Me.Label16.TabIndex = 66
        Me.Label16.Text = "Material                     :"
        '
        'txtAlpha
        '
        Me.txtAlpha.Location = New System.Drawing.Point(230, 28)
        Me.txtAlpha.Name = "txtAlpha"
        Me.txtAlpha.Size = New System.Drawing.Size(96, 22)
        Me.txtAlpha.TabIndex = 5
        Me.txtAlpha.Text = "0.00001"
        Me.txtAlpha.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label19.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label19.Location = New System.Drawing.Point(192, 28)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(39, 24)
        Me.Label19.TabIndex = 60
        Me.Label19.Text = "a ="
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label22.Location = New System.Drawing.Point(192, 55)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(29, 17)
        Me.Label22.TabIndex = 61
        Me.Label22.Text = "E ="
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label23.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label23.Location = New System.Drawing.Point(192, 83)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(37, 24)
        Me.Label23.TabIndex = 62
        Me.Label23.Text = "n ="
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label24.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label24.Location = New System.Drawing.Point(192, 111)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(37, 24)
        Me.Label24.TabIndex = 59
        Me.Label24.Text = "r ="
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtElasticModulus
        '
        Me.txtElasticModulus.Location = New System.Drawing.Point(230, 55)
        Me.txtElasticModulus.Name = "txtElasticModulus"
        Me.txtElasticModulus.Size = New System.Drawing.Size(96, 22)
        Me.txtElasticModulus.TabIndex = 6
        Me.txtElasticModulus.Text = "34473790000"
        Me.txtElasticModulus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPoissonR
        '
        Me.txtPoissonR.Location = New System.Drawing.Point(230, 83)
        Me.txtPoissonR.Name = "txtPoissonR"
        Me.txtPoissonR.Size = New System.Drawing.Size(96, 22)
        Me.txtPoissonR.TabIndex = 7
        Me.txtPoissonR.Text = "0.2"
        Me.txtPoissonR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDensity
        '
        Me.txtDensity.Location = New System.Drawing.Point(230, 111)
        Me.txtDensity.Name = "txtDensity"
        Me.txtDensity.Size = New System.Drawing.Size(96, 22)
        Me.txtDensity.TabIndex = 8
        Me.txtDensity.Text = "2185.6"
        Me.txtDensity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSpecificHeat
        '
        Me.txtSpecificHeat.Location = New System.Drawing.Point(230, 138)
        Me.txtSpecificHeat.Name = "txtSpecificHeat"
        Me.txtSpecificHeat.Size = New System.Drawing.Size(96, 22)
        Me.txtSpecificHeat.TabIndex = 9
        Me.txtSpecificHeat.Text = "1050"
        Me.txtSpecificHeat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label25.Location = New System.Drawing.Point(192, 138)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(27, 17)
        Me.Label25.TabIndex = 57
        Me.Label25.Text = "c ="
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(10, 9)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(153, 19)
        Me.Label20.TabIndex = 53
        Me.Label20.Text = "Dimensions                   :"
        '
        'txtLx
        '
        Me.txtLx.Location = New System.Drawing.Point(67, 28)
        Me.txtLx.Name = "txtLx"
        Me.txtLx.Size = New System.Drawing.Size(87, 22)
        Me.txtLx.TabIndex = 0
        Me.txtLx.Text = "2.5"
        Me.txtLx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(29, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 17)
        Me.Label3.TabIndex = 46
        Me.Label3.Text = "Lx ="
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label10.Location = New System.Drawing.Point(29, 55)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(35, 17)
        Me.Label10.TabIndex = 45
        Me.Label10.Text = "Ly ="
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label11.Location = New System.Drawing.Point(29, 83)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 17)
        Me.Label11.TabIndex = 47
        Me.Label11.Text = "hx ="
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label12.Location = New System.Drawing.Point(29, 111)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 17)
        Me.Label12.TabIndex = 48
        Me.Label12.Text = "hy ="
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtLy
        '
        Me.txtLy.Location = New System.Drawing.Point(67, 55)
        Me.txtLy.Name = "txtLy"
        Me.txtLy.Size = New System.Drawing.Size(87, 22)
        Me.txtLy.TabIndex = 1
        Me.txtLy.Text = "2.5"
        Me.txtLy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txthx
        '
        Me.txthx.Location = New System.Drawing.Point(67, 83)
        Me.txthx.Name = "txthx"
        Me.txthx.Size = New System.Drawing.Size(87, 22)
        Me.txthx.TabIndex = 2
        Me.txthx.Text = "0.0625"
        Me.txthx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txthy
        '
        Me.txthy.Location = New System.Drawing.Point(67, 111)
        Me.txthy.Name = "txthy"
        Me.txthy.Size = New System.Drawing.Size(87, 22)
        Me.txthy.TabIndex = 3
        Me.txthy.Text = "0.0625"
        Me.txthy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRefTemp
        '
        Me.txtRefTemp.Location = New System.Drawing.Point(106, 138)
        Me.txtRefTemp.Name = "txtRefTemp"
        Me.txtRefTemp.Size = New System.Drawing.Size(48, 22)
        Me.txtRefTemp.TabIndex = 4
        Me.txtRefTemp.Text = "20"
        Me.txtRefTemp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label13.Location = New System.Drawing.Point(29, 138)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(78, 17)
        Me.Label13.TabIndex = 49
        Me.Label13.Text = "RefTemp ="
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtConductivity
        '
        Me.txtConductivity.Location = New System.Drawing.Point(230, 166)
        Me.txtConductivity.Name = "txtConductivity"
        Me.txtConductivity.Size = New System.Drawing.Size(96, 22)
        Me.txtConductivity.TabIndex = 10
        Me.txtConductivity.Text = "6"
        Me.txtConductivity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label26.Location = New System.Drawing.Point(192, 166)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(27, 17)
        Me.Label26.TabIndex = 58
        Me.Label26.Text = "k ="
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(384, 28)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(202, 129)
        Me.PictureBox1.TabIndex = 67
        Me.PictureBox1.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(480, 148)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(22, 17)
        Me.Label15.TabIndex = 70
        Me.Label15.Text = "Lx"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(576, 83)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(23, 17)
        Me.Label17.TabIndex = 69
        Me.Label17.Text = "Ly"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUL
        '
        Me.lblUL.BackColor = System.Drawing.SystemColors.Info
        Me.lblUL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUL.ForeColor = System.Drawing.Color.Black
        Me.lblUL.Location = New System.Drawing.Point(365, 18)
        Me.lblUL.Name = "lblUL"
        Me.lblUL.Size = New System.Drawing.Size(57, 22)
        Me.lblUL.TabIndex = 68
        Me.lblUL.Text = "(node #)"
        Me.lblUL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUR
        '
        Me.lblUR.BackColor = System.Drawing.SystemColors.Info
        Me.lblUR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUR.ForeColor = System.Drawing.Color.Black
        Me.lblUR.Location = New System.Drawing.Point(547, 18)
        Me.lblUR.Name = "lblUR"
        Me.lblUR.Size = New System.Drawing.Size(58, 22)
        Me.lblUR.TabIndex = 68
        Me.lblUR.Text = "(node #)"
        Me.lblUR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBL
        '
        Me.lblBL.BackColor = System.Drawing.SystemColors.Info
        Me.lblBL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBL.ForeColor = System.Drawing.Color.Black
        Me.lblBL.Location = New System.Drawing.Point(365, 148)
        Me.lblBL.Name = "lblBL"
        Me.lblBL.Size = New System.Drawing.Size(57, 22)
        Me.lblBL.TabIndex = 68
        Me.lblBL.Text = "(node #)"
        Me.lblBL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBR
        '
        Me.lblBR.BackColor = System.Drawing.SystemColors.Info
        Me.lblBR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBR.ForeColor = System.Drawing.Color.Black
        Me.lblBR.Location = New System.Drawing.Point(547, 148)
        Me.lblBR.Name = "lblBR"
        Me.lblBR.Size = New System.Drawing.Size(58, 22)
        Me.lblBR.TabIndex = 68
        Me.lblBR.Text = "(node #)"
        Me.lblBR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnBrowse
        '
        Me.btnBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBrowse.Location = New System.Drawing.Point(365, 124)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(259, 37)
        Me.btnBrowse.TabIndex = 19
        Me.btnBrowse.Text = "Browse for Thermal Loading File..."
        '
        'txtLoadFile
        '
        Me.txtLoadFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtLoadFile.BackColor = System.Drawing.SystemColors.Info
        Me.txtLoadFile.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLoadFile.Location = New System.Drawing.Point(10, 124)
        Me.txtLoadFile.Multiline = True
        Me.txtLoadFile.Name = "txtLoadFile"
        Me.txtLoadFile.ReadOnly = True
        Me.txtLoadFile.Size = New System.Drawing.Size(345, 37)
        Me.txtLoadFile.TabIndex = 71
        Me.txtLoadFile.Text = "Load File Properties:"
        '
        'Main
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(636, 516)
        Me.Controls.Add(Me.txtLoadFile)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.lblUL)
        Me.Controls.Add(Me.txtAlpha)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.txtElasticModulus)
        Me.Controls.Add(Me.txtPoissonR)
        Me.Controls.Add(Me.txtDensity)
        Me.Controls.Add(Me.txtSpecificHeat)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.txtLx)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtLy)
        Me.Controls.Add(Me.txthx)
        Me.Controls.Add(Me.txthy)
        Me.Controls.Add(Me.txtRefTemp)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtConductivity)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.txtOne)
        Me.Controls.Add(Me.txtFrom)
        Me.Controls.Add(Me.txtStep)
        Me.Controls.Add(Me.txtTo)
        Me.Controls.Add(Me.rbOne)
        Me.Controls.Add(Me.lblUR)
        Me.Controls.Add(Me.lblBL)
        Me.Controls.Add(Me.lblBR)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.rbLoop)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstNU)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnFixV)
        Me.Controls.Add(Me.btnFixU)
        Me.Controls.Add(Me.lstNV)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnClearU)
        Me.Controls.Add(Me.btnClearV)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(120, 166)
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FDM"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
