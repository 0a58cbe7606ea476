' Collects ingredient temperatures, ice amount and aggregate moisture and absorption percentages,
' keeps them as Double fields, and turns them into a fresh concrete placement temperature. On OK,
' assigntempinputs parses the text boxes into the fields. freshtempcalc then combines those fields
' with the mixture contents held on frmmixtureproportioninputs and writes the result to
' frmconstructioninputs. Cancel and the programclose path call putbacktempinputs, which refills
' the boxes from the fields so that unconfirmed edits are dropped. Zero stands for "not entered"
' in both directions: a blank box becomes 0, and 0 is shown as a blank box.
Partial Public Class formtempinputs

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' These hold the last values taken by assigntempinputs and are read by freshtempcalc. The
    ''' moisture and absorption values are in percent, not fractions, and 0 means the value was not
    ''' entered.
    ''' </summary>
    Public cementtemp, watertemp, iceamount, coarsetemp, finetemp, coarsepercentmoist, finepercentmoist, coarseabsorption, fineabsorption As Double

    ''' <summary>
    ''' Labels are refreshed each time the form is entered, so a unit change made on frmGeneral
    ''' shows up when the user returns here.
    ''' </summary>
    Private Sub formtempinputs_enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter
        lblunits1.Text = formtoc.frmGeneral.unitdegree
        lblunits2.Text = formtoc.frmGeneral.unitdegree
        lblunits3.Text = formtoc.frmGeneral.unitweight
        lblunits4.Text = formtoc.frmGeneral.unitdegree
        lblunits5.Text = formtoc.frmGeneral.unitdegree

    End Sub

    ''' <summary>
    ''' When programclose is set, the close is cancelled and the form is hidden instead, with the
    ''' boxes reset to the stored values. Otherwise the close goes ahead.
    ''' </summary>
    Private Sub frmtempinputs_closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        If formtoc.frmGeneral.programclose = True Then
            putbacktempinputs()
            e.Cancel = True
            formtoc.frmtempinputs.Hide()
        End If

    End Sub

    ''' <summary>
    ''' Leaves the stored fields unchanged and puts their values back into the boxes, which discards
    ''' what was typed.
    ''' </summary>
    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        formtoc.frmtempinputs.Hide()
        formtoc.frmconstructioninputs.Show()
        putbacktempinputs()

    End Sub

    ''' <summary>
    ''' assigntempinputs must run first because freshtempcalc reads the fields, not the text boxes.
    ''' </summary>
    Private Sub cmdok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdok.Click

        assigntempinputs()
        freshtempcalc()
        ' iceamount is left out of this check, so zero ice is allowed. If any other input is 0 the
        ' form stays open and no message is shown.
        If cementtemp <> 0 And watertemp <> 0 And coarsetemp <> 0 And finetemp <> 0 And coarsepercentmoist <> 0 And finepercentmoist <> 0 And coarseabsorption <> 0 And fineabsorption <> 0 Then
            formtoc.frmconstructioninputs.Show()
            formtoc.frmtempinputs.Hide()
        End If


    End Sub

    ''' <summary>
    ''' Does nothing unless the constituent-temperature option is selected and the eight non-ice
    ''' inputs are nonzero, so in those cases placementtemp keeps its previous value.
    ''' </summary>
    Public Sub freshtempcalc()
        Dim totalcementitiousmaterials As Double = formtoc.frmmixtureproportioninputs.cementcontent + formtoc.frmmixtureproportioninputs.classccontent + formtoc.frmmixtureproportioninputs.classfcontent + formtoc.frmmixtureproportioninputs.slagcontent + formtoc.frmmixtureproportioninputs.silicafumecontent
        If formtoc.frmconstructioninputs.radconstituenttemperatures.Checked = True Then
            If cementtemp <> 0 And watertemp <> 0 And coarsetemp <> 0 And finetemp <> 0 And coarsepercentmoist <> 0 And finepercentmoist <> 0 And coarseabsorption <> 0 And fineabsorption <> 0 Then
                ' Converts the percentages to fractions, for example 2 becomes 0.02.
                Dim coarsemoisture As Double = coarsepercentmoist / 100.0
                Dim finemoisture As Double = finepercentmoist / 100.0
                Dim coarseabsorb As Double = coarseabsorption / 100.0
                Dim fineabsorb As Double = fineabsorption / 100.0
                If formtoc.frmmixtureproportioninputs.cementcontent <> 0 And formtoc.frmmixtureproportioninputs.watercontent <> 0 And formtoc.frmmixtureproportioninputs.coarseaggregatecontent <> 0 And formtoc.frmmixtureproportioninputs.fineaggregatecontent <> 0 Then
                    Dim coarsemoistureamount As Double = formtoc.frmmixtureproportioninputs.coarseaggregatecontent * coarsemoisture
                    Dim finemoistureamount As Double = formtoc.frmmixtureproportioninputs.fineaggregatecontent * finemoisture
                    ' Dry aggregate is content × (1 − absorption), so 1000 at 1% absorption gives
                    ' 990.
                    Dim drycoarseaggregate As Double = formtoc.frmmixtureproportioninputs.coarseaggregatecontent - (formtoc.frmmixtureproportioninputs.coarseaggregatecontent * coarseabsorb)
                    Dim dryfineaggregate As Double = formtoc.frmmixtureproportioninputs.fineaggregatecontent - (formtoc.frmmixtureproportioninputs.fineaggregatecontent * fineabsorb)
                    ' Free moisture carried on the aggregates is subtracted from the batch water,
                    ' absorbed water is added back, and the ice mass is taken out of the liquid
                    ' water.
                    Dim drywatercontent As Double = formtoc.frmmixtureproportioninputs.watercontent - coarsemoistureamount - finemoistureamount + formtoc.frmmixtureproportioninputs.coarseaggregatecontent * coarseabsorb + formtoc.frmmixtureproportioninputs.fineaggregatecontent * fineabsorb - iceamount
                    ' The solid ingredients are weighted by frmGeneral.unitH.
                    Dim dryingredienttemp As Double = formtoc.frmGeneral.unitH * (coarsetemp * drycoarseaggregate + finetemp * dryfineaggregate + cementtemp * totalcementitiousmaterials)
                    ' Moisture is counted at its aggregate's temperature and liquid water at the
                    ' water temperature. Ice adds no temperature term and instead subtracts unitF
                    ' times its mass.
                    Dim heatcontent As Double = dryingredienttemp + coarsetemp * coarsemoistureamount + finetemp * finemoistureamount + drywatercontent * watertemp - formtoc.frmGeneral.unitF * iceamount
                    Dim heatcontinggredients As Double = formtoc.frmGeneral.unitH * (drycoarseaggregate + dryfineaggregate + totalcementitiousmaterials) + coarsemoistureamount + finemoistureamount + drywatercontent + iceamount
                    ' This is a weighted average. With no ice and every ingredient at temperature
                    ' T, the numerator equals T times the denominator, so the result is exactly T.
                    Dim temp As Double = heatcontent / heatcontinggredients
                    ' The result is rounded to one decimal and written to both the field and the
                    ' text box on the construction inputs form.
                    formtoc.frmconstructioninputs.placementtemp = Math.Round(temp, 1)
                    formtoc.frmconstructioninputs.txtplacementtemp.Text = CStr(formtoc.frmconstructioninputs.placementtemp)
                Else
                    ' If cement, water, coarse or fine content is missing, the placement
                    ' temperature is cleared rather than left stale.
                    formtoc.frmconstructioninputs.placementtemp = 0
                    formtoc.frmconstructioninputs.txtplacementtemp.Text = ""
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' For each of the nine boxes, text that checktext flags is stored as 0. Anything else is
    ''' converted with CDbl.
    ''' </summary>
    Public Sub assigntempinputs()
        If formtoc.frmGeneral.checktext(txtcementtemp.Text) = True Then
            cementtemp = 0
        Else
            cementtemp = CDbl(txtcementtemp.Text)
        End If
        If formtoc.frmGeneral.checktext(txtwatertemp.Text) = True Then
            watertemp = 0
        Else
            watertemp = CDbl(txtwatertemp.Text)
        End If
        If formtoc.frmGeneral.checktext(txticeamount.Text) = True Then
            iceamount = 0
        Else
            iceamount = CDbl(txticeamount.Text)
        End If
        If formtoc.frmGeneral.checktext(txtcoarsetemp.Text) = True Then
            coarsetemp = 0
        Else
            coarsetemp = CDbl(txtcoarsetemp.Text)
        End If
        If formtoc.frmGeneral.checktext(txtfinetemp.Text) = True Then
            finetemp = 0
        Else
            finetemp = CDbl(txtfinetemp.Text)
        End If
        If formtoc.frmGeneral.checktext(txtcoarsepercentmoist.Text) = True Then
            coarsepercentmoist = 0
        Else
            coarsepercentmoist = CDbl(txtcoarsepercentmoist.Text)
        End If
        If formtoc.frmGeneral.checktext(txtfinepercentmoist.Text) = True Then
            finepercentmoist = 0
        Else
            finepercentmoist = CDbl(txtfinepercentmoist.Text)
        End If
        If formtoc.frmGeneral.checktext(txtcoarseabsorption.Text) = True Then
            coarseabsorption = 0
        Else
            coarseabsorption = CDbl(txtcoarseabsorption.Text)
        End If
        If formtoc.frmGeneral.checktext(txtfineabsorption.Text) = True Then
            fineabsorption = 0
        Else
            fineabsorption = CDbl(txtfineabsorption.Text)
        End If


    End Sub

    ''' <summary>
    ''' Reverses assigntempinputs. A value that was entered as 0 comes back as an empty box, the
    ''' same as an unfilled one.
    ''' </summary>
    Public Sub putbacktempinputs()

        If cementtemp = 0 Then
            txtcementtemp.Text = ""
        Else
            txtcementtemp.Text = CStr(cementtemp)
        End If
        If watertemp = 0 Then
            txtwatertemp.Text = ""
        Else
            txtwatertemp.Text = CStr(watertemp)
        End If
        If iceamount = 0 Then
            txticeamount.Text = ""
        Else
            txticeamount.Text = CStr(iceamount)

        End If
        If coarsetemp = 0 Then
            txtcoarsetemp.Text = ""
        Else
            txtcoarsetemp.Text = CStr(coarsetemp)

        End If
        If finetemp = 0 Then
            txtfinetemp.Text = ""
        Else
            txtfinetemp.Text = CStr(finetemp)
        End If
        If coarsepercentmoist = 0 Then
            txtcoarsepercentmoist.Text = ""
        Else
            txtcoarsepercentmoist.Text = CStr(coarsepercentmoist)
        End If
        If finepercentmoist = 0 Then
            txtfinepercentmoist.Text = ""
        Else
            txtfinepercentmoist.Text = CStr(finepercentmoist)

        End If
        If coarseabsorption = 0 Then
            txtcoarseabsorption.Text = ""
        Else
            txtcoarseabsorption.Text = CStr(coarseabsorption)
        End If
        If fineabsorption = 0 Then
            txtfineabsorption.Text = ""
        Else
            txtfineabsorption.Text = CStr(fineabsorption)

        End If

    End Sub

End Class
