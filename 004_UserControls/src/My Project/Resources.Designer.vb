Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up the member pictures of Resources.resx.
    '''</summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("UserControls.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Circular_Column() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Circular_Column"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Partially_Submerged_Rectangular_Footing() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Partially_Submerged_Rectangular_Footing"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Rectangular_Bent_Cap() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Rectangular_Bent_Cap"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Rectangular_Column() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Rectangular_Column"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Rectangular_Footing() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Rectangular_Footing"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property T_Shaped_Cap() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("T_Shaped_Cap"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
