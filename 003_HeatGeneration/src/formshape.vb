Imports System.ComponentModel
''' <summary>
''' Shape selection form. Choice 1 to 6 are the mass concrete shapes, 7 to 10 the deck types and 11
''' to 14 the precast beams, and Next opens the input form that matches Choice.
''' </summary>
Public Class formshape

    ''' <summary>
    ''' Reset to 0 on every selection. Only the rectangular footing (7) and the partially submerged
    ''' footing (6) set a nonzero value.
    ''' </summary>
    Public surrounded As Integer
    ''' <summary>
    ''' Holds the last index passed to optshape. At its initial 0 no case in cmdnext matches, so
    ''' Next only hides this form.
    ''' </summary>
    Public Choice As Integer
    Private Sub cmdback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdback.Click
        ' Hiding instead of closing keeps this instance and its selection for when the user comes
        ' back.
        formtoc.frmGeneral.Show()
        Me.Hide()

    End Sub

    ''' <summary>
    ''' While programclose is True, the close is cancelled and the form is hidden, so the shared
    ''' instance in formtoc is not disposed.
    ''' </summary>
    Private Sub frmshape_closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If formtoc.frmGeneral.programclose = True Then
            e.Cancel = True
            formtoc.frmshape.Hide()
        End If
    End Sub
    Private Sub cmdnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdnext.Click

        Select Case Choice
            Case 1
                formtoc.frmrectangularcolumn.Show()
            Case 2
                formtoc.frmrectangularfooting.Show()
            Case 3
                formtoc.frmpartiallysubmerged.Show()
            Case 4
                formtoc.frmrectangularcap.Show()
            Case 5
                formtoc.frmTshapedcap.Show()
            Case 6
                formtoc.frmcircularcolumn.Show()
            ' All four deck types share one dimension form, which optshape has already set up for
            ' the chosen deck.
            Case 7, 8, 9, 10
                formtoc.frmdeckdimensions.Show()
            ' Precast beams have no dimension form and go straight to the mixture proportion
            ' inputs.
            Case 11, 12, 13, 14
                formtoc.frmmixtureproportioninputs.Show()
        End Select
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Sets the preview and the defaults that depend on the shape. The handlers do not test
    ''' Checked, so this also runs for a button that is being cleared.
    ''' </summary>
    Public Sub optshape(index As Integer)
        'when selection type is changed
        Dim shapefile As System.IO.Stream = formtoc.frmGeneral.boxbeam
        ' Only indexes 7 to 10 replace this, and only those branches draw it on the deck dimension
        ' form.
        Dim deckdim As System.IO.Stream = formtoc.frmGeneral.boxbeam

        'reset 
        surrounded = 0
        Choice = index

        'rectangular column selected
        If index = 1 Then
            'show rectangular column image
            shapefile = formtoc.frmGeneral.rectangularcolumn
            'load defaults
            formtoc.frmdeckdimensions.nudnummatssteel.Value = 1
        End If
        If index = 2 Then
            'show the rectangular footing image

            shapefile = formtoc.frmGeneral.rectangularfooting

            ' The values 7 and 6 are taken as they stand; no other shape sets surrounded.
            surrounded = 7

            ' load defaults
            formtoc.frmdeckdimensions.nudnummatssteel.Value = 1
        End If

        If index = 3 Then
            'show the image
            shapefile = formtoc.frmGeneral.partiallysubmergedfooting
            'load defaults
            surrounded = 6
            formtoc.frmdeckdimensions.nudnummatssteel.Value = 1
        End If
        If index = 4 Then
            'show the image
            shapefile = formtoc.frmGeneral.rectangularbentcap
            'load defaults
            formtoc.frmdeckdimensions.nudnummatssteel.Value = 1
        End If
        If index = 5 Then
            'show the image
            shapefile = formtoc.frmGeneral.tbentcap
            'load defaults
            formtoc.frmdeckdimensions.nudnummatssteel.Value = 1
        End If
        If index = 6 Then
            'show the image
            shapefile = formtoc.frmGeneral.circularcolumn
            'load defaults
            formtoc.frmdeckdimensions.nudnummatssteel.Value = 1
        End If
        If index = 7 Then
            'precast panel
            shapefile = formtoc.frmGeneral.deckprecastpaneldrawing
            deckdim = formtoc.frmGeneral.deckprecastpaneldimensions
            formtoc.frmdeckdimensions.fraprecastpanel.Visible = True
            'check and hide the precast panel check box
            formtoc.frmdeckdimensions.chkprecastpanel.Checked = True
            ' The box is checked and then hidden, so the user cannot clear the precast panel for
            ' this deck.
            formtoc.frmdeckdimensions.chkprecastpanel.Visible = False
            'show the corrosion analysis inputs for precast panel in inputs form
            formtoc.frmdeckdimensions.nudprecastpanelthickness.Visible = True
            formtoc.frmdeckdimensions.lblpanelthickness.Visible = True
            formtoc.frmdeckdimensions.lblpanelthicknessunits.Visible = True
            'load defaults
            formtoc.frmdeckdimensions.nudnummatssteel.Value = 2
            formtoc.frmdeckdimensions.nudnummatssteel.Visible = False
            formtoc.frmdeckdimensions.lblnummatsofsteel.Visible = False
            formtoc.frmdeckdimensions.imgshape.Image = System.Drawing.Image.FromStream(deckdim)
            formtoc.frmdeckdimensions.chkprecastpanel.Checked = True
            'get Cl- threshold for precast panel
            If Not formtoc.frmcorrosioninputs.cbotypebottommatsteel.Text = "" And Not formtoc.frmcorrosioninputs.getsteelClthresshold(formtoc.frmcorrosioninputs.cbotypebottommatsteel.Text, 0, False) = 0 Then
                formtoc.frmcorrosioninputs.nudbottomClthresshold.Value = formtoc.frmcorrosioninputs.getsteelClthresshold(formtoc.frmcorrosioninputs.cbotypebottommatsteel.Text, 0, False)
            End If
        End If
        If index = 8 Then
            'pan deck
            shapefile = formtoc.frmGeneral.deckgalzanizedpandrawing
            deckdim = formtoc.frmGeneral.deckgalzanizedpandimensions
            'force not showing the precast metal pan since the other options are only for this deck type
            formtoc.frmdeckdimensions.chkprecastpanel.Checked = False
            formtoc.frmdeckdimensions.chkprecastpanel.Visible = False
            'don't show the corrosion analysis inputs for precast panel in inputs form
            formtoc.frmdeckdimensions.nudprecastpanelthickness.Visible = False
            formtoc.frmdeckdimensions.lblpanelthickness.Visible = False
            formtoc.frmdeckdimensions.lblpanelthicknessunits.Visible = False
            'Added a general filter for precast panels regardless because precast panel material is the first material to appear given the order in the galvanized pand drawing
            formtoc.frmdeckdimensions.fraprecastpanel.Visible = False

            'load defaults
            formtoc.frmdeckdimensions.nudnummatssteel.Value = 2
            ' Decks 7 to 9 fix two steel mats and hide the control. Only the user defined deck
            ' lets the user edit it.
            formtoc.frmdeckdimensions.nudnummatssteel.Visible = False
            formtoc.frmdeckdimensions.lblnummatsofsteel.Visible = False
            formtoc.frmdeckdimensions.imgshape.Image = System.Drawing.Image.FromStream(deckdim)
            formtoc.frmdeckdimensions.chkprecastpanel.Checked = False
            'get Cl- threshold for galvanized pan deck
            If Not formtoc.frmcorrosioninputs.cbotypebottommatsteel.Text = "" And formtoc.frmcorrosioninputs.chkmanualClthresshold.Checked = False Then
                ' The threshold follows the inhibitor option. Amines and esters pass True with
                ' dose 0. CNI passes the dose through CInt, which rounds halves to even, so 2.5
                ' becomes 2 and 3.5 becomes 4. If neither option is checked, the threshold is left
                ' as it was.
                If formtoc.frmcorrosioninputs.radaminesandesters.Checked = True Then
                    'get Cl- threshold for ammines and esters
                    formtoc.frmcorrosioninputs.nudbottomClthresshold.Value = formtoc.frmcorrosioninputs.getsteelClthresshold(formtoc.frmcorrosioninputs.cbotypebottommatsteel.Text, 0, True)
                ElseIf formtoc.frmcorrosioninputs.radCNI.Checked = True Then
                    'get Cl- threshold for CNI
                    formtoc.frmcorrosioninputs.nudbottomClthresshold.Value = formtoc.frmcorrosioninputs.getsteelClthresshold(formtoc.frmcorrosioninputs.cbotypebottommatsteel.Text, CInt(formtoc.frmcorrosioninputs.nudCNIdose.Value), False)
                End If
            End If


        End If
        If index = 9 Then
            'wood forms deck
            shapefile = formtoc.frmGeneral.deckwoodformsdrawing
            deckdim = formtoc.frmGeneral.deckwoodformsdimensions
            'force not showing the precast metal pan since the other options are only for this deck type
            formtoc.frmdeckdimensions.chkprecastpanel.Checked = False
            formtoc.frmdeckdimensions.chkprecastpanel.Visible = False
            'don't show the corrosion analysis inputs for precast panel in inputs form
            formtoc.frmdeckdimensions.nudprecastpanelthickness.Visible = False
            formtoc.frmdeckdimensions.lblpanelthickness.Visible = False
            formtoc.frmdeckdimensions.lblpanelthicknessunits.Visible = False
            'Added a general filter for precast panels regardless because precast panel material is the first material to appear given the order in the galvanized pand drawing
            formtoc.frmdeckdimensions.fraprecastpanel.Visible = False
            'load defaults
            formtoc.frmdeckdimensions.nudnummatssteel.Value = 2
            formtoc.frmdeckdimensions.nudnummatssteel.Visible = False
            formtoc.frmdeckdimensions.lblnummatsofsteel.Visible = False
            formtoc.frmdeckdimensions.imgshape.Image = System.Drawing.Image.FromStream(deckdim)
            formtoc.frmdeckdimensions.chkprecastpanel.Checked = False

            'get Cl- threshold for wood forms deck
            If Not formtoc.frmcorrosioninputs.cbotypebottommatsteel.Text = "" And formtoc.frmcorrosioninputs.chkmanualClthresshold.Checked = False Then
                If formtoc.frmcorrosioninputs.radaminesandesters.Checked = True Then
                    'get Cl- threshold for ammines and esters
                    formtoc.frmcorrosioninputs.nudbottomClthresshold.Value = formtoc.frmcorrosioninputs.getsteelClthresshold(formtoc.frmcorrosioninputs.cbotypebottommatsteel.Text, 0, True)
                ElseIf formtoc.frmcorrosioninputs.radCNI.Checked = True Then
                    'get Cl- threshold for CNI
                    formtoc.frmcorrosioninputs.nudbottomClthresshold.Value = formtoc.frmcorrosioninputs.getsteelClthresshold(formtoc.frmcorrosioninputs.cbotypebottommatsteel.Text, CInt(formtoc.frmcorrosioninputs.nudCNIdose.Value), False)
                End If
            End If
        End If
        If index = 10 Then
            'user defined deck
            shapefile = formtoc.frmGeneral.deckuserdefined
            ' The user defined deck shows the precast panel dimension drawing.
            deckdim = formtoc.frmGeneral.deckprecastpaneldimensions
            'show the corrosion analysis inputs for precast panel in inputs form
            formtoc.frmdeckdimensions.fraprecastpanel.Visible = True
            'check box displayed with its default value
            formtoc.frmdeckdimensions.chkprecastpanel.Checked = formtoc.frmGeneral.deffrmdeckdimensionschkprecastpanel
            formtoc.frmdeckdimensions.chkprecastpanel.Visible = True
            ' Get # of matls steel which is user defined in deck
            formtoc.frmdeckdimensions.nudnummatssteel.Value = formtoc.frmGeneral.deffrmdeckdimensionsnudmatssteel
            formtoc.frmdeckdimensions.nudnummatssteel.Visible = True
            formtoc.frmdeckdimensions.lblnummatsofsteel.Visible = True
            If Not formtoc.frmcorrosioninputs.cbotypebottommatsteel.Text = "" And formtoc.frmcorrosioninputs.chkmanualClthresshold.Checked = False Then
                If formtoc.frmdeckdimensions.chkprecastpanel.Checked = False Then
                    If formtoc.frmcorrosioninputs.radaminesandesters.Checked = True Then
                        'get Cl- threshold for ammines and esters
                        formtoc.frmcorrosioninputs.nudbottomClthresshold.Value = formtoc.frmcorrosioninputs.getsteelClthresshold(formtoc.frmcorrosioninputs.cbotypebottommatsteel.Text, 0, True)
                    ElseIf formtoc.frmcorrosioninputs.radCNI.Checked = True Then
                        'get Cl- threshold for CNI
                        formtoc.frmcorrosioninputs.nudbottomClthresshold.Value = formtoc.frmcorrosioninputs.getsteelClthresshold(formtoc.frmcorrosioninputs.cbotypebottommatsteel.Text, CInt(formtoc.frmcorrosioninputs.nudCNIdose.Value), False)
                    End If
                Else
                    'get Cl- threshold for precast panel
                    formtoc.frmcorrosioninputs.nudbottomClthresshold.Value = formtoc.frmcorrosioninputs.getsteelClthresshold(formtoc.frmcorrosioninputs.cbotypebottommatsteel.Text, 0, False)
                End If
            End If
            formtoc.frmdeckdimensions.imgshape.Image = System.Drawing.Image.FromStream(deckdim)
        End If
        ' The precast beams only change the preview. No default on the other forms is touched.
        If index = 11 Then
            'box beam
            shapefile = formtoc.frmGeneral.boxbeam
        End If
        If index = 12 Then
            'type iv I-beam
            shapefile = formtoc.frmGeneral.typeIV
        End If
        If index = 13 Then
            'show the u-beam image
            shapefile = formtoc.frmGeneral.ubeam
        End If
        ' U40 and U54 share one preview picture.
        If index = 14 Then
            'show the u-beam image
            shapefile = formtoc.frmGeneral.ubeam
        End If
        If index = 15 Then
            'show the u-beam image
            shapefile = formtoc.frmGeneral.ubeam
        End If

        ' The Image made by FromStream keeps using its stream, so the streams held in frmGeneral
        ' must stay open while the picture is shown.
        Dim oldshape As System.Drawing.Image = imgshape.Image
        imgshape.Image = System.Drawing.Image.FromStream(shapefile)
        If oldshape IsNot Nothing Then oldshape.Dispose()

    End Sub


    Private Sub circularcolumn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles circularcolumn.CheckedChanged

        optshape(6)

    End Sub

    Private Sub tshapecap_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tshapecap.CheckedChanged

        optshape(5)

    End Sub

    Private Sub rectanglecap_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rectanglecap.CheckedChanged

        optshape(4)

    End Sub

    Private Sub partiallysubmerged_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles partiallysubmerged.CheckedChanged

        optshape(3)

    End Sub

    Private Sub rectangularfooting_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rectangularfooting.CheckedChanged

        optshape(2)

    End Sub

    Private Sub rectangularcolumn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rectangularcolumn.CheckedChanged

        optshape(1)

    End Sub

    Private Sub radprecastpanel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radprecastpanel.CheckedChanged

        optshape(7)

    End Sub

    Private Sub radpandeck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radpandeck.CheckedChanged

        optshape(8)

    End Sub

    Private Sub raddeckwoodforms_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles raddeckwoodforms.CheckedChanged

        optshape(9)

    End Sub

    Private Sub raddeckuserdefined_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles raddeckuserdefined.CheckedChanged

        optshape(10)

    End Sub

    Private Sub radboxbeam_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radboxbeam.CheckedChanged

        optshape(11)

    End Sub

    Private Sub radtypeIV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radtypeIV.CheckedChanged

        optshape(12)

    End Sub

    Private Sub radU40_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radU40.CheckedChanged

        optshape(13)

    End Sub

    Private Sub radU54_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radU54.CheckedChanged

        optshape(14)

    End Sub


    ''' <summary>
    ''' Runs optshape again with the stored Choice. Deck defaults and chloride thresholds are
    ''' reapplied, and edits made to those fields on the other forms are overwritten. When Choice is
    ''' 0, the box beam picture is shown and surrounded returns to 0.
    ''' </summary>
    Private Sub formshape_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter
        'When the forms becomes active again
        formtoc.frmshape.optshape(formtoc.frmshape.Choice)
        formtoc.frmshape.Choice = formtoc.frmshape.Choice
    End Sub
End Class
