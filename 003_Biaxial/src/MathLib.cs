/*
 * Element-wise vector addition, scaling and matrix-vector products on double arrays; each method
 * allocates and returns a new array, leaving its inputs unchanged, and none shares state.
 */
using System;
namespace Biaxial
{
    /// <summary>
    /// Vector and matrix helpers for Beam: 3x1 vectors and 3x3 matrices.
    /// </summary>
    public static class MathLib
    {
        public static double[] op_Addition(double[] a, double[] b)
        {
            double[] r = new double[a.Length];
            // The length comes from a alone, so b must have at least a.Length entries or indexing
            // throws.
            for (int i = 0; i < a.Length; i++)
                r[i] = a[i] + b[i];
            return r;
        }

        public static double[] Mult_Matrix_Double(double[] a, double s)
        {
            double[] r = new double[a.Length];
            for (int i = 0; i < a.Length; i++)
                r[i] = a[i] * s;
            return r;
        }

        public static double[] MMult(double[,] M, double[] v)
        {
            double[] r = new double[M.GetLength(0)];
            // The column count comes from v.Length; for example, rows {1,2} and {3,4} times {1,1}
            // give {3,7}.
            for (int i = 0; i < M.GetLength(0); i++)
                for (int j = 0; j < v.Length; j++)
                    r[i] += M[i, j] * v[j];
            return r;
        }
    }
}
