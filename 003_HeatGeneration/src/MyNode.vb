''' <summary>
''' Pairs two MyDisplacement objects, u and v, and fills them from one flat list of 36 coefficients.
''' Get_EqnCoefMatrix creates one MyNode per stencil entry. It passes the 18 u-side values first and
''' the 18 v-side values second, with each half in MyDisplacement's own label order.
''' </summary>
Public Class MyNode
    ''' <summary>
    ''' Leaves both u and v as fresh all-zero MyDisplacement objects, created by the field
    ''' initializers.
    ''' </summary>
    Sub New()

    End Sub

    ''' <summary>
    ''' The property assignments below work only because the _u and _v initializers have already
    ''' created both objects before this body runs; without them, each assignment would be made on
    ''' Nothing.
    ''' </summary>
    Sub New(ByVal uuFEu As Double, _
            ByVal uuFEv As Double, _
            ByVal uuRightBu As Double, _
            ByVal uuRightBv As Double, _
            ByVal uuLeftBu As Double, _
            ByVal uuLeftBv As Double, _
            ByVal uuDownBu As Double, _
            ByVal uuDownBv As Double, _
            ByVal uuUpBu As Double, _
            ByVal uuUpBv As Double, _
            ByVal uuBLCu As Double, _
            ByVal uuBLCv As Double, _
            ByVal uuBRCu As Double, _
            ByVal uuBRCv As Double, _
            ByVal uuULCu As Double, _
            ByVal uuULCv As Double, _
            ByVal uuURCu As Double, _
            ByVal uuURCv As Double, _
            ByVal vvFEu As Double, _
            ByVal vvFEv As Double, _
            ByVal vvRightBu As Double, _
            ByVal vvRightBv As Double, _
            ByVal vvLeftBu As Double, _
            ByVal vvLeftBv As Double, _
            ByVal vvDownBu As Double, _
            ByVal vvDownBv As Double, _
            ByVal vvUpBu As Double, _
            ByVal vvUpBv As Double, _
            ByVal vvBLCu As Double, _
            ByVal vvBLCv As Double, _
            ByVal vvBRCu As Double, _
            ByVal vvBRCv As Double, _
            ByVal vvULCu As Double, _
            ByVal vvULCv As Double, _
            ByVal vvURCu As Double, _
            ByVal vvURCv As Double)

        ' First half: arguments 1 to 18 go to _u, one Coef_ property each.
        _u.Coef_FEu = uuFEu
        _u.Coef_FEv = uuFEv
        _u.Coef_RightBu = uuRightBu
        _u.Coef_RightBv = uuRightBv
        _u.Coef_LeftBu = uuLeftBu
        _u.Coef_LeftBv = uuLeftBv
        _u.Coef_DownBu = uuDownBu
        _u.Coef_DownBv = uuDownBv
        _u.Coef_UpBu = uuUpBu
        _u.Coef_UpBv = uuUpBv
        _u.Coef_BLCu = uuBLCu
        _u.Coef_BLCv = uuBLCv
        _u.Coef_BRCu = uuBRCu
        _u.Coef_BRCv = uuBRCv
        _u.Coef_ULCu = uuULCu
        _u.Coef_ULCv = uuULCv
        _u.Coef_URCu = uuURCu
        _u.Coef_URCv = uuURCv

        ' Second half: arguments 19 to 36 go to _v in the same label order. For node 0 with all
        ' inputs 1, vvFEu = H = 1 lands in v.Coef_FEu.
        _v.Coef_FEu = vvFEu
        _v.Coef_FEv = vvFEv
        _v.Coef_RightBu = vvRightBu
        _v.Coef_RightBv = vvRightBv
        _v.Coef_LeftBu = vvLeftBu
        _v.Coef_LeftBv = vvLeftBv
        _v.Coef_DownBu = vvDownBu
        _v.Coef_DownBv = vvDownBv
        _v.Coef_UpBu = vvUpBu
        _v.Coef_UpBv = vvUpBv
        _v.Coef_BLCu = vvBLCu
        _v.Coef_BLCv = vvBLCv
        _v.Coef_BRCu = vvBRCu
        _v.Coef_BRCv = vvBRCv
        _v.Coef_ULCu = vvULCu
        _v.Coef_ULCv = vvULCv
        _v.Coef_URCu = vvURCu
        _v.Coef_URCv = vvURCv

    End Sub


    ''' <summary>
    ''' MyDisplacement is a class, so the getter hands out the stored object itself, and changing a
    ''' coefficient through node.u changes this node. The setter replaces the whole object and can
    ''' make two nodes share one.
    ''' </summary>
    Private _u As New MyDisplacement
    Public Property u() As MyDisplacement
        Get
            Return _u
        End Get
        Set(ByVal Value As MyDisplacement)
            _u = Value
        End Set
    End Property


    ''' <summary>
    ''' The same sharing rules as for u apply to the v-side coefficients.
    ''' </summary>
    Private _v As New MyDisplacement
    Public Property v() As MyDisplacement
        Get
            Return _v
        End Get
        Set(ByVal Value As MyDisplacement)
            _v = Value
        End Set
    End Property


End Class
