Partial Public Class forminputcheck
    Inherits System.Windows.Forms.Form
#Region " Code for List of User Input Values"

    'To list the minimum variables for a rectangular column on the form
    Sub listmemberrectcol()
        ' On entry the caller's last row sits at index c - 1 and c equals the row count, so this
        ' fills the second column of that existing row. On exit c is one past the row count, which
        ' is the state the deck, pavement and mixture listers expect when they start with
        ' Items.Add(..., c).
        ListView1.Items.Item(c - 1).SubItems.Add("Rect. column")

        c = c + 1
        ' The second argument of Items.Add is an image index, not a position. The new row is
        ' always appended, so Item(c - 1) reaches it only while c tracks the row count exactly.
        ListView1.Items.Add("Member width", c)
        ListView1.Items.Item(c - 1).SubItems.Add(frmrectangularcolumn.rectcolwidth)
        ListView1.Items.Item(c - 1).SubItems.Add(frmGeneral.unitlength)

        c = c + 1
        ListView1.Items.Add("Member depth", c)
        ListView1.Items.Item(c - 1).SubItems.Add(frmrectangularcolumn.rectcoldepth)
        ListView1.Items.Item(c - 1).SubItems.Add(frmGeneral.unitlength)

        'Check for questionable values
        If frmGeneral.unittype = 1 Then
            ' With frmGeneral.unittype = 1 the limits are in feet. The other branch uses the same
            ' limits converted at 0.3048 m per foot, so 3 ft becomes 0.9144 m and 30 ft becomes
            ' 9.144 m.
            If frmrectangularcolumn.rectcolwidth < 3 Or frmrectangularcolumn.rectcolwidth > 30 Then
                ' The first argument of questionablevalue and defaultvalue follows the order the
                ' rows were added above. Width, added before depth, gets 2 and depth gets 1, so
                ' adding or reordering rows means renumbering these calls.
                questionablevalue(2, 1)
            End If
            If frmrectangularcolumn.rectcoldepth < 3 Or frmrectangularcolumn.rectcoldepth > 30 Then
                questionablevalue(1, 1)
            End If
        Else
            If frmrectangularcolumn.rectcolwidth < 0.9144 Or frmrectangularcolumn.rectcolwidth > 9.144 Then
                questionablevalue(2, 1)
            End If
            If frmrectangularcolumn.rectcoldepth < 0.9144 Or frmrectangularcolumn.rectcoldepth > 9.144 Then
                questionablevalue(1, 1)
            End If
        End If

        'Check for default values. If value not changed and original is the default value then color it with the default colors.
        If Math.Round(frmrectangularcolumn.rectcolwidth * unittype, 4) = frmGeneral.deffrmrectangularcolumnrectcolwidth Then
            defaultvalue(2, 1)
        End If
        If Math.Round(frmrectangularcolumn.rectcoldepth * unittype, 4) = frmGeneral.deffrmrectangularcolumnrectcoldepth Then
            defaultvalue(1, 1)
        End If

        ' This increment waits until after the range and default checks, so c still refers to the
        ' last added row while they run.
        c = c + 1

        If frmrectangularcolumn.chksubmerged.Checked Then
            ListView1.Items.Add("The member is submerged", c)
            ' Inside this block Checked is always True, so the row is marked as default only when
            ' the stored default is also True. An unchecked box adds no row at all.
            If frmrectangularcolumn.chksubmerged.Checked = frmGeneral.deffrmrectangularcolumnchksubmergedChecked Then
                defaultvalue(1, 1)
            End If
            c = c + 1
        End If
    End Sub

    'To list the minimum variables for a rectangular footing on the form
    Sub listmemberrectfoot()
        ListView1.Items.Item(c - 1).SubItems.Add("Rect. footing")

        c = c + 1
        ListView1.Items.Add("Member width", c)
        ListView1.Items.Item(c - 1).SubItems.Add(frmrectangularfooting.rectfootwidth)
        ListView1.Items.Item(c - 1).SubItems.Add(frmGeneral.unitlength)

        c = c + 1
        ListView1.Items.Add("Member length", c)
        ListView1.Items.Item(c - 1).SubItems.Add(frmrectangularfooting.rectfootlength)
        ListView1.Items.Item(c - 1).SubItems.Add(frmGeneral.unitlength)

        c = c + 1
        ListView1.Items.Add("Member depth", c)
        ListView1.Items.Item(c - 1).SubItems.Add(frmrectangularfooting.rectfootdepth)
        ListView1.Items.Item(c - 1).SubItems.Add(frmGeneral.unitlength)

        'Check for questionable values
        If frmGeneral.unittype = 1 Then
            If frmrectangularfooting.rectfootwidth < 3 Or frmrectangularfooting.rectfootwidth > 80 Then
                questionablevalue(3, 1)
            End If
            ' Length is range-checked only for a 3-D analysis, because 2-D ignores it. The default
            ' check for length further down has no such condition.
            If (frmrectangularfooting.rectfootlength < 3 Or frmrectangularfooting.rectfootlength > 80) And frmrectangularfooting.rad3danalysis.Checked Then
                questionablevalue(2, 1)
            End If
            If frmrectangularfooting.rectfootdepth < 3 Or frmrectangularfooting.rectfootdepth > 30 Then
                questionablevalue(1, 1)
            End If
        Else
            ' Metric limits are the feet limits times 0.3048: 3 ft gives 0.9144 m, 80 ft gives
            ' 24.384 m and 30 ft gives 9.144 m.
            If frmrectangularfooting.rectfootwidth < 0.9144 Or frmrectangularfooting.rectfootwidth > 24.384 Then
                questionablevalue(3, 1)
            End If
            If (frmrectangularfooting.rectfootlength < 0.9144 Or frmrectangularfooting.rectfootlength > 24.384) And frmrectangularfooting.rad3danalysis.Checked Then
                questionablevalue(2, 1)
            End If
            If frmrectangularfooting.rectfootdepth < 0.9144 Or frmrectangularfooting.rectfootdepth > 9.144 Then
                questionablevalue(1, 1)
            End If
        End If

        'Check for default values. If value not changed and original is the default value then color it with the default colors.
        If Math.Round(frmrectangularfooting.rectfootwidth * unittype, 4) = frmGeneral.deffrmrectangularfootingrectfootwidth Then
            defaultvalue(3, 1)
        End If
        If Math.Round(frmrectangularfooting.rectfootlength * unittype, 4) = frmGeneral.deffrmrectangularfootingrectfootlength Then
            defaultvalue(2, 1)
        End If
        If Math.Round(frmrectangularfooting.rectfootdepth * unittype, 4) = frmGeneral.deffrmrectangularfootingrectfootdepth Then
            defaultvalue(1, 1)
        End If

        c = c + 1

        If frmrectangularfooting.chksubmerged.Checked Then
            ListView1.Items.Add("The member is submerged", c)
            If frmrectangularfooting.chksubmerged.Checked = frmGeneral.deffrmrectangularfootingchksubmergedChecked Then
                defaultvalue(1, 1)
            End If
            c = c + 1
        End If

        If frmrectangularfooting.chksoil.Checked Then
            ListView1.Items.Add("The member is surrounded by soil", c)
            If frmrectangularfooting.chksoil.Checked = frmGeneral.deffrmrectangularfootingchksoilChecked Then
                defaultvalue(1, 1)
            End If
            c = c + 1
        End If

        If frmrectangularfooting.rad3danalysis.Checked Then
            ListView1.Items.Add("Type of Analysis", c)
            ListView1.Items.Item(c - 1).SubItems.Add("3-d")
            ' The default analysis type is stored as the string "2" or "3". The row is marked as
            ' default only when it matches the option chosen here.
            If frmGeneral.deffrmrectangularfootingnumberdimensions = "3" Then
                defaultvalue(1, 1)
            End If
        Else
            ListView1.Items.Add("Type of Analysis", c)
            ListView1.Items.Item(c - 1).SubItems.Add("2-d")
            If frmGeneral.deffrmrectangularfootingnumberdimensions = "2" Then
                defaultvalue(1, 1)
            End If
        End If

        c = c + 1
    End Sub

    'To list the minimum variables for a partially submerged footing on the form
    Sub listmemberpartsubmergedfoot()
        ListView1.Items.Item(c - 1).SubItems.Add("Part. Submerged Footing")

        c = c + 1
        ListView1.Items.Add("Member width", c)
        ListView1.Items.Item(c - 1).SubItems.Add(frmpartiallysubmerged.partsubwidth)
        ListView1.Items.Item(c - 1).SubItems.Add(frmGeneral.unitlength)

        c = c + 1
        ListView1.Items.Add("Member length", c)
        ListView1.Items.Item(c - 1).SubItems.Add(frmpartiallysubmerged.partsublength)
        ListView1.Items.Item(c - 1).SubItems.Add(frmGeneral.unitlength)

        c = c + 1
        ListView1.Items.Add("Member depth", c)
        ListView1.Items.Item(c - 1).SubItems.Add(frmpartiallysubmerged.partsubdepth)
        ListView1.Items.Item(c - 1).SubItems.Add(frmGeneral.unitlength)

        c = c + 1
        ListView1.Items.Add("Water depth", c)
        ListView1.Items.Item(c - 1).SubItems.Add(frmpartiallysubmerged.partsubwaterdepth)
        ListView1.Items.Item(c - 1).SubItems.Add(frmGeneral.unitlength)

        'Check for questionable values
        If frmGeneral.unittype = 1 Then
            If frmpartiallysubmerged.partsubwidth < 3 Or frmpartiallysubmerged.partsubwidth > 80 Then
                questionablevalue(4, 1)
            End If
            If (frmpartiallysubmerged.partsublength < 3 Or frmpartiallysubmerged.partsublength > 80) And frmpartiallysubmerged.rad3danalysis.Checked Then
                questionablevalue(3, 1)
            End If
            If frmpartiallysubmerged.partsubdepth < 3 Or frmpartiallysubmerged.partsubdepth > 30 Then
                questionablevalue(2, 1)
            End If
            ' Flags the water depth row when the water reaches or exceeds the member depth. It
            ' also flags that row when the member depth is above its 30 ft upper limit.
            If frmpartiallysubmerged.partsubwaterdepth >= frmpartiallysubmerged.partsubdepth Or frmpartiallysubmerged.partsubdepth > 30 Then
                questionablevalue(1, 1)
            End If
        Else
            If frmpartiallysubmerged.partsubwidth < 0.9144 Or frmpartiallysubmerged.partsubwidth > 24.384 Then
                questionablevalue(4, 1)
            End If
            If (frmpartiallysubmerged.partsublength < 0.9144 Or frmpartiallysubmerged.partsublength > 24.384) And frmpartiallysubmerged.rad3danalysis.Checked Then
                questionablevalue(3, 1)
            End If
            If frmpartiallysubmerged.partsubdepth < 0.9144 Or frmpartiallysubmerged.partsubdepth > 9.144 Then
                questionablevalue(2, 1)
            End If
            ' Metric form of the same rule, with 9.144 m as the depth limit.
            If frmpartiallysubmerged.partsubwaterdepth >= frmpartiallysubmerged.partsubdepth Or frmpartiallysubmerged.partsubdepth > 9.144 Then
                questionablevalue(1, 1)
            End If
        End If

        'Check for default values. If value not changed and original is the default value then color it with the default colors.
        If Math.Round(frmpartiallysubmerged.partsubwidth * unittype, 4) = frmGeneral.deffrmpartiallysubmergedpartsubwidth Then
            defaultvalue(4, 1)
        End If
        If Math.Round(frmpartiallysubmerged.partsublength * unittype, 4) = frmGeneral.deffrmpartiallysubmergedpartsublength Then
            defaultvalue(3, 1)
        End If
        If Math.Round(frmpartiallysubmerged.partsubdepth * unittype, 4) = frmGeneral.deffrmpartiallysubmergedpartsubdepth Then
            defaultvalue(2, 1)
        End If
        If Math.Round(frmpartiallysubmerged.partsubwaterdepth * unittype, 4) = frmGeneral.deffrmpartiallysubmergedpartsubwaterdepth Then
            defaultvalue(1, 1)
        End If

        c = c + 1

        If frmpartiallysubmerged.chksoil.Checked Then
            ListView1.Items.Add("The member is surrounded by soil", c)
            If frmpartiallysubmerged.chksoil.Checked = frmGeneral.deffrmpartiallysubmergedchksoilChecked Then
                defaultvalue(1, 1)
            End If
            c = c + 1
        End If

        If frmpartiallysubmerged.rad3danalysis.Checked Then
            ListView1.Items.Add("Type of Analysis", c)
            ListView1.Items.Item(c - 1).SubItems.Add("3-d")
            If frmGeneral.deffrmpartiallysubmergedpartsubnumberdimensions = "3" Then
                defaultvalue(1, 1)
            End If
        Else
            ListView1.Items.Add("Type of Analysis", c)
            ListView1.Items.Item(c - 1).SubItems.Add("2-d")
            If frmGeneral.deffrmpartiallysubmergedpartsubnumberdimensions = "2" Then
                defaultvalue(1, 1)
            End If
        End If

        c = c + 1
    End Sub

    'To list the minimum variables for a rectangular bent cap on the form
    Sub listmemberrectcap()
        ListView1.Items.Item(c - 1).SubItems.Add("Rect. Bent Cap")

        c = c + 1
        ListView1.Items.Add("Member width", c)
        ListView1.Items.Item(c - 1).SubItems.Add(frmrectangularcap.rectcapwidth)
        ListView1.Items.Item(c - 1).SubItems.Add(frmGeneral.unitlength)

        c = c + 1
        ListView1.Items.Add("Member depth", c)
        ListView1.Items.Item(c - 1).SubItems.Add(frmrectangularcap.rectcapdepth)
        ListView1.Items.Item(c - 1).SubItems.Add(frmGeneral.unitlength)

        'Check for questionable values
        If frmGeneral.unittype = 1 Then
            If frmrectangularcap.rectcapwidth < 3 Or frmrectangularcap.rectcapwidth > 30 Then
                questionablevalue(2, 1)
            End If
            If frmrectangularcap.rectcapdepth < 3 Or frmrectangularcap.rectcapdepth > 30 Then
                questionablevalue(1, 1)
            End If
        Else
            If frmrectangularcap.rectcapwidth < 0.9144 Or frmrectangularcap.rectcapwidth > 9.144 Then
                questionablevalue(2, 1)
            End If
            If frmrectangularcap.rectcapdepth < 0.9144 Or frmrectangularcap.rectcapdepth > 9.144 Then
                questionablevalue(1, 1)
            End If
        End If

        'Check for default values. If value not changed and original is the default value then color it with the default colors.
        If Math.Round(frmrectangularcap.rectcapwidth * unittype, 4) = frmGeneral.deffrmrectangularcaprectcapwidth Then
            defaultvalue(2, 1)
        End If
        If Math.Round(frmrectangularcap.rectcapdepth * unittype, 4) = frmGeneral.deffrmrectangularcaprectcapdepth Then
            defaultvalue(1, 1)
        End If

        c = c + 1
    End Sub

    'To list the minimum variables for a T shaped bent cap on the form
    Sub listmembertshapedcap()
        ListView1.Items.Item(c - 1).SubItems.Add("T Shaped Bent Cap")

        c = c + 1
        ListView1.Items.Add("Member width", c)
        ListView1.Items.Item(c - 1).SubItems.Add(frmTshapedcap.Tshapewidth)
        ListView1.Items.Item(c - 1).SubItems.Add(frmGeneral.unitlength)

        c = c + 1
        ListView1.Items.Add("Member height", c)
        ListView1.Items.Item(c - 1).SubItems.Add(frmTshapedcap.Tshapeheight)
        ListView1.Items.Item(c - 1).SubItems.Add(frmGeneral.unitlength)

        c = c + 1
        ListView1.Items.Add("Member top width", c)
        ListView1.Items.Item(c - 1).SubItems.Add(frmTshapedcap.Tshapetopwidth)
        ListView1.Items.Item(c - 1).SubItems.Add(frmGeneral.unitlength)

        c = c + 1
        ListView1.Items.Add("Member corbel height", c)
        ListView1.Items.Item(c - 1).SubItems.Add(frmTshapedcap.Tshapeseatheight)
        ListView1.Items.Item(c - 1).SubItems.Add(frmGeneral.unitlength)

        'Check for questionable values
        If frmGeneral.unittype = 1 Then
            If frmTshapedcap.Tshapewidth < 3 Or frmTshapedcap.Tshapewidth > 15 Then
                questionablevalue(4, 1)
            End If
            If frmTshapedcap.Tshapeheight < 3 Or frmTshapedcap.Tshapeheight > 15 Then
                questionablevalue(3, 1)
            End If
            ' The web, which is the width minus the top width, must be at least 1.5 ft, and the
            ' top width itself at least 1.5 ft. For example, width 6 and top width 4.5 give
            ' exactly 1.5 and pass. The rounding keeps a floating subtraction like 1.4999999 from
            ' flagging a value that sits on the limit.
            If Math.Round(frmTshapedcap.Tshapewidth - frmTshapedcap.Tshapetopwidth, 4) < 1.5 Or frmTshapedcap.Tshapetopwidth < 1.5 Then
                questionablevalue(2, 1)
            End If
            ' The height left above the corbel must be at least 1.5 ft and the corbel height at
            ' least 0.75 ft. For example, height 5 with corbel 3.5 passes and corbel 3.6 is
            ' flagged.
            If Math.Round(frmTshapedcap.Tshapeheight - frmTshapedcap.Tshapeseatheight, 4) < 1.5 Or frmTshapedcap.Tshapeseatheight < 0.75 Then
                questionablevalue(1, 1)
            End If
        Else
            ' 15 ft times 0.3048 gives the 4.572 m upper limit.
            If frmTshapedcap.Tshapewidth < 0.9144 Or frmTshapedcap.Tshapewidth > 4.572 Then
                questionablevalue(4, 1)
            End If
            If frmTshapedcap.Tshapeheight < 0.9144 Or frmTshapedcap.Tshapeheight > 4.572 Then
                questionablevalue(3, 1)
            End If
            ' Metric limits are 1.5 ft and 0.75 ft times 0.3048, which is 0.4572 m and 0.2286 m.
            ' This branch rounds the difference the same way as the feet branch.
            If Math.Round(frmTshapedcap.Tshapewidth - frmTshapedcap.Tshapetopwidth, 4) < 0.4572 Or frmTshapedcap.Tshapetopwidth < 0.4572 Then
                questionablevalue(2, 1)
            End If
            If Math.Round(frmTshapedcap.Tshapeheight - frmTshapedcap.Tshapeseatheight, 4) < 0.4572 Or frmTshapedcap.Tshapeseatheight < 0.2286 Then
                questionablevalue(1, 1)
            End If
        End If

        'Check for default values. If value not changed and original is the default value then color it with the default colors.
        If Math.Round(frmTshapedcap.Tshapewidth * unittype, 4) = frmGeneral.deffrmTshapedcapTshapewidth Then
            defaultvalue(4, 1)
        End If
        If Math.Round(frmTshapedcap.Tshapeheight * unittype, 4) = frmGeneral.deffrmTshapedcapTshapeheight Then
            defaultvalue(3, 1)
        End If
        If Math.Round(frmTshapedcap.Tshapetopwidth * unittype, 4) = frmGeneral.deffrmTshapedcapTshapetopwidth Then
            defaultvalue(2, 1)
        End If
        If Math.Round(frmTshapedcap.Tshapeseatheight * unittype, 4) = frmGeneral.deffrmTshapedcapTshapeseatheight Then
            defaultvalue(1, 1)
        End If

        c = c + 1
    End Sub

    'To list the minimum variables for a circular column on the form
    Sub listmembercircularcolumn()
        ListView1.Items.Item(c - 1).SubItems.Add("Circular Column")

        c = c + 1
        ListView1.Items.Add("Member diameter", c)
        ListView1.Items.Item(c - 1).SubItems.Add(frmcircularcolumn.circcolumndiameter)
        ListView1.Items.Item(c - 1).SubItems.Add(frmGeneral.unitlength)

        'Check for questionable values
        If frmGeneral.unittype = 1 Then
            If frmcircularcolumn.circcolumndiameter < 3 Or frmcircularcolumn.circcolumndiameter > 15 Then
                questionablevalue(1, 1)
            End If
        Else
            If frmcircularcolumn.circcolumndiameter < 0.9144 Or frmcircularcolumn.circcolumndiameter > 4.572 Then
                questionablevalue(1, 1)
            End If
        End If

        'Check for default values. If value not changed and original is the default value then color it with the default colors.
        If Math.Round(frmcircularcolumn.circcolumndiameter * unittype, 4) = frmGeneral.deffrmcircularcolumncirccolumndiameter Then
            defaultvalue(1, 1)
        End If

        c = c + 1

        If frmcircularcolumn.chksubmerged.Checked Then
            ListView1.Items.Add("The member is submerged", c)
            If frmcircularcolumn.chksubmerged.Checked = frmGeneral.deffrmcircularcolumnchksubmergedChecked Then
                defaultvalue(1, 1)
            End If
            c = c + 1
        End If

        If frmcircularcolumn.chksoil.Checked Then
            ' The same chksoil box is labelled as a drilled shaft for a circular column, while
            ' footings use "surrounded by soil".
            ListView1.Items.Add("The member is a drilled shaft", c)
            If frmcircularcolumn.chksoil.Checked = frmGeneral.deffrmcircularcolumnchksoilchecked Then
                defaultvalue(1, 1)
            End If
            c = c + 1
        End If
    End Sub

    'To list the minimum variables for a standard deck on the form
    Sub listmemberstandarddeck()
        ListView1.Items.Add("Deck Thickness", c)
        ' The unit text comes from the deck form's own label rather than frmGeneral.unitlength,
        ' because deck thicknesses and covers use a different unit from member dimensions.
        ListView1.Items.Item(c - 1).SubItems.Add(frmdeckdimensions.nuddeckthickness.Value)
        ListView1.Items.Item(c - 1).SubItems.Add(frmdeckdimensions.lbldeckthicknessunits.Text)
        'Check for default values. If value not changed and original is the default value then color it with the default colors.
        If Math.Round(frmdeckdimensions.nuddeckthickness.Value * unitinchesandmm, 1) = frmGeneral.deffrmdeckdimensionsnuddeckthickness Then
            defaultvalue(1, 1)
        End If
        c = c + 1

        ListView1.Items.Add("Top Mat Cover", c)
        ListView1.Items.Item(c - 1).SubItems.Add(frmdeckdimensions.nudcoverdepth.Value)
        ListView1.Items.Item(c - 1).SubItems.Add(frmdeckdimensions.lblsteelcoverunits.Text)
        'Check for default values. If value not changed and original is the default value then color it with the default colors.
        If Math.Round(frmdeckdimensions.nudcoverdepth.Value * unitinchesandmm, 1) = frmGeneral.deffrmdeckdimensionsnudtopcover Then
            defaultvalue(1, 1)
        End If
        c = c + 1

        ListView1.Items.Add("Bottom Mat Cover", c)
        ListView1.Items.Item(c - 1).SubItems.Add(frmdeckdimensions.nudbottommatcover.Value)
        ListView1.Items.Item(c - 1).SubItems.Add(frmdeckdimensions.lblbottommatsteelcoverunits.Text)
        'Check for default values. If value not changed and original is the default value then color it with the default colors.
        If Math.Round(frmdeckdimensions.nudbottommatcover.Value * unitinchesandmm, 1) = frmGeneral.deffrmdeckdimensionscastinplacenudbottomcover Then
            defaultvalue(1, 1)
        End If
        c = c + 1
    End Sub

    'To list the minimum variables for a user defined deck on the form
    Sub listmemberuserdefineddeck()
        ListView1.Items.Add("Deck Thickness", c)
        ListView1.Items.Item(c - 1).SubItems.Add(frmdeckdimensions.nuddeckthickness.Value)
        ListView1.Items.Item(c - 1).SubItems.Add(frmdeckdimensions.lbldeckthicknessunits.Text)
        'Check for default values. If value not changed and original is the default value then color it with the default colors.
        If Math.Round(frmdeckdimensions.nuddeckthickness.Value * unitinchesandmm, 1) = frmGeneral.deffrmdeckdimensionsnuddeckthickness Then
            defaultvalue(1, 1)
        End If
        c = c + 1

        ' A single steel mat is listed as one "Steel Cover" row, which reuses the top cover value
        ' and its default. Any other count lists separate top and bottom mat rows.
        If frmdeckdimensions.nudnummatssteel.Value = 1 Then
            ListView1.Items.Add("Steel Cover", c)
            ListView1.Items.Item(c - 1).SubItems.Add(frmdeckdimensions.nudcoverdepth.Value)
            ListView1.Items.Item(c - 1).SubItems.Add(frmdeckdimensions.lblsteelcoverunits.Text)
            'Check for default values. If value not changed and original is the default value then color it with the default colors.
            If Math.Round(frmdeckdimensions.nudcoverdepth.Value * unitinchesandmm, 1) = frmGeneral.deffrmdeckdimensionsnudtopcover Then
                defaultvalue(1, 1)
            End If
            c = c + 1
        Else
            ListView1.Items.Add("Top Mat Cover", c)
            ListView1.Items.Item(c - 1).SubItems.Add(frmdeckdimensions.nudcoverdepth.Value)
            ListView1.Items.Item(c - 1).SubItems.Add(frmdeckdimensions.lblsteelcoverunits.Text)
            'Check for default values. If value not changed and original is the default value then color it with the default colors.
            If Math.Round(frmdeckdimensions.nudcoverdepth.Value * unitinchesandmm, 1) = frmGeneral.deffrmdeckdimensionsnudtopcover Then
                defaultvalue(1, 1)
            End If
            c = c + 1

            ListView1.Items.Add("Bottom Mat Cover", c)
            ListView1.Items.Item(c - 1).SubItems.Add(frmdeckdimensions.nudbottommatcover.Value)
            ListView1.Items.Item(c - 1).SubItems.Add(frmdeckdimensions.lblbottommatsteelcoverunits.Text)
            'Check for default values. If value not changed and original is the default value then color it with the default colors.
            If Math.Round(frmdeckdimensions.nudbottommatcover.Value * unitinchesandmm, 1) = frmGeneral.deffrmdeckdimensionscastinplacenudbottomcover Then
                defaultvalue(1, 1)
            End If
            c = c + 1
        End If

        ' The panel thickness row appears only when precast panels are used. The panel mixture
        ' section in listmixproportions depends on the same box for Choice 10.
        If frmdeckdimensions.chkprecastpanel.Checked Then
            ListView1.Items.Add("Precast Panel Thickness", c)
            ListView1.Items.Item(c - 1).SubItems.Add(frmdeckdimensions.nudprecastpanelthickness.Value)
            ListView1.Items.Item(c - 1).SubItems.Add(frmdeckdimensions.lblpanelthicknessunits.Text)
            'Check for default values. If value not changed and original is the default value then color it with the default colors.
            If Math.Round(frmdeckdimensions.nudprecastpanelthickness.Value * unitinchesandmm, 1) = frmGeneral.deffrmdeckdimensionsnudpanelthickness Then
                defaultvalue(1, 1)
            End If
            c = c + 1
        End If
    End Sub

    'To list the minimum variables for a pavement on the form
    Sub listmemberpavements()
        ListView1.Items.Add("Pavement Thickness", c)
        ListView1.Items.Item(c - 1).SubItems.Add(frmpavementdimensions.nudpavementthickness.Value)
        ListView1.Items.Item(c - 1).SubItems.Add(frmpavementdimensions.lblpavementthicknessunits.Text)
        'Check for default values. If value not changed and original is the default value then color it with the default colors.
        If Math.Round(frmpavementdimensions.nudpavementthickness.Value * unitinchesandmm, 1) = frmGeneral.deffrmpavementdimensionspavementthickness Then
            defaultvalue(1, 1)
        End If
        c = c + 1

        ListView1.Items.Add("Subbase 1 Type", c)
        ListView1.Items.Item(c - 1).SubItems.Add(frmpavementdimensions.cbosubbase1type.Text)
        'Check for default values. If value not changed and original is the default value then color it with the default colors.
        If frmpavementdimensions.cbosubbase1type.Text = frmGeneral.deffrmpavementdimensionscbosubbase1type Then
            defaultvalue(1, 1)
        End If
        c = c + 1

        ListView1.Items.Add("Subbase 1 Thickness", c)
        ListView1.Items.Item(c - 1).SubItems.Add(frmpavementdimensions.nudsubbase1thickness.Value)
        ListView1.Items.Item(c - 1).SubItems.Add(frmpavementdimensions.lblsubbase1thicknessunits.Text)
        'Check for default values. If value not changed and original is the default value then color it with the default colors.
        If Math.Round(frmpavementdimensions.nudsubbase1thickness.Value * unitinchesandmm, 1) = frmGeneral.deffrmpavementdimensionssubbase1thickness Then
            defaultvalue(1, 1)
        End If
        c = c + 1

        ' The second subbase rows appear only when that layer is enabled, so the subgrade row that
        ' follows shifts up by two when it is off.
        If frmpavementdimensions.chksecondsubbase.Checked Then
            ListView1.Items.Add("Subbase 2 Type", c)
            ListView1.Items.Item(c - 1).SubItems.Add(frmpavementdimensions.cbosubbase2type.Text)
            'Check for default values. If value not changed and original is the default value then color it with the default colors.
            If frmpavementdimensions.cbosubbase2type.Text = frmGeneral.deffrmpavementdimensionscbosubbase2type Then
                defaultvalue(1, 1)
            End If
            c = c + 1

            ListView1.Items.Add("Subbase 2 Thickness", c)
            ListView1.Items.Item(c - 1).SubItems.Add(frmpavementdimensions.nudsubbase2thickness.Value)
            ListView1.Items.Item(c - 1).SubItems.Add(frmpavementdimensions.lblsubbase2thicknessunits.Text)
            'Check for default values. If value not changed and original is the default value then color it with the default colors.
            If Math.Round(frmpavementdimensions.nudsubbase2thickness.Value * unitinchesandmm, 1) = frmGeneral.deffrmpavementdimensionsnudsubbase2thickness Then
                defaultvalue(1, 1)
            End If
            c = c + 1
        End If

        ListView1.Items.Add("Subgrade Type", c)
        ListView1.Items.Item(c - 1).SubItems.Add(frmpavementdimensions.cbosubgrade.Text)
        'Check for default values. If value not changed and original is the default value then color it with the default colors.
        If frmpavementdimensions.cbosubgrade.Text = frmGeneral.deffrmpavementdimensionscbosubbgrade Then
            defaultvalue(1, 1)
        End If
        c = c + 1
    End Sub

    'Creates the mixture proportion section on the form
    Sub listmixproportions()
        'Start of the mixture variables
        ListView1.Items.Add("", c)
        c = c + 1
        ' The blank row added just above separates this section. Because c was advanced after it,
        ' the heading lands at index c - 1.
        ListView1.Items.Add("Mixture Proportions", c)
        ' The bold and underline flags are OR-ed onto the list's current style. Only this heading
        ' row gets the new font.
        ListView1.Items(c - 1).Font = New Font(ListView1.Font, ListView1.Font.Style Or FontStyle.Bold Or FontStyle.Underline)
        c = c + 1

        'List the items on the form for mix proportions
        listmixtureexceptchemicals()
        ' Chemical admixtures are listed after the other mixture items, so they appear below them
        ' in the list.
        listmixturechemicals()

        ' And binds tighter than Or in Visual Basic, so this reads Choice = 7 Or (Choice = 10 And
        ' panel checked). With Choice 7 the panel mixture section is listed whether or not the
        ' precast panel box is checked.
        If frmshape.Choice = 7 Or frmshape.Choice = 10 And frmdeckdimensions.chkprecastpanel.Checked Then
            'Start of the mixture variables for panel
            ListView1.Items.Add("", c)
            c = c + 1
            ' Same spacer and heading pattern as the main mixture section, so the panel rows
            ' follow on with c one past the row count.
            ListView1.Items.Add("Precast Panel Mixture Proportions", c)
            ListView1.Items(c - 1).Font = New Font(ListView1.Font, ListView1.Font.Style Or FontStyle.Bold Or FontStyle.Underline)
            c = c + 1

            'List the items on the form for mix proportions
            listpanelmixtureexceptchemicals()
            listpanelmixturechemicals()
        End If
    End Sub
#End Region

End Class
