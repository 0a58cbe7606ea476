// Stand-in for the DotNetMatrix library: a dense matrix on a live jagged array and an LU
// decomposition with partial pivoting, only the members Main and Rectcolstresses call.
using System;

namespace DotNetMatrix
{
    public class GeneralMatrix : IDisposable
    {
        public GeneralMatrix(int m, int n) : this(m, n, 0.0) { }

        public GeneralMatrix(int m, int n, double s)
        {
            Array = new double[m][];
            for (int i = 0; i < m; i++)
            {
                Array[i] = new double[n];
                if (s != 0.0) for (int j = 0; j < n; j++) Array[i][j] = s;
            }
        }

        /// <summary>The matrix itself, read and written in place by the callers.</summary>
        public double[][] Array { get; }

        public int RowDimension => Array.Length;

        public int ColumnDimension => Array.Length == 0 ? 0 : Array[0].Length;

        public LUDecomposition LUD() => new LUDecomposition(this);

        /// <summary>Solves A * X = B for square A.</summary>
        public GeneralMatrix Solve(GeneralMatrix B) => LUD().Solve(B);

        /// <summary>A = A - B, in place.</summary>
        public GeneralMatrix SubtractEquals(GeneralMatrix B)
        {
            for (int i = 0; i < RowDimension; i++)
                for (int j = 0; j < ColumnDimension; j++)
                    Array[i][j] -= B.Array[i][j];
            return this;
        }

        /// <summary>Holds no unmanaged resources, so the matrix stays usable afterwards.</summary>
        public void Dispose() { }
    }

    public class LUDecomposition
    {
        private readonly double[][] LU;
        private readonly int[] piv;
        private readonly bool singular;

        /// <summary>Doolittle LU of a copy of A with row pivoting on the largest magnitude.</summary>
        public LUDecomposition(GeneralMatrix A)
        {
            int n = A.RowDimension;
            LU = new double[n][];
            piv = new int[n];
            for (int i = 0; i < n; i++) { LU[i] = (double[])A.Array[i].Clone(); piv[i] = i; }
            for (int k = 0; k < n; k++)
            {
                int p = k;
                for (int i = k + 1; i < n; i++)
                    if (Math.Abs(LU[i][k]) > Math.Abs(LU[p][k])) p = i;
                if (p != k)
                {
                    var row = LU[p]; LU[p] = LU[k]; LU[k] = row;
                    int t = piv[p]; piv[p] = piv[k]; piv[k] = t;
                }
                if (LU[k][k] == 0.0) { singular = true; continue; }
                for (int i = k + 1; i < n; i++)
                {
                    double f = LU[i][k] /= LU[k][k];
                    if (f == 0.0) continue;
                    for (int j = k + 1; j < n; j++) LU[i][j] -= f * LU[k][j];
                }
            }
        }

        /// <summary>Solves A * X = B with the stored factors; throws when A is singular.</summary>
        public GeneralMatrix Solve(GeneralMatrix B)
        {
            if (singular) throw new InvalidOperationException("Matrix is singular.");
            int n = LU.Length, nx = B.ColumnDimension;
            var X = new GeneralMatrix(n, nx);
            var x = X.Array;
            for (int i = 0; i < n; i++) System.Array.Copy(B.Array[piv[i]], x[i], nx);
            for (int k = 0; k < n; k++)
                for (int i = k + 1; i < n; i++)
                    for (int j = 0; j < nx; j++) x[i][j] -= x[k][j] * LU[i][k];
            for (int k = n - 1; k >= 0; k--)
            {
                for (int j = 0; j < nx; j++) x[k][j] /= LU[k][k];
                for (int i = 0; i < k; i++)
                    for (int j = 0; j < nx; j++) x[i][j] -= x[k][j] * LU[i][k];
            }
            return X;
        }
    }
}
