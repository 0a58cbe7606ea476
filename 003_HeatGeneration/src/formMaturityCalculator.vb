' Collects paired maturity and strength test points and keeps them in two parallel arrays sorted
' by maturity. It fits strength = a + b·log10(maturity) to those points by least squares. Each add
' or delete rebuilds the arrays, then refreshes the grid, recomputes the fit and redraws the
' chart, in that order, because the chart reads trenda and trendb. Units in headers, labels and
' axes follow the general form's unittype. The update button copies the fit into the mechanical
' properties form and hides this window; a close while the programclose flag is set is also turned
' into a hide, so the entered points remain.
Option Explicit On
Imports System.Windows.Forms.DataVisualization.Charting
Public Class formMaturityCalculator
    ''' <summary>
    ''' Parallel arrays indexed by data point, each holding currentseries entries; every add and
    ''' delete re-sorts both together by maturity, so index i always pairs the same test.
    ''' </summary>
    Private maturity() As Double
    Private strength() As Double
    Private dataloaded As Boolean
    Private currentseries As Integer
    ''' <summary>
    ''' Intercept and slope of the fit, set to NaN when there are no two distinct maturities; the
    ''' chart and the update button check for NaN before using them.
    ''' </summary>
    Private trenda As Double
    Private trendb As Double
    Private dtmaturity As DataTable
    Public cmmaturity As CurrencyManager

    ''' <summary>
    ''' Rebuilds the grid from the current arrays and rebinds it, so the grid always mirrors
    ''' maturity and strength rather than holding its own edits.
    ''' </summary>
    Private Sub setupsummarydatatable(ByVal currentseries As Integer)
        If dataloaded = True Then
            dtmaturity.Clear()
        End If


        dtmaturity = GetTheTablesummary(currentseries)
        dgmaturity.DataSource = dtmaturity
        ' The binding context's currency manager exposes the table's DataView; turning off
        ' AllowNew hides the grid's blank new-row line, so points can only be added through the
        ' add button.
        cmmaturity = Me.BindingContext(dgmaturity.DataSource, dgmaturity.DataMember)
        Dim dv As DataView = cmmaturity.List
        dv.AllowNew = False
    End Sub

    ''' <summary>
    ''' Public form of the same rebuild, run after the label step, so callers outside this form can
    ''' refresh the grid.
    ''' </summary>
    Public Sub reloadtempdata(ByVal currentseries As Integer)
        summarytablelabels()
        If dataloaded = True Then
            dtmaturity.Clear()
        End If


        dtmaturity = GetTheTablesummary(currentseries)
        dgmaturity.DataSource = dtmaturity
        cmmaturity = Me.BindingContext(dgmaturity.DataSource, dgmaturity.DataMember)
        Dim dv As DataView = cmmaturity.List
        dv.AllowNew = False
    End Sub

    ''' <summary>
    ''' Builds a new three-column table of text values, with one row per point in sorted order.
    ''' </summary>
    Private Function GetTheTablesummary(currentseries As Integer) As DataTable

        Dim dummytable As DataTable = New DataTable("MyTable")
        Dim currentline As Integer = 2
        Dim j As Integer
        Dim strengthunit As String
        Dim maturityunit As String


        If formtoc.frmGeneral.unittype = 1 Then
            maturityunit = "( °F"
            strengthunit = "(psi)"
        Else
            maturityunit = "( °C"
            strengthunit = "(MPa)"
        End If

        If dataloaded = True Then
            dtmaturity.Clear() 'Clears Previous Table
        End If
        dummytable.Columns.Add(New DataColumn(String.Format("Data Point #")))
        ' With unittype 1 the header reads "Maturity( °F-hr)"; the opening parenthesis is part of
        ' the unit string.
        dummytable.Columns.Add(New DataColumn("Maturity" & maturityunit & "-hr)"))
        dummytable.Columns.Add(New DataColumn("Strength " & strengthunit))
        ' Caps the delete selector at the number of points, so it cannot name a row past the end.
        nuddelete.Maximum = currentseries
        For j = 0 To currentseries - 1
            Dim newRow As DataRow = dummytable.NewRow()
            ' Point numbers are one-based, the same numbering cmddelete_Click reads from
            ' nuddelete.
            newRow.Item(0) = String.Format(j + 1)
            newRow.Item(1) = String.Format(maturity(j))
            newRow.Item(2) = String.Format(strength(j))
            dummytable.Rows.Add(newRow)
        Next
        Return dummytable
    End Function
    Private Sub summarytablelabels()
        If formtoc.frmGeneral.unittype = 1 Then

        Else

        End If
    End Sub


    ''' <summary>
    ''' Appends the values in the two numeric inputs as a new point, then re-sorts and refreshes the
    ''' table, fit and chart.
    ''' </summary>
    Private Sub cmdadd_Click(sender As Object, e As EventArgs) Handles cmdadd.Click
        Dim i As Integer
        Dim stemp(currentseries) As Double
        Dim mtemp(currentseries) As Double
        For i = 0 To currentseries - 1

            stemp(i) = strength(i)
            mtemp(i) = maturity(i)

        Next
        currentseries = currentseries + 1
        ' ReDim without Preserve clears the arrays, which is why the old values were copied to
        ' temporaries first and are copied back below.
        ReDim strength(currentseries - 1), maturity(currentseries - 1)
        For i = 0 To currentseries - 2
            strength(i) = stemp(i)
            maturity(i) = mtemp(i)
        Next

        strength(currentseries - 1) = nudstrength.Value
        maturity(currentseries - 1) = nudmaturity.Value
        ' Sorts maturity and applies the same reordering to strength; e.g. maturities 10, 100, 50
        ' with strengths 1, 3, 2 become 10, 50, 100 with 1, 2, 3.
        Array.Sort(maturity, strength)

        setupsummarydatatable(currentseries)
        calculatematuritystrengthtrend()
        loadmaturitychart()
    End Sub
    ''' <summary>
    ''' Redraws the chart from scratch, with the raw points in series 0 and the fitted curve in
    ''' series 1.
    ''' </summary>
    Private Sub loadmaturitychart()
        Dim maxmaturity As Double = 0
        Dim minmaturity As Double = 1000000
        Dim maxstrength As Double = 0
        Dim minstrength As Double = 1000000
        Dim i As Integer
        Dim conversion1 As Single
        Dim conversion2 As Single
        Dim strengthunit As String
        Dim maturityunit As String

        If formtoc.frmGeneral.unittype = 1 Then   'when unittype = english
            conversion1 = 1.8
            conversion2 = 32
            maturityunit = "°F-hrs"
            strengthunit = "(psi)"
        Else
            conversion1 = 1.0F
            conversion2 = 0.0F
            maturityunit = "°C-hrs"
            strengthunit = "(MPa)"
        End If
        If chtmaturity.Series.Count > 0 Then
            chtmaturity.Series.Clear()
        End If
        chtmaturity.Series.Add(0)
        chtmaturity.Series.Add(1)
        chtmaturity.Series(0).Legend = "Data Points"
        chtmaturity.Series(1).Legend = "Fit Maturity"
        ' Both series start at the origin before the data points are appended.
        chtmaturity.Series(0).Points.AddXY(0, 0)
        chtmaturity.Series(1).Points.AddXY(0, 0) '' add a 0 point
        For i = 0 To currentseries - 1

            If maturity(i) < minmaturity Then
                minmaturity = maturity(i)
            End If
            If maturity(i) > maxmaturity Then
                maxmaturity = maturity(i)  '' store max and min maturity

            End If
            '''' max , min strength
            If strength(i) < minstrength Then
                minstrength = strength(i)
            End If
            If strength(i) > maxstrength Then
                maxstrength = strength(i)  '' store max and min strength

            End If

            chtmaturity.Series(0).Points.AddXY(maturity(i), strength(i))

            ' The fitted strength is evaluated at each measured maturity; when the fit is NaN only
            ' the origin point remains in series 1.
            If Not Double.IsNaN(trenda) Then chtmaturity.Series(1).Points.AddXY(maturity(i), trenda + Math.Log10(maturity(i)) * trendb)

        Next
        chtmaturity.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
        chtmaturity.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Point
        chtmaturity.Series(1).MarkerSize = 7
        With chtmaturity
            Visible = True
            If .Titles.Count = 0 Then
                .Titles.Add("Maturity")
            End If
            .Titles(0).Text = "Maturity"

            .ChartAreas(0).AxisY.Title = "Strength " & strengthunit

            .ChartAreas(0).AxisX.Title = "Maturity " & "(" & maturityunit & ")"

            ' Axes run from zero to the largest maturity and strength, so the origin point and
            ' every data point fit on the chart.
            .ChartAreas(0).AxisX.Maximum = maxmaturity
            .ChartAreas(0).AxisY.Maximum = maxstrength
            .ChartAreas(0).AxisY.Minimum = 0
            .ChartAreas(0).AxisX.Minimum = 0

            .ChartAreas(0).AxisX.MinorTickMark.Interval = 12
        End With
    End Sub
    Private Sub calculatematuritystrengthtrend()

        ' Calclates the a and b values to be used for calculating strenths at specific maturities
        Dim ycalc(currentseries - 1) As Double  'this is the temp y variable
        Dim i As Integer
        Dim error1 As Double = 0
        Dim sumerror As Double = 0
        Dim sumstrengths As Double = 0
        Dim sumysquare As Double = 0
        Dim sumstrengthxmaturity As Double = 0
        ' calculate a and b    using a* Sum( x) + b*Sum(x^2) = Sum(y*x)

        ' for y = b*x + a              b = (n*sum(xy)-sum(x)*sum(y))/(n*sum(x^2)-sum(x)^2)   n = degree
        '       a = (sum(y)*sum(x^2)-sum(x)*sum(x*y))/(n*sum(x^2)-sum(x)^2)
        For i = 0 To currentseries - 1
            sumerror = Math.Log10(maturity(i)) + sumerror 'Sum(x)
            sumstrengths = strength(i) + sumstrengths     'Sum(y)

            sumysquare = Math.Log10(maturity(i)) * Math.Log10(maturity(i)) + sumysquare  ' 'Sum (x^2)
            sumstrengthxmaturity = Math.Log10(maturity(i)) * strength(i) + sumstrengthxmaturity 'Sum(x*y)
        Next
        ' Least-squares fit of strength = a + b*log10(maturity); sumerror holds Sum(x), sumysquare
        ' Sum(x^2), both on log10 of maturity. Example: points (10, 1000) and (100, 2000) give x =
        ' 1, 2, denominator 2*5 - 3^2 = 1, a = 0, b = 1000.
        ' The arrays are sorted, so equal first and last maturities mean no distinct x values.
        If currentseries = 0 OrElse maturity(0) = maturity(currentseries - 1) Then
            trenda = Double.NaN
            trendb = Double.NaN
            lbla.Text = "a= "
            lblb.Text = "b= "
            Exit Sub
        End If
        ' The denominator n·Σx² − (Σx)² equals n times the sum of squared deviations of
        ' log10(maturity), which is positive once two distinct maturities exist, as the guard
        ' above ensures.
        trenda = (sumysquare * sumstrengths - sumerror * sumstrengthxmaturity) / (currentseries * sumysquare - sumerror * sumerror)
        ' b is the change in strength per tenfold rise in maturity; in the example above, b = 1000
        ' means strength grows by 1000 from maturity 10 to 100.
        trendb = (currentseries * sumstrengthxmaturity - sumerror * sumstrengths) / (currentseries * sumysquare - sumerror * sumerror)
        If formtoc.frmGeneral.unittype = 1 Then   'when unittype = english

            lbla.Text = "a= " & trenda & " (psi)"
            lblb.Text = "b= " & trendb & " (psi/°F/hr)"
        Else   'when unittype = metric
            lbla.Text = "a= " & trenda & " (MPa)"

            lblb.Text = "b= " & trendb & " (MPa/°C/hr)"
        End If
    End Sub
    ''' <summary>
    ''' Brute-force variant: tries every integer a from −100000 to −100 and b from 100 to 100000 in
    ''' steps of 10, 9991 values each, and keeps the pair with the highest R².
    ''' </summary>
    Private Sub calculatematuritystrengthtrendold()
        ' Calclates the a and b values to be used for calculating strenths at specific maturities
        Dim ycalc(currentseries - 1) As Double  'this is the temp y variable
        Dim sumycalc As Double
        Dim i As Integer, j As Integer, k As Integer
        Dim error1 As Double
        Dim sumerror As Double
        Dim sumysquare As Double
        Dim bestrsquare As Double = 0
        Dim besta As Integer = 0
        Dim bestb As Integer = 0
        For i = -100000 To -100 Step 10            ' a val,  find r squared minimum
            For j = 100 To 100000 Step 10       ' for b val ,  find r square min
                sumycalc = 0
                sumerror = 0
                sumysquare = 0
                For k = 0 To currentseries - 1
                    ycalc(k) = i + Math.Log10(maturity(k)) * j
                    sumycalc = sumycalc + ycalc(k)
                Next
                For k = 0 To currentseries - 1
                    sumerror = sumerror + (strength(k) - ycalc(k)) ^ 2
                    ' The spread is measured around the mean of the predicted values, sumycalc
                    ' divided by the number of points.
                    sumysquare = sumysquare + (strength(k) - (sumycalc / currentseries)) ^ 2
                Next
                error1 = 1 - (sumerror / sumysquare)
                ' Only an R² above zero replaces the best pair, so if no candidate beats zero, a
                ' and b stay 0.
                If error1 > bestrsquare Then
                    bestrsquare = error1
                    besta = i
                    bestb = j
                End If
            Next
        Next
        trenda = besta
        trendb = bestb
        If formtoc.frmGeneral.unittype = 1 Then   'when unittype = english

            lbla.Text = "a= " & trenda & " (psi)"
            lblb.Text = "b= " & trendb & " (psi/°F/hr)"
        Else   'when unittype = metric
            lbla.Text = "a= " & trenda & " (MPa)"

            lblb.Text = "b= " & trendb & " (MPa/°C/hr)"
        End If


    End Sub

    Private Sub cmdUpdateMaturityParameters_Click(sender As Object, e As EventArgs) Handles cmdUpdateMaturityParameters.Click
        ' Requires at least two points and a finite fit before anything is copied.
        If currentseries < 2 OrElse Double.IsNaN(trenda) Then
            MsgBox("You do not have enough data points entered to properly fit the maturity parameters", MsgBoxStyle.Information)
        Else
            ' Sets both the mechanical properties form's stored coefficients and its text boxes,
            ' where the Doubles are converted to text implicitly.
            formtoc.frmmechanicalproperties.a = trenda


            formtoc.frmmechanicalproperties.b = trendb

            formtoc.frmmechanicalproperties.txta.Text = trenda
            formtoc.frmmechanicalproperties.txtb.Text = trendb

            formtoc.frmmaturitycalculator.Hide()

        End If
    End Sub

    ''' <summary>
    ''' While programclose is True the close is cancelled and the form only hidden, so this instance
    ''' and its points stay available.
    ''' </summary>
    Private Sub formmaturitycalculator_closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If formtoc.frmGeneral.programclose = True Then
            e.Cancel = True
            formtoc.frmmaturitycalculator.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Clears the coefficient labels and sets the input unit labels from unittype; the fit itself
    ''' is not recomputed here.
    ''' </summary>
    Private Sub formMaturityCalculator_Enter(sender As Object, e As EventArgs) Handles MyBase.Enter
        lbla.Text = "a= "
        lblb.Text = "b= "
        If formtoc.frmGeneral.unittype = 1 Then
            lblmaturityunits.Text = "°F"
            lblstrengthunits.Text = "psi"
        Else
            lblmaturityunits.Text = "°C"
            lblstrengthunits.Text = "MPa"
        End If
    End Sub

    ''' <summary>
    ''' Removes the point whose one-based number is in nuddelete, then re-sorts and refreshes the
    ''' table, fit and chart as an add does.
    ''' </summary>
    Private Sub cmddelete_Click(sender As Object, e As EventArgs) Handles cmddelete.Click
        If currentseries = 0 Then Exit Sub    'No data to delete
        Dim i As Integer
        Dim newi As Integer
        Dim stemp(currentseries) As Double
        Dim mtemp(currentseries) As Double
        newi = 0
        For i = 0 To currentseries - 1

            stemp(i) = strength(i)
            mtemp(i) = maturity(i)

        Next
        currentseries = currentseries - 1
        ' Removing the last point gives an upper bound of −1, which leaves empty arrays; the fit
        ' then falls to its currentseries = 0 case.
        ReDim strength(currentseries - 1), maturity(currentseries - 1)
        For i = 0 To currentseries
            ' Copies every old point except the chosen one; e.g. with three points and nuddelete =
            ' 2, old indices 0 and 2 move to new indices 0 and 1.
            If i = nuddelete.Value - 1 Then GoTo skiploop
            strength(newi) = stemp(i)
            maturity(newi) = mtemp(i)
            newi = newi + 1
skiploop:
        Next

        Array.Sort(maturity, strength)

        setupsummarydatatable(currentseries)
        calculatematuritystrengthtrend()
        loadmaturitychart()
    End Sub
End Class
