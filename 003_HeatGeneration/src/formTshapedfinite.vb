Imports System.Math
Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Threading
Partial Public Class formTshapedfinite
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent creates the controls, so no code may touch a control field before this
    ''' call.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from the finalizer, so other managed objects may
        ' already be gone and must not be touched.
        If disposing Then
            ' components stays Nothing when the designer adds nothing that needs a container, so
            ' this check avoids a null call.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' This runs on both paths so the base form always releases its window handle.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Handles clauses refer to these field names, so renaming one without updating its handlers
    ''' leaves the events unhooked.
    ''' </summary>
    Friend WithEvents cmdback As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabmixchecks As System.Windows.Forms.TabPage
    Friend WithEvents tabmaxmin As System.Windows.Forms.TabPage
    Friend WithEvents tabmaturity As System.Windows.Forms.TabPage
    Friend WithEvents tabcompstrength As System.Windows.Forms.TabPage
    Friend WithEvents lblentercompstrength As System.Windows.Forms.Label
    Friend WithEvents cmdexportexcel As System.Windows.Forms.Button
    Friend WithEvents Listresults As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdcomparison As System.Windows.Forms.Button
    Friend WithEvents lblcalculating As System.Windows.Forms.Label
    Friend WithEvents prgcalculating As System.Windows.Forms.ProgressBar

#End Region
    ''' <summary>
    ''' Starts as True, so the progress bar counts as stopped until something sets this to False.
    ''' </summary>
    Public stopprogressbar As Boolean = True
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to whichever worker instance is assigned here. Its
    ''' ProgressChanged and RunWorkerCompleted events return to the UI thread only if the worker is
    ''' started from the UI thread.
    ''' </summary>
    Private WithEvents backgroundCalculator As System.ComponentModel.BackgroundWorker
    Private calculationlabel As String
    Private changelabel As Boolean
    Public waterdepth As Double
    Public time As Integer
    Public totaltime As Double
    Public numtimes As Double
    Public starttime As Integer
    Public timetoblanketontop As Double
    Public timechartblanketontop As Double
    Public afterform As Double
    Public numtimesform As Double
    Public timetoremoval As Double
    Public timechart As Double
    Public originaldeltat As Double
    Public aftertimestep As Double
    Public timechart2 As Double
    Public timeblanket As Double
    Public blankettimestep As Double
    Public numtimesblanket As Double
    ''' <summary>
    ''' A Dim at class level is Private, so these fields can only be reached from inside this form,
    ''' unlike the Public ones.
    ''' </summary>
    Dim beforeblanket As Double
    Dim beforeremoval As Double
    Dim afterremoval As Double
    Dim afterblanket As Double
    Dim formthicknessfornodespacing As Double
    Public blanketk As Double
    Public blanketthick As Double
    Public blanketrow As Double
    Public blanketcp As Double
    Public topblanketk As Double
    Public topblanketcp As Double
    Public topblanketthick As Double
    Public topblanketrow As Double
    Public Hu As Double
    Public E As Double
    Const Tr As Double = 22.78 '(K) 'standard reference temperature
    Public Beta As Double
    Public Tau As Double
    Public alphau As Double
    Public Ca As Double 'J/kg K 'specific heat of aggregates
    Public cement As Double
    Public flyc As Double
    Public flyf As Double
    Public slag As Double
    Public silica As Double
    Public ultrafine As Double
    Public coarse As Double
    Public fine As Double
    Public formsolarcalwidth As Double
    Public latitude As Double
    Public longitude As Double
    Public LSM As Double
    Public startdate As Integer
    Public Etrange1 As Integer
    Public Etrange2 As Integer
    Public Etrange3 As Integer
    Public Etrange4 As Integer
    Public Et As Double
    Const steelcrossbracingwidth As Double = 4 'inches
    ''' <summary>
    ''' Starts at 0 for the same reason, so only values above 0 change it.
    ''' </summary>
    Dim maxsolar As Double = 0
    Dim AST As Double
    Dim solarphi As Double
    Dim solarbeta As Double
    Dim solargammawidth As Double
    Dim solarpsiwidth As Double
    Dim declination As Double
    Dim temphorizontaltoverticalwidth As Double
    Public Ts As Double
    Public htop As Double
    Public hside As Double
    Public hbottom As Double
    Public Tsapp As Double
    Public solar As Double
    Public wind As Double
    Public watervaporpressure As Double
    Public humidity As Double
    Public airemmisivity As Double
    Public cloudcoverfraction As Double
    Public steelviewfactorsides As Double
    Public steelviewfactor As Double
    Public steelviewfactorbottom As Double
    Dim currentday As Integer
    Dim sunrise As Double
    Dim sunset As Double
    Dim sideroughness As Double
    Dim toproughness As Double
    Dim bottomroughness As Double
    ''' <summary>
    ''' Visual Basic array bounds are inclusive, so (5, 5) gives indices 0 to 5 in each dimension,
    ''' 36 elements in all.
    ''' </summary>
    Public dx(5, 5) As Double
    Public dy(5, 5) As Double
    Public xlocation(5, 5) As Double
    Public ylocation(5, 5) As Double
    ''' <summary>
    ''' The bounds allow 722 rows and 4 columns, indices 0 to 721 and 0 to 3.
    ''' </summary>
    Dim newweatherdata(721, 3) As Double 'all 365 days weatherdata after being modified for time interval chosen by the user
    ''' <summary>
    ''' Holds 62 entries, indices 0 to 61.
    ''' </summary>
    Public newclouddata(61) As Double  'cloudcoverfraction array after modification for time interval chosen by the user
    Dim newminandmax(61) As Double  'min and max temperature array after being modified for time interval chosen by the user
    ''' <summary>
    ''' Six entries, indices 0 to 5.
    ''' </summary>
    ''' <summary>
    ''' Declared without bounds, so it stays Nothing until it is sized with ReDim; indexing it
    ''' before then throws NullReferenceException.
    ''' </summary>
    Public Gradient() As Double 'gradient values for all the nodes, not in degrees though, its some other number used in Carslaws solar radiation
    'equations to calculate solar intensity
    Public k(5, 5) As Double    'thermal conductivity values for all the nodes
    Public Cp(5, 5) As Double  'specificheat values for all the nodes
    Public te(5, 5) As Double  'summation part of the Qdot function *deltax*deltay*density*specificheat*temperature
    Public sumte(5, 5) As Double  'the 7 you add together to get total area (q) for the node
    Public oldte(5, 5) As Double  'the old temperature value
    Public alpha(5, 5) As Double  'temperature improvement
    Public Qtotal(5, 5) As Double  'value for "q" to be added to (ap* last temp)
    Public Qlast(5, 5) As Double  'value control volume temes thermal conductivity times alpha
    ''' <summary>
    ''' The third index also runs 0 to 5, giving 6 x 6 x 6 = 216 values.
    ''' </summary>
    Public row(5, 5) As Double  'unit weight of the control volume
    Public Ccef As Double
    Public freshtemp As Double
    Public formbeenremoved As Boolean 'True shows the form has bee removed. False shows it hasn't
    Public cureblanketontop As Boolean
    Public specialcure As Boolean
    Public hasblanket As Boolean
    Public blanketon As Boolean
    Dim issurfacerough As Boolean
    Dim plasitconsidesafterremoval As Boolean
    Dim steelformsonside As Boolean
    Dim steelformsonbottom As Boolean
    Dim usewidthform As Boolean
    Dim usebottomform As Boolean

    Public alphasideform As Double
    Public alphabottomform As Double
    Public alphaconc As Double
    Public emmform As Double
    Public emmconc As Double
    Public afterconcemm As Double
    Public afterconcabs As Double

    ''' <summary>
    ''' These are Single, so they widen with float rounding when mixed with the Double fields: 0.92
    ''' becomes about 0.9200000167, not exactly 0.92.
    ''' </summary>
    Const cureemm As Single = 0.92
    Const cureabs As Single = 0.5
    Const wetblanketemm As Single = 0.95
    Const wetblanketabs As Single = 0.65
    Const wettopblanketemm As Single = 0.95
    Const wettopblanketabs As Single = 0.65
    Const clearplasticemm As Single = 0.92
    Const clearplasticabs As Single = 0.6
    Const blackplasticemm As Single = 0.96
    Const blackplasticabs As Single = 0.65

    Public alphatop As Double
    Public alphaside As Double

    Public topblanketemm As Double
    Public topblanketabs As Double

    Dim groundemmissivityside As Double
    Dim groundemmissivitybottom As Double
    Dim emmbottomform As Double

    ''' <summary>
    ''' These arrays have no bounds yet and stay Nothing until allocated, so their size depends on
    ''' what the calculation sets up.
    ''' </summary>
    Dim Conc2D(,,) As Double
    Dim Conc1D(,) As Double
    Dim depth() As Double
    Dim depthx(,) As Double
    Dim depthy(,) As Double

    Dim conclength As Integer
    Dim conctimesteps As Integer
    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on a thread-pool thread unless SynchronizingObject is
    ''' set, so any handler that touches controls or the charts must marshal back with Invoke.
    ''' </summary>
    Dim conctimer As New System.Timers.Timer
    Dim conctimer2D As New System.Timers.Timer
    Private animationsteps As Integer
    Private numtimesteps As Integer
    Private nodespacing As Integer
    Dim steelCl() As Double 'Chloride content at each node throught the element for steelCl
    Dim steelCl1d() As Double
    Dim maxcl As Double 'maximum chloride content
    Dim timetocorrosioninitiation As Double 'Time to corrosion initiation is time to for Cl to reach steel
    Dim Clthreshhold As Double 'Cl threshold to initiate corrosion
    Dim timetocorrosiondamage As Double 'Time to corrosion damage is time to the steel from corrosion induced cracking in the concrete
    Public maxdiff As Double
    ''' <summary>
    ''' Each of these holds three entries, indices 0 to 2.
    ''' </summary>
    Public minloc(2) As Double
    Public maxloc(2) As Double
    Public tempminloc(2) As Integer
    Public tempmaxloc(2) As Integer
    ''' <summary>
    ''' Starts at 0, so the stored maximum only changes once a value above 0 is seen.
    ''' </summary>
    Public maximum As Double = 0
    Public maximumtime As Double
    Public minimum As Double
    ''' <summary>
    ''' Same 6 x 6 x 6 layout as T, so an index valid in T is valid here.
    ''' </summary>
    Public maturity(5, 5, 5) As Double
    Public compressstrength(5, 5, 5) As Double
    Public maxmaturity As Double
    Public maxcompstrength As Double
    Dim unit1 As Double
    Dim unit2 As Double
    Dim a As Double
    Dim b As Double
    Dim maxtemp() As Double

    Dim fcult As Double
    Dim taus As Double
    Dim betas As Double

    Dim coreTemps() As Double
    Dim edgeTemps() As Double


    Public maxtemplocx As Double
    Public maxtemplocy As Double
    Dim selectedTempDiff() As Double
    Dim corepoint As Point
    Dim edgepoint As Point
    ''' <summary>
    ''' Both counters start at 0 whenever a new form is created.
    ''' </summary>
    Public timertime As Integer = 0
    Public timertime2 As Integer = 0
    ''' <summary>
    ''' Like conctimer, these Elapsed events run off the UI thread, and they can overlap the
    ''' background calculation if both are running.
    ''' </summary>
    Public atimer As New System.Timers.Timer
    Public btimer As New System.Timers.Timer
    Public ctimer As New System.Timers.Timer
    Public delaytimer As New System.Timers.Timer
    Public timerdelay As Integer = 0
    Public passedasr As Boolean

    Friend WithEvents tabsteelCl As System.Windows.Forms.TabPage
    Dim c As Integer
    Friend WithEvents tabThermocouple As System.Windows.Forms.TabPage
    Friend WithEvents chtthermocouple As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents PointSelectionControl1 As UserControls.PointSelectionControl
    Friend WithEvents cmdexportthermocouple As System.Windows.Forms.Button
    Friend WithEvents Chttemp As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chtmature As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chtfc As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chtsteel As DataVisualization.Charting.Chart
    Dim specused As String
End Class
