' Gathers pavement layer inputs on one step of a multi-form wizard, draws a layered cross-section
' of them, and keeps the chosen subgrade's three material values in public fields. Back and Next
' only hide this form and show a sibling form held by formTOC, so its control values survive
' between visits. Entering the form sets the unit labels from frmGeneral.unittype. The redraw
' button converts the thicknesses to whole drawing units and passes them to showpavementsystem,
' which stacks one strip per unit.
Imports System.ComponentModel
Public Class formpavementdimensions
	''' <summary>
	''' These three fields are set only when the subgrade combo box text matches a case in
	''' cbosubbase_TextChanged, and they stay 0 until then.
	''' </summary>
	Public subgraderow As Double
	Public subgradek As Double
	Public subgradecp As Double

	Private Sub cmdback_Click(sender As Object, e As EventArgs) Handles cmdback.Click

		Me.Hide()
		formTOC.frmGeneral.Show()
	End Sub

	''' <summary>
	''' When frmGeneral.programclose is True, the close is cancelled and the form is hidden instead,
	''' so this instance can still be shown later; otherwise the close goes ahead.
	''' </summary>
	Private Sub frmpavementdimensions_closing(sender As Object, e As CancelEventArgs) Handles Me.Closing

		If formTOC.frmGeneral.programclose = True Then
			e.Cancel = True
			Me.Hide()
		End If

	End Sub

	Private Sub cmdnext_Click(sender As Object, e As EventArgs) Handles cmdnext.Click

		Me.Hide()
		formTOC.frmmixtureproportioninputs.Show()
	End Sub

	''' <summary>
	''' Unit type 1 shows inches and any other value shows millimetres; the redraw code follows the
	''' same split.
	''' </summary>
	Private Sub formpavementdimensions_Enter(sender As Object, e As EventArgs) Handles Me.Enter
		If formTOC.frmGeneral.unittype = 1 Then
			lblpavementthicknessunits.Text = "inches"
			lblsubbase1thicknessunits.Text = "inches"
			lblsubbase2thicknessunits.Text = "inches"
		Else
			lblpavementthicknessunits.Text = "mm"
			lblsubbase1thicknessunits.Text = "mm"
			lblsubbase2thicknessunits.Text = "mm"
		End If
	End Sub

	''' <summary>
	''' The "Concrete" cases further down are matched only if that text is typed into the box,
	''' because it is not added to the list here.
	''' </summary>
	Private Sub formpavementdimensions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		cbosubgrade.Items.Add("Clay")
		cbosubgrade.Items.Add("Granite")
		cbosubgrade.Items.Add("Limestone")
		cbosubgrade.Items.Add("Marble")
		cbosubgrade.Items.Add("Quartzite")
		cbosubgrade.Items.Add("Sandstone")
		cbosubgrade.Items.Add("Sand")
		cbosubgrade.Items.Add("Top Soil")
	End Sub

	Private Sub cmdredrawpavement_Click(sender As Object, e As EventArgs) Handles cmdredrawpavement.Click
		Dim pavementthickness As Integer
		Dim subbase1thickness As Integer
		Dim subbase2thickness As Integer
		'Re-draw the pavement system if the user indicates the thickness has been changed
		Try

			' Millimetres are converted to inches and rounded so that one drawn strip is one inch.
			' For example, 254 mm times 0.03937 gives 10.0, which draws 10 strips.
			If formTOC.frmGeneral.unittype = 0 Then
				pavementthickness = CInt(Math.Round((CDbl(nudpavementthickness.Value) * 0.03937007874), 0))
				subbase1thickness = CInt(Math.Round((CDbl(nudsubbase1thickness.Value) * 0.03937007874), 0))
				subbase2thickness = CInt(Math.Round((CDbl(nudsubbase2thickness.Value) * 0.03937007874), 0))
			Else
				' Inch values go to CInt directly, which also rounds.
				pavementthickness = CInt(Me.nudpavementthickness.Value)
				subbase1thickness = CInt(Me.nudsubbase1thickness.Value)
				subbase2thickness = CInt(Me.nudsubbase2thickness.Value)
			End If

		Catch ex As Exception

		End Try

		' If the conversion above threw, the thicknesses stay 0; the layer loops then do nothing
		' and only the background and subgrade are painted.
		Try

			showpavementsystem(pavementthickness, subbase1thickness, subbase2thickness)
		Catch

		End Try

	End Sub

	Public Sub showpavementsystem(pavementthickness As Integer, subbase1thickness As Integer, subbase2thickness As Integer)

		Dim g As Graphics, bkcolor As SolidBrush, linecolor As SolidBrush
		Dim greencolor As SolidBrush, browncolor As SolidBrush, darkyellowcolor As SolidBrush, lightyellowcolor As SolidBrush
		Dim grayfont As Font
		Dim scalefactor As Integer, i As Integer
		Dim layerabovestart As Integer

		Dim subgradematerial As System.Drawing.Color

		' Drawing goes straight onto the frame's surface and is not kept, so it is erased whenever
		' the control repaints.
		g = frapavementsystemdrawing.CreateGraphics

		bkcolor = New SolidBrush(Color.White)
		linecolor = New SolidBrush(Color.FromArgb(0, 0, 0))
		greencolor = New SolidBrush(Color.FromArgb(150, 130, 70))
		browncolor = New SolidBrush(Color.FromArgb(114, 89, 11))
		darkyellowcolor = New SolidBrush(Color.FromArgb(155, 118, 1))
		lightyellowcolor = New SolidBrush(Color.FromArgb(200, 200, 200))


		grayfont = New Font(Font, FontStyle.Bold)
		scalefactor = 4

		g.FillRectangle(bkcolor, 15, 20, frapavementsystemdrawing.Width - 30, frapavementsystemdrawing.Height - 35)

		' Each unit of thickness is one strip scalefactor (4 px) high, so the first pavement strip
		' starts at y = 34.
		For i = 1 To pavementthickness
			layerabovestart = i * scalefactor + 30
			g.FillRectangle(lightyellowcolor, 25, layerabovestart, frapavementsystemdrawing.Width - 50, scalefactor)
		Next
		' The label uses the white background brush, so it shows only over darker strips.
		g.DrawString("Concrete", Font, bkcolor, 60, 35)

		For i = 1 To subbase1thickness
			' Subbase strips start below all the pavement strips. With pavement 10 and subbase 6,
			' they run from y = 74 to y = 94.
			layerabovestart = i * scalefactor + pavementthickness * scalefactor + 30
			' A subbase type that matches no case paints no strips, but its label is still drawn.
			Select Case cbosubbase1type.Text
				Case "Asphalt Concrete"
					g.FillRectangle(linecolor, 25, layerabovestart, frapavementsystemdrawing.Width - 50, scalefactor)
				Case "Cement Stabilized"
					g.FillRectangle(greencolor, 25, layerabovestart, frapavementsystemdrawing.Width - 50, scalefactor)
				Case "Asphalt Stabilized"
					g.FillRectangle(browncolor, 25, layerabovestart, frapavementsystemdrawing.Width - 50, scalefactor)
				Case "Granular"
					g.FillRectangle(darkyellowcolor, 25, layerabovestart, frapavementsystemdrawing.Width - 50, scalefactor)
				Case "Existing Concrete (Bonded Overlay)"
					g.FillRectangle(lightyellowcolor, 25, layerabovestart, frapavementsystemdrawing.Width - 50, scalefactor)
			End Select
		Next
		g.DrawString(cbosubbase1type.Text, Font, bkcolor, 60, 30 + pavementthickness * scalefactor)


		'Draw the second subbase depending on if the check box is checked
		If chksecondsubbase.Checked = True Then
			For i = 1 To subbase2thickness
				' Second-subbase strips are offset by both layers above them.
				layerabovestart = i * scalefactor + pavementthickness * scalefactor + 30 + subbase1thickness * scalefactor
				Select Case cbosubbase2type.Text
					Case "Asphalt Concrete"
						g.FillRectangle(linecolor, 25, layerabovestart, frapavementsystemdrawing.Width - 50, scalefactor)
					Case "Cement Stabilized"
						g.FillRectangle(greencolor, 25, layerabovestart, frapavementsystemdrawing.Width - 50, scalefactor)
					Case "Asphalt Stabilized"
						g.FillRectangle(browncolor, 25, layerabovestart, frapavementsystemdrawing.Width - 50, scalefactor)
					Case "Granular"
						g.FillRectangle(darkyellowcolor, 25, layerabovestart, frapavementsystemdrawing.Width - 50, scalefactor)
					Case "Existing Concrete (Unbonded Overlay)"
						g.FillRectangle(lightyellowcolor, 25, layerabovestart, frapavementsystemdrawing.Width - 50, scalefactor)
				End Select
			Next
			g.DrawString(cbosubbase2type.Text, Font, bkcolor, 60, 30 + pavementthickness * scalefactor + subbase1thickness * scalefactor)
		End If

		' Text that matches no case leaves the default Color value, so the subgrade fill may be
		' invisible.
		Select Case cbosubgrade.Text
			Case "Clay"
				subgradematerial = Color.DarkOliveGreen
			Case "Granite"
				subgradematerial = Color.LightSalmon
			Case "Limestone"
				subgradematerial = Color.Tan
			Case "Marble"
				subgradematerial = Color.Beige
			Case "Quartzite"
				subgradematerial = Color.Maroon
			Case "Sandstone"
				subgradematerial = Color.IndianRed
			Case "Sand"
				subgradematerial = Color.Yellow
			Case "Top Soil"
				subgradematerial = Color.Brown
			Case "Concrete"
				subgradematerial = Color.FromArgb(200, 200, 200)
		End Select

		Dim SoilColor As New SolidBrush(subgradematerial)

		' layerabovestart still holds the top of the last strip drawn, so the subgrade begins
		' right beneath it and fills to 20 px above the frame bottom. In the example above, that
		' is y = 98. With every thickness 0, it begins at y = 4.
		g.FillRectangle(SoilColor, 25, layerabovestart + scalefactor, frapavementsystemdrawing.Width - 50, frapavementsystemdrawing.Height - layerabovestart - scalefactor - 20)

		g.DrawString(cbosubgrade.Text, Font, bkcolor, 60, layerabovestart + scalefactor + 5)

		' Every brush, the font and the Graphics object created here are disposed before
		' returning.
		SoilColor.Dispose()
		grayfont.Dispose()
		lightyellowcolor.Dispose()
		darkyellowcolor.Dispose()
		browncolor.Dispose()
		greencolor.Dispose()
		linecolor.Dispose()
		bkcolor.Dispose()
		g.Dispose()

	End Sub

	''' <summary>
	''' This toggles only the second subbase controls; the drawing changes on the next redraw.
	''' </summary>
	Private Sub chksecondsubbase_CheckedChanged(sender As Object, e As EventArgs) Handles chksecondsubbase.CheckedChanged
		If chksecondsubbase.Checked = True Then
			lblsubbase2type.Visible = True
			cbosubbase2type.Visible = True
			lblsubbase2thickness.Visible = True
			lblsubbase2thicknessunits.Visible = True
			nudsubbase2thickness.Visible = True
		Else
			lblsubbase2type.Visible = False
			cbosubbase2type.Visible = False
			lblsubbase2thickness.Visible = False
			lblsubbase2thicknessunits.Visible = False
			nudsubbase2thickness.Visible = False
		End If

	End Sub

	''' <summary>
	''' Despite its name, this handles the subgrade box. Each listed material sets all three fields
	''' together, and unmatched text keeps the previous values.
	''' </summary>
	Private Sub cbosubbase_TextChanged(sender As Object, e As EventArgs) Handles cbosubgrade.TextChanged
		Select Case cbosubgrade.Text
			Case "Clay"
				subgraderow = 1460
				subgradek = 1.3
				subgradecp = 880
			Case "Granite"
				subgraderow = 2630
				subgradek = 2.79
				subgradecp = 775
			Case "Limestone"
				subgraderow = 2320
				subgradek = 2.15
				subgradecp = 810
			Case "Marble"
				subgraderow = 2680
				subgradek = 2.8
				subgradecp = 830
			Case "Quartzite"
				subgraderow = 2640
				subgradek = 5.38
				subgradecp = 1105
			Case "Sandstone"
				subgraderow = 2150
				subgradek = 2.9
				subgradecp = 745
			Case "Sand"
				subgraderow = 1515
				subgradek = 0.27
				subgradecp = 800
			Case "Top Soil"
				subgraderow = 2050
				subgradek = 0.52
				subgradecp = 1840
			Case "Concrete"
				subgraderow = 2000
				subgradek = 1.8
				subgradecp = 1800
		End Select
	End Sub
End Class
