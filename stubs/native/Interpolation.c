/* Stand-in for dll\Interpolation.dll (QUARIDOR's interpolation table, GEN_Gestion_Interpolation.vb): cubic
 * interpolants in piecewise-polynomial form. All arguments by reference, arrays from element 1. BREAK gets the
 * NDATA abscissae (sorted); CSCOEF(4, NDATA) column-major holds for each interval j the value and the 1st, 2nd and
 * 3rd derivatives at BREAK(j), so p(x) = sum_m CSCOEF(m+1, j) (x - BREAK(j))^m / m!. Natural cubic spline
 * (choix 1) handed to GSL's gsl_interp_cspline; Akima (choix 2) with Akima's slopes; Hermite from the given slopes.
 * ISEV: 0 ok, 4 fewer than 2 points or repeated abscissae. */
#include <gsl/gsl_interp.h>
#include <gsl/gsl_errno.h>
#include <math.h>
#include <stdlib.h>

typedef struct { double x, y, s; } pt;
static int cmp(const void *a, const void *b) { double d = ((const pt *)a)->x - ((const pt *)b)->x; return (d > 0) - (d < 0); }

/* sorted copy of the data; returns 0 when the abscissae are not distinct */
static pt *load(int n, const double *x, const double *y, const double *s) {
  pt *p = malloc((n > 0 ? n : 1) * sizeof(pt));
  for (int i = 0; i < n; i++) { p[i].x = x[i]; p[i].y = y[i]; p[i].s = s ? s[i] : 0; }
  qsort(p, n, sizeof(pt), cmp);
  for (int i = 1; i < n; i++) if (!(p[i].x > p[i - 1].x)) { free(p); return 0; }
  return p;
}

/* cubic Hermite pieces from values and slopes */
static void hermite(int n, const pt *p, double *brk, double *c) {
  for (int j = 0; j < n; j++) {
    int k = j < n - 1 ? j : n - 2; double h = p[k + 1].x - p[k].x, d = (p[k + 1].y - p[k].y) / h;
    double c2 = (3 * d - 2 * p[k].s - p[k + 1].s) / h, c3 = (p[k].s + p[k + 1].s - 2 * d) / (h * h);
    double t = p[j].x - p[k].x;   /* 0 except for the last column, which continues the last piece */
    brk[j] = p[j].x;
    c[4 * j] = p[j].y; c[4 * j + 1] = p[k].s + t * (2 * c2 + 3 * c3 * t);
    c[4 * j + 2] = 2 * c2 + 6 * c3 * t; c[4 * j + 3] = 6 * c3;
  }
}

void CUBICSPLINESINTERPOLCOEF(const int *NDATA, const double *XDATA, const double *FDATA, const int *ILEFT,
                              const double *DLEFT, const int *IRIGHT, const double *DRIGHT, double *BREAK,
                              double *CSCOEF, int *IWK, int *ISEV, const int *CHOIX) {
  int n = *NDATA; pt *p = n >= 2 ? load(n, XDATA, FDATA, 0) : 0;
  *ISEV = 4;
  if (!p) return;
  if (*CHOIX == 2 && n >= 3) {   /* Akima: slopes from the secants, two extrapolated secants at each end */
    double *m = malloc((n + 3) * sizeof(double));
    for (int i = 0; i < n - 1; i++) m[i + 2] = (p[i + 1].y - p[i].y) / (p[i + 1].x - p[i].x);
    m[1] = 2 * m[2] - m[3]; m[0] = 2 * m[1] - m[2];
    m[n + 1] = 2 * m[n] - m[n - 1]; m[n + 2] = 2 * m[n + 1] - m[n];
    for (int i = 0; i < n; i++) {
      double w1 = fabs(m[i + 3] - m[i + 2]), w2 = fabs(m[i + 1] - m[i]);
      p[i].s = (w1 + w2 > 0) ? (w1 * m[i + 1] + w2 * m[i + 2]) / (w1 + w2) : (m[i + 1] + m[i + 2]) / 2;
    }
    free(m);
  } else if (n >= 3) {           /* natural cubic spline (second derivative 0 at both ends) */
    double *x = malloc(2 * n * sizeof(double)), *y = x + n;
    for (int i = 0; i < n; i++) { x[i] = p[i].x; y[i] = p[i].y; }
    gsl_set_error_handler_off();
    gsl_interp *s = gsl_interp_alloc(gsl_interp_cspline, n); gsl_interp_accel *a = gsl_interp_accel_alloc();
    gsl_interp_init(s, x, y, n);
    for (int i = 0; i < n; i++) p[i].s = gsl_interp_eval_deriv(s, x, y, x[i], a);
    gsl_interp_free(s); gsl_interp_accel_free(a); free(x);
  } else p[0].s = p[1].s = (p[1].y - p[0].y) / (p[1].x - p[0].x);
  hermite(n, p, BREAK, CSCOEF);
  free(p); *ISEV = 0;
}

void HERMITESPLINESINTERPOLCOEF(const int *NDATA, const double *XDATA, const double *FDATA, const double *DFDATA,
                                double *BREAK, double *CSCOEF, int *IWK) {
  pt *p = *NDATA >= 2 ? load(*NDATA, XDATA, FDATA, DFDATA) : 0;
  if (p) hermite(*NDATA, p, BREAK, CSCOEF);
  free(p);
}

/* interval holding x (the first or last one outside the breaks) */
static int span(int nintv, const double *brk, double x) { int j = 0; while (j < nintv - 1 && x >= brk[j + 1]) j++; return j; }

/* IDERIV-th derivative at X */
void CUBICSPLINESINTERPOLDER(const int *IDERIV, const double *X, double *Y, const int *NINTV, const double *BREAK,
                             const double *CSCOEF, int *ISEV) {
  int j = span(*NINTV, BREAK, *X), d = *IDERIV; double h = *X - BREAK[j], v = 0, f = 1;
  for (int m = d, q = 0; m < 4; m++, q++) { v += CSCOEF[4 * j + m] * f; f *= h / (q + 1); }
  *Y = d < 0 ? 0 : v; *ISEV = 0;
}

static double prim(int nintv, const double *brk, const double *c, double x) {   /* integral from BREAK(1) to x */
  int j = span(nintv, brk, x); double s = 0;
  for (int k = 0; k <= j; k++) {
    double h = (k < j ? brk[k + 1] : x) - brk[k], f = h;
    for (int m = 0; m < 4; m++) { s += c[4 * k + m] * f; f *= h / (m + 2); }
  }
  return s;
}
/* integral from A to X */
void CUBICSPLINESINTERPOLINT(const double *A, const double *X, double *Y, const int *NINTV, const double *BREAK,
                             const double *CSCOEF, int *ISEV) {
  *Y = prim(*NINTV, BREAK, CSCOEF, *X) - prim(*NINTV, BREAK, CSCOEF, *A); *ISEV = 0;
}
