/* Stand-in for BCNLS_Dialog_dll.dll: INIT_DB2NLS_PARAM and BCNLSDIALOG, the reverse-communication bounded
 * nonlinear least squares that TPF_Optimisation (Boucle_Optimisation_BCNLS), PERM_USS_Optim, PDOS_Optim and
 * DISP_Gestion_Fit drive. Written from those callers; a bounded Levenberg-Marquardt method (GSL solves the
 * damped normal equations). A trial that does not lower the sum of squares is followed by one at most a quarter
 * as long (the callers restart after three such trials in a row); the first step changes no variable by more
 * than 100 %.
 *
 * INIT_DB2NLS_PARAM(IPARAM(1..6), RPARAM(1..7)) writes the defaults and starts a new run:
 *   IPARAM: 1 = 1 (set), 2 = iteration limit (100), 3 = print level (0), 4 = evaluation limit (1000),
 *           5 = 1 (caller gives the Jacobian), 6 = message level (1)
 *   RPARAM: 1 = gradient tolerance, 2 = relative change of X, 3 = absolute change of X,
 *           4 = relative change of the sum of squares, 5 = first damping factor; 6, 7 unused.
 * BCNLSDIALOG(M, N, MCON, C, LDC, BL, BU, IRTYPE, XLB, XUB, XGUESS, X, RNORM, ISTAT, IPARAM, RPARAM, F, FJ,
 *             LDFJ, IWORK, LIWORK, WORK, LWORK, isev, Icode):
 *   the first call after INIT starts from XGUESS (moved inside XLB..XUB);
 *   ISTAT = 6 on return: the caller puts the M residuals in F and the Jacobian in FJ (column-major,
 *           leading dimension LDFJ) at X, and calls again;
 *   ISTAT = 2 (sum of squares or gradient no longer changes, or the iteration limit), 3 (absolute change of X
 *           below RPARAM(3)), 4 (relative change below RPARAM(2)): done, X holds the best point.
 *   RNORM is the Euclidean norm of the residuals at the best point so far, on every return.
 *   The MCON linear rows C (LDC by N, column-major) hold steps inside them: IRTYPE 1 row.x <= BU,
 *   2 row.x >= BL, 3 both, any other value none (the callers' own reading in TPF_Optimisation.ExitConstraints.vb).
 *   isev = evaluations so far, Icode = 0 (1 on unusable sizes).
 * The state between calls is kept here (one run at a time). */
#include <math.h>
#include <stdlib.h>
#include <string.h>
#include <gsl/gsl_linalg.h>

static struct {
    int phase, m, n, iter, nev, maxit, maxev;
    double tol[5], lam, delta, cost, ct;
    double *lo, *hi, *x, *xt, *f, *J, *d;
} S;

static void release(void) {
    free(S.lo); free(S.hi); free(S.x); free(S.xt); free(S.f); free(S.J); free(S.d);
    S.lo = S.hi = S.x = S.xt = S.f = S.J = S.d = NULL;
    S.phase = 0;
}

void INIT_DB2NLS_PARAM(int *IPARAM, double *RPARAM) {
    IPARAM[0] = 1; IPARAM[1] = 100; IPARAM[2] = 0; IPARAM[3] = 1000; IPARAM[4] = 1; IPARAM[5] = 1;
    RPARAM[0] = 1e-10; RPARAM[1] = 1e-8; RPARAM[2] = 1e-12; RPARAM[3] = 1e-10; RPARAM[4] = 1e-3;
    RPARAM[5] = 0; RPARAM[6] = 0;
    release();
}

/* damped Gauss-Newton step from x; fills S.d, returns 0 when nothing can move. The step is cut where it leaves
 * the bounds or a linear row; the constraint that cuts it short is then imposed as an equality (heavy penalty
 * pulling the step onto it) and the step solved again. */
static int lm_step(int mcon, const double *C, int ldc, const double *BL, const double *BU, const int *IRTYPE) {
    int m = S.m, n = S.n, nk = n + mcon, on[nk];
    double g[n], tgt[nk], t = 1;
    for (int k = 0; k < nk; k++) on[k] = 0;
    for (int j = 0; j < n; j++) { g[j] = 0; for (int i = 0; i < m; i++) g[j] += S.J[i + j * m] * S.f[i]; }
    gsl_matrix *A = gsl_matrix_alloc(n, n);
    gsl_vector *b = gsl_vector_alloc(n), *s = gsl_vector_alloc(n);
    gsl_permutation *p = gsl_permutation_alloc(n);
    for (int pass = 0; pass <= nk; pass++) {
        double dmax = 0;
        for (int a = 0; a < n; a++) {
            for (int c = 0; c < n; c++) {
                double v = 0;
                for (int i = 0; i < m; i++) v += S.J[i + a * m] * S.J[i + c * m];
                gsl_matrix_set(A, a, c, v);
            }
            dmax = fmax(dmax, gsl_matrix_get(A, a, a));
            gsl_vector_set(b, a, -g[a]);
        }
        if (dmax <= 0) dmax = 1;
        double w = 1e10 * dmax;
        for (int a = 0; a < n; a++) {
            double dj = gsl_matrix_get(A, a, a);
            gsl_matrix_set(A, a, a, dj + S.lam * fmax(dj, 1e-12 * dmax));
            if (S.hi[a] <= S.lo[a]) on[a] = 1, tgt[a] = 0;         /* held variable */
            if (on[a]) { *gsl_matrix_ptr(A, a, a) += w; *gsl_vector_ptr(b, a) += w * tgt[a]; }
        }
        for (int r = 0; r < mcon; r++) if (on[n + r])
            for (int a = 0; a < n; a++) {
                for (int c = 0; c < n; c++) *gsl_matrix_ptr(A, a, c) += w * C[r + a * ldc] * C[r + c * ldc];
                *gsl_vector_ptr(b, a) += w * C[r + a * ldc] * tgt[n + r];
            }
        int sg, ok = gsl_linalg_LU_decomp(A, p, &sg) == 0 && gsl_linalg_LU_solve(A, p, b, s) == 0;
        for (int j = 0; j < n; j++) { double v = ok ? gsl_vector_get(s, j) : 0; S.d[j] = isfinite(v) ? v : 0; }
        /* largest fraction of the step that stays inside, and what stops it */
        int kb = -1; double tt = 1, tb = 0;
        for (int j = 0; j < n; j++) {
            if (on[j]) continue;
            if (S.x[j] + S.d[j] < S.lo[j] && S.d[j] < 0) { double tr = fmax(0, (S.lo[j] - S.x[j]) / S.d[j]); if (tr < tt) tt = tr, kb = j, tb = S.lo[j] - S.x[j]; }
            if (S.x[j] + S.d[j] > S.hi[j] && S.d[j] > 0) { double tr = fmax(0, (S.hi[j] - S.x[j]) / S.d[j]); if (tr < tt) tt = tr, kb = j, tb = S.hi[j] - S.x[j]; }
        }
        for (int r = 0; r < mcon; r++) {
            int ty = IRTYPE[r];
            if (ty < 1 || ty > 3 || on[n + r]) continue;
            double ax = 0, ad = 0, sc = 0;
            for (int j = 0; j < n; j++) { ax += C[r + j * ldc] * S.x[j]; ad += C[r + j * ldc] * S.d[j]; sc += fabs(C[r + j * ldc] * S.x[j]); }
            double eps = 1e-12 * (sc + 1);
            if ((ty == 1 || ty == 3) && ad > 0 && ax <= BU[r] + eps && ax + ad > BU[r]) {
                double tr = fmax(0, (BU[r] - ax) / ad); if (tr < tt) tt = tr, kb = n + r, tb = BU[r] - ax; }
            if ((ty == 2 || ty == 3) && ad < 0 && ax >= BL[r] - eps && ax + ad < BL[r]) {
                double tr = fmax(0, (BL[r] - ax) / ad); if (tr < tt) tt = tr, kb = n + r, tb = BL[r] - ax; }
        }
        t = tt;
        if (kb < 0 || pass == nk) break;
        on[kb] = 1; tgt[kb] = tb;                     /* impose the stopping constraint and solve again */
    }
    gsl_matrix_free(A); gsl_vector_free(b); gsl_vector_free(s); gsl_permutation_free(p);
    double dm = 0;
    for (int j = 0; j < n; j++) {
        double v = S.x[j] + t * S.d[j];
        v = v < S.lo[j] ? S.lo[j] : (v > S.hi[j] ? S.hi[j] : v);
        S.d[j] = v - S.x[j];
        dm = fmax(dm, fabs(S.d[j]));
    }
    return dm > 0;
}

/* largest change of a variable relative to its size */
static double scaled(const double *d) {
    double v = 0;
    for (int j = 0; j < S.n; j++) v = fmax(v, fabs(d[j]) / fmax(fabs(S.x[j]), 1e-3));
    return v;
}

/* next trial from the current point, or an end code; more damping until the step is within S.delta */
static int propose(int mcon, const double *C, int ldc, const double *BL, const double *BU, const int *IRTYPE, double *X) {
    for (;;) {
        if (!lm_step(mcon, C, ldc, BL, BU, IRTYPE) || scaled(S.d) > S.delta) {
            if (S.lam < 1e12) { S.lam = fmax(S.lam * 4, 1e-6); continue; }
            return 2;
        }
        double dm = 0, xm = 0;
        for (int j = 0; j < S.n; j++) { dm = fmax(dm, fabs(S.d[j])); xm = fmax(xm, fabs(S.x[j])); }
        if (dm <= S.tol[2]) return 3;
        if (dm <= S.tol[1] * xm) return 4;
        for (int j = 0; j < S.n; j++) X[j] = S.xt[j] = S.x[j] + S.d[j];
        return 6;
    }
}

void BCNLSDIALOG(int *M, int *N, int *MCON, double *C, int *LDC, double *BL, double *BU, int *IRTYPE,
                 double *XLB, double *XUB, double *XGUESS, double *X, double *RNORM, int *ISTAT, int *IPARAM,
                 double *RPARAM, double *F, double *FJ, int *LDFJ, int *IWORK, int *LIWORK, double *WORK,
                 int *LWORK, int *isev, int *Icode) {
    (void)IWORK; (void)LIWORK; (void)WORK; (void)LWORK;
    int m = *M, n = *N, ldfj = *LDFJ > 0 ? *LDFJ : m, code;
    *Icode = 0;
    if (S.phase != 0 && (m != S.m || n != S.n)) {            /* sizes changed: start again from here */
        double keep[n > 0 ? n : 1];
        int same = n == S.n;
        if (same) memcpy(keep, S.x, sizeof(double) * n);
        release();
        if (same) memcpy(XGUESS, keep, sizeof(double) * n);
    }
    if (S.phase == 0) {
        if (m < 1 || n < 1) { *ISTAT = 2; *Icode = 1; return; }
        S.m = m; S.n = n; S.iter = S.nev = 0;
        S.maxit = IPARAM[1] > 0 ? IPARAM[1] : 100;
        S.maxev = IPARAM[3] > 0 ? IPARAM[3] : 1000;
        const double def[5] = {1e-10, 1e-8, 1e-12, 1e-10, 1e-3};
        for (int k = 0; k < 5; k++) S.tol[k] = RPARAM[k] > 0 ? RPARAM[k] : def[k];
        S.lam = S.tol[4];
        S.delta = 1;
        S.lo = malloc(sizeof(double) * n); S.hi = malloc(sizeof(double) * n);
        S.x = malloc(sizeof(double) * n); S.xt = malloc(sizeof(double) * n); S.d = malloc(sizeof(double) * n);
        S.f = malloc(sizeof(double) * m); S.J = malloc(sizeof(double) * m * n);
        for (int j = 0; j < n; j++) {
            double a = XLB[j], b = XUB[j];
            if (a > b) { double t = a; a = b; b = t; }
            S.lo[j] = a; S.hi[j] = b;
            double v = XGUESS[j];
            S.xt[j] = X[j] = v < a ? a : (v > b ? b : v);
        }
        S.phase = 1;                                           /* waiting for F, J at the start */
        *ISTAT = 6; *isev = 0;
        return;
    }
    S.nev++;
    double ct = 0;
    for (int i = 0; i < m; i++) ct += F[i] * F[i];
    ct = 0.5 * ct;
    if (S.phase == 1) {
        if (!isfinite(ct)) { code = 2; goto done; }
        memcpy(S.x, S.xt, sizeof(double) * n);
        memcpy(S.f, F, sizeof(double) * m);
        for (int j = 0; j < n; j++) for (int i = 0; i < m; i++) S.J[i + j * m] = FJ[i + j * ldfj];
        S.cost = ct;
        S.phase = 2;
        if (ct == 0) { code = 2; goto done; }
    } else if (isfinite(ct) && ct < S.cost) {               /* trial accepted */
        double old = S.cost;
        memcpy(S.x, S.xt, sizeof(double) * n);
        memcpy(S.f, F, sizeof(double) * m);
        for (int j = 0; j < n; j++) for (int i = 0; i < m; i++) S.J[i + j * m] = FJ[i + j * ldfj];
        S.cost = ct;
        S.lam = fmax(S.lam / 3, 1e-12);
        S.delta = fmin(fmax(S.delta, 2 * scaled(S.d)), 1e10);
        S.iter++;
        double cmax = 0;                                       /* largest cosine between F and a free column */
        for (int j = 0; j < n; j++) {
            double g = 0, jj = 0;
            for (int i = 0; i < m; i++) { g += S.J[i + j * m] * S.f[i]; jj += S.J[i + j * m] * S.J[i + j * m]; }
            if ((S.x[j] <= S.lo[j] && g > 0) || (S.x[j] >= S.hi[j] && g < 0) || jj == 0) continue;
            cmax = fmax(cmax, fabs(g) / sqrt(jj * 2 * ct));
        }
        if (ct == 0 || (S.lam < 1 && old - ct <= S.tol[3] * old) || cmax <= S.tol[0] || S.iter >= S.maxit) { code = 2; goto done; }
    } else {                                                   /* trial rejected: a step 4 times shorter */
        S.delta = 0.25 * scaled(S.d);
        if (S.lam > 1e12) { code = 2; goto done; }
    }
    if (S.nev >= S.maxev) { code = 2; goto done; }
    code = propose(*MCON, C, *LDC > 0 ? *LDC : 1, BL, BU, IRTYPE, X);
    if (code == 6) { *ISTAT = 6; *RNORM = sqrt(2 * S.cost); *isev = S.nev; return; }
done:
    if (S.phase == 2) { memcpy(X, S.x, sizeof(double) * n); *RNORM = sqrt(2 * S.cost); }
    *ISTAT = code; *isev = S.nev;
    release();
}
