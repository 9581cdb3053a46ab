/*
 * Stand-in for the native footing library Concrete.dll (export FDIMEN), which 005_ColumnBase's
 * "Design footing" button calls through the Declare in 005_ColumnBase/src/Foot.vb. The original
 * solver cannot be had; this plain replacement sizes a rigid pad footing under the column from
 * the inputs it is passed. It is built with gcc into libConcrete.so, which Mono loads for the
 * Declare's "Concrete.dll" (dllmap in ColumnBase.exe.config, and Mono's lib<name>.so probing).
 *
 * What it does (every length in m, force in kN, moment in kNm, stress in kN/m2):
 *  - each combination c sums the load cases with the factors VCombination[c][l];
 *  - VN is the column's axial force, tension positive (the caller passes -Ned, and the
 *    program's Ned is positive in compression), so the load on the soil is -VN;
 *    VMy with VVx and VMx with VVy act along AX and AY respectively, moments taken at the
 *    footing base (M + V * height);
 *  - the footing keeps an equal overhang t around the base plate AX x AY, t growing in 25 mm
 *    steps; its height is that of a rigid block, half the larger overhang beyond the column
 *    (CX x CY), at least 0.30 m; its own weight is 25 kN/m3 of concrete;
 *  - the bearing check is that of EN 1997-1 Annex D with the effective area
 *    A' = (A - 2 eA) (B - 2 eB): V / A' <= SE (SE = allowable soil stress).
 * The first size that passes for every combination is written back to AX, AY and HP.
 * Nothing is changed when SE is not positive or there is no combination. The remaining
 * arguments are accepted for the call's shape and left untouched.
 */
#include <math.h>

#define CONCRETE_WEIGHT 25.0

static double rigid_height(double a, double b, double cx, double cy)
{
    double over = fmax((a - cx) / 2.0, (b - cy) / 2.0);
    return fmax(0.30, over / 2.0);
}

void FDIMEN(
    int *I_material,
    int *I_Build_Sys,
    int *IACD,
    int *IGSEN,
    int *IFAXC,
    int *IGNAT,
    int *ICSP,
    int *IPREC,
    int *IDGM,
    int *VISHAPE,
    int *IDRX,
    int *IDRY,
    int *NCOMB,
    int *NLoads,
    int *VComb_Quake,
    float *VCombination,
    int *V_Loading_Type,
    int *NC,
    int *Ground_Combination,
    float *FCF,
    float *VFC,
    float *VCFXY,
    float *AX,
    float *AY,
    float *CX,
    float *CY,
    float *VArea,
    float *EGX,
    float *EGY,
    float *HP,
    float *HG,
    float *ESCR,
    float *CEP,
    float *FCK,
    float *FYK,
    float *SFC,
    float *SFS,
    float *RMRX,
    float *RMRY,
    float *VN,
    float *VVx,
    float *VVy,
    float *VMx,
    float *VMy,
    float *Q_Factor,
    float *Y2Q,
    float *RACD,
    float *GGR,
    float *SE,
    float *SU,
    float *FF,
    float *CO,
    float *DGM,
    float *VACD,
    float *RNFSW,
    float *RNPSR,
    int *VWarnGeo,
    float *VND,
    float *VVXD,
    float *VVYD,
    float *VMXD,
    float *VMYD,
    float *EA,
    int *VIERX,
    int *VIERY,
    float *VERX,
    float *VERY,
    float *VEAR,
    float *VQ,
    float *VQR,
    int *IEXCR,
    int *IEYCR,
    int *I_Rocking,
    float *VRND,
    float *VCRND,
    int *IGRCR,
    float *VRSD,
    float *VCRSD,
    int *ISLCR,
    float *VL1X,
    float *VL2X,
    float *VSD1X,
    float *VSD2X,
    float *VSD3X,
    float *VSD4X,
    float *VL1Y,
    float *VL2Y,
    float *VSD1Y,
    float *VSD2Y,
    float *VSD3Y,
    float *VSD4Y,
    float *VMX_Flange,
    float *VMY_Flange,
    float *VVX_Flange,
    float *VVY_Flange,
    float *RVX,
    float *RVY,
    float *RMX,
    float *RMY,
    int *IVXCR,
    int *IVYCR,
    int *IMXCR,
    int *IMYCR,
    int *Ibend,
    float *ASRX,
    float *ASRY,
    int *ISX,
    int *ISY,
    int *IRNX,
    int *IRNY,
    float *ASX,
    float *ASY,
    float *RVRD1X,
    float *RVRD1Y,
    float *CFSHX,
    float *CFSHY,
    int *IPSHR,
    float *PVSD,
    float *PVRD1,
    float *CPVSD,
    int *VIREINF,
    const char *Label,
    int Label_Len)
{
    int ncomb = *NCOMB, nloads = *NLoads, ncol = *NC;
    double qall = *SE;
    if (ncomb <= 0 || nloads <= 0 || ncol <= 0 || qall <= 0.0)
        return;

    for (int step = 0; step <= 2000; step++) {
        double t = 0.025 * step;
        double a = *AX + 2.0 * t, b = *AY + 2.0 * t;
        double h = rigid_height(a, b, *CX, *CY);
        double weight = CONCRETE_WEIGHT * a * b * h;
        int ok = 1;
        for (int c = 0; c < ncomb && ok; c++) {
            double n = 0, vx = 0, vy = 0, mx = 0, my = 0;
            for (int l = 0; l < nloads; l++) {
                double f = VCombination[c * nloads + l];
                n += f * VN[l * ncol];
                vx += f * VVx[l * ncol];
                vy += f * VVy[l * ncol];
                mx += f * VMx[l * ncol];
                my += f * VMy[l * ncol];
            }
            double v = -n + weight;
            if (v <= 0.0) { ok = 0; break; }
            double ea = (fabs(my) + fabs(vx) * h) / v;
            double eb = (fabs(mx) + fabs(vy) * h) / v;
            double aeff = (a - 2.0 * ea) * (b - 2.0 * eb);
            if (a - 2.0 * ea <= 0.0 || b - 2.0 * eb <= 0.0 || v / aeff > qall)
                ok = 0;
        }
        if (ok) {
            *AX = (float)a;
            *AY = (float)b;
            *HP = (float)h;
            return;
        }
    }
}
