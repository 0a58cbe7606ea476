' Shows a read-only summary of every input the user entered so it can be checked before a
' temperature calculation starts, and then launches that calculation. Each time the form is
' entered it sets unit conversion factors, refreshes the environment data on frmenvironment, and
' rebuilds ListView1 through a chain of list methods. The list methods share the row counter c:
' each one appends rows and advances c. defaultvalue and questionablevalue colour rows by counting
' back from c. The Calculate button checks the environment flags and then starts the
' finite-difference routine on the form that matches frmshape.Choice, recording which form it
' opened in formfocus.
Partial Public Class forminputcheck
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Running 1-based row counter shared by all list methods; the row just added sits at index c -
    ''' 1 until c is incremented.
    ''' </summary>
    Private c As Integer
    ''' <summary>
    ''' Length conversion factor set on Enter: 1 when the unit system is the default, otherwise
    ''' 1/3.28084 or 3.28084 depending on frmGeneral.unittype.
    ''' </summary>
    Private unittype As Single
    Private unitrvalue As Double
    Private unitinchesandmm As Double
    ''' <summary>
    ''' Records which result form the last Calculate click opened: 1 to 6 for the fixed
    ''' finite-difference forms, or the shape choice itself for choices 7 to 15.
    ''' </summary>
    Public formfocus As Integer

    ''' <summary>
    ''' Starts True; cmdnext_Click sets it False at the start of a run and back to True when input
    ''' checks fail or for pavement.
    ''' </summary>
    Public stopcalculating As Boolean = True

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdback As System.Windows.Forms.Button
    Friend WithEvents cmdnext As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents colinputparameter As System.Windows.Forms.ColumnHeader
    Friend WithEvents colvalue As System.Windows.Forms.ColumnHeader
    Friend WithEvents colunits As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose, not when called from a finalizer.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(forminputcheck))
        Me.cmdback = New System.Windows.Forms.Button()
        Me.cmdnext = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.colinputparameter = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colvalue = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colunits = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SuspendLayout()
        '
        'cmdback
        '
        Me.cmdback.Location = New System.Drawing.Point(483, 552)
        Me.cmdback.Name = "cmdback"
        Me.cmdback.Size = New System.Drawing.Size(112, 40)
        Me.cmdback.TabIndex = 18
        Me.cmdback.Text = "Back"
        '
        'cmdnext
        '
        Me.cmdnext.Location = New System.Drawing.Point(609, 552)
        Me.cmdnext.Name = "cmdnext"
        Me.cmdnext.Size = New System.Drawing.Size(112, 40)
        Me.cmdnext.TabIndex = 19
        Me.cmdnext.Text = "Calculate Temperatures"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.MediumSeaGreen
        Me.Label1.Location = New System.Drawing.Point(436, 512)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(272, 16)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Default values are indicated by green"
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(436, 528)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(272, 16)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Questionable input values are indicated by red"
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colinputparameter, Me.colvalue, Me.colunits})
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(8, 16)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(392, 592)
        Me.ListView1.TabIndex = 23
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'colinputparameter
        '
        Me.colinputparameter.Text = "Parameter"
        Me.colinputparameter.Width = 213
        '
        'colvalue
        '
        Me.colvalue.Text = "Value"
        Me.colvalue.Width = 122
        '
        'colunits
        '
        Me.colunits.Text = "Units"
        Me.colunits.Width = 48
        '
        'ListView2
        '
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.ListView2.GridLines = True
        Me.ListView2.Location = New System.Drawing.Point(406, 16)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(391, 493)
        Me.ListView2.TabIndex = 24
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Parameter"
        Me.ColumnHeader1.Width = 213
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Value"
        Me.ColumnHeader2.Width = 122
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Units"
        Me.ColumnHeader3.Width = 48
        '
        'forminputcheck
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(809, 620)
        Me.Controls.Add(Me.ListView2)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdback)
        Me.Controls.Add(Me.cmdnext)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "forminputcheck"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Input Check"
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' When frmGeneral.programclose is set, the close is cancelled, so the instance survives and is
    ''' only hidden. Otherwise the form closes normally after being hidden.
    ''' </summary>
    Private Sub frminputcheck_closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        frminputcheck.Hide()
        If frmGeneral.programclose Then
            e.Cancel = True
        Else
        End If
    End Sub

    ''' <summary>
    ''' Runs each time the form receives focus. The list rebuild at the end depends on the
    ''' conversion factors and the refreshed environment data set above it, so this order must be
    ''' kept.
    ''' </summary>
    Private Sub forminputcheck_enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Enter
        '####################################################################################################################
        'SET UNITS FOR CONVERION
        '####################################################################################################################
        If frmGeneral.unittype = formGeneral.defunittype Then
            ' All three factors are 1 when the unit system matches the default, so values are
            ' compared with defaults as they stand.
            unittype = 1
            unitrvalue = 1
            unitinchesandmm = 1    'multiply by case=0 and divide by case=1

        Else
            If frmGeneral.unittype = 1 Then
                ' The two non-default branches use reciprocal pairs (1/3.28084 and 3.28084, 25.4
                ' and 1/25.4, and the two rvalue constants), so one branch undoes the other.
                unittype = (1 / 3.28084)
                unitrvalue = 0.17622803939595935
                unitinchesandmm = 25.4
            Else
                unittype = 3.28084
                unitrvalue = 5.674465899
                unitinchesandmm = 0.03937007874015748    'inches
            End If
        End If

        '####################################################################################################################
        'Check to see if the input data has been used to calculate the unknown quantities..  The data is placed back into the
        'listboxes used to enter the quantities so that the values can be used to calculate the data shown for the inputs to
        'the program
        '####################################################################################################################

        Try
            ' Any exception from refreshing steel types is swallowed, so a failure there never
            ' stops the input check from opening.
            frmcorrosioninputs.showsteeltypes()
        Catch ex As Exception

        End Try

#Region "convert previous reading from environment input to english units if necessary"
        ' The flag is cleared after the conversion so the weather is converted only once per
        ' change, not on every Enter.
        If frmenvironment.changeweather Then
            frmenvironment.calcweather()
            frmenvironment.changeweather = False
            frmenvironment.Hide()
        End If
#End Region

        ' Second factor set: with unittype 1 this is the Fahrenheit–Celsius pair (scale 1.8,
        ' offset 32), otherwise scale 1 and offset 0.
        Dim secondunittype As Single
        Dim secondunitrvalue As Integer
        Dim secondunitinchesandmm As Integer
        If frmGeneral.unittype = 1 Then  'metric
            secondunittype = 1.8
            secondunitrvalue = 32
            secondunitinchesandmm = 2
        Else 'English
            secondunittype = 1
            secondunitrvalue = 0
            secondunitinchesandmm = 1
        End If

        ' Reloads all five weather series from their data tables before the recalculation calls
        ' below act on them.
        frmenvironment.gettempdatafromdatatable()
        frmenvironment.gethumiditydatafromdatatable()
        frmenvironment.getclouddatafromdatatable()
        frmenvironment.getwinddatafromdatatable()
        frmenvironment.getyeartempdatafromdatatable()

        '*******************************************************************
        'recalculate the data if the user changes the metric/english units
        '*******************************************************************
        frmenvironment.recalcweatherdata(1, secondunittype, secondunitrvalue)
        ' Scales category 3 by 2 or 1 with no offset.
        frmenvironment.recalcweatherdata(3, secondunitinchesandmm, 0)

        '*******************************************************************
        'set the windspeed and cloud value back to their origninal
        '*******************************************************************
        frmenvironment.recalcweatherdata2(2, 1, 0)

        '*******************************************************************
        'reset year average temperature data back to original in case the
        'user changed the values of variance, wind etc in the environment
        'section so that the new input values can be checked
        '*******************************************************************
        frmenvironment.recalcweatherdata(0, 14.4, 0)

        ' listgeneral must run first because it clears ListView1 and resets c to 1; each later
        ' method appends rows starting from the c it inherits.
        Call listgeneral()
        Call listmember()
        Call listmixproportions()
        Call listmaterialprop()
        Call listmechanicalproperties()
        Call listenvirosummary()
        Call listconstruct()
        Call listchlorideinputs()

    End Sub

    ''' <summary>
    ''' Marks a row red with white text. The row index is c - numrows, so numrows = 1 targets the
    ''' row just added while c has not yet been incremented. Any listnum other than 1 or 2 does
    ''' nothing.
    ''' </summary>
    Public Sub questionablevalue(ByVal numrows As Integer, ByVal listnum As Integer)
        Select Case listnum
            Case 1 'first list
                ListView1.Items(c - numrows).BackColor = Color.Red
                ListView1.Items(c - numrows).ForeColor = Color.White
            Case 2 'second list
                ListView2.Items(c - numrows).BackColor = Color.Red
                ListView2.Items(c - numrows).ForeColor = Color.White
        End Select
    End Sub

    ''' <summary>
    ''' Same indexing as questionablevalue, but uses the green colour that Label1 explains to the
    ''' user; for example, with c = 3 and numrows = 1, item 2 is coloured.
    ''' </summary>
    Public Sub defaultvalue(ByVal numrows As Integer, ByVal listnum As Integer)
        Select Case listnum
            Case 1 'first list
                ListView1.Items(c - numrows).BackColor = Color.MediumSeaGreen
                ListView1.Items(c - numrows).ForeColor = Color.White
            Case 2 'second list
                ListView2.Items(c - numrows).BackColor = Color.MediumSeaGreen
                ListView2.Items(c - numrows).ForeColor = Color.White
        End Select
    End Sub

    ''' <summary>
    ''' Member types 1 and 2 return to the corrosion inputs and types 3 and 4 return to the
    ''' environment form. For any other id nothing is shown, but this form is still hidden.
    ''' </summary>
    Private Sub cmdback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdback.Click

        Select Case frmmembertype.membertypeid
            Case 1 'structural member
                frmcorrosioninputs.Show()
            Case 2 'structural footing/pile cap
                frmcorrosioninputs.Show()
            Case 3 'roadway member
                frmenvironment.Show()
            Case 4 'bridge deck
                frmenvironment.Show()
        End Select
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Clearing the flag first marks a calculation as under way; each branch that fails its input
    ''' check sets it back to True.
    ''' </summary>
    Private Sub cmdnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdnext.Click
        stopcalculating = False
        ' All four environment flags must be True. And does not short-circuit, so every flag is
        ' read.
        If frmenvironment.clouddataok And frmenvironment.humiditydataok And _
            frmenvironment.tempdataok And frmenvironment.winddataok Then

#Region "calculate with input check form open"
            Select Case frmshape.Choice
                Case 1 'rectangular column
                    ' The flag is set True just before checkinputs. If it reads False once
                    ' checkinputs returns True, the user is asked to retry and no calculation
                    ' starts. The same pattern repeats for every finite-difference form below.
                    frmrectcolfinite.stopprogressbar = True
                    If frmrectcolfinite.checkinputs() Then
                        If frmrectcolfinite.stopprogressbar = False Then
                            MsgBox("Please try again after the program finishes canceling the last calculation started")
                        Else
                            frmrectcolfinite.Show()
                            frmrectcolfinite.finitedifference()

                            Me.Hide()
                            formfocus = 1
                        End If
                    Else
                        stopcalculating = True
                    End If
                Case 2 'standard
                    ' The soil checkbox chooses between the soil and non-soil footing forms,
                    ' recorded as formfocus 3 or 2. Case 3 repeats the same choice using the
                    ' partially submerged form's checkbox.
                    If frmrectangularfooting.chksoil.Checked Then
                        frmrectfootsoilfinite.stopprogressbar = True
                        If frmrectfootsoilfinite.checkinputs() Then
                            If frmrectfootsoilfinite.stopprogressbar = False Then
                                MsgBox("Please try again after the program finishes canceling the last calculation started")
                            Else
                                frmrectfootsoilfinite.Show()
                                frmrectfootsoilfinite.finitedifference()
                                Me.Hide()
                                formfocus = 3
                            End If
                        Else
                            stopcalculating = True
                        End If
                    Else
                        frmrectfootfinite.stopprogressbar = True
                        If frmrectfootfinite.checkinputs() Then
                            If frmrectfootfinite.stopprogressbar = False Then
                                MsgBox("Please try again after the program finishes canceling the last calculation started")
                            Else
                                frmrectfootfinite.Show()
                                frmrectfootfinite.finitedifference()
                                Me.Hide()
                                formfocus = 2
                            End If
                        Else
                            stopcalculating = True
                        End If
                    End If

                Case 3 'partially submerged footing
                    If frmpartiallysubmerged.chksoil.Checked Then
                        frmrectfootsoilfinite.stopprogressbar = True
                        If frmrectfootsoilfinite.checkinputs() Then
                            If frmrectfootsoilfinite.stopprogressbar = False Then
                                MsgBox("Please try again after the program finishes canceling the last calculation started")
                            Else
                                frmrectfootsoilfinite.Show()
                                frmrectfootsoilfinite.finitedifference()
                                Me.Hide()
                                formfocus = 3
                            End If
                        Else
                            stopcalculating = True
                        End If
                    Else
                        frmrectfootfinite.stopprogressbar = True
                        If frmrectfootfinite.checkinputs() Then
                            If frmrectfootfinite.stopprogressbar = False Then
                                MsgBox("Please try again after the program finishes canceling the last calculation started")
                            Else
                                frmrectfootfinite.Show()
                                frmrectfootfinite.finitedifference()
                                Me.Hide()
                                formfocus = 2
                            End If
                        Else
                            stopcalculating = True
                        End If
                    End If

                Case 4 'reactive rectangular footing
                    frmrectcapfinite.stopprogressbar = True
                    If frmrectcapfinite.checkinputs() Then
                        If frmrectcapfinite.stopprogressbar = False Then
                            MsgBox("Please try again after the program finishes canceling the last calculation started")
                        Else
                            frmrectcapfinite.Show()
                            frmrectcapfinite.finitedifference()
                            Me.Hide()
                            formfocus = 4
                        End If
                    Else
                        stopcalculating = True
                    End If

                Case 5 'tshaped cap
                    frmtshapedfinite.stopprogressbar = True
                    If frmtshapedfinite.checkinputs() Then
                        If frmtshapedfinite.stopprogressbar = False Then
                            MsgBox("Please try again after the program finishes canceling the last calculation started")
                        Else
                            frmtshapedfinite.Show()
                            frmtshapedfinite.finitedifference()
                            Me.Hide()
                            formfocus = 5
                        End If
                    Else
                        stopcalculating = True
                    End If

                Case 6 'circular column
                    frmcircularfinite.stopprogressbar = True
                    If frmcircularfinite.checkinputs() Then
                        If frmcircularfinite.stopprogressbar = False Then
                            MsgBox("Please try again after the program finishes canceling the last calculation started")
                        Else
                            frmcircularfinite.Show()
                            frmcircularfinite.finitedifference()

                            Me.Hide()
                            formfocus = 6
                        End If
                    Else
                        stopcalculating = True
                    End If
                ' Choices 7 to 15 start their calculation without a checkinputs or progress-bar
                ' check and store the choice itself in formfocus.
                Case 7, 8, 9, 10  'bridge decks
                    frm1Dresults.Show()
                    frm1Dresults.finitedifference()
                    Me.Hide()
                    formfocus = frmshape.Choice
                Case 11, 13, 14 'box beam, u40, and u54
                    frmrectprecastfinite.Show()
                    frmrectprecastfinite.finitedifference()
                    Me.Hide()
                    formfocus = frmshape.Choice

                Case 12 'type IV beam
                    frmprecasttypeIV.Show()
                    frmprecasttypeIV.finitedifference()
                    Me.Hide()
                    formfocus = frmshape.Choice
                Case 15 'pavement
                    frmpavementfinite.Show()
                    ' Pavement is the only branch that restores stopcalculating to True before its
                    ' calculation runs.
                    stopcalculating = True
                    frmpavementfinite.finitedifference()
                    Me.Hide()
                    formfocus = frmshape.Choice

            End Select
#End Region

        Else
            ' Reached when any environment data flag is False; nothing is calculated and the form
            ' stays open.
            MsgBox("Please check the environment inputs, you have an error there")

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from scratch, so it resets c to 1. For each general input it appends a
    ''' row and turns it green when the value equals the frmGeneral default.
    ''' </summary>
    Public Sub listgeneral()
        c = 1
        Dim timevalue As String()
        timevalue = Split(frmGeneral.cboplacementtime.Text, " ", -1)

        ListView1.Items.Clear()

        'general header
        ListView1.Items.Add("General Inputs", c)
        ListView1.Items(c - 1).Font = New Font(ListView1.Font, ListView1.Font.Style Or FontStyle.Bold Or FontStyle.Underline)
        c += 1
        ListView1.Items.Add("Project Location", c)
        ListView1.Items(c - 1).SubItems.Add(frmGeneral.cboprojectlocation.Text)
        If frmGeneral.cboprojectlocation.Text = frmGeneral.deflocation Then
            Call defaultvalue(1, 1)
        Else
        End If
        c += 1
        ListView1.Items.Add("Unit System", c)
        ' unittype 1 is listed as English and every other value as Metric.
        If frmGeneral.unittype = 1 Then
            ListView1.Items(c - 1).SubItems.Add("English")
        Else
            ListView1.Items(c - 1).SubItems.Add("Metric")
        End If
        If frmGeneral.unittype = frmGeneral.defunittype Then
            Call defaultvalue(1, 1)
        Else
        End If
        c += 1
        ' Chloride units and life-cycle duration are listed only for member types 1 and 2, so
        ' later rows shift up by two for other types.
        If frmmembertype.membertypeid = 1 Or frmmembertype.membertypeid = 2 Then
            ListView1.Items.Add("Chloride Units", c)
            ListView1.Items(c - 1).SubItems.Add(frmGeneral.cbochlorideunits.Text)
            If frmGeneral.cbochlorideunits.Text = frmGeneral.deffrmgeneralcbochlorideunits Then
                Call defaultvalue(1, 1)
            Else
            End If
            c += 1

            ListView1.Items.Add("Life Cycle Analysis Duration", c)
            ListView1.Items(c - 1).SubItems.Add(CStr(frmGeneral.nudlifecycletime.Value))
            ListView1.Items(c - 1).SubItems.Add("Years")
            If frmGeneral.nudlifecycletime.Value = frmGeneral.defnudlifecycletime Then
                Call defaultvalue(1, 1)
            Else
            End If
            c += 1
        End If

        ListView1.Items.Add("Analysis Duration", c)
        ListView1.Items(c - 1).SubItems.Add(CStr(frmGeneral.nudtempduration.Value))
        ListView1.Items(c - 1).SubItems.Add("days")
        If frmGeneral.nudtempduration.Value = frmGeneral.defduration Then
            Call defaultvalue(1, 1)
        Else
        End If
        c += 1

        ListView1.Items.Add("Concrete placement time", c)
        ListView1.Items(c - 1).SubItems.Add(timevalue(0))
        ListView1.Items(c - 1).SubItems.Add(timevalue(1))
        If frmGeneral.cboplacementtime.Text = frmGeneral.deftime Then
            Call defaultvalue(1, 1)
        Else
        End If
        c += 1

        ListView1.Items.Add("Concrete placement date", c)
        ListView1.Items(c - 1).SubItems.Add(CStr(frmGeneral.MonthCalendar1.SelectionStart.Date))
        ' Only the date part is compared, so a default with the same day but a different time of
        ' day still counts as default.
        If frmGeneral.MonthCalendar1.SelectionStart.Date = frmGeneral.defmonthcalendar Then
            Call defaultvalue(1, 1)
        Else
        End If
        c += 1

    End Sub

    ''' <summary>
    ''' Appends after the general inputs using the current c, so it must run after listgeneral.
    ''' </summary>
    Public Sub listmember()

        'leave a blank line
        ListView1.Items.Add("", c)
        c += 1

        'member input header
        ListView1.Items.Add("Member Inputs", c)
        ListView1.Items(c - 1).Font = New Font(ListView1.Font, ListView1.Font.Style Or FontStyle.Bold Or FontStyle.Underline)
        c += 1

        'string for member type
        ListView1.Items.Add("Shape Choice", c)

        ' The default colour is applied before the row's value is filled; this works because
        ' defaultvalue only changes the colour of the row at c - 1.
        If frmshape.Choice = frmGeneral.defChoice Then
            Call defaultvalue(1, 1)
        Else
        End If

        ' Rebuilding the member list resets this flag each time the form is entered.
        frmGeneral.crackingriskcalculated = False

        ' For choices 1–6 and 15, this method neither fills the Shape Choice value nor advances c
        ' itself. For choices 7–14 it writes the shape name into that row and increments c.
        Select Case (frmshape.Choice)
            Case 1  'rectangular column
                Call listmemberrectcol()

            Case 2  'rectangular footing
                Call listmemberrectfoot()

            Case 3  'partially submerged footing
                Call listmemberpartsubmergedfoot()

            Case 4 'rectangular pile cap
                Call listmemberrectcap()

            Case 5  'tshaped pile cap
                Call listmembertshapedcap()

            Case 6  'circular column
                Call listmembercircularcolumn()

            Case 7  'precast panel deck
                ListView1.Items(c - 1).SubItems.Add("Precast Panel Deck")
                c += 1

                'list standard deck information
                Call listmemberstandarddeck()

                ListView1.Items.Add("Precast Panel Thickness", c)
                ListView1.Items(c - 1).SubItems.Add(CStr(frmdeckdimensions.nudprecastpanelthickness.Value))
                ListView1.Items(c - 1).SubItems.Add(frmdeckdimensions.lblpanelthicknessunits.Text)
                ' The displayed thickness is converted before comparison and rounded to one
                ' decimal; for example, with factor 25.4 a value of 3.5 becomes 88.9. With default
                ' units the factor is 1 and the value is compared directly.
                If Math.Round(CDbl(frmdeckdimensions.nudprecastpanelthickness.Value) * unitinchesandmm, 1) = frmGeneral.deffrmdeckdimensionsnudpanelthickness Then
                    Call defaultvalue(1, 1)
                Else
                End If
                c += 1

            Case 8  'permanent metal decking deck
                ListView1.Items(c - 1).SubItems.Add("Permanent Metal Decking Deck")
                c += 1
                'list standard deck information
                Call listmemberstandarddeck()

            Case 9  'Wooden bridge deck
                ListView1.Items(c - 1).SubItems.Add("Removable Wood Forms Bridge Deck")
                c += 1
                'list standard deck information
                Call listmemberstandarddeck()

            Case 10  'User Defined  Bridge Deck
                ListView1.Items(c - 1).SubItems.Add("User Defined Bridge Deck")
                c += 1
                'list user defined deck information
                Call listmemberuserdefineddeck()

            ' Beam choices 11–14 add only the shape name; no further member rows are listed here.
            Case 11  'box beam
                ListView1.Items(c - 1).SubItems.Add("Box Beam")
                c += 1

            Case 12  'type IV beam
                ListView1.Items(c - 1).SubItems.Add("Type IV Beam")
                c += 1

            Case 13  'precast prestressed U40 beam
                ListView1.Items(c - 1).SubItems.Add("U40 Beam")
                c += 1

            Case 14  'precast prestressed U54 beam
                ListView1.Items(c - 1).SubItems.Add("U54 Beam")
                c += 1

            Case 15  'pavement
                Call listmemberpavements()

        End Select


    End Sub

End Class
