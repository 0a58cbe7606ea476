''' <summary>
''' Environment Inputs: the weather of the station chosen on General Inputs for the analysis days.
''' The station file "Weather Files\ST, City.dat" holds the marker line, a line with latitude,
''' longitude and standard meridian (degrees north and west), a line of column names, and then 24
''' rows per day for 365 days: month day hour solar(W/m²) wind(m/s) temperature(°C) RH(%)
''' daily-mean-RH(%) cloud-cover(tenths). The daily values are shown in tables, which can be edited
''' when their manual box is checked; the hourly data the analyses read is rebuilt from them.
''' </summary>
Public Class formenvironment

    ''' <summary>Number of weather days: the analysis duration plus one, since the analysis starts at the placement hour.</summary>
    Public days As Integer
    ''' <summary>
    ''' Daily values of the station in SI, (kind, day, 0 = max / 1 = min): kind 0 solar radiation
    ''' W/m², 1 air temperature °C, 2 relative humidity %, 3 wind speed m/s.
    ''' </summary>
    Public minandmaxes(,,) As Double
    ''' <summary>The daily values in use, as the tables show them (°F and mph in English units).</summary>
    Public newminandmaxes(,,) As Double
    ''' <summary>Daily cloud cover in percent.</summary>
    Public clouddata() As Double
    ''' <summary>
    ''' Hourly weather in SI from 1 am of the placement day: 0 solar, 1 air temperature, 2 relative
    ''' humidity, 3 wind. Until the weather is built it holds the 61 days of the longest analysis.
    ''' </summary>
    Public newweatherdata(61 * 24, 3) As Double
    ''' <summary>Yearly temperature profile in °C: row 0 day of the year, row 1 daily mean temperature. The last column repeats the first a year later.</summary>
    Public Tconc(,) As Double
    Public latitude, longitude, LSM As Double
    ''' <summary>True while the weather must be built again for a new station, date or duration; nothing is built at first.</summary>
    Public changeweather As Boolean = True
    Public changetab As Boolean
    Public tempdataok, humiditydataok, winddataok, clouddataok As Boolean

    ' Hourly rows of the station file, columns as newweatherdata plus 4 = cloud cover (%).
    Private stationdata(,) As Double
    ' Station day (0 to 364) of the first weather day.
    Private firstday As Integer
    ' Unit system of the temperatures and wind speeds held in newminandmaxes.
    Private shownunittype As Integer

    ''' <summary>The yearly profile passed to the chloride diffusion; the same array as Tconc.</summary>
    Public ReadOnly Property Tyearconc As Double(,)
        Get
            Return Tconc
        End Get
    End Property

    ''' <summary>
    ''' Builds the weather for the station, date and duration chosen on General Inputs. Values of
    ''' tables whose manual box is checked are kept; the others come from the station file.
    ''' </summary>
    Public Sub calcweather()
        Dim d, kind, i As Integer
        Dim startdate As Date = formtoc.frmGeneral.MonthCalendar1.SelectionStart
        Dim kept(,,) As Double
        Dim keptcloud() As Double = clouddata
        Try
            readstationfile(formtoc.frmGeneral.appstartuppath & "\Weather Files\" & formtoc.frmGeneral.cboprojectlocation.Text & ".dat")
        Catch ex As Exception
            MsgBox("The weather file for " & formtoc.frmGeneral.cboprojectlocation.Text & " could not be read.")
            tempdataok = False : humiditydataok = False : winddataok = False : clouddataok = False
            Exit Sub
        End Try
        matchunits()
        kept = newminandmaxes
        Dim manual() As Boolean = {False, chkmanualtemp.Checked, chkmanualhumidity.Checked, chkmanualwind.Checked}
        days = formtoc.frmGeneral.nudtempduration.Value + 1
        ' The station year has no Feb 29, so the later days of a leap year move back one day.
        firstday = startdate.DayOfYear - 1
        If Date.IsLeapYear(startdate.Year) And startdate.Month > 2 Then firstday -= 1
        ' One day more than the tables show, for the hour after the last analysis hour.
        ReDim minandmaxes(3, days, 1)
        ReDim newminandmaxes(3, days, 1)
        ReDim clouddata(days)
        For d = 0 To days
            Dim first As Integer = ((firstday + d) Mod 365) * 24
            For kind = 0 To 3
                minandmaxes(kind, d, 0) = stationdata(first, kind)
                minandmaxes(kind, d, 1) = stationdata(first, kind)
                For i = first + 1 To first + 23
                    minandmaxes(kind, d, 0) = Math.Max(minandmaxes(kind, d, 0), stationdata(i, kind))
                    minandmaxes(kind, d, 1) = Math.Min(minandmaxes(kind, d, 1), stationdata(i, kind))
                Next
                For i = 0 To 1
                    If manual(kind) And kept IsNot Nothing AndAlso d <= kept.GetUpperBound(1) Then
                        newminandmaxes(kind, d, i) = kept(kind, d, i)
                    Else
                        newminandmaxes(kind, d, i) = Math.Round(toshown(kind, minandmaxes(kind, d, i)), 1)
                    End If
                Next
            Next
            If chkmanualcloud.Checked And keptcloud IsNot Nothing AndAlso d <= keptcloud.GetUpperBound(0) Then
                clouddata(d) = keptcloud(d)
            Else
                clouddata(d) = stationdaymean((firstday + d) Mod 365, 4)
            End If
        Next
        If Not chkmanualyearlytemp.Checked Or Tconc Is Nothing Then calcyeartemps()
        ReDim newweatherdata(days * 24, 3)
        recalcweatherdata(0, 1, 0)
        recalcweatherdata(2, 1, 0)
        If shownunittype = unittypeenum.English Then
            recalcweatherdata(1, 1.8, 32)
            recalcweatherdata(3, 2.23694, 0)
        Else
            recalcweatherdata(1, 1, 0)
            recalcweatherdata(3, 1, 0)
        End If
        tempdataok = True : humiditydataok = True : winddataok = True : clouddataok = True
        reloadtempdata()
        reloadhumiditydata()
        reloadwinddata()
        reloadclouddata(True)
        reloadyeartempdata()
    End Sub

    Private Sub readstationfile(ByVal path As String)
        Dim filenumber As Integer = FreeFile()
        Dim fields() As String
        Dim row As Integer = 0
        FileOpen(filenumber, path, OpenMode.Input)
        Try
            LineInput(filenumber)
            fields = Split(LineInput(filenumber), " ")
            latitude = Val(fields(0))
            longitude = Val(fields(1))
            LSM = Val(fields(2))
            LineInput(filenumber)
            ReDim stationdata(365 * 24 - 1, 4)
            Do Until EOF(filenumber) Or row > stationdata.GetUpperBound(0)
                fields = Split(LineInput(filenumber), " ")
                If Not (fields(0) = "2" And fields(1) = "29") Then
                    stationdata(row, 0) = Val(fields(3))
                    stationdata(row, 1) = Val(fields(5))
                    stationdata(row, 2) = Val(fields(6))
                    stationdata(row, 3) = Val(fields(4))
                    stationdata(row, 4) = Val(fields(8)) * 10
                    row += 1
                End If
            Loop
        Finally
            FileClose(filenumber)
        End Try
    End Sub

    Private Function stationdaymean(ByVal stationday As Integer, ByVal column As Integer) As Double
        Dim hour As Integer
        Dim sum As Double = 0
        For hour = 0 To 23
            sum += stationdata(stationday * 24 + hour, column)
        Next
        Return Math.Round(sum / 24, 1)
    End Function

    ''' <summary>
    ''' Fills Tconc at the points per year chosen, as 002's Exposure does: the 1st of each month
    ''' (12), the 1st and 15th (24), every 7th day (52) or every day (365).
    ''' </summary>
    Private Sub calcyeartemps()
        Dim points As Integer = pointsperyear()
        Dim i As Integer
        ReDim Tconc(1, points)
        For i = 0 To points - 1
            Select Case points
                Case 12
                    Tconc(0, i) = New Date(2001, i + 1, 1).DayOfYear
                Case 24
                    Tconc(0, i) = New Date(2001, i \ 2 + 1, 1 + 14 * (i Mod 2)).DayOfYear
                Case 52
                    Tconc(0, i) = 7 * i + 1
                Case Else
                    Tconc(0, i) = i + 1
            End Select
            Tconc(1, i) = stationdaymean(Tconc(0, i) - 1, 1)
        Next
        Tconc(0, points) = Tconc(0, 0) + 365
        Tconc(1, points) = Tconc(1, 0)
    End Sub

    Private Function pointsperyear() As Integer
        Select Case cbotemppointsperyear.Text
            Case "24", "52", "365"
                Return CInt(cbotemppointsperyear.Text)
            Case Else
                Return 12
        End Select
    End Function

    ''' <summary>
    ''' Rebuilds column kind of the hourly data from the daily values of newminandmaxes, taken into
    ''' SI as (value - intercept) / slope. Each day keeps the station's hourly course, stretched
    ''' between the day's maximum and minimum (temperature, humidity) or scaled to its maximum
    ''' (wind). Solar radiation (kind 0) has no table and no unit choice, so its column is the
    ''' station's own hourly radiation.
    ''' </summary>
    Public Sub recalcweatherdata(ByVal kind As Integer, ByVal slope As Double, ByVal intercept As Double)
        Dim hour, d As Integer
        Dim value, oldmax, oldmin, newmax, newmin As Double
        For hour = 0 To days * 24
            d = hour \ 24
            value = stationdata(((firstday + d) Mod 365) * 24 + hour Mod 24, kind)
            oldmax = minandmaxes(kind, d, 0)
            oldmin = minandmaxes(kind, d, 1)
            newmax = (newminandmaxes(kind, d, 0) - intercept) / slope
            newmin = (newminandmaxes(kind, d, 1) - intercept) / slope
            Select Case kind
                Case 1, 2
                    If oldmax > oldmin Then value = newmin + (value - oldmin) * (newmax - newmin) / (oldmax - oldmin) Else value = (newmax + newmin) / 2
                Case 3
                    If oldmax > 0 Then value = value * newmax / oldmax Else value = newmax
            End Select
            newweatherdata(hour, kind) = value
        Next
    End Sub

    ''' <summary>recalcweatherdata with whole-number factors.</summary>
    Public Sub recalcweatherdata2(ByVal kind As Integer, ByVal slope As Integer, ByVal intercept As Integer)
        recalcweatherdata(kind, slope, intercept)
    End Sub

    ' Temperature (kind 1) in °F and wind (kind 3) in mph when units is English; other values as they are.
    Private Function toshown(ByVal kind As Integer, ByVal value As Double, Optional ByVal units As Integer = -1) As Double
        If units = -1 Then units = shownunittype
        If units = unittypeenum.English And kind = 1 Then Return value * 1.8 + 32
        If units = unittypeenum.English And kind = 3 Then Return value * 2.23694
        Return value
    End Function

    Private Function toSI(ByVal kind As Integer, ByVal value As Double) As Double
        If shownunittype = unittypeenum.English And kind = 1 Then Return (value - 32) / 1.8
        If shownunittype = unittypeenum.English And kind = 3 Then Return value / 2.23694
        Return value
    End Function

    ''' <summary>Brings the temperatures and wind speeds of newminandmaxes into the unit system chosen on General Inputs.</summary>
    Private Sub matchunits()
        Dim d, i As Integer
        Dim newunits As Integer = formtoc.frmGeneral.newunittype
        If newminandmaxes IsNot Nothing And shownunittype <> newunits Then
            For d = 0 To newminandmaxes.GetUpperBound(1)
                For i = 0 To 1
                    newminandmaxes(1, d, i) = Math.Round(toshown(1, toSI(1, newminandmaxes(1, d, i)), newunits), 1)
                    newminandmaxes(3, d, i) = Math.Round(toshown(3, toSI(3, newminandmaxes(3, d, i)), newunits), 1)
                Next
            Next
        End If
        shownunittype = newunits
    End Sub

    Private Function tempunit() As String
        If shownunittype = unittypeenum.English Then Return "°F" Else Return "°C"
    End Function

    Private Function daylabels() As String()
        Dim labels(days - 1) As String
        For d As Integer = 0 To days - 1
            labels(d) = formtoc.frmGeneral.MonthCalendar1.SelectionStart.AddDays(d).ToShortDateString
        Next
        Return labels
    End Function

    Private Function dayvalues(ByVal kind As Integer, ByVal count As Integer) As Double(,)
        Dim values(days - 1, count - 1) As Double
        For d As Integer = 0 To days - 1
            For i As Integer = 0 To count - 1
                values(d, i) = newminandmaxes(kind, d, i)
            Next
        Next
        Return values
    End Function

    Private Sub setdayvalues(ByVal kind As Integer, ByVal values(,) As Double)
        For d As Integer = 0 To days - 1
            For i As Integer = 0 To values.GetUpperBound(1)
                newminandmaxes(kind, d, i) = values(d, i)
            Next
        Next
    End Sub

    Private Function cloudvalues() As Double(,)
        Dim values(days - 1, 0) As Double
        For d As Integer = 0 To days - 1
            values(d, 0) = clouddata(d)
        Next
        Return values
    End Function

    Private Function yeartempvalues() As Double(,)
        Dim values(Tconc.GetUpperBound(1) - 1, 0) As Double
        For i As Integer = 0 To Tconc.GetUpperBound(1) - 1
            values(i, 0) = Math.Round(toshown(1, Tconc(1, i)), 1)
        Next
        Return values
    End Function

    Private Sub showtable(ByVal grid As DataGridView, ByVal titles() As String, ByVal labels() As String, ByVal values(,) As Double)
        Dim table As New DataTable("MyTable")
        Dim row As DataRow
        Dim i, j As Integer
        For Each title As String In titles
            table.Columns.Add(New DataColumn(title))
        Next
        For i = 0 To labels.Length - 1
            row = table.NewRow
            row(0) = labels(i)
            For j = 1 To titles.Length - 1
                row(j) = CStr(Math.Round(values(i, j - 1), 1))
            Next
            table.Rows.Add(row)
        Next
        table.Columns(0).ReadOnly = True
        ' Accepted rows count as unchanged, so readtable takes only the rows typed in afterwards.
        table.AcceptChanges()
        grid.DataSource = table
    End Sub

    ''' <summary>
    ''' Copies into values the rows of the grid typed in since the table was built. Returns False,
    ''' after a message, when a typed cell is not a number.
    ''' </summary>
    Private Function readtable(ByVal grid As DataGridView, ByVal values(,) As Double) As Boolean
        Dim table As DataTable = grid.DataSource
        Dim row, column As Integer
        If table Is Nothing Then Return True
        grid.EndEdit()
        BindingContext(table).EndCurrentEdit()
        For row = 0 To table.Rows.Count - 1
            If table.Rows(row).RowState = DataRowState.Modified Then
                For column = 1 To table.Columns.Count - 1
                    Try
                        values(row, column - 1) = CDbl(table.Rows(row)(column))
                    Catch
                        MsgBox("You entered a bad value in the " & grid.Parent.Text & " table.  Please check.")
                        Return False
                    End Try
                Next
            End If
        Next
        table.AcceptChanges()
        Return True
    End Function

    Public Sub reloadtempdata()
        matchunits()
        showtable(dgtemp, {"Date", "Max. Temperature (" & tempunit() & ")", "Min. Temperature (" & tempunit() & ")"}, daylabels(), dayvalues(1, 2))
    End Sub

    Public Sub reloadhumiditydata()
        showtable(dghumidity, {"Date", "Max. Relative Humidity (%)", "Min. Relative Humidity (%)"}, daylabels(), dayvalues(2, 2))
    End Sub

    Public Sub reloadwinddata()
        matchunits()
        showtable(dgwind, {"Date", "Max. Wind Speed (" & If(shownunittype = unittypeenum.English, "mph", "m/s") & ")"}, daylabels(), dayvalues(3, 1))
    End Sub

    ''' <summary>Shows clouddata; with keepvalues False it is first refilled from the station file.</summary>
    Public Sub reloadclouddata(ByVal keepvalues As Boolean)
        If Not keepvalues Then
            For d As Integer = 0 To days
                clouddata(d) = stationdaymean((firstday + d) Mod 365, 4)
            Next
        End If
        showtable(dgcloud, {"Date", "Cloud Cover (%)"}, daylabels(), cloudvalues())
    End Sub

    Public Sub reloadyeartempdata()
        Dim conversion As New Unit_Conversion
        Dim labels(Tconc.GetUpperBound(1) - 1) As String
        For i As Integer = 0 To labels.Length - 1
            labels(i) = conversion.convertDatesToString(Tconc(0, i))
        Next
        matchunits()
        showtable(dgyeartemp, {"Day of Year", "Temperature (" & tempunit() & ")"}, labels, yeartempvalues())
    End Sub

    ''' <summary>
    ''' Builds the weather first when the station, date or duration has changed since it was built.
    ''' The save routines hold changeweather False while they read the tables.
    ''' </summary>
    Private Sub weatherinuse()
        If changeweather Then
            calcweather()
            changeweather = False
        End If
    End Sub

    Public Sub gettempdatafromdatatable()
        weatherinuse()
        Dim values(,) As Double = dayvalues(1, 2)
        tempdataok = readtable(dgtemp, values)
        If tempdataok Then setdayvalues(1, values)
    End Sub

    Public Sub gethumiditydatafromdatatable()
        weatherinuse()
        Dim values(,) As Double = dayvalues(2, 2)
        humiditydataok = readtable(dghumidity, values)
        If humiditydataok Then setdayvalues(2, values)
    End Sub

    Public Sub getwinddatafromdatatable()
        weatherinuse()
        Dim values(,) As Double = dayvalues(3, 1)
        winddataok = readtable(dgwind, values)
        If winddataok Then setdayvalues(3, values)
    End Sub

    Public Sub getclouddatafromdatatable()
        weatherinuse()
        Dim values(,) As Double = cloudvalues()
        clouddataok = readtable(dgcloud, values)
        If clouddataok Then
            For d As Integer = 0 To days - 1
                clouddata(d) = values(d, 0)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Takes the yearly temperatures typed in into Tconc (°C). A new points-per-year choice first
    ''' sizes Tconc to it from the station file.
    ''' </summary>
    Public Sub getyeartempdatafromdatatable()
        weatherinuse()
        Dim shown(,) As Double
        Dim values(,) As Double
        If Tconc Is Nothing OrElse Tconc.GetUpperBound(1) <> pointsperyear() Then
            calcyeartemps()
            reloadyeartempdata()
        End If
        shown = yeartempvalues()
        values = yeartempvalues()
        If readtable(dgyeartemp, values) Then
            For i As Integer = 0 To values.GetUpperBound(0)
                If values(i, 0) <> shown(i, 0) Then Tconc(1, i) = toSI(1, values(i, 0))
            Next
            Tconc(1, Tconc.GetUpperBound(1)) = Tconc(1, 0)
        End If
    End Sub

    Private Sub chkmanual_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkmanualtemp.CheckedChanged, chkmanualhumidity.CheckedChanged, chkmanualwind.CheckedChanged, chkmanualcloud.CheckedChanged, chkmanualyearlytemp.CheckedChanged
        dgtemp.ReadOnly = Not chkmanualtemp.Checked
        dghumidity.ReadOnly = Not chkmanualhumidity.Checked
        dgwind.ReadOnly = Not chkmanualwind.Checked
        dgcloud.ReadOnly = Not chkmanualcloud.Checked
        dgyeartemp.ReadOnly = Not chkmanualyearlytemp.Checked
        If sender.Checked Or stationdata Is Nothing Then Return
        ' Leaving manual entry puts the station values back.
        If sender Is chkmanualcloud Then
            reloadclouddata(False)
        ElseIf sender Is chkmanualyearlytemp Then
            calcyeartemps()
            reloadyeartempdata()
        Else
            Dim kind As Integer = Array.IndexOf(New Object() {Nothing, chkmanualtemp, chkmanualhumidity, chkmanualwind}, sender)
            matchunits()
            For d As Integer = 0 To days
                For i As Integer = 0 To 1
                    newminandmaxes(kind, d, i) = Math.Round(toshown(kind, minandmaxes(kind, d, i)), 1)
                Next
            Next
            If kind = 1 Then reloadtempdata()
            If kind = 2 Then reloadhumiditydata()
            If kind = 3 Then reloadwinddata()
        End If
    End Sub

    Private Sub cbotemppointsperyear_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbotemppointsperyear.SelectedIndexChanged
        If stationdata Is Nothing Then Return
        calcyeartemps()
        reloadyeartempdata()
    End Sub

    ''' <summary>
    ''' Shown: the weather is built again when the station, date or duration has changed. Hidden:
    ''' the values typed in are taken into the arrays.
    ''' </summary>
    Private Sub formenvironment_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Visible Then
            If changeweather Then
                calcweather()
                changeweather = False
            ElseIf stationdata IsNot Nothing Then
                reloadtempdata()
                reloadhumiditydata()
                reloadwinddata()
                reloadclouddata(True)
                reloadyeartempdata()
            End If
            If changetab Then
                tabweather.SelectedIndex = 0
                changetab = False
            End If
            lbllocation.Text = "Weather of " & formtoc.frmGeneral.cboprojectlocation.Text & " from " & formtoc.frmGeneral.MonthCalendar1.SelectionStart.ToLongDateString
        ElseIf stationdata IsNot Nothing Then
            gettempdatafromdatatable()
            gethumiditydatafromdatatable()
            getwinddatafromdatatable()
            getclouddatafromdatatable()
            getyeartempdatafromdatatable()
        End If
    End Sub

    Private Sub cmdback_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdback.Click
        Me.Hide()
        formtoc.frmconstructioninputs.Show()
    End Sub

    ''' <summary>Mass concrete and bridge decks go on to the corrosion inputs; precast beams and pavements to the input check.</summary>
    Private Sub cmdnext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdnext.Click
        Me.Hide()
        Select Case formtoc.frmmembertype.membertypeid
            Case 1, 2
                formtoc.frmcorrosioninputs.Show()
            Case 3, 4
                formtoc.frminputcheck.Show()
        End Select
    End Sub

    Private Sub formenvironment_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If formtoc.frmGeneral.programclose Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub
End Class
