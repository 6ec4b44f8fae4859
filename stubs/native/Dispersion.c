/* Stand-in for Dispersion.dll: DISPERSIONMODEL and DERFCIMSL, called by DISP_Gestion_Fit. Written from that
 * caller and from the model formulas of its DISP_Calcul_Analytical (GSL gives erfc).
 *
 * DISPERSIONMODEL(tPoints, YPoints, XPoints, Velocity, f_0, mFlux, M, N, XGUESS, IBTYPE, XLB, XUB, XSCALE,
 *                 FSCALE, IPARAM, RPARAM, X, FVEC, FJAC, LDFJAC, WK, IWK, Isev, iChoice)
 * fits the one parameter (N = 1) of the convection-dispersion model to the M dimensionless points
 * (t, x, Y), the first mFlux of them effluent flux values and the rest concentrations, model value
 * f_0 * C(x, t), velocity v:
 *   iChoice 0, parameter D = dispersivity * v (dimensionless), a = D / v, e1,2 = (x -+ v t) / (2 sqrt(D t)):
 *     flux          C = (erfc(e1) + exp(x/a) erfc(e2)) / 2
 *     concentration C = (erfc(e1) - (1 + (x + v t)/a) exp(x/a) erfc(e2) + 2 sqrt(v t/(pi a)) exp(-e1^2)) / 2
 *   iChoice 1, Koval factor H:
 *     flux          0 for t <= x/(vH), (H - sqrt(H x/(v t)))/(H - 1) below t = xH/v, 1 after
 *     concentration 1 for x <= vt/H, (sqrt(H v t/x) - 1)/(H - 1) below x = vtH, 0 after
 * Bounded least squares within XLB(1)..XUB(1): a scan of the parameter's logarithm around XGUESS, then
 * Brent's minimisation in the best bracket. Out: X(1), FVEC = model - Y, FJAC(M,1) = d model / d parameter,
 * Isev = 0 (1 when no usable point or N is not 1). XSCALE, FSCALE, IPARAM, RPARAM, WK, IWK are not needed.
 * DERFCIMSL(X) = erfc(X). */
#include <math.h>
#include <gsl/gsl_sf_erf.h>
#include <gsl/gsl_min.h>
#include <gsl/gsl_errno.h>

double DERFCIMSL(double *X) { return gsl_sf_erfc(*X); }

/* exp(a) * erfc(b) without overflow */
static double exp_erfc(double a, double b) {
    if (b < 5) return exp(a) * gsl_sf_erfc(b);
    return exp(a + gsl_sf_log_erfc(b));
}

static double model(int choice, int flux, double x, double t, double v, double p) {
    if (t <= 0) return 0;
    if (choice == 0) {
        if (p <= 0) return x < v * t ? 1 : 0;
        double a = p / v, s = 2 * sqrt(p * t), e1 = (x - v * t) / s, e2 = (x + v * t) / s;
        if (flux) return 0.5 * (gsl_sf_erfc(e1) + exp_erfc(x / a, e2));
        return 0.5 * (gsl_sf_erfc(e1) - (1 + (x + v * t) / a) * exp_erfc(x / a, e2)
                      + 2 * sqrt(v * t / M_PI / a) * exp(-e1 * e1));
    }
    double H = p;
    if (flux) {
        if (t <= x / v / H) return 0;
        if (t < x * H / v) return (H - sqrt(H * x / v / t)) / (H - 1);
        return 1;
    }
    if (x <= v * t / H) return 1;
    if (x < t * H * v) return (sqrt(H * v * t / x) - 1) / (H - 1);
    return 0;
}

typedef struct { const double *t, *y, *x; double v, f0; int mflux, m, choice; } Data;

static double sse(double p, const Data *d) {
    double s = 0;
    for (int i = 0; i < d->m; i++) {
        double r = d->f0 * model(d->choice, i < d->mflux, d->x[i], d->t[i], d->v, p) - d->y[i];
        s += isfinite(r) ? r * r : 1e300;
    }
    return s;
}

static double sse_log(double lp, void *d) { return sse(exp(lp), (const Data *)d); }

void DISPERSIONMODEL(double *tPoints, double *YPoints, double *XPoints, double *Velocity, double *f_0, int *mFlux,
                     int *M, int *N, double *XGUESS, int *IBTYPE, double *XLB, double *XUB, double *XSCALE,
                     double *FSCALE, int *IPARAM, double *RPARAM, double *X, double *FVEC, double *FJAC,
                     int *LDFJAC, double *WK, int *IWK, int *Isev, int *iChoice) {
    (void)IBTYPE; (void)XSCALE; (void)FSCALE; (void)IPARAM; (void)RPARAM; (void)WK; (void)IWK;
    Data d = {tPoints, YPoints, XPoints, *Velocity, *f_0, *mFlux, *M, *iChoice};
    *Isev = 1;
    if (*N != 1 || d.m < 1 || !(d.v > 0)) return;
    double lo = XLB[0] > 1e-300 ? XLB[0] : 1e-300, hi = XUB[0] > lo ? XUB[0] : lo;
    double g = XGUESS[0] > 0 && isfinite(XGUESS[0]) ? XGUESS[0] : 1;
    g = g > lo ? (g < hi ? g : hi) : lo;
    /* scan ln p over 8 decades each side of the guess, inside the bounds; the window moves on while the
       best value sits on an edge that is not a bound */
    int K = 321, kb = 0;
    double c = log(g), a = 0, b = 0, h = 0, best = HUGE_VAL;
    for (int shift = 0; shift < 6; shift++) {
        a = fmax(log(lo), c - 8 * M_LN10); b = fmin(log(hi), c + 8 * M_LN10);
        h = (b - a) / (K - 1); best = HUGE_VAL; kb = 0;
        for (int k = 0; k < K; k++) {
            double s = sse_log(a + k * h, &d);
            if (s < best) { best = s; kb = k; }
        }
        if (kb == 0 && a > log(lo)) c = a - 7 * M_LN10;
        else if (kb == K - 1 && b < log(hi)) c = b + 7 * M_LN10;
        else break;
    }
    double lp = a + kb * h;
    if (kb > 0 && kb < K - 1 && h > 0) {
        gsl_set_error_handler_off();
        gsl_function F = {sse_log, &d};
        gsl_min_fminimizer *mz = gsl_min_fminimizer_alloc(gsl_min_fminimizer_brent);
        if (gsl_min_fminimizer_set(mz, &F, lp, lp - h, lp + h) == GSL_SUCCESS) {
            for (int it = 0; it < 100; it++) {
                if (gsl_min_fminimizer_iterate(mz) != GSL_SUCCESS) break;
                double l = gsl_min_fminimizer_x_lower(mz), u = gsl_min_fminimizer_x_upper(mz);
                if (gsl_min_test_interval(l, u, 1e-12, 0) == GSL_SUCCESS) break;
            }
            if (gsl_min_fminimizer_f_minimum(mz) <= best) lp = gsl_min_fminimizer_x_minimum(mz);
        }
        gsl_min_fminimizer_free(mz);
    }
    double p = exp(lp), dp = 1e-6 * p;
    X[0] = p;
    int ld = *LDFJAC > 0 ? *LDFJAC : d.m;
    for (int i = 0; i < d.m; i++) {
        int fl = i < d.mflux;
        FVEC[i] = d.f0 * model(d.choice, fl, d.x[i], d.t[i], d.v, p) - d.y[i];
        FJAC[i + 0 * ld] = d.f0 * (model(d.choice, fl, d.x[i], d.t[i], d.v, p + dp)
                                   - model(d.choice, fl, d.x[i], d.t[i], d.v, p - dp)) / (2 * dp);
    }
    *Isev = 0;
}
