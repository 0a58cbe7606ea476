' Holds the state of a form that keeps parallel arrays for one-, two- and three-dimensional grids,
' along with weather and cloud tables and several timers, and handles its construction and
' disposal. Each grid array is declared with an upper bound of 5, so every index runs from 0
' through 5, giving six cells per axis. Values stored here last across method calls on the form
' instance. The constructor only builds the designer controls and fills no array, so every Double
' array starts at zero.
Imports System.Timers
Imports System.ComponentModel

Partial Public Class formrectfootingfinite
    Inherits System.Windows.Forms.Form

    Public deltax1d(5) As Double
    Public deltay1d(5) As Double
    Public dx1d(5) As Double
    Public dy1d(5) As Double
    Public deltat1d(5) As Double
    Public xlocation1d(5) As Double
    Public ylocation1d(5) As Double

    Public k1d(5) As Double
    Public Cp1d(5) As Double
    Public a01d(5) As Double
    Public a11d(5) As Double
    Public ap1d(5) As Double
    Public ap11d(5) As Double
    Public te1d(5) As Double
    Public sumte1d(5) As Double
    Public oldte1d(5) As Double
    Public alpha1d(5) As Double
    Public Qtotal1d(5) As Double
    Public Qlast1d(5) As Double
    Public s1d(5) As Double
    Public q1d(5) As Double

    ''' <summary>
    ''' T1d has one more index than oldT1d and newT1d, so each of the six cells keeps six stored
    ''' values rather than one.
    ''' </summary>
    Public T1d(5, 5) As Double
    Public oldT1d(5) As Double
    Public newT1d(5) As Double
    Public row1d(5) As Double

    Public stopprogressbar As Boolean = True


    Private maxsolar As Double = 0

    Public deltax(5, 5) As Double
    Public deltay(5, 5) As Double
    Public dx(5, 5) As Double
    Public dy(5, 5) As Double
    Public deltat(5, 5) As Double
    Public xlocation(5, 5) As Double
    Public ylocation(5, 5) As Double

    ''' <summary>
    ''' Bounds of 721 and 3 give 722 rows of 4 columns each, because index 0 is included.
    ''' </summary>
    Private newweatherdata(721, 3) As Double
    Public newclouddata(61) As Double

    Private newminandmax(61) As Double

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

    Public T(5, 5, 5) As Double
    Public oldT(5, 5) As Double
    Public newT(5, 5) As Double
    Public row(5, 5) As Double

    Public Tinf(5) As Double


    Public maturity(5, 5, 5) As Double
    Public compressstrength(5, 5, 5) As Double

    Private blackplasticemm As Double = 0.96


    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on a thread-pool thread unless SynchronizingObject is
    ''' set, so any handler for these timers that touches form controls must marshal back to the UI
    ''' thread.
    ''' </summary>
    Dim conctimer As New Timers.Timer
    Dim conctimer2D As New Timers.Timer
    Public minloc(2) As Double
    Public maxloc(2) As Double
    Public tempminloc(2) As Integer
    Public tempmaxloc(2) As Integer
    Public maximum As Double = 0

    Public timertime As Integer = 0
    Public timertime2 As Integer = 0

    Public atimer As New System.Timers.Timer
    Public btimer As New System.Timers.Timer
    Public ctimer As New System.Timers.Timer
    Public delaytimer As New Timers.Timer

    Public timerdelay As Integer = 0


    Private deltax3d(5, 5, 5) As Double
    Private deltay3d(5, 5, 5) As Double
    Private deltaz3d(5, 5, 5) As Double
    Private dx3d(5, 5, 5) As Double
    Private dy3d(5, 5, 5) As Double
    Private dz3d(5, 5, 5) As Double
    Private k3d(5, 5, 5) As Double
    Private Cp3d(5, 5, 5) As Double
    Private row3d(5, 5, 5) As Double
    Private a03d(5, 5, 5) As Double
    Private a13d(5, 5, 5) As Double
    Private a23d(5, 5, 5) As Double
    Private ap3d(5, 5, 5) As Double
    Private ap13d(5, 5, 5) As Double
    Private te3d(5, 5, 5) As Double
    Private sumte3d(5, 5, 5) As Double
    Private oldte3d(5, 5, 5) As Double
    Private alpha3d(5, 5, 5) As Double
    Private Qtotal3d(5, 5, 5) As Double
    Private Qlast3d(5, 5, 5) As Double
    Private s3d(5, 5, 5) As Double
    Private q3d(5, 5, 5) As Double

    ''' <summary>
    ''' T3d adds a fourth index over oldT3d and newT3d, giving 6 × 6 × 6 × 6 = 1296 Doubles.
    ''' </summary>
    Private T3d(5, 5, 5, 5) As Double
    Private oldT3d(5, 5, 5) As Double
    Private newT3d(5, 5, 5) As Double

    Private xlocation3d(5, 5, 5) As Double
    Private ylocation3d(5, 5, 5) As Double
    Private zlocation3d(5, 5, 5) As Double


    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose call, where disposing is True, and
        ' not during finalization. The base call runs in both cases.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
