Imports System.Math
''' <summary>
''' Shows a picture of the selected member type and lets the user place a core point and an edge
''' point on it, by clicking or by typing distances, then reports each point to the host through
''' UpdatePoint or UpdatePointCircle. Every shape routine below maps between imgmember pixels and
''' member distances using fixed pixel bounds of the resource pictures, so those bounds must change
''' whenever a picture is replaced.
''' </summary>
Public Class PointSelectionControl

    ''' <summary>
    ''' Raised for every member type except the circular column once a core (core = True) or edge
    ''' point is stored; Metric reports which unit system the control was showing at that moment.
    ''' </summary>
    Public Event UpdatePoint(ByVal xPoint As Double, ByVal yPoint As Double, ByVal core As Boolean, ByVal Metric As Boolean)

    ''' <summary>
    ''' Circular column only: a single distance from the centre.
    ''' </summary>
    Public Event UpdatePointCircle(ByVal xPoint As Double, ByVal core As Boolean, ByVal Metric As Boolean)
    Public bmpmember As Bitmap
    ''' <summary>
    ''' Pixel positions of the two markers in imgmember coordinates, not member distances.
    ''' </summary>
    Public core, edge As Point

    Public frmparent As Object
    ''' <summary>
    ''' Arms the next click. The Change buttons set at most one of these, and each shape routine
    ''' clears the flag only once a point inside the member is stored, so a click outside the shape
    ''' leaves it armed.
    ''' </summary>
    Public selectcore As Boolean = False, selectedge As Boolean = False
    ''' <summary>
    ''' Whether each marker is redrawn after a refresh; cleared whenever the member type changes so
    ''' old markers are not drawn on the new picture.
    ''' </summary>
    Public drawncore As Boolean = False, drawnedge As Boolean = False
    Public Rect As Rectangle
    Public Rect1 As Rectangle
    Public undo As Stack(Of PictureBox)

    ''' <summary>
    ''' Member dimensions are held in metres whichever units are displayed; only the spinners
    ''' show feet. They must be set before a member type is chosen, because
    ''' ComboBox1_SelectedIndexChanged derives the spinner maxima from them. At 0 every clicked
    ''' distance comes out 0 and typed points divide by zero.
    ''' </summary>
    Private _columnWidthLarge As Double = 0.0                             'diameter for circular column (meters)
    Public _columnHeightLarge As Double                           'height of column (meters)
    Public _columnWidthSmall As Double                            'width of small section (meters)
    Public _columnHeightSmall As Double                         'height of small section (meters)
    Public displayWidth As Double
    Public displayHeight As Double
    Public metric As Boolean = True
    Public pointTemp As Double
    ''' <summary>
    ''' When True, selecting Rectangular Footing hides the horizontal inputs so only a depth is
    ''' entered.
    ''' </summary>
    Public onedimensional As Boolean = False
    ''' <summary>
    ''' The pixel is recorded before the shape routine runs. PointDrawRC never stores core or edge
    ''' itself and relies on this.
    ''' </summary>
    Private Sub imgSEMpicture_Mousedown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgmember.MouseDown
        If selectcore = True And selectedge = False Then
            core.X = e.X
            core.Y = e.Y
        End If
        If selectedge = True And selectcore = False Then
            edge.X = e.X
            edge.Y = e.Y
        End If
        imageClicked(e.X, e.Y)
    End Sub
    ''' <summary>
    ''' Routes a pixel to the routine for the current member type by exact item text; with nothing
    ''' selected no routine runs. reloadanalysis also calls this to replay saved points.
    ''' </summary>
    Public Sub imageClicked(xclick As Single, yclick As Single)
        If ComboBox1.SelectedItem = "Circular Column" Then
            PointDrawCC(xclick, yclick)
        End If
        If ComboBox1.SelectedItem = "Rectangular Bent Cap" Or ComboBox1.SelectedItem = "Rectangular Column" Then
            PointDrawRC(xclick, yclick)
        End If
        If ComboBox1.SelectedItem = "Rectangular Footing" Then
            PointDrawRF(xclick, yclick)
        End If
        If ComboBox1.SelectedItem = "Partially Submerged Rectangular Footing" Then
            PointDrawPSRF(xclick, yclick)
        End If
        If ComboBox1.SelectedItem = "T Shaped Cap" Then
            PointDrawTSC(xclick, yclick)
        End If
    End Sub

    ''' <summary>
    ''' Click on the circular column. The distance from the circle centre (303, 211) is scaled so
    ''' that 103 pixels equals _columnWidthLarge. Example: with _columnWidthLarge = 2.06, a click 50
    ''' pixels right of centre gives 1.0.
    ''' </summary>
    Private Sub PointDrawCC(ByVal xpoint As Single, ByVal ypoint As Single)
        Dim circlecenter As New Point(303, 211)   'pixel location of the center of the display circle
        ' distxdisplay is Integer, so the horizontal offset is rounded to whole pixels before the
        ' radius is taken.
        Dim distxdisplay As Integer, distydisplay, pixelsdisplay, unitconvert As Double            'distance from center of display column in pixels
        If metric = True Then
            unitconvert = 1
        Else
            unitconvert = 3.28083989501
        End If

        distxdisplay = circlecenter.X - xpoint
        ' Vertical offsets are shrunk by 203/206 before the radius is taken; 103 pixels above the
        ' centre counts as 101.5.
        distydisplay = (circlecenter.Y - ypoint) * 203 / 206
        pixelsdisplay = Sqrt(distxdisplay ^ 2 + distydisplay ^ 2)
        ' Clicks outside the 103-pixel radius are ignored: nothing is stored, nothing is raised
        ' and the selection flag stays set.
        If pixelsdisplay <= 103 Then                        'must be within column
            displayWidth = _columnWidthLarge / 103 * pixelsdisplay
            If selectcore = True Then                                            'marks the core temperature location
                drawncore = True
                core = New Point(xpoint, ypoint)
                ' NumericUpDown throws if the value is above the Maximum set from the member size
                ' or below zero, so the converted distance must fit that range.
                uxCoreX.Value = displayWidth * unitconvert
                selectcore = False
                RaiseEvent UpdatePointCircle(displayWidth, True, metric)                'Send values from import interface
            End If
            If selectedge = True Then                                            'marks the edge temperature location
                drawnedge = True
                edge = New Point(xpoint, ypoint)
                uxEdgeX.Value = displayWidth * unitconvert
                selectedge = False
                RaiseEvent UpdatePointCircle(displayWidth, False, metric)
            End If
            ' Markers are drawn with CreateGraphics rather than in a Paint handler. Refresh
            ' therefore erases both, and they are redrawn from the stored pixels; any later
            ' repaint also erases them.
            imgmember.Refresh()
            If drawncore = True Then
                ' A 4 by 4 pixel circle centred on the stored pixel.
                Rect = New Rectangle(core.X - 2, core.Y - 2, 4, 4)
                imgmember.CreateGraphics.DrawEllipse(New Pen(Brushes.Red), Rect)
            End If

            If drawnedge = True Then
                Rect = New Rectangle(edge.X - 2, edge.Y - 2, 4, 4)   'Draw new ellipse at   new point
                imgmember.CreateGraphics.DrawEllipse(New Pen(Brushes.Aquamarine), Rect)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Rectangular column and bent cap share one set of pixel bounds, 262 by 188 pixels from (154,
    ''' 86) to (416, 274), with the middle at (285, 180). Example: with _columnWidthLarge = 2.62, a
    ''' column click at x = 200 lies left of the middle and gives 2.62 / 262 * 46 = 0.46, labelled
    ''' "right".
    ''' </summary>
    Private Sub PointDrawRC(ByVal xpoint As Single, ByVal ypoint As Single)

        Dim picleftedge As Integer = 154
        Dim picrightedge As Integer = 416
        Dim pictopedge As Integer = 86
        Dim picbottomedge As Integer = 274
        Dim rectwidth As Integer = (picrightedge - picleftedge)
        Dim rectheight As Integer = picbottomedge - pictopedge
        ' Integer assignment rounds; with these bounds the halves are whole pixels, 131 and 94.
        Dim picmid As Integer = rectwidth / 2 + picleftedge
        Dim picmidy As Integer = rectheight / 2 + pictopedge

        unitlblCX.Visible = True             'boxes show current units
        unitlblEX.Visible = True
        uxCoreX.Visible = True
        uxEdgeX.Visible = True
        ' Clicks outside the frame are ignored and leave the selection flag set.
        If xpoint >= picleftedge And xpoint <= picrightedge And ypoint >= pictopedge And ypoint <= picbottomedge Then    'point must be within width and length if pic
            If selectcore = True Then                                            'marks the core temperature location
                If ComboBox1.SelectedItem = "Rectangular Column" Then
                    ' A column point is measured from the nearest side, and the label tells which
                    ' way the distance runs from that side.
                    If xpoint < picmid Then              'if point is on left side of column
                        displayWidth = (_columnWidthLarge / rectwidth) * (xpoint - picleftedge)
                        lblcoreX.Text = "right"
                    End If
                    If xpoint >= picmid Then               'if point is on right side of column
                        displayWidth = _columnWidthLarge / rectwidth * (picrightedge - xpoint)
                        lblcoreX.Text = "left"
                    End If
                    ' Screen y grows downward, so this branch measures from the top edge and
                    ' labels it "down".
                    If ypoint < picmidy Then             'if point is on bottom side of column
                        displayHeight = _columnHeightLarge / rectheight * (ypoint - pictopedge)
                        lblcoreY.Text = "down"
                    End If
                    If ypoint >= picmidy Then              'if point is on top side of column
                        displayHeight = _columnHeightLarge / rectheight * (picbottomedge - ypoint)
                        lblcoreY.Text = "up"
                    End If

                End If

                ' A bent cap point is measured horizontally from the middle in either direction
                ' and vertically from the top edge.
                If ComboBox1.SelectedItem = "Rectangular Bent Cap" Then
                    If xpoint >= picmid Then               'if point is on right side of column
                        displayWidth = _columnWidthLarge / rectwidth * (xpoint - picmid)
                    End If
                    If xpoint < picmid Then              'if point is on left side of column
                        displayWidth = _columnWidthLarge / rectwidth * (picmid - xpoint)
                    End If
                    lblcoreX.Text = "from middle"
                    displayHeight = _columnHeightLarge / rectheight * (ypoint - pictopedge)
                    lblcoreY.Text = "down"
                End If

                drawncore = True

                If metric = True Then
                    uxCoreX.Value = displayWidth
                    uxCoreY.Value = displayHeight
                Else
                    uxCoreX.Value = displayWidth * 3.28083989501
                    uxCoreY.Value = displayHeight * 3.28083989501
                End If

                selectcore = False
                If metric = True Then
                    RaiseEvent UpdatePoint(displayWidth, displayHeight, True, metric)                'Send values from import interface
                Else
                    RaiseEvent UpdatePoint(displayWidth, displayHeight, True, metric)                 'Send values from import interface
                End If

            End If

            If selectedge = True Then                                            'marks the edge temperature location
                If ComboBox1.SelectedItem = "Rectangular Column" Then
                    If xpoint < picmid Then              'if point is on left side of column
                        displayWidth = _columnWidthLarge / rectwidth * (xpoint - picleftedge)
                        lbledgeX.Text = "right"
                    End If
                    If xpoint >= picmid Then               'if point is on right side of column
                        displayWidth = _columnWidthLarge / rectwidth * (picrightedge - xpoint)
                        lbledgeX.Text = "left"
                    End If
                    If ypoint < picmidy Then             'if point is on bottom side of column
                        displayHeight = _columnHeightLarge / rectheight * (ypoint - pictopedge)
                        lbledgeY.Text = "down"
                    End If
                    If ypoint >= picmidy Then              'if point is on top side of column
                        displayHeight = _columnHeightLarge / rectheight * (picbottomedge - ypoint)
                        lbledgeY.Text = "up"
                    End If

                End If

                If ComboBox1.SelectedItem = "Rectangular Bent Cap" Then
                    If xpoint >= picmid Then               'if point is on right side of column
                        displayWidth = _columnWidthLarge / rectwidth * (xpoint - picmid)
                    End If
                    If xpoint < picmid Then              'if point is on left side of column
                        displayWidth = _columnWidthLarge / rectwidth * (picmid - xpoint)
                    End If
                    lbledgeX.Text = "from middle"
                    displayHeight = _columnHeightLarge / rectheight * (ypoint - pictopedge)
                    lbledgeY.Text = "down"
                End If

                drawnedge = True
                If metric = True Then
                    uxEdgeX.Value = displayWidth
                    uxEdgeY.Value = displayHeight
                Else
                    uxEdgeX.Value = displayWidth * 3.28083989501
                    uxEdgeY.Value = displayHeight * 3.28083989501
                End If
                selectedge = False

                If metric = True Then
                    RaiseEvent UpdatePoint(displayWidth, displayHeight, False, metric)                'Send values from import interface
                Else
                    RaiseEvent UpdatePoint(displayWidth, displayHeight, False, metric)                 'Send values from import interface
                End If
            End If

            imgmember.Refresh()
            If drawncore = True Then
                Rect = New Rectangle(core.X - 2, core.Y - 2, 4, 4)
                imgmember.CreateGraphics.DrawEllipse(New Pen(Brushes.Red), Rect)
            End If

            If drawnedge = True Then
                Rect = New Rectangle(edge.X - 2, edge.Y - 2, 4, 4)   'Draw new ellipse at   new point
                imgmember.CreateGraphics.DrawEllipse(New Pen(Brushes.Aquamarine), Rect)
            End If
        End If


    End Sub
                
    ''' <summary>
    ''' The rectangular footing frame is 246 by 122 pixels, from (151, 136) to (397, 258), with
    ''' middle x at 274. Horizontal distance is taken from the middle and vertical distance down
    ''' from the top. Example: with _columnHeightLarge = 1.22, a click at y = 197 gives 1.22 / 122 *
    ''' 61 = 0.61.
    ''' </summary>
    Private Sub PointDrawRF(ByVal xpoint As Single, ByVal ypoint As Single)
        Dim picleftedge As Integer = 151
        Dim picrightedge As Integer = 397
        Dim pictopedge As Integer = 136
        Dim picbottomedge As Integer = 258
        Dim rectwidth As Integer = (picrightedge - picleftedge)
        Dim rectheight As Integer = picbottomedge - pictopedge
        Dim picmid As Integer = rectwidth / 2 + picleftedge
        Dim picmidy As Integer = rectheight / 2 + pictopedge
        Dim unitconvert As Double


        If metric = True Then
            unitconvert = 1
        Else
            unitconvert = 3.28083989501
        End If

        If xpoint >= picleftedge And xpoint <= picrightedge And ypoint >= pictopedge And ypoint <= picbottomedge Then    'point must be within width and length of pic
            If selectcore = True Then                                            'marks the core temperature location
                If xpoint >= picmid Then               'if point is right of the center
                    displayWidth = _columnWidthLarge / rectwidth * (xpoint - picmid)
                End If
                If xpoint < picmid Then              'if point is left of the center
                    displayWidth = _columnWidthLarge / rectwidth * (picmid - xpoint)
                End If
                lblcoreX.Text = "from middle"
                displayHeight = _columnHeightLarge / rectheight * (ypoint - pictopedge)
                lblcoreY.Text = "down"
                drawncore = True
                core = New Point(xpoint, ypoint)
                uxCoreX.Value = displayWidth * unitconvert
                uxCoreY.Value = displayHeight * unitconvert

                selectcore = False
                RaiseEvent UpdatePoint(displayWidth, displayHeight, True, metric)                'Send values from import interface
            End If
            If selectedge = True Then                                            'marks the edge temperature location
                If xpoint >= picmid Then               'if point is right of the center
                    displayWidth = _columnWidthLarge / rectwidth * (xpoint - picmid)
                End If
                If xpoint < picmid Then              'if point is left of the center
                    displayWidth = _columnWidthLarge / rectwidth * (picmid - xpoint)
                End If

                lbledgeX.Text = "from middle"
                ' Clamped to half the member width, the farthest a point can lie from the middle.
                If displayWidth > _columnWidthLarge / 2 Then            'can't be past the center
                    displayWidth = _columnWidthLarge / 2
                End If
                displayHeight = _columnHeightLarge / rectheight * (ypoint - pictopedge)
                lbledgeY.Text = "down"
                drawnedge = True
                edge = New Point(xpoint, ypoint)
                uxEdgeX.Value = displayWidth * unitconvert
                uxEdgeY.Value = displayHeight * unitconvert

                selectedge = False
                RaiseEvent UpdatePoint(displayWidth, displayHeight, False, metric)                'Send values from import interface
            End If

            imgmember.Refresh()
            If drawncore = True Then
                Rect = New Rectangle(core.X - 2, core.Y - 2, 4, 4)
                imgmember.CreateGraphics.DrawEllipse(New Pen(Brushes.Red), Rect)
            End If

            If drawnedge = True Then
                Rect = New Rectangle(edge.X - 2, edge.Y - 2, 4, 4)   'Draw new ellipse at   new point
                imgmember.CreateGraphics.DrawEllipse(New Pen(Brushes.Aquamarine), Rect)
            End If
        End If


    End Sub
    ''' <summary>
    ''' Uses the same frame as the rectangular footing.
    ''' </summary>
    Private Sub PointDrawPSRF(ByVal xpoint As Single, ByVal ypoint As Single)
        Dim picleftedge As Integer = 151
        Dim picrightedge As Integer = 397
        Dim pictopedge As Integer = 136
        Dim picbottomedge As Integer = 258
        Dim rectwidth As Integer = (picrightedge - picleftedge)
        Dim rectheight As Integer = picbottomedge - pictopedge
        Dim picmid As Integer = rectwidth / 2 + picleftedge
        Dim picmidy As Integer = rectheight / 2 + pictopedge
        Dim unitconvert As Double
        If metric = True Then
            unitconvert = 1
        Else
            unitconvert = 3.28083989501
        End If


        If xpoint >= picleftedge And xpoint <= picrightedge And ypoint >= pictopedge And ypoint <= picbottomedge Then    'point must be within width and length if pic
            If selectcore = True Then                                            'marks the core temperature location
                If xpoint >= picmid Then               'if point is right of the center
                    displayWidth = _columnWidthLarge / rectwidth * (xpoint - picmid)
                End If
                If xpoint < picmid Then              'if point is left of the center
                    displayWidth = _columnWidthLarge / rectwidth * (picmid - xpoint)
                End If
                lblcoreX.Text = "from middle"
                displayHeight = _columnHeightLarge / rectheight * (ypoint - pictopedge)
                lblcoreY.Text = "down"
                drawncore = True
                core = New Point(xpoint, ypoint)
                uxCoreX.Value = displayWidth * unitconvert
                uxCoreY.Value = displayHeight * unitconvert
                selectcore = False
                RaiseEvent UpdatePoint(displayWidth, displayHeight, True, metric)                'Send values from import interface
            End If

            If selectedge = True Then                                            'marks the edge temperature location
                If xpoint >= picmid Then               'if point is right of the center
                    displayWidth = _columnWidthLarge / rectwidth * (xpoint - picmid)
                End If
                If xpoint < picmid Then              'if point is left of the center
                    displayWidth = _columnWidthLarge / rectwidth * (picmid - xpoint)
                End If
                lbledgeX.Text = "from middle"
                displayHeight = _columnHeightLarge / rectheight * (ypoint - pictopedge)
                lbledgeY.Text = "down"
                drawnedge = True
                edge = New Point(xpoint, ypoint)
                uxEdgeX.Value = displayWidth * unitconvert
                uxEdgeY.Value = displayHeight * unitconvert
                selectedge = False
                RaiseEvent UpdatePoint(displayWidth, displayHeight, False, metric)                'Send values from import interface
            End If

            imgmember.Refresh()
            If drawncore = True Then
                Rect = New Rectangle(core.X - 2, core.Y - 2, 4, 4)
                imgmember.CreateGraphics.DrawEllipse(New Pen(Brushes.Red), Rect)
            End If

            If drawnedge = True Then
                Rect = New Rectangle(edge.X - 2, edge.Y - 2, 4, 4)   'Draw new ellipse at   new point
                imgmember.CreateGraphics.DrawEllipse(New Pen(Brushes.Aquamarine), Rect)
            End If
        End If


    End Sub

    ''' <summary>
    ''' T shaped cap. A narrow part 74 pixels wide (x 238 to 312, centred on 275) spans the full
    ''' height from y 101 to 306. The full width from x 153 to 397 is accepted only below y 231.
    ''' </summary>
    Private Sub PointDrawTSC(ByVal xpoint As Single, ByVal ypoint As Single)
        Dim picleftedge As Integer = 153
        Dim picrightedge As Integer = 397
        Dim pictopedge As Integer = 101
        Dim picbottomedge As Integer = 306
        Dim rectwidth As Integer = (picrightedge - picleftedge)
        Dim rectheight As Integer = picbottomedge - pictopedge
        Dim picmid As Integer = rectwidth / 2 + picleftedge
        Dim picmidy As Integer = rectheight / 2 + pictopedge
        Dim unitconvert As Double
        If metric = True Then
            unitconvert = 1
        Else
            unitconvert = 3.28083989501
        End If
        'must be within width and length if pic. Will add a bit to size so that we dont have to click excessively low.
        If (xpoint >= picleftedge And xpoint <= picrightedge And ypoint > 231 And ypoint <= picbottomedge) Or (xpoint > 238 And xpoint < 312 And ypoint >= pictopedge And ypoint <= picbottomedge) Then
            If selectcore = True Then               'marks the core temperature location

                ' Inside the narrow part the scale is _columnWidthSmall per 74 pixels. Outside it,
                ' the remaining (_columnWidthLarge - _columnWidthSmall) is spread over the other
                ' 170 pixels and offset by half the small width, so the two pieces meet at x =
                ' 312. Example: small 0.74 and large 2.44 give 0.37 at x = 312 and 1.22 at the
                ' right edge x = 397.
                If xpoint >= picmid Then         'if point is right of the center
                    If xpoint <= 312 Then               'diameter of small width
                        displayWidth = _columnWidthSmall / 74 * (xpoint - 275) 'pic is set at 150 dpi, 6 inches = 74 pixels
                    Else
                        displayWidth = ((_columnWidthLarge - _columnWidthSmall) / (rectwidth - 74)) * (xpoint - 312) + _columnWidthSmall / 2
                    End If
                End If
                If xpoint < picmid Then              'if point is left of the center
                    If xpoint >= 238 Then               'diameter of small width
                        displayWidth = _columnWidthSmall / 74 * (275 - xpoint) 'pic is set at 150 dpi, 6 inches = 74 pixels
                    Else
                        displayWidth = ((_columnWidthLarge - _columnWidthSmall) / (rectwidth - 74)) * (238 - xpoint) + _columnWidthSmall / 2
                    End If
                End If
                lblcoreX.Text = "from middle"
                If ypoint <= 231 Then
                    displayHeight = (_columnHeightLarge - _columnHeightSmall) / (231 - pictopedge) * (ypoint - pictopedge)
                Else
                    displayHeight = _columnHeightSmall / (picbottomedge - 231) * (ypoint - 231) + (_columnHeightLarge - _columnHeightSmall)
                End If


                lblcoreY.Text = "down"
                drawncore = True
                core = New Point(xpoint, ypoint)
                uxCoreX.Value = displayWidth * unitconvert
                uxCoreY.Value = displayHeight * unitconvert

                selectcore = False
                RaiseEvent UpdatePoint(displayWidth, displayHeight, True, metric)                'Send values from import interface
            End If
            If selectedge = True Then                                            'marks the edge temperature location
                If xpoint >= picmid Then               'if point is right of the center
                    If xpoint <= 312 Then               'diameter of small width
                        displayWidth = _columnWidthSmall / 74 * (xpoint - 275) 'pic is set at 150 dpi, 6 inches = 74 pixels  
                    Else
                        displayWidth = ((_columnWidthLarge - _columnWidthSmall) / (rectwidth - 74)) * (xpoint - 312) + _columnWidthSmall / 2
                    End If
                End If
                If xpoint < picmid Then              'if point is left of the center
                    If xpoint >= 238 Then               'diameter of small width
                        displayWidth = _columnWidthSmall / 74 * (275 - xpoint) 'pic is set at 150 dpi, 6 inches = 74 pixels
                    Else
                        displayWidth = ((_columnWidthLarge - _columnWidthSmall) / (rectwidth - 74)) * (238 - xpoint) + _columnWidthSmall / 2
                    End If
                End If
                If displayWidth > _columnWidthLarge Then
                    displayWidth = _columnWidthLarge
                End If
                If displayHeight > _columnHeightLarge Then
                    displayHeight = _columnHeightLarge
                End If
                lbledgeX.Text = "from middle"
                If ypoint <= 231 Then
                    displayHeight = (_columnHeightLarge - _columnHeightSmall) / (231 - pictopedge) * (ypoint - pictopedge)
                Else
                    displayHeight = _columnHeightSmall / (picbottomedge - 231) * (ypoint - 231) + (_columnHeightLarge - _columnHeightSmall)
                End If
                lbledgeY.Text = "down"
                drawnedge = True
                edge = New Point(xpoint, ypoint)
                uxEdgeX.Value = displayWidth * unitconvert
                uxEdgeY.Value = displayHeight * unitconvert

                selectedge = False
                RaiseEvent UpdatePoint(displayWidth, displayHeight, False, metric)                'Send values from import interface
            End If

            imgmember.Refresh()
            If drawncore = True Then
                Rect = New Rectangle(core.X - 2, core.Y - 2, 4, 4)
                imgmember.CreateGraphics.DrawEllipse(New Pen(Brushes.Red), Rect)
            End If

            If drawnedge = True Then
                Rect = New Rectangle(edge.X - 2, edge.Y - 2, 4, 4)   'Draw new ellipse at   new point
                imgmember.CreateGraphics.DrawEllipse(New Pen(Brushes.Aquamarine), Rect)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Both markers start at the top-left pixel until a point is picked, typed or reloaded.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        core.X = 0
        core.Y = 0
        edge.X = 0
        edge.Y = 0
    End Sub

    ''' <summary>
    ''' In click mode this only arms edge selection, and the next click inside the member places it.
    ''' In entry mode the typed spinner values are placed at once with drawedge True.
    ''' </summary>
    Private Sub cmdedge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedge.Click
        If radclickposition.Checked = True Then               'then the user will click image to pick point
            selectcore = False
            selectedge = True
        ElseIf radEnterNumbers.Checked = True Then             'then user will enter coordinates
            selectcore = False
            selectedge = False
            valueentered(uxEdgeX.Value, uxEdgeY.Value, lbledgeX.Text, lbledgeY.Text, True)
        End If
    End Sub
    ''' <summary>
    ''' Typed values arrive in the displayed units and are divided by 3.28083989501 when English is
    ''' shown, so 3.28 ft becomes about 1.0. widthtext and heighttext carry the direction labels
    ''' that the rectangular column uses to pick which side to measure from.
    ''' </summary>
    Public Sub valueentered(pointx As Double, pointy As Double, widthtext As String, heighttext As String, drawedge As Boolean)
        Dim pointxmeters, pointymeters As Double
        If metric = True Then
            pointxmeters = pointx
            pointymeters = pointy

        Else
            pointxmeters = pointx / 3.28083989501
            pointymeters = pointy / 3.28083989501
        End If
        If ComboBox1.SelectedItem = "Circular Column" Then
            PointenteredDrawCC(pointxmeters, widthtext, heighttext, drawedge)
        End If
        If ComboBox1.SelectedItem = "Rectangular Bent Cap" Or ComboBox1.SelectedItem = "Rectangular Column" Then
            pointenteredDrawRC(pointxmeters, pointymeters, widthtext, heighttext, drawedge)
        End If
        If ComboBox1.SelectedItem = "Rectangular Footing" Then
            PointEnteredDrawRF(pointxmeters, pointymeters, widthtext, heighttext, drawedge)
        End If
        If ComboBox1.SelectedItem = "Partially Submerged Rectangular Footing" Then
            PointenteredDrawPSRF(pointxmeters, pointymeters, widthtext, heighttext, drawedge)
        End If
        If ComboBox1.SelectedItem = "T Shaped Cap" Then
            PointenteredDrawTSC(pointxmeters, pointymeters, widthtext, heighttext, drawedge)
        End If

    End Sub
    ''' <summary>
    ''' Inverse of the footing click mapping. The point is always placed right of the middle and
    ''' down from the top, and the direction texts are not read. Example: _columnWidthLarge = 2.46
    ''' and xval = 0.5 give 50 pixels, so x = 324.
    ''' </summary>
    Private Sub PointEnteredDrawRF(ByVal xval As Single, ByVal yval As Single, ByVal widthtext As String, ByVal heighttext As String, ByVal drawedge As Boolean)

        Dim picleftedge As Integer = 151
        Dim picrightedge As Integer = 397
        Dim pictopedge As Integer = 136
        Dim picbottomedge As Integer = 258
        Dim rectwidth As Integer = (picrightedge - picleftedge)
        Dim rectheight As Integer = picbottomedge - pictopedge
        Dim picmid As Integer = rectwidth / 2 + picleftedge
        Dim picmidy As Integer = rectheight / 2 + pictopedge

        unitlblCX.Visible = True                            'show user what units pic should be in
        unitlblEX.Visible = True
        uxCoreX.Visible = True
        uxEdgeX.Visible = True

        Dim imagexval, imageyval As Single
        If metric = True Then
            imagexval = xval / (_columnWidthLarge / rectwidth) + picmid
            imageyval = yval / (_columnHeightLarge / rectheight) + pictopedge
        Else
            imagexval = xval / (_columnWidthLarge / rectwidth) + picmid
            imageyval = yval / (_columnHeightLarge / rectheight) + pictopedge
        End If

        imgmember.Refresh()
        If drawedge = False Then
            ' core and edge are Integer points, so the pixel is rounded. A zero member size makes
            ' the scaled value infinite or NaN, and this conversion then throws.
            core.X = imagexval
            core.Y = imageyval
            RaiseEvent UpdatePoint(xval, yval, True, metric)
        Else
            edge.X = imagexval
            edge.Y = imageyval
            RaiseEvent UpdatePoint(xval, yval, False, metric)

        End If

        ' Both markers are always drawn, so a point never placed shows at its last stored pixel,
        ' initially the top-left corner.
        Rect = New Rectangle(core.X - 2, core.Y - 2, 4, 4)   'Draw new ellipse at clicked point

        imgmember.CreateGraphics.DrawEllipse(New Pen(Brushes.Red), Rect)
        Rect1 = New Rectangle(edge.X - 2, edge.Y - 2, 4, 4)   'Draw new ellipse at clicked point
        imgmember.CreateGraphics.DrawEllipse(New Pen(Brushes.Aquamarine), Rect1)

    End Sub

    ''' <summary>
    ''' Inverse of the rectangular click mapping: "right" counts from the left edge, "left" from the
    ''' right edge, "from center" or "from middle" from the middle (x = 285), "down" from the top
    ''' and "up" from the bottom. Example: _columnWidthLarge = 2.62 and 0.46 "right" give 46
    ''' pixels from x = 154, so x = 200.
    ''' </summary>
    Private Sub pointenteredDrawRC(ByVal xval As Single, ByVal yval As Single, ByVal widthtext As String, ByVal heighttext As String, ByVal drawedge As Boolean)

        Dim picleftedge As Integer = 154
        Dim picrightedge As Integer = 416
        Dim pictopedge As Integer = 86
        Dim picbottomedge As Integer = 274
        Dim rectwidth As Integer = (picrightedge - picleftedge)
        Dim rectheight As Integer = picbottomedge - pictopedge
        Dim picmid As Integer = rectwidth / 2 + picleftedge
        Dim picmidy As Integer = rectheight / 2 + pictopedge


        unitlblCX.Visible = True                        'show user what units pic should be in
        unitlblEX.Visible = True
        uxCoreX.Visible = True
        uxEdgeX.Visible = True
        Dim imagexval, imageyval As Single


        If ComboBox1.SelectedItem = "Rectangular Column" Then
            If widthtext = "right" Then
                imagexval = xval / (_columnWidthLarge / rectwidth) + picleftedge
            End If
            If widthtext = "left" Then
                imagexval = picrightedge - xval / (_columnWidthLarge / rectwidth)
            End If
            If heighttext = "down" Then
                imageyval = yval / (_columnHeightLarge / rectheight) + pictopedge
            End If
            If heighttext = "up" Then
                imageyval = picbottomedge - yval / (_columnHeightLarge / rectheight)
            End If

        End If
        If ComboBox1.SelectedItem = "Rectangular Bent Cap" Then
            If widthtext = "right" Then
                imagexval = xval / (_columnWidthLarge / rectwidth) + picleftedge
            End If
            If widthtext = "left" Then
                imagexval = picrightedge - xval / (_columnWidthLarge / rectwidth)
            End If
            If widthtext = "from center" Or widthtext = "from middle" Then
                imagexval = xval / (_columnWidthLarge / rectwidth) + picmid
            End If
            imageyval = yval / (_columnHeightLarge / rectheight) + pictopedge
        End If
        imgmember.Refresh()
        If drawedge = False Then
            core.X = imagexval
            core.Y = imageyval
            RaiseEvent UpdatePoint(xval, yval, True, metric)
        Else
            edge.X = imagexval
            edge.Y = imageyval
            RaiseEvent UpdatePoint(xval, yval, False, metric)
        End If

        Rect = New Rectangle(core.X - 2, core.Y - 2, 4, 4)   'Draw new ellipse at clicked point

        imgmember.CreateGraphics.DrawEllipse(New Pen(Brushes.Red), Rect)
        Rect1 = New Rectangle(edge.X - 2, edge.Y - 2, 4, 4)   'Draw new ellipse at clicked point
        imgmember.CreateGraphics.DrawEllipse(New Pen(Brushes.Aquamarine), Rect1)
    End Sub

    ''' <summary>
    ''' Uses the same frame as the rectangular footing and always places the point right of the
    ''' middle and down from the top. The core labels are reset even when the edge is placed.
    ''' </summary>
    Private Sub PointenteredDrawPSRF(ByVal xval As Single, ByVal yval As Single, ByVal widthtext As String, ByVal heighttext As String, ByVal drawedge As Boolean)
        Dim picleftedge As Integer = 151
        Dim picrightedge As Integer = 397
        Dim pictopedge As Integer = 136
        Dim picbottomedge As Integer = 258
        Dim rectwidth As Integer = (picrightedge - picleftedge)
        Dim rectheight As Integer = picbottomedge - pictopedge
        Dim picmid As Integer = rectwidth / 2 + picleftedge
        Dim picmidy As Integer = rectheight / 2 + pictopedge

        unitlblCX.Visible = True                            'show user what units pic should be in
        unitlblEX.Visible = True
        uxCoreX.Visible = True
        uxEdgeX.Visible = True

        Dim imagexval, imageyval As Single
        imagexval = xval / (_columnWidthLarge / rectwidth) + picmid
        imageyval = yval / (_columnHeightLarge / rectheight) + pictopedge
        lblcoreX.Text = "from middle"
        lblcoreY.Text = "down"

        imgmember.Refresh()
        If drawedge = False Then
            core.X = imagexval
            core.Y = imageyval
            RaiseEvent UpdatePoint(xval, yval, True, metric)
        Else
            edge.X = imagexval
            edge.Y = imageyval
            RaiseEvent UpdatePoint(xval, yval, False, metric)
        End If

        Rect = New Rectangle(core.X - 2, core.Y - 2, 4, 4)   'Draw new ellipse at clicked point
        imgmember.CreateGraphics.DrawEllipse(New Pen(Brushes.Red), Rect)
        Rect1 = New Rectangle(edge.X - 2, edge.Y - 2, 4, 4)   'Draw new ellipse at clicked point
        imgmember.CreateGraphics.DrawEllipse(New Pen(Brushes.Aquamarine), Rect1)
    End Sub
    ''' <summary>
    ''' The typed radial distance is placed on a diagonal, split into equal x and y parts of r / √2
    ''' each, then scaled at 103 pixels per _columnWidthLarge. Example: r = 1 with _columnWidthLarge
    ''' = 1.03 puts the point about 70.7 pixels right of and 69.7 pixels below the centre.
    ''' </summary>
    Private Sub PointenteredDrawCC(ByVal xval As Single, ByVal widthtext As String, ByVal heighttext As String, ByVal drawedge As Boolean)
        Dim circlecenter As New Point(303, 211)   'pixel location of the center of the display circle
        unitlblCX.Visible = True                            'show user what units pic should be in
        unitlblEX.Visible = True
        uxCoreX.Visible = True
        uxEdgeX.Visible = True
        
        Dim pointxpixels As Single        'distance from center in pixels for pic
        If metric = True Then
            pointxpixels = xval
        Else
            pointxpixels = xval / 3.28083989501
        End If
        Dim pointypixels As Single
        pointxpixels = Math.Pow(Math.Pow(xval, 2) / 2, 0.5)
        pointypixels = pointxpixels
        displayWidth = _columnWidthLarge / 103 * xval

        imgmember.Refresh()
        If drawedge = False Then
            core.X = pointxpixels / ((_columnWidthLarge / 103)) + circlecenter.X
            core.Y = pointypixels / ((_columnWidthLarge / 103)) * 203 / 206 + circlecenter.Y
            RaiseEvent UpdatePointCircle(xval, True, metric)
        Else
            edge.X = pointxpixels / ((_columnWidthLarge / 103)) + circlecenter.X
            edge.Y = pointypixels / ((_columnWidthLarge / 103)) * 203 / 206 + circlecenter.Y
            RaiseEvent UpdatePointCircle(xval, False, metric)

        End If

        Rect = New Rectangle(core.X - 2, core.Y - 2, 4, 4)   'Draw new ellipse at clicked point

        imgmember.CreateGraphics.DrawEllipse(New Pen(Brushes.Red), Rect)
        Rect1 = New Rectangle(edge.X - 2, edge.Y - 2, 4, 4)   'Draw new ellipse at clicked point
        imgmember.CreateGraphics.DrawEllipse(New Pen(Brushes.Aquamarine), Rect1)
    End Sub

    ''' <summary>
    ''' Inverse of the T shaped cap mapping. A point beyond half the small width that lies in the
    ''' upper band, where only the narrow part exists, is rejected with a message, and nothing is
    ''' stored or raised.
    ''' </summary>
    Private Sub PointenteredDrawTSC(ByVal xval As Single, ByVal yval As Single, ByVal widthtext As String, ByVal heighttext As String, ByVal drawedge As Boolean)
        Dim picleftedge As Integer = 153
        Dim picrightedge As Integer = 397
        Dim pictopedge As Integer = 101
        Dim picbottomedge As Integer = 306
        Dim rectwidth As Integer = (picrightedge - picleftedge)
        Dim rectheight As Integer = picbottomedge - pictopedge
        Dim picmid As Integer = rectwidth / 2 + picleftedge
        Dim picmidy As Integer = rectheight / 2 + pictopedge

        unitlblCX.Visible = True                            'show user what units pic should be in
        unitlblEX.Visible = True
        uxCoreX.Visible = True
        uxEdgeX.Visible = True

        Dim imagexval, imageyval As Single

        If xval > _columnWidthSmall / 2 And yval < _columnHeightLarge - _columnHeightSmall Then
            MsgBox("The point you entered is not on the T-Shaped Bent Cap. Please enter a different point.")
            Exit Sub

        End If
        ' Beyond half the small width the distance maps onto the 85 pixels from x 312 to 397;
        ' within it, onto the 37 pixels right of 275. Points are always placed on the right.
        ' Example: small 0.74, large 2.44 and xval 1.22 give 312 + 85 = 397.
        If xval > _columnWidthSmall / 2 Then

            imagexval = (xval - _columnWidthSmall / 2) / ((_columnWidthLarge - _columnWidthSmall) / 2) * (rectwidth - 74) / 2 + 312
        Else
            imagexval = xval / (_columnWidthSmall / 2) * 37 + 275
        End If
        ' The top 130 pixels (101 to 231) cover _columnHeightLarge - _columnHeightSmall, and the
        ' bottom 75 pixels cover _columnHeightSmall. Example: heights 2.05 and 0.75 put a depth of
        ' 1.30 at y = 231.
        If yval > _columnHeightLarge - _columnHeightSmall Then


            imageyval = (yval - (_columnHeightLarge - _columnHeightSmall)) / (_columnHeightSmall) * (picbottomedge - 231) + 231
        Else
            imageyval = yval / (_columnHeightLarge - _columnHeightSmall) * (231 - pictopedge) + pictopedge

        End If

        imgmember.Refresh()
        If drawedge = False Then
            core.X = imagexval
            core.Y = imageyval
            RaiseEvent UpdatePoint(xval, yval, True, metric)

        Else
            edge.X = imagexval
            edge.Y = imageyval
            RaiseEvent UpdatePoint(xval, yval, False, metric)
        End If

        Rect = New Rectangle(core.X - 2, core.Y - 2, 4, 4)   'Draw new ellipse at clicked point

        imgmember.CreateGraphics.DrawEllipse(New Pen(Brushes.Red), Rect)
        Rect1 = New Rectangle(edge.X - 2, edge.Y - 2, 4, 4)   'Draw new ellipse at clicked point
        imgmember.CreateGraphics.DrawEllipse(New Pen(Brushes.Aquamarine), Rect1)

    End Sub
    ''' <summary>
    ''' Same as cmdedge_Click for the core point, with drawedge False.
    ''' </summary>
    Private Sub cmdcore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcore.Click
        If radclickposition.Checked = True Then
            selectcore = True
            selectedge = False
        ElseIf radEnterNumbers.Checked = True Then
            selectcore = False
            selectedge = False
            valueentered(uxCoreX.Value, uxCoreY.Value, lblcoreX.Text, lblcoreY.Text, False)
        End If
    End Sub
  
    ''' <summary>
    ''' Loads the picture and label set for the new member type and resets both points. The first
    ''' branch sets defaults and the later type checks override them, so the checks must stay in
    ''' this order.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        lblcoreX.Visible = True
        lbledgeX.Visible = True
        If ComboBox1.SelectedItem = "Circular Column" Then
            bmpmember = My.Resources.Circular_Column
            lblcoreY.Visible = False
            lbledgeY.Visible = False
            unitlblCY.Visible = False
            unitlblEY.Visible = False
            uxCoreY.Visible = False
            uxEdgeY.Visible = False
            uxCoreX.Visible = True
            uxEdgeX.Visible = True
            lblcoreX.Text = "from center"
            lbledgeX.Text = "from center"

        Else
            lblcoreY.Visible = True
            lbledgeY.Visible = True
            unitlblCY.Visible = True
            unitlblEY.Visible = True
            uxCoreY.Visible = True
            uxEdgeY.Visible = True
            lblcoreX.Text = "right"
            lbledgeX.Text = "right"
            lblcoreY.Text = "down"
            lbledgeY.Text = "down"
        End If

        If ComboBox1.SelectedItem = "Rectangular Bent Cap" Then
            bmpmember = My.Resources.Rectangular_Bent_Cap
            lblcoreX.Text = "from center"
            lbledgeX.Text = "from center"

        End If
        If ComboBox1.SelectedItem = "Rectangular Column" Then
            bmpmember = My.Resources.Rectangular_Column
        End If
        If ComboBox1.SelectedItem = "Rectangular Footing" Then
            bmpmember = My.Resources.Rectangular_Footing
            If onedimensional = True Then
                unitlblCX.Visible = False
                unitlblEX.Visible = False
                uxCoreX.Visible = False
                uxEdgeX.Visible = False
                lblcoreX.Visible = False
                lbledgeX.Visible = False
            Else
                unitlblCX.Visible = True
                unitlblEX.Visible = True
                uxCoreX.Visible = True
                uxEdgeX.Visible = True
                lblcoreX.Text = "from center"
                lbledgeX.Text = "from center"
            End If


        End If
        If ComboBox1.SelectedItem = "Partially Submerged Rectangular Footing" Then
            bmpmember = My.Resources.Partially_Submerged_Rectangular_Footing
        End If
        If ComboBox1.SelectedItem = "T Shaped Cap" Then
            bmpmember = My.Resources.T_Shaped_Cap
            lblcoreX.Text = "from center"
            lbledgeX.Text = "from center"

        End If
        imgmember.Image = bmpmember
        ' Values go to zero before the maxima change, so a smaller new Maximum never clips an old
        ' value.
        uxCoreX.Value = 0
        uxCoreY.Value = 0
        uxEdgeX.Value = 0
        uxEdgeY.Value = 0
        Dim unitconvertstatic As Double 'conversion from meters to feet
        If metric = True Then
            unitconvertstatic = 1
        Else
            unitconvertstatic = 3.28083989501
        End If

        ' A zero dimension sets a zero Maximum, locking that spinner at zero.
        uxCoreX.Maximum = _columnWidthLarge * unitconvertstatic          'change max of numeric based on column dimensions
        uxCoreY.Maximum = _columnHeightLarge * unitconvertstatic
        uxEdgeX.Maximum = _columnWidthLarge * unitconvertstatic
        uxEdgeY.Maximum = _columnHeightLarge * unitconvertstatic
        drawncore = False
        drawnedge = False
    End Sub


    ''' <summary>
    ''' Swaps the unit system and rescales spinner values and maxima together; the member
    ''' dimensions stay in metres. The list always holds only the other unit, so choosing it
    ''' acts as the toggle.
    ''' </summary>
    Private Sub engmet_SelectedIndexChanged(sender As Object, e As EventArgs) Handles engmet.SelectedIndexChanged
        If engmet.Text = "Metric" Then                                                     'switch to metric scale
            metric = True
            unitlblCX.Text = "Meters"
            unitlblCY.Text = "Meters"
            unitlblEX.Text = "Meters"
            unitlblEY.Text = "Meters"
            engmet.Items.Remove("Metric")
            engmet.Items.Add("English")
            unitdisplay.Text = "Metric"

            ' Going to metric, values are divided before the maxima are lowered, so no value is
            ' clipped to a smaller Maximum on the way.
            uxCoreX.Value = uxCoreX.Value / 3.28083989501                             'Convert values
            uxCoreY.Value = uxCoreY.Value / 3.28083989501
            uxEdgeX.Value = uxEdgeX.Value / 3.28083989501
            uxEdgeY.Value = uxEdgeY.Value / 3.28083989501

            uxCoreX.Maximum = uxCoreX.Maximum / 3.28083989501                               'change uxmax value
            uxCoreY.Maximum = uxCoreY.Maximum / 3.28083989501
            uxEdgeX.Maximum = uxEdgeX.Maximum / 3.28083989501
            uxEdgeY.Maximum = uxEdgeY.Maximum / 3.28083989501


        End If
        If engmet.Text = "English" Then
            metric = False
            unitlblCX.Text = "Feet"
            unitlblCY.Text = "Feet"
            unitlblEX.Text = "Feet"
            unitlblEY.Text = "Feet"
            engmet.Items.Remove("English")
            engmet.Items.Add("Metric")
            unitdisplay.Text = "English"


            ' Going to English, maxima are raised before the values are multiplied, since a value
            ' above the old Maximum would throw.
            uxCoreX.Maximum = uxCoreX.Maximum * 3.28083989501                               'change uxmax value
            uxCoreY.Maximum = uxCoreY.Maximum * 3.28083989501
            uxEdgeX.Maximum = uxEdgeX.Maximum * 3.28083989501
            uxEdgeY.Maximum = uxEdgeY.Maximum * 3.28083989501

            uxCoreX.Value = uxCoreX.Value * 3.28083989501                             'Convert values
            uxCoreY.Value = uxCoreY.Value * 3.28083989501
            uxEdgeX.Value = uxEdgeX.Value * 3.28083989501
            uxEdgeY.Value = uxEdgeY.Value * 3.28083989501

        End If
    End Sub
    ''' <summary>
    ''' Takes the value in metres, whichever units are displayed. The spinner maxima only follow
    ''' after a member type is selected or reloadanalysis runs.
    ''' </summary>
    Public Property Coeff_columnWidthLarge As Double
        Get
            Return _columnWidthLarge
        End Get
        Set
            _columnWidthLarge = Value
        End Set
    End Property
    Public Property Coeff_columnHeightLarge As Double
        Get
            Return _columnHeightLarge
        End Get
        Set
            _columnHeightLarge = Value
        End Set
    End Property
    Public Property Coeff_columnWidthSmall As Double
        Get
            Return _columnWidthSmall
        End Get
        Set
            _columnWidthSmall = Value
        End Set
    End Property
    Public Property Coeff_columnHeightSmall As Double
        Get
            Return _columnHeightSmall
        End Get
        Set
            _columnHeightSmall = Value
        End Set
    End Property

    ''' <summary>
    ''' Must match one of the ComboBox1 item strings exactly, because every routine dispatches on
    ''' that text.
    ''' </summary>
    Public Sub selectComboBox(concretetype As String)
        ComboBox1.SelectedItem = concretetype

    End Sub
    Public Sub selectunits(unittype As String)
        engmet.Text = unittype
    End Sub
    ''' <summary>
    ''' Restores saved pixel positions by replaying them as clicks, core first and then edge, so
    ''' spinner values and labels are recomputed and the update event is raised for each. Maxima are
    ''' set first so the recomputed values fit. An edge pixel outside the member is ignored and
    ''' leaves edge selection armed for the next real click.
    ''' </summary>
    Public Sub reloadanalysis(corepoint As Point, edgepoint As Point)
        'Sub code for reloading an analysis to the image file.
        Dim unitconvert As Double 'conversion from meters to feet

        If metric = True Then
            unitconvert = 1
        Else
            unitconvert = 3.28083989501
        End If
        core = corepoint
        edge = edgepoint
        uxCoreX.Maximum = _columnWidthLarge * unitconvert          'change max of numeric based on column dimensions
        uxCoreY.Maximum = _columnHeightLarge * unitconvert
        uxEdgeX.Maximum = _columnWidthLarge * unitconvert
        uxEdgeY.Maximum = _columnHeightLarge * unitconvert
        Me.selectcore = True                            'Show ellipses on image
        Me.selectedge = False
        imageClicked(core.X, core.Y)
        Me.selectcore = False
        Me.selectedge = True
        imageClicked(edge.X, edge.Y)
    End Sub
    ''' <summary>
    ''' Writes a time, core, edge and difference table under two header lines and saves it to
    ''' filenamerectcol through late-bound Excel automation, so Excel must be installed.
    ''' </summary>
    Public Sub exportthermocoupleexcel(coretemps() As Double, edgetemps() As Double, filenamerectcol As String)
        Dim length, width As Double                 'length and width of array
        Dim sheet1, sheet2, xlapp As Object         'for communication with Excel
        length = coretemps.GetLength(0)
        width = 4
        xlapp = CreateObject("Excel.application")           'Excel application used to read and write all excel files
        sheet1 = xlapp.workbooks.add
        Dim valueArray(length, width)
        ' Rows use temperature indices 1 to length - 2, skipping the first and last entries, so
        ' edgetemps needs at least length - 1 entries. Time is index * 300 / 3600, so index 12
        ' gives 1.0.
        For index = 1 To length - 2
            valueArray(index - 1, 0) = Math.Round(index * 300 / 3600, 2)          'put time in column 0
            valueArray(index - 1, 1) = Math.Round(coretemps(index), 2)            'put core temp in column 1
            valueArray(index - 1, 2) = Math.Round(edgetemps(index), 2)           'put edge temp in column 2
            valueArray(index - 1, 3) = Math.Round(coretemps(index) - edgetemps(index), 2)   'put temp difference in column 3
        Next
        ' The output goes to the first sheet of the new workbook.
        sheet2 = sheet1.worksheets(1)
        Dim locations = thermocouplelocations()
        sheet2.Cells(1, 1).value = locations(0)   'put in header
        sheet2.Cells(2, 1).value = locations(1)   'put in header
        sheet2.Cells(3, 1).value = "Time" 'put column titles
        sheet2.Cells(3, 2).value = "Core Temperature (°C)"
        sheet2.Cells(3, 3).value = "Edge Temperature (°C)"
        sheet2.Cells(3, 4).value = "Temperature Difference (°C)"
        ' valueArray has length + 1 rows and 5 columns. Only the top-left block of length by 4 is
        ' written, starting at row 4, and unfilled rows stay empty.
        sheet2.range("A4").resize(length, width).value = valueArray
        sheet1.saveas(filenamerectcol)
        xlapp.quit()


    End Sub
    ''' <summary>
    ''' Writes the same header lines, column titles and time, core, edge and difference rows as
    ''' exportthermocoupleexcel to filenamerectcol as tab-separated text, without Excel.
    ''' </summary>
    Public Sub exportthermocoupletext(coretemps() As Double, edgetemps() As Double, filenamerectcol As String)
        Dim lines As New List(Of String)
        lines.AddRange(thermocouplelocations())
        lines.Add("Time" & vbTab & "Core Temperature (°C)" & vbTab & "Edge Temperature (°C)" & vbTab & "Temperature Difference (°C)")
        For index = 1 To coretemps.GetLength(0) - 2
            lines.Add(Math.Round(index * 300 / 3600, 2) & vbTab & Math.Round(coretemps(index), 2) & vbTab & Math.Round(edgetemps(index), 2) & vbTab & Math.Round(coretemps(index) - edgetemps(index), 2))
        Next
        IO.File.WriteAllLines(filenamerectcol, lines)
    End Sub

    ''' <summary>
    ''' The two header lines of both thermocouple exports: the core and edge points as the
    ''' spinners show them, in the displayed units, with their labels.
    ''' </summary>
    Private Function thermocouplelocations() As String()
        Dim unit As String = If(metric, " m ", " ft ")
        Return {"Core Location: " & Math.Round(uxCoreX.Value, 2) & unit & lblcoreX.Text & ", " & Math.Round(uxCoreY.Value, 2) & unit & lblcoreY.Text,
                "Edge Location: " & Math.Round(uxEdgeX.Value, 2) & unit & lbledgeX.Text & ", " & Math.Round(uxEdgeY.Value, 2) & unit & lbledgeY.Text}
    End Function

    Private Sub radclickposition_CheckedChanged(sender As Object, e As EventArgs) Handles radclickposition.CheckedChanged
        Dim clickpos = radclickposition.Checked
    End Sub

    Private Sub radEnterNumbers_CheckedChanged(sender As Object, e As EventArgs) Handles radEnterNumbers.CheckedChanged
        Dim enternum = radEnterNumbers.Checked
    End Sub
End Class
