' Declares the state behind a Windows Forms form that can run a long calculation off the UI
' thread. It holds a Thread bound to calcfinitedifferenceshaft, a BackgroundWorker, four public
' and one private System.Timers.Timer, charts, tabs, a list view and a progress bar. Many Double
' fields and small arrays are kept at instance level, so the calculation thread, the timer
' handlers and the UI code all read and write the same values. The constructor only calls
' InitializeComponent, and Dispose releases the designer container before deferring to the base
' form.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms.DataVisualization
Imports System.Drawing
Imports System.Timers
Imports dbAutoTrack.PDFWriter
Imports UserControls

Partial Public Class formcircularfinite
    Inherits System.Windows.Forms.Form

    Dim concreteedge As Double
    Dim soilwidth As Double
    ''' <summary>
    ''' The Thread object is built when the form is constructed but is not started here; a .NET
    ''' Thread can be started only once, so running the calculation again needs a new Thread
    ''' assigned to this field.
    ''' </summary>
    Public threadcalculatecircshaft As New Threading.Thread(AddressOf calcfinitedifferenceshaft)
    ''' <summary>
    ''' This field starts as Nothing, so any Handles-bound handlers stay silent until an instance is
    ''' assigned; assigning a new instance moves those handlers to it.
    ''' </summary>
    WithEvents backgroundCalculator As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' This flag starts as True before any calculation has run.
    ''' </summary>
    Public stopprogressbar As Boolean = True

    Dim calculationlabel As String
    Dim changelabel As Boolean
    Dim radius As Double
    Dim dtheta As Double
    Dim nodesize As Double
    Dim M As Double
    Dim deltat As Double
    Dim time As Integer
    Dim totaltime As Integer
    Dim numtimes As Double
    Dim starttime As Integer
    ''' <summary>
    ''' In VB.NET one As clause after a comma list types every name in it, so all four are Double;
    ''' the same holds for every multi-name Dim in this class.
    ''' </summary>
    Dim timeform, afterform, numtimesform, timetoremoval As Double
    Dim timechart, originaldeltat, aftertimestep, timedelay, timechart2 As Double
    Dim timeblanket, blankettimestep, numtimesblanket, beforeremoval, afterremoval, afterblanket As Double
    Dim kform, kconc, cpform, rowform, rowconc As Double
    Dim formthick As Double
    Dim blanketk, blanketthick, blanketrow, blanketcp As Double
    Dim ksoil, rowsoil, cpsoil As Double
    Dim Hu As Double
    Dim E As Double
    ''' <summary>
    ''' Tr is a Single while most other values are Double; in mixed arithmetic it widens to Double,
    ''' and because Single cannot hold 22.78 exactly, the widened value differs from 22.78 in the
    ''' low digits.
    ''' </summary>
    Const Tr As Single = 22.78
    Const R As Double = 8.314
    Dim Beta As Double
    Dim Tau As Double
    Dim alphau As Double
    Dim Wc, Ww, Wa As Double
    Const Cc As Double = 1140
    Dim Ca As Double
    Const Cw As Double = 4187
    Dim cement, flyc, flyf, slag, silica, ultrafine, coarse, fine As Double
    'Solar Insolation stuff
    Public formsolarcalwidth, latitude, longitude, LSM As Double
    Public startdate, Etrange1, Etrange2, Etrange3, Etrange4 As Integer
    Public Et As Double
    Const steelcrossbracingwidth As Double = 4
    Const steelcrossbracingheight As Double = 3.25
    Dim maxsolar As Double = 0
    Dim AST As Double
    Dim solarphi As Double
    Dim solarbeta As Double
    Dim solargammawidth As Double
    Dim solarpsiwidth As Double
    Dim declination As Double
    Dim temphorizontaltoverticalwidth As Double
    Dim Ts As Double
    Dim h As Double
    Dim wind As Double
    Dim Tsapp As Double
    Dim solar As Double

    Const bolt As Double = 0.0000000567
    Public watervaporpressure, humidity, airemmisivity, cloudcoverfraction As Double
    Public steelviewfactorsides, steelviewfactor, steelviewfactorbottom As Double
    Dim currentday As Integer
    Dim sunrise, sunset As Double
    'Thermocouple Data
    Dim sideroughness As Double
    ''' <summary>
    ''' A VB bound of (5) gives indices 0 through 5, so each of these arrays has six entries.
    ''' </summary>
    Dim deltar(5) As Double
    Dim dr(5) As Double
    Dim rad(5) As Double
    Dim dlocation(5) As Double
    Dim Tinf(5) As Double
    ''' <summary>
    ''' Because no bound is given, this array is Nothing until a ReDim sizes it; the same applies to
    ''' the unbounded arrays declared further down.
    ''' </summary>
    Dim Gradient() As Double
    'weather station data
    Dim newweatherdata(721, 3) As Double
    ''' <summary>
    ''' Both arrays have 62 entries, indexed 0–61.
    ''' </summary>
    Public newclouddata(61) As Double
    Dim newminandmax(61) As Double

    Dim nodeLocation(15) As Double
    ''' <summary>
    ''' Every array in this list has six entries, matching the (5) bound used for deltar and related
    ''' arrays.
    ''' </summary>
    Dim row(5), k(5), Cp(5), a(5), ap(5), ap1(5), te(5), sumte(5), oldte(5), alpha(5), Qtotal(5), Qlast(5), s(5), q(5) As Double
    ''' <summary>
    ''' This is a 6 by 6 grid of 36 values; maturity and compressstrength below share the same
    ''' shape.
    ''' </summary>
    Dim T(5, 5) As Double

    Dim oldT(5) As Double, newT(5) As Double

    Dim Ccef As Double
    Dim freshtemp As Double
    Dim watertemp As Double
    Dim soiltemp As Double

    'Boolean Conditions
    Dim formbeenremoved As Boolean
    Dim specialcure As Boolean
    Dim hasblanket As Boolean
    Dim blanketon As Boolean
    Dim issurfacerough As Boolean
    Dim plasitconsidesafterremoval As Boolean
    Dim steelonsides As Boolean
    Dim usesideform As Boolean

    Dim alphaform As Double
    Dim alphaconc As Double
    Dim emmform As Double
    Dim emmconc As Double
    Dim afterconcemm As Double
    Dim afterconcabs As Double
    ''' <summary>
    ''' These Single constants are fixed at compile time, and every value lies between 0.5 and 0.96.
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

    Dim groundemmissivityside As Double

    '1D variables dim statements for global parameters
    Dim D1D(), a01D(), dx1D(), deltax1D() As Double
    Public depthnode() As Double

    Public Conc1D(,) As Double
    Dim topsurfaceC1D, Temperature1D, U1D As Double
    Dim numnodes1D As Integer
    Public nodespacing1D As Double
    Dim numtimestepsperyear1D As Integer
    Dim numtimesteps1D As Integer
    Dim animationsteps As Integer
    Dim topsteelCl(), bottomsteelCl(), steelCl() As Double
    Dim timetocorrosioninitiation As Double
    Dim timetocorrosiondamage As Double
    Dim c1d As Integer
    Dim maxtopconc As Double
    Dim topClthreshhold As Double
    Dim topsteelcover As Double
    Dim equivalentdayschloride As Double
    Dim lastsealerapplication As Double
    Dim sealereffectiveness As Double
    Dim dlocation1d() As Double
    Dim Clthreshhold As Double
    Dim conctimesteps As Integer
    ''' <summary>
    ''' The explicit 0 equals the Integer default and marks the starting state before any
    ''' calculation has run.
    ''' </summary>
    Dim nodebelowsteel As Integer = 0


    'New Global Variables
    Public maxdiff As Double
    ''' <summary>
    ''' Each array has three entries, indexed 0–2.
    ''' </summary>
    Public minloc(2), maxloc(2) As Double
    Dim tempminloc(2), tempmaxloc(2) As Integer

    Dim plottime As Double

    ''' <summary>
    ''' Both values start at 0, maximum explicitly and minimum by default.
    ''' </summary>
    Public maximum As Double = 0
    Public minimum As Double

    Public maturity(5, 5), compressstrength(5, 5) As Double
    Public maxmaturity, maxcompstrength As Double

    Dim unit1, unit2, fcult, taus, betas, avar, b As Double
    Dim coreTemps(), edgeTemps(), selectedTempDiff() As Double
    Dim corepoint As System.Drawing.Point
    Dim edgepoint As System.Drawing.Point
    Public timertime As Integer = 0, timertime2 As Integer = 0
    ''' <summary>
    ''' Each System.Timers.Timer is created disabled. Its Elapsed event fires on a thread-pool
    ''' thread unless SynchronizingObject is set, so handlers that touch controls must marshal to
    ''' the UI thread.
    ''' </summary>
    Public atimer As New timers.timer
    Public btimer As New timers.timer
    Public ctimer As New timers.timer
    Public delaytimer As New Timers.Timer
    Public timerdelay As Integer = 0
    Dim conctimer As New timers.Timer
    Dim specused As String
    Public maxtemplocd, maximumtime As Double
    Dim c As Integer

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Listresults As System.Windows.Forms.ListView
    Friend WithEvents tabmixchecks As System.Windows.Forms.TabPage
    Friend WithEvents Chtmaxmin As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents tabmaxmin As System.Windows.Forms.TabPage
    Friend WithEvents Chtmature As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents tabmaturity As System.Windows.Forms.TabPage
    Friend WithEvents Chtfc As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents lblentercompstrength As System.Windows.Forms.Label
    Friend WithEvents tabcompstrength As System.Windows.Forms.TabPage
    Friend WithEvents Chtsteel As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents tabsteelcl As System.Windows.Forms.TabPage
    Friend WithEvents tabanimation As System.Windows.Forms.TabPage
    Friend WithEvents PointSelectionControl1 As UserControls.PointSelectionControl
    Friend WithEvents chtthermocouple As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents cmdexportthermocouple As System.Windows.Forms.Button
    Friend WithEvents tabthermocouple As System.Windows.Forms.TabPage
    Friend WithEvents Clanimationcontrol As BYOBServiceInputSets.Animation_Control
    Dim passedasr As Boolean

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdback As System.Windows.Forms.Button
    Friend WithEvents cmdexportexcel As System.Windows.Forms.Button
    Friend WithEvents cmdcomparison As System.Windows.Forms.Button
    Friend WithEvents lblcalculating As System.Windows.Forms.Label
    Friend WithEvents prgcalculating As System.Windows.Forms.ProgressBar

    ''' <summary>
    ''' Field initializers run before this body, so the thread, the timers and the fixed-size arrays
    ''' already exist when InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, the call comes from finalization, and the managed container is
        ' left alone.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form is disposed on both paths, whatever the value of disposing.
        MyBase.Dispose(disposing)
    End Sub

End Class
