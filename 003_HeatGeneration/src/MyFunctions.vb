''' <summary>
''' Builds the coefficient set for a seven-entry stencil and maps each stencil position to a node
''' index. Get_EqnCoefMatrix turns lambda, mu and the spacings hx and hy into seven helper values, A
''' through H, and packs them into seven MyNode objects. Each node carries 36 coefficients, split
''' over its u and v MyDisplacement. Get_ColNumberInt9 takes the same positions 0 to 6 and returns a
''' shifted index; both functions are Shared and keep no state.
''' </summary>
Public Class MyFunctions
    ''' <summary>
    ''' A zero hx or hy makes the divisors zero, so the helper values become infinities or NaN
    ''' instead of raising an error.
    ''' </summary>
    Public Shared Function Get_EqnCoefMatrix(ByVal lambda As Double, _
                                             ByVal mu As Double, _
                                             ByVal hx As Double, _
                                             ByVal hy As Double) As MyNode()

        ' Worked example: lambda = mu = hx = hy = 1 gives A = B = 3, C = D = E = G = 1 and H = (1
        ' + 1) / 2 = 1.
        Dim A As Double = (2 * mu + lambda) / (hx * hx)
        Dim B As Double = (2 * mu + lambda) / (hy * hy)
        Dim C As Double = (mu) / (hx * hx)
        Dim D As Double = (mu) / (hy * hy)
        Dim E As Double = (lambda) / (hx * hy)
        Dim G As Double = (mu) / (hx * hy)
        Dim H As Double = (mu + lambda) / (2 * hx * hy)
        ' An upper bound of 6 creates seven slots, indices 0 to 6, which is the same range that
        ' Get_ColNumberInt9 handles.
        Dim ArrNodeArray(6) As MyNode
        ArrNodeArray(0) = New MyNode(A, H, 0, 0, 2 * A, 2 * H, A, E, -A, E - 2 * H, 2 * A, 2 * E, 0, 0, 2 * A, -2 * G, 0, 0, H, C, 0, 0, 2 * H, 2 * C, G, C, G - 2 * H, -C, 2 * G, 2 * C, 0, 0, 2 * E, -2 * C, 0, 0)
        ArrNodeArray(1) = New MyNode(A, H, -2 * A, -2 * H, 0, 0, A, -E + 2 * H, -A, -E, 0, 0, -2 * A, 2 * G, 0, 0, -2 * A, -2 * E, H, C, -2 * H, -2 * C, 0, 0, -G + 2 * H, C, -G, -C, 0, 0, -2 * E, 2 * C, 0, 0, -2 * G, -2 * C)
        ArrNodeArray(2) = New MyNode(-2 * A - 2 * D, -2 * H, 2 * A + 2 * D, 2 * H, -2 * A - 2 * D, -2 * H, -2 * A - 2 * D, -2 * H, 2 * A + 2 * D, 2 * H, -2 * A - 2 * D, -2 * E - 2 * G, 2 * A + 2 * D, 0, -2 * A - 2 * D, 0, 2 * A + 2 * D, 2 * E + 2 * G, -2 * H, -2 * C - 2 * B, 2 * H, 2 * C + 2 * B, -2 * H, -2 * C - 2 * B, -2 * H, -2 * C - 2 * B, 2 * H, 2 * C + 2 * B, -2 * G - 2 * E, -2 * C - 2 * B, 0, -2 * B - 2 * C, 0, 2 * C + 2 * B, 2 * G + 2 * E, 2 * B + 2 * C)
        ArrNodeArray(3) = New MyNode(D, H, -D, -G, D, 2 * H - G, 0, 0, -2 * D, -2 * H, 0, 0, 0, 0, 2 * D, -2 * E, -2 * D, -2 * G, H, B, -E, -B, 2 * H - E, B, 0, 0, -2 * H, -2 * B, 0, 0, 0, 0, 2 * G, -2 * B, -2 * E, -2 * B)
        ArrNodeArray(4) = New MyNode(D, H, -D, G - 2 * H, D, G, 2 * D, 2 * H, 0, 0, 2 * D, 2 * G, -2 * D, 2 * E, 0, 0, 0, 0, H, B, -2 * H + E, -B, E, B, 2 * H, 2 * B, 0, 0, 2 * E, 2 * B, -2 * G, 2 * B, 0, 0, 0, 0)
        ArrNodeArray(5) = New MyNode(0, -H, 0, 0, 0, -2 * H, 0, 0, 0, 2 * H, 0, 0, 0, 0, 0, 2 * E + 2 * G, 0, 0, -H, 0, 0, 0, -2 * H, 0, 0, 0, 2 * H, 0, 0, 0, 0, 0, -2 * G - 2 * E, 0, 0, 0)
        ArrNodeArray(6) = New MyNode(0, -H, 0, 2 * H, 0, 0, 0, -2 * H, 0, 0, 0, 0, 0, -2 * G - 2 * E, 0, 0, 0, 0, -H, 0, 2 * H, 0, 0, 0, -2 * H, 0, 0, 0, 0, 0, 2 * E + 2 * G, 0, 0, 0, 0, 0)
        Return ArrNodeArray
    End Function

    ''' <summary>
    ''' Each case returns centernodeID plus a fixed offset minus 1. For example, centernodeID = 12,
    ''' NCOLS = 5 and id_on_stencil = 3 give 12 + 5 - 1 = 16, and id 0 gives 12 itself. An id
    ''' outside 0 to 6 matches no case, so the function returns 0.
    ''' </summary>
    Public Shared Function Get_ColNumberInt9(ByVal centernodeID As Integer, ByVal id_on_stencil As Integer, ByVal NCOLS As Integer) As Integer
        Dim NodeId As Integer
        Select Case id_on_stencil
            Case 0
                NodeId = centernodeID + 1 - 1
            Case 1
                NodeId = centernodeID - 1 - 1
            Case 2
                NodeId = centernodeID - 1
            Case 3
                NodeId = centernodeID + NCOLS - 1
            Case 4
                NodeId = centernodeID - NCOLS - 1
            Case 5
                NodeId = centernodeID + NCOLS + 1 - 1
            Case 6
                NodeId = centernodeID - NCOLS - 1 - 1
        End Select

        Return NodeId
    End Function

End Class
