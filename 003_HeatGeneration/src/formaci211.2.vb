' Holds the form's working state: Double and Single fields that all start at zero, the gradation
' and sieve arrays, and row/column trackers for the last-edited coarse and fine sieve cells; the
' constructor builds the designer controls and Dispose releases them.
Imports GeneralCalculations
Imports GeneralCalculations.MathFunctions
Imports MatrixInversion
Imports dbAutoTrack.PDFWriter

Partial Public Class formaci211
    Inherits System.Windows.Forms.Form

    Dim minfc As Double = 0
    Dim targetstrength As Double = 0
    Dim minwb As Double = 0
    Dim minwbtemp As Double = 0
    Dim basicwater As Double = 0
    Dim wateradjustment As Single = 0
    Dim adjustedwater As Double = 0
    Dim cement As Double = 0
    Dim coarsevol As Double = 0
    Dim coarseweight As Double = 0
    Dim cementweight As Double = 0
    Dim cfashweight As Double = 0
    Dim ffashweight As Double = 0
    Dim slagweight As Double = 0
    Dim silicaweight As Double = 0
    Dim uffaweight As Double = 0
    Dim finevol As Double = 0
    Dim fineweight As Double = 0
    Dim maxsizearrayvalue As Integer = 0
    ''' <summary>
    ''' VB array bounds are upper indices, so this holds six entries, 0 through 5.
    ''' </summary>
    Dim optimizedgradation(5) As Integer
    ''' <summary>
    ''' Public and sized 8 by 17 (indices 0–7 and 0–16), so code holding the form can read and write
    ''' it directly.
    ''' </summary>
    Public aggregatesieve(7, 16) As Double
    Dim optimizegradation As Boolean = False
    ''' <summary>
    ''' -1 marks that no cell has been recorded yet; all four trackers start with this sentinel.
    ''' </summary>
    Dim lastEditedRowsievecoarse As Integer = -1
    Dim lastEditedColsievecoarse As Integer = -1
    Dim lastEditedRowsievefine As Integer = -1
    Dim lastEditedColsievefine As Integer = -1

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component list is released only when disposing is True, not on a finalizer pass.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form is disposed in both cases.
        MyBase.Dispose(disposing)
    End Sub

End Class
