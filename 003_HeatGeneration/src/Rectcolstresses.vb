Imports DotNetMatrix
Public Class Rectcolstresses
    ''' <summary>
    ''' Holds this step's temperature change per node, in the order the loaders fill it.
    ''' </summary>
    Private TempData As GeneralMatrix 'Allocates memory for temperature change matrix T(x,y,z)
    Private Elasmod As GeneralMatrix
    Private PoissonR As GeneralMatrix
    ''' <summary>
    ''' The full system in both unknowns, MATRIXDIM square, rebuilt on every solved step.
    ''' </summary>
    Private GCM As GeneralMatrix ' global conductivity matrix
    Private GL As GeneralMatrix ' global load matrix
    Private modGCM As GeneralMatrix ' modified global conductivity matrix (Reduced GCM)
    Private modGL As GeneralMatrix
    ''' <summary>
    ''' The full displacement vector: U of node k sits at k-1 and V at k-1+totalnoNodes.
    ''' </summary>
    Private modDisp As GeneralMatrix
    Private LUDGCM As LUDecomposition
    ''' <summary>
    ''' The solution of the reduced system, with ReducedMATDIM rows.
    ''' </summary>
    Private tempDisp As GeneralMatrix
    ' 3 x m*n matrix containing some sort of stress averaged over greens theorem...
    ' (1)x(i) or (2)y(i) or (3)z(i)
    Private Stress As GeneralMatrix
    Private tfield As GeneralMatrix
    ''' <summary>
    ''' Zero-based entries of the full unknown vector that are held at zero. The FIXED_Vs entries
    ''' already include the totalnoNodes offset.
    ''' </summary>
    Private FIXED_Us() As Integer
    Private FIXED_Vs() As Integer
    Private RefTemp As Double
    Private ThermalEx As Double
    Private Density As Double
    Private SpecificH As Double
    Private Conductivity As Double
    Private Lx As Double
    Private Ly As Double
    Private hx As Double
    Private hy As Double
    Private deltim As Double = 1
    Private TOTALTIME As Integer
    Private n As Integer
    Private m As Integer
    Private NoIntNodes As Integer
    Private totalnoNodes As Integer
    Private NUMCOLS As Integer
    Private MATRIXDIM As Integer
    Private ReducedMATDIM As Integer
    ''' <summary>
    ''' Per-node constants, set by the Poisson loaders. Each array is one slot longer than the node
    ''' count.
    ''' </summary>
    Private Beta() As Double
    Private Lambda() As Double
    Private Mu() As Double
    Dim fileloc As System.IO.FileInfo
    Private fsILoad As System.IO.FileStream
    Private rILoad As System.IO.StreamReader

    ''' <summary>
    ''' Sets up the grid. n and m are Integer, so Ly/hy and Lx/hx are rounded to the nearest whole
    ''' number (halves to even), not truncated. Truncation would turn 0.3/0.1 = 2.9999999999999996
    ''' into 2. Nodes are numbered 1..totalnoNodes row by row, NUMCOLS to a row, and the unknown
    ''' vector holds all U values first and then all V values. Example: Lx = 0.8, hx = 0.1, Ly =
    ''' 0.3, hy = 0.1 gives m = 8, n = 3, NUMCOLS = 9, totalnoNodes = 36 and MATRIXDIM = 72.
    ''' </summary>
    Public Sub AssignVariables(ByVal Lengthx As Double, ByVal Lengthy As Double, ByVal Nodesizex As Double, ByVal nodesizey As Double, ByVal CTE As Double, ByVal Emod(,,) As Double)
        Lx = Lengthx
        Ly = Lengthy
        hx = Nodesizex
        hy = nodesizey
        n = Ly / hy
        m = Lx / hx
        NoIntNodes = (n - 1) * (m - 1)
        totalnoNodes = (m + 1) * (n + 1)
        NUMCOLS = m + 1
        MATRIXDIM = 2 * totalnoNodes
        ' With RefTemp at 0, every load and thermal stress below works directly on the per-step
        ' temperature change held in TempData.
        RefTemp = 0 '+40
        ThermalEx = CTE '12.0 * 10 ^ -6

    End Sub

    ''' <summary>
    ''' Lists which entries of the full unknown vector are held at zero. Entries are zero-based: a U
    ''' entry is node-1, and a V entry is node-1+totalnoNodes. ReducedMATDIM assumes that every
    ''' listed entry is distinct and lies within 0..MATRIXDIM-1.
    ''' </summary>
    Public Sub SetBoundaryConditions(ByVal tempM As Integer, ByVal tempN As Integer, ByVal fixbottom As Boolean, ByVal fixsides As Boolean, ByVal progressmembertype As Integer)
        'Fixed boundary edges m
        If fixbottom = True Then
            ReDim FIXED_Us(0 To NUMCOLS - 1)
            ReDim FIXED_Vs(0 To NUMCOLS - 1)
            ' Fixes both U and V of every node in row n, the last row. Example: m = 4, n = 3 gives
            ' U entries 15 to 19 and V entries 35 to 39.
            For i As Integer = 0 To m
                FIXED_Us(i) = (n) * NUMCOLS + i
                FIXED_Vs(i) = (n) * NUMCOLS + i + totalnoNodes
            Next
        End If
        ' With the bottom not fixed, one U entry and two V entries in row tempM-2 are pinned, at
        ' columns tempN-2 and 0. That is enough to stop rigid sliding and turning of the plane.
        ' fixsides fixes nothing of its own, here as with fixbottom above.
        ' Example: tempM = tempN = 6 on a 9 by 9 grid pins U entry 40 and V entries 117 and 121.
        If fixbottom = False Then
            ReDim FIXED_Us(0 To 0)
            ReDim FIXED_Vs(0 To 1)
            FIXED_Us(0) = (((tempM - 2) * NUMCOLS) + tempN - 1) - 1
            FIXED_Vs(0) = (((tempM - 2) * NUMCOLS) + 1 + totalnoNodes) - 1
            FIXED_Vs(1) = (((tempM - 2) * NUMCOLS) + tempN - 1 + totalnoNodes) - 1
        End If

        ' Type 4 replaces whatever was set above, even when fixbottom is set, and uses row tempM-3
        ' instead of row tempM-2.
        If progressmembertype = 4 Then
            '   DO SIDE STRESSES
            ReDim FIXED_Us(0 To 0)
            ReDim FIXED_Vs(0 To 1)
            FIXED_Us(0) = (((tempM - 3) * NUMCOLS) + tempN - 1) - 1 'WE DON'T USE THIS FOR CAP.
            FIXED_Vs(0) = (((tempM - 3) * NUMCOLS) + 1 + totalnoNodes) - 1
            FIXED_Vs(1) = (((tempM - 3) * NUMCOLS) + tempN - 1 + totalnoNodes) - 1
        End If
        ' Example: fixbottom with m = 4 and n = 3 leaves 40 - 5 - 5 = 30 unknowns.
        ReducedMATDIM = 2 * totalnoNodes - FIXED_Us.GetLength(0) - FIXED_Vs.GetLength(0)
    End Sub

    Public Function calcthermalstresses(ByVal Lengthx As Double, ByVal Lengthy As Double, ByVal Nodesizex As Double, ByVal nodesizey As Double, ByVal CTE As Double, ByVal Poisson(,,) As Double, ByVal Emod(,,) As Double, ByVal numtimesteps As Integer, ByVal T(,,) As Double, ByVal tempM As Integer, ByVal tempN As Integer, ByVal timetostartstresses As Integer, ByVal stepspercalculated As Integer, ByVal fixbottom As Boolean, ByVal fixsides As Boolean, ByVal progressmembertype As Integer) As Double(,,,)

        Return CalcElasticStresses(Lengthx, Lengthy, Nodesizex, nodesizey, CTE, Poisson, Emod, numtimesteps, T, tempM, tempN, timetostartstresses, stepspercalculated, fixbottom, fixsides, progressmembertype)
    End Function

    ''' <summary>
    ''' Runs the whole history. Each solved step works on the temperature change over that step
    ''' alone and stores that step's stresses; nothing here adds up earlier steps. The result is
    ''' indexed (row, column, step, component), with component 0 = x normal, 1 = y normal and 2 =
    ''' shear. Component 3 and step 0 are never written and stay 0.
    ''' </summary>
    Public Function CalcElasticStresses(ByVal Lengthx As Double, ByVal Lengthy As Double, ByVal Nodesizex As Double, ByVal nodesizey As Double, ByVal CTE As Double, ByVal Poisson(,,) As Double, ByVal Emod(,,) As Double, ByVal numtimesteps As Integer, ByVal T(,,) As Double, ByVal tempM As Integer, ByVal tempN As Integer, ByVal timetostartstresses As Integer, ByVal stepspercalculated As Integer, ByVal fixbottom As Boolean, ByVal fixsides As Boolean, ByVal progressmembertype As Integer) As Double(,,,)

        AssignVariables(Lengthx, Lengthy, Nodesizex, nodesizey, CTE, Emod)
        '   Setting the boundary conditions
        '   Which of the U(i,j) and V(i,j) are held equal to zero?
        SetBoundaryConditions(tempM, tempN, fixbottom, fixsides, progressmembertype)

        ' Dynamic Allocation
        Dim ft As New Windows.Forms.OpenFileDialog

        ' The / here is floating division, and the result is rounded into an Integer. 10 steps at
        ' 4 per calculation gives 2.5, stored as 2, while 11 steps gives 2.75, stored as 3.
        ' stepspercalculated = 0 gives infinity or NaN, whose conversion throws and lands in the
        ' Catch. T must have a third index reaching TOTALTIME*stepspercalculated.
        Try
            TOTALTIME = numtimesteps / stepspercalculated
        Catch ex As Exception
            MessageBox.Show(ex.Message, "File Reading Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try

        GCM = New GeneralMatrix(MATRIXDIM, MATRIXDIM, 0) ' global conductivity matrix
        GL = New GeneralMatrix(MATRIXDIM, 1) ' global load vector
        TempData = New GeneralMatrix(totalnoNodes, 1) ' temperature data
        Elasmod = New GeneralMatrix(totalnoNodes, 1) ' elastic modulus data
        PoissonR = New GeneralMatrix(totalnoNodes, 1) 'poissons ratio data.

        ReDim Beta(0 To totalnoNodes) ' temperature stress parameters
        ReDim Lambda(0 To totalnoNodes) ' temperature stress parameters
        ReDim Mu(0 To totalnoNodes) ' temperature stress parameters

        Stress = New GeneralMatrix(totalnoNodes, 3)
        tfield = New GeneralMatrix(totalnoNodes, 3)

        ' Sized from tempM and tempN, not from m and n. The mappings below must keep their shifted
        ' indexes within 0..tempM and 0..tempN.
        Dim arraytotalstresses(0 To tempM, 0 To tempN, 0 To TOTALTIME, 0 To 3) As Double


        ' FileMode.Create replaces any earlier ResultStress.txt in the program folder. Each line
        ' is "set,<step>," followed by TempData for every node in node order. This is the layout
        ' ReadLoadingData reads back, starting from its third field.
        Dim fs As New System.IO.FileStream(Application.StartupPath & "\ResultStress.txt", IO.FileMode.Create)
        Dim sw As New System.IO.StreamWriter(fs)
        Try
        Dim delimiter As Char = ","

        Dim count As Integer = 0
        Dim temprecord As String
        For time As Integer = 1 To TOTALTIME
            'Check to see if stresses should start being calculated
            count += 1

            ' This is a floating comparison. With timetostartstresses = 50 and stepspercalculated
            ' = 10, steps 1 to 4 are skipped and step 5 is the first one solved. Skipped steps
            ' leave TempData untouched, so until the first solved step the log writes the zeros of
            ' the freshly allocated matrix.
            If time < timetostartstresses / stepspercalculated Then
                For ii = 0 To totalnoNodes - 1
                    Stress.Array(ii)(0) = 0
                    Stress.Array(ii)(1) = 0
                    Stress.Array(ii)(2) = 0
                Next ii
            Else
                Select Case progressmembertype
                    Case 1
                        ' The percentage is rounded into an Integer: step 3 of 8 gives 37.5, which
                        ' is reported as 38.
                        formtoc.frmrectcolfinite.backgroundCalculator.ReportProgress(time / TOTALTIME * 100)
                        '   LOAD IN ALL EQUATIONS HERE>...
                        '   Comes from day_tempm & n & deformationequations(in calculateeigenstress)
                        '   NEED DELTA TEMP before first call to caclstresses
                        ReadLoadingDataCWrectcol(time, T, tempM, tempN, stepspercalculated)
                        reloadElasticModrectcol(time, Emod, tempM, tempN, stepspercalculated)
                        ' Must follow the modulus load, because this call also recomputes Beta,
                        ' Lambda and Mu from both.
                        reloadPossionrectcol(time, Poisson, tempM, tempN, stepspercalculated)
                    Case 2
                        formtoc.frmrectfootfinite.backgroundCalculator2D.ReportProgress(time / TOTALTIME * 100)
                        '   LOAD IN ALL EQUATIONS HERE>...
                        '   Comes from day_tempm & n & deformationequations(in calculateeigenstress)
                        '   NEED DELTA TEMP before first call to caclstresses
                        ReadLoadingDataCWrectfoot(time, T, tempM, tempN, stepspercalculated)
                        reloadElasticModrectfoot(time, Emod, tempM, tempN, stepspercalculated)
                        reloadPoissonrectfoot(time, Poisson, tempM, tempN, stepspercalculated)

                    ' Uses the same footing loaders and stores results as case 2.
                    Case 3
                        formtoc.frmrectfootsoilfinite.backgroundCalculator.ReportProgress(time / TOTALTIME * 100)
                        '   LOAD IN ALL EQUATIONS HERE>...
                        '   Comes from day_tempm & n & deformationequations(in calculateeigenstress)
                        '   NEED DELTA TEMP before first call to caclstresses
                        ReadLoadingDataCWrectfoot(time, T, tempM, tempN, stepspercalculated)
                        reloadElasticModrectfoot(time, Emod, tempM, tempN, stepspercalculated)
                        reloadPoissonrectfoot(time, Poisson, tempM, tempN, stepspercalculated)

                    Case 4
                        formtoc.frmrectcapfinite.backgroundCalculator.ReportProgress(time / TOTALTIME * 100)
                        '   LOAD IN ALL EQUATIONS HERE>...
                        '   Comes from day_tempm & n & deformationequations(in calculateeigenstress)
                        '   NEED DELTA TEMP before first call to caclstresses
                        ReadLoadingDataCWrectcap(time, T, tempM, tempN, stepspercalculated)
                        reloadElasticModrectcap(time, Emod, tempM, tempN, stepspercalculated)
                        reloadpoissonrectcap(time, Poisson, tempM, tempN, stepspercalculated)

                End Select
                ' The order matters here. The matrix needs this step's Lambda and Mu, and the load
                ' vector needs this step's TempData and Beta. Both are reduced with the same fixed
                ' lists, so row i of modGCM meets row i of modGL.
                AssembleGCM()
                '   MODIFY
                ModifyGCM()
                '   ASSEMBLE THE LOAD VECTOR
                AssembleGL()
                '   MODIFY
                ModifyGL()
                '   SOLUTION
                tempDisp = modGCM.Solve(modGL) 'Calculating the Resultantant displacements (at time delta)
                ' Puts 0 back at every fixed entry, so the stencils below can index by node
                ' number.
                ModifyDisplacementM()
                ' Every node's three components are rewritten here, so no zeros from a skipped
                ' step survive. The thermal part, Beta*dT, is then taken off the two normal
                ' components only.
                Calculate_Stresses()
                '   THERMOELASTIC STRESSES (BICUBIC T)
                Calculate_Tfield()
                '   FINISHING TOUCHES
                Stress.SubtractEquals(tfield) ' Stress now represents the stresses in the block
            End If

            ' The label is the index used into T, time*stepspercalculated, not the loop counter.
            temprecord = "set," & (time * stepspercalculated).ToString
            For row = 0 To totalnoNodes - 1
                temprecord = temprecord & "," & TempData.Array(row)(0).ToString
            Next
            temprecord = temprecord & vbNewLine
            Select Case progressmembertype
                Case 1
                    Dim noderow As Integer
                    Dim templ As Integer
                    For d As Integer = 0 To totalnoNodes - 1
                        ' Int floors, so noderow is the zero-based grid row of node d+1 and templ
                        ' is its column.
                        noderow = Int(d / NUMCOLS) '+ 1
                        templ = (d - (noderow * NUMCOLS))
                        ' Keeps rows above tempM-3 and columns below tempN-1. Example: tempM = 6
                        ' keeps rows 4 and up and stores row 4 at index 1. tempN = 6 keeps columns
                        ' 0 to 4 and stores them at indexes 2 to 6.
                        If noderow > tempM - 3 And templ < tempN - 1 Then 'This line changed 11-09-09 (pressure zone start from first free node -3 for side -1,-1,2 and 4
                            arraytotalstresses(noderow - tempM + 3, templ + 2, time, 0) = Stress.Array(d)(0) * 0.0001450377377 'added 27-08-09 - code trying to get the node in mm at x divided by length of foot
                            arraytotalstresses(noderow - tempM + 3, templ + 2, time, 1) = Stress.Array(d)(1) * 0.0001450377377
                            arraytotalstresses(noderow - tempM + 3, templ + 2, time, 2) = Stress.Array(d)(2) * 0.0001450377377
                        End If
                    Next
                Case 2
                    Dim noderow As Integer
                    Dim templ As Integer
                    For d As Integer = 0 To totalnoNodes - 1
                        noderow = Int(d / NUMCOLS) '+ 1
                        templ = (d - (noderow * NUMCOLS))
                        ' Keeps columns above tempN-3 and shifts rows by 2. Example: tempN = 6
                        ' keeps columns 4 and up and stores column 4 at index 1.
                        If templ > tempN - 3 Then 'This line changed 11-09-09 (pressure zone start from first free node -3 for side -1,-1,2 and 4
                            arraytotalstresses(noderow + 2, templ - tempN + 3, time, 0) = Stress.Array(d)(0) * 0.0001450377377 'added 27-08-09 - code trying to get the node in mm at x divided by length of foot
                            arraytotalstresses(noderow + 2, templ - tempN + 3, time, 1) = Stress.Array(d)(1) * 0.0001450377377
                            arraytotalstresses(noderow + 2, templ - tempN + 3, time, 2) = Stress.Array(d)(2) * 0.0001450377377
                        End If
                    Next
                Case 3
                    Dim noderow As Integer
                    Dim templ As Integer
                    For d As Integer = 0 To totalnoNodes - 1
                        noderow = Int(d / NUMCOLS) '+ 1
                        templ = (d - (noderow * NUMCOLS))
                        If templ > tempN - 3 Then 'This line changed 11-09-09 (pressure zone start from first free node -3 for side -1,-1,2 and 4
                            arraytotalstresses(noderow + 2, templ - tempN + 3, time, 0) = Stress.Array(d)(0) * 0.0001450377377 'added 27-08-09 - code trying to get the node in mm at x divided by length of foot
                            arraytotalstresses(noderow + 2, templ - tempN + 3, time, 1) = Stress.Array(d)(1) * 0.0001450377377
                            arraytotalstresses(noderow + 2, templ - tempN + 3, time, 2) = Stress.Array(d)(2) * 0.0001450377377
                        End If
                    Next
                Case 4
                    Dim noderow As Integer
                    Dim templ As Integer
                    For d As Integer = 0 To totalnoNodes - 1
                        noderow = Int(d / NUMCOLS) '+ 1
                        templ = (d - (noderow * NUMCOLS))
                        If templ > tempN - 3 Then 'This line changed 11-09-09 (pressure zone start from first free node -3 for side -1,-1,2 and 4
                            arraytotalstresses(noderow + 2, templ - tempN + 3, time, 0) = Stress.Array(d)(0) * 0.0001450377377 'added 27-08-09 - code trying to get the node in mm at x divided by length of foot
                            arraytotalstresses(noderow + 2, templ - tempN + 3, time, 1) = Stress.Array(d)(1) * 0.0001450377377
                            arraytotalstresses(noderow + 2, templ - tempN + 3, time, 2) = Stress.Array(d)(2) * 0.0001450377377
                        End If
                    Next
            End Select
            ' Written on every step, including skipped ones.
            sw.Write(temprecord)

        Next ' time
        Finally
            sw.Close()
            fs.Close()
        End Try
        Return arraytotalstresses
    End Function 'Heat

    ''' <summary>
    ''' Builds the full square system in both unknowns. Row node-1 holds a node's u equation, and
    ''' row node-1+totalnoNodes holds its v equation. Within a MyNode, .u or .v picks the unknown's
    ''' column, and the trailing u or v of the Coef name picks the equation row. Every node is
    ''' handled by exactly one of the nine passes below: interior, the two outer columns, the two
    ''' outer rows and the four corners. All of them add with +=, so the zeroing first is what keeps
    ''' one step from piling onto the last.
    ''' </summary>
    Public Sub AssembleGCM()
        Dim val() As MyNode ' returns a set of 7 equations
        Dim i As Integer
        Dim m1 As Integer
        Dim m2 As Integer
        Dim m3 As Integer
        Dim m4 As Integer

        Dim g As Integer
        Dim j As Integer

        ' Initializing global conductiviy matrix to zero
        ' Left collumn vector
        For i = 0 To GCM.RowDimension - 1 'minus
            For j = 0 To GCM.ColumnDimension - 1 'minus
                GCM.Array(i)(j) = 0 'minus
            Next j
        Next i


        ' now we do the assembling
        g = m + 3
        Dim MAXNODEnumber As Integer ' c (node i index is less than this)

        ' obtaining the max row location for GCM

        MAXNODEnumber = totalnoNodes - (m + 2)

        ' Interior nodes. o runs from m+3 (row 1, column 1) to totalnoNodes-(m+2) (row n-1, column
        ' m-1). o Mod NUMCOLS = 1 is column 0 and o Mod NUMCOLS = 0 is column m; both are left to
        ' the edge passes. Example: m = 4 gives NUMCOLS = 5 and skips o = 10, 11, 15 and 16.
        For o = g To MAXNODEnumber
            If (o Mod NUMCOLS) = 0 Or (o Mod NUMCOLS) = 1 Then Continue For ' to avoid boundary points
            m1 = o - 1 ' base zero node number index 
            m3 = m1 + totalnoNodes 'minus

            For location As Integer = 0 To 6

                val = MyFunctions.Get_EqnCoefMatrix(Lambda(o - 1), Mu(o - 1), hx, hy) ' order: c,w,e,n,s => c

                m2 = MyFunctions.Get_ColNumberInt9(o, location, NUMCOLS) ' passing node index

                ' An m2 of -1 adds nothing for that location.
                If m2 <> -1 Then
                    m4 = m2 + totalnoNodes 'minus

                    ' Finally substituting all co-effs. for boundary technique into GCM

                    GCM.Array(m1)(m2) += val(location).u.Coef_FEu
                    GCM.Array(m1)(m4) += val(location).v.Coef_FEu

                    GCM.Array(m3)(m2) += val(location).u.Coef_FEv
                    GCM.Array(m3)(m4) += val(location).v.Coef_FEv
                End If

            Next location

        Next o

        ' For RHS (Boundary) Edge along the X-Axis A(1,1) set
        Dim RHSBginnode As Integer
        Dim RHSEndnode As Integer
        Dim RHSIncnode As Integer

        RHSBginnode = 2 * NUMCOLS
        RHSEndnode = totalnoNodes - NUMCOLS
        RHSIncnode = NUMCOLS

        ' Column m, rows 1 to n-1; here o is a multiple of NUMCOLS.
        For o = RHSBginnode To RHSEndnode Step RHSIncnode
            m1 = o - 1
            m3 = m1 + totalnoNodes 'minus

            For location As Integer = 0 To 6

                If location = 0 Or location = 5 Then Continue For ' left and right boundary points.

                val = MyFunctions.Get_EqnCoefMatrix(Lambda(o - 1), Mu(o - 1), hx, hy) ' order: c,w,e,n,s => w
                m2 = MyFunctions.Get_ColNumberInt9(o, location, NUMCOLS) 'passing node index

                m4 = m2 + totalnoNodes 'minus


                GCM.Array(m1)(m2) = GCM.Array(m1)(m2) + val(location).u.Coef_RightBu
                GCM.Array(m1)(m4) = GCM.Array(m1)(m4) + val(location).v.Coef_RightBu

                GCM.Array(m3)(m2) = GCM.Array(m3)(m2) + val(location).u.Coef_RightBv
                GCM.Array(m3)(m4) = GCM.Array(m3)(m4) + val(location).v.Coef_RightBv

            Next location
        Next o

        ' for LHS boundary points...
        Dim LHSBginnode As Integer
        Dim LHSEndnode As Integer
        Dim LHSIncnode As Integer

        LHSBginnode = NUMCOLS + 1
        LHSEndnode = totalnoNodes - 2 * NUMCOLS + 1
        LHSIncnode = NUMCOLS

        ' Column 0, rows 1 to n-1; here o Mod NUMCOLS = 1.
        For o = LHSBginnode To LHSEndnode Step LHSIncnode
            m1 = o - 1
            m3 = m1 + totalnoNodes 'minus


            For location As Integer = 0 To 6

                If location = 1 Or location = 6 Then Continue For ' left and right boundary points.

                val = MyFunctions.Get_EqnCoefMatrix(Lambda(o - 1), Mu(o - 1), hx, hy) ' order: c,w,e,n,s => w
                m2 = MyFunctions.Get_ColNumberInt9(o, location, NUMCOLS) 'passing node index
                m4 = m2 + totalnoNodes 'minus


                GCM.Array(m1)(m2) += val(location).u.Coef_LeftBu
                GCM.Array(m1)(m4) += val(location).v.Coef_LeftBu

                GCM.Array(m3)(m2) += val(location).u.Coef_LeftBv
                GCM.Array(m3)(m4) += val(location).v.Coef_LeftBv

            Next location
        Next o

        ' for top boundary edge

        For o = totalnoNodes - NUMCOLS + 2 To totalnoNodes - 1

            ' Row n, columns 1 to m-1. This is the row that fixbottom pins, and it takes the Down
            ' coefficients.
            m1 = o - 1
            m3 = m1 + totalnoNodes 'minus

            For location As Integer = 0 To 6

                If location = 3 Or location = 5 Then Continue For ' left and right boundary points.

                val = MyFunctions.Get_EqnCoefMatrix(Lambda(o - 1), Mu(o - 1), hx, hy) ' order: c,w,e,n,s => w
                m2 = MyFunctions.Get_ColNumberInt9(o, location, NUMCOLS) 'passing node index
                m4 = m2 + totalnoNodes 'minus


                GCM.Array(m1)(m2) += val(location).u.Coef_DownBu
                GCM.Array(m1)(m4) += val(location).v.Coef_DownBu

                GCM.Array(m3)(m2) += val(location).u.Coef_DownBv
                GCM.Array(m3)(m4) += val(location).v.Coef_DownBv

            Next location
        Next o

        ' and for bottom boundary edge
        For o = 2 To NUMCOLS - 1
            ' Row 0, columns 1 to m-1, taking the Up coefficients.
            m1 = o - 1
            m3 = m1 + totalnoNodes 'minus

            For location As Integer = 0 To 6

                If location = 4 Or location = 6 Then Continue For ' left, right and top boundary points.

                val = MyFunctions.Get_EqnCoefMatrix(Lambda(o - 1), Mu(o - 1), hx, hy) ' order: c,w,e,n,s => w
                m2 = MyFunctions.Get_ColNumberInt9(o, location, NUMCOLS) 'passing node index
                m4 = m2 + totalnoNodes 'minus

                GCM.Array(m1)(m2) += val(location).u.Coef_UpBu
                GCM.Array(m1)(m4) += val(location).v.Coef_UpBu

                GCM.Array(m3)(m2) += val(location).u.Coef_UpBv
                GCM.Array(m3)(m4) += val(location).v.Coef_UpBv

            Next location
        Next o

        ' finally atop bottom left corner...

        m1 = totalnoNodes - NUMCOLS + 1 - 1
        ' Node totalnoNodes-NUMCOLS+1 is row n, column 0.
        m3 = m1 + totalnoNodes 'minus

        For location As Integer = 0 To 6

            If location = 1 Or location = 3 Or location = 5 Or location = 6 Then Continue For ' left, right and top boundary points.

            val = MyFunctions.Get_EqnCoefMatrix(Lambda(totalnoNodes - NUMCOLS + 1 - 1), Mu(totalnoNodes - NUMCOLS + 1 - 1), hx, hy) ' order: c,w,e,n,s => w
            m2 = MyFunctions.Get_ColNumberInt9(totalnoNodes - NUMCOLS + 1, location, NUMCOLS) 'passing node index
            m4 = m2 + totalnoNodes 'minus


            GCM.Array(m1)(m2) += val(location).u.Coef_BLCu
            GCM.Array(m1)(m4) += val(location).v.Coef_BLCu

            GCM.Array(m3)(m2) += val(location).u.Coef_BLCv
            GCM.Array(m3)(m4) += val(location).v.Coef_BLCv

        Next location

        ' now bottom right corner...
        m1 = totalnoNodes - 1
        ' Node totalnoNodes is row n, column m.
        m3 = m1 + totalnoNodes 'minus


        For location As Integer = 0 To 6

            If location = 0 Or location = 3 Or location = 5 Then Continue For ' left, right and top boundary points.

            val = MyFunctions.Get_EqnCoefMatrix(Lambda(totalnoNodes - 1), Mu(totalnoNodes - 1), hx, hy) ' order: c,w,e,n,s => w
            m2 = MyFunctions.Get_ColNumberInt9(totalnoNodes, location, NUMCOLS) 'passing node index
            m4 = m2 + totalnoNodes 'minus


            GCM.Array(m1)(m2) += val(location).u.Coef_BRCu
            GCM.Array(m1)(m4) += val(location).v.Coef_BRCu

            GCM.Array(m3)(m2) += val(location).u.Coef_BRCv
            GCM.Array(m3)(m4) += val(location).v.Coef_BRCv

        Next location

        ' top left corner
        m1 = 0
        ' Node 1 is row 0, column 0.
        m3 = m1 + totalnoNodes

        For location As Integer = 0 To 6

            If location = 1 Or location = 4 Or location = 6 Then Continue For ' left, right and top boundary points.

            val = MyFunctions.Get_EqnCoefMatrix(Lambda(0), Mu(0), hx, hy) ' order: c,w,e,n,s => w
            m2 = MyFunctions.Get_ColNumberInt9(1, location, NUMCOLS) 'passing node index
            m4 = m2 + totalnoNodes 'minus


            GCM.Array(m1)(m2) += val(location).u.Coef_ULCu
            GCM.Array(m1)(m4) += val(location).v.Coef_ULCu

            GCM.Array(m3)(m2) += val(location).u.Coef_ULCv
            GCM.Array(m3)(m4) += val(location).v.Coef_ULCv

        Next location

        ' buttom left corner.
        m1 = NUMCOLS - 1
        ' Node NUMCOLS is row 0, column m.
        m3 = m1 + totalnoNodes 'minus


        For location As Integer = 0 To 6

            If location = 0 Or location = 4 Or location = 5 Or location = 6 Then Continue For ' left, right and top boundary points.

            val = MyFunctions.Get_EqnCoefMatrix(Lambda(NUMCOLS - 1), Mu(NUMCOLS - 1), hx, hy) ' order: c,w,e,n,s => w
            m2 = MyFunctions.Get_ColNumberInt9(NUMCOLS, location, NUMCOLS) 'passing node index
            m4 = m2 + totalnoNodes 'minus


            GCM.Array(m1)(m2) += val(location).u.Coef_URCu
            GCM.Array(m1)(m4) += val(location).v.Coef_URCu

            GCM.Array(m3)(m2) += val(location).u.Coef_URCv
            GCM.Array(m3)(m4) += val(location).v.Coef_URCv

        Next location


    End Sub

    ''' <summary>
    ''' Builds the right-hand side through the same nine passes as AssembleGCM. Interior nodes use
    ''' central differences of Beta*dT. On the outer columns and rows the difference turns
    ''' one-sided, so it never reaches a node in another row or outside the vector. Those edge nodes
    ''' also take 2/h times the traction Beta*dT.
    ''' </summary>
    Public Sub AssembleGL()
        Dim m1 As Integer
        Dim m2 As Integer
        Dim m3 As Integer


        For i = 0 To GL.RowDimension - 1

            GL.Array(i)(0) = 0 'minus

        Next i
        ' now we do the assembling
        m3 = m + 3
        Dim MAXNODEnumber As Integer ' c (node i index is less than this)

        ' obtaining the max row location for GCM

        MAXNODEnumber = totalnoNodes - (m + 2)

        For o = m3 To MAXNODEnumber
            If (o Mod NUMCOLS) = 0 Or (o Mod NUMCOLS) = 1 Then Continue For ' to avoid boundary points
            m1 = o - 1 ' base zero node number index 
            m2 = m1 + totalnoNodes 'minus

            ' Example: Beta = 5e5, dT = 1 at node o-1 and 3 at node o+1, hx = 0.1 gives
            ' Get_BodyLoad_x = 5e5*(3-1)/0.2 = 5e6.
            GL.Array(m1)(0) += Get_BodyLoad_x(o)
            GL.Array(m2)(0) += Get_BodyLoad_y(o)
        Next o

        ' For RHS (Boundary) Edge along the X-Axis A(1,1) set
        Dim RHSBginnode As Integer
        Dim RHSEndnode As Integer
        Dim RHSIncnode As Integer

        RHSBginnode = 2 * NUMCOLS
        RHSEndnode = totalnoNodes - NUMCOLS
        RHSIncnode = NUMCOLS

        For o = RHSBginnode To RHSEndnode Step RHSIncnode
            m1 = o - 1
            m2 = m1 + totalnoNodes 'minus

            ' Column m has no node o+1 in its row, so x uses the backward difference.
            GL.Array(m1)(0) += (-Get_BodyLoad_xBackward(o) + 2 / hx * Get_Traction(o))
            GL.Array(m2)(0) += (-Get_BodyLoad_y(o))
        Next o

        ' for LHS boundary points...
        Dim LHSBginnode As Integer
        Dim LHSEndnode As Integer
        Dim LHSIncnode As Integer

        LHSBginnode = NUMCOLS + 1
        LHSEndnode = totalnoNodes - 2 * NUMCOLS + 1
        LHSIncnode = NUMCOLS

        For o = LHSBginnode To LHSEndnode Step LHSIncnode
            m1 = o - 1
            m2 = m1 + totalnoNodes 'minus

            ' Column 0 has no node o-1 in its row, so x uses the forward difference.
            GL.Array(m1)(0) += (Get_BodyLoad_xForward(o) + 2 / hx * Get_Traction(o))
            GL.Array(m2)(0) += (Get_BodyLoad_y(o))

        Next o


        ' for top boundary edge
        For o = totalnoNodes - NUMCOLS + 2 To totalnoNodes - 1

            m1 = o - 1
            m2 = m1 + totalnoNodes 'minus

            GL.Array(m1)(0) += Get_BodyLoad_x(o)
            ' Row n has no node o+NUMCOLS, so y uses yForward, which reads only o and o-NUMCOLS.
            GL.Array(m2)(0) += (Get_BodyLoad_yForward(o) + 2 / hy * Get_Traction(o))

        Next o


        ' and for bottom boundary edge
        For o = 2 To NUMCOLS - 1
            m1 = o - 1
            m2 = m1 + totalnoNodes 'minus

            GL.Array(m1)(0) += (-Get_BodyLoad_x(o))
            ' Row 0 has no node o-NUMCOLS, so y uses yBackward, which reads only o and o+NUMCOLS.
            GL.Array(m2)(0) += ((-Get_BodyLoad_yBackward(o) + 2 / hy * Get_Traction(o)))

        Next o

        ' finally atop bottom left corner...

        m1 = totalnoNodes - NUMCOLS + 1 - 1
        m2 = m1 + totalnoNodes 'minus

        GL.Array(m1)(0) += (Get_BodyLoad_xForward(totalnoNodes - NUMCOLS + 1) + 2 / hx * Get_Traction(totalnoNodes - NUMCOLS + 1))
        GL.Array(m2)(0) += (Get_BodyLoad_yForward(totalnoNodes - NUMCOLS + 1) + 2 / hy * Get_Traction(totalnoNodes - NUMCOLS + 1))

        ' now bottom right corner...
        m1 = totalnoNodes - 1
        m2 = m1 + totalnoNodes 'minus

        GL.Array(m1)(0) += (-Get_BodyLoad_xBackward(totalnoNodes) + 2 / hx * Get_Traction(totalnoNodes))
        GL.Array(m2)(0) += (Get_BodyLoad_yForward(totalnoNodes) + 2 / hy * Get_Traction(totalnoNodes))

        ' top left corner
        m1 = 0
        m2 = m1 + totalnoNodes 'minus

        GL.Array(m1)(0) += (Get_BodyLoad_xForward(1) + 2 / hx * Get_Traction(1))
        GL.Array(m2)(0) += (-Get_BodyLoad_yBackward(1) + 2 / hy * Get_Traction(1))

        ' buttom left corner.
        m1 = NUMCOLS - 1
        m2 = m1 + totalnoNodes 'minus

        GL.Array(m1)(0) += (-Get_BodyLoad_xBackward(NUMCOLS) + 2 / hx * Get_Traction(NUMCOLS))
        GL.Array(m2)(0) += (-Get_BodyLoad_yBackward(NUMCOLS) + 2 / hy * Get_Traction(NUMCOLS))

    End Sub

    ''' <summary>
    ''' Reads one line from rILoad into TempData. Fields may be split by a comma, a tab or a
    ''' semicolon. The first two fields are skipped, matching the "set,&lt;step&gt;," prefix written
    ''' to ResultStress.txt. The line needs at least totalnoNodes+2 fields. At end of stream
    ''' ReadLine returns Nothing, and Split then fails.
    ''' </summary>
    Public Sub ReadLoadingData()

        Dim sep As Char() = {CChar(","), CChar(vbTab), CChar(";")}
        Dim substring As String


        'Temporal data
        substring = rILoad.ReadLine()
        For row As Integer = 0 To TempData.RowDimension - 1

            Dim substring2() As String = substring.Split(sep)
            TempData.Array(row)(0) = substring2(row + 2)
        Next row

    End Sub

    ''' <summary>
    ''' Fills TempData with the temperature change from step (timestep-1)*stepspercalculated to step
    ''' timestep*stepspercalculated, mirroring the data in T into the full plane. Rows run em =
    ''' tempM-1 down to 1 and then 2 up to tempM-1, so em = 1 is used once and the plane gets
    ''' 2*tempM-3 rows. Each row runs en = 2 up to tempN and back down to 2, giving 2*tempN-3
    ''' columns. These counts must equal n+1 and NUMCOLS. Otherwise k runs past TempData, or it
    ''' leaves entries from an earlier step. Example: tempM = tempN = 6 gives 9 by 9 nodes, so m = n
    ''' = 8.
    ''' </summary>
    Public Sub ReadLoadingDataCWrectcol(ByVal timestep As Integer, ByVal T(,,) As Double, ByVal tempM As Integer, ByVal tempN As Integer, ByVal stepspercalculated As Integer)
        Dim k = 0
        For em = tempM - 1 To 1 Step -1
            For en = 2 To tempN
                TempData.Array(k)(0) = T(em, en, timestep * stepspercalculated) - T(em, en, (timestep - 1) * stepspercalculated)
                k += 1
            Next
            For en = tempN - 1 To 2 Step -1
                TempData.Array(k)(0) = T(em, en, timestep * stepspercalculated) - T(em, en, (timestep - 1) * stepspercalculated)
                k += 1
            Next
        Next
        For em = 2 To tempM - 1
            For en = 2 To tempN
                TempData.Array(k)(0) = T(em, en, timestep * stepspercalculated) - T(em, en, (timestep - 1) * stepspercalculated)
                k += 1
            Next
            For en = tempN - 1 To 2 Step -1
                TempData.Array(k)(0) = T(em, en, timestep * stepspercalculated) - T(em, en, (timestep - 1) * stepspercalculated)
                k += 1
            Next
        Next
    End Sub

    ''' <summary>
    ''' Uses the same node order as ReadLoadingDataCWrectcol, so row k of Elasmod and row k of
    ''' TempData describe the same node. It reads the modulus at the end of the step, index
    ''' timestep*stepspercalculated.
    ''' </summary>
    Public Sub reloadElasticModrectcol(ByVal timestep As Integer, ByVal Emod(,,) As Double, ByVal tempM As Integer, ByVal tempN As Integer, ByVal stepspercalculated As Integer)
        Dim k = 0
        For em = tempM - 1 To 1 Step -1
            For en = 2 To tempN
                Elasmod.Array(k)(0) = Emod(em, en, timestep * stepspercalculated)
                k += 1
            Next
            For en = tempN - 1 To 2 Step -1
                Elasmod.Array(k)(0) = Emod(em, en, timestep * stepspercalculated)
                k += 1
            Next
        Next
        For em = 2 To tempM - 1
            For en = 2 To tempN
                Elasmod.Array(k)(0) = Emod(em, en, timestep * stepspercalculated)
                k += 1
            Next
            For en = tempN - 1 To 2 Step -1
                Elasmod.Array(k)(0) = Emod(em, en, timestep * stepspercalculated)
                k += 1
            Next
        Next
    End Sub

    ''' <summary>
    ''' Uses the same node order again. It must run after reloadElasticModrectcol, because the loop
    ''' below derives Beta, Lambda and Mu from both Elasmod and PoissonR.
    ''' </summary>
    Public Sub reloadPossionrectcol(ByVal timestep As Integer, ByVal poisson(,,) As Double, ByVal tempM As Integer, ByVal tempN As Integer, ByVal stepspercalculated As Integer)
        Dim k = 0
        For em = tempM - 1 To 1 Step -1
            For en = 2 To tempN
                PoissonR.Array(k)(0) = poisson(em, en, timestep * stepspercalculated)
                k += 1
            Next
            For en = tempN - 1 To 2 Step -1
                PoissonR.Array(k)(0) = poisson(em, en, timestep * stepspercalculated)
                k += 1
            Next
        Next
        For em = 2 To tempM - 1
            For en = 2 To tempN
                PoissonR.Array(k)(0) = poisson(em, en, timestep * stepspercalculated)
                k += 1
            Next
            For en = tempN - 1 To 2 Step -1
                PoissonR.Array(k)(0) = poisson(em, en, timestep * stepspercalculated)
                k += 1
            Next
        Next
        ' Plane material constants per node. Example: E = 30e9, nu = 0.2 and ThermalEx = 1e-5 give
        ' Lambda = 6e9/(1.2*0.6) = 8.33e9, Mu = 30e9/2.4 = 12.5e9 and Beta = 1e-5*30e9/0.6 = 5e5.
        ' That Beta equals ThermalEx*(3*Lambda + 2*Mu). At nu = 0.5 the (1 - 2*nu) denominators
        ' are zero.
        For node_id = 0 To totalnoNodes - 1
            Beta(node_id) = ThermalEx * Elasmod.Array(node_id)(0) / (1 - 2 * PoissonR.Array(node_id)(0))
            Lambda(node_id) = Elasmod.Array(node_id)(0) * PoissonR.Array(node_id)(0) / ((1 + PoissonR.Array(node_id)(0)) * (1 - 2 * PoissonR.Array(node_id)(0)))
            Mu(node_id) = Elasmod.Array(node_id)(0) / (2 * (1 + PoissonR.Array(node_id)(0)))
        Next node_id
    End Sub

    ''' <summary>
    ''' Rows run em = 2 to tempM, so there are tempM-1 rows and no mirror across rows. Each row runs
    ''' en = tempN-1 down to 1 and back up to tempN-1, which mirrors about en = 1 and gives
    ''' 2*tempN-3 columns. So n+1 must equal tempM-1 and NUMCOLS must equal 2*tempN-3. Example:
    ''' tempM = 9 and tempN = 6 give 8 rows of 9 nodes. Both member types 2 and 3 load through here.
    ''' </summary>
    Public Sub ReadLoadingDataCWrectfoot(ByVal timestep As Integer, ByVal T(,,) As Double, ByVal tempM As Integer, ByVal tempN As Integer, ByVal stepspercalculated As Integer)
        Dim k = 0
        For em = 2 To tempM
            For en = tempN - 1 To 1 Step -1
                TempData.Array(k)(0) = T(em, en, timestep * stepspercalculated) - T(em, en, (timestep - 1) * stepspercalculated)
                k += 1
            Next
            For en = 2 To tempN - 1
                TempData.Array(k)(0) = T(em, en, timestep * stepspercalculated) - T(em, en, (timestep - 1) * stepspercalculated)
                k += 1
            Next
        Next
    End Sub

    ''' <summary>
    ''' Uses the same node order as ReadLoadingDataCWrectfoot.
    ''' </summary>
    Public Sub reloadElasticModrectfoot(ByVal timestep As Integer, ByVal Emod(,,) As Double, ByVal tempM As Integer, ByVal tempN As Integer, ByVal stepspercalculated As Integer)
        Dim k = 0
        For em = 2 To tempM
            For en = tempN - 1 To 1 Step -1
                Elasmod.Array(k)(0) = Emod(em, en, timestep * stepspercalculated)
                k += 1
            Next
            For en = 2 To tempN - 1
                Elasmod.Array(k)(0) = Emod(em, en, timestep * stepspercalculated)
                k += 1
            Next
        Next
    End Sub

    ''' <summary>
    ''' Uses the same node order. It must follow reloadElasticModrectfoot, because the loop below
    ''' reads Elasmod.
    ''' </summary>
    Public Sub reloadPoissonrectfoot(ByVal timestep As Integer, ByVal poisson(,,) As Double, ByVal tempM As Integer, ByVal tempN As Integer, ByVal stepspercalculated As Integer)
        Dim k = 0
        For em = 2 To tempM
            For en = tempN - 1 To 1 Step -1
                PoissonR.Array(k)(0) = poisson(em, en, timestep * stepspercalculated)
                k += 1
            Next
            For en = 2 To tempN - 1
                PoissonR.Array(k)(0) = poisson(em, en, timestep * stepspercalculated)
                k += 1
            Next
        Next
        For node_id = 0 To totalnoNodes - 1
            Beta(node_id) = ThermalEx * Elasmod.Array(node_id)(0) / (1 - 2 * PoissonR.Array(node_id)(0))
            Lambda(node_id) = Elasmod.Array(node_id)(0) * PoissonR.Array(node_id)(0) / ((1 + PoissonR.Array(node_id)(0)) * (1 - 2 * PoissonR.Array(node_id)(0)))
            Mu(node_id) = Elasmod.Array(node_id)(0) / (2 * (1 + PoissonR.Array(node_id)(0)))
        Next node_id
    End Sub

    ''' <summary>
    ''' Like the footing loader, but rows stop at tempM-1, so n+1 must equal tempM-2.
    ''' </summary>
    Public Sub ReadLoadingDataCWrectcap(ByVal timestep As Integer, ByVal T(,,) As Double, ByVal tempM As Integer, ByVal tempN As Integer, ByVal stepspercalculated As Integer)
        Dim k = 0
        For em = 2 To tempM - 1
            For en = tempN - 1 To 1 Step -1
                TempData.Array(k)(0) = T(em, en, timestep * stepspercalculated) - T(em, en, (timestep - 1) * stepspercalculated)
                k += 1
            Next
            For en = 2 To tempN - 1
                TempData.Array(k)(0) = T(em, en, timestep * stepspercalculated) - T(em, en, (timestep - 1) * stepspercalculated)
                k += 1
            Next
        Next
    End Sub

    Public Sub reloadElasticModrectcap(ByVal timestep As Integer, ByVal Emod(,,) As Double, ByVal tempM As Integer, ByVal tempN As Integer, ByVal stepspercalculated As Integer)
        Dim k = 0
        For em = 2 To tempM - 1
            For en = tempN - 1 To 1 Step -1
                Elasmod.Array(k)(0) = Emod(em, en, timestep * stepspercalculated)
                k += 1
            Next
            For en = 2 To tempN - 1
                Elasmod.Array(k)(0) = Emod(em, en, timestep * stepspercalculated)
                k += 1
            Next
        Next
    End Sub

    ''' <summary>
    ''' Uses the same node order as ReadLoadingDataCWrectcap. It must follow
    ''' reloadElasticModrectcap, because Beta, Lambda and Mu are recomputed from both arrays.
    ''' </summary>
    Public Sub reloadpoissonrectcap(ByVal timestep As Integer, ByVal poisson(,,) As Double, ByVal tempM As Integer, ByVal tempN As Integer, ByVal stepspercalculated As Integer)
        Dim k = 0
        For em = 2 To tempM - 1
            For en = tempN - 1 To 1 Step -1
                PoissonR.Array(k)(0) = poisson(em, en, timestep * stepspercalculated)
                k += 1
            Next
            For en = 2 To tempN - 1
                PoissonR.Array(k)(0) = poisson(em, en, timestep * stepspercalculated)
                k += 1
            Next
        Next
        For node_id = 0 To totalnoNodes - 1
            Beta(node_id) = ThermalEx * Elasmod.Array(node_id)(0) / (1 - 2 * PoissonR.Array(node_id)(0))
            Lambda(node_id) = Elasmod.Array(node_id)(0) * PoissonR.Array(node_id)(0) / ((1 + PoissonR.Array(node_id)(0)) * (1 - 2 * PoissonR.Array(node_id)(0)))
            Mu(node_id) = Elasmod.Array(node_id)(0) / (2 * (1 + PoissonR.Array(node_id)(0)))
        Next node_id

    End Sub

    ''' <summary>
    ''' Backward difference in x using the node's own Beta: (dT(o) - dT(o-1))/hx. Node o-1 must lie
    ''' in the same row.
    ''' </summary>
    Public Function Get_BodyLoad_xBackward(ByVal node_id As Integer) As Double
        Dim val As Double = 0
        Dim t2local As Double
        Dim t1local As Double

        'node_id = (row, col)
        t2local = TempData.Array(node_id - 1)(0) - RefTemp
        t1local = TempData.Array(node_id - 1 - 1)(0) - RefTemp

        'Note hx = hy

        val = Beta(node_id - 1) * (t2local - t1local) / hx

        Return val
    End Function

    ''' <summary>
    ''' Central difference in x: (dT(o+1) - dT(o-1))/(2*hx). Node ids are one-based, hence the extra
    ''' -1 on each index.
    ''' </summary>
    Public Function Get_BodyLoad_x(ByVal node_id As Integer) As Double
        Dim val As Double = 0
        Dim t2local As Double
        Dim t1local As Double

        'node_id = (row, col)
        t2local = TempData.Array(node_id + 1 - 1)(0) - RefTemp
        t1local = TempData.Array(node_id - 1 - 1)(0) - RefTemp

        'Note hx = hy

        val = Beta(node_id - 1) * (t2local - t1local) / (2 * hx)

        Return val
    End Function
    ''' <summary>
    ''' Forward difference in x: (dT(o+1) - dT(o))/hx. Node o+1 must lie in the same row.
    ''' </summary>
    Public Function Get_BodyLoad_xForward(ByVal node_id As Integer) As Double
        Dim val As Double = 0
        Dim t2local As Double
        Dim t1local As Double

        'node_id = (row, col)
        t2local = TempData.Array(node_id + 1 - 1)(0) - RefTemp
        t1local = TempData.Array(node_id - 1)(0) - RefTemp

        'Note hx = hy

        val = Beta(node_id - 1) * (t2local - t1local) / hx

        Return val
    End Function
    ''' <summary>
    ''' y grows toward lower row numbers, so this is (dT(o) - dT(o+NUMCOLS))/hy, which needs a row
    ''' after o.
    ''' </summary>
    Public Function Get_BodyLoad_yBackward(ByVal node_id As Integer) As Double
        Dim val As Double = 0
        Dim t2local As Double
        Dim t1local As Double

        'node_id = (row, col)
        t1local = TempData.Array(node_id + NUMCOLS - 1)(0) - RefTemp
        t2local = TempData.Array(node_id - 1)(0) - RefTemp

        'Note hx = hy

        val = Beta(node_id - 1) * (t2local - t1local) / hy

        Return val
    End Function

    ''' <summary>
    ''' Central difference in y: (dT(o-NUMCOLS) - dT(o+NUMCOLS))/(2*hy). The sign makes y grow
    ''' toward row 0, matching the stress stencils.
    ''' </summary>
    Public Function Get_BodyLoad_y(ByVal node_id As Integer) As Double
        Dim val As Double = 0
        Dim t2local As Double
        Dim t1local As Double

        'node_id = (row, col)
        t1local = TempData.Array(node_id + NUMCOLS - 1)(0) - RefTemp
        t2local = TempData.Array(node_id - NUMCOLS - 1)(0) - RefTemp

        'Note hx = hy

        val = Beta(node_id - 1) * (t2local - t1local) / (2 * hy)

        Return val
    End Function

    ''' <summary>
    ''' (dT(o-NUMCOLS) - dT(o))/hy, which needs a row before o.
    ''' </summary>
    Public Function Get_BodyLoad_yForward(ByVal node_id As Integer) As Double
        Dim val As Double = 0
        Dim t2local As Double
        Dim t1local As Double

        'node_id = (row, col)
        t1local = TempData.Array(node_id - 1)(0) - RefTemp
        t2local = TempData.Array(node_id - NUMCOLS - 1)(0) - RefTemp

        'Note hx = hy

        val = Beta(node_id - 1) * (t2local - t1local) / hy

        Return val
    End Function

    ''' <summary>
    ''' Beta*dT at the node itself. Callers scale it by 2/hx or 2/hy on edge nodes. Example: Beta =
    ''' 5e5, dT = 2 and hx = 0.1 add 2/0.1*1e6 = 2e7.
    ''' </summary>
    Public Function Get_Traction(ByVal node_id As Integer) As Double
        Dim val As Double = 0
        Dim t2local As Double

        'node_id = (row, col)
        t2local = TempData.Array(node_id - 1)(0) - RefTemp

        'Note hx = hy

        val = Beta(node_id - 1) * t2local

        Return val

    End Function


    ''' <summary>
    ''' Drops every fixed row and column and keeps the rest in their original order. A fixed entry
    ''' is held at zero, so its column would only ever multiply zero, and removing it changes none
    ''' of the remaining equations. The result is ReducedMATDIM square only when every listed index
    ''' is distinct and lies within 0..MATRIXDIM-1.
    ''' </summary>
    Public Sub ModifyGCM()
        ' Behavior: It fixes the boundary values at A() so that their values are zero.
        ' -> First rid  system A(i, VAR NOT) of selected rows and then columns VAR ROW and then
        ' -> assemble reduced load vector
        ' Input:
        ' -> Row or col no 
        ' Output
        ' -> Reduced Load Vector
        ' -> Saving the removed row & col. Coeff. Matrix, to later retrieve the original solution


        modGCM = New GeneralMatrix(ReducedMATDIM, ReducedMATDIM, 0) ' creating a new A matrix with reduced dimensions (1,1) & values of 0

        Dim i As Integer = 0      ' ii ~ modLoadVector.row
        Dim j As Integer = 0      ' jj ~ modLoadVector.col 
        Dim flagu As Boolean = False ' set to false so that this row or col is present in modified reduced matrix 
        Dim flagv As Boolean = False ' set to false so that this row or col is present in modified reduced matrix 

        For ctarow = 0 To 2 * totalnoNodes - 1 '   i  ~ MyCoeffMatrix.row

            'Check the row vector
            For k = 0 To FIXED_Us.GetUpperBound(0)
                If ((FIXED_Us(k) = ctarow)) Then
                    flagu = True
                    Exit For
                End If
            Next

            For jj = 0 To FIXED_Vs.GetUpperBound(0)
                If (FIXED_Vs(jj) = ctarow) Then
                    flagv = True
                    Exit For
                End If
            Next

            If ((flagu = False) And (flagv = False)) Then 'i.e. a valid row. So create a reduced matrix with VAR ROW and VAR COL eliminated:

                ' Have to make sure columns want to get rid of are done here.
                For ctacol = 0 To 2 * totalnoNodes - 1

                    'Check the col vector
                    For k = 0 To FIXED_Us.GetUpperBound(0)
                        If ((FIXED_Us(k) = ctacol)) Then
                            flagu = True
                            Exit For
                        End If
                    Next

                    For jj = 0 To FIXED_Vs.GetUpperBound(0)
                        If (FIXED_Vs(jj) = ctacol) Then
                            flagv = True
                            Exit For
                        End If
                    Next

                    If ((flagu = False) And (flagv = False)) Then 'i.e. a valid row & col. So create a reduced matrix with this col set to false:

                        modGCM.Array(i)(j) = GCM.Array(ctarow)(ctacol)

                        j = j + 1

                    End If

                    ' Without this reset, the first fixed column would also drop every column
                    ' after it in this row.
                    flagu = False 'bool is reset to false here. This is imp.
                    flagv = False
                Next ctacol

                i = i + 1
                j = 0

            End If


            'Pre setting the flag = false; so it now puts it back to final original default status, after all chks.
            flagu = False
            flagv = False
        Next ctarow

        GCM.Dispose()
    End Sub


    ''' <summary>
    ''' Walks the same index order and the same skip lists as ModifyGCM, so row i of modGL belongs
    ''' to row i of modGCM.
    ''' </summary>
    Public Sub ModifyGL()

        Dim i As Integer = 0      ' ii ~ modLoadVector.row
        Dim flagu As Boolean = False ' set to false so that this row or col is present in modified reduced matrix 
        Dim flagv As Boolean = False ' set to false so that this row or col is present in modified reduced matrix 

        modGL = New GeneralMatrix(ReducedMATDIM, 1) ' creating a new A matrix with reduced dimensions (1,1) & values of 0

        'Assembling Modified Load Vector
        For ii = 0 To 2 * totalnoNodes - 1

            For j = 0 To FIXED_Us.GetUpperBound(0)
                If FIXED_Us(j) = ii Then
                    flagu = True
                    Exit For
                End If
            Next j

            For j = 0 To FIXED_Vs.GetUpperBound(0)
                If FIXED_Vs(j) = ii Then
                    flagv = True
                    Exit For
                End If
            Next j


            If (flagu = False) And (flagv = False) Then

                modGL.Array(i)(0) = GL.Array(ii)(0)
                i = i + 1

            End If

            flagu = False
            flagv = False

        Next ii


    End Sub

    ''' <summary>
    ''' Rebuilds the full displacement vector from the reduced solution. i walks all MATRIXDIM
    ''' entries, while ii walks tempDisp and is held back by one at every fixed entry. Example: with
    ''' entry 15 fixed, modDisp(15) = 0 and modDisp(16) = tempDisp(15). The zeros let the stress
    ''' stencils index every node by its node number.
    ''' </summary>
    Public Sub ModifyDisplacementM()

        Dim i As Integer = 0      ' ii ~ modDisp.row
        Dim ii As Integer = 0      ' ii ~ tempDisp.row
        Dim flagu As Boolean = False ' set to false so that this row or col is present in modified reduced matrix 
        Dim flagv As Boolean = False ' set to false so that this row or col is present in modified reduced matrix 


        modDisp = New GeneralMatrix(MATRIXDIM, 1) ' creating a new A matrix with reduced dimensions (1,1) & values of 0

        'Assembling Modified Load Vector
        For jj = 0 To MATRIXDIM - 1

            For j = 0 To FIXED_Us.GetUpperBound(0)
                If FIXED_Us(j) = jj Then
                    flagu = True
                    Exit For
                End If
            Next j

            For j = 0 To FIXED_Vs.GetUpperBound(0)
                If FIXED_Vs(j) = jj Then
                    flagv = True
                    Exit For
                End If
            Next j


            If flagu Or flagv Then
                modDisp.Array(i)(0) = 0
                ' Cancels the ii += 1 below, so the next free entry reads the same tempDisp row.
                ii = ii - 1
            Else
                modDisp.Array(i)(0) = tempDisp.Array(ii)(0)
            End If

            i = i + 1
            ii = ii + 1
            flagu = False
            flagv = False

        Next jj

    End Sub

    ''' <summary>
    ''' Computes stresses from the solved displacements. sigma x = (Lambda+2*Mu)*du/dx +
    ''' Lambda*dv/dy, sigma y swaps the roles of the two derivatives, and shear = Mu*(du/dy +
    ''' dv/dx). As with the loads, y grows toward row 0, so dv/dy takes V(o-NUMCOLS) minus
    ''' V(o+NUMCOLS). Edge and corner passes use the three-point one-sided form (3*f0 - 4*f1 +
    ''' f2)/(2*h). For f = x^2 at x = 2, 1, 0 with h = 1 this gives (12 - 4 + 0)/2 = 4, the exact
    ''' slope. The stencils reach two nodes in, so m and n must both be at least 2.
    ''' </summary>
    Public Sub Calculate_Stresses()

        ' Dimension of Stress Matrix: 3 x m*n
        '
        '    Node point         m*n(x)      m*n(y)     m*n (z)
        '   of contension(i-j)   sigam I    sigma II    sigma I-II
        '	^	r	sigam I	
        'u	u	C	sigma II	
        'm	m	T	sigma I-II
        '   -->	s	H	
        '
        '
        ' Note: Other options are redundunt and are not applied here...
        '
        ' definitions:
        '
        '       n1(t)           n2(t)           n3(t)              n4(t)
        '   _@________4________@_________6________@____________10_____
        '    |                 |                  |                  |
        ' t  |                 |                  |                  |
        ' h 3|        V(j+1)   4|       V(j+1)    5|      V(J+1)      |
        ' e__|________________ |__________________|__________________|
        '    |                 |                  |                  | 
        ' t2 @ 2    U    3      @1(i+1,j)  U 2     @          U  3    @ 8
        '    |   (i-1,j)       |o(i, j)           |         (i+1,j)  |
        ' t  |                 |                  |                  |
        ' m 2|         V(j)    3|         V(j)    4|         V(j)     | 
        ' j__|________________1|__________________|10________________|
        '    |                 |                  |                  |
        ' t1 @        U          @          U       @        U         @
        '  1 |               1  |   2         2    |   3          8   |
        '    5_________________7__________________9___________________5

        ' initializing vars

        Dim Uip1j As Double ' node 1
        Dim Uijp1 As Double ' node 3
        Dim Uijm1 As Double ' node 4
        Dim Uim1j As Double ' node 5           
        Dim Vip1j As Double ' node 1
        Dim Vijp1 As Double ' node 3
        Dim Vijm1 As Double ' node 4
        Dim Vim1j As Double ' node 5 
        Dim Uim2j As Double
        Dim Vim2j As Double
        Dim Uijm2 As Double
        Dim Vijm2 As Double
        Dim Uim2jm1 As Double
        Dim Vim2jm1 As Double
        Dim Uijm2jm1 As Double
        Dim Vijm2jm1 As Double
        Dim Uijp2jm1 As Double
        Dim Vijp2jm1 As Double

        Dim g As Integer
        Dim h As Integer


        ' now we do the assembling
        g = m + 3
        h = totalnoNodes - (m + 2)

        ' Interior nodes use central differences in both directions.
        For o = g To h
            If (o Mod NUMCOLS) = 0 Or (o Mod NUMCOLS) = 1 Then Continue For ' to avoid boundary points


            Uip1j = modDisp.Array(o + 1 - 1)(0)
            Uim1j = modDisp.Array(o - 1 - 1)(0)
            Uijp1 = modDisp.Array(o - NUMCOLS - 1)(0)
            Uijm1 = modDisp.Array(o + NUMCOLS - 1)(0)

            Vip1j = modDisp.Array(o + 1 - 1 + totalnoNodes)(0)
            Vim1j = modDisp.Array(o - 1 - 1 + totalnoNodes)(0)
            Vijp1 = modDisp.Array(o - NUMCOLS - 1 + totalnoNodes)(0)
            Vijm1 = modDisp.Array(o + NUMCOLS - 1 + totalnoNodes)(0)

            ' finding the co-effs

            Stress.Array(o - 1)(0) = (((2 * Mu(o - 1) + Lambda(o - 1)) * ((Uip1j - Uim1j) / (2 * hx))) + (Lambda(o - 1) * ((Vijp1 - Vijm1) / (2 * hy))))
            Stress.Array(o - 1)(1) = (((2 * Mu(o - 1) + Lambda(o - 1)) * ((Vijp1 - Vijm1) / (2 * hy))) + (Lambda(o - 1) * ((Uip1j - Uim1j) / (2 * hx))))
            Stress.Array(o - 1)(2) = (Mu(o - 1) * (((Uijp1 - Uijm1) / (2 * hy)) + ((Vip1j - Vim1j) / (2 * hx))))

        Next o
        '***************************************************************************************************
        '                        CALCULATE STRESS for 2ND ROW of NODES
        '
        '***************************************************************************************************
        ' For next inner boundary edge (right side)
        Dim RHSBginnode As Integer
        Dim RHSEndnode As Integer
        Dim RHSIncnode As Integer

        RHSBginnode = 2 * NUMCOLS
        RHSEndnode = totalnoNodes - NUMCOLS
        RHSIncnode = NUMCOLS

        ' Column m: x uses the backward three-point form on node o (held in Uip1j), o-1 and o-2; y
        ' stays central.
        For o = RHSBginnode To RHSEndnode Step RHSIncnode

            Uip1j = modDisp.Array(o - 1)(0)
            Uim1j = modDisp.Array(o - 1 - 1)(0)
            Uim2j = modDisp.Array(o - 2 - 1)(0)
            Uijp1 = modDisp.Array(o - NUMCOLS - 1)(0)
            Uijm1 = modDisp.Array(o + NUMCOLS - 1)(0)

            Vip1j = modDisp.Array(o - 1 + totalnoNodes)(0)
            Vim1j = modDisp.Array(o - 1 - 1 + totalnoNodes)(0)
            Vim2j = modDisp.Array(o - 2 - 1 + totalnoNodes)(0)
            Vijp1 = modDisp.Array(o - NUMCOLS - 1 + totalnoNodes)(0)
            Vijm1 = modDisp.Array(o + NUMCOLS - 1 + totalnoNodes)(0)

            Stress.Array(o - 1)(0) = (((2 * Mu(o - 1) + Lambda(o - 1)) * ((Uim2j - (4 * Uim1j) + (3 * Uip1j)) / (2 * hx))) + (Lambda(o - 1) * ((Vijp1 - Vijm1) / (2 * hy))))

            Stress.Array(o - 1)(1) = (((2 * Mu(o - 1) + Lambda(o - 1)) * ((Vijp1 - Vijm1) / (2 * hy))) + (Lambda(o - 1) * ((Uim2j - (4 * Uim1j) + (3 * Uip1j)) / (2 * hx))))
            Stress.Array(o - 1)(2) = (Mu(o - 1) * (((Uijp1 - Uijm1) / (2 * hy)) + ((Vim2j - (4 * Vim1j) + (3 * Vip1j)) / (2 * hx))))

        Next o

        ' for next inner boundary edge (left side)
        Dim LHSBginnode As Integer
        Dim LHSEndnode As Integer
        Dim LHSIncnode As Integer

        LHSBginnode = NUMCOLS + 1
        LHSEndnode = totalnoNodes - 2 * NUMCOLS + 1
        LHSIncnode = NUMCOLS

        ' Column 0: Uijp1 holds node o, Uip1j holds o+1, Uim1j holds o+2, Uijm1 holds o-NUMCOLS
        ' and Uijm2 holds o+NUMCOLS. x uses the forward three-point form.
        For o = LHSBginnode To LHSEndnode Step LHSIncnode

            Uim1j = modDisp.Array(o + 2 - 1)(0)
            Uip1j = modDisp.Array(o + 1 - 1)(0)
            Uijp1 = modDisp.Array(o - 1)(0)
            Uijm1 = modDisp.Array(o - NUMCOLS - 1)(0)
            Uijm2 = modDisp.Array(o + NUMCOLS - 1)(0)

            Vim1j = modDisp.Array(o + 2 - 1 + totalnoNodes)(0)
            Vip1j = modDisp.Array(o + 1 - 1 + totalnoNodes)(0)
            Vijp1 = modDisp.Array(o - 1 + totalnoNodes)(0)
            Vijm1 = modDisp.Array(o - NUMCOLS - 1 + totalnoNodes)(0)
            Vijm2 = modDisp.Array(o + NUMCOLS - 1 + totalnoNodes)(0)

            Stress.Array(o - 1)(0) = (((2 * Mu(o - 1) + Lambda(o - 1)) * ((-(Uim1j) + (4 * Uip1j) - (3 * Uijp1)) / (2 * hx))) + (Lambda(o - 1) * ((Vijm1 - Vijm2) / (2 * hy))))

            Stress.Array(o - 1)(1) = (((2 * Mu(o - 1) + Lambda(o - 1)) * ((Vijm1 - Vijm2) / (2 * hy))) + (Lambda(o - 1) * ((-(Uim1j) + (4 * Uip1j) - (3 * Uijp1)) / (2 * hx))))

            Stress.Array(o - 1)(2) = (Mu(o - 1) * (((Uijm1 - Uijm2) / (2 * hy)) + ((-(Vim1j) + (4 * Vip1j) - (3 * Vijp1)) / (2 * hx))))

        Next o

        ' for top boundary edge

        For o = totalnoNodes - NUMCOLS + 2 To totalnoNodes - 1

            ' Row n: x is central. y uses the three-point form on o (Vijp1), o-NUMCOLS (Vijm1) and
            ' o-2*NUMCOLS (Vim2jm1).
            Uip1j = modDisp.Array(o + 1 - 1)(0)
            Uim1j = modDisp.Array(o - 1 - 1)(0)
            Uim2jm1 = modDisp.Array(o - (2 * NUMCOLS) - 1)(0)
            Uijm1 = modDisp.Array(o - NUMCOLS - 1)(0)
            Uijp1 = modDisp.Array(o - 1)(0)

            Vip1j = modDisp.Array(o + 1 - 1 + totalnoNodes)(0)
            Vim1j = modDisp.Array(o - 1 - 1 + totalnoNodes)(0)
            Vim2jm1 = modDisp.Array(o - (2 * NUMCOLS) - 1 + totalnoNodes)(0)
            Vijm1 = modDisp.Array(o - NUMCOLS - 1 + totalnoNodes)(0)
            Vijp1 = modDisp.Array(o - 1 + totalnoNodes)(0)

            Stress.Array(o - 1)(0) = (((2 * Mu(o - 1) + Lambda(o - 1)) * ((Uip1j - Uim1j) / (2 * hx))) + (Lambda(o - 1) * ((-(Vim2jm1) + (4 * Vijm1) - (3 * Vijp1)) / (2 * hy))))

            Stress.Array(o - 1)(1) = (((2 * Mu(o - 1) + Lambda(o - 1)) * ((-(Vim2jm1) + (4 * Vijm1) - (3 * Vijp1)) / (2 * hy))) + (Lambda(o - 1) * ((Uip1j - Uim1j) / (2 * hx))))

            Stress.Array(o - 1)(2) = (Mu(o - 1) * (((-(Uim2jm1) + (4 * Uijm1) - (3 * Uijp1)) / (2 * hy)) + ((Vip1j - Vim1j) / (2 * hx))))

        Next o

        ' and for bottom boundary edge
        For o = 2 To NUMCOLS - 1

            ' Row 0: x is central. y uses the three-point form on o, o+NUMCOLS and o+2*NUMCOLS.
            Uip1j = modDisp.Array(o + 1 - 1)(0)
            Uim1j = modDisp.Array(o - 1 - 1)(0)
            Uijp1 = modDisp.Array(o - 1)(0)
            Uijm1 = modDisp.Array(o + NUMCOLS - 1)(0)
            Uijm2jm1 = modDisp.Array(o + (2 * NUMCOLS) - 1)(0)

            Vip1j = modDisp.Array(o + 1 - 1 + totalnoNodes)(0)
            Vim1j = modDisp.Array(o - 1 - 1 + totalnoNodes)(0)
            Vijp1 = modDisp.Array(o - 1 + totalnoNodes)(0)
            Vijm1 = modDisp.Array(o + NUMCOLS - 1 + totalnoNodes)(0)
            Vijm2jm1 = modDisp.Array(o + (2 * NUMCOLS) - 1 + totalnoNodes)(0)

            Stress.Array(o - 1)(0) = (((2 * Mu(o - 1) + Lambda(o - 1)) * ((Uip1j - Uim1j) / (2 * hx))) + (Lambda(o - 1) * ((Vijm2jm1 - (4 * Vijm1) + (3 * Vijp1)) / (2 * hy))))

            Stress.Array(o - 1)(1) = (((2 * Mu(o - 1) + Lambda(o - 1)) * ((Vijm2jm1 - (4 * Vijm1) + (3 * Vijp1)) / (2 * hy))) + (Lambda(o - 1) * ((Uip1j - Uim1j) / (2 * hx))))

            Stress.Array(o - 1)(2) = (Mu(o - 1) * (((Uijm2jm1 - (4 * Uijm1) + (3 * Uijp1)) / (2 * hy)) + ((Vip1j - Vim1j) / (2 * hx))))

        Next o

        ' finally atop bottom left corner...


        Uim2j = modDisp.Array(totalnoNodes - NUMCOLS + 1 + 2 - 1)(0)
        ' Row n, column 0: Uim1j is the corner node, Uip1j and Uim2j are columns 1 and 2 of row n,
        ' and Uijm1 and Uim2jm1 are rows n-1 and n-2 of column 0.
        Uip1j = modDisp.Array(totalnoNodes - NUMCOLS + 1 + 1 - 1)(0)
        Uim1j = modDisp.Array(totalnoNodes - NUMCOLS + 1 - 1)(0)
        Uijm1 = modDisp.Array(totalnoNodes - NUMCOLS + 1 - NUMCOLS - 1)(0)
        Uim2jm1 = modDisp.Array((totalnoNodes - NUMCOLS + 1) - (2 * NUMCOLS) - 1)(0)

        Vim2j = modDisp.Array(totalnoNodes - NUMCOLS + 1 + 2 - 1 + totalnoNodes)(0)
        Vip1j = modDisp.Array(totalnoNodes - NUMCOLS + 1 + 1 - 1 + totalnoNodes)(0)
        Vim1j = modDisp.Array(totalnoNodes - NUMCOLS + 1 - 1 + totalnoNodes)(0)
        Vijm1 = modDisp.Array(totalnoNodes - NUMCOLS + 1 - NUMCOLS - 1 + totalnoNodes)(0)
        Vim2jm1 = modDisp.Array((totalnoNodes - NUMCOLS + 1) - (2 * NUMCOLS) - 1 + totalnoNodes)(0)

        Stress.Array(totalnoNodes - NUMCOLS + 1 - 1)(0) = (((2 * Mu(totalnoNodes - NUMCOLS + 1 - 1) + Lambda(totalnoNodes - NUMCOLS + 1 - 1)) * ((-Uim2j + (4 * Uip1j) - (3 * Uim1j)) / (2 * hx))) + (Lambda(totalnoNodes - NUMCOLS + 1 - 1) * ((-Vim2jm1 + (4 * Vijm1) - (3 * Vim1j)) / (2 * hy))))

        Stress.Array(totalnoNodes - NUMCOLS + 1 - 1)(1) = (((2 * Mu(totalnoNodes - NUMCOLS + 1 - 1) + Lambda(totalnoNodes - NUMCOLS + 1 - 1)) * ((-Vim2jm1 + (4 * Vijm1) - (3 * Vim1j)) / (2 * hy))) + (Lambda(totalnoNodes - NUMCOLS + 1 - 1) * ((-Uim2j + (4 * Uip1j) - (3 * Uim1j)) / (2 * hx))))

        Stress.Array(totalnoNodes - NUMCOLS + 1 - 1)(2) = (Mu(totalnoNodes - NUMCOLS + 1 - 1) * (((-Uim2jm1 + (4 * Uijm1) - (3 * Uim1j)) / (2 * hy)) + ((-Vim2j + (4 * Vip1j) - (3 * Vim1j)) / (2 * hx))))

        ' now bottom right corner...

        Uim1j = modDisp.Array(totalnoNodes - 1)(0)
        ' Row n, column m: Uim1j is the corner node, Uip1j and Uim2j are columns m-1 and m-2, and
        ' Uijm1 and Uim2jm1 are rows n-1 and n-2.
        Uip1j = modDisp.Array(totalnoNodes - 1 - 1)(0)
        Uim2j = modDisp.Array(totalnoNodes - 2 - 1)(0)
        Uijm1 = modDisp.Array(totalnoNodes - NUMCOLS - 1)(0)
        Uim2jm1 = modDisp.Array((totalnoNodes) - (2 * NUMCOLS) - 1)(0)
        Vim1j = modDisp.Array(totalnoNodes - 1 + totalnoNodes)(0)
        Vip1j = modDisp.Array(totalnoNodes - 1 - 1 + totalnoNodes)(0)
        Vim2j = modDisp.Array(totalnoNodes - 2 - 1 + totalnoNodes)(0)
        Vijm1 = modDisp.Array(totalnoNodes - NUMCOLS - 1 + totalnoNodes)(0)
        Vim2jm1 = modDisp.Array((totalnoNodes) - (2 * NUMCOLS) - 1 + totalnoNodes)(0)


        Stress.Array(totalnoNodes - 1)(0) = (((2 * Mu(totalnoNodes - 1) + Lambda(totalnoNodes - 1)) * ((Uim2j - (4 * Uip1j) + (3 * Uim1j)) / (2 * hx))) + (Lambda(totalnoNodes - 1) * ((-Vim2jm1 + (4 * Vijm1) - (3 * Vim1j)) / (2 * hy))))

        Stress.Array(totalnoNodes - 1)(1) = (((2 * Mu(totalnoNodes - 1) + Lambda(totalnoNodes - 1)) * ((-Vim2jm1 + (4 * Vijm1) - (3 * Vim1j)) / (2 * hy))) + (Lambda(totalnoNodes - 1) * ((Uim2j - (4 * Uip1j) + (3 * Uim1j)) / (2 * hx))))

        Stress.Array(totalnoNodes - 1)(2) = (Mu(totalnoNodes - 1) * (((-Uim2jm1 + (4 * Uijm1) - (3 * Uim1j)) / (2 * hy)) + ((Vim2j - (4 * Vip1j) + (3 * Vim1j)) / (2 * hx))))

        ' top left corner

        Uim2j = modDisp.Array(2)(0)
        ' Node 1, row 0, column 0: array entries 0, 1 and 2 are columns 0 to 2, and Uijp2jm1 and
        ' Uim2jm1 are rows 1 and 2 of column 0.
        Uip1j = modDisp.Array(1)(0)
        Uim1j = modDisp.Array(0)(0)
        Uijp2jm1 = modDisp.Array(1 + NUMCOLS - 1)(0)
        Uim2jm1 = modDisp.Array(1 + (2 * NUMCOLS) - 1)(0)

        Vim2j = modDisp.Array(2 + totalnoNodes)(0)
        Vip1j = modDisp.Array(1 + totalnoNodes)(0)
        Vim1j = modDisp.Array(0 + totalnoNodes)(0)
        Vijp2jm1 = modDisp.Array(1 + NUMCOLS - 1 + totalnoNodes)(0)
        Vim2jm1 = modDisp.Array((1 + 2 * NUMCOLS) - 1 + totalnoNodes)(0)

        Stress.Array(0)(0) = (((2 * Mu(0) + Lambda(0)) * ((-Uim2j + (4 * Uip1j) - (3 * Uim1j)) / (2 * hx))) + (Lambda(0) * ((Vim2jm1 - (4 * Vijp2jm1) + (3 * Vim1j)) / (2 * hy))))

        Stress.Array(0)(1) = (((2 * Mu(0) + Lambda(0)) * ((Vim2jm1 - (4 * Vijp2jm1) + (3 * Vim1j)) / (2 * hy))) + (Lambda(0) * ((-Uim2j + (4 * Uip1j) - (3 * Uim1j)) / (2 * hx))))

        Stress.Array(0)(2) = (Mu(0) * (((Uim2jm1 - (4 * Uijp2jm1) + (3 * Uim1j)) / (2 * hy)) + ((-Vim2j + (4 * Vip1j) - (3 * Vim1j)) / (2 * hx))))

        ' buttom left corner.

        Uim1j = modDisp.Array(NUMCOLS - 1)(0)
        ' Node NUMCOLS, row 0, column m: Uip1j and Uim2j are columns m-1 and m-2, and Uijp2jm1 and
        ' Uim2jm1 are rows 1 and 2 of column m.
        Uip1j = modDisp.Array(NUMCOLS - 1 - 1)(0)
        Uim2j = modDisp.Array(NUMCOLS - 2 - 1)(0)
        Uijp2jm1 = modDisp.Array(NUMCOLS + NUMCOLS - 1)(0)
        Uim2jm1 = modDisp.Array(NUMCOLS + (2 * NUMCOLS) - 1)(0)

        Vim1j = modDisp.Array(NUMCOLS - 1 + totalnoNodes)(0)
        Vip1j = modDisp.Array(NUMCOLS - 1 - 1 + totalnoNodes)(0)
        Vim2j = modDisp.Array(NUMCOLS - 2 - 1 + totalnoNodes)(0)
        Vijp2jm1 = modDisp.Array(NUMCOLS + NUMCOLS - 1 + totalnoNodes)(0)
        Vim2jm1 = modDisp.Array(NUMCOLS + (2 * NUMCOLS) - 1 + totalnoNodes)(0)

        Stress.Array(NUMCOLS - 1)(0) = (((2 * Mu(NUMCOLS - 1) + Lambda(NUMCOLS - 1)) * ((Uim2j - (4 * Uip1j) + (3 * Uim1j)) / (2 * hx))) + (Lambda(NUMCOLS - 1) * ((Vim2jm1 - (4 * Vijp2jm1) + (3 * Vim1j)) / (2 * hy))))

        Stress.Array(NUMCOLS - 1)(1) = (((2 * Mu(NUMCOLS - 1) + Lambda(NUMCOLS - 1)) * ((Vim2jm1 - (4 * Vijp2jm1) + (3 * Vim1j)) / (2 * hy))) + (Lambda(NUMCOLS - 1) * ((Uim2j - (4 * Uip1j) + (3 * Uim1j)) / (2 * hx))))

        Stress.Array(NUMCOLS - 1)(2) = (Mu(NUMCOLS - 1) * (((Uim2jm1 - (4 * Uijp2jm1) + (3 * Uim1j)) / (2 * hy)) + ((Vim2j - (4 * Vip1j) + (3 * Vim1j)) / (2 * hx))))


    End Sub

    ''' <summary>
    ''' The thermal part of the normal stresses: Beta*dT on x and on y, and zero on shear. It is
    ''' subtracted from Stress afterwards. Example: Beta = 5e5 and dT = 2 take 1e6 off both normal
    ''' components.
    ''' </summary>
    Public Sub Calculate_Tfield()

        For i = 1 To totalnoNodes

            tfield.Array(i - 1)(0) = Beta(i - 1) * (TempData.Array(i - 1)(0) - RefTemp)
            tfield.Array(i - 1)(1) = Beta(i - 1) * (TempData.Array(i - 1)(0) - RefTemp)
            tfield.Array(i - 1)(2) = 0

        Next i

    End Sub

End Class
