using System;
using System.Collections.Generic;
namespace Biaxial
{
    /// <summary>
    /// Compressed bearing area under a column base plate (EN 1993-1-8 6.2.5), in column-centred
    /// axes u (along the section depth h) and v (along the width b). The effective area is the
    /// union of the column walls and stiffeners, each widened by c on every side and clipped to
    /// the plate, on the compressed side of the neutral axis v = lamda * u + Ntotbz: above it when
    /// Mz >= 0, below it when Mz < 0. The union is cut into disjoint cells that are summed
    /// through Beam. Results: CompressionArea = A, Iy = -(first moment about u), Iz = -(first
    /// moment about v), so the resultant sits at (-Iy / A, -Iz / A).
    /// </summary>
    public class SectionCalculation
    {
        public double CompressionArea;
        public double Iy;
        public double Iz;

        public SectionCalculation(double lamda, double Ntotbz, double c, int SectionType, double h, double b, double tf, double tw,
            bool UseOfStiffeners_yy, bool UseOfStiffeners_zz, double tst, double My, double Mz, double af,
            double plateHeight, double plateWidth, double br, double ar, double cc, double h_over, double b_over)
        {
            // Plate outline in column-centred axes.
            double pu0 = -h_over - h / 2, pu1 = plateHeight - h_over - h / 2;
            double pv0 = -b_over - b / 2, pv1 = plateWidth - b_over - b / 2;

            // Rectangles {u0, u1, v0, v1} of the steel in contact with the plate.
            List<double[]> rects = new List<double[]>();
            if (SectionType == 1)
            {
                rects.Add(new double[] { -h / 2, -h / 2 + tf, -b / 2, b / 2 });
                rects.Add(new double[] { h / 2 - tf, h / 2, -b / 2, b / 2 });
                rects.Add(new double[] { -h / 2 + tf, h / 2 - tf, -tw / 2, tw / 2 });
            }
            else if (SectionType == 2)
            {
                rects.Add(new double[] { -h / 2, -h / 2 + tf, -b / 2, b / 2 });
                rects.Add(new double[] { h / 2 - tf, h / 2, -b / 2, b / 2 });
                rects.Add(new double[] { -h / 2, h / 2, -b / 2, -b / 2 + tw });
                rects.Add(new double[] { -h / 2, h / 2, b / 2 - tw, b / 2 });
            }
            if (SectionType == 1 || SectionType == 2)
            {
                if (UseOfStiffeners_yy)
                {
                    // Along u at the flange tips; for a hollow section only outside the column.
                    foreach (double s in new double[] { -1, 1 })
                    {
                        if (SectionType == 1)
                            rects.Add(new double[] { pu0, pu1, s * b / 2 - tst / 2, s * b / 2 + tst / 2 });
                        else
                        {
                            rects.Add(new double[] { pu0, -h / 2, s * b / 2 - tst / 2, s * b / 2 + tst / 2 });
                            rects.Add(new double[] { h / 2, pu1, s * b / 2 - tst / 2, s * b / 2 + tst / 2 });
                        }
                    }
                }
                if (UseOfStiffeners_zz)
                {
                    // Along v in line with the flanges, from the flange tips to the plate edges.
                    foreach (double s in new double[] { -1, 1 })
                    {
                        rects.Add(new double[] { s * h / 2 - tst / 2, s * h / 2 + tst / 2, pv0, -b / 2 });
                        rects.Add(new double[] { s * h / 2 - tst / 2, s * h / 2 + tst / 2, b / 2, pv1 });
                    }
                }
            }

            // Widen by c and clip to the plate.
            List<double[]> eff = new List<double[]>();
            SortedSet<double> us = new SortedSet<double>(), vs = new SortedSet<double>();
            foreach (double[] r in rects)
            {
                double[] e = { Math.Max(r[0] - c, pu0), Math.Min(r[1] + c, pu1), Math.Max(r[2] - c, pv0), Math.Min(r[3] + c, pv1) };
                if (e[1] <= e[0] || e[3] <= e[2]) continue;
                eff.Add(e);
                us.Add(e[0]); us.Add(e[1]); vs.Add(e[2]); vs.Add(e[3]);
            }
            double[] ua = new double[us.Count], va = new double[vs.Count];
            us.CopyTo(ua); vs.CopyTo(va);

            double side = Mz >= 0 ? 1 : -1;
            for (int i = 0; i + 1 < ua.Length; i++)
                for (int j = 0; j + 1 < va.Length; j++)
                {
                    double um = (ua[i] + ua[i + 1]) / 2, vm = (va[j] + va[j + 1]) / 2;
                    bool inside = false;
                    foreach (double[] e in eff)
                        if (um > e[0] && um < e[1] && vm > e[2] && vm < e[3]) { inside = true; break; }
                    if (!inside) continue;
                    double[] pu = { ua[i], ua[i + 1], ua[i + 1], ua[i] };
                    double[] pv = { va[j], va[j], va[j + 1], va[j + 1] };
                    List<double> cu = new List<double>(), cv = new List<double>();
                    for (int k = 0; k < 4; k++)
                    {
                        int n = (k + 1) % 4;
                        double f0 = side * (pv[k] - lamda * pu[k] - Ntotbz);
                        double f1 = side * (pv[n] - lamda * pu[n] - Ntotbz);
                        if (f0 >= 0) { cu.Add(pu[k]); cv.Add(pv[k]); }
                        if ((f0 >= 0) != (f1 >= 0))
                        {
                            double t = f0 / (f0 - f1);
                            cu.Add(pu[k] + t * (pu[n] - pu[k]));
                            cv.Add(pv[k] + t * (pv[n] - pv[k]));
                        }
                    }
                    if (cu.Count < 3) continue;
                    Beam beam = new Beam(cu.ToArray(), cv.ToArray(), 0, 0, 0, cu.Count, cc);
                    CompressionArea += beam.CompressionArea;
                    Iy -= beam.Iy;
                    Iz -= beam.Iz;
                }
        }
    }
}
