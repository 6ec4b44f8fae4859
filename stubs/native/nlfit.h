/* Shared by Optim.c and ModCT.c (stand-ins for dll\Optim.dll and dll\ModCT.dll): one bounded nonlinear
 * least-squares engine handed to GSL's gsl_multifit_nlinear (trust-region Levenberg-Marquardt, finite-difference
 * Jacobian). Bounds are kept by a change of variable per parameter (MINUIT style: sine for two finite bounds,
 * square root for one, none for none; a bound of magnitude >= 1e20 counts as absent); a parameter with equal
 * bounds is held at that value. Optional sign / monotonic constraints on [0,1] enter as penalty residuals. */
#include <gsl/gsl_multifit_nlinear.h>
#include <gsl/gsl_errno.h>
#include <math.h>
#include <stdlib.h>
#include <string.h>

typedef struct { const double *x, *x2, *x3; int choix; } fitdata;
/* model value at abscissa x (point index i, or -1 for a point off the data) */
typedef double (*model_fn)(const double *p, double x, const fitdata *d, int i);

#define NL_BIG 1e20
#define NL_GRID 41

typedef struct {
  int m, n, nf, ct; model_fn f; const fitdata *d; const double *y, *w, *lo, *hi;
  int *idx, *kind; double *p, pen;
} nlprob;

static double nl_u2p(const nlprob *P, int j, double u) {
  int q = P->idx[j]; double lo = P->lo[q], hi = P->hi[q];
  switch (P->kind[j]) {
    case 3: return lo + (hi - lo) * (sin(u) + 1) / 2;
    case 1: return lo - 1 + sqrt(u * u + 1);
    case 2: return hi + 1 - sqrt(u * u + 1);
    default: return u;
  }
}
static double nl_p2u(const nlprob *P, int j, double p) {
  int q = P->idx[j]; double lo = P->lo[q], hi = P->hi[q], t, u;
  switch (P->kind[j]) {
    case 3: t = 2 * (p - lo) / (hi - lo) - 1; if (t > 0.99) t = 0.99; if (t < -0.99) t = -0.99; return asin(t);
    case 1: t = (p < lo ? lo : p) - lo + 1; u = sqrt(t * t - 1); return u < 1e-3 ? 1e-3 : u;
    case 2: t = hi - (p > hi ? hi : p) + 1; u = sqrt(t * t - 1); return u < 1e-3 ? 1e-3 : u;
    default: return p;
  }
}
static void nl_set(nlprob *P, const double *u) { for (int j = 0; j < P->nf; j++) P->p[P->idx[j]] = nl_u2p(P, j, u[j]); }

/* constraint values on the grid: g >= 0 wanted (ct = sign code + 4 * monotonic code: sign 1 = y >= 0, mono 2 = y' >= 0) */
static int nl_cons(const nlprob *P, double *g) {
  int k = 0;
  for (int q = 0; q < NL_GRID; q++) {
    double x = (q + 0.5) / NL_GRID, h = 1e-6;
    if (P->ct % 4 == 1) g[k++] = P->f(P->p, x, P->d, -1);
    if (P->ct / 4 == 2) g[k++] = (P->f(P->p, x + h, P->d, -1) - P->f(P->p, x - h, P->d, -1)) / (2 * h);
  }
  return k;
}
static int nl_ncons(int ct) { return ct ? NL_GRID * ((ct % 4 == 1) + (ct / 4 == 2)) : 0; }

static int nl_resid(const gsl_vector *u, void *data, gsl_vector *r) {
  nlprob *P = data; nl_set(P, u->data);
  for (int i = 0; i < P->m; i++) {
    double v = (P->f(P->p, P->d->x[i], P->d, i) - P->y[i]) * P->w[i];
    gsl_vector_set(r, i, isfinite(v) ? v : 1e100);
  }
  if (P->ct) {
    double g[2 * NL_GRID]; int k = nl_cons(P, g);
    for (int q = 0; q < k; q++) gsl_vector_set(r, P->m + q, isfinite(g[q]) ? P->pen * fmin(0, g[q]) : 1e100);
  }
  return GSL_SUCCESS;
}

static int nl_solve(nlprob *P, double *u, int maxit) {
  size_t it; int nr = P->m + nl_ncons(P->ct), info, st;
  gsl_multifit_nlinear_parameters prm = gsl_multifit_nlinear_default_parameters();
  gsl_multifit_nlinear_fdf fdf; memset(&fdf, 0, sizeof fdf);
  fdf.f = nl_resid; fdf.n = nr; fdf.p = P->nf; fdf.params = P;
  gsl_multifit_nlinear_workspace *w = gsl_multifit_nlinear_alloc(gsl_multifit_nlinear_trust, &prm, nr, P->nf);
  gsl_vector_view u0 = gsl_vector_view_array(u, P->nf);
  gsl_multifit_nlinear_init(&u0.vector, &fdf, w);
  st = gsl_multifit_nlinear_driver(maxit, 1e-12, 1e-14, 1e-14, NULL, NULL, &info, w);
  it = gsl_multifit_nlinear_niter(w);
  memcpy(u, gsl_multifit_nlinear_position(w)->data, P->nf * sizeof(double));
  gsl_multifit_nlinear_free(w);
  return st != GSL_SUCCESS && (int)it >= maxit;   /* 1: iteration limit reached */
}

/* The two models both libraries fit. LET: E Ymax L T -> Ymax x^L / (x^L + E (1-x)^T); modified power:
 * alpha Ymax H V -> Ymax (k1/(2 alpha) x^(2 alpha) + k2/alpha x^alpha + H x), k2 = 2 alpha (1-H) - V + H, k1 = V - H - k2 */
static double let(double x, double l, double e, double t) { double a = pow(x, l); return a / (a + e * pow(1 - x, t)); }
static double m_let(const double *p, double x, const fitdata *d, int i) { return p[1] * let(x, p[2], p[0], p[3]); }
static double m_modpower(const double *p, double x, const fitdata *d, int i) {
  double a = p[0], k2 = 2 * a * (1 - p[2]) - p[3] + p[2], k1 = p[3] - p[2] - k2;
  return p[1] * (k1 / (2 * a) * pow(x, 2 * a) + k2 / a * pow(x, a) + x * p[2]);
}

/* Fits n parameters to m points. guess/lo/hi/x have n entries, y/fscale/fvec m, fjac is m x n column-major with
 * leading dimension ld (may be NULL). ct: constraint code (0 none). Returns severity: 0 ok, 3 no convergence
 * within the iteration limit, 4 too few points or nothing finite. rss gets the sum of squared (weighted) residuals. */
static int nlfit(int m, int n, model_fn f, const fitdata *d, const double *y, const double *fscale,
                 const double *guess, const double *lo, const double *hi, double *x, double *fvec,
                 double *fjac, int ld, int ct, double *rss) {
  nlprob P = {m, n, 0, ct, f, d, y, fscale, lo, hi, NULL, NULL, x, 1};
  int idx[64], kind[64], sev = 0; double u[64], ub[64];
  gsl_set_error_handler_off();
  for (int q = 0; q < n; q++) {
    double l = fmin(lo[q], hi[q]), h = fmax(lo[q], hi[q]);
    x[q] = guess[q] < l ? l : guess[q] > h ? h : guess[q];
    if (h - l <= 0 || n > 64) { x[q] = l; continue; }
    kind[P.nf] = (l > -NL_BIG) + 2 * (h < NL_BIG); idx[P.nf++] = q;
  }
  double *lc = malloc(2 * n * sizeof(double)), *hc = lc + n;
  for (int q = 0; q < n; q++) { lc[q] = fmin(lo[q], hi[q]); hc[q] = fmax(lo[q], hi[q]); }
  P.lo = lc; P.hi = hc; P.idx = idx; P.kind = kind;
  if (P.nf > 0 && m >= P.nf) {
    for (int j = 0; j < P.nf; j++) u[j] = nl_p2u(&P, j, x[idx[j]]);
    int stages = ct ? 4 : 2;
    for (int s = 0; s < stages; s++) {   /* restart once from the first optimum; penalties grow by 100 a stage */
      P.pen = ct ? pow(10, 2 * s) * sqrt((double)m / NL_GRID) : 1;
      memcpy(ub, u, sizeof u);
      sev = nl_solve(&P, u, 500) ? 3 : 0;
      for (int j = 0; j < P.nf; j++) if (!isfinite(u[j])) { memcpy(u, ub, sizeof u); sev = 3; break; }
    }
    nl_set(&P, u);
  } else if (P.nf > 0) sev = 4;
  double r2 = 0;
  for (int i = 0; i < m; i++) {
    double v = f(x, d->x[i], d, i) - y[i];
    if (fvec) fvec[i] = v;
    r2 += v * fscale[i] * v * fscale[i];
    if (!isfinite(v)) sev = 4;
  }
  if (fjac) for (int q = 0; q < n; q++) {   /* Jacobian of the residuals in the parameters, central differences */
    double p0 = x[q], h = 1e-7 * fmax(fabs(p0), 1e-3);
    for (int i = 0; i < m; i++) {
      x[q] = p0 + h; double a = f(x, d->x[i], d, i); x[q] = p0 - h; double b = f(x, d->x[i], d, i);
      fjac[(size_t)q * ld + i] = (a - b) / (2 * h);
    }
    x[q] = p0;
  }
  free(lc);
  if (rss) *rss = r2;
  return sev;
}
