' Computes stresses in a rectangular plate from a file of nodal temperatures, one solve per time
' step, using finite differences on a grid set up in a Windows Forms dialog. Nodes are numbered
' row by row from the top-left corner. Each node has a u unknown at index node−1 and a v unknown
' at node−1+totalnoNodes. btnOK_Click reads the form into fields, builds the coefficient matrix
' once, removes the fixed unknowns and factors the reduced matrix. Then, for every time step, it
' reads temperatures, builds the load vector, solves, puts zeros back at fixed unknowns, computes
' stresses, subtracts the thermal term and writes the results to ResultStress.txt. The routines
' share state only through the form's fields, so AssembleGCM must precede ModifyGCM, which
' disposes GCM, and ReadLoadingData must precede the per-step load and stress routines.
Imports DotNetMatrix

Partial Public Class Main

    ''' <summary>
    ''' Builds the form only; the grid and material fields stay at their defaults until btnOK_Click
    ''' runs AssignVariables and SetBoundaryConditions.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Temperature per node for the current time step, one column, row node−1; ReadLoadingData
    ''' refills it each step, and the load routines and Calculate_Tfield read it.
    ''' </summary>
    Dim TempData As GeneralMatrix
    ''' <summary>
    ''' GCM and GL are the full coefficient matrix and load vector over all 2 × totalnoNodes
    ''' unknowns; modGCM and modGL are the copies with fixed unknowns removed, which is the system
    ''' actually solved.
    ''' </summary>
    Dim GCM, GL, modGCM, modGL As GeneralMatrix
    ''' <summary>
    ''' Full-length displacement vector rebuilt from the reduced solution with zeros at fixed
    ''' unknowns, so Calculate_Stresses can index it by node.
    ''' </summary>
    Dim modDisp As GeneralMatrix
    ''' <summary>
    ''' Factorization of modGCM, computed once per run and reused by every time step because only
    ''' the load vector changes between steps.
    ''' </summary>
    Dim LUDGCM As LUDecomposition
    Dim tempDisp As GeneralMatrix
    ''' <summary>
    ''' Per-node results: column 0 is written out as s,x, column 1 as s,y and column 2 as s,xy.
    ''' </summary>
    Dim Stress As GeneralMatrix
    ''' <summary>
    ''' Thermal term per node, subtracted from Stress after each solve; its third column is always
    ''' zero.
    ''' </summary>
    Dim tfield As GeneralMatrix
    ''' <summary>
    ''' Indices of fixed unknowns in the full system: u entries are node−1 and v entries are
    ''' node−1+totalnoNodes.
    ''' </summary>
    Dim FIXED_Us(), FIXED_Vs() As Integer
    Dim RefTemp As Double   'reference temperature
    Dim ThermalEx As Double 'coefficient of thermal expansion
    Dim ElasMod As Double   'Elastic modulus
    Dim PoissonR As Double  'Poisson's ratio
    Dim Density As Double   'Density
    Dim SpecificH As Double 'specific heat
    Dim Conductivity As Double 'Thermal conductivity
    ''' <summary>
    ''' Plate width and height, and the grid spacing in x and y.
    ''' </summary>
    Dim Lx, Ly, hx, hy As Double
    Dim deltim As Double = 1
    Dim TOTALTIME As Integer
    ''' <summary>
    ''' m and n are the interval counts across and down, NUMCOLS the nodes per row, MATRIXDIM the
    ''' full unknown count and ReducedMATDIM the count after fixed unknowns are removed.
    ''' </summary>
    Dim n, m, NoIntNodes, totalnoNodes, NUMCOLS, MATRIXDIM, ReducedMATDIM As Integer
    ''' <summary>
    ''' Derived material constants set by AssignVariables and used by assembly, loads and stresses.
    ''' </summary>
    Dim Beta, Kappa, Lambda, Mu As Double
    ''' <summary>
    ''' fileloc is set by btnBrowse_Click; the stream and reader stay open across the time-step
    ''' loop, so each ReadLoadingData call continues where the previous one stopped.
    ''' </summary>
    Dim fileloc As System.IO.FileInfo
    Dim fsILoad As System.IO.FileStream
    Dim rILoad As System.IO.StreamReader
#Region "Startup Procedures"
    Public Sub AssignVariables()
        Lx = Convert.ToDouble(txtLx.Text)
        Ly = Convert.ToDouble(txtLy.Text)
        hx = Convert.ToDouble(txthx.Text)
        hy = Convert.ToDouble(txthy.Text)
        ' Assigning the Double quotient to an Integer rounds it to the nearest whole number, so a
        ' spacing that does not divide the length evenly still gives a whole count, e.g. 1 / 0.3
        ' gives 3.
        n = Ly / hy
        m = Lx / hx
        ' Nodes not on any edge; 3 in the example above.
        NoIntNodes = (n - 1) * (m - 1)
        totalnoNodes = (m + 1) * (n + 1)
        NUMCOLS = m + 1
        MATRIXDIM = 2 * (totalnoNodes) 'Total degrees of freedom
        ' The corner labels show corner node numbers; with the example above they read 1, 5, 11
        ' and 15, because nodes run row by row from the top-left.
        lblUL.Text = "# 1"
        lblUR.Text = "# " + (NUMCOLS).ToString
        lblBL.Text = "# " + (totalnoNodes - NUMCOLS + 1).ToString
        lblBR.Text = "# " + (totalnoNodes).ToString

        RefTemp = Convert.ToDouble(txtRefTemp.Text)
        ThermalEx = Convert.ToDouble(txtAlpha.Text)
        ElasMod = Convert.ToDouble(txtElasticModulus.Text)
        PoissonR = Convert.ToDouble(txtPoissonR.Text)
        Density = Convert.ToDouble(txtDensity.Text)
        SpecificH = Convert.ToDouble(txtSpecificHeat.Text)
        Conductivity = Convert.ToDouble(txtConductivity.Text)

        ' Beta turns a temperature rise above RefTemp into the thermal stress used by the loads
        ' and Calculate_Tfield. Example: alpha = 1e-5, E = 200 and nu = 0.25 give 1e-5 × 200 / 0.5
        ' = 0.004. PoissonR = 0.5 makes the divisor zero here and in Lambda, which gives infinite
        ' Doubles rather than an exception.
        Beta = ThermalEx * ElasMod / (1 - 2 * PoissonR)
        Kappa = Conductivity / (Density * SpecificH)
        ' Lambda and Mu are the Lamé constants from E and nu; with E = 200 and nu = 0.25 both come
        ' to 80.
        Lambda = ElasMod * PoissonR / ((1 + PoissonR) * (1 - 2 * PoissonR))
        Mu = ElasMod / (2 * (1 + PoissonR))

    End Sub

    ''' <summary>
    ''' Turns the 1-based node numbers in lstNU and lstNV into indices of fixed unknowns and sets
    ''' ReducedMATDIM. It must run after AssignVariables because the v indices are offset by
    ''' totalnoNodes. Example: with 15 nodes, fixing u at node 1 and v at node 5 gives FIXED_Us =
    ''' {0} and FIXED_Vs = {19}.
    ''' </summary>
    Public Sub SetBoundaryConditions()

        Dim numfixedus = lstNU.Items.Count
        Dim numfixedvs = lstNV.Items.Count
        ReDim FIXED_Us(numfixedus - 1)
        ReDim FIXED_Vs(numfixedvs - 1)
        For i As Integer = 0 To numfixedus - 1
            ' CInt throws if an entry is not numeric; btnFixU_Click adds whole numbers as text.
            FIXED_Us(i) = CInt(lstNU.Items(i)) - 1
        Next
        For i As Integer = 0 To numfixedvs - 1
            ' v unknowns follow all u unknowns, hence the totalnoNodes offset.
            FIXED_Vs(i) = CInt(lstNV.Items(i)) + (totalnoNodes) - 1
        Next

        ' Each distinct list entry is subtracted once, so this count matches the rows ModifyGCM
        ' keeps even when a node is listed twice in the same list. Empty lists give zero-length
        ' arrays, and the search loops then run zero times.
        ReducedMATDIM = MATRIXDIM - CountDistinct(FIXED_Us) - CountDistinct(FIXED_Vs)
    End Sub

    ''' <summary>
    ''' Counts each value once by keeping an element only when IndexOf finds its first occurrence at
    ''' its own position. Example: {3, 7, 3} gives 2, because the second 3 is first found at index
    ''' 0.
    ''' </summary>
    Private Function CountDistinct(ByVal values() As Integer) As Integer
        Dim count As Integer = 0
        For i As Integer = 0 To values.GetUpperBound(0)
            If System.Array.IndexOf(values, values(i)) = i Then count += 1
        Next
        Return count
    End Function

#End Region

    ''' <summary>
    ''' Runs the whole analysis: inputs, boundary conditions and one factorization, then one solve
    ''' per time step, writing stresses to ResultStress.txt in the application folder.
    ''' Application.DoEvents keeps the form responsive, and btnOK stays disabled so it cannot be
    ''' clicked again during the run.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' fileloc is set only by btnBrowse_Click, so the file must be chosen before running.
        If fileloc Is Nothing Then
            MessageBox.Show("Please select a thermal loading file first.", "Input File Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        btnOK.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        AssignVariables()
        SetBoundaryConditions()
        fsILoad = New System.IO.FileStream(fileloc.FullName, IO.FileMode.Open)
        rILoad = New System.IO.StreamReader(fsILoad)

        Try
            ' The first line of the loading file is the number of time steps, converted implicitly
            ' from text. A non-numeric line, or an empty file where ReadLine returns Nothing,
            ' throws here, and the run is abandoned with both streams closed.
            TOTALTIME = rILoad.ReadLine().Trim
        Catch ex As Exception
            MessageBox.Show(ex.Message, "File Reading Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            If Not rILoad Is Nothing Then rILoad.Close()
            If Not fsILoad Is Nothing Then fsILoad.Close()
            btnOK.Enabled = True
            Me.Cursor = Cursors.Default
            Return
        End Try

        lblInfo.Text = "Assembling, please wait..."
        ' New matrices are created on every run; this matters because ModifyGCM disposed the
        ' previous GCM.
        GCM = New GeneralMatrix(MATRIXDIM, MATRIXDIM, 0)
        GL = New GeneralMatrix(MATRIXDIM, 1)
        TempData = New GeneralMatrix(totalnoNodes, 1)
        Stress = New GeneralMatrix(totalnoNodes, 3)
        tfield = New GeneralMatrix(totalnoNodes, 3)

        ' FileMode.Create replaces any ResultStress.txt left by an earlier run.
        Dim fsDump As New System.IO.FileStream(Application.StartupPath + "\ResultStress.txt", IO.FileMode.Create)
        Dim mywriter As New System.IO.StreamWriter(fsDump)
        Dim Comma As Char = ","
        Dim mystring As String
        Application.DoEvents()
        Dim stepper As Integer = 0
        ProgressBar1.Value = 0
        ' The bar advances by 10 every tenth step, so with TOTALTIME = 25 it ends at 20 of 25
        ' rather than full.
        ProgressBar1.Maximum = TOTALTIME
        ' Order matters: ModifyGCM reads GCM and then disposes it, and the factorization needs the
        ' reduced matrix.
        AssembleGCM()
        ModifyGCM()
        lblInfo.Text = "Performing LU Decomposition, please wait..."
        Application.DoEvents()
        ' Factoring once outside the loop means each step only has to substitute through the
        ' stored factors.
        LUDGCM = modGCM.LUD

        lblInfo.Text = "Analyzing, please wait..."
        Application.DoEvents()

        Try
        ' Within a step, ReadLoadingData must come first because the load vector and the thermal
        ' term read TempData. ModifyDisplacementM must follow the solve because Calculate_Stresses
        ' indexes the full-length modDisp.
        For t = 1 To TOTALTIME
            stepper += 1

            ReadLoadingData()
            AssembleGL()
            ModifyGL()
            ' The result holds values only for kept unknowns, in the order ModifyGL produced.
            tempDisp = LUDGCM.Solve(modGL)
            ModifyDisplacementM()
            Calculate_Stresses()
            Calculate_Tfield()
            ' Removes Beta × (T − RefTemp) from both normal stresses; the shear stays as computed
            ' because tfield's third column is zero.
            Stress.SubtractEquals(tfield)

            ' Each step is written as one set line followed by three dnsol lines per node, giving
            ' the 1-based node number, a component and the value; a 15-node grid writes 46 lines
            ' per step.
            mystring = "set," + t.ToString + ControlChars.NewLine
            For i As Integer = 0 To totalnoNodes - 1
                ' Double.ToString uses the current culture, so the decimal separator in the output
                ' follows the machine's settings.
                mystring += "dnsol," + (i + 1).ToString + ",s,x," + Stress.Array(i)(0).ToString + ControlChars.NewLine
                mystring += "dnsol," + (i + 1).ToString + ",s,y," + Stress.Array(i)(1).ToString + ControlChars.NewLine
                mystring += "dnsol," + (i + 1).ToString + ",s,xy," + Stress.Array(i)(2).ToString + ControlChars.NewLine
            Next
            mywriter.Write(mystring)
            ' Progress is shown only every tenth step, which keeps UI updates few.
            If stepper Mod 10 = 0 Then
                ProgressBar1.Value += 10
                lblInfo.Text = "Executing time step: " + stepper.ToString
            End If
            Application.DoEvents()
        Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "File Reading Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            mywriter.Close()
            fsDump.Close()
            rILoad.Close()
            fsILoad.Close()
            btnOK.Enabled = True
            Me.Cursor = Cursors.Default
            Return
        End Try

        ' Closing the writer flushes its buffered text to ResultStress.txt.
        mywriter.Close()
        fsDump.Close()
        rILoad.Close()
        fsILoad.Close()

        lblInfo.Text = "Analysis Complete!"
        Application.DoEvents()
        btnOK.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Fills GCM with the difference-equation coefficients for every node. Row node−1 holds the u
    ''' equation and row node−1+totalnoNodes the v equation. Each of the seven stencil entries j
    ''' adds four coefficients, linking those two rows to another node's u and v columns. Nodes fall
    ''' into nine groups (interior, four edges without corners, four corners), and each group takes
    ''' its own coefficient set from B.
    ''' </summary>
    Public Sub AssembleGCM()
        Dim B() As MyNode
        Dim row1, row2, iColumn1, iColumn2, StartNode, EndNode As Integer

        ' Clears the matrix explicitly, so the += assembly below starts from zero.
        For i As Integer = 0 To GCM.RowDimension - 1
            For j As Integer = 0 To GCM.ColumnDimension - 1
                GCM.Array(i)(j) = 0
            Next
        Next

        ' StartNode is the second node of the second row and EndNode the second-to-last node of
        ' the second-to-last row; with NUMCOLS = 5 and 15 nodes that is 7 to 9.
        StartNode = m + 3
        EndNode = totalnoNodes - (m + 2)
        B = MyFunctions.Get_EqnCoefMatrix(Lambda, Mu, hx, hy)

        For i As Integer = StartNode To EndNode
            ' Remainder 0 marks the last column and remainder 1 the first, so edge nodes inside
            ' the range are skipped here and handled by the loops below.
            If i Mod NUMCOLS = 0 Or i Mod NUMCOLS = 1 Then Continue For
            row1 = i - 1
            row2 = i - 1 + (totalnoNodes)
            For j As Integer = 0 To 6
                iColumn1 = MyFunctions.Get_ColNumberInt9(i, j, NUMCOLS)
                ' A column of −1 from Get_ColNumberInt9 means that stencil entry is not used for
                ' this node, so nothing is added.
                If iColumn1 = -1 Then Continue For
                iColumn2 = iColumn1 + totalnoNodes
                GCM.Array(row1)(iColumn1) += B(j).u.Coef_FEu
                GCM.Array(row1)(iColumn2) += B(j).v.Coef_FEu
                GCM.Array(row2)(iColumn1) += B(j).u.Coef_FEv
                GCM.Array(row2)(iColumn2) += B(j).v.Coef_FEv
            Next
        Next

        ' Right edge without corners: nodes 2·NUMCOLS, 3·NUMCOLS and so on down to the
        ' second-to-last row; only node 10 in the 15-node example.
        For i As Integer = 2 * NUMCOLS To totalnoNodes - NUMCOLS Step NUMCOLS
            row1 = i - 1
            row2 = row1 + totalnoNodes
            For j As Integer = 0 To 6
                ' Edge and corner loops do not test for −1; they exclude entries by j instead, so
                ' each skip list must cover every entry for which Get_ColNumberInt9 gives no valid
                ' column, or the indexing below fails.
                If j = 0 Or j = 5 Then Continue For
                iColumn1 = MyFunctions.Get_ColNumberInt9(i, j, NUMCOLS)
                iColumn2 = iColumn1 + totalnoNodes

                GCM.Array(row1)(iColumn1) += B(j).u.Coef_RightBu
                GCM.Array(row1)(iColumn2) += B(j).v.Coef_RightBu
                GCM.Array(row2)(iColumn1) += B(j).u.Coef_RightBv
                GCM.Array(row2)(iColumn2) += B(j).v.Coef_RightBv
            Next
        Next

        ' Left edge without corners: nodes NUMCOLS+1, 2·NUMCOLS+1 and so on; node 6 in the 15-node
        ' example. It skips j = 1 and 6.
        For i As Integer = NUMCOLS + 1 To totalnoNodes - 2 * NUMCOLS + 1 Step NUMCOLS
            row1 = i - 1
            row2 = row1 + totalnoNodes
            For j As Integer = 0 To 6
                If j = 1 Or j = 6 Then Continue For
                iColumn1 = MyFunctions.Get_ColNumberInt9(i, j, NUMCOLS)
                iColumn2 = iColumn1 + totalnoNodes

                GCM.Array(row1)(iColumn1) += B(j).u.Coef_LeftBu
                GCM.Array(row1)(iColumn2) += B(j).v.Coef_LeftBu
                GCM.Array(row2)(iColumn1) += B(j).u.Coef_LeftBv
                GCM.Array(row2)(iColumn2) += B(j).v.Coef_LeftBv
            Next
        Next

        ' Bottom row without corners, e.g. nodes 12 to 14 of 15; it skips j = 3 and 5.
        For i As Integer = totalnoNodes - NUMCOLS + 2 To totalnoNodes - 1
            row1 = i - 1
            row2 = row1 + totalnoNodes
            For j As Integer = 0 To 6
                If j = 3 Or j = 5 Then Continue For
                iColumn1 = MyFunctions.Get_ColNumberInt9(i, j, NUMCOLS)
                iColumn2 = iColumn1 + totalnoNodes

                GCM.Array(row1)(iColumn1) += B(j).u.Coef_DownBu
                GCM.Array(row1)(iColumn2) += B(j).v.Coef_DownBu
                GCM.Array(row2)(iColumn1) += B(j).u.Coef_DownBv
                GCM.Array(row2)(iColumn2) += B(j).v.Coef_DownBv
            Next
        Next

        ' Top row without corners, nodes 2 to NUMCOLS−1; it skips j = 4 and 6.
        For i As Integer = 2 To NUMCOLS - 1
            row1 = i - 1
            row2 = row1 + totalnoNodes
            For j As Integer = 0 To 6
                If j = 4 Or j = 6 Then Continue For
                iColumn1 = MyFunctions.Get_ColNumberInt9(i, j, NUMCOLS)
                iColumn2 = iColumn1 + totalnoNodes

                GCM.Array(row1)(iColumn1) += B(j).u.Coef_UpBu
                GCM.Array(row1)(iColumn2) += B(j).v.Coef_UpBu
                GCM.Array(row2)(iColumn1) += B(j).u.Coef_UpBv
                GCM.Array(row2)(iColumn2) += B(j).v.Coef_UpBv
            Next
        Next

        ' bottom left corner node
        row1 = totalnoNodes - NUMCOLS + 1 - 1
        row2 = row1 + totalnoNodes
        ' Each corner skips the union of the j values skipped by its two edges; here that is left
        ' {1, 6} plus bottom {3, 5}.
        For j As Integer = 0 To 6
            If j = 1 Or j = 3 Or j = 5 Or j = 6 Then Continue For
            iColumn1 = MyFunctions.Get_ColNumberInt9(totalnoNodes - NUMCOLS + 1, j, NUMCOLS)
            iColumn2 = iColumn1 + totalnoNodes

            GCM.Array(row1)(iColumn1) += B(j).u.Coef_BLCu
            GCM.Array(row1)(iColumn2) += B(j).v.Coef_BLCu
            GCM.Array(row2)(iColumn1) += B(j).u.Coef_BLCv
            GCM.Array(row2)(iColumn2) += B(j).v.Coef_BLCv
        Next

        ' bottom right corner node
        row1 = totalnoNodes - 1
        row2 = row1 + totalnoNodes
        For j As Integer = 0 To 6
            ' Union of right edge {0, 5} and bottom row {3, 5}.
            If (j = 0 Or j = 3 Or j = 5) Then Continue For

            iColumn1 = MyFunctions.Get_ColNumberInt9(totalnoNodes, j, NUMCOLS)
            iColumn2 = iColumn1 + totalnoNodes

            GCM.Array(row1)(iColumn1) += B(j).u.Coef_BRCu
            GCM.Array(row1)(iColumn2) += B(j).v.Coef_BRCu
            GCM.Array(row2)(iColumn1) += B(j).u.Coef_BRCv
            GCM.Array(row2)(iColumn2) += B(j).v.Coef_BRCv
        Next

        ' top left corner node
        row1 = 0
        row2 = row1 + totalnoNodes
        For j As Integer = 0 To 6
            ' Node 1: union of left edge {1, 6} and top row {4, 6}.
            If (j = 1 Or j = 4 Or j = 6) Then Continue For

            iColumn1 = MyFunctions.Get_ColNumberInt9(1, j, NUMCOLS)
            iColumn2 = iColumn1 + totalnoNodes

            GCM.Array(row1)(iColumn1) += B(j).u.Coef_ULCu
            GCM.Array(row1)(iColumn2) += B(j).v.Coef_ULCu
            GCM.Array(row2)(iColumn1) += B(j).u.Coef_ULCv
            GCM.Array(row2)(iColumn2) += B(j).v.Coef_ULCv
        Next

        ' top right corner node
        row1 = NUMCOLS - 1
        row2 = row1 + totalnoNodes
        For j As Integer = 0 To 6
            ' Node NUMCOLS: union of right edge {0, 5} and top row {4, 6}.
            If (j = 0 Or j = 4 Or j = 5 Or j = 6) Then Continue For

            iColumn1 = MyFunctions.Get_ColNumberInt9(NUMCOLS, j, NUMCOLS)
            iColumn2 = iColumn1 + totalnoNodes

            GCM.Array(row1)(iColumn1) += B(j).u.Coef_URCu
            GCM.Array(row1)(iColumn2) += B(j).v.Coef_URCu
            GCM.Array(row2)(iColumn1) += B(j).u.Coef_URCv
            GCM.Array(row2)(iColumn2) += B(j).v.Coef_URCv
        Next
    End Sub
    ''' <summary>
    ''' Builds the load vector from the current TempData, with the same nine node groups and row
    ''' layout as AssembleGCM. Interior rows get central temperature differences. Edge and corner
    ''' rows use one-sided differences and add 2/h times Get_Traction in the direction across that
    ''' edge.
    ''' </summary>
    Public Sub AssembleGL()
        Dim row1, row2, StartNode, EndNode As Integer
        ' Cleared every step, because the loops accumulate with +=.
        For i As Integer = 0 To GL.RowDimension - 1
            GL.Array(i)(0) = 0
        Next

        StartNode = m + 3
        EndNode = totalnoNodes - (m + 2)

        For i As Integer = StartNode To EndNode
            If i Mod NUMCOLS = 0 Or i Mod NUMCOLS = 1 Then Continue For
            row1 = i - 1
            row2 = row1 + totalnoNodes

            ' Example: with Beta = 0.004, hx = 0.25 and temperatures 30 east and 10 west,
            ' Get_BodyLoad_x gives 0.004 × 20 / 0.5 = 0.16.
            GL.Array(row1)(0) += Get_BodyLoad_x(i)

            GL.Array(row2)(0) += Get_BodyLoad_y(i)
        Next
        'case 2
        For i As Integer = 2 * NUMCOLS To totalnoNodes - NUMCOLS Step NUMCOLS
            row1 = i - 1
            row2 = row1 + totalnoNodes

            ' Right edge: the backward x difference enters with a minus sign, and the v row takes
            ' the central y difference negated.
            GL.Array(row1)(0) += (Get_BodyLoad_xBackward(i)) * (-1) + (2 / hx) * (Get_Traction(i))

            GL.Array(row2)(0) += (Get_BodyLoad_y(i)) * (-1)
        Next
        'case 3
        For i As Integer = NUMCOLS + 1 To totalnoNodes - 2 * NUMCOLS + 1 Step NUMCOLS
            row1 = i - 1
            row2 = row1 + totalnoNodes

            ' Left edge: the forward x difference and the traction term are both added with a plus
            ' sign.
            GL.Array(row1)(0) += Get_BodyLoad_xForward(i) + 2 / hx * (Get_Traction(i))

            GL.Array(row2)(0) += Get_BodyLoad_y(i)
        Next
        'case 4
        For i As Integer = totalnoNodes - NUMCOLS + 2 To totalnoNodes - 1
            row1 = i - 1
            row2 = row1 + totalnoNodes

            GL.Array(row1)(0) += Get_BodyLoad_x(i)

            ' Bottom row: the y difference is forward, using the node above, since there is no
            ' node below.
            GL.Array(row2)(0) += Get_BodyLoad_yForward(i) + 2 / hy * (Get_Traction(i))
        Next
        'case 5
        For i As Integer = 2 To NUMCOLS - 1
            row1 = i - 1
            row2 = row1 + totalnoNodes
            ' Top row: both rows are negated, and the y difference uses the node below.
            GL.Array(row1)(0) += (Get_BodyLoad_x(i)) * (-1)
            GL.Array(row2)(0) += (Get_BodyLoad_yBackward(i)) * (-1) + 2 / hy * (Get_Traction(i))
        Next

        ' bottom left corner node
        row1 = totalnoNodes - NUMCOLS + 1 - 1
        row2 = row1 + totalnoNodes

        ' Corners combine a one-sided difference in each direction with a traction term in both
        ' rows.
        GL.Array(row1)(0) += Get_BodyLoad_xForward(totalnoNodes - NUMCOLS + 1) + 2 / hx * (Get_Traction(totalnoNodes - NUMCOLS + 1))

        GL.Array(row2)(0) += Get_BodyLoad_yForward(totalnoNodes - NUMCOLS + 1) + 2 / hy * (Get_Traction(totalnoNodes - NUMCOLS + 1))

        'bottom right corner node
        row1 = totalnoNodes - 1
        row2 = row1 + totalnoNodes

        GL.Array(row1)(0) += (-Get_BodyLoad_xBackward(totalnoNodes) + 2 / hx * (Get_Traction(totalnoNodes)))

        GL.Array(row2)(0) += (Get_BodyLoad_yForward(totalnoNodes) + 2 / hy * (Get_Traction(totalnoNodes)))

        ' top left corner node
        row1 = 0
        row2 = row1 + totalnoNodes

        GL.Array(row1)(0) += (Get_BodyLoad_xForward(1) + 2 / hx * (Get_Traction(1)))

        GL.Array(row2)(0) += (-Get_BodyLoad_yBackward(1) + 2 / hy * (Get_Traction(1)))

        ' top right corner node
        row1 = NUMCOLS - 1
        row2 = row1 + totalnoNodes

        GL.Array(row1)(0) += (-Get_BodyLoad_xBackward(NUMCOLS) + 2 / hx * (Get_Traction(NUMCOLS)))

        GL.Array(row2)(0) += (-Get_BodyLoad_yBackward(NUMCOLS) + 2 / hy * (Get_Traction(NUMCOLS)))
    End Sub

    ''' <summary>
    ''' The file must hold one block of totalnoNodes lines per step, in node order. The temperature
    ''' is the second field, split on comma, tab or semicolon. A shorter line or end of file throws
    ''' here, and btnOK_Click reports it.
    ''' </summary>
    Public Sub ReadLoadingData()
        ' Any of the three separators may be used; consecutive separators give empty fields, which
        ' shifts which text lands in field 1.
        Dim sep() As Char = {","c, ControlChars.Tab, ";"c}
        Dim mystring As String
        For i As Integer = 0 To TempData.RowDimension - 1
            mystring = rILoad.ReadLine()
            Dim sField() As String = mystring.Split(sep)
            ' The text is converted to Double implicitly, so a non-numeric field throws. Other
            ' fields are ignored, so line order alone decides which node gets the value.
            TempData.Array(i)(0) = sField(1)
        Next
    End Sub

    ''' <summary>
    ''' One-sided x difference toward the west: Beta × (T(node) − T(node−1)) / hx; RefTemp cancels,
    ''' and the node must not be in the first column.
    ''' </summary>
    Public Function Get_BodyLoad_xBackward(ByVal node_id As Integer) As Double
        Dim value As Double = 0
        Dim UiP1, UiM1 As Double
        UiP1 = TempData.Array(node_id - 1)(0) - RefTemp
        UiM1 = TempData.Array(node_id - 1 - 1)(0) - RefTemp
        value = Beta * (UiP1 - UiM1) / hx
        Return value
    End Function
    ''' <summary>
    ''' Central x difference: Beta × (T(node+1) − T(node−1)) / (2·hx), so it needs neighbours on
    ''' both sides.
    ''' </summary>
    Public Function Get_BodyLoad_x(ByVal node_id As Integer) As Double
        Dim value As Double = 0
        Dim UiP1, UiM1 As Double
        UiP1 = TempData.Array(node_id + 1 - 1)(0) - RefTemp
        UiM1 = TempData.Array(node_id - 1 - 1)(0) - RefTemp
        value = Beta * (UiP1 - UiM1) / (2 * hx)
        Return value
    End Function
    ''' <summary>
    ''' One-sided x difference toward the east: Beta × (T(node+1) − T(node)) / hx.
    ''' </summary>
    Public Function Get_BodyLoad_xForward(ByVal node_id As Integer) As Double
        Dim value As Double = 0
        Dim UiP1, UiM1 As Double
        UiP1 = TempData.Array(node_id + 1 - 1)(0) - RefTemp
        UiM1 = TempData.Array(node_id - 1)(0) - RefTemp
        value = Beta * (UiP1 - UiM1) / hx
        Return value
    End Function
    ''' <summary>
    ''' One-sided y difference using the node below: Beta × (T(node) − T(node+NUMCOLS)) / hy. Rows
    ''' are numbered from the top, so this is the value above minus the value below, matching the
    ''' upward y used throughout.
    ''' </summary>
    Public Function Get_BodyLoad_yBackward(ByVal node_id As Integer) As Double
        Dim value As Double = 0
        Dim UiP1, UiM1 As Double
        UiM1 = TempData.Array(node_id + NUMCOLS - 1)(0) - RefTemp
        UiP1 = TempData.Array(node_id - 1)(0) - RefTemp
        value = Beta * (UiP1 - UiM1) / hy
        Return value
    End Function
    ''' <summary>
    ''' Central y difference: Beta × (T(node−NUMCOLS) − T(node+NUMCOLS)) / (2·hy), i.e. the node
    ''' above minus the node below.
    ''' </summary>
    Public Function Get_BodyLoad_y(ByVal node_id As Integer) As Double
        Dim value As Double = 0
        Dim UiP1, UiM1 As Double
        UiM1 = TempData.Array(node_id + NUMCOLS - 1)(0) - RefTemp
        UiP1 = TempData.Array(node_id - NUMCOLS - 1)(0) - RefTemp
        value = Beta * (UiP1 - UiM1) / (2 * hy)
        Return value
    End Function
    ''' <summary>
    ''' One-sided y difference using the node above: Beta × (T(node−NUMCOLS) − T(node)) / hy.
    ''' </summary>
    Public Function Get_BodyLoad_yForward(ByVal node_id As Integer) As Double
        Dim value As Double = 0
        Dim UiP1, UiM1 As Double
        UiM1 = TempData.Array(node_id - 1)(0) - RefTemp
        UiP1 = TempData.Array(node_id - NUMCOLS - 1)(0) - RefTemp
        value = Beta * (UiP1 - UiM1) / hy
        Return value
    End Function
    ''' <summary>
    ''' Beta times the node's own rise over RefTemp; T = 45, RefTemp = 20 and Beta = 0.004 give 0.1.
    ''' </summary>
    Public Function Get_Traction(ByVal node_id As Integer) As Double
        Dim value As Double = 0
        Dim Ui As Double
        Ui = TempData.Array(node_id - 1)(0) - RefTemp
        value = Beta * Ui
        Return value
    End Function
    ''' <summary>
    ''' Copies GCM into modGCM, leaving out every row and column whose index is a fixed unknown and
    ''' keeping the rest in their original order. The counters a and b advance only on kept indices,
    ''' so the result fills the ReducedMATDIM square that SetBoundaryConditions sized. Example: 30
    ''' unknowns with fixed {0, 10} and {15} give a 27 × 27 matrix. The scan costs MATRIXDIM² times
    ''' the number of fixed entries.
    ''' </summary>
    Public Sub ModifyGCM()
        modGCM = New GeneralMatrix(ReducedMATDIM, ReducedMATDIM, 0)
        Dim a, b As Integer
        a = 0
        b = 0
        Dim unmatchu As Boolean = False
        Dim unmatchv As Boolean = False
        ' The flags record whether i is in either fixed list; they are reset after each test, or a
        ' match would carry over to the next index.
        For i As Integer = 0 To (totalnoNodes * 2) - 1
            For j As Integer = 0 To FIXED_Us.GetUpperBound(0)
                If FIXED_Us(j) = i Then unmatchu = True : Exit For
            Next
            For j As Integer = 0 To FIXED_Vs.GetUpperBound(0)
                If FIXED_Vs(j) = i Then unmatchv = True : Exit For
            Next

            If Not unmatchu And Not unmatchv Then
                ' Columns use the same membership test as rows, so kept columns line up with kept
                ' rows and with the order used by ModifyGL and ModifyDisplacementM.
                For q As Integer = 0 To ((totalnoNodes * 2) - 1)
                    For j As Integer = 0 To FIXED_Us.GetUpperBound(0)
                        If FIXED_Us(j) = q Then unmatchu = True : Exit For
                    Next
                    For j As Integer = 0 To FIXED_Vs.GetUpperBound(0)
                        If FIXED_Vs(j) = q Then unmatchv = True : Exit For
                    Next
                    If Not unmatchu And Not unmatchv Then
                        modGCM.Array(a)(b) = GCM.Array(i)(q)
                        b += 1
                    End If
                    unmatchu = False
                    unmatchv = False
                Next
                a += 1
                b = 0
            End If
            unmatchu = False
            unmatchv = False
        Next

        ' GCM is released here, so nothing after this may read it; btnOK_Click builds a new one on
        ' each run.
        GCM.Dispose()
    End Sub
    ''' <summary>
    ''' Builds modGL from GL with the same filter as ModifyGCM, so entry a lines up with row a of
    ''' modGCM; it runs every step because GL changes with temperature.
    ''' </summary>
    Public Sub ModifyGL()
        modGL = New GeneralMatrix(ReducedMATDIM, 1)
        Dim a As Integer
        a = 0
        Dim unmatchu As Boolean = False
        Dim unmatchv As Boolean = False
        For i As Integer = 0 To (totalnoNodes * 2) - 1
            For j As Integer = 0 To FIXED_Us.GetUpperBound(0)
                If FIXED_Us(j) = i Then unmatchu = True : Exit For
            Next
            For j As Integer = 0 To FIXED_Vs.GetUpperBound(0)
                If FIXED_Vs(j) = i Then unmatchv = True : Exit For
            Next

            If Not unmatchu And Not unmatchv Then
                modGL.Array(a)(0) = GL.Array(i)(0)
                a += 1
            End If
            unmatchu = False
            unmatchv = False
        Next

    End Sub
    ''' <summary>
    ''' Expands the reduced solution back to all MATRIXDIM unknowns. a walks the full vector and b
    ''' the reduced one; at a fixed index a zero is written, and b is decremented so the later
    ''' increment leaves it unchanged. Example: with fixed {0}, index 0 gets 0 and index 1 gets
    ''' tempDisp(0).
    ''' </summary>
    Public Sub ModifyDisplacementM()
        modDisp = New GeneralMatrix(MATRIXDIM, 1)
        Dim a, b As Integer
        a = 0
        b = 0
        Dim unmatchu As Boolean = False
        Dim unmatchv As Boolean = False
        For i As Integer = 0 To (MATRIXDIM) - 1
            For j As Integer = 0 To FIXED_Us.GetUpperBound(0)
                If FIXED_Us(j) = i Then unmatchu = True : Exit For
            Next
            For j As Integer = 0 To FIXED_Vs.GetUpperBound(0)
                If FIXED_Vs(j) = i Then unmatchv = True : Exit For
            Next

            If unmatchu Or unmatchv Then
                modDisp.Array(a)(0) = 0
                b -= 1
            Else
                modDisp.Array(a)(0) = tempDisp.Array(b)(0)
            End If

            a += 1
            b += 1
            unmatchu = False
            unmatchv = False
        Next
    End Sub
    ''' <summary>
    ''' Computes stresses at every node from modDisp. The x stress is (2·Mu + Lambda)·du/dx +
    ''' Lambda·dv/dy, the y stress swaps the roles, and the shear is Mu·(du/dy + dv/dx). Interior
    ''' nodes use central differences; edge and corner nodes use three-point one-sided formulas in
    ''' any direction that would leave the grid. The nine node groups match AssembleGCM, so every
    ''' node's row is rewritten each step.
    ''' </summary>
    Public Sub Calculate_Stresses()
        Dim U_C, U_W, U_E, U_WW, U_EE, U_N, U_S, U_NN, U_SS, V_C, V_W, V_E, V_WW, V_EE, V_N, V_S, V_NN, V_SS As Double
        Dim StartNode, EndNode As Integer
        StartNode = m + 3
        EndNode = totalnoNodes - (m + 2)

        'case 1 : Internal nodes
        For i As Integer = StartNode To EndNode
            If i Mod NUMCOLS = 0 Or i Mod NUMCOLS = 1 Then Continue For

            U_E = modDisp.Array(i + 1 - 1)(0)
            U_W = modDisp.Array(i - 1 - 1)(0)
            ' North is node−NUMCOLS, the row above, so (north − south) / (2·hy) is the derivative
            ' with y increasing upward.
            U_N = modDisp.Array(i - NUMCOLS - 1)(0)
            U_S = modDisp.Array(i + NUMCOLS - 1)(0)
            ' v values sit totalnoNodes further along in modDisp.
            V_E = modDisp.Array(i + 1 - 1 + totalnoNodes)(0)
            V_W = modDisp.Array(i - 1 - 1 + totalnoNodes)(0)
            V_N = modDisp.Array(i - NUMCOLS - 1 + totalnoNodes)(0)
            V_S = modDisp.Array(i + NUMCOLS - 1 + totalnoNodes)(0)

            Stress.Array(i - 1)(0) = (2 * Mu + Lambda) * ((U_E - U_W) / (2 * hx)) + Lambda * ((V_N - V_S) / (2 * hy))
            Stress.Array(i - 1)(1) = (2 * Mu + Lambda) * ((V_N - V_S) / (2 * hy)) + Lambda * ((U_E - U_W) / (2 * hx))
            Stress.Array(i - 1)(2) = Mu * ((U_N - U_S) / (2 * hy) + (V_E - V_W) / (2 * hx))

        Next

        ' case 2
        For i As Integer = 2 * NUMCOLS To totalnoNodes - NUMCOLS Step NUMCOLS
            U_C = modDisp.Array(i - 1)(0)
            U_W = modDisp.Array(i - 1 - 1)(0)
            U_WW = modDisp.Array(i - 2 - 1)(0)
            U_N = modDisp.Array(i - NUMCOLS - 1)(0)
            U_S = modDisp.Array(i + NUMCOLS - 1)(0)
            V_C = modDisp.Array(i - 1 + totalnoNodes)(0)
            V_W = modDisp.Array(i - 1 - 1 + totalnoNodes)(0)
            V_WW = modDisp.Array(i - 2 - 1 + totalnoNodes)(0)
            V_N = modDisp.Array(i - NUMCOLS - 1 + totalnoNodes)(0)
            V_S = modDisp.Array(i + NUMCOLS - 1 + totalnoNodes)(0)

            ' (WW − 4·W + 3·C) / (2·hx) is the three-point backward difference: C = 3, W = 2, WW =
            ' 1 and hx = 1 give (1 − 8 + 9) / 2 = 1, the slope of that linear run.
            Stress.Array(i - 1)(0) = (2 * Mu + Lambda) * ((U_WW - 4 * U_W + 3 * U_C) / (2 * hx)) + Lambda * ((V_N - V_S) / (2 * hy))
            Stress.Array(i - 1)(1) = (2 * Mu + Lambda) * ((V_N - V_S) / (2 * hy)) + Lambda * ((U_WW - 4 * U_W + 3 * U_C) / (2 * hx))
            Stress.Array(i - 1)(2) = Mu * ((U_N - U_S) / (2 * hy) + (V_WW - 4 * V_W + 3 * V_C) / (2 * hx))
        Next

        ' case 3
        For i As Integer = NUMCOLS + 1 To totalnoNodes - 2 * NUMCOLS + 1 Step NUMCOLS
            U_EE = modDisp.Array(i + 2 - 1)(0)
            U_E = modDisp.Array(i + 1 - 1)(0)
            U_C = modDisp.Array(i - 1)(0)
            U_N = modDisp.Array(i - NUMCOLS - 1)(0)
            U_S = modDisp.Array(i + NUMCOLS - 1)(0)
            V_EE = modDisp.Array(i + 2 - 1 + totalnoNodes)(0)
            V_E = modDisp.Array(i + 1 - 1 + totalnoNodes)(0)
            V_C = modDisp.Array(i - 1 + totalnoNodes)(0)
            V_N = modDisp.Array(i - NUMCOLS - 1 + totalnoNodes)(0)
            V_S = modDisp.Array(i + NUMCOLS - 1 + totalnoNodes)(0)

            ' (−EE + 4·E − 3·C) / (2·hx) is the forward form: C = 1, E = 2, EE = 3 and hx = 1 give
            ' (−3 + 8 − 3) / 2 = 1.
            Stress.Array(i - 1)(0) = (2 * Mu + Lambda) * ((-U_EE + 4 * U_E - 3 * U_C) / (2 * hx)) + Lambda * ((V_N - V_S) / (2 * hy))
            Stress.Array(i - 1)(1) = (2 * Mu + Lambda) * ((V_N - V_S) / (2 * hy)) + Lambda * ((-U_EE + 4 * U_E - 3 * U_C) / (2 * hx))
            Stress.Array(i - 1)(2) = Mu * ((U_N - U_S) / (2 * hy) + (-V_EE + 4 * V_E - 3 * V_C) / (2 * hx))
        Next

        ' case 4
        For i As Integer = (totalnoNodes - NUMCOLS + 2) To totalnoNodes - 1

            U_E = modDisp.Array(i + 1 - 1)(0)
            U_W = modDisp.Array(i - 1 - 1)(0)
            ' The bottom row reaches two rows up; the one-sided formulas need at least three nodes
            ' along the direction they use, or these indices leave the grid.
            U_NN = modDisp.Array(i - 2 * NUMCOLS - 1)(0)
            U_N = modDisp.Array(i - NUMCOLS - 1)(0)
            U_C = modDisp.Array(i - 1)(0)
            V_E = modDisp.Array(i + 1 - 1 + totalnoNodes)(0)
            V_W = modDisp.Array(i - 1 - 1 + totalnoNodes)(0)
            V_NN = modDisp.Array(i - 2 * NUMCOLS - 1 + totalnoNodes)(0)
            V_N = modDisp.Array(i - NUMCOLS - 1 + totalnoNodes)(0)
            V_C = modDisp.Array(i - 1 + totalnoNodes)(0)

            Stress.Array(i - 1)(0) = (2 * Mu + Lambda) * ((U_E - U_W) / (2 * hx)) + Lambda * ((-V_NN + 4 * V_N - 3 * V_C) / (2 * hy))
            Stress.Array(i - 1)(1) = (2 * Mu + Lambda) * ((-V_NN + 4 * V_N - 3 * V_C) / (2 * hy)) + Lambda * ((U_E - U_W) / (2 * hx))
            Stress.Array(i - 1)(2) = Mu * ((-U_NN + 4 * U_N - 3 * U_C) / (2 * hy) + (V_E - V_W) / (2 * hx))
        Next

        'case 5
        For i As Integer = 2 To NUMCOLS - 1

            U_E = modDisp.Array(i + 1 - 1)(0)
            U_W = modDisp.Array(i - 1 - 1)(0)
            U_C = modDisp.Array(i - 1)(0)
            U_S = modDisp.Array(i + NUMCOLS - 1)(0)
            ' The top row reaches two rows down for du/dy and dv/dy.
            U_SS = modDisp.Array(i + 2 * NUMCOLS - 1)(0)
            V_E = modDisp.Array(i + 1 - 1 + totalnoNodes)(0)
            V_W = modDisp.Array(i - 1 - 1 + totalnoNodes)(0)
            V_C = modDisp.Array(i - 1 + totalnoNodes)(0)
            V_S = modDisp.Array(i + NUMCOLS - 1 + totalnoNodes)(0)
            V_SS = modDisp.Array(i + 2 * NUMCOLS - 1 + totalnoNodes)(0)

            Stress.Array(i - 1)(0) = (2 * Mu + Lambda) * ((U_E - U_W) / (2 * hx)) + Lambda * ((V_SS - 4 * V_S + 3 * V_C) / (2 * hy))
            Stress.Array(i - 1)(1) = (2 * Mu + Lambda) * ((V_SS - 4 * V_S + 3 * V_C) / (2 * hy)) + Lambda * ((U_E - U_W) / (2 * hx))
            Stress.Array(i - 1)(2) = Mu * ((U_SS - 4 * U_S + 3 * U_C) / (2 * hy) + (V_E - V_W) / (2 * hx))
        Next

        'case 6
        U_EE = modDisp.Array(totalnoNodes - NUMCOLS + 1 + 2 - 1)(0)
        U_E = modDisp.Array(totalnoNodes - NUMCOLS + 1 + 1 - 1)(0)
        U_C = modDisp.Array(totalnoNodes - NUMCOLS + 1 - 1)(0)
        U_N = modDisp.Array(totalnoNodes - NUMCOLS + 1 - NUMCOLS - 1)(0)
        U_NN = modDisp.Array(totalnoNodes - NUMCOLS + 1 - 2 * NUMCOLS - 1)(0)
        V_EE = modDisp.Array(totalnoNodes - NUMCOLS + 1 + 2 - 1 + totalnoNodes)(0)
        V_E = modDisp.Array(totalnoNodes - NUMCOLS + 1 + 1 - 1 + totalnoNodes)(0)
        V_C = modDisp.Array(totalnoNodes - NUMCOLS + 1 - 1 + totalnoNodes)(0)
        V_N = modDisp.Array(totalnoNodes - NUMCOLS + 1 - NUMCOLS - 1 + totalnoNodes)(0)
        V_NN = modDisp.Array(totalnoNodes - NUMCOLS + 1 - 2 * NUMCOLS - 1 + totalnoNodes)(0)

        Stress.Array(totalnoNodes - NUMCOLS + 1 - 1)(0) = (2 * Mu + Lambda) * ((-U_EE + 4 * U_E - 3 * U_C) / (2 * hx)) _
                                                            + Lambda * ((-V_NN + 4 * V_N - 3 * V_C) / (2 * hy))
        Stress.Array(totalnoNodes - NUMCOLS + 1 - 1)(1) = (2 * Mu + Lambda) * ((-V_NN + 4 * V_N - 3 * V_C) / (2 * hy)) _
                                                            + Lambda * ((-U_EE + 4 * U_E - 3 * U_C) / (2 * hx))
        Stress.Array(totalnoNodes - NUMCOLS + 1 - 1)(2) = Mu * ((-U_NN + 4 * U_N - 3 * U_C) / (2 * hy) _
                                                            + (-V_EE + 4 * V_E - 3 * V_C) / (2 * hx))

        'case 7
        U_C = modDisp.Array(totalnoNodes - 1)(0)
        U_W = modDisp.Array(totalnoNodes - 1 - 1)(0)
        U_WW = modDisp.Array(totalnoNodes - 2 - 1)(0)
        U_N = modDisp.Array(totalnoNodes - NUMCOLS - 1)(0)
        U_NN = modDisp.Array(totalnoNodes - 2 * NUMCOLS - 1)(0)
        V_C = modDisp.Array(totalnoNodes - 1 + totalnoNodes)(0)
        V_W = modDisp.Array(totalnoNodes - 1 - 1 + totalnoNodes)(0)
        V_WW = modDisp.Array(totalnoNodes - 2 - 1 + totalnoNodes)(0)
        V_N = modDisp.Array(totalnoNodes - NUMCOLS - 1 + totalnoNodes)(0)
        V_NN = modDisp.Array(totalnoNodes - 2 * NUMCOLS - 1 + totalnoNodes)(0)

        Stress.Array(totalnoNodes - 1)(0) = (2 * Mu + Lambda) * ((U_WW - 4 * U_W + 3 * U_C) / (2 * hx)) _
                                                            + Lambda * ((-V_NN + 4 * V_N - 3 * V_C) / (2 * hy))
        Stress.Array(totalnoNodes - 1)(1) = (2 * Mu + Lambda) * ((-V_NN + 4 * V_N - 3 * V_C) / (2 * hy)) _
                                                            + Lambda * ((U_WW - 4 * U_W + 3 * U_C) / (2 * hx))
        Stress.Array(totalnoNodes - 1)(2) = Mu * ((-U_NN + 4 * U_N - 3 * U_C) / (2 * hy) _
                                                            + (V_WW - 4 * V_W + 3 * V_C) / (2 * hx))

        'case 8
        U_EE = modDisp.Array(2)(0)
        U_E = modDisp.Array(1)(0)
        U_C = modDisp.Array(0)(0)
        U_S = modDisp.Array(1 + NUMCOLS - 1)(0)
        U_SS = modDisp.Array(1 + 2 * NUMCOLS - 1)(0)
        V_EE = modDisp.Array(2 + totalnoNodes)(0)
        V_E = modDisp.Array(1 + totalnoNodes)(0)
        V_C = modDisp.Array(0 + totalnoNodes)(0)
        V_S = modDisp.Array(1 + NUMCOLS - 1 + totalnoNodes)(0)
        V_SS = modDisp.Array(1 + 2 * NUMCOLS - 1 + totalnoNodes)(0)

        Stress.Array(0)(0) = (2 * Mu + Lambda) * ((-U_EE + 4 * U_E - 3 * U_C) / (2 * hx)) _
                                                            + Lambda * ((V_SS - 4 * V_S + 3 * V_C) / (2 * hy))
        Stress.Array(0)(1) = (2 * Mu + Lambda) * ((V_SS - 4 * V_S + 3 * V_C) / (2 * hy)) _
                                                            + Lambda * ((-U_EE + 4 * U_E - 3 * U_C) / (2 * hx))
        Stress.Array(0)(2) = Mu * ((U_SS - 4 * U_S + 3 * U_C) / (2 * hy) _
                                                            + (-V_EE + 4 * V_E - 3 * V_C) / (2 * hx))

        'case 9
        U_C = modDisp.Array(NUMCOLS - 1)(0)
        U_W = modDisp.Array(NUMCOLS - 1 - 1)(0)
        U_WW = modDisp.Array(NUMCOLS - 2 - 1)(0)
        U_S = modDisp.Array(NUMCOLS + NUMCOLS - 1)(0)
        U_SS = modDisp.Array(NUMCOLS + 2 * NUMCOLS - 1)(0)
        V_C = modDisp.Array(NUMCOLS - 1 + totalnoNodes)(0)
        V_W = modDisp.Array(NUMCOLS - 1 - 1 + totalnoNodes)(0)
        V_WW = modDisp.Array(NUMCOLS - 2 - 1 + totalnoNodes)(0)
        V_S = modDisp.Array(NUMCOLS + NUMCOLS - 1 + totalnoNodes)(0)
        V_SS = modDisp.Array(NUMCOLS + 2 * NUMCOLS - 1 + totalnoNodes)(0)

        Stress.Array(NUMCOLS - 1)(0) = (2 * Mu + Lambda) * ((U_WW - 4 * U_W + 3 * U_C) / (2 * hx)) _
                                                            + Lambda * ((V_SS - 4 * V_S + 3 * V_C) / (2 * hy))
        Stress.Array(NUMCOLS - 1)(1) = (2 * Mu + Lambda) * ((V_SS - 4 * V_S + 3 * V_C) / (2 * hy)) _
                                                            + Lambda * ((U_WW - 4 * U_W + 3 * U_C) / (2 * hx))

        Stress.Array(NUMCOLS - 1)(2) = Mu * ((U_SS - 4 * U_S + 3 * U_C) / (2 * hy) _
                                                            + (V_WW - 4 * V_W + 3 * V_C) / (2 * hx))
    End Sub
    ''' <summary>
    ''' Sets Beta × (T − RefTemp) for both normal stresses of every node and zero for shear; it must
    ''' run after ReadLoadingData for the same step.
    ''' </summary>
    Public Sub Calculate_Tfield()


        For i As Integer = 1 To totalnoNodes
            tfield.Array(i - 1)(0) = (Beta * (TempData.Array(i - 1)(0) - RefTemp))
            tfield.Array(i - 1)(1) = (Beta * (TempData.Array(i - 1)(0) - RefTemp))
            tfield.Array(i - 1)(2) = 0
        Next
    End Sub
    ''' <summary>
    ''' Single-node mode enables only the one-node box and disables the range boxes.
    ''' </summary>
    Private Sub rbOne_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbOne.CheckedChanged
        txtOne.Enabled = rbOne.Checked
        txtFrom.Enabled = Not rbOne.Checked
        txtTo.Enabled = Not rbOne.Checked
        txtStep.Enabled = Not rbOne.Checked
    End Sub
    ''' <summary>
    ''' Range mode enables the range boxes and disables the one-node box, the reverse of
    ''' rbOne_CheckedChanged.
    ''' </summary>
    Private Sub rbLoop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbLoop.CheckedChanged
        txtOne.Enabled = Not rbLoop.Checked
        txtFrom.Enabled = rbLoop.Checked
        txtTo.Enabled = rbLoop.Checked
        txtStep.Enabled = rbLoop.Checked
    End Sub
    ''' <summary>
    ''' Clearing removes all u entries; the lists are read only when a run starts, so this affects
    ''' the next run.
    ''' </summary>
    Private Sub btnClearU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearU.Click
        lstNU.Items.Clear()
    End Sub

    Private Sub btnClearV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearV.Click
        lstNV.Items.Clear()
    End Sub

    ''' <summary>
    ''' Handles both fix buttons and tells them apart by control name, so a renamed button would add
    ''' nothing. Entries are 1-based node numbers stored as text; duplicates are allowed and
    ''' SetBoundaryConditions counts them once.
    ''' </summary>
    Private Sub btnFixU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFixU.Click, btnFixV.Click
        Dim strbtnName As String = DirectCast(sender, Button).Name

        If rbOne.Checked Then
            ' CInt normalises the text, so "07" is stored as "7", and it throws on non-numeric
            ' input.
            If strbtnName = "btnFixU" Then lstNU.Items.Add(CInt(txtOne.Text).ToString)
            If strbtnName = "btnFixV" Then lstNV.Items.Add(CInt(txtOne.Text).ToString)
            Return
        Else
            If strbtnName = "btnFixU" Then
                Dim tmpstart = CInt(txtFrom.Text)
                Dim tmpend = CInt(txtTo.Text)
                Dim tmpstep = CInt(txtStep.Text)

                ' Adds every node from From to To by Step, e.g. 1 to 11 step 5 adds 1, 6 and 11,
                ' the left column of a five-column, three-row grid.
                For i = tmpstart To tmpend Step tmpstep
                    lstNU.Items.Add(i.ToString)
                Next
            End If
            If strbtnName = "btnFixV" Then

                Dim tmpstart = CInt(txtFrom.Text)
                Dim tmpend = CInt(txtTo.Text)
                Dim tmpstep = CInt(txtStep.Text)

                For i = tmpstart To tmpend Step tmpstep
                    lstNV.Items.Add(i.ToString)
                Next
            End If
        End If
    End Sub


    ''' <summary>
    ''' Lets the user choose the loading file and shows its name and size; cancelling keeps any
    ''' earlier choice.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Try
            Dim opendfd As New OpenFileDialog
            With opendfd
                .CheckFileExists = True
                .DefaultExt = ".txt"
                .Filter = "Text files (*.txt)|*.txt"
                .FilterIndex = 0
                .Multiselect = False

                If .ShowDialog = DialogResult.Cancel Then Return

                fileloc = New System.IO.FileInfo(.FileName)
                ' Size uses integer division, so a 5,000-byte file shows as 4 KB and any file
                ' under 1,024 bytes as 0 KB.
                Me.txtLoadFile.Text = "Load File Properties" + ControlChars.CrLf + _
                        "FileName: " + fileloc.Name + "  ,   Size:" + (fileloc.Length \ 1024).ToString + " KB"

            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message + ControlChars.CrLf + ex.Source, "Input File Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub


End Class
