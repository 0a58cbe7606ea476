''' <summary>
''' Holds eighteen Double coefficients as nine u/v pairs, one pair for each of the labels FE,
''' RightB, LeftB, DownB, UpB, BLC, BRC, ULC and URC. It does no arithmetic of its own: values go in
''' through the 18-argument constructor or the Coef_ properties and come back out unchanged. MyNode
''' owns two instances, one for its u side and one for its v side, and fills both from the 36
''' coefficients that MyFunctions.Get_EqnCoefMatrix computes for each stencil entry. Every field
''' starts at 0, so any coefficient that is never written reads as zero.
''' </summary>
Public Class MyDisplacement 'store the coefficient for the displacement. 

    ''' <summary>
    ''' Leaves every coefficient at its initializer value of 0; MyNode creates its two objects this
    ''' way and then overwrites each value through the properties.
    ''' </summary>
    Sub New()

    End Sub

    ''' <summary>
    ''' Arguments come in the same u-then-v order per label as the property list below. Since all 18
    ''' are Doubles, swapping two of them still compiles and stores the values in the wrong slots
    ''' without any error.
    ''' </summary>
    Sub New(ByVal FEu As Double, _
            ByVal FEv As Double, _
            ByVal RightBu As Double, _
            ByVal RightBv As Double, _
            ByVal LeftBu As Double, _
            ByVal LeftBv As Double, _
            ByVal DownBu As Double, _
            ByVal DownBv As Double, _
            ByVal UpBu As Double, _
            ByVal UpBv As Double, _
            ByVal BLCu As Double, _
            ByVal BLCv As Double, _
            ByVal BRCu As Double, _
            ByVal BRCv As Double, _
            ByVal ULCu As Double, _
            ByVal ULCv As Double, _
            ByVal URCu As Double, _
            ByVal URCv As Double)
        ' Each value is stored exactly as given, with no range check, so negatives, NaN and
        ' infinities pass through unchanged.
        _FEu = FEu
        _FEv = FEv
        _RightBu = RightBu
        _RightBv = RightBv
        _LeftBu = LeftBu
        _LeftBv = LeftBv
        _DownBu = DownBu
        _DownBv = DownBv
        _UpBu = UpBu
        _UpBv = UpBv
        _BLCu = BLCu
        _BLCv = BLCv
        _BRCu = BRCu
        _BRCv = BRCv
        _ULCu = ULCu
        _ULCv = ULCv
        _URCu = URCu
        _URCv = URCv
    End Sub


    ''' <summary>
    ''' Field initializers run before either constructor body, which is what makes the empty
    ''' constructor produce an all-zero object.
    ''' </summary>
    Private _FEu As Double = 0
    ''' <summary>
    ''' The getter and setter are plain pass-throughs, so a read right after a write returns exactly
    ''' the Double that was written.
    ''' </summary>
    Public Property Coef_FEu() As Double
        Get
            Return _FEu
        End Get
        Set(ByVal Value As Double)
            _FEu = Value
        End Set
    End Property

    Private _FEv As Double = 0
    Public Property Coef_FEv() As Double
        Get
            Return _FEv
        End Get
        Set(ByVal Value As Double)
            _FEv = Value
        End Set
    End Property


    ''' <summary>
    ''' With lambda = mu = hx = hy = 1, the u object of node 0 from Get_EqnCoefMatrix receives 0
    ''' here and 0 in Coef_RightBv, while its Coef_LeftBu gets 2 * A = 6.
    ''' </summary>
    Private _RightBu As Double = 0
    Public Property Coef_RightBu() As Double
        Get
            Return _RightBu
        End Get
        Set(ByVal Value As Double)
            _RightBu = Value
        End Set
    End Property

    Private _RightBv As Double = 0
    Public Property Coef_RightBv() As Double
        Get
            Return _RightBv
        End Get
        Set(ByVal Value As Double)
            _RightBv = Value
        End Set
    End Property


    Private _LeftBu As Double = 0
    Public Property Coef_LeftBu() As Double
        Get
            Return _LeftBu
        End Get
        Set(ByVal Value As Double)
            _LeftBu = Value
        End Set
    End Property

    Private _LeftBv As Double = 0
    Public Property Coef_LeftBv() As Double
        Get
            Return _LeftBv
        End Get
        Set(ByVal Value As Double)
            _LeftBv = Value
        End Set
    End Property

    Private _DownBu As Double = 0
    Public Property Coef_DownBu() As Double
        Get
            Return _DownBu
        End Get
        Set(ByVal Value As Double)
            _DownBu = Value
        End Set
    End Property

    Private _DownBv As Double = 0
    Public Property Coef_DownBv() As Double
        Get
            Return _DownBv
        End Get
        Set(ByVal Value As Double)
            _DownBv = Value
        End Set
    End Property


    Private _UpBu As Double = 0
    Public Property Coef_UpBu() As Double
        Get
            Return _UpBu
        End Get
        Set(ByVal Value As Double)
            _UpBu = Value
        End Set
    End Property

    Private _UpBv As Double = 0
    Public Property Coef_UpBv() As Double
        Get
            Return _UpBv
        End Get
        Set(ByVal Value As Double)
            _UpBv = Value
        End Set
    End Property

    ''' <summary>
    ''' For node 0 with the same inputs, the u object gets Coef_BLCu = 2 * A = 6 and Coef_BLCv = 2 *
    ''' E = 2.
    ''' </summary>
    Private _BLCu As Double = 0
    Public Property Coef_BLCu() As Double
        Get
            Return _BLCu
        End Get
        Set(ByVal Value As Double)
            _BLCu = Value
        End Set
    End Property

    Private _BLCv As Double = 0
    Public Property Coef_BLCv() As Double
        Get
            Return _BLCv
        End Get
        Set(ByVal Value As Double)
            _BLCv = Value
        End Set
    End Property

    Private _BRCu As Double = 0
    Public Property Coef_BRCu() As Double
        Get
            Return _BRCu
        End Get
        Set(ByVal Value As Double)
            _BRCu = Value
        End Set
    End Property

    Private _BRCv As Double = 0
    Public Property Coef_BRCv() As Double
        Get
            Return _BRCv
        End Get
        Set(ByVal Value As Double)
            _BRCv = Value
        End Set
    End Property

    Private _ULCu As Double = 0
    Public Property Coef_ULCu() As Double
        Get
            Return _ULCu
        End Get
        Set(ByVal Value As Double)
            _ULCu = Value
        End Set
    End Property

    Private _ULCv As Double = 0
    Public Property Coef_ULCv() As Double
        Get
            Return _ULCv
        End Get
        Set(ByVal Value As Double)
            _ULCv = Value
        End Set
    End Property

    ''' <summary>
    ''' Node 5 keeps 0 in both URC coefficients of its u and v objects, because Get_EqnCoefMatrix
    ''' passes 0 for all four of them.
    ''' </summary>
    Private _URCu As Double = 0
    Public Property Coef_URCu() As Double
        Get
            Return _URCu
        End Get
        Set(ByVal Value As Double)
            _URCu = Value
        End Set
    End Property

    Private _URCv As Double = 0
    Public Property Coef_URCv() As Double
        Get
            Return _URCv
        End Get
        Set(ByVal Value As Double)
            _URCv = Value
        End Set
    End Property


End Class
