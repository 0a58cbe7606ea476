' Holds the state of a Windows Forms form as fields and constants only, with no procedures. The
' fields cover a BackgroundWorker, time-stepping values, material and mix properties, solar and
' surface-radiation inputs, concentration and thermal-stress arrays, summary results, and the
' chart, tab, list, label and button controls. Nothing here sets an order of calls. Every field
' starts at its type default (0, False or Nothing) until something assigns it. The Imports let
' System.Math members and the GeneralMatrix and UserControls names be used without qualification.
Imports System.Math
Imports System.IO.StreamReader
Imports GeneralMatrix
Imports System.Threading
Imports System.Threading.thread
Imports System.Timers
Imports System.Runtime.InteropServices.Marshal
Imports UserControls
Imports System.ComponentModel

Partial Class formrectcolumnfinite
    Inherits System.Windows.Forms.Form

#Region "Variables"
    'mechanical variables

    Public WithEvents backgroundCalculator As BackgroundWorker

    'heat generation variables
    'geometry
    Public stopprogressbar As Boolean
    Public x As Double
    Public y As Double
    'dimensionaless geometries
    'dimensions and mesh spacing
    Public nodesizex As Double
    Public nodesizey As Double
    Public M As Double
    Public N As Double
    'time
    Public deltatconc As Double 'time step
    Public deltatform As Double
    ''' <summary>
    ''' This is an Integer, unlike the Double time fields around it, so it holds only whole numbers.
    ''' With Option Strict Off, a Double assigned here is rounded to the nearest even integer on
    ''' ties, not truncated: 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Public time As Integer 'current time
    Public totaltime As Double 'total time for model run, in hours
    Public numtimes As Double 'number of time steps
    Public starttime As Integer 'starting time, in hours
    Public timeform As Double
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

    'variables for before and after removal
    Dim beforeremoval As Double
    ''' <summary>
    ''' Dim at class level declares a Private field, so these and the other Dim fields below can be
    ''' reached only from inside this class.
    ''' </summary>
    Dim afterremoval As Double
    Dim afterblanket As Double

    'variables for selection of calculation types
    Dim changelabel As Boolean
    Dim calculationlabel As String
    'global variables

    Public kform, kconc As Double   'thermal conductivity
    ''' <summary>
    ''' Visual Basic applies the trailing As clause to every name in the list, so all three names
    ''' here are Double, just as kform and kconc above are.
    ''' </summary>
    Public cpform, rowform, rowconc As Double   'cp and density
    'dimension variables for kform, cpform, and rowform
    Public widthformk, depthformk, widthformcp, depthformcp, widthformrow, depthformrow As Double
    Public widthformthick, depthformthick As Double
    Public alphaform As Double ' rate of heat cure
    Public blanketk As Double
    Public blanketthick As Double
    Public blanketrow As Double
    Public blanketcp As Double
    ''' <summary>
    ''' These are Single, while most sibling properties are Double. When they are mixed with Doubles
    ''' in arithmetic they widen to Double, but they only ever carry single precision.
    ''' </summary>
    Public formlinerk As Single
    Public formlinerthick As Single
    Public formlinercp As Single
    Public formlinerrow As Single
    Private coarse As Double
    Private fine As Double

    Public Hu As Double 'activation energy
    Public E As Double 'rate of heat cure
    Const Tr As Single = 22.78
    Const R As Double = 8.314
    Public Beta As Double 'cement hydration factor
    Public Tau As Double 'cement hydration constant
    Public alphau As Double 'ultimate degree of hydration of concrete
    Public Wc As Double
    Public Ww As Double 'weight of water
    Public Wa As Double
    ''' <summary>
    ''' The # type character makes the literal a Double, which matches the declared type of the
    ''' constant.
    ''' </summary>
    Const Cc As Double = 1140.0#
    Public Ca As Double
    Const Cw As Double = 4187.0#
    Public cement As Double
    Public flyc As Double
    Public flyf As Double
    Public slag As Double
    Public silica As Double
    Public ultrafine As Double

    'solar radiation variables from Solar Radiation Model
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
    Const steelcrossbracingwidth As Double = 4
    Dim AST As Double
    Dim solarphi As Double
    Dim solarbeta As Double
    Dim solargammawidth As Double
    Dim solargammadepth As Double
    Dim solarpsiwidth As Double
    Dim solarpsidepth As Double
    Dim declination As Double
    Dim temphorizontaltoverticalwidth As Double
    Dim temphorizontaltoverticaldepth As Double
    Public Ts As Double
    Public h As Double
    Dim wind As Double
    Public Tsapp As Double
    Public solar As Double
    'constants needed for calculations
    ' Stefan-Boltzmann constant (w/m2/K^4)
    Const bolt As Double = 0.0000000567
    Public airemmisivity As Double
    Public cloudcoverfraction As Double
    Public steelviewfactor As Double

    Dim currentday As Integer
    Dim sunrise As Double
    Dim sunset As Double
    Public watervaporpressure As Double
    Public humidity As Double
    ''' <summary>
    ''' Long is a 64-bit integer, so it stores no fractional part. This sets it apart from the
    ''' Double temperature fields such as freshtemp and soiltemp.
    ''' </summary>
    Dim temp As Long

    'differential variables
    'variables for surfaces

    'matrix variables
    Public Gradient() As Double
    Public Ccef As Double 'Concrete cure rate coefficient
    Public freshtemp As Double 'Temperature of fresh concrete
    Public watertemp As Double 'Temperature of ambient water
    Public soiltemp As Double  'Temperature of ambient soil
    Public formbeenremoved As Boolean
    Public specialcure As Boolean 'Boolean stating whether condition cast is being used or not
    Public hasblanket As Boolean
    Public blanketon As Boolean
    Dim issurfacerough As Boolean
    Dim plasitconsidesafterremoval As Boolean
    Public usewidthform As Boolean
    Public usedepthform As Boolean
    Public steelformson As Boolean

    Public afterconcemm As Double
    Public afterconcabs As Double
    Public alphaconc As Double
    ''' <summary>
    ''' Each cover type has an emm constant and an abs constant. All of these values lie between 0
    ''' and 1 and are Single, so they widen to Double when combined with the Double fields emmform
    ''' and emmconc.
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
    Public emmform As Double
    Public emmconc As Double

    'Concentration variables
    Private Conc2D(,,) As Double
    Private Conc1D(,) As Double
    Private depth() As Double
    Private depthx(,) As Double
    Private depthy(,) As Double
    Private conclength As Integer
    Private conctimesteps As Integer
    Private animationsteps As Integer
    Private numtimesteps As Integer
    Private nodespacing As Integer
    Private steelCl() As Double
    Private steelCl1d() As Double
    Private maxcl As Double
    Private timetocorrosioninitiation As Double
    Private Clthreshhold As Double
    Private timetocorrosiondamage As Double
    'thermal stress variables
    Private CTE(,) As Double
    Private poisson(,,) As Double
    Private modulus(,) As Double
    Private stressstiffness(,) As Double
    Private stressforce() As Double
    Private stressgamma() As Double     'gamma effective
    Private stressdphi_dx As Double
    Private stressdphi_dy As Double
    Private stressrow As Double
    Private stressk(,,) As Double   'steel
    Private stressCp(,,) As Double
    Private stresstemp(,) As Double
    Private phiboundary As Double
    Private stresshx As Double
    Private stresshy As Double
    Private stressh As Double
    Private thermalstressxx(,,) As Double
    Private thermalstressyy(,,) As Double
    Private thermalstressxy(,,) As Double
    Private principalstress1(,,) As Double
    Private principalstress2(,,) As Double
    Private airystressfunction(,) As Double
    Private stresstemporarystiffness(,) As Double
    Private Tstress(,,) As Double
    Private theta(,) As Double
    Private Treferencestress As Double
    Private M_stress As Integer
    Private N_stress As Integer
    Private stressbeta(,) As Double
    Private stressG() As Double
    Private stresswithtime(,) As Double
    Private Astress(,) As Double
    Private nmatrix As Integer
    Private np As Integer
    Private INDX() As Double
    Private D As Integer
    Private Bvector() As Double
    Private performthermalstressanalysis As Boolean
    ''' <summary>
    ''' Four dimensions make the memory use the product of all bounds. For example, 10 × 10 × 50 × 2
    ''' elements is 10,000 Doubles, or 80,000 bytes, and the same again for CreepStress.
    ''' </summary>
    Private ElasticStress(,,,) As Double
    Private CreepStress(,,,) As Double
    Private stresstostrength(,,) As Double
    Private crackingrisk() As Double
    Private highestcrackingrisk As Double
    Private principlestressesexport(,,) As Double
    Private tensilestrengthexport(,,) As Double
    Public maxdiff As Double
    Public maxtemplocx As Double
    Public maxtemplocy As Double
    Public maximumtime As Double
    Public maxmaturity As Double
    Public maxcompstrength As Double
    Private unit1 As Double
    Private unit2 As Double

    Private a As Double
    Private b As Double
    Private fcult As Double
    Private taus As Double
    Private betas As Double
    Private passedasr As Boolean
    Private specused As String
    Private coreTemps() As Double
    Private edgeTemps() As Double
    Private selectedTempDiff() As Double
    Public corepoint As Point
    Public edgepoint As Point

    Public minimum As Double

    Public lbalkali As Double
#End Region

    ''' <summary>
    ''' Friend makes these control fields visible across the assembly. WithEvents lets procedures
    ''' attach to them through Handles clauses, and assigning a new object to such a field moves
    ''' those handlers onto the new object.
    ''' </summary>
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Chart2 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Listresults As System.Windows.Forms.ListView
    Friend WithEvents tabmixchecks As System.Windows.Forms.TabPage
    Friend WithEvents tabmaxmin As System.Windows.Forms.TabPage
    Friend WithEvents tabmaturity As System.Windows.Forms.TabPage
    Friend WithEvents lblentercompstrength As System.Windows.Forms.Label
    Friend WithEvents tabcompstrength As System.Windows.Forms.TabPage
    Friend WithEvents tabchlorideatsteel As System.Windows.Forms.TabPage
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblcrackingriskexplanation As System.Windows.Forms.Label
    Friend WithEvents cmdexportstress As System.Windows.Forms.Button
    Friend WithEvents cmdexporttensilestrength As System.Windows.Forms.Button
    Friend WithEvents pancrackingrisklabels As System.Windows.Forms.Panel
    Friend WithEvents tabcrackingrisk As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The type comes from the UserControls namespace imported above, so it needs no project-wide
    ''' qualification.
    ''' </summary>
    Friend WithEvents PointSelectionControl1 As UserControls.PointSelectionControl
    Friend WithEvents chtthermocouple As DataVisualization.Charting.Chart
    Friend WithEvents cmdexportthermocouple As Button
    Friend WithEvents tabthermocouple As TabPage
    Friend WithEvents Chtmaxmin As DataVisualization.Charting.Chart
    Friend WithEvents Chtmature As DataVisualization.Charting.Chart
    Friend WithEvents Chtfc As DataVisualization.Charting.Chart
    Friend WithEvents Chtsteel As DataVisualization.Charting.Chart
    Friend WithEvents Chtcrack As DataVisualization.Charting.Chart
    Friend WithEvents cmdcomparison As Button
    Private c As Integer
    ''' <summary>
    ''' This is the standard designer container field for non-visual components.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents cmdback As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents cmdexportexcel As Button
    Friend WithEvents prgcalculating As ProgressBar
    Friend WithEvents lblcalculating As Label
End Class
