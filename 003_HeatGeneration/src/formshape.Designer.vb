<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formshape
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents rectangularcolumn As System.Windows.Forms.RadioButton
    Friend WithEvents rectangularfooting As System.Windows.Forms.RadioButton
    Friend WithEvents partiallysubmerged As System.Windows.Forms.RadioButton
    Friend WithEvents rectanglecap As System.Windows.Forms.RadioButton
    Friend WithEvents tshapecap As System.Windows.Forms.RadioButton
    Friend WithEvents circularcolumn As System.Windows.Forms.RadioButton
    Friend WithEvents imgshape As System.Windows.Forms.PictureBox
    Friend WithEvents cmdnext As System.Windows.Forms.Button
    Friend WithEvents cmdback As System.Windows.Forms.Button
    Friend WithEvents frashapeselected As System.Windows.Forms.GroupBox
    Friend WithEvents raddeckuserdefined As System.Windows.Forms.RadioButton
    Friend WithEvents raddeckwoodforms As System.Windows.Forms.RadioButton
    Friend WithEvents radpandeck As System.Windows.Forms.RadioButton
    Friend WithEvents radprecastpanel As System.Windows.Forms.RadioButton
    Friend WithEvents framassconcreteshapes As System.Windows.Forms.GroupBox
    Friend WithEvents frabridgedecktypes As System.Windows.Forms.GroupBox
    Friend WithEvents fraprecast As System.Windows.Forms.GroupBox
    Friend WithEvents radU54 As System.Windows.Forms.RadioButton
    Friend WithEvents radU40 As System.Windows.Forms.RadioButton
    Friend WithEvents radtypeIV As System.Windows.Forms.RadioButton
    Friend WithEvents radboxbeam As System.Windows.Forms.RadioButton

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formshape))
    Me.frashapeselected = New System.Windows.Forms.GroupBox
    Me.imgshape = New System.Windows.Forms.PictureBox
    Me.circularcolumn = New System.Windows.Forms.RadioButton
    Me.tshapecap = New System.Windows.Forms.RadioButton
    Me.rectanglecap = New System.Windows.Forms.RadioButton
    Me.partiallysubmerged = New System.Windows.Forms.RadioButton
    Me.rectangularfooting = New System.Windows.Forms.RadioButton
    Me.rectangularcolumn = New System.Windows.Forms.RadioButton
    Me.cmdnext = New System.Windows.Forms.Button
    Me.cmdback = New System.Windows.Forms.Button
    Me.raddeckuserdefined = New System.Windows.Forms.RadioButton
    Me.raddeckwoodforms = New System.Windows.Forms.RadioButton
    Me.radpandeck = New System.Windows.Forms.RadioButton
    Me.radprecastpanel = New System.Windows.Forms.RadioButton
    Me.framassconcreteshapes = New System.Windows.Forms.GroupBox
    Me.frabridgedecktypes = New System.Windows.Forms.GroupBox
    Me.fraprecast = New System.Windows.Forms.GroupBox
    Me.radU54 = New System.Windows.Forms.RadioButton
    Me.radU40 = New System.Windows.Forms.RadioButton
    Me.radtypeIV = New System.Windows.Forms.RadioButton
    Me.radboxbeam = New System.Windows.Forms.RadioButton
    Me.frashapeselected.SuspendLayout()
    CType(Me.imgshape, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.framassconcreteshapes.SuspendLayout()
    Me.frabridgedecktypes.SuspendLayout()
    Me.fraprecast.SuspendLayout()
    Me.SuspendLayout()
    '
    'frashapeselected
    '
    Me.frashapeselected.Controls.Add(Me.imgshape)
    Me.frashapeselected.Location = New System.Drawing.Point(193, 21)
    Me.frashapeselected.Name = "frashapeselected"
    Me.frashapeselected.Size = New System.Drawing.Size(387, 395)
    Me.frashapeselected.TabIndex = 0
    Me.frashapeselected.TabStop = False
    Me.frashapeselected.Text = "Shape Selected"
    '
    'imgshape
    '
    Me.imgshape.Location = New System.Drawing.Point(20, 21)
    Me.imgshape.Name = "imgshape"
    Me.imgshape.Size = New System.Drawing.Size(352, 359)
    Me.imgshape.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me.imgshape.TabIndex = 6
    Me.imgshape.TabStop = False
    '
    'circularcolumn
    '
    Me.circularcolumn.Location = New System.Drawing.Point(13, 215)
    Me.circularcolumn.Name = "circularcolumn"
    Me.circularcolumn.Size = New System.Drawing.Size(136, 24)
    Me.circularcolumn.TabIndex = 5
    Me.circularcolumn.TabStop = True
    Me.circularcolumn.Text = "Circular Column"
    '
    'tshapecap
    '
    Me.tshapecap.Location = New System.Drawing.Point(13, 180)
    Me.tshapecap.Name = "tshapecap"
    Me.tshapecap.Size = New System.Drawing.Size(136, 25)
    Me.tshapecap.TabIndex = 4
    Me.tshapecap.TabStop = True
    Me.tshapecap.Text = "T-Shaped Bent Cap"
    '
    'rectanglecap
    '
    Me.rectanglecap.Location = New System.Drawing.Point(13, 146)
    Me.rectanglecap.Name = "rectanglecap"
    Me.rectanglecap.Size = New System.Drawing.Size(136, 24)
    Me.rectanglecap.TabIndex = 3
    Me.rectanglecap.TabStop = True
    Me.rectanglecap.Text = "Rectangular Bent Cap"
    '
    'partiallysubmerged
    '
    Me.partiallysubmerged.Location = New System.Drawing.Point(13, 97)
    Me.partiallysubmerged.Name = "partiallysubmerged"
    Me.partiallysubmerged.Size = New System.Drawing.Size(136, 40)
    Me.partiallysubmerged.TabIndex = 2
    Me.partiallysubmerged.TabStop = True
    Me.partiallysubmerged.Text = "Partially Submerged Rectangular Footing"
    '
    'rectangularfooting
    '
    Me.rectangularfooting.Location = New System.Drawing.Point(13, 69)
    Me.rectangularfooting.Name = "rectangularfooting"
    Me.rectangularfooting.Size = New System.Drawing.Size(136, 25)
    Me.rectangularfooting.TabIndex = 1
    Me.rectangularfooting.TabStop = True
    Me.rectangularfooting.Text = "Rectangular Footing"
    '
    'rectangularcolumn
    '
    Me.rectangularcolumn.Location = New System.Drawing.Point(13, 35)
    Me.rectangularcolumn.Name = "rectangularcolumn"
    Me.rectangularcolumn.Size = New System.Drawing.Size(136, 24)
    Me.rectangularcolumn.TabIndex = 0
    Me.rectangularcolumn.TabStop = True
    Me.rectangularcolumn.Text = "Rectangular Column"
    '
    'cmdnext
    '
    Me.cmdnext.Location = New System.Drawing.Point(447, 444)
    Me.cmdnext.Name = "cmdnext"
    Me.cmdnext.Size = New System.Drawing.Size(111, 40)
    Me.cmdnext.TabIndex = 7
    Me.cmdnext.Text = "Next"
    '
    'cmdback
    '
    Me.cmdback.Location = New System.Drawing.Point(320, 444)
    Me.cmdback.Name = "cmdback"
    Me.cmdback.Size = New System.Drawing.Size(112, 40)
    Me.cmdback.TabIndex = 6
    Me.cmdback.Text = "Back"
    '
    'raddeckuserdefined
    '
    Me.raddeckuserdefined.Location = New System.Drawing.Point(7, 187)
    Me.raddeckuserdefined.Name = "raddeckuserdefined"
    Me.raddeckuserdefined.Size = New System.Drawing.Size(160, 28)
    Me.raddeckuserdefined.TabIndex = 10
    Me.raddeckuserdefined.TabStop = True
    Me.raddeckuserdefined.Text = "Generic User Defined Bridge Deck"
    '
    'raddeckwoodforms
    '
    Me.raddeckwoodforms.Location = New System.Drawing.Point(7, 125)
    Me.raddeckwoodforms.Name = "raddeckwoodforms"
    Me.raddeckwoodforms.Size = New System.Drawing.Size(153, 40)
    Me.raddeckwoodforms.TabIndex = 9
    Me.raddeckwoodforms.TabStop = True
    Me.raddeckwoodforms.Text = "Deck Made w/ Removable Wood Forms"
    '
    'radpandeck
    '
    Me.radpandeck.Location = New System.Drawing.Point(7, 76)
    Me.radpandeck.Name = "radpandeck"
    Me.radpandeck.Size = New System.Drawing.Size(153, 43)
    Me.radpandeck.TabIndex = 8
    Me.radpandeck.TabStop = True
    Me.radpandeck.Text = "Deck w/ Metal Pan as Formwork"
    '
    'radprecastpanel
    '
    Me.radprecastpanel.Location = New System.Drawing.Point(7, 35)
    Me.radprecastpanel.Name = "radprecastpanel"
    Me.radprecastpanel.Size = New System.Drawing.Size(142, 24)
    Me.radprecastpanel.TabIndex = 7
    Me.radprecastpanel.TabStop = True
    Me.radprecastpanel.Text = "Deck w/ Precast Panels"
    '
    'framassconcreteshapes
    '
    Me.framassconcreteshapes.Controls.Add(Me.rectangularcolumn)
    Me.framassconcreteshapes.Controls.Add(Me.tshapecap)
    Me.framassconcreteshapes.Controls.Add(Me.rectanglecap)
    Me.framassconcreteshapes.Controls.Add(Me.partiallysubmerged)
    Me.framassconcreteshapes.Controls.Add(Me.circularcolumn)
    Me.framassconcreteshapes.Controls.Add(Me.rectangularfooting)
    Me.framassconcreteshapes.Location = New System.Drawing.Point(7, 21)
    Me.framassconcreteshapes.Name = "framassconcreteshapes"
    Me.framassconcreteshapes.Size = New System.Drawing.Size(173, 395)
    Me.framassconcreteshapes.TabIndex = 7
    Me.framassconcreteshapes.TabStop = False
    Me.framassconcreteshapes.Text = "Mass Concrete Shapes Available"
    '
    'frabridgedecktypes
    '
    Me.frabridgedecktypes.Controls.Add(Me.raddeckuserdefined)
    Me.frabridgedecktypes.Controls.Add(Me.radprecastpanel)
    Me.frabridgedecktypes.Controls.Add(Me.raddeckwoodforms)
    Me.frabridgedecktypes.Controls.Add(Me.radpandeck)
    Me.frabridgedecktypes.Location = New System.Drawing.Point(7, 21)
    Me.frabridgedecktypes.Name = "frabridgedecktypes"
    Me.frabridgedecktypes.Size = New System.Drawing.Size(173, 395)
    Me.frabridgedecktypes.TabIndex = 11
    Me.frabridgedecktypes.TabStop = False
    Me.frabridgedecktypes.Text = "Bridge Deck Types"
    '
    'fraprecast
    '
    Me.fraprecast.Controls.Add(Me.radU54)
    Me.fraprecast.Controls.Add(Me.radU40)
    Me.fraprecast.Controls.Add(Me.radtypeIV)
    Me.fraprecast.Controls.Add(Me.radboxbeam)
    Me.fraprecast.Location = New System.Drawing.Point(7, 21)
    Me.fraprecast.Name = "fraprecast"
    Me.fraprecast.Size = New System.Drawing.Size(173, 395)
    Me.fraprecast.TabIndex = 13
    Me.fraprecast.TabStop = False
    Me.fraprecast.Text = "Precast Concrete Shapes"
    '
    'radU54
    '
    Me.radU54.Location = New System.Drawing.Point(13, 139)
    Me.radU54.Name = "radU54"
    Me.radU54.Size = New System.Drawing.Size(136, 24)
    Me.radU54.TabIndex = 7
    Me.radU54.TabStop = True
    Me.radU54.Text = "U54 Beam"
    '
    'radU40
    '
    Me.radU40.Location = New System.Drawing.Point(13, 90)
    Me.radU40.Name = "radU40"
    Me.radU40.Size = New System.Drawing.Size(136, 40)
    Me.radU40.TabIndex = 6
    Me.radU40.TabStop = True
    Me.radU40.Text = "U40 Beam"
    '
    'radtypeIV
    '
    Me.radtypeIV.Location = New System.Drawing.Point(13, 62)
    Me.radtypeIV.Name = "radtypeIV"
    Me.radtypeIV.Size = New System.Drawing.Size(136, 25)
    Me.radtypeIV.TabIndex = 5
    Me.radtypeIV.TabStop = True
    Me.radtypeIV.Text = "Type IV I-Beam"
    '
    'radboxbeam
    '
    Me.radboxbeam.Location = New System.Drawing.Point(13, 28)
    Me.radboxbeam.Name = "radboxbeam"
    Me.radboxbeam.Size = New System.Drawing.Size(136, 24)
    Me.radboxbeam.TabIndex = 4
    Me.radboxbeam.TabStop = True
    Me.radboxbeam.Text = "Box Beam (Type 5B40)"
    '
    'formshape
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.ClientSize = New System.Drawing.Size(595, 494)
    Me.Controls.Add(Me.frabridgedecktypes)
    Me.Controls.Add(Me.framassconcreteshapes)
    Me.Controls.Add(Me.fraprecast)
    Me.Controls.Add(Me.cmdnext)
    Me.Controls.Add(Me.cmdback)
    Me.Controls.Add(Me.frashapeselected)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "formshape"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Shape Inputs"
    Me.frashapeselected.ResumeLayout(False)
    CType(Me.imgshape, System.ComponentModel.ISupportInitialize).EndInit()
    Me.framassconcreteshapes.ResumeLayout(False)
    Me.frabridgedecktypes.ResumeLayout(False)
    Me.fraprecast.ResumeLayout(False)
    Me.ResumeLayout(False)

    End Sub
End Class
