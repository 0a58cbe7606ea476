''' <summary>
''' Width and depth are public so other forms can read them. Both stay 0 until a number is typed.
''' </summary>
Public Class formrectangularbentcap

    'public variables for this form
    Public rectcapwidth As Double
    Public rectcapdepth As Double

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub formrectangularbentcap_enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter

        'update units
        lblunits1.Text = formtoc.frmGeneral.unitlength
        lblunits2.Text = formtoc.frmGeneral.unitlength

    End Sub

    Private Sub frmrectangularcap_closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' When programclose is True, the close is cancelled and the form is only hidden. This
        ' keeps the formtoc instance and its entered values for the next Show.
        If formtoc.frmGeneral.programclose = True Then
            e.Cancel = True
            formtoc.frmrectangularcap.Hide()
        End If
    End Sub

    Private Sub formrectangularbentcap_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Image.FromStream reads from the stream's current position. The stream must stay open
        ' while the image is in use.
        imgshape.Image = System.Drawing.Image.FromStream(formtoc.frmGeneral.rectangularbentcap)
    End Sub

    Private Sub cmdback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdback.Click

        'get choice;  0= none, 1= column, 2= footing, 3= partially submerged, 4= bent cap, 5= T shape bent cap, 6= circular column,
        '7= precast diaphram panel 8=CIP deck with precast panel, 9=CIP deck with wood forms, 10=CIP deck using user defined, 11= prestressed box beam, 12= type IV prestressed bridge girder, 13= U40 prestressed bridge girder, 14= U54 prestressed bridge girdeer, 15 = rectangular column
        Dim intplacement As Integer = formtoc.frmshape.Choice
        formtoc.frmshape.Show()
        Me.Hide()

        'select correct radio button based on input
        Select Case intplacement
            Case 1
                formtoc.frmshape.rectangularcolumn.Checked = True
            Case 2
                formtoc.frmshape.rectangularfooting.Checked = True
            Case 3
                formtoc.frmshape.partiallysubmerged.Checked = True
            Case 4
                formtoc.frmshape.rectanglecap.Checked = True
            Case 5
                formtoc.frmshape.tshapecap.Checked = True
            Case 6
                formtoc.frmshape.circularcolumn.Checked = True
            Case 7
                formtoc.frmshape.radprecastpanel.Checked = True
            Case 8
                formtoc.frmshape.radpandeck.Checked = True
            Case 9
                formtoc.frmshape.raddeckwoodforms.Checked = True
            Case 10
                formtoc.frmshape.raddeckuserdefined.Checked = True
            Case 11
                formtoc.frmshape.radboxbeam.Checked = True
            Case 12
                formtoc.frmshape.radtypeIV.Checked = True
            Case 13
                formtoc.frmshape.radU40.Checked = True
            Case 14
                formtoc.frmshape.radU54.Checked = True
            Case 15
                ' Case 15 checks the same button as case 1. A Choice of 0 or any unlisted value
                ' leaves every button as it is.
                formtoc.frmshape.rectangularcolumn.Checked = True
        End Select
    End Sub

    Private Sub cmdnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdnext.Click


        formtoc.frmmixtureproportioninputs.Show()
        formtoc.frmrectangularcap.Hide()

    End Sub

    Private Sub txtwidth_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtwidth.TextChanged

        ' Runs on every keystroke. When checktext returns False, the text is converted to Double
        ' implicitly using the current culture, and text that won't convert throws here.
        If formtoc.frmGeneral.checktext(txtwidth.Text) = True Then
            rectcapwidth = 0
        Else
            rectcapwidth = txtwidth.Text
        End If
    End Sub

    Private Sub txtdepth_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdepth.TextChanged

        If formtoc.frmGeneral.checktext(txtdepth.Text) = True Then
            rectcapdepth = 0
        Else
            rectcapdepth = txtdepth.Text
        End If
    End Sub

End Class
