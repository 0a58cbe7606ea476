' Declares the instance state for one partial part of a Windows Forms class. It holds three
' BackgroundWorker fields, a large set of Double inputs and intermediate values, result arrays
' that start unsized, and the tab, chart and list controls that show results. All fields are
' instance-level, so every partial part of the class shares them. Any DoWork handler on these
' workers runs on a thread-pool thread, so the fields it touches are also shared with the UI
' thread. WithEvents on the workers and controls lets methods in any part attach handlers with
' Handles clauses.
Imports UserControls

Imports System.Timers


Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging


Imports BYOBServiceInputSets

Partial Public Class formrectfootingfinite
    Inherits System.Windows.Forms.Form

    '1D Differences
    Public WithEvents backgroundCalculator1D As System.ComponentModel.BackgroundWorker
#Region "Delcarations"
    '2D Differences
    Public WithEvents backgroundCalculator2D As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' All four names take the Double of the single As clause at the end of the list.
    ''' </summary>
    Public x, y, sealx, sealy As Double
    ''' <summary>
    ''' Each name takes the type of the next As clause after it, so waterdepth through deltatform
    ''' are Double, time is Integer, totaltime and numtimes are Double, and starttime is Integer.
    ''' Moving a name across an As clause silently changes its type. A Double assigned to time or
    ''' starttime is rounded to the nearest even whole number, so 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Public waterdepth, nodesizex, nodesizey, nodesizexsealslab, nodesizeysealslab, concbottom, concside, bottomcorner, topcorner, sealslabbottom, M, N, deltatconc, deltatform As Double, time As Integer, totaltime, numtimes As Double, starttime As Integer
    Public timeform, blanketcuretime, timetoblanketontop, footingonsealslabtime, timefootingplacementonsealslab, timecureblanketonsealslab, timechartblanketontop, afterform, numtimesform, timetoremoval, timechart, originaldeltat, aftertimestep, timedelay, timechart2 As Double
    Public timeblanket, blankettimestep, numtimesblanket As Double
    Public soildepth As Double
    Private temp As Long
    Private beforeblanket, beforeremoval, afterremoval, afterblanket As Double
    Private changelabel As Boolean
    Private calculationlabel As String
    Public kform, kconc, kconcsealslab, cpform, rowform, rowconc, rowconcsealslab, formthick As Double
    Public blanketk, blanketthick, blanketrow, blanketcp As Double
    Public ksoil, cpsoil, rowsoil As Double
    Public topblanketk, topblanketcp, topblanketthick, topblanketrow As Double
    Private coarse, fine, coarsesealslab, finesealslab As Double
    Public Hu, E As Double
    ''' <summary>
    ''' Tr is a Single, so 22.78 is stored as the nearest Single value. When it is used in Double
    ''' arithmetic it widens to a Double slightly different from 22.78, unlike the Double constant R
    ''' below.
    ''' </summary>
    Private Const Tr As Single = 22.78
    Private Const R As Double = 8.314
    Public Beta, Tau, alphau As Double
    Public Husealslab, Esealslab, Betasealslab, Tausealslab, alphausealslab As Double
    Public Wc, Ww, Wa As Double
    Private Const Cc As Double = 1140.0#
    Public Ca As Double
    Private Const Cw As Double = 4187.0#
    Public cement, flyc, flyf, slag, silica, ultrafine As Double
    Public Wcsealslab, Wwsealslab, Wasealslab As Double
    ''' <summary>
    ''' The sealslab constants repeat the values of Cc and Cw as separate constants, so changing one
    ''' pair does not change the other.
    ''' </summary>
    Private Const Ccsealslab As Double = 1140.0#
    Public Casealslab As Double
    Private Const Cwsealslab As Double = 4187.0#
    Public cementsealslab, flycsealslab, flyfsealslab, slagsealslab, silicasealslab, ultrafinesealslab As Double
    Public Ts As Double
    Public Tsapp As Double

    Public solar, wind As Double
    Private cloudcoverfraction As Double
    Public humidity As Double
    Public steelviewfactor As Double
    Private currentday As Integer
    Private sunrise, sunset As Double
    Public watervaporpressure As Double
    Public airemmisivity As Double
    Public groundemmisivity As Double

    Private sideroughness, toproughness As Double

    Private cloudtemptime As Double
    Private cloudday As Integer
    Private AST As Double
    Private solarphi As Double
    Private solarbeta As Double
    Private solargammawidth As Double
    Private solarpsiwidth As Double
    Private declination, temphorizontaltoverticalwidth As Double
    Public latitude, longitude, LSM As Double

    Private Const steelcrossbracingwidth As Double = 4.0
    Private Const steelcrossbracingheight As Double = 3.25

    Private solarshadedornot As Double
    Public startdate As Integer
    ''' <summary>
    ''' The four Etrange fields are Integer while Et is Double, so copying Et into them rounds it to
    ''' the nearest even whole number.
    ''' </summary>
    Public Etrange1, Etrange2, Etrange3, Etrange4 As Integer
    Public Et As Double

    Public Gradient() As Double
    Public Ccef As Double

    Public freshtemp, watertemp, soiltemp As Double

    Public formbeenremoved, sealslabformbeenremoved, sealslabcureblanketon, cureblanketontop, specialcure, footingonsealslab, hasblanket, blanketon As Boolean
    Private issurfacerough, plasitconsidesafterremoval, steelformsused As Boolean
    Public alphaform, alphaconc, emmform, emmconc, afterconcemm, afterconcabs As Double

    ''' <summary>
    ''' These emissivity and absorptivity constants are declared As Single. Each one widens to a
    ''' Double that differs slightly from its written decimal: for example, 0.92 becomes about
    ''' 0.920000016 when mixed with Double values.
    ''' </summary>
    Private Const cureemm As Single = 0.92
    Private Const cureabs As Single = 0.5

    Private Const wetblanketemm As Single = 0.95
    Private Const wetblanketabs As Single = 0.65

    Private Const wettopblanketemm As Single = 0.96
    Private Const wettopblanketabs As Single = 0.65

    Private Const clearplasticemm As Single = 0.92
    Private Const clearplasticabs As Single = 0.6

    Private Const blackplasticabs As Single = 0.65

    Private Const topgroundemmisivity As Single = 0.0

    Public alphatop, alphaside As Double

    Public topblanketemm, topblanketabs As Double

    ''' <summary>
    ''' The result arrays are declared with rank only: Conc2D has three dimensions and Conc1D has
    ''' two. Each stays Nothing until it is sized with ReDim or assigned, and indexing it before
    ''' then throws a NullReferenceException. ReDim without Preserve throws away any values already
    ''' stored.
    ''' </summary>
    Private Conc2D(,,) As Double
    Private Conc1D(,) As Double
    Private depth() As Double
    Private depthx(,), depthy(,) As Double
    Private conclength As Integer
    Private conctimesteps As Integer
    Private animationsteps As Integer
    Private numtimesteps As Integer
    Private nodespacing As Integer
    ''' <summary>
    ''' The steel arrays are one-dimensional and, like the arrays above, hold nothing until they are
    ''' sized.
    ''' </summary>
    Private steelCl() As Double
    Private steelCl1d() As Double
    Private maxcl As Double
    Private timetocorrosioninitiation As Double
    Private Clthreshhold As Double
    Private timetocorrosiondamage As Double
    ''' <summary>
    ''' poisson and stresstostrength are three-dimensional. ElasticStress and CreepStress are
    ''' four-dimensional, so each index needs four subscripts, and their bounds must agree with
    ''' whatever loops fill them.
    ''' </summary>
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

#End Region
#Region "2D Calculations"
    Public maxdiff As Double
    ''' <summary>
    ''' maxtempdiff is an unsized one-dimensional array and is Nothing until it is sized.
    ''' </summary>
    Public maxtempdiff() As Double

    Public maxtemplocx As Double
    Public maxtemplocy As Double
    Public maximumtime As Double
    Public minimum As Double

    Public maxmaturity As Double
    Public maxcompstrength As Double

    Private unit1 As Double
    Private unit2 As Double
    Private a As Double
    Private b As Double

    Private showstress As Boolean

    ''' <summary>
    ''' The Double() form declares the same one-dimensional array type as the name() As Double form
    ''' used above, and these arrays also start as Nothing.
    ''' </summary>
    Private coreTemps As Double()
    Private edgeTemps As Double()

    Private selectedTempDiff As Double()

    ''' <summary>
    ''' Point is a structure, so corepoint and edgepoint start at (0, 0) rather than Nothing.
    ''' Assigning one to another copies its X and Y values instead of sharing them.
    ''' </summary>
    Private corepoint As Point
    Private edgepoint As Point

    Public lbalkali As Double
#End Region
#Region "2D and 1D"
    Private c As Integer

    Private passedasr As Boolean
    Private specused As String

#End Region
#Region "3D Calculations"
    ''' <summary>
    ''' Unlike the 1D and 2D workers, this worker is Private, so only code inside the class, in any
    ''' of its partial parts, can reach it.
    ''' </summary>
    Private WithEvents backgroundCalculator3D As System.ComponentModel.BackgroundWorker
    Private formsolarcalwidth As Double
    Private formsolarcallength As Double
    Private temphorizontaltoverticallength As Double
    Private solargammalength As Double
    Private solarpsilength As Double
    Private nodesizez As Double
    Private z As Double
    Private O As Double
    Private deltat3d As Integer
    Private maxtemplocz, maxlocz As Double

#End Region

#Region " Windows Form Designer generated code "


    ''' <summary>
    ''' The controls are Friend WithEvents, so they are visible to the whole assembly. Assigning a
    ''' new control to one of these fields moves its Handles-bound handlers from the old control to
    ''' the new one.
    ''' </summary>
    Friend WithEvents tabcrackingpotential As System.Windows.Forms.TabPage
    Friend WithEvents pancrackingrisk As System.Windows.Forms.Panel
    Friend WithEvents lblcrackingriskexplanation As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tabsteelCl As System.Windows.Forms.TabPage
    Friend WithEvents tabthermocouple As System.Windows.Forms.TabPage
    Friend WithEvents chtthermocouple As System.Windows.Forms.DataVisualization.Charting.Chart
    ''' <summary>
    ''' PointSelectionControl is used unqualified and resolves through the UserControls import at
    ''' the top of the file.
    ''' </summary>
    Friend WithEvents PointSelectionControl1 As PointSelectionControl
    Friend WithEvents cmdexportthermocouple As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Chttemp As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents chtmature As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents chtfc As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents chtsteel As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents chtcrack As System.Windows.Forms.DataVisualization.Charting.Chart

    ''' <summary>
    ''' minlocz is a plain Double field placed among the control declarations, so it starts at 0
    ''' rather than Nothing.
    ''' </summary>
    Private minlocz As Double
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdback As System.Windows.Forms.Button
    Friend WithEvents cmdexportexcel As System.Windows.Forms.Button
    Friend WithEvents cmdcomparison As System.Windows.Forms.Button
    Friend WithEvents tabmixchecks As System.Windows.Forms.TabPage
    Friend WithEvents Listresults As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents tabmaturity As System.Windows.Forms.TabPage
    Friend WithEvents tabmaxmin As System.Windows.Forms.TabPage
    Friend WithEvents tabcompstrength As System.Windows.Forms.TabPage
    Friend WithEvents lblentercompstrength As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents prgcalculating As System.Windows.Forms.ProgressBar
    Friend WithEvents lblcalculating As System.Windows.Forms.Label

    Friend WithEvents nudxsection As System.Windows.Forms.NumericUpDown

    Friend WithEvents cmdxsection As System.Windows.Forms.Button
    Friend WithEvents lblxsectionnumber As System.Windows.Forms.Label
    Friend WithEvents txtxsectiondistance As System.Windows.Forms.TextBox
    Friend WithEvents lblxsectionunits As System.Windows.Forms.Label
    Friend WithEvents lbldistancexsection As System.Windows.Forms.Label
    Friend WithEvents fraxsection2 As System.Windows.Forms.GroupBox
#End Region

End Class
