/* Stand-in for dll\Dialog.dll: OPTIMDIALOG, the reverse-communication bound-constrained minimiser that
 * TPF_Optimisation (Boucle_Optimisation), PERM_USS_Optim, PDOS_Optim, frmCentri_Pc_Home and frmDarcyLog_Home
 * (cuttings fit) drive. Written from those callers; the minimisation is GSL's Nelder-Mead simplex
 * (gsl_multimin_fminimizer_nmsimplex2) on variables mapped onto the box XLB..XUB (a sine for two bounds, a square
 * root for one, as MINUIT does), so that every point the caller is asked about lies inside the bounds.
 *
 * Protocol (IDO, all arguments by reference, arrays by their element 1):
 *   in  IDO = 0 : start; FVALUE is given at X (the gradient DF is not used).
 *   out IDO = 1 : give FVALUE at the new X, then call again with IDO = 1.
 *   out IDO = 3 : done; X and FVALUE hold the best point.  Nout1 = simplex steps, Nout2 = function values,
 *                 isev = 0 (1 when the start is not usable), Itest = why it ended (1 no variable is free,
 *                 2 a new simplex from the best point gains no more than ACC relative, 4 iteration limit,
 *                 5 GSL could not go on).
 * The gradient (IDO = 2) is never asked for: the callers' gradients are forward differences, whose error stops a
 * search short of the minimum in a long narrow valley, and the simplex needs function values only.  A simplex
 * that has shrunk below sqrt(ACC) (in the mapped variables) is started again from its best point, as long as
 * that gains: the callers' objectives are not smooth at small scales (history matching's jumps by some per cent
 * between close points), where a simplex can shrink on a point that is no minimum.
 * IBTYPE 1 lifts the lower bounds and 2 the upper ones; equal bounds hold a variable; MAXITN is the iteration
 * limit, an iteration counted as m + 1 simplex steps for m free variables (about the function values of one
 * step of a gradient method).  MAXFUN and the general constraints (M, MEQUAL, G, DG, ...) are not used: every
 * caller fits bounded parameters only.
 *
 * GSL calls the function itself, while here each value comes from the caller between two calls: every call
 * replays the run from its start with the values received so far, and where GSL asks for a new one the replay
 * leaves (longjmp) with that point as the request IDO = 1.  The state between calls is kept here (one run at a
 * time). */
#include <float.h>
#include <math.h>
#include <setjmp.h>
#include <stdlib.h>
#include <string.h>
#include <gsl/gsl_errno.h>
#include <gsl/gsl_multimin.h>

static struct {
    int n, m, maxit, iter, nval, next, *var;   /* var: the index in X of each of the m free variables */
    double acc, *lo, *hi, *x, *val;            /* x: the point asked for, or the best one at the end */
    gsl_vector *u0, *step;
    gsl_multimin_fminimizer *s;
    jmp_buf back;
} S;

/* at the end, a variable within ACC (of the width) of a bound is put on it: the callers look for variables that
 * end on a bound, which the mapping reaches at single points only */
static double to_x(double u, int i, int end) {
    double a = S.lo[i], b = S.hi[i], x = u, w = 1;
    if (isfinite(a) && isfinite(b)) { w = b - a; x = a + w * (sin(u) + 1) / 2; }
    else if (isfinite(a)) x = a - 1 + sqrt(u * u + 1);
    else if (isfinite(b)) x = b + 1 - sqrt(u * u + 1);
    w = end ? w * S.acc : 0;
    return x - a <= w ? a : (b - x <= w ? b : x);
}

static double to_u(double x, int i) {
    double a = S.lo[i], b = S.hi[i];
    if (isfinite(a) && isfinite(b)) return asin(fmax(-1, fmin(1, 2 * (x - a) / (b - a) - 1)));
    if (isfinite(a)) return sqrt((x - a + 1) * (x - a + 1) - 1);
    if (isfinite(b)) return sqrt((b - x + 1) * (b - x + 1) - 1);
    return x;
}

static void set_x(const gsl_vector *u, int end) {
    for (int k = 0; k < S.m; k++) S.x[S.var[k]] = to_x(gsl_vector_get(u, k), S.var[k], end);
}

/* the function GSL calls: the values already received, in order; past them, the point is the next request */
static double f(const gsl_vector *u, void *p) {
    (void)p;
    if (S.next < S.nval) return S.val[S.next++];
    set_x(u, 0);
    longjmp(S.back, 1);
}

/* replays the run; returns 1 when S.x is a point whose value is wanted, 0 at the end (S.x the best point) */
static int run(double *fbest, int *why) {
    gsl_multimin_function fn = { f, (size_t)S.m, NULL };
    S.next = 0; S.iter = 0;
    S.s = gsl_multimin_fminimizer_alloc(gsl_multimin_fminimizer_nmsimplex2, S.m);
    gsl_vector *u = gsl_vector_alloc(S.m);
    if (setjmp(S.back)) { gsl_multimin_fminimizer_free(S.s); gsl_vector_free(u); return 1; }
    int status = gsl_multimin_fminimizer_set(S.s, &fn, S.u0, S.step), steps = 0;   /* steps of this simplex */
    double fstart = S.val[0];
    *why = 5;
    while (status == GSL_SUCCESS) {
        if (steps > 0 && gsl_multimin_fminimizer_size(S.s) < sqrt(S.acc)) {        /* it has shrunk: */
            if (fstart - S.s->fval <= S.acc * fabs(S.s->fval)) { *why = 2; break; }
            fstart = S.s->fval; steps = 0;                                       /* again from its best point */
            gsl_vector_memcpy(u, S.s->x);
            status = gsl_multimin_fminimizer_set(S.s, &fn, u, S.step);
            continue;
        }
        if (S.iter >= S.maxit * (S.m + 1)) { *why = 4; break; }
        status = gsl_multimin_fminimizer_iterate(S.s);
        S.iter++; steps++;
    }
    set_x(S.s->x, 1);
    *fbest = S.iter ? S.s->fval : S.val[0];
    gsl_multimin_fminimizer_free(S.s);
    gsl_vector_free(u);
    return 0;
}

static void add_value(double v) {
    S.val = realloc(S.val, sizeof(double) * (S.nval + 1));
    S.val[S.nval++] = isfinite(v) ? v : DBL_MAX;
}

void OPTIMDIALOG(int *IDO, int *M, int *MEQUAL, int *N, int *IBTYPE, double *XLB, double *XUB, int *IPRINT,
                 int *MAXITN, double *X, double *FVALUE, double *G, double *DF, double *DG, int *LDDG,
                 double *U, double *C, int *LDC, double *D, double *ACC, double *SCBOU, int *MAXFUN,
                 int *ACTIVE, int *MODE, double *WK, int *IWK, double *CONWK, int *Nout1, int *Nout2,
                 int *isev, int *Itest) {
    (void)M; (void)MEQUAL; (void)IPRINT; (void)G; (void)DF; (void)DG; (void)LDDG; (void)U; (void)C; (void)LDC;
    (void)D; (void)SCBOU; (void)MAXFUN; (void)ACTIVE; (void)MODE; (void)WK; (void)IWK; (void)CONWK;
    int n = *N, why = 1;
    double fbest = *FVALUE;
    if (*IDO == 1 && S.x && S.n == n) add_value(*FVALUE);   /* the value asked for */
    else {                                                   /* start of a run: F given at X */
        free(S.var); free(S.lo); free(S.hi); free(S.x); free(S.val);
        if (S.u0) { gsl_vector_free(S.u0); gsl_vector_free(S.step); }
        memset(&S, 0, sizeof S);
        if (n < 1 || !isfinite(*FVALUE)) { *IDO = 3; *isev = 1; *Itest = 0; *Nout1 = *Nout2 = 0; return; }
        gsl_set_error_handler_off();
        S.n = n;
        S.maxit = *MAXITN > 0 ? *MAXITN : 100;
        S.acc = *ACC > 0 ? *ACC : 1e-8;
        S.var = malloc(sizeof(int) * n); S.lo = malloc(sizeof(double) * n); S.hi = malloc(sizeof(double) * n);
        S.x = malloc(sizeof(double) * n);
        int moved = 0;
        for (int i = 0; i < n; i++) {
            double a = XLB[i], b = XUB[i];
            if (a > b) { double t = a; a = b; b = t; }
            if (*IBTYPE == 1) a = -HUGE_VAL;
            if (*IBTYPE == 2) b = HUGE_VAL;
            S.lo[i] = a; S.hi[i] = b;
            S.x[i] = X[i] < a ? a : (X[i] > b ? b : X[i]);
            if (S.x[i] != X[i]) moved = 1;
            if (b > a) S.var[S.m++] = i;
        }
        if (S.m > 0) {
            S.u0 = gsl_vector_alloc(S.m); S.step = gsl_vector_alloc(S.m);
            for (int k = 0; k < S.m; k++) {
                double u = to_u(S.x[S.var[k]], S.var[k]);
                gsl_vector_set(S.u0, k, u);
                gsl_vector_set(S.step, k, 0.1 * fmax(1, fabs(u)));
            }
            if (!moved) add_value(*FVALUE);                   /* else the start inside the bounds is asked for */
        }
    }
    if (S.m > 0 && run(&fbest, &why)) { memcpy(X, S.x, sizeof(double) * n); *IDO = 1; return; }
    memcpy(X, S.x, sizeof(double) * n);
    *FVALUE = fbest;
    *IDO = 3; *Nout1 = S.iter; *Nout2 = S.nval; *isev = 0; *Itest = why;
}
