' Declares the shared state of a form: fixed-size numeric arrays, timers and counters that the
' form's other members read and write, plus its constructor and disposal logic.
Imports dbAutoTrack.PDFWriter
Imports GeneralMatrix
Imports System.Threading
Imports UserControls.UserControls
Imports System.Data.OleDb
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class formrectcolumnfinite
    Inherits System.Windows.Forms.Form

    Dim maxsolar As Double = 0
    ''' <summary>
    ''' Visual Basic array bounds are inclusive upper indices, so each (5, 5) array holds 6 by 6
    ''' elements, indexed 0 through 5 on both axes.
    ''' </summary>
    Public deltax(5, 5) As Double
    Public deltay(5, 5) As Double
    Public dx(5, 5) As Double
    Public dy(5, 5) As Double
    Public deltat(5, 5) As Double
    Public xlocation(5, 5) As Double
    Public ylocation(5, 5) As Double
    ''' <summary>
    ''' Upper bounds 721 and 3 give 722 rows of 4 values each.
    ''' </summary>
    Dim newweatherdata(721, 3) As Double
    Dim newminandmax(61) As Double
    Public newclouddata(61) As Double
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
    ''' The three-index arrays add a third dimension of 6, giving 6 × 6 × 6 = 216 elements.
    ''' </summary>
    Public T(5, 5, 5) As Double
    Public oldT(5, 5) As Double
    Public newT(5, 5) As Double
    Public Tinf(5) As Double
    Public maturity(5, 5, 5) As Double
    Public compressstrength(5, 5, 5) As Double
    Dim conctimer As New System.Timers.Timer
    Dim conctimer2D As New System.Timers.Timer
    Dim dataloaded As Boolean = False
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
    Public delaytimer As New System.Timers.Timer
    Public timerdelay As Integer = 0

    ''' <summary>
    ''' InitializeComponent runs first so that the designer-created controls exist before any other
    ''' member uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose. When disposing is False, only the
        ' base class cleanup runs.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs whether or not components was ever created.
        MyBase.Dispose(disposing)
    End Sub

End Class
