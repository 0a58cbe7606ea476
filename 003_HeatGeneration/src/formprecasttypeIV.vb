' Declares the designer-side half of a form that holds state for a grid-based thermal calculation.
' It declares the tab pages, a result list, charts and buttons, a background worker, timers, and
' many fields for material, weather, timing and per-node grid values. Because most fields are
' Public, code outside the form can read and write them directly, so they act as state shared
' between calculation and display. Construction runs InitializeComponent, and Dispose releases the
' component container before the base form cleans up.
Imports System.Windows.Forms.DataVisualization.Charting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class formprecasttypeIV
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Controls declared WithEvents stay Nothing until InitializeComponent assigns them, and any
    ''' Handles clauses bound to them are only attached at that assignment.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabmixchecks As System.Windows.Forms.TabPage
    Friend WithEvents Listresults As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents tabmaturity As System.Windows.Forms.TabPage
    Friend WithEvents tabmaxmin As System.Windows.Forms.TabPage
    Friend WithEvents tabcompstrength As System.Windows.Forms.TabPage
    Friend WithEvents cmdstopanimatetemp As System.Windows.Forms.Button
    Friend WithEvents cmdanimatetemp As System.Windows.Forms.Button
    Friend WithEvents lbltemptimeunits As System.Windows.Forms.Label
    Friend WithEvents chtmature As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents chttemp As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents chtanimate As System.Windows.Forms.DataVisualization.Charting.Chart

    ''' <summary>
    ''' Starts True, so the flag reads as stopped until something sets it to False.
    ''' </summary>
    Public stopprogressbar As Boolean = True

    ''' <summary>
    ''' Unlike most fields here, this one is Private. A BackgroundWorker runs DoWork on a thread
    ''' other than the UI thread, so that work should report back through ProgressChanged or
    ''' RunWorkerCompleted rather than touching controls directly.
    ''' </summary>
    Private WithEvents backgroundCalculator2D As System.ComponentModel.BackgroundWorker

    Public x As Double
    Public y As Double
    Public waterdepth As Double
    Public nodesizex As Double
    Public nodesizey As Double
    Public concbottom As Double
    Public M As Double
    Public N As Double
    Public deltatconc As Double

    Public deltatform As Double


    ''' <summary>
    ''' time is an Integer while the other time values are Double, so assigning a Double to it
    ''' rounds to the nearest even integer on ties (2.5 becomes 2, 3.5 becomes 4).
    ''' </summary>
    Public time As Integer

    Public totaltime As Double
    Public numtimes As Double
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
    ''' Class-level Dim fields are Private, so these values are hidden from outside the form while
    ''' the neighbouring Public ones are not.
    ''' </summary>
    Dim temp As Long
    Dim beforeblanket As Double
    Dim beforeremoval As Double
    Dim afterremoval As Double
    Dim afterblanket As Double

    Public kform As Double
    Public kconc As Double
    Public cpform As Double
    Public rowform As Double
    Public rowconc As Double
    Public formthick As Double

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

    Const Tr As Single = 22.78 'Reference Temperature (C)
    Const R As Double = 8.314 'Gas Constant (joules/(mol*K))

    Public Beta As Double 'Pozzolanic Coeffecient
    Public Tau As Double
    Public alphau As Double
    Public Wc As Double 'Mass of Cement (kg)
    Public Ww As Double 'Mass of Water (kg)
    Public Wa As Double 'Mass of Aggregate (kg)
    Public Ca As Double 'Heat Capacity of Aggregate (joules/(kg*K))
    Public cement As Double
    Public flyc As Double
    Public flyf As Double
    Public slag As Double
    Public silica As Double
    Public ultrafine As Double
    Public coarse As Double
    Public fine As Double

    Public Ts As Double
    Public Tsapp As Double
    Public solar As Double
    Public wind As Double
    Dim cloudcoverfraction As Double
    Public humidity As Double
    Public steelviewfactor As Double
    Dim currentday As Integer
    Dim sunrise As Double
    Dim sunset As Double
    Public watervaporpressure As Double
    Public airemmisivity As Double
    Public groundemmisivity As Double
    Dim sideroughness As Double
    Dim toproughness As Double
    Dim cloudtemptime As Double
    Dim cloudday As Integer
    Dim deepgroundtemp As Double
    Dim maxsolar As Double = 0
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
    ''' Both bracing dimensions are kept in feet, so combining them with values held in other units
    ''' needs an explicit conversion.
    ''' </summary>
    Const steelcrossbracingwidth As Double = 4 'feet
    Const steelcrossbracingheight As Double = 3.25 'feet
    Dim solarshadedornot As Double
    Dim solarshaded2 As Double
    Public startdate As Integer
    Public Etrange1 As Integer
    Public Etrange2 As Integer
    Public Etrange3 As Integer
    Public Etrange4 As Integer
    Public Et As Double


    ''' <summary>
    ''' Each (5, 5) array has bounds 0 to 5 in both dimensions, giving a 6 by 6 grid of 36 nodes,
    ''' and index 0 is a real node.
    ''' </summary>
    Public deltax(5, 5) As Double
    Public deltay(5, 5) As Double
    Public dx(5, 5) As Double
    Public dy(5, 5) As Double
    Public deltat(5, 5) As Double
    Public xlocation(5, 5) As Double
    Public ylocation(5, 5) As Double
    ''' <summary>
    ''' newweatherdata has 722 rows of 4 columns (0 to 721 by 0 to 3), while newclouddata and
    ''' newminandmax hold 62 entries each.
    ''' </summary>
    Dim newweatherdata(721, 3) As Double
    Public newclouddata(61) As Double
    Dim newminandmax(61) As Double

    Public k2d(5, 5) As Double
    Public Cp(5, 5) As Double
    Public a0(5, 5) As Double
    Public a1(5, 5) As Double
    Public ap(5, 5) As Double
    Public ap1(5, 5) As Double
    Public te(5, 5) As Double
    Public sumte(5, 5) As Double
    Public oldte(5, 5) As Double
    Public alpha(5, 5) As Double
    Public Qtotal(5, 5) As Double
    Public Qlast(5, 5) As Double
    Public s(5, 5) As Double
    Public q(5, 5) As Double
    ''' <summary>
    ''' T adds a third dimension of 6 entries to the 6 by 6 node grid, and maturity and
    ''' compressstrength use the same 6 by 6 by 6 shape.
    ''' </summary>
    Public T(5, 5, 5) As Double
    Public oldT(5, 5) As Double
    Public newT(5, 5) As Double
    Public row(5, 5) As Double
    Public Tinf(5) As Double
    ''' <summary>
    ''' Gradient and maxtemp are declared without bounds, so they are Nothing until ReDim sizes
    ''' them, and indexing them before that throws a NullReferenceException.
    ''' </summary>
    Public Gradient() As Double
    Public maturity(5, 5, 5) As Double
    Public compressstrength(5, 5, 5) As Double

    Public Ccef As Double

    Public freshtemp As Double
    Public watertemp As Double
    Public soiltemp As Double

    Public formbeenremoved As Boolean
    Public cureblanketontop As Boolean
    Public specialcure As Boolean
    Public hasblanket As Boolean
    Public blanketon As Boolean
    Dim issurfacerough As Boolean
    Dim plasitconsidesafterremoval As Boolean
    Dim steelformsused As Boolean

    Public alphaform As Double
    Public alphaconc As Double
    Public emmform As Double
    Public emmconc As Double
    Public afterconcemm As Double
    Public afterconcabs As Double
    ''' <summary>
    ''' Each surface covering has a paired emissivity and absorptivity, for example 0.95 and 0.65
    ''' for a wet blanket. These are Single constants, while blackplasticemm is a Dim field that
    ''' starts at 0.96 and can be reassigned.
    ''' </summary>
    Const cureemm As Single = 0.92
    Const cureabs As Single = 0.5
    Const wetblanketemm As Single = 0.95
    Const wetblanketabs As Single = 0.65
    Const wettopblanketemm As Single = 0.96
    Const wettopblanketabs As Single = 0.65
    Const clearplasticemm As Single = 0.92
    Const clearplasticabs As Single = 0.6
    Dim blackplasticemm As Double = 0.96
    Const blackplasticabs As Single = 0.65
    ''' <summary>
    ''' Because this constant is fixed at 0.0, any radiation term multiplied by it contributes
    ''' nothing.
    ''' </summary>
    Const topgroundemmisivity As Single = 0.0
    Public alphatop As Double
    Public alphaside As Double
    Public topblanketemm As Double
    Public topblanketabs As Double
    Public maxdiff As Double
    Public minloc(2) As Double
    Public maxloc(2) As Double
    Public tempminloc(2) As Integer
    Public tempmaxloc(2) As Integer
    ''' <summary>
    ''' maximum starts at 0, so a running maximum compared against it only changes for values above
    ''' 0.
    ''' </summary>
    Public maximum As Double = 0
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
    Dim maxtemp() As Double
    Dim fcult As Double
    Dim betas As Double
    Dim taus As Double
    Public timertime As Integer = 0 'time interval in between each timer tick
    Public timertime2 As Integer = 0 'time interval in between each timer tick
    ''' <summary>
    ''' Each timer is created with the form but starts disabled. System.Timers.Timer raises Elapsed
    ''' on a thread-pool thread unless SynchronizingObject is set, so handlers that touch controls
    ''' must marshal back to the UI thread.
    ''' </summary>
    Public atimer As System.Timers.Timer = New System.Timers.Timer 'time value
    Public btimer As System.Timers.Timer = New System.Timers.Timer 'time value (for No Blanket form removal air)
    Public ctimer As System.Timers.Timer = New System.Timers.Timer 'time value (for No Blanket form removal air)
    Public delaytimer As System.Timers.Timer = New System.Timers.Timer
    Public delaytimernew As System.Timers.Timer = New System.Timers.Timer

    ''' <summary>
    ''' Like the timers above, this one is created disabled, and its Elapsed follows the same
    ''' threading rule.
    ''' </summary>
    Public conctemptimer As System.Timers.Timer = New System.Timers.Timer
    Public timerdelay As Integer = 0
    Public temptimertime As Integer
    Public tempanimationsteps As Integer
    Public passedasr As Boolean
    Dim c As Integer
    Private specused As String
    Friend WithEvents cmdback As Button
    Friend WithEvents prgcalculating As ProgressBar
    Friend WithEvents lblcalculating As Label

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only for an explicit Dispose call. On the finalizer path the component
        ' container is left alone and only the base cleanup runs.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call comes last and runs whether or not a component container exists, so the
        ' form's own handle and child controls are still released.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' By the time this body starts, field initializers such as the timers, maxsolar and maximum
    ''' have already run. InitializeComponent comes first so the controls exist before anything
    ''' reads them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
