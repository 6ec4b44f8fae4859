/* Stand-in for dll\Dialog.dll: OPTIMDIALOG, the reverse-communication bound-constrained minimiser that
 * TPF_Optimisation (Boucle_Optimisation), PERM_USS_Optim, PDOS_Optim, frmCentri_Pc_Home and frmDarcyLog_Home
 * (cuttings fit) drive. Written from those callers; a projected quasi-Newton (BFGS) method with a
 * backtracking line search inside the bounds XLB..XUB.
 *
 * Protocol (IDO, all arguments by reference, arrays by their element 1):
 *   in  IDO = 0 : start; FVALUE and the gradient DF are given at X.
 *   out IDO = 1 : give FVALUE at the new X, then call again with IDO = 1.
 *   out IDO = 2 : give the gradient DF at X (FVALUE, already computed at X, is left unchanged), call again.
 *   out IDO = 3 : done; X and FVALUE hold the best point.  Nout1 = iterations, Nout2 = function values,
 *                 isev = 0 (1 when the start is not usable), Itest = why it ended (1 gradient, 2 function
 *                 change, 3 step, 4 iteration limit, 5 line search failed).
 * IBTYPE 1 lifts the lower bounds and 2 the upper ones; equal bounds hold a variable; MAXITN is the
 * iteration limit, ACC the tolerance, MAXFUN the function values allowed per line search.  The callers' gradients
 * are forward differences, whose error (half the curvature times their step) can stop the search short of the
 * minimum in a long narrow valley; when a search along them gains nothing, the run goes on from central
 * differences it asks for itself (IDO = 1 at X +- h), and ends only when those gain nothing either.  The general
 * constraints (M, MEQUAL, G, DG, ...) are not used: every caller fits bounded parameters only.
 * The state between calls is kept here (one run at a time). */
#include <math.h>
#include <stdlib.h>
#include <string.h>

#define MAXN 200
static struct {
    int n, phase, iter, nfev, nls, maxls, maxit, qn, stall, central, k, after;
    double acc, f0, ft, alpha, gtd;
    double lo[MAXN], hi[MAXN], x0[MAXN], g0[MAXN], d[MAXN], xt[MAXN], H[MAXN * MAXN], gc[MAXN], fp[MAXN];
} S;
enum { PH_NONE, PH_F0, PH_G0, PH_LS, PH_G, PH_CD };

static double clampv(double v, int i) { return v < S.lo[i] ? S.lo[i] : (v > S.hi[i] ? S.hi[i] : v); }

static void reset_H(double gamma) {
    memset(S.H, 0, sizeof(double) * S.n * S.n);
    for (int i = 0; i < S.n; i++) S.H[i * S.n + i] = gamma;
}

/* variable i is held: fixed bounds, or at a bound with the gradient pushing outwards */
static int held(int i, const double *x, const double *g) {
    if (S.hi[i] - S.lo[i] <= 0) return 1;
    if (x[i] <= S.lo[i] && g[i] > 0) return 1;
    if (x[i] >= S.hi[i] && g[i] < 0) return 1;
    return 0;
}

/* direction from H and g0 at x0; returns 0 when no move is possible */
static int direction(void) {
    int n = S.n;
    for (int pass = 0; pass < 2; pass++) {
        double gtd = 0, dmax = 0;
        for (int i = 0; i < n; i++) {
            S.d[i] = 0;
            if (held(i, S.x0, S.g0)) continue;
            for (int j = 0; j < n; j++)
                if (!held(j, S.x0, S.g0)) S.d[i] -= S.H[i * n + j] * S.g0[j];
        }
        for (int i = 0; i < n; i++) { gtd += S.d[i] * S.g0[i]; if (fabs(S.d[i]) > dmax) dmax = fabs(S.d[i]); }
        if (dmax == 0) return 0;
        if (gtd < 0) { S.gtd = gtd; return 1; }
        /* not a descent direction: back to scaled steepest descent */
        double gmax = 0, xmax = 1;
        for (int i = 0; i < n; i++) if (!held(i, S.x0, S.g0)) {
            if (fabs(S.g0[i]) > gmax) gmax = fabs(S.g0[i]);
            if (fabs(S.x0[i]) > xmax) xmax = fabs(S.x0[i]);
        }
        if (gmax == 0) return 0;
        reset_H(0.1 * xmax / gmax);
        S.qn = 0;
    }
    return 0;
}

/* probe k of the central differences around xb: X +- h along variable k/2, inside the bounds */
static double step_cd(int i, const double *xb) { return 1e-2 * (xb[i] != 0 ? fabs(xb[i]) : 1); }
static void probe(double *X, const double *xb) {
    int i = S.k / 2;
    memcpy(X, xb, sizeof(double) * S.n);
    X[i] = clampv(xb[i] + (S.k % 2 ? -1 : 1) * step_cd(i, xb), i);
}

/* asks for the gradient at the point X holds (xb): from the caller (IDO = 2), or in central mode through 2n
 * function values; then goes on in phase `after` */
static void want_gradient(int *IDO, double *X, const double *xb, int after) {
    S.after = after;
    if (!S.central) { S.phase = after; *IDO = 2; return; }
    S.k = 0; S.phase = PH_CD; probe(X, xb); *IDO = 1;
}

/* the run changes to central differences at x0 (once); returns 0 when it already uses them */
static int go_central(int *IDO, double *X) {
    if (S.central) return 0;
    S.central = 1; S.stall = 0; S.qn = 0;
    want_gradient(IDO, X, S.x0, PH_G0);
    return 1;
}

static void trial(double *X) {
    for (int i = 0; i < S.n; i++) X[i] = S.xt[i] = clampv(S.x0[i] + S.alpha * S.d[i], i);
}

static void finish(int *IDO, double *X, double *FV, int *nout1, int *nout2, int *isev, int *itest, int why) {
    memcpy(X, S.x0, sizeof(double) * S.n);
    *FV = S.f0;
    *IDO = 3; *nout1 = S.iter; *nout2 = S.nfev; *isev = 0; *itest = why;
    S.phase = PH_NONE;
}

/* starts the line search of a new iteration from (x0, f0, g0) */
static void new_iteration(int *IDO, double *X, double *FV, int *o1, int *o2, int *isev, int *itest) {
    if (S.iter >= S.maxit) { finish(IDO, X, FV, o1, o2, isev, itest, 4); return; }
    /* projected gradient test */
    double pg = 0;
    for (int i = 0; i < S.n; i++) { double v = fabs(S.x0[i] - clampv(S.x0[i] - S.g0[i], i)); if (v > pg) pg = v; }
    if (pg == 0) { finish(IDO, X, FV, o1, o2, isev, itest, 1); return; }
    if (!direction()) { finish(IDO, X, FV, o1, o2, isev, itest, 1); return; }
    S.alpha = 1; S.nls = 0;
    trial(X);
    int moved = 0;
    for (int i = 0; i < S.n; i++) if (S.xt[i] != S.x0[i]) moved = 1;
    if (!moved) { finish(IDO, X, FV, o1, o2, isev, itest, 3); return; }
    S.phase = PH_LS;
    *IDO = 1;
}

void OPTIMDIALOG(int *IDO, int *M, int *MEQUAL, int *N, int *IBTYPE, double *XLB, double *XUB, int *IPRINT,
                 int *MAXITN, double *X, double *FVALUE, double *G, double *DF, double *DG, int *LDDG,
                 double *U, double *C, int *LDC, double *D, double *ACC, double *SCBOU, int *MAXFUN,
                 int *ACTIVE, int *MODE, double *WK, int *IWK, double *CONWK, int *Nout1, int *Nout2,
                 int *isev, int *Itest) {
    (void)M; (void)MEQUAL; (void)IPRINT; (void)G; (void)DG; (void)LDDG; (void)U; (void)C; (void)LDC; (void)D;
    (void)SCBOU; (void)ACTIVE; (void)MODE; (void)WK; (void)IWK; (void)CONWK;
    int n = *N;
    if (*IDO != 1 && *IDO != 2) S.phase = PH_NONE;
    if (S.phase == PH_NONE) {                     /* start of a run: F and DF given at X */
        if (n < 1 || n > MAXN || !isfinite(*FVALUE)) { *IDO = 3; *isev = 1; *Itest = 0; *Nout1 = *Nout2 = 0; return; }
        memset(&S, 0, sizeof S);
        S.n = n;
        S.maxit = *MAXITN > 0 ? *MAXITN : 100;
        S.maxls = *MAXFUN > 0 ? *MAXFUN : 10;
        S.acc = *ACC > 0 ? *ACC : 1e-8;
        int changed = 0;
        double xmax = 1, gmax = 0;
        for (int i = 0; i < n; i++) {
            double a = XLB[i], b = XUB[i];
            if (a > b) { double t = a; a = b; b = t; }
            if (*IBTYPE == 1) a = -HUGE_VAL;
            if (*IBTYPE == 2) b = HUGE_VAL;
            S.lo[i] = a; S.hi[i] = b;
            S.x0[i] = clampv(X[i], i);
            if (S.x0[i] != X[i]) changed = 1;
            X[i] = S.x0[i];
            if (fabs(X[i]) > xmax) xmax = fabs(X[i]);
        }
        S.nfev = 1;
        if (changed) { S.phase = PH_F0; *IDO = 1; return; }   /* start moved inside the bounds */
        S.f0 = *FVALUE;
        memcpy(S.g0, DF, sizeof(double) * n);
        for (int i = 0; i < n; i++) if (!held(i, S.x0, S.g0) && fabs(S.g0[i]) > gmax) gmax = fabs(S.g0[i]);
        reset_H(gmax > 0 ? 0.1 * xmax / gmax : 1);
        new_iteration(IDO, X, FVALUE, Nout1, Nout2, isev, Itest);
        return;
    }
    const double *grad = DF;
    if (S.phase == PH_CD) {                        /* F at a central-difference probe */
        int i = S.k / 2;
        const double *xb = S.after == PH_G ? S.xt : S.x0;
        S.nfev++;
        if (S.k % 2 == 0) S.fp[i] = *FVALUE;
        else {
            double h = clampv(xb[i] + step_cd(i, xb), i) - clampv(xb[i] - step_cd(i, xb), i);
            S.gc[i] = h > 0 && isfinite(S.fp[i]) && isfinite(*FVALUE) ? (S.fp[i] - *FVALUE) / h : 0;
        }
        if (++S.k < 2 * n) { probe(X, xb); *IDO = 1; return; }
        memcpy(X, xb, sizeof(double) * n);
        grad = S.gc; S.phase = S.after;
    }
    switch (S.phase) {
    case PH_F0:                                    /* F at the start moved inside the bounds */
        S.f0 = *FVALUE; want_gradient(IDO, X, S.x0, PH_G0); return;
    case PH_G0: {
        double xmax = 1, gmax = 0;
        memcpy(S.g0, grad, sizeof(double) * n);
        for (int i = 0; i < n; i++) {
            if (fabs(S.x0[i]) > xmax) xmax = fabs(S.x0[i]);
            if (!held(i, S.x0, S.g0) && fabs(S.g0[i]) > gmax) gmax = fabs(S.g0[i]);
        }
        reset_H(gmax > 0 ? 0.1 * xmax / gmax : 1);
        new_iteration(IDO, X, FVALUE, Nout1, Nout2, isev, Itest);
        return;
    }
    case PH_LS: {                                  /* F at the trial point */
        double f = *FVALUE, dec = 0;
        S.nfev++;
        for (int i = 0; i < n; i++) dec += S.g0[i] * (S.xt[i] - S.x0[i]);
        if (isfinite(f) && f <= S.f0 + 1e-4 * dec) {
            S.ft = f; want_gradient(IDO, X, S.xt, PH_G); return;   /* accepted: ask for the gradient there */
        }
        S.nls++;
        if (S.nls >= S.maxls) {
            if (S.qn) {                            /* quasi-Newton step failed: retry along the gradient */
                double gmax = 0, xmax = 1;
                for (int i = 0; i < n; i++) if (!held(i, S.x0, S.g0)) {
                    if (fabs(S.g0[i]) > gmax) gmax = fabs(S.g0[i]);
                    if (fabs(S.x0[i]) > xmax) xmax = fabs(S.x0[i]);
                }
                reset_H(gmax > 0 ? 0.1 * xmax / gmax : 1); S.qn = 0;
                if (direction()) { S.alpha = 1; S.nls = 0; trial(X); *IDO = 1; return; }
            }
            if (!go_central(IDO, X)) finish(IDO, X, FVALUE, Nout1, Nout2, isev, Itest, 5);
            return;
        }
        double a = S.alpha, aq = 0.5 * a;
        if (isfinite(f)) {                         /* minimum of the quadratic through f0, slope, f */
            double den = 2 * (f - S.f0 - dec);
            if (den > 0) aq = -dec * a / den;
        }
        S.alpha = fmax(0.1 * a, fmin(0.5 * a, aq));
        trial(X);
        int moved = 0;
        for (int i = 0; i < n; i++) if (S.xt[i] != S.x0[i]) moved = 1;
        if (!moved) { finish(IDO, X, FVALUE, Nout1, Nout2, isev, Itest, 3); return; }
        *IDO = 1; return;
    }
    case PH_G: {                                   /* gradient at the accepted point: BFGS update */
        double s[MAXN], y[MAXN], sy = 0, yy = 0, ss = 0, smax = 0, xmax = 1;
        for (int i = 0; i < n; i++) {
            s[i] = S.xt[i] - S.x0[i]; y[i] = grad[i] - S.g0[i];
            sy += s[i] * y[i]; yy += y[i] * y[i]; ss += s[i] * s[i];
            if (fabs(s[i]) > smax) smax = fabs(s[i]);
            if (fabs(S.xt[i]) > xmax) xmax = fabs(S.xt[i]);
        }
        double fold = S.f0;
        S.iter++;
        memcpy(S.x0, S.xt, sizeof(double) * n);
        memcpy(S.g0, grad, sizeof(double) * n);
        S.f0 = S.ft;
        if (sy > 1e-12 * sqrt(ss * yy)) {
            if (!S.qn) reset_H(sy / yy);
            double Hy[MAXN], yHy = 0;
            for (int i = 0; i < n; i++) { Hy[i] = 0; for (int j = 0; j < n; j++) Hy[i] += S.H[i * n + j] * y[j]; yHy += y[i] * Hy[i]; }
            for (int i = 0; i < n; i++)
                for (int j = 0; j < n; j++)
                    S.H[i * n + j] += ((sy + yHy) * s[i] * s[j]) / (sy * sy) - (Hy[i] * s[j] + s[i] * Hy[j]) / sy;
            S.qn = 1;
        }
        /* ends on a small change of the function (twice running) or of the variables */
        if (fold - S.f0 <= S.acc * fabs(fold)) S.stall++; else S.stall = 0;
        if (S.stall >= 2) { if (!go_central(IDO, X)) finish(IDO, X, FVALUE, Nout1, Nout2, isev, Itest, 2); return; }
        if (smax <= S.acc * 1e-3 * xmax) { finish(IDO, X, FVALUE, Nout1, Nout2, isev, Itest, 3); return; }
        new_iteration(IDO, X, FVALUE, Nout1, Nout2, isev, Itest);
        return;
    }
    }
}
