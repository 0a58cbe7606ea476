Imports System.Math
Imports System.Environment


Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Color
Imports System.Drawing.Printing

Imports dbAutoTrack.PDFWriter
Imports UserControls
Imports System.Threading.Thread

Imports System.ComponentModel
Imports System.Timers

Partial Public Class formRectangularCapfinite
    Inherits System.Windows.Forms.Form

    Public stopprogressbar As Boolean = True

    ''' <summary>
    ''' DoWork runs on a pool thread. ProgressChanged and RunWorkerCompleted come back on the thread
    ''' that called RunWorkerAsync when that thread has a UI context. Assigning a new worker to this
    ''' WithEvents field moves the Handles-wired handlers to the new object.
    ''' </summary>
    Public WithEvents backgroundCalculator As BackgroundWorker

    Public x As Double 'length
    Public y As Double 'width
    Public waterdepth As Double
    Public nodesizex As Double
    Public nodesizey As Double
    ''' <summary>
    ''' Point counts are kept as Double. Converting them to Integer for bounds or loop limits rounds
    ''' half to even, so 2.5 becomes 2.
    ''' </summary>
    Public M As Double '[in] #of ydir pts
    Public N As Double '[in] #of xdir pts
    Public deltat As Double  '[in] time step in seconds
    Public time As Integer
    ' variables for calculating total time and switching time
    Public totaltime As Integer  'total time from start to finish
    Public numtimes As Double
    Public starttime As Integer  'time from beginning to placing blanket
    Public timeform As Double  'time from start to removing form
    Public blanketcuretime As Double 'time curing blanket before put on
    Public timetoblanketontop As Double 'time to blanket on top of specimens
    Public timechartblanketontop As Double  'total time to chart curing on top
    Public afterform As Double 'time from removing form to blanket on top
    Public numtimesform As Double
    Public timetoremoval As Double   'time during which top is exposed
    Public timechart As Double
    'time after specimen removed before blanket put on
    Public originaldeltat As Double 'original user input time step used 
    'in storedata and when multigraphing
    Public aftertimestep As Double 'time step used when calculating after form removed
    Public timedelay As Double  'number of hours delayed startcuring to  
    'time to apply blanket.  User input variable.
    Public timechart2 As Double  'number of hours until blanket is applied to top
    ''''''global variables relating to blanketcuring'''''
    Public timeblanket As Double
    Public blankettimestep As Double
    Public numtimesblanket As Double

    Private beforeblanket As Double
    Private beforeremoval As Double
    Private afterremoval As Double
    Private afterblanket As Double

    Private changelabel As Boolean
    Private calculationlabel As String








    '''''''''''''''''''''''''''''''''''''''
    ' Declare variables
    '''''''''''''''''''''''''''''''''''''

    Public ksideform As Double     ''''form's thermal conductivity, scalar
    Public kbottomform As Double     ''''form's thermal conductivity, scalar
    Public cpsideform As Double  ''''Specific Heat, scalar
    Public cpbottomform As Double  ''''Specific Heat, scalar
    Public rowsideform As Double  ''''Density of material, scalar
    Public rowbottomform As Double  ''''Density of material, scalar

    Public rowconc As Double  ''''Density of material, scalar
    Public formbottomthick As Double  'thickness of form
    Public formsidethick As Double  'thickness of form
    Public blanketk As Double
    Public blanketthick As Double
    Public blanketrow As Double
    Public blanketcp As Double

    Public topblanketk As Double
    Public topblanketcp As Double
    Public topblanketthick As Double
    Public topblanketrow As Double

    Private coarse As Double
    Private fine As Double

    Public Hu As Double    'Hydration constant, scalar
    Public E As Double     'Activation Energy, scalar

    Private Const Tr As Double = 22.78   'Reference Temperature
    ''' <summary>
    ''' This value is in J/(mol K), so E must be in J/mol for E/R to come out in kelvin, and the
    ''' temperatures paired with it have to be absolute.
    ''' </summary>
    Private Const R As Double = 8.314     'Gas Constant

    Public Beta As Double  'Arrhenius Constant
    Public Tau As Double   'tau is Arrhenius Constant

    Public alphau As Double  'alphau is final degree of hydration

   
    Public Wc As Double    'Amount of cement by weight
    Public Ca As Double

    ''' <summary>
    ''' Specific heat of water in J/(kg K), the same SI basis as R and bolt.
    ''' </summary>
    Public Ww As Double
    Public Wa As Double
    Public cement As Double
    Public flyc As Double
    Public flyf As Double
    Public slag As Double
    Public silica As Double
    Public ultrafine As Double
    Public formsolarcalwidth As Double
    Public formsolarcaldepth As Double
    Public latitude As Double
    Public longitude As Double
    Public LSM As Double
    Public startdate As Integer
    Public Etrange1 As Integer
    Public Etrange2 As Integer
    Public Etrange3 As Integer
    Public Etrange4 As Integer
    Public Et As Double
    Private Const steelcrossbracingwidth As Double = 4
    Private Const steelcrossbracingheight As Double = 3.25
    Private maxsolar As Double = 0
    Private AST As Double
    Private solarphi As Double
    Private solarbeta As Double
    Private solargammawidth As Double
    Private solarpsiwidth As Double
    Private declination As Double
    Private temphorizontaltoverticalwidth As Double

    ''''''''''''' variables and events relating to surface boundary condition
    Public Ts As Double 'thickness of water
    Public htop As Double  'convective coefficient, scalar
    Public hside As Double  'convective coefficient, scalar
    Public hbottom As Double  'convective coefficient, scalar
    Public Tsapp As Double  'granite's thermal conductivity
    Public solar As Double  'heat flux from solar radiation
    Public wind As Double

    ''' <summary>
    ''' Stefan-Boltzmann constant in W/(m² K⁴), so temperatures raised to the fourth power must be
    ''' absolute. For example, 300 K gives 5.67e-8 × 8.1e9 ≈ 459 W/m².
    ''' </summary>
    Public watervaporpressure As Double
    Public humidity As Double

    Public airemmisivity As Double

    Public cloudcoverfraction As Double  'cloud cover fraction
    Public steelviewfactorsides As Double  'view factor for radiation from steel
    Public steelviewfactor As Double
    Public steelviewfactorbottom As Double  'view factor for radiation from steel
    'beam below top part of specimen
    Private currentday As Integer
    Private sunrise As Double
    Private sunset As Double
    Private sideroughness As Double
    Private toproughness As Double
    Private bottomroughness As Double

    '''''''''''''''''''''''Declare variables

    Public deltax(5, 5) As Double
    Public deltay(5, 5) As Double
    Public dx(5, 5) As Double
    Public dy(5, 5) As Double
    Public xlocation(5, 5) As Double
    Public ylocation(5, 5) As Double

    ''' <summary>
    ''' 722 rows by 4 columns, with indexes 0 to 721 and 0 to 3.
    ''' </summary>
    Private newweatherdata(721, 3) As Double
    ''' <summary>
    ''' 62 entries, indexed 0 to 61.
    ''' </summary>
    Public newclouddata(61) As Double
    Private newminandmax(61) As Double
    Public Tinf(5) As Double
    ''' <summary>
    ''' VB array bounds are inclusive, so each (5, 5) array here holds 6 by 6 values indexed 0 to 5.
    ''' </summary>
    Public k(5, 5) As Double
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
    ''' Each of the three indexes runs 0 to 5, giving 216 values in all.
    ''' </summary>
    Public T(5, 5, 5) As Double  'holds nodal temps as func of time
    Public oldT(5, 5) As Double
    Public newT(5, 5) As Double
    Public row(5, 5) As Double

    ''' <summary>
    ''' Arrays declared without bounds stay Nothing until a ReDim or an assignment. Indexing one
    ''' before that throws NullReferenceException.
    ''' </summary>
    Public Gradient() As Double

    Public kconc As Double


    Public Ccef As Double

    'moved from constant declarations section


    ''''''''''''''''''''''''''''''''' Declare output variables
    '''''''''''''''''''''''''''''''


    Public freshtemp As Double
    Public watertemp As Double
    Public formbeenremoved As Boolean
    Public cureblanketontop As Boolean
    Public specialcure As Boolean  'is using time to blanket on top and time to removal
    ' used so cure with form on sides until time to removal then use cure#

    Public afterconcemm As Double
    Public afterconcabs As Double
    Public hasblanket As Boolean  'true/false variable determining if the quality control control blanket will be cured on the specimen
    Public blanketon As Boolean
    Private issurfacerough As Boolean
    Private plasitconsidesafterremoval As Boolean
    Private steelformsonside As Boolean
    Private steelformsonbottom As Boolean
    Private usewidthform As Boolean
    Private usebottomform As Boolean
    Public groundemmissivityside As Double
    Public groundemmissivitybottom As Double
    Public alphasideform As Double
    Public alphabottomform As Double
    Public alphaconc As Double
    Public emmform As Double
    Public emmconc As Double
    Public emmbottomform As Double
    ''' <summary>
    ''' These emissivity and absorptivity constants are Single. Widened into a Double field, 0.92
    ''' becomes about 0.9200000167, so an exact compare with the Double literal 0.92 fails.
    ''' </summary>
    Private Const cureemm As Single = 0.92
    Private Const cureabs As Single = 0.5


    Private Const wetblanketemm As Single = 0.95
    Private Const wetblanketabs As Single = 0.65


    Private Const wettopblanketemm As Single = 0.95
    Private Const wettopblanketabs As Single = 0.65

    Private Const clearplasticemm As Single = 0.92
    Private Const clearplasticabs As Single = 0.6

    Private Const blackplasticemm As Single = 0.96
    Private Const blackplasticabs As Single = 0.65
    Public alphatop As Double
    Public alphaside As Double
    Public topblanketemm As Double
    Public topblanketabs As Double

    'declared global 2D array to hold the concrete humidity data

    Private Conc2D(,,) As Double
    ''' <summary>
    ''' Like Conc2D, these start as Nothing and need sizing before any element is read or written.
    ''' </summary>
    Private Conc1D(,) As Double
    Private depth() As Double
    Private depthx(,) As Double
    Private depthy(,) As Double
    Private conclength As Integer
    'declared global variable to hold the number of timesteps for the precision
    Private conctimesteps As Integer
    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on a thread-pool thread unless SynchronizingObject is
    ''' set. A handler that touches controls has to marshal back with Invoke.
    ''' </summary>
    Private conctimer As Timers.Timer = New Timers.Timer()
    Private conctimer2D As Timers.Timer = New Timers.Timer()
    'variables used by animation form
    Private animationsteps As Integer
    Private numtimesteps As Integer
    'Declarations for Steel Corrosion Model. 
    'Approximated using the 1D model

    Private nodespacing As Integer
    Private steelCl() As Double
    Private steelCl1d() As Double
    Private maxcl As Double
    Private timetocorrosioninitiation As Double
    Private Clthreshhold As Double
    Private timetocorrosiondamage As Double

    'the following arrays are used in the pulling and storing 1 d temp data
    Private poisson(,,) As Double
    Private ElasticStress(,,,) As Double
    Private CreepStress(,,,) As Double

    Private stresstostrength(,,) As Double
    ''' <summary>
    ''' VB gives the parentheses only to the name they follow, so crackingrisk is a Double array and
    ''' highestcrackingrisk is a single Double.
    ''' </summary>
    Private crackingrisk(), highestcrackingrisk As Double
    Private performthermalstressanalysis As Boolean

    Public maxdiff As Double
    ''' <summary>
    ''' A bound of 2 gives three elements, indexed 0 to 2.
    ''' </summary>
    Public minloc(2) As Double
    Public maxloc(2) As Double
    Public tempminloc(2) As Integer
    Public tempmaxloc(2) As Integer
    Public maximum As Double = 0
    Public maxtemplocx As Double
    Public maxtemplocy As Double
    Public maximumtime As Double
    Public minimum As Double
    Public maturity(5, 5, 5) As Double
    Public compressstrength(5, 5, 5) As Double
    Public maxmaturity As Double
    Public maxcompstrength As Double

    Private unit1 As Double
    Private unit2 As Integer
    Private a As Double
    Private b As Double

    Private fcult As Double
    Private taus As Double
    Private betas As Double
    'originally declared in 1D. moved to class for mix comparison use
    Private coreTemps() As Double
    Private edgeTemps() As Double
    Private selectedTempDiff() As Double
    Private corepoint As Point
    Private edgepoint As Point
    'These timers were used when the program animated on one screen. Moved
    'to sperate animation form. Should be able to remove.
    Public timertime As Integer = 0
    Public timertime2 As Integer = 0
    Public atimer As Timers.Timer = New Timers.Timer()
    Public btimer As Timers.Timer = New Timers.Timer()
    Public ctimer As Timers.Timer = New Timers.Timer()
    'used to delay search for optimumtime from 30 minutes to time input 
    Public delaytimer As Timers.Timer = New Timers.Timer
    Public timerdelay As Integer = 0
    Public passedasr As Boolean




    Friend WithEvents tabcrackingrisk As TabPage
    Friend WithEvents pancrackingrisklabels As Panel
    Friend WithEvents lblcrackingriskexplanation As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents tabsteelCl As TabPage
    Private c As Integer
    Friend WithEvents tabthermocouple As TabPage
    Friend WithEvents PointSelectionControl1 As PointSelectionControl
    Friend WithEvents chtthermocouple As DataVisualization.Charting.Chart
    Friend WithEvents cmdexportthermocouple As Button
    Friend WithEvents Chtmaxmin As DataVisualization.Charting.Chart
    Friend WithEvents Chtfc As DataVisualization.Charting.Chart
    Friend WithEvents Chtmature As DataVisualization.Charting.Chart
    Friend WithEvents Chtcrack As DataVisualization.Charting.Chart
    Friend WithEvents Chtsteel As DataVisualization.Charting.Chart
    Friend WithEvents cmdcomparison As Button
    Private specused As String

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdback As Button
    Friend WithEvents TabControl1 As TabControl

    ''' <summary>
    ''' The controls declared WithEvents stay Nothing until InitializeComponent creates them. It has
    ''' to run before any code that touches a control.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when the call comes from the finalizer. The designer components are
        ' released only on the True path.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths so the base Form still releases its handle and child controls.
        MyBase.Dispose(disposing)
    End Sub
End Class
