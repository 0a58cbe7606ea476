Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.OleDb
Imports System.Math
Imports System.Threading

Imports UserControls
Imports BYOBServiceInputSets
Imports GeneralMatrix
Imports Microsoft.VisualBasic
Imports System.ComponentModel
Imports dbAutoTrack.PDFWriter

Partial Public Class form1Dresults
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The components are only released when disposing is True, which means the call came from
    ''' Dispose rather than the finalizer. The base call always runs so the form's own handle is
    ''' freed.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdanimateCl As System.Windows.Forms.Button
    Friend WithEvents tabanimation As System.Windows.Forms.TabPage
    Friend WithEvents tabsteelCl As System.Windows.Forms.TabPage
    Friend WithEvents cmdstopanimation As System.Windows.Forms.Button
    Friend WithEvents Tab1Dresults As System.Windows.Forms.TabControl
    Friend WithEvents tabsummary As System.Windows.Forms.TabPage
    Friend WithEvents Listresults As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdexport As System.Windows.Forms.Button
    Friend WithEvents prgcalculating As System.Windows.Forms.ProgressBar
    Friend WithEvents lblcalculating As System.Windows.Forms.Label
    Friend WithEvents tabmaxmintemp As System.Windows.Forms.TabPage
    Friend WithEvents cmdexporttemperature As System.Windows.Forms.Button
    Friend WithEvents tabtempanimation As System.Windows.Forms.TabPage
    Friend WithEvents cmdstopanimatetemp As System.Windows.Forms.Button
    Friend WithEvents cmdanimatetemp As System.Windows.Forms.Button
    Friend WithEvents lbltemptime As System.Windows.Forms.Label
    Friend WithEvents cmdcomparison As System.Windows.Forms.Button
    Friend WithEvents tabmaturity As System.Windows.Forms.TabPage
    Friend WithEvents tabcompstrength As System.Windows.Forms.TabPage
    Friend WithEvents tabstress As System.Windows.Forms.TabPage
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents pancrackingrisklabels As System.Windows.Forms.Panel
    Friend WithEvents lblcrackingriskexplanation As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Chtmaxmin As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chtsteel As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chtmature As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chtfc As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents chtbottomsteel As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents lbltemptimeunits As System.Windows.Forms.Label

    'variables calculated in 1D concrete
    Private D1D As Double()
    Private a01D As Double()
    Private dx1D As Double()
    Private deltax1D As Double()
    Public depthnode As Double()

    Public Conc1D As Double(,)
    Private topsurfaceC1D As Double
    Private Temperature1D As Double
    Private U1D As Double

    Private numnodes1D As Integer
    Public nodespacing1D As Double
    Private numtimestepsperyear1D As Integer
    Private numtimesteps1D As Integer
    Private timertime As Int32
    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on a thread-pool thread unless SynchronizingObject is
    ''' set, so any handler that updates controls or chart series must marshal back to the UI
    ''' thread.
    ''' </summary>
    Private conctimer As New Timers.Timer
    Private animationsteps As Integer
    Private topsteelCl As Double()

    Private bottomsteelCl As Double()
    Private steelCl As Double()
    Private toptimetocorrosioninitiation As Double
    Private bottomtimetocorrosioninitiation As Double
    Private toptimetocorrosiondamage As Double
    Private bottomtimetocorrosiondamage As Double
    Private c As Integer
    Private nodetopprecastpanel As Integer
    Private maxtopconc As Double
    Private bottomClthreshhold As Double
    Private topClthreshhold As Double
    Private topsteelcover As Double
    Private bottomsteelcover As Double
    Private equivalentdayschloride As Double
    Private lastsealerapplication As Double
    Private sealereffectiveness As Double
    Private conctimesteps As Integer   'the number of conc timesteps used.
    Private calculationlabel As String
    Private changelabel As Boolean
    Public stopprogressbar As Boolean
    ''' <summary>
    ''' DoWork runs on a pool thread and must not touch controls. ProgressChanged and
    ''' RunWorkerCompleted return to the UI thread only when the worker is started from it.
    ''' </summary>
    Private WithEvents backgroundCalculator As System.ComponentModel.BackgroundWorker

    Private unit1 As Double
    Private unit2 As Double

    Private a As Double
    Private b As Double
    Public panelthickness As Double
    Public y As Double
    Public nodesize As Double
    Public M As Double
    Public panelnodedepth As Integer
    Public deltatconc As Double

    ''' <summary>
    ''' time counts whole steps as an Integer, while totaltime is a Double, so mixing them in
    ''' division needs care to keep the fraction.
    ''' </summary>
    Public time As Integer    'time to be used in increments of deltat as set in temperature calculation
    Public totaltime As Double
    Public numtimes As Double
    Public numtimesform As Double
    Public numtimesform2 As Double
    Public starttime As Integer     'the time at which the loads start being applied
    Public timeform As Double
    Public timetoblanketon As Double
    Public timetoblanketoff As Double
    Public timetoformoff As Double
    Public timechart As Double  'the time for displaying in the chart which is in days
    Public timechart2 As Double
    Public timechart3 As Double
    Public originaldeltat As Double     'the different sizes of the node spacing and time steps
    Public aftertimestep As Double
    Public timeblanketon As Double
    Public timeblanketoff As Double
    Public blankettimestep As Double
    Public numtimesblanket As Double

    Private beforeblanket As Double
    Private afterblanket As Double
    Private afterblanketremoval As Double
    Private afterformremoval As Double
    Public kconc As Double
    Public panelkconc As Double
    Public rowconc As Double
    Public panelconcrow As Double
    Public alphaform As Double

    Public blanketk As Double
    Public blanketthick As Double
    Public blanketrow As Double
    Public blanketcp As Double
    Public formthickness As Double
    Public formk As Double
    Public formcp As Double
    Public formrow As Double

    'for maturity of the concrete

    Public Hu As Double     'this is a constant quantity
    Public E As Double          'the total heat at any temperature gained by the concrete per cubuc metre
    ''' <summary>
    ''' Declared Single, so it widens to Double as 22.780000686645508 rather than 22.78, which
    ''' shifts any result it feeds in the later digits.
    ''' </summary>
    Private Const Tr As Single = 22.78
    ''' <summary>
    ''' The value is in J/(mol·K), so an activation energy used with it must be in J/mol and
    ''' temperatures in kelvin.
    ''' </summary>
    Private Const R As Double = 8.314     'the gas constant

    'determine the beta and tau coefficients
    Public Beta As Double
    Public Tau As Double
    Public alphau As Double

    'thermal capacities
    Public Wc As Double
    Public Ww As Double
    Public Wa As Double     'thermal capacity of water, cement and aggregate wa is per kg of aggregate
    Private Const Cc As Double = 1140  'specific heat of cement
    Public Ca As Double
    ''' <summary>
    ''' This is in J/(kg·K). For example, 150 kg of water holds 150 × 4187 = 628,050 J per kelvin of
    ''' temperature rise.
    ''' </summary>
    Private Const Cw As Double = 4187   'specific heat of water
    Public cement As Double
    Public flyc As Double
    Public flyf As Double
    Public slag As Double
    Public silica As Double
    Public ultrafine As Double
    Public panelWc As Double
    Public panelWw As Double
    Public panelWa As Double
    ''' <summary>
    ''' The panel constants repeat Cc and Cw as separate values, so changing one pair does not
    ''' change the other.
    ''' </summary>
    Private Const panelCc As Double = 1140
    Public panelCa As Double
    Private Const panelCw As Double = 4187
    Public panelcement As Double
    Public panelflyc As Double
    Public panelflyf As Double
    Public panelslag As Double
    Public panelsilica As Double
    Public panelultrafine As Double
    Public coarse As Double
    Public fine As Double
    Public panelcoarse As Double
    Public panelfine As Double

    Public latitude As Double
    Public longitude As Double
    Public LSM As Double      'local solar meridian
    Public startdate As Integer        'day of the year for the start of the concrete analysis
    Public Ts As Double              'the surface temperature of the concrete
    Public h As Double       'the heat transfer coefficient of the concrete surface = 0 for ground conditions
    Private wind As Double        'Convective heat transfer coefficient of the surface of the conrete
    Public Tsapp As Double

    Public solar As Double     'And the solar aborptivity of the concrete surface
    ''' <summary>
    ''' This is the Stefan-Boltzmann constant in W/(m²·K⁴), so radiation terms need kelvin. A black
    ''' surface at 300 K gives 5.67E-08 × 300^4 = 459.27 W/m², while the same number in Celsius
    ''' would be far too small.
    ''' </summary>
    Private Const bolt As Double = 5.67E-08   ' Boltzman's constant in SI units
    Public airemmisivity As Double  'this wil be equal to cloud coverage up to a maximum !
    Public cloudcoverfraction As Double      'this is the average percent of the time that the sun is covered by cloud
    Private currentday As Integer       'holder of the current julian day while stepping through the program
    Private sunrise As Double    'the time of sunrise
    Private sunset As Double    'the time of sunset
    Public watervaporpressure As Double
    Public humidity As Double
    ''' <summary>
    ''' Long holds whole numbers only. Assigning a Double rounds half to even, so 22.5 becomes 22
    ''' and 23.5 becomes 24.
    ''' </summary>
    Private temp As Long        'this is the temperatue in declared form
    Private qevaporation As Double
    Private temptime As Double
    Private saveAirTemp As Boolean     'this determines if the air temperatue is to be saved or recorded on exit

    ' variables used in determining the temperatuer gradient
    Public deltay(5) As Double  'The difference between all nodes
    Public dy(5) As Double  'The difference between surroundingnodes
    Public ylocation(5) As Double   'this is the global location of the nodes

    'the weather database - minimum and maximum temperature, rain and cloud cover
    Private newweatherdata(337, 3) As Double
    ''' <summary>
    ''' Bound 61 gives 62 entries, indexed 0 to 61.
    ''' </summary>
    Private newminandmax(61) As Double
    Public newclouddata(61) As Double

    '*** variables used in the calculation of a one-dimensional temperature qty
    Public k(5) As Double           'the thermal cnductivity of the concrete
    Public Cp(5) As Double          'the thermal capacity of the concrete
    Public a0(5) As Double          'the area of each node
    Public ap(5) As Double
    Public ap1(5) As Double         'the area of the next node out
    Public te(5) As Double      'Time to temperature equivalent age at standard curing temperature
    Public sumte(5) As Double
    Public oldte(5) As Double
    Public alpha(5) As Double   'the degree of hydration of the concrete cement - ratio between ultimate and actual hydration
    Public Qtotal(5) As Double     'The total amount of heat produced up  - joules per cubic metre
    Public Qlast(5) As Double   'The heat generated in the latest iteration   -  joules per cubic metre
    Public s(5) As Double       'the heat generation of the concrete joules per cubic metre per second
    Public q(5) As Double       'the heat generation of the concrete joules per cubic metre during the time step mainly used in calculation
    'the variables below are arrays which have the time as the first reference - thist ime is a certain amount of days after the pour begins in
    'concrete outside the form
    Public T(5, 5) As Double    'the temperature of the concrete
    Public oldT(5) As Double        'the temperature in the interation before at each node
    Public newT(5) As Double    'the arrange temperature from the most recent time interation
    Public Tinf(5) As Double       ' the infinite time hydration tempertaure
    Public humidityearlyage(5) As Double
    Public Gradient As Double()            'change in temperature over time of a node
    Public maturity(5, 5) As Double         'the maturity of the concrete
    Public compressstrength(5, 5) As Double         'the compressive strength of the concrete

    Public maxEvaporation As Double     'this is the amount of evaporation at teh maximum temperatue and with zero humidity, it uses up heat as it evaporates
    Public Ccef As Double       'this is the wind speed coefficient used in the qevaporation equation

    Public freshtemp As Double      'the temperature of the freshly poured concrete
    Public soiltemp As Double   'this is the temperature of the soil which is used at the bottom data node as a constant figure

    Public formbeenremoved As Boolean       'the subromi will turn this True if the form has now been removed
    Public specialcure As Boolean
    Public hasblanket As Boolean
    Public blanketon As Boolean     'the blanket has been applied and is on
    Private issurfacerough As Boolean
    Public usewidthform As Boolean      'determines if the edge form (down two sides)has been usesd
    Public usedepthform As Boolean
    Public curecompoundused As Boolean
    Public constructionstage As Integer     'these numbers are used to determine the evaporation qty
    Public afterconcemm As Double      'the emmissivity of the next material applied whatever it is set as
    Public afterconcabs As Double      'the absorptivity of the next material applied
    Public alphaconc As Double   'the absorptivity of the concrete suface
    ''' <summary>
    ''' These constants are Single, so each widens with a small error when mixed with the Double
    ''' surface values, for example 0.92 becomes 0.9200000166893005.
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
    Public emmconc As Double
    Public emmbottom As Double
    Public absbottom As Double
    Private topsurfacealpha As Double  'this is the absorptivity of the top surface
    Private topsurfaceemm As Double      ' the emmissivity of the top surface

    'the variables used specifically for the contour diagram
    Public maximum As Double
    Public minimum As Double
    Public maxdiff As Double

    ''' <summary>
    ''' Like conctimer, this timer fires off the UI thread, so the temperature animation must
    ''' marshal any label or chart updates.
    ''' </summary>
    Private conctemptimer As New Timers.Timer

    Private temptimertime As Int32
    Private tempanimationsteps As Integer
    ''' <summary>
    ''' This timer also fires on a pool thread, so label changes made from its handler need the same
    ''' marshalling.
    ''' </summary>
    Private delaytimer As New Timers.Timer   'THIS sets the timer to control labels when another calculation is occuring when only one result may display at a time.
    Private timerdelay As Integer   ' The timer delay to increase the readability of the labels.
    Private passedasr As Boolean
    ''' <summary>
    ''' Declared without a size, this array is Nothing until it is ReDim'd, so reading it first
    ''' throws.
    ''' </summary>
    Private maxtemp() As Double

    'all the variables determined in the tensile strength tab

    Private fcult As Double  '( this is the limit that the compressive strength could reach at times approaching infinity
    Private betas As Double  '(this is the beta to be used for the time to reach the limit strength
    Private taus As Double   '(this is the tau to be used for the time to reach the limit strength
    Private specused As String 'this states if acutal f'c or the equivalent is used

    ''' <summary>
    ''' Like the arrays above, these are unsized and must be allocated before they are read.
    ''' </summary>
    Private Tconcrete As Double()
    Private RHconcrete As Double()

    ' The variable for Tensile strength mentioned in chapter 2 of the document
    Private creepstress As Double()     ' Stress caused by creep
    Private earlycreepstress As Double() ' Stress for concrete that have not cured
    ''' <summary>
    ''' This array has 8761 elements, indexed 0 to 8760, so a loop from 1 to 8760 leaves element 0
    ''' unset.
    ''' </summary>
    Private tensilestrength(8760) As Double ' Variable consitiung of stress and creep effects
    Private maturitylongterm() As Double    ''' Maturity that has to be calculated for heatgeneration with equavalent age for long term deformations

    ''' <summary>
    ''' InitializeComponent must run before anything reads the WithEvents controls, because they are
    ''' Nothing until it creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
