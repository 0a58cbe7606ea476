Imports ConcreteDLL
Imports UserControls
Imports BYOBServiceInputSets
Imports System.Math
Imports System.Threading
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class formrectprecastfinite
    Inherits System.Windows.Forms.Form

#Region "Declare Variables Public"

    ''' <summary>
    ''' Public fields start at 0 and can be set by any code that holds this form, so every geometry
    ''' and time input must be assigned before it is used in a calculation.
    ''' </summary>
    Public x As Double  'x length
    Public y As Double  'y length
    Public waterdepth As Double  'water depth

    Public nodesizex As Double    ' size of the nodes along x direction
    Public nodesizey As Double    ' size of the nodes along y direction

    Public concbottom As Double   'x conc + y conc
    ''' <summary>
    ''' Held as Double, so any conversion to an index rounds half to even, e.g. CInt(4.5) is 4. Keep
    ''' these whole numbers.
    ''' </summary>
    Public M As Double    'size of one matrix (should be odd)
    ''' <summary>
    ''' The trailing note asks for an odd value near twice M, but doubling an odd M always gives an
    ''' even number. For example, M = 11 gives 22, so N must move one step to 21 or 23 to stay odd.
    ''' </summary>
    Public N As Double   ' size of full matrix (should be odd) should be about 2* size of M
    Public deltatconc As Double
    Public deltatform As Double

    'all of these variables have to deal with time
    Public time As Integer
    Public totaltime As Double
    Public numtimes As Double
    ''' <summary>
    ''' Unlike the Double time fields around it, this is an Integer, so a fractional Double assigned
    ''' to it rounds half to even. For example, 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Public starttime As Integer
    Public timeform As Double
    Public blanketcuretime As Double
    Public timetoblanketontop As Double
    Public timechartblanketontop As Double
    Public afterform As Double
    Public numtimesform As Double
    Public timetoremoval As Double
    Public timechart As Double
    Public originaldeltat As Double
    Public aftertimestep As Double
    Public timedelay As Double
    Public timechart2 As Double


    Public timeblanket As Double
    Public blankettimestep As Double
    Public numtimesblanket As Double
    Public soildepth As Double
    ''' <summary>
    ''' Dim at class level makes these fields Private, so unlike the Public fields above they cannot
    ''' be reached from outside this class.
    ''' </summary>
    Dim temp As Long
    Dim beforeblanket As Double
    Dim beforeremoval As Double
    Dim afterremoval As Double
    Dim afterblanket As Double


    'thermal conductivity for form slab
    Public kform As Double
    Public kconc As Double

    Public cpform As Double
    Public rowform As Double
    Public rowconc As Double
    Public formthick As Double
    'blanket thermal conductivity and specific heat and density
    Public blanketk As Double
    Public blanketthick As Double
    Public blanketrow As Double
    Public blanketcp As Double

    Public ksoil As Double
    Public cpsoil As Double
    Public rowsoil As Double


    Public topblanketk As Double
    Public topblanketcp As Double
    Public topblanketthick As Double
    Public topblanketrow As Double


    Public Hu As Double
    Public E As Double
    ''' <summary>
    ''' Being a Single, this widens to about 22.7800007 when mixed with Double values, so results
    ''' differ slightly from using the literal 22.78 as a Double.
    ''' </summary>
    Const Tr As Single = 22.78
    ''' <summary>
    ''' In J/(mol·K). A term divided by R times a temperature needs that temperature in kelvin, e.g.
    ''' 20 °C is 293.15 K.
    ''' </summary>
    Const R As Double = 8.314
    Public Beta As Double
    Public Tau As Double

    Public alphau As Double
    Public Wc As Double
    Public Ww As Double
    Public Wa As Double
    Public Ca As Double

    Public cement As Double    ' kg/cum
    Public flyc As Double        'kg/cum
    Public flyf As Double    ' kg/cum
    Public slag As Double    ' kg/cum
    Public silica As Double  ' kg/cum
    Public ultrafine As Double 'kg/cum
    Public coarse As Double         'kg/cum
    Public fine As Double         'kg/cum

    'surface temperature boundary condition

    Public Ts As Double
    Public Tsapp As Double
    Public solar As Double
    Public wind As Double
    ''' <summary>
    ''' In W/(m²·K⁴). Radiation terms need absolute temperature, e.g. at 300 K this constant times
    ''' T⁴ gives about 459 W/m² before emissivity.
    ''' </summary>
    Const bolt As Double = 0.0000000567
    ''' <summary>
    ''' This field and the other Private or Dim fields in this block are hidden from other forms,
    ''' while the Public weather inputs here can be set from outside.
    ''' </summary>
    Private cloudcoverfraction As Double
    Public humidity As Double
    Public steelviewfactor As Double
    ''' <summary>
    ''' These are Integer, so a fractional value assigned to them rounds half to even, just as with
    ''' starttime.
    ''' </summary>
    Private currentday As Integer
    Private sunrise As Double
    Private sunset As Double
    Public watervaporpressure As Double
    Public airemmisivity As Double
    Public groundemmisivity As Double
    Dim sideroughness As Double
    Dim toproughness As Double
    Private cloudtemptime As Double
    Private cloudday As Integer
    Dim deepgroundtemp As Double

    Dim AST As Double
    Dim solarphi As Double
    Dim solarbeta As Double
    Dim solargammawidth As Double
    Dim solargamma2 As Double
    Dim solarpsiwidth As Double
    Dim declination As Double
    Dim temphorizontaltoverticalwidth As Double

    Public latitude As Double
    Public longitude As Double
    Public LSM As Double

    ''' <summary>
    ''' Both constants are Doubles, and 3.25 has an exact binary form, so it carries no rounding
    ''' error, unlike the Single constants below.
    ''' </summary>
    Const steelcrossbracingwidth As Double = 4
    Const steelcrossbracingheight As Double = 3.25
    Dim solarshadedornot As Double
    Dim solarshaded2 As Double

    Public startdate As Integer
    Public Etrange1 As Integer
    Public Etrange2 As Integer
    Public Etrange3 As Integer
    Public Etrange4 As Integer

    Public Et As Double


    ''' <summary>
    ''' The array is declared without bounds, so it stays Nothing until it is sized with ReDim or
    ''' assigned. Indexing it before that throws NullReferenceException.
    ''' </summary>
    Public Gradient() As Double

    'hold values of max internal concrete temp, max and min strength for post processing data

    Public Ccef As Double       ' kg/kg

    Public freshtemp As Double
    Public watertemp As Double
    Public soiltemp As Double

    ''' <summary>
    ''' Booleans start False, so each of these conditions counts as off until some code sets it.
    ''' </summary>
    Public formbeenremoved As Boolean
    Public cureblanketontop As Boolean
    Public specialcure As Boolean
    Public hasblanket As Boolean
    Public blanketon As Boolean
    Dim issurfacerough As Boolean
    Dim plasitconsidesafterremoval As Boolean
    Dim steelformsused As Boolean

#Region "concrete Emmisivity and absorptive coefficients"

    Public alphaform As Double
    Public alphaconc As Double   ' concrete absorptive coefficient

    Public emmform As Double
    Public emmconc As Double
    Public afterconcemm As Double
    Public afterconcabs As Double

    ''' <summary>
    ''' These Single constants carry the same rounding once widened, e.g. 0.92 becomes about
    ''' 0.92000002 in Double arithmetic.
    ''' </summary>
    Const cureemm As Single = 0.92
    ''' <summary>
    ''' Unlike 0.92, the value 0.5 is exact in binary, so it widens to exactly 0.5 in Double
    ''' arithmetic. 0.95, 0.96, 0.65 and 0.6 all pick up small widening errors.
    ''' </summary>
    Const cureabs As Single = 0.5
    Const wetblanketemm As Single = 0.95
    Const wetblanketabs As Single = 0.65
    Const wettopblanketemm As Single = 0.96
    Const wettopblanketabs As Single = 0.65
    Const clearplasticemm As Single = 0.92
    Const clearplasticabs As Single = 0.6
    Const blackplasticabs As Single = 0.65
    ''' <summary>
    ''' Zero is exact as a Single, so this widens to exactly 0.0, and any product that uses it is
    ''' zero.
    ''' </summary>
    Const topgroundemmisivity As Single = 0
    Public alphatop As Double
    Public alphaside As Double
    Public topblanketemm As Double
    Public topblanketabs As Double

#End Region

    'now we solve for When the T ambient - concrete temp. is max and minimum, and when temp diff goes away
    Public maxdiff As Double

    ' highest temperatures and day
    Public maxtemplocx As Double
    Public maxtemplocy As Double
    Public maximumtime As Double
    Public minimum As Double
    Public maxmaturity As Double
    Public maxcompstrength As Double
    Dim unit1 As Double
    Dim unit2 As Double
    Dim a As Double
    Dim b As Double

    ''' <summary>
    ''' Like Gradient, this array has no bounds until it is sized, so reading from it first throws
    ''' NullReferenceException.
    ''' </summary>
    Dim maxtemp() As Double

    'Strngth parameters
    Dim fcult As Double
    Dim betas As Double
    Dim taus As Double

    'animate temp timer

    'animation timer
    Public temptimertime As Integer
    Public tempanimationsteps As Integer
    Public passedasr As Boolean

    Dim c As Integer

    Dim specused As String


#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from finalization, and other managed objects must
        ' not be touched. InitializeComponent never assigns components, so it stays Nothing and
        ' only the base call does work. The base call must run in both cases.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Form disposal also disposes the controls in Me.Controls, which reaches
        ' TabControl1, its pages and the three charts inside them.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabmixchecks = New System.Windows.Forms.TabPage()
        Me.Listresults = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabmaxmin = New System.Windows.Forms.TabPage()
        Me.tabmaturity = New System.Windows.Forms.TabPage()
        Me.tabcompstrength = New System.Windows.Forms.TabPage()
        Me.lblentercompstrength = New System.Windows.Forms.Label()
        Me.tabtempanimation = New System.Windows.Forms.TabPage()
        Me.lbltemptimeunits = New System.Windows.Forms.Label()
        Me.lbltemptime = New System.Windows.Forms.Label()
        Me.cmdstopanimatetemp = New System.Windows.Forms.Button()
        Me.cmdanimatetemp = New System.Windows.Forms.Button()
        Me.cmdback = New System.Windows.Forms.Button()
        Me.cmdexportexcel = New System.Windows.Forms.Button()
        Me.cmdcomparison = New System.Windows.Forms.Button()
        Me.prgcalculating = New System.Windows.Forms.ProgressBar()
        Me.lblcalculating = New System.Windows.Forms.Label()
        Me.Chttemp = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.chtmature = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.chtfc = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabControl1.SuspendLayout()
        Me.tabmixchecks.SuspendLayout()
        Me.tabmaxmin.SuspendLayout()
        Me.tabmaturity.SuspendLayout()
        Me.tabcompstrength.SuspendLayout()
        Me.tabtempanimation.SuspendLayout()
        CType(Me.Chttemp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chtmature, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chtfc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabmixchecks)
        Me.TabControl1.Controls.Add(Me.tabmaxmin)
        Me.TabControl1.Controls.Add(Me.tabmaturity)
        Me.TabControl1.Controls.Add(Me.tabcompstrength)
        Me.TabControl1.Controls.Add(Me.tabtempanimation)
        Me.TabControl1.ItemSize = New System.Drawing.Size(67, 18)
        Me.TabControl1.Location = New System.Drawing.Point(12, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(904, 488)
        Me.TabControl1.TabIndex = 6
        '
        'tabmixchecks
        '
        Me.tabmixchecks.Controls.Add(Me.Listresults)
        Me.tabmixchecks.Location = New System.Drawing.Point(4, 22)
        Me.tabmixchecks.Name = "tabmixchecks"
        Me.tabmixchecks.Size = New System.Drawing.Size(896, 462)
        Me.tabmixchecks.TabIndex = 0
        Me.tabmixchecks.Text = "Mix Checks"
        Me.tabmixchecks.UseVisualStyleBackColor = True
        '
        'Listresults
        '
        Me.Listresults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.Listresults.GridLines = True
        Me.Listresults.Location = New System.Drawing.Point(27, 28)
        Me.Listresults.Name = "Listresults"
        Me.Listresults.Size = New System.Drawing.Size(845, 414)
        Me.Listresults.TabIndex = 0
        Me.Listresults.UseCompatibleStateImageBehavior = False
        Me.Listresults.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Parameter"
        Me.ColumnHeader1.Width = 422
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Value"
        Me.ColumnHeader2.Width = 85
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Units"
        Me.ColumnHeader3.Width = 70
        '
        'tabmaxmin
        '
        Me.tabmaxmin.Controls.Add(Me.Chttemp)
        Me.tabmaxmin.Location = New System.Drawing.Point(4, 22)
        Me.tabmaxmin.Name = "tabmaxmin"
        Me.tabmaxmin.Size = New System.Drawing.Size(896, 462)
        Me.tabmaxmin.TabIndex = 2
        Me.tabmaxmin.Text = "Max-Min graph"
        Me.tabmaxmin.UseVisualStyleBackColor = True
        Me.tabmaxmin.Visible = False
        '
        'tabmaturity
        '
        Me.tabmaturity.Controls.Add(Me.chtmature)
        Me.tabmaturity.Location = New System.Drawing.Point(4, 22)
        Me.tabmaturity.Name = "tabmaturity"
        Me.tabmaturity.Size = New System.Drawing.Size(896, 462)
        Me.tabmaturity.TabIndex = 3
        Me.tabmaturity.Text = "Maturity"
        Me.tabmaturity.UseVisualStyleBackColor = True
        Me.tabmaturity.Visible = False
        '
        'tabcompstrength
        '
        Me.tabcompstrength.Controls.Add(Me.lblentercompstrength)
        Me.tabcompstrength.Controls.Add(Me.chtfc)
        Me.tabcompstrength.Location = New System.Drawing.Point(4, 22)
        Me.tabcompstrength.Name = "tabcompstrength"
        Me.tabcompstrength.Size = New System.Drawing.Size(896, 462)
        Me.tabcompstrength.TabIndex = 4
        Me.tabcompstrength.Text = "Compressive Strength"
        Me.tabcompstrength.UseVisualStyleBackColor = True
        Me.tabcompstrength.Visible = False
        '
        'lblentercompstrength
        '
        Me.lblentercompstrength.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblentercompstrength.ForeColor = System.Drawing.Color.Red
        Me.lblentercompstrength.Location = New System.Drawing.Point(16, 112)
        Me.lblentercompstrength.Name = "lblentercompstrength"
        Me.lblentercompstrength.Size = New System.Drawing.Size(864, 312)
        Me.lblentercompstrength.TabIndex = 1
        Me.lblentercompstrength.Text = "To Calculate the Compressive Strength of the footing, enter strength parameters i" &
    "n the Material Inputs Screen"
        '
        'tabtempanimation
        '
        Me.tabtempanimation.Controls.Add(Me.lbltemptimeunits)
        Me.tabtempanimation.Controls.Add(Me.lbltemptime)
        Me.tabtempanimation.Controls.Add(Me.cmdstopanimatetemp)
        Me.tabtempanimation.Controls.Add(Me.cmdanimatetemp)
        Me.tabtempanimation.Location = New System.Drawing.Point(4, 22)
        Me.tabtempanimation.Name = "tabtempanimation"
        Me.tabtempanimation.Size = New System.Drawing.Size(896, 462)
        Me.tabtempanimation.TabIndex = 5
        Me.tabtempanimation.Text = "Temperature Animation"
        Me.tabtempanimation.UseVisualStyleBackColor = True
        '
        'lbltemptimeunits
        '
        Me.lbltemptimeunits.Location = New System.Drawing.Point(620, 292)
        Me.lbltemptimeunits.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbltemptimeunits.Name = "lbltemptimeunits"
        Me.lbltemptimeunits.Size = New System.Drawing.Size(192, 19)
        Me.lbltemptimeunits.TabIndex = 23
        Me.lbltemptimeunits.Text = "Hrs"
        '
        'lbltemptime
        '
        Me.lbltemptime.Location = New System.Drawing.Point(541, 292)
        Me.lbltemptime.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbltemptime.Name = "lbltemptime"
        Me.lbltemptime.Size = New System.Drawing.Size(75, 19)
        Me.lbltemptime.TabIndex = 22
        '
        'cmdstopanimatetemp
        '
        Me.cmdstopanimatetemp.Location = New System.Drawing.Point(781, 325)
        Me.cmdstopanimatetemp.Name = "cmdstopanimatetemp"
        Me.cmdstopanimatetemp.Size = New System.Drawing.Size(96, 40)
        Me.cmdstopanimatetemp.TabIndex = 6
        Me.cmdstopanimatetemp.Text = "Stop Animation"
        '
        'cmdanimatetemp
        '
        Me.cmdanimatetemp.Location = New System.Drawing.Point(781, 397)
        Me.cmdanimatetemp.Name = "cmdanimatetemp"
        Me.cmdanimatetemp.Size = New System.Drawing.Size(96, 40)
        Me.cmdanimatetemp.TabIndex = 7
        Me.cmdanimatetemp.Text = "Animate"
        '
        'cmdback
        '
        Me.cmdback.Location = New System.Drawing.Point(627, 502)
        Me.cmdback.Name = "cmdback"
        Me.cmdback.Size = New System.Drawing.Size(104, 40)
        Me.cmdback.TabIndex = 10
        Me.cmdback.Text = "Back to Inputs"
        '
        'cmdexportexcel
        '
        Me.cmdexportexcel.Location = New System.Drawing.Point(747, 502)
        Me.cmdexportexcel.Name = "cmdexportexcel"
        Me.cmdexportexcel.Size = New System.Drawing.Size(104, 40)
        Me.cmdexportexcel.TabIndex = 11
        Me.cmdexportexcel.Text = "Export Temp. Data"
        '
        'cmdcomparison
        '
        Me.cmdcomparison.Location = New System.Drawing.Point(508, 502)
        Me.cmdcomparison.Name = "cmdcomparison"
        Me.cmdcomparison.Size = New System.Drawing.Size(104, 40)
        Me.cmdcomparison.TabIndex = 9
        Me.cmdcomparison.Text = "Show Comparison Chart"
        '
        'prgcalculating
        '
        Me.prgcalculating.Location = New System.Drawing.Point(102, 512)
        Me.prgcalculating.Name = "prgcalculating"
        Me.prgcalculating.Size = New System.Drawing.Size(266, 14)
        Me.prgcalculating.TabIndex = 8
        '
        'lblcalculating
        '
        Me.lblcalculating.Location = New System.Drawing.Point(2, 512)
        Me.lblcalculating.Name = "lblcalculating"
        Me.lblcalculating.Size = New System.Drawing.Size(83, 20)
        Me.lblcalculating.TabIndex = 7
        Me.lblcalculating.Text = "Calculating"
        '
        'Chttemp
        '
        ChartArea1.Name = "ChartArea1"
        Me.Chttemp.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.Chttemp.Legends.Add(Legend1)
        Me.Chttemp.Location = New System.Drawing.Point(3, 3)
        Me.Chttemp.Name = "Chttemp"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chttemp.Series.Add(Series1)
        Me.Chttemp.Size = New System.Drawing.Size(890, 456)
        Me.Chttemp.TabIndex = 3
        Me.Chttemp.Text = "Chart2"
        '
        'chtmature
        '
        ChartArea2.Name = "ChartArea1"
        Me.chtmature.ChartAreas.Add(ChartArea2)
        Legend2.Name = "Legend1"
        Me.chtmature.Legends.Add(Legend2)
        Me.chtmature.Location = New System.Drawing.Point(3, 3)
        Me.chtmature.Name = "chtmature"
        Series2.ChartArea = "ChartArea1"
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Me.chtmature.Series.Add(Series2)
        Me.chtmature.Size = New System.Drawing.Size(890, 456)
        Me.chtmature.TabIndex = 3
        Me.chtmature.Text = "Chart2"
        '
        'chtfc
        '
        ChartArea3.Name = "ChartArea1"
        Me.chtfc.ChartAreas.Add(ChartArea3)
        Legend3.Name = "Legend1"
        Me.chtfc.Legends.Add(Legend3)
        Me.chtfc.Location = New System.Drawing.Point(3, 3)
        Me.chtfc.Name = "chtfc"
        Series3.ChartArea = "ChartArea1"
        Series3.Legend = "Legend1"
        Series3.Name = "Series1"
        Me.chtfc.Series.Add(Series3)
        Me.chtfc.Size = New System.Drawing.Size(890, 456)
        Me.chtfc.TabIndex = 3
        Me.chtfc.Text = "Chart2"
        '
        'formrectprecastfinite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(929, 564)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdback)
        Me.Controls.Add(Me.cmdexportexcel)
        Me.Controls.Add(Me.cmdcomparison)
        Me.Controls.Add(Me.prgcalculating)
        Me.Controls.Add(Me.lblcalculating)
        Me.Name = "formrectprecastfinite"
        Me.Text = "rectprecastfinite"
        Me.TabControl1.ResumeLayout(False)
        Me.tabmixchecks.ResumeLayout(False)
        Me.tabmaxmin.ResumeLayout(False)
        Me.tabmaturity.ResumeLayout(False)
        Me.tabcompstrength.ResumeLayout(False)
        Me.tabtempanimation.ResumeLayout(False)
        CType(Me.Chttemp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chtmature, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chtfc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' WithEvents lets Handles clauses attach to this field. Assigning a new instance moves those
    ''' handlers to the new object and detaches them from the old one.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    ''' <summary>
    ''' Each page's position among the tabs comes from the order of the Controls.Add calls on
    ''' TabControl1, not from its TabIndex. For example, tabmaxmin has TabIndex 2 but is the second
    ''' page, at index 1.
    ''' </summary>
    Friend WithEvents tabmixchecks As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The list uses Details view with three columns, Parameter, Value and Units, so a row shows
    ''' all three only when its item has two subitems after the main text.
    ''' </summary>
    Friend WithEvents Listresults As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' The designer sets Visible = False on this page and the next two, while tabmixchecks and
    ''' tabtempanimation keep the default.
    ''' </summary>
    Friend WithEvents tabmaxmin As System.Windows.Forms.TabPage
    Friend WithEvents tabmaturity As System.Windows.Forms.TabPage
    Friend WithEvents tabcompstrength As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Added to the tab before the chart, so it sits above chtfc in z-order and covers it while
    ''' visible.
    ''' </summary>
    Friend WithEvents lblentercompstrength As System.Windows.Forms.Label
    ''' <summary>
    ''' This page holds only the time labels and the two animation buttons, and no chart.
    ''' </summary>
    Friend WithEvents tabtempanimation As System.Windows.Forms.TabPage
    Friend WithEvents lbltemptimeunits As System.Windows.Forms.Label
    ''' <summary>
    ''' No Text is set here, so the label starts blank. It spans x 541 to 616, which leaves a
    ''' 4-pixel gap before lbltemptimeunits at x 620.
    ''' </summary>
    Friend WithEvents lbltemptime As System.Windows.Forms.Label
    ''' <summary>
    ''' The stop button sits 72 pixels above Animate, at y 325 against y 397. Both share x 781 and
    ''' size 96 by 40.
    ''' </summary>
    Friend WithEvents cmdstopanimatetemp As System.Windows.Forms.Button
    Friend WithEvents cmdanimatetemp As System.Windows.Forms.Button
    ''' <summary>
    ''' The bottom row of buttons runs cmdcomparison at x 508, cmdback at 627 and cmdexportexcel at
    ''' 747. Each is 104 wide, which leaves gaps of 15 and 16 pixels.
    ''' </summary>
    Friend WithEvents cmdback As System.Windows.Forms.Button
    Friend WithEvents cmdexportexcel As System.Windows.Forms.Button
    Friend WithEvents cmdcomparison As System.Windows.Forms.Button
    ''' <summary>
    ''' No range is set here, so the ProgressBar defaults of Minimum 0 and Maximum 100 apply.
    ''' Setting Value outside that range throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents prgcalculating As System.Windows.Forms.ProgressBar
    Friend WithEvents lblcalculating As System.Windows.Forms.Label
    ''' <summary>
    ''' All three charts name their area ChartArea1, their legend Legend1 and their series Series1,
    ''' so a lookup by name works alike on each. Renaming one in the designer breaks such lookups.
    ''' </summary>
    Friend WithEvents Chttemp As System.Windows.Forms.DataVisualization.Charting.Chart
    ''' <summary>
    ''' Each chart sits at (3, 3) with size 890 by 456 inside a 896 by 462 page, leaving a 3-pixel
    ''' margin on every side, since 3 + 890 + 3 = 896 and 3 + 456 + 3 = 462.
    ''' </summary>
    Friend WithEvents chtmature As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents chtfc As System.Windows.Forms.DataVisualization.Charting.Chart

End Class
