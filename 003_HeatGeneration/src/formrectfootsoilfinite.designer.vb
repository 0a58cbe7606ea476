Partial Class formrectfootsoilfinite
    Inherits System.Windows.Forms.Form

    Public stopprogressbar As Boolean = True
    Public WithEvents backgroundCalculator As System.ComponentModel.BackgroundWorker
    Private beforeblanket As Double
    Private beforeend As Double
    Public x As Double
    Public y As Double
    Public waterdepth As Double
    Public nodesizex As Double
    Public nodesizey As Double
    Public concbottom As Double
    Public concside As Double
    Public M As Double
    Public N As Double
    Public deltatconc As Double
    Public deltatform As Double
    Public time As Integer
    Public totaltime As Integer
    Public numtimes As Double
    Public starttime As Integer
    Public timeform As Double
    Public blanketcuretime As Double
    Public timetoblanketontop As Integer
    Public timechartblanketontop As Integer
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
    Private changelabel As Boolean
    Private calculationlabel As String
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
    Private Const Tr As Double = 22.78
    Private Const R As Double = 8.314
    Public Beta As Double
    Public Tau As Double
    Public alphau As Double
    Public Wc As Double
    Public Ww As Double
    Public Wa As Double
    Private Const Cc As Double = 1140
    Public Ca As Double
    Private Const Cw As Double = 4187
    Public cement As Double
    Public flyc As Double
    Public flyf As Double
    Public slag As Double
    Public silica As Double
    Public ultrafine As Double
    Public coarse As Double
    Public fine As Double
    Public Ts As Double
    Public htop As Double
    Public Tsapp As Double
    Public solar As Double
    Public wind As Double
    Private Const bolt As Double = 0.0000000567
    Private newweatherdata(721, 3) As Double
    Public newclouddata(61) As Double
    Private newminandmax(61) As Double
    Private toproughness As Double
    Private airemmisivity As Double
    Private cloudcoverfraction As Double
    Public watervaporpressure As Double
    Private humidity As Double
    Public deltax(5, 5) As Double
    Public deltay(5, 5) As Double
    Public dx(5, 5) As Double
    Public dy(5, 5) As Double
    Public deltat(5, 5) As Double
    Public xlocation(5, 5) As Double
    Public ylocation(5, 5) As Double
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
    Public T(5, 5, 5) As Double
    Public oldT(5, 5) As Double
    Public newT(5, 5) As Double
    Public row(5, 5) As Double
    Public Tinf(5) As Double
    Public Gradient() As Double
    Public Ccef As Double
    Public freshtemp As Double
    Public watertemp As Double
    Public soiltemp As Double
    Public formbeenremoved As Boolean
    Public cureblanketontop As Boolean
    Public specialcure As Boolean
    Public hasblanket As Boolean
    Public blanketon As Boolean
    Public alphaform As Double
    Public alphaconc As Double
    Public emmform As Double
    Public emmconc As Double
    Public afterconcemm As Double
    Public afterconcabs As Double
    Private Const cureemm As Single = 0.92F
    Private Const cureabs As Single = 0.5F
    Private Const wetblanketemm As Single = 0.95F
    Private Const wetblanketabs As Single = 0.65F
    Private Const wettopblanketemm As Single = 0.96F
    Private Const wettopblanketabs As Single = 0.65F
    Private Const clearplasticemm As Single = 0.92F
    Private Const clearplasticabs As Single = 0.6F
    Private blackplasticemm As Double = 0.96
    Private Const blackplasticabs As Double = 0.65
    Private Const topgroundemmisivity As Double = 0
    Public alphatop As Double
    Public alphaside As Double
    Public topblanketemm As Double
    Public topblanketabs As Double
    Private Conc2D(,,) As Double
    Private Conc1D(,) As Double
    Private depth() As Double
    Private depthx(,) As Double
    Private depthy(,) As Double
    Private conclength As Integer
    Private conctimesteps As Integer
    Private conctimer As New System.Timers.Timer()
    Private conctimer2D As New System.Timers.Timer()
    Private animationsteps As Integer
    Private numtimesteps As Integer
    Private nodespacing As Integer
    Private steelCl() As Double
    Private steelCl1d() As Double
    Private maxcl As Double
    Private timetocorrosioninitiation As Double
    Private Clthreshhold As Double
    Public startdate As Integer
    Private timetocorrosiondamage As Double
    Private poisson(,,) As Double
    Private ElasticStress(,,,) As Double
    Private CreepStress(,,,) As Double
    Private stresstostrength(,,) As Double
    Private crackingrisk() As Double
    Private highestcrackingrisk As Double
    Private fcult As Double
    Private taus As Double
    Private betas As Double
    Private performthermalstressanalysis As Boolean
    Public maxdiff As Double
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
    Private unit2 As Double
    Private a As Double
    Private b As Double
    Private coreTemps() As Double
    Private edgeTemps() As Double
    Private selectedTempDiff() As Double
    Private corepoint As System.Drawing.Point
    Private edgepoint As System.Drawing.Point
    Public timertime As Integer = 0
    Public timertime2 As Integer = 0
    Public atimer As New System.Timers.Timer()
    Public btimer As New System.Timers.Timer()
    Public ctimer As New System.Timers.Timer()
    Public delaytimer As New System.Timers.Timer()
    Public timerdelay As Integer = 0
    Public passedasr As Boolean
    Private c As Integer
    Private specused As String
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents cmdback As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabmixchecks As System.Windows.Forms.TabPage
    Friend WithEvents tabmaxmin As System.Windows.Forms.TabPage
    Friend WithEvents tabmaturity As System.Windows.Forms.TabPage
    Friend WithEvents tabsteelCl As System.Windows.Forms.TabPage
    Friend WithEvents tabcrackingrisk As System.Windows.Forms.TabPage
    Friend WithEvents tabcompstrength As System.Windows.Forms.TabPage
    Friend WithEvents pancrackingrisk As System.Windows.Forms.Panel
    Friend WithEvents lblcrackingriskexplanation As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tabthermocouple As System.Windows.Forms.TabPage
    Friend WithEvents chtthermocouple As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents PointSelectionControl1 As UserControls.PointSelectionControl
    Friend WithEvents cmdexportthermocouple As System.Windows.Forms.Button
    Friend WithEvents Chtmature As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chttemp As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chtsteel As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chtcrack As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chtfc As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents lblentercompstrength As System.Windows.Forms.Label
    Friend WithEvents cmdexportexcel As System.Windows.Forms.Button
    Friend WithEvents Listresults As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdcomparison As System.Windows.Forms.Button
    Friend WithEvents prgcalculating As System.Windows.Forms.ProgressBar
    Friend WithEvents lblcalculating As System.Windows.Forms.Label
End Class
