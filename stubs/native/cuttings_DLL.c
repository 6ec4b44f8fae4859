/* Stand-in for cuttings_DLL.dll: CUTRESOLUTION and CUTNOP, called by CUT_Misc.CUTRESOLUTION_VB for the
 * cuttings (DarcyLog) direct simulation and fit. Written from that caller and from
 * frmDarcyLog_Home.CUT_Initalise_Vecteurs / CUT_Initialise_VecteurPression / CUT_Calcul_VolumeData.
 *
 * Model: isothermal ideal gas entering NbCuttings spherical cuttings of radius R. In each sphere the gas
 * pressure p(r, t) obeys phi Sg0 dp/dt = div(K krg/mu p grad p), krg = Sg^alpha (Corey, Sg = max(Sg0, SgMin),
 * alpha <= 0 gives 1). With p~ = p / P_init, r~ = r / R and t~ = t D / R^2, D = K P_init / (Sg0 mu phi)
 * (Vect_Reel(17), as the caller computes it): dp~/dt~ = krg div(p~ grad p~), p~ = 1 at t = 0, p~ = P(t)/P_init at
 * r~ = 1. Implicit finite volumes on N_maille spherical shells, Newton iterations, a time grid set by the
 * result times (graded towards t = 0).
 * The gas outside the cuttings (volume VG at the starting pressure P0, moles ~ P V) loses what the cuttings
 * take: P V_out + N Vpore Sg0 <p> = P0 VG + N Vpore Sg0 P_init. Volume(2, j) = VG - V_out(t_j), the volume
 * lost by the outside gas, as CUT_Calcul_VolumeData reads it from the spring (V(P0) - V(P)).
 *   CUTRESOLUTION: P(t) is the measured boundary Bound_P(1, i) = dimensionless time, Bound_P(2, i) = pressure
 *                  (SI), linear between points; P0 = its first pressure.
 *   CUTNOP:        closed cell on a linear spring V_out = VG + a1 (P - P0), Bound_P(2, 1) = a0, (2, 2) = a1,
 *                  (2, 3) = spring volume at t = 0, so P0 = ((2, 3) - a0) / a1; P(t) is solved with the spheres.
 * Arguments (by reference, arrays by element 1, VB indices): N_maille shells, Nb_Pression columns of Bound_P,
 * Nb_sorties result times t_j = j Duration / Nb_sorties; Vect_Entier(2) cuttings count; Vect_Reel 2 phi,
 * 3 Sg0, 4 R, 7 VG, 11 Newton tolerance, 14 duration, 15 SgMin, 17 D, 19 pore volume of one cutting,
 * 25 P_init, 30/31 smallest/largest step, 33 Corey alpha (times dimensionless; 13, the first step, is not needed).
 * Out: Volume(1, j) = t_j, Volume(2, j) (m3), Vect_Entier(4) = results written, Vect_Entier(5) = status:
 * 0 ok, 1 unusable input, 2 no convergence, 3 no shell or no cutting, 4 more shells than MAXC,
 * 5 duration past the last boundary time (Vect_Reel(20) = duration, (21) = last time), 6 spring a1 too small.
 * Vect_Entree is not used. */
#include <math.h>
#include <stdlib.h>
#include <string.h>
#include <gsl/gsl_linalg.h>
#include <gsl/gsl_errno.h>

#define MAXC 2000

typedef struct {
    int nc, closed, nbp;
    double krg, Q, Vg, A1, pi0, ubar0;
    const double *bp;
    double Pinit;
} Model;

static double boundary(const Model *m, double t) {   /* measured boundary, dimensionless */
    const double *b = m->bp;
    if (t <= b[0]) return b[1] / m->Pinit;
    for (int i = 1; i < m->nbp; i++)
        if (t <= b[2 * i]) {
            double t0 = b[2 * i - 2], t1 = b[2 * i], w = t1 > t0 ? (t - t0) / (t1 - t0) : 1;
            return ((1 - w) * b[2 * i - 1] + w * b[2 * i + 1]) / m->Pinit;
        }
    return b[2 * m->nbp - 1] / m->Pinit;
}

static double ubar(const double *p, const double *V, int n) { double s = 0; for (int i = 0; i < n; i++) s += V[i] * p[i]; return 3 * s; }

/* one implicit step of length dt from pold/piold; p, *pi hold the guess and the result; 0 = no convergence */
static int step(const Model *m, const double *V, const double *T, const double *pold, double *p, double *pi,
                double t1, double dt, double tol) {
    int n = m->nc;
    static double diag[MAXC], up[MAXC], lo[MAXC], rhs[MAXC], y[MAXC], z[MAXC], bvec[MAXC];
    gsl_vector_view D = gsl_vector_view_array(diag, n), E = gsl_vector_view_array(up, n > 1 ? n - 1 : 1),
                    F = gsl_vector_view_array(lo, n > 1 ? n - 1 : 1), B = gsl_vector_view_array(rhs, n),
                    Y = gsl_vector_view_array(y, n), Bz = gsl_vector_view_array(bvec, n), Z = gsl_vector_view_array(z, n);
    if (!m->closed) *pi = boundary(m, t1);
    for (int it = 0; it < 30; it++) {
        double P = *pi;
        for (int i = 0; i < n; i++) {                     /* residual and tridiagonal Jacobian */
            double Tin = i > 0 ? T[i - 1] : 0, Tout = T[i];
            double pout = i < n - 1 ? p[i + 1] : P;
            double Fout = Tout * (pout * pout - p[i] * p[i]) / 2;
            double Fin = i > 0 ? Tin * (p[i] * p[i] - p[i - 1] * p[i - 1]) / 2 : 0;
            rhs[i] = -(V[i] * (p[i] - pold[i]) / dt - Fout + Fin);
            diag[i] = V[i] / dt + (Tout + Tin) * p[i];
            if (i < n - 1) up[i] = -Tout * p[i + 1];
            if (i > 0) lo[i - 1] = -Tin * p[i - 1];
            bvec[i] = 0;
        }
        bvec[n - 1] = -T[n - 1] * P;                      /* d residual(n) / d P */
        if (n == 1) { y[0] = rhs[0] / diag[0]; z[0] = bvec[0] / diag[0]; }
        else {
            if (gsl_linalg_solve_tridiag(&D.vector, &E.vector, &F.vector, &B.vector, &Y.vector)) return 0;
            if (m->closed && gsl_linalg_solve_tridiag(&D.vector, &E.vector, &F.vector, &Bz.vector, &Z.vector)) return 0;
        }
        double dP = 0;
        if (m->closed) {                                  /* bordered row: gas balance of the closed cell */
            double g = P * (m->Vg + m->A1 * (P - m->pi0)) + m->Q * ubar(p, V, n) - (m->pi0 * m->Vg + m->Q * m->ubar0);
            double dg = m->Vg + m->A1 * (2 * P - m->pi0), cy = 0, cz = 0;
            for (int i = 0; i < n; i++) { cy += 3 * m->Q * V[i] * y[i]; cz += 3 * m->Q * V[i] * z[i]; }
            double den = dg - cz;
            if (den == 0 || !isfinite(den)) return 0;
            dP = (-g - cy) / den;
        }
        double dmax = fabs(dP);
        for (int i = 0; i < n; i++) {
            double d = y[i] - z[i] * dP;
            if (!m->closed) d = y[i];
            p[i] += d;
            if (fabs(d) > dmax) dmax = fabs(d);
            if (!(p[i] > 0) || !isfinite(p[i])) return 0;
        }
        if (m->closed) { *pi += dP; if (!(*pi > 0)) return 0; }
        if (dmax <= tol) return 1;
    }
    return 0;
}

static void run(int closed, int *N_maille, int *Nb_Pression, int *Nb_sorties, double *VR, int *VE,
                double *Bound_P, double *Volume) {
    int nc = *N_maille, nout = *Nb_sorties, ncut = VE[1];
    VE[3] = 0;
    if (nc <= 0 || ncut <= 0) { VE[4] = 3; return; }
    if (nc > MAXC) { VE[4] = 4; return; }
    double phi = VR[1], Sg0 = VR[2], R = VR[3], Vg = VR[6], tol = VR[10] > 0 ? VR[10] : 1e-6;
    double Tend = VR[13], SgMin = VR[14], Dref = VR[16], Vpore = VR[18], Pinit = VR[24];
    double dtmin = VR[29], dtmax = VR[30], alpha = VR[32];
    if (!(phi > 0) || !(Sg0 > 0) || !(R > 0) || !(Dref > 0) || !(Pinit > 0) || !(Tend > 0) || !(Vpore > 0)
        || !isfinite(Vg) || *Nb_Pression < (closed ? 3 : 1)) { VE[4] = 1; return; }
    if (!(dtmin > 0)) dtmin = 1e-14 * Tend;
    Model m = {nc, closed, *Nb_Pression, 1, 0, Vg, 0, 0, 0, Bound_P, Pinit};
    double Sg = Sg0 > SgMin ? Sg0 : SgMin;
    m.krg = alpha > 0 ? pow(Sg < 1 ? Sg : 1, alpha) : 1;
    m.Q = ncut * Vpore * Sg0;
    if (closed) {
        double a0 = Bound_P[1], a1 = Bound_P[3], vs0 = Bound_P[5];
        if (!(fabs(a1) * Pinit > 1e-10 * fabs(vs0))) { VE[4] = 6; return; }
        m.pi0 = (vs0 - a0) / a1 / Pinit;
        m.A1 = a1 * Pinit;
    } else {
        double tb = Bound_P[2 * (m.nbp - 1)];
        if (Tend > tb * (1 + 1e-9) + 1e-300) { VR[19] = Tend; VR[20] = tb; VE[4] = 5; return; }
        m.pi0 = boundary(&m, 0);
    }
    if (!(m.pi0 > 0)) { VE[4] = 1; return; }
    static double V[MAXC], T[MAXC], p[MAXC], pold[MAXC];
    double dr = 1.0 / nc;
    for (int i = 0; i < nc; i++) {
        double r0 = i * dr, r1 = (i + 1) * dr;
        V[i] = (r1 * r1 * r1 - r0 * r0 * r0) / 3;
        T[i] = m.krg * r1 * r1 / (i < nc - 1 ? dr : dr / 2);   /* face conductance, last face to the surface */
        p[i] = 1;
    }
    m.ubar0 = ubar(p, V, nc);
    gsl_set_error_handler_off();
    /* time grid fixed by the result times (so results move smoothly with the parameters): 60 steps graded as
       k^3 up to the first result time, 20 even steps (or more, to keep within the largest step) after */
    double pi = m.pi0;
    for (int j = 1; j <= nout; j++) {
        double t0 = Tend * (j - 1) / nout, t1 = Tend * j / nout;
        int ns = j == 1 ? 60 : 20;
        if (dtmax > 0 && (t1 - t0) / ns > dtmax) ns = (int)ceil((t1 - t0) / dtmax);
        for (int k = 1; k <= ns; k++) {
            double ta = j == 1 ? t1 * pow((k - 1.0) / ns, 3) : t0 + (t1 - t0) * (k - 1) / ns;
            double tb = j == 1 ? t1 * pow((double)k / ns, 3) : t0 + (t1 - t0) * k / ns;
            double t = ta, h = tb - ta;
            while (t < tb * (1 - 1e-14)) {                /* halves the step where Newton fails */
                double piold = pi;
                h = fmin(h, tb - t);
                memcpy(pold, p, sizeof(double) * nc);
                if (!step(&m, V, T, pold, p, &pi, t + h, h, tol)) {
                    memcpy(p, pold, sizeof(double) * nc); pi = piold;
                    h /= 2;
                    if (h < dtmin) { VE[4] = 2; return; }
                    continue;
                }
                t += h;
            }
        }
        double Vout = (m.pi0 * Vg - m.Q * (ubar(p, V, nc) - m.ubar0)) / pi;
        Volume[2 * (j - 1)] = t1;
        Volume[2 * (j - 1) + 1] = Vg - Vout;
        VE[3] = j;
    }
    VE[4] = 0;
}

void CUTRESOLUTION(int *N_maille, int *Nb_Pression, int *Nb_sorties, double *Vect_Reel, int *Vect_Entier,
                   double *Vect_Entree, double *Bound_P, double *Volume) {
    (void)Vect_Entree;
    run(0, N_maille, Nb_Pression, Nb_sorties, Vect_Reel, Vect_Entier, Bound_P, Volume);
}

void CUTNOP(int *N_maille, int *Nb_Pression, int *Nb_sorties, double *Vect_Reel, int *Vect_Entier,
            double *Vect_Entree, double *Bound_P, double *Volume) {
    (void)Vect_Entree;
    run(1, N_maille, Nb_Pression, Nb_sorties, Vect_Reel, Vect_Entier, Bound_P, Volume);
}
