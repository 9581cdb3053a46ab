/*
 * Computes the signed area and the first, second and third-order moments of a closed polygon whose
 * vertices are given by y and z. Each moment is a sum over the polygon's edges, weighted by the
 * per-edge cross product from Phi, and the last edge wraps back to the first vertex. The
 * constructor copies the vertices and evaluates every result straight away, so the public values
 * are fixed once an instance exists. The moments are then combined with a quadratic strain law to
 * give CompressionForce.
 */
using System;
namespace Biaxial
{
    public class Beam
    {
        //Values of Biaxial calculation
        public double a1;
        double a2;
        double a3;
        public double[] y;
        double[] z;
        public int m; //number of lines
        double bR;
        public double CompressionForce;
        public double Iyy;
        public double Izz;
        public double Iyz;
        public double CompressionArea;
        public double Iy;
        public double Iz;


        /// <summary>
        /// _y and _z are copied into arrays of length _m, so each may hold at most _m values; a
        /// shorter array leaves zeros as extra vertices. All fields are assigned before CalculateSp
        /// and CalculateSk run, because those methods read them.
        /// </summary>
        public Beam(double[] _y, double[] _z, double _a1, double _a2, double _a3, int _m, double _bR)
        {

            // then copy the contents if points to a new array */
            y = new double[_m];
            z = new double[_m];
            _y.CopyTo(y, 0);
            _z.CopyTo(z, 0);
            a1 = _a1;
            a2 = _a2;
            a3 = _a3;
            m = _m;
            bR = _bR;
            double[] Sp = this.CalculateSp();
            double[] Sk = this.CalculateSk();
            // Only the first entry of the combined vector is kept, as CompressionForce.
            double[] Sn = MathLib.op_Addition(Sp, Sk);
            CompressionForce = Sn[0];
            Iyy = this.Apq("y", "y");
            Izz = this.Apq("z", "z");
            Iyz = this.Apq("y", "z");
            Iy = this.Ap("y");
            Iz = this.Ap("z");
            CompressionArea = this.A();

        }

        /// <summary>
        /// Scales the area and both first moments by bR to give the constant term.
        /// </summary>
        public double[] CalculateSk() //returns a 3x1 Matric of Sk
        {
            double[] EK = new double[3];
            EK[0] = this.A();
            EK[1] = this.Ap("y");
            EK[2] = this.Ap("z");
            return MathLib.Mult_Matrix_Double(EK, bR);
        }

        public double[] CalculateSp() //returns a 3x1 Matric of Sp
        {


            double[,] Apqq = new double[3, 3];
            Apqq[0, 0] = this.A();
            Apqq[0, 1] = this.Ap("y");
            Apqq[0, 2] = this.Ap("z");

            Apqq[1, 0] = this.Ap("y");
            Apqq[1, 1] = this.Apq("y", "y");
            Apqq[1, 2] = this.Apq("y", "z");

            Apqq[2, 0] = this.Ap("z");
            Apqq[2, 1] = this.Apq("y", "z");
            Apqq[2, 2] = this.Apq("z", "z");

            double[,] ApQqQ = new double[3, 3];
            ApQqQ[0, 0] = this.Apq("y", "z");
            ApQqQ[0, 1] = this.Apq("y", "y");
            ApQqQ[0, 2] = this.Apq("z", "z");

            ApQqQ[1, 0] = this.Appq("y", "z");
            ApQqQ[1, 1] = this.Appq("y", "y");
            ApQqQ[1, 2] = this.Appq("z", "y");

            ApQqQ[2, 0] = this.Appq("z", "y");
            ApQqQ[2, 1] = this.Appq("y", "z");
            ApQqQ[2, 2] = this.Appq("z", "z");

            // E1 and E2 define the parabola E1*e + E2*e*e, which reaches bR at e = Eq because 2bR
            // - bR = bR.
            double Eq = -0.002;
            double E1 = 2 * bR / Eq;
            double E2 = -bR / (Eq * Eq);

            // Substituting the plane strain a1 + a2*y + a3*z into that parabola groups the terms.
            // Row 0 of Apqq times Eps_zero plus row 0 of ApQqQ times Eps2_zero gives E1 times the
            // linear moment terms plus E2 times every squared and cross term.
            double[] Eps_zero = new double[3];
            Eps_zero[0] = a1 * (E1 + E2 * a1);
            Eps_zero[1] = a2 * (E1 + 2 * E2 * a1);
            Eps_zero[2] = a3 * (E1 + 2 * E2 * a1);
            double[] Eps2_zero = new double[3];
            Eps2_zero[0] = 2 * E2 * a2 * a3;
            Eps2_zero[1] = E2 * a2 * a2;
            Eps2_zero[2] = E2 * a3 * a3;
            return MathLib.op_Addition(MathLib.MMult(Apqq, Eps_zero), MathLib.MMult(ApQqQ, Eps2_zero));
        }

        /// <summary>
        /// Shoelace area: half the sum of the edge cross products. It is positive for
        /// counterclockwise vertex order, negative otherwise, and 0 when m is 0. For the square
        /// (0,0),(1,0),(1,1),(0,1), Phi gives 0, 1, 1, 0, so the result is 1.
        /// </summary>
        public double A()
        {
            double sum = 0;
            for (int i = 1; i <= m; i++)
            {
                sum = sum + Phi(i);
            }
            sum = sum / 2;
            return sum;
        }
        /// <summary>
        /// Any argument other than "y" selects z. Each edge adds Phi times the sum of its two
        /// endpoint coordinates, and the total is divided by 6. For the same square with "y", the
        /// result is (2+1)/6 = 0.5.
        /// </summary>
        public double Ap(string _p) //p or q
        {
            double[] _ps = new double[m];

            if (_p.Equals("y"))
            {
                y.CopyTo(_ps, 0);
            }
            else
            {
                z.CopyTo(_ps, 0);
            }
            double sum = 0;
            for (int i = 1; i <= m; i++)
            {
                // The last edge pairs the final vertex with the first to close the polygon.
                if (i == m)
                {
                    sum = sum + Phi(i) * (_ps[i - 1] + _ps[0]);
                }
                else
                {
                    sum = sum + Phi(i) * (_ps[i - 1] + _ps[i]);
                }
            }
            sum = sum / 6;
            return sum;
        }

        /// <summary>
        /// Edge weights 2,1 and 1,2 over 24. The expanded edge term is symmetric, so Apq("y","z")
        /// equals Apq("z","y").
        /// </summary>
        public double Apq(string _p, string _q)
        {
            double[] _ps = new double[m];
            double[] _qs = new double[m];

            if (_p.Equals("y"))
            {
                y.CopyTo(_ps, 0);
            }
            else
            {
                z.CopyTo(_ps, 0);
            }
            if (_q.Equals("y"))
            {
                y.CopyTo(_qs, 0);
            }
            else
            {
                z.CopyTo(_qs, 0);
            }

            double sum = 0;

            for (int i = 1; i <= m; i++)
            {
                if (i == m)
                {
                    sum = sum + Phi(i) * (_ps[i - 1] * (2 * _qs[i - 1] + _qs[0]) + _ps[0] * (_qs[i - 1] + 2 * _qs[0]));
                }
                else
                {
                    sum = sum + Phi(i) * (_ps[i - 1] * (2 * _qs[i - 1] + _qs[i]) + _ps[i] * (_qs[i - 1] + 2 * _qs[i]));
                }
            }
            sum = sum / 24;
            return sum;
        }

        /// <summary>
        /// Weighs p twice and q once, divided by 60. Unlike Apq, the result changes when the
        /// arguments are swapped.
        /// </summary>
        public double Appq(string _p, string _q)
        {
            double[] _ps = new double[m];
            double[] _qs = new double[m];

            if (_p.Equals("y"))
            {
                y.CopyTo(_ps, 0);
            }
            else
            {
                z.CopyTo(_ps, 0);
            }
            if (_q.Equals("y"))
            {
                y.CopyTo(_qs, 0);
            }
            else
            {
                z.CopyTo(_qs, 0);
            }

            double sum = 0;

            for (int i = 1; i <= m; i++)
            {
                if (i == m)
                {
                    sum = sum + Phi(i) * (_ps[i - 1] * _ps[i - 1] * (3 * _qs[i - 1] + _qs[0]) + 2 * _ps[i - 1] * _ps[0] * (_qs[i - 1] + _qs[0]) + _ps[0] * _ps[0] * (_qs[i - 1] + 3 * _qs[0]));
                }
                else
                {

                    sum = sum + Phi(i) * (_ps[i - 1] * _ps[i - 1] * (3 * _qs[i - 1] + _qs[i]) + 2 * _ps[i - 1] * _ps[i] * (_qs[i - 1] + _qs[i]) + _ps[i] * _ps[i] * (_qs[i - 1] + 3 * _qs[i]));
                }
            }
            sum = sum / 60;
            return sum;
        }

        /// <summary>
        /// Cross product of vertex i-1 with vertex i, wrapping to vertex 0 when i equals m. Callers
        /// pass i from 1 to m; an i of 0 or above m indexes out of range.
        /// </summary>
        public double Phi(int i)
        {
            double z2, y2;
            if (i == m)
            {
                z2 = z[0];
                y2 = y[0];
            }
            else
            {
                z2 = z[i];
                y2 = y[i];
            }
            double z3 = z[i - 1];
            double y3 = y[i - 1];
            return y3 * z2 - z3 * y2;
        }
    }
}
