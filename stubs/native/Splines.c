/* Stand-in for dll\Splines.dll (QUARIDOR's B-spline fits, GEN_Gestion_Fit.vb and TPF_Fonctions.SplinesAndRefresh.vb): B-splines of
 * order KORDER on the knot vector XKNOT (NCOEF + KORDER knots), all arguments by reference, arrays from element 1.
 * SPLINESCONFIT: weighted least-squares coefficients under the constraints at XVAL(1..NXVAL) on derivative IDER of
 *   kind ITYPE (1: = BL, 2: <= BU, 3: >= BL, 4: BL <= . <= BU, 99: ignored); equalities are eliminated (GSL SVD/QR),
 *   inequalities solved as least distance programming by Lawson-Hanson NNLS. If they cannot all hold, only the first
 *   NHARD are kept (ISEV 3); ISEV 4 when even those fail. H, G, A, RHS and the work arrays are not needed.
 * SPLINESCALCULDER: derivative DER (0 = value) at X (0 outside the knots). SPLINESCALCULINT: integral from A to B.
 * SPLINESPOLY: piecewise polynomial, NPOLY pieces, PBREAK(NPOLY + 1), PCOEF(KORDER, NPOLY) column-major holding the
 *   derivatives 0..KORDER-1 at each piece's left break. */
#include <gsl/gsl_linalg.h>
#include <gsl/gsl_integration.h>
#include <gsl/gsl_errno.h>
#include <math.h>
#include <stdlib.h>
#include <string.h>

/* d-th derivative of the n B-splines of order k on knots t at x, into b[0..n-1] */
static void basis(const double *t, int n, int k, double x, int d, double *b) {
  int nt = n + k, l = k - 1; double *N = calloc(nt, sizeof(double));
  memset(b, 0, n * sizeof(double));
  if (x < t[k - 1] || x > t[n] || d >= k || d < 0) { free(N); return; }
  while (l < n - 1 && x >= t[l + 1]) l++;
  N[l] = 1;
  for (int r = 2; r <= k; r++)
    for (int i = 0; i + r < nt; i++) {
      double a = t[i + r - 1] - t[i], c = t[i + r] - t[i + 1];
      N[i] = r <= k - d ? (a > 0 ? (x - t[i]) / a * N[i] : 0) + (c > 0 ? (t[i + r] - x) / c * N[i + 1] : 0)
                        : (r - 1) * ((a > 0 ? N[i] / a : 0) - (c > 0 ? N[i + 1] / c : 0));
    }
  memcpy(b, N, n * sizeof(double)); free(N);
}
static double value(const double *t, int n, int k, const double *c, double x, int d) {
  double *b = malloc(n * sizeof(double)), s = 0; basis(t, n, k, x, d, b);
  for (int i = 0; i < n; i++) s += c[i] * b[i];
  free(b); return s;
}

/* Lawson-Hanson NNLS: min |E u - f|, u >= 0; E is m x n (row-major) */
static void nnls(int m, int n, const double *E, const double *f, double *u) {
  int *P = calloc(n, sizeof(int)); double *w = malloc(n * sizeof(double)), *z = malloc(n * sizeof(double)), *r = malloc(m * sizeof(double));
  memset(u, 0, n * sizeof(double));
  for (int it = 0; it < 3 * n + 10; it++) {
    for (int i = 0; i < m; i++) { r[i] = f[i]; for (int j = 0; j < n; j++) r[i] -= E[i * n + j] * u[j]; }
    int jm = -1; double wm = 1e-12;
    for (int j = 0; j < n; j++) { w[j] = 0; for (int i = 0; i < m; i++) w[j] += E[i * n + j] * r[i]; if (!P[j] && w[j] > wm) { wm = w[j]; jm = j; } }
    if (jm < 0) break;
    P[jm] = 1;
    for (;;) {   /* least squares on the passive set, stepping back while a passive entry would go <= 0 */
      int np = 0, idx[n]; for (int j = 0; j < n; j++) if (P[j]) idx[np++] = j;
      gsl_matrix *A = gsl_matrix_alloc(m, np); gsl_vector *tau = gsl_vector_alloc(np), *s = gsl_vector_alloc(np), *res = gsl_vector_alloc(m);
      gsl_vector_const_view fv = gsl_vector_const_view_array(f, m);
      for (int i = 0; i < m; i++) for (int q = 0; q < np; q++) gsl_matrix_set(A, i, q, E[i * n + idx[q]]);
      gsl_linalg_QR_decomp(A, tau); gsl_linalg_QR_lssolve(A, tau, &fv.vector, s, res);
      memset(z, 0, n * sizeof(double)); for (int q = 0; q < np; q++) z[idx[q]] = gsl_vector_get(s, q);
      gsl_matrix_free(A); gsl_vector_free(tau); gsl_vector_free(s); gsl_vector_free(res);
      double al = 2; int jb = -1;
      for (int j = 0; j < n; j++) if (P[j] && z[j] <= 0) { double a = u[j] / (u[j] - z[j]); if (a < al) { al = a; jb = j; } }
      if (jb < 0) { memcpy(u, z, n * sizeof(double)); break; }
      for (int j = 0; j < n; j++) if (P[j]) { u[j] += al * (z[j] - u[j]); if (u[j] <= 1e-15) { u[j] = 0; P[j] = 0; } }
    }
  }
  free(P); free(w); free(z); free(r);
}

/* min |E c - f| (m x n) subject to C c = d (me rows) and G c >= h (mi rows); returns 0 when infeasible */
static int lsei(int m, int n, const double *E, const double *f, int me, const double *C, const double *d,
                int mi, const double *G, const double *h, double *c) {
  int nz = n, ok = 1; double *c0 = calloc(n, sizeof(double)), *Z = malloc(n * n * sizeof(double));
  for (int i = 0; i < n * n; i++) Z[i] = (i % (n + 1)) == 0;
  if (me > 0) {   /* c = c0 + Z z with C c0 = d (least norm) and Z spanning the null space of C */
    int r = me < n ? me : n; gsl_matrix *U = gsl_matrix_alloc(n, me), *V = gsl_matrix_alloc(me, me);
    gsl_vector *S = gsl_vector_alloc(me), *wk = gsl_vector_alloc(me);
    for (int i = 0; i < me; i++) for (int j = 0; j < n; j++) gsl_matrix_set(U, j, i, C[i * n + j]);
    if (me <= n) gsl_linalg_SV_decomp(U, V, S, wk); else { gsl_matrix_free(U); U = 0; ok = 0; }
    if (U) {
      int rk = 0; double s0 = gsl_vector_get(S, 0);
      for (int i = 0; i < r; i++) if (gsl_vector_get(S, i) > 1e-12 * s0) rk++;
      for (int i = 0; i < rk; i++) {
        double a = 0; for (int q = 0; q < me; q++) a += gsl_matrix_get(V, q, i) * d[q];
        a /= gsl_vector_get(S, i); for (int j = 0; j < n; j++) c0[j] += gsl_matrix_get(U, j, i) * a;
      }
      for (int q = 0; q < me; q++) { double a = -d[q]; for (int j = 0; j < n; j++) a += C[q * n + j] * c0[j]; if (fabs(a) > 1e-8 * (1 + fabs(d[q]))) ok = 0; }
      if (rk > 0) {
        gsl_matrix *Q = gsl_matrix_alloc(n, n), *R = gsl_matrix_alloc(n, rk), *Ur = gsl_matrix_alloc(n, rk);
        gsl_vector *tau = gsl_vector_alloc(rk);
        for (int j = 0; j < n; j++) for (int i = 0; i < rk; i++) gsl_matrix_set(Ur, j, i, gsl_matrix_get(U, j, i));
        gsl_linalg_QR_decomp(Ur, tau); gsl_linalg_QR_unpack(Ur, tau, Q, R);
        nz = n - rk; for (int j = 0; j < n; j++) for (int q = 0; q < nz; q++) Z[j * n + q] = gsl_matrix_get(Q, j, rk + q);
        gsl_matrix_free(Q); gsl_matrix_free(R); gsl_matrix_free(Ur); gsl_vector_free(tau);
      }
      gsl_matrix_free(U);
    }
    gsl_matrix_free(V); gsl_vector_free(S); gsl_vector_free(wk);
  }
  memcpy(c, c0, n * sizeof(double));
  if (!ok || nz == 0) { free(c0); free(Z); return ok; }
  /* E' = E Z plus a tiny ridge (keeps R invertible), f' = f - E c0; E' = Q R */
  int mr = m + nz; gsl_matrix *A = gsl_matrix_calloc(mr, nz); gsl_vector *b = gsl_vector_calloc(mr), *tau = gsl_vector_alloc(nz);
  double tr = 0;
  for (int i = 0; i < m; i++) {
    double a = f[i]; for (int j = 0; j < n; j++) a -= E[i * n + j] * c0[j]; gsl_vector_set(b, i, a);
    for (int q = 0; q < nz; q++) { double s = 0; for (int j = 0; j < n; j++) s += E[i * n + j] * Z[j * n + q]; gsl_matrix_set(A, i, q, s); tr += s * s; }
  }
  for (int q = 0; q < nz; q++) gsl_matrix_set(A, m + q, q, 1e-7 * sqrt(tr / nz + 1e-300));
  gsl_linalg_QR_decomp(A, tau); gsl_linalg_QR_QTvec(A, tau, b);   /* first nz entries of b: f1 */
  double *z = calloc(nz, sizeof(double)), *v = calloc(nz, sizeof(double));
  if (mi > 0) {   /* LDP: min |v| s.t. (G Z R^-1) v >= h - G c0 - (G Z R^-1) f1 */
    double *GA = malloc(mi * nz * sizeof(double)), *hb = malloc(mi * sizeof(double));
    for (int i = 0; i < mi; i++) {
      double gz[nz]; for (int q = 0; q < nz; q++) { gz[q] = 0; for (int j = 0; j < n; j++) gz[q] += G[i * n + j] * Z[j * n + q]; }
      for (int q = 0; q < nz; q++) {   /* row of G Z R^-1: solve R^T y = (G Z)^T */
        double s = gz[q]; for (int p = 0; p < q; p++) s -= GA[i * nz + p] * gsl_matrix_get(A, p, q);
        GA[i * nz + q] = s / gsl_matrix_get(A, q, q);
      }
      double s = h[i]; for (int j = 0; j < n; j++) s -= G[i * n + j] * c0[j];
      for (int q = 0; q < nz; q++) s -= GA[i * nz + q] * gsl_vector_get(b, q);
      hb[i] = s;
    }
    double *Et = calloc((nz + 1) * mi, sizeof(double)), *ft = calloc(nz + 1, sizeof(double)), *uu = malloc(mi * sizeof(double)), rn = 0;
    for (int i = 0; i < mi; i++) { for (int q = 0; q < nz; q++) Et[q * mi + i] = GA[i * nz + q]; Et[nz * mi + i] = hb[i]; }
    ft[nz] = 1; nnls(nz + 1, mi, Et, ft, uu);
    double rr[nz + 1];
    for (int q = 0; q <= nz; q++) { rr[q] = -ft[q]; for (int i = 0; i < mi; i++) rr[q] += Et[q * mi + i] * uu[i]; rn += rr[q] * rr[q]; }
    if (sqrt(rn) < 1e-12 || fabs(rr[nz]) < 1e-14) ok = 0; else for (int q = 0; q < nz; q++) v[q] = -rr[q] / rr[nz];
    free(GA); free(hb); free(Et); free(ft); free(uu);
  }
  for (int q = nz - 1; q >= 0; q--) {   /* z = R^-1 (v + f1) */
    double s = v[q] + gsl_vector_get(b, q); for (int p = q + 1; p < nz; p++) s -= gsl_matrix_get(A, q, p) * z[p];
    z[q] = s / gsl_matrix_get(A, q, q);
  }
  for (int j = 0; j < n; j++) for (int q = 0; q < nz; q++) c[j] += Z[j * n + q] * z[q];
  gsl_matrix_free(A); gsl_vector_free(b); gsl_vector_free(tau); free(z); free(v); free(c0); free(Z);
  return ok;
}

/* builds the constraint rows of the first nc entries and solves; returns 0 when infeasible */
static int confit(int nd, const double *x, const double *y, const double *w, int nc, const double *xv, const int *ider,
                  const int *ity, const double *bl, const double *bu, int k, const double *t, int n, double *c) {
  double *E = malloc(nd * n * sizeof(double)), *f = malloc(nd * sizeof(double));
  double *C = malloc((2 * nc + 1) * n * sizeof(double)), *G = malloc((2 * nc + 1) * n * sizeof(double));
  double *dv = malloc((2 * nc + 1) * sizeof(double)), *hv = malloc((2 * nc + 1) * sizeof(double)), *b = malloc(n * sizeof(double));
  int me = 0, mi = 0;
  for (int i = 0; i < nd; i++) {
    double s = sqrt(fabs(w[i])); basis(t, n, k, x[i], 0, E + i * n);
    for (int j = 0; j < n; j++) E[i * n + j] *= s;
    f[i] = s * y[i];
  }
  for (int q = 0; q < nc; q++) {
    basis(t, n, k, xv[q], ider[q], b);
    if (ity[q] == 1) { memcpy(C + me * n, b, n * sizeof(double)); dv[me++] = bl[q]; }
    if (ity[q] == 3 || ity[q] == 4) { memcpy(G + mi * n, b, n * sizeof(double)); hv[mi++] = bl[q]; }
    if (ity[q] == 2 || ity[q] == 4) { for (int j = 0; j < n; j++) G[mi * n + j] = -b[j]; hv[mi++] = -bu[q]; }
  }
  int ok = lsei(nd, n, E, f, me, C, dv, mi, G, hv, c);
  if (ok)   /* check the inequalities */
    for (int i = 0; i < mi; i++) { double s = -hv[i]; for (int j = 0; j < n; j++) s += G[i * n + j] * c[j]; if (s < -1e-7 * (1 + fabs(hv[i]))) ok = 0; }
  free(E); free(f); free(C); free(G); free(dv); free(hv); free(b);
  return ok;
}

void SPLINESCONFIT(const int *NDATA, const double *XDATA, const double *YDATA, const double *WEIGHT, const int *NXVAL,
                   const double *XVAL, const int *NHARD, const int *IDER, const int *ITYPE, const double *BL,
                   const double *BU, const int *KORDER, const double *XKNOT, const int *NCOEF, double *COEF, int *NOUT1,
                   int *NOUT2, double *H, double *G, double *A, double *RHS, double *WK, int *IPERM, int *IWK, int *ISEV) {
  gsl_set_error_handler_off();
  *ISEV = 0;
  if (*NCOEF < 1 || *NDATA < 1 || *KORDER < 1) { *ISEV = 4; return; }
  if (confit(*NDATA, XDATA, YDATA, WEIGHT, *NXVAL, XVAL, IDER, ITYPE, BL, BU, *KORDER, XKNOT, *NCOEF, COEF)) return;
  *ISEV = 3;
  int nh = *NHARD < 0 ? 0 : *NHARD > *NXVAL ? *NXVAL : *NHARD;
  if (!confit(*NDATA, XDATA, YDATA, WEIGHT, nh, XVAL, IDER, ITYPE, BL, BU, *KORDER, XKNOT, *NCOEF, COEF)) *ISEV = 4;
}

void SPLINESCALCULDER(const int *DER, const double *X, const int *KORDER, const double *XKNOT, const int *NCOEF,
                      const double *COEF, double *Y, int *NOUT1, int *NOUT2, double *WK1, double *WK2, double *WK3, int *ISEV) {
  *Y = value(XKNOT, *NCOEF, *KORDER, COEF, *X, *DER); *ISEV = 0;
}

void SPLINESCALCULINT(const double *A, const double *B, const int *KORDER, const double *XKNOT, const int *NCOEF,
                      const double *COEF, double *Y, int *NOUT1, int *NOUT2, double *TCOEF, double *AJ, double *DL,
                      double *DR, int *ISEV) {
  int n = *NCOEF, k = *KORDER; double a = fmin(*A, *B), b = fmax(*A, *B), s = 0;
  gsl_integration_glfixed_table *g = gsl_integration_glfixed_table_alloc(k + 1);
  for (int l = k - 1; l < n; l++) {   /* Gauss-Legendre on each knot interval, exact for the spline's degree */
    double lo = fmax(a, XKNOT[l]), hi = fmin(b, XKNOT[l + 1]);
    for (size_t q = 0; hi > lo && q < g->n; q++) {
      double xi, wi; gsl_integration_glfixed_point(lo, hi, q, &xi, &wi, g);
      s += wi * value(XKNOT, n, k, COEF, xi, 0);
    }
  }
  gsl_integration_glfixed_table_free(g);
  *Y = *A <= *B ? s : -s; *ISEV = 0;
}

void SPLINESPOLY(const int *KORDER, const double *XKNOT, const int *NCOEF, const double *BSCOEF, int *NPOLY,
                 double *PBREAK, double *PCOEF, int *ISEV) {
  int n = *NCOEF, k = *KORDER, np = 0;
  for (int l = k - 1; l < n; l++) {
    if (!(XKNOT[l + 1] > XKNOT[l])) continue;
    PBREAK[np] = XKNOT[l];
    for (int d = 0; d < k; d++) PCOEF[np * k + d] = value(XKNOT, n, k, BSCOEF, XKNOT[l], d);
    np++;
  }
  PBREAK[np] = XKNOT[n]; *NPOLY = np; *ISEV = np ? 0 : 4;
}
