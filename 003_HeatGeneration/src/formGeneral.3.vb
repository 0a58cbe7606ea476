' Collects the general project inputs and passes them on to the rest of the program. On load it
' fills the reliability and placement-time lists and shows the map. The unit radio buttons switch
' the program between English and metric after the user confirms. Location, date and duration
' changes set the environment form's changeweather flag, and a location change can also reload the
' corrosion inputs. Next hides this form and opens the shape or pavement form, while closing is
' turned into hiding whenever programclose is set.
Imports System.Data.OleDb
Imports System.IO
Imports System.ComponentModel
Imports System.Math
Partial Public Class formGeneral
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the next input form for the current member type, then restores the earlier shape
    ''' selection on the shape form and hides this form.
    ''' </summary>
    Private Sub cmdnext_Click(sender As Object, e As EventArgs) Handles cmdnext.Click
        Dim shapechoice As Integer

        ' The saved choice is read before any form is shown, so the radio buttons below reflect
        ' the value held on entry. For example, a Choice of 6 checks circularcolumn.
        shapechoice = (formtoc.frmshape.Choice)

        ' Member types 1 to 3 go to the shape form and type 4 goes to the pavement form. Any other
        ' value shows nothing, but this form is still hidden at the end.
        Select Case (formtoc.frmmembertype.membertypeid) 'changes which form shows up depending on member type
            Case 1, 2, 3
                formtoc.frmshape.Show()
            Case 4
                formtoc.frmpavementdimensions.Show()
        End Select

        ' The shape radio buttons are set even when the pavement form was shown instead.
        Select Case shapechoice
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
            ' Choice 15 has no radio button here, so it is only written back to Choice. Values
            ' outside 1 to 15 leave the shape form unchanged.
            Case 15
                formtoc.frmshape.Choice = (15)
        End Select

        Me.Hide()
    End Sub

    Private Sub frmGeneral_closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' While programclose is True, closing is cancelled and the form is only hidden, so the
        ' same instance reached through formtoc can be shown again. Otherwise the close goes ahead
        ' normally.
        If programclose Then
            e.Cancel = True
            formtoc.frmGeneral.Hide()
        End If
    End Sub
#Region "form load"

    Private Sub frmGeneral_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Reliability options are added in ascending order, so index 0 is 50% and index 2 is 95%.
        cboreliability.Items.Add("50%")
        cboreliability.Items.Add("75%")
        cboreliability.Items.Add("95%")


        ' The placement-time list starts at 1 am and ends at midnight, so each hour from 1 to 23
        ' sits at index hour minus 1. For example, 3 pm (hour 15) is index 14, noon is index 11
        ' and midnight is the last item, index 23.
        cboplacementtime.Items.Add("1 am")
        cboplacementtime.Items.Add("2 am")
        cboplacementtime.Items.Add("3 am")
        cboplacementtime.Items.Add("4 am")
        cboplacementtime.Items.Add("5 am")
        cboplacementtime.Items.Add("6 am")
        cboplacementtime.Items.Add("7 am")
        cboplacementtime.Items.Add("8 am")
        cboplacementtime.Items.Add("9 am")
        cboplacementtime.Items.Add("10 am")
        cboplacementtime.Items.Add("11 am")
        cboplacementtime.Items.Add("12 pm(noon)")
        cboplacementtime.Items.Add("1 pm")
        cboplacementtime.Items.Add("2 pm")
        cboplacementtime.Items.Add("3 pm")
        cboplacementtime.Items.Add("4 pm")
        cboplacementtime.Items.Add("5 pm")
        cboplacementtime.Items.Add("6 pm")
        cboplacementtime.Items.Add("7 pm")
        cboplacementtime.Items.Add("8 pm")
        cboplacementtime.Items.Add("9 pm")
        cboplacementtime.Items.Add("10 pm")
        cboplacementtime.Items.Add("11 pm")
        cboplacementtime.Items.Add("12 am(midnight)")

        ' The map picture is built from the texasmap stream each time the form loads.
        imgtexasmap.Image = Image.FromStream(texasmap)
    End Sub
#End Region
#Region "Radio Buttons for Units"

    ''' <summary>
    ''' Switches to English units only when changeunits allows it and the current unittype is 0.
    ''' Clicking English again while already in English does nothing.
    ''' </summary>
    Private Sub optenglish_Click(sender As Object, e As EventArgs) Handles optenglish.Click
        Dim answer As MsgBoxResult
        Dim dayindex As Integer
        If formtoc.frmGeneral.changeunits Then
            If unittype = 0 Then
                ' The dialog offers only OK and Cancel.
                answer = MessageBox.Show("Do you want to convert inputs? Click OK to convert all inputs to English. Click Cancel to stay in Metric units.", "Convert To English?", MessageBoxButtons.OKCancel)
                ' Cancel rechecks the metric button, so the radio buttons keep matching unittype.
                If answer = MsgBoxResult.Cancel Then
                    optmetric.Checked = True
                ElseIf answer = MsgBoxResult.Ok Then
                    'change units in the program
                    'do not need to change other values in other forms
                    newunittype = (1)
                    ' The target system is stored in newunittype, then passed to initializedata.
                    ' The labels are switched to English and the environment form's yearly
                    ' temperature data is reloaded after that.
                    initializedata(1)
                    changeunitlabelstoenglish()
                    formtoc.frmenvironment.reloadyeartempdata()
                ElseIf answer = MsgBoxResult.No Then
                    formtoc.frmconstructioninputs.nudrvalue.Maximum = (11.348931798D)
                    formtoc.frmconstructioninputs.nudformRvalue.Maximum = (11.348931798D)
                    If formtoc.frmconstructioninputs.nudrvalue.Value > (11.348931798) Or formtoc.frmconstructioninputs.nudrvalue.Value < (2) Then
                        MsgBox("The R-value will have to be changed, otherwise it would fall outside of the allowed values.  The R-value will be changed to the default R-value.")
                        If defunittype = (1) Then
                            formtoc.frmconstructioninputs.nudrvalue.Value = Round(deffrmconstructioninputsnudrvalue, 2)
                            formtoc.frmconstructioninputs.nudformRvalue.Value = Round(deffrmconstructioninputsnudformrvalue, 2)
                        Else : formtoc.frmconstructioninputs.nudrvalue.Value = Round(deffrmconstructioninputsnudrvalue * (5.674465899), 2)
                            formtoc.frmconstructioninputs.nudformRvalue.Value = Round(deffrmconstructioninputsnudformrvalue * (5.674465899), 2)
                        End If
                    End If
                    For dayindex = (0) To formtoc.frmenvironment.days - 1
                        formtoc.frmenvironment.minandmaxes(1, dayindex, 0) = Round((formtoc.frmenvironment.minandmaxes(1, dayindex, 0) * 1.8) + 32, 1) 'ave daily temp high
                        formtoc.frmenvironment.minandmaxes(1, dayindex, 1) = Round((formtoc.frmenvironment.minandmaxes(1, dayindex, 1) * 1.8) + 32, 1) 'ave daily temp low
                    Next
                    For dayindex = (0) To formtoc.frmenvironment.days - 1
                        formtoc.frmenvironment.minandmaxes(3, dayindex, 0) = Round(formtoc.frmenvironment.minandmaxes(3, dayindex, 0) * (2.23694), 1) 'wind speed
                    Next
                    changeunitlabelstoenglish()
                    formtoc.frmenvironment.reloadtempdata()
                    formtoc.frmenvironment.reloadwinddata()
                    formtoc.frmenvironment.reloadyeartempdata()
                End If
            End If
        End If
        ' Focus moves to the placement-time list whatever the user answered.
        cboplacementtime.Focus()

    End Sub

    Private Sub cboprojectlocation_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboprojectlocation.SelectedIndexChanged
        ' When the flag is set, weather is marked for regeneration. Corrosion inputs are then
        ' reread from file, marine inputs are added and surface constants are assigned, in that
        ' order. The entry is "ST, City", so the state box follows the part before ", ".
        cbostate.Text = Split(cboprojectlocation.Text, ", ")(0)
        ' The state box is updated every time, but weather and corrosion data are refreshed only
        ' while changecorrosioninputsnow is set.
        If changecorrosioninputsnow Then
            formtoc.frmenvironment.changeweather = True
            formtoc.frmcorrosioninputs.getcorrosioninputsfromfile()
            formtoc.frmcorrosioninputs.addmarineinputs()
            formtoc.frmcorrosioninputs.assignsurfaceconstants()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the English handler: it acts only when changeunits allows it and the current
    ''' unittype is 1.
    ''' </summary>
    Private Sub optmetric_Click(sender As Object, e As EventArgs) Handles optmetric.Click
        Dim answer As MsgBoxResult
        Dim dayindex As Integer
        If formtoc.frmGeneral.changeunits Then
            If unittype = 1 Then
                answer = MessageBox.Show("Do you want to convert inputs? Click OK to convert all inputs to Metric. Click Cancel to stay in English units.", "Convert To Metric?", MessageBoxButtons.OKCancel)
                ' Cancel puts the English button back so the radio buttons agree with unittype.
                If answer = MsgBoxResult.Cancel Then
                    optenglish.Checked = True
                ElseIf answer = MsgBoxResult.Ok Then
                    ' Sets newunittype to 0 before calling initializedata(0). The labels are
                    ' switched to metric and the yearly temperature data is reloaded afterwards,
                    ' in the same order as the English conversion.
                    newunittype = (0)
                    initializedata(0)
                    'change units in the program
                    'do not need to change other values in other forms
                    changeunitlabelstometric()
                    formtoc.frmenvironment.reloadyeartempdata()
                ElseIf answer = MsgBoxResult.No Then
                    formtoc.frmconstructioninputs.nudrvalue.Minimum = (0.0440570098489898D)
                    If formtoc.frmconstructioninputs.nudrvalue.Value > (1) Or formtoc.frmconstructioninputs.nudrvalue.Value < (0.3524560787919187) Then
                        MsgBox("The R-value will have to be changed, otherwise it would fall outside of the allowed values.  The R-value will be changed to the default R-value.")
                        If defunittype = 1 Then
                            formtoc.frmconstructioninputs.nudrvalue.Value = deffrmconstructioninputsnudrvalue / (5.674465899)
                            formtoc.frmconstructioninputs.nudformRvalue.Value = deffrmconstructioninputsnudformrvalue / (5.674465899)
                        Else
                            formtoc.frmconstructioninputs.nudrvalue.Value = deffrmconstructioninputsnudrvalue
                            formtoc.frmconstructioninputs.nudformRvalue.Value = deffrmconstructioninputsnudformrvalue
                        End If
                    End If
                    For dayindex = 0 To formtoc.frmenvironment.days - 1
                        formtoc.frmenvironment.minandmaxes(1, dayindex, 0) = Round((formtoc.frmenvironment.minandmaxes(1, dayindex, 0) - 32) / (1.8), 1) 'ave daily temp high
                        formtoc.frmenvironment.minandmaxes(1, dayindex, 1) = Round((formtoc.frmenvironment.minandmaxes(1, dayindex, 1) - 32) / (1.8), 1) 'ave daily temp low
                    Next
                    For dayindex = (0) To formtoc.frmenvironment.days - 1
                        formtoc.frmenvironment.minandmaxes(3, dayindex, 0) = Round(formtoc.frmenvironment.minandmaxes(3, dayindex, 0) / (2.23694), 1) 'wind speed, 0.44704 m/s in 1 mile/hour
                        formtoc.frmenvironment.minandmaxes(3, dayindex, 1) = Round(formtoc.frmenvironment.minandmaxes(3, dayindex, 1) / (2.23694), 1) 'wind speed
                    Next
                    changeunitlabelstometric()
                    formtoc.frmenvironment.reloadtempdata()
                    formtoc.frmenvironment.reloadwinddata()
                    formtoc.frmenvironment.reloadyeartempdata()
                End If
            End If
        End If
        ' Focus returns to the placement-time list in every case.
        cboplacementtime.Focus()

    End Sub
#End Region

#Region "weather"

    ''' <summary>
    ''' A new date sets changeweather on the environment form, the same flag a location change sets.
    ''' </summary>
    Private Sub MonthCalendar1_DateChanged(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar1.DateChanged
        formtoc.frmenvironment.changeweather = True
    End Sub

    ''' <summary>
    ''' A new analysis duration sets the same changeweather flag.
    ''' </summary>
    Private Sub cboanalysisduration_SelectedIndexChanged(sender As Object, e As EventArgs)
        formtoc.frmenvironment.changeweather = True
    End Sub
#End Region
End Class
