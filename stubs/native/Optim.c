/* Stand-in for dll\Optim.dll (QUARIDOR's native curve fits): bounded nonlinear least squares, one entry per model,
 * in the argument layout the VB Declares use (GEN_GESTION_FIT.vb, PERM_Gestion_Fit.vb). Every argument arrives by
 * reference; arrays point at element 1; FJAC is M x N column-major with leading dimension LDFJAC. The fit itself is
 * nlfit.h (GSL gsl_multifit_nlinear). Out: X (solution), FVEC (model - data), FJAC (d FVEC / d X), ISEV
 * (0 ok, 3 not converged, 4 too few points / no finite value) and, where declared, a leading FVALUE = residual norm.
 * FSCALE weighs the residuals; XSCALE, IPARAM, RPARAM, WK, IWK, NOUT1, NOUT2 are taken and not needed. */
#include "nlfit.h"


static double m_power(const double *p, double x, const fitdata *d, int i) { return p[1] * pow(x, p[0]); }
/* Pc LET: LF EF TF Pmax Pt [Ls Es Ts Pmin]; choix 0 primary drainage, 1 imbibition, 2 secondary drainage */
static double m_pclet(const double *p, double x, const fitdata *d, int i) {
  if (d->choix == 0) return (p[3] - p[4]) * let(1 - x, p[0], p[1], p[2]) + p[4];
  if (d->choix == 1) return (p[3] - p[4]) * let(1 - x, p[5], p[6], p[7]) + (p[8] - p[4]) * let(x, p[0], p[1], p[2]) + p[4];
  return (p[3] - p[4]) * let(1 - x, p[0], p[1], p[2]) + (p[8] - p[4]) * let(x, p[5], p[6], p[7]) + p[4];
}
static double m_logx(const double *p, double x, const fitdata *d, int i) {
  double e = p[0] < 1e-30 ? 1e-30 : p[0]; return p[2] + p[1] * log((1 - x + e) / (x + e));
}
static double m_biexp(const double *p, double x, const fitdata *d, int i) {
  double t1 = fabs(p[3]) < 1e-30 ? 1e-30 : p[3], t2 = fabs(p[4]) < 1e-30 ? 1e-30 : p[4];
  return p[1] - (p[1] - p[0]) * (p[2] * exp(-x / t1) + (1 - p[2]) * exp(-x / t2));
}
static double m_parabole(const double *p, double x, const fitdata *d, int i) { return p[0] + p[1] * x + p[2] * x * x; }
static double m_hyper(const double *p, double x, const fitdata *d, int i) {
  double r = fabs(x - p[0]); if (r < 1e-10) r = 1e-10; return p[2] / pow(r, p[3]) + p[1];
}
/* log(X^Beta), X in SI: Smin Smax then choix 1: PoSmax Pt, 2: PoSmin Pt, 3: Po beta So */
static double m_logbeta(const double *p, double X, const fitdata *d, int i) {
  double x = (X - p[0]) / (p[1] - p[0]), c = 1e-10;
  if (d->choix == 1) return p[3] - p[2] * log(x < c ? c : x);
  if (d->choix == 2) return p[3] + p[2] * log(1 - x < c ? c : 1 - x);
  double b = p[3] < c ? c : p[3], s = (p[4] - p[0]) / (p[1] - p[0]);
  x = fmin(fmax(x, c), 1 - c); s = fmin(fmax(s, c), 1 - c);
  double xb = pow(x, b), sb = pow(s, b);
  return p[2] * (1 - pow(0.5, b)) / (2 * b) * (log(1 - xb) - log(xb) - log(1 - sb) + log(sb));
}
/* Klinkenberg + Forchheimer, adimensional: Y = Offset + MuQ / K * (Pm / (Pm + b) + beta * Re); x = MuQ, x2 = Pm, x3 = Re */
static double m_perm(const double *p, double x, const fitdata *d, int i) {
  double pm = d->x2[i], k = fabs(p[1]) < 1e-300 ? 1e-300 : p[1];
  return p[0] + x / k * (pm / (pm + p[2]) + p[3] * d->x3[i]);
}

#define ARGS const double *X, const double *Y, const int *M, const int *N, const double *XGUESS, const int *IBTYPE, \
  const double *XLB, const double *XUB, const double *XSCALE, const double *FSCALE, const int *IPARAM, const double *RPARAM, \
  double *XOUT, double *FVEC, double *FJAC, const int *LDFJAC, double *WK, int *IWK, int *NOUT1, int *NOUT2, int *ISEV

static double fit(model_fn f, const fitdata *d, const double *Y, const int *M, const int *N, const double *XGUESS,
                  const double *XLB, const double *XUB, const double *FSCALE, double *XOUT, double *FVEC, double *FJAC,
                  const int *LDFJAC, int *ISEV) {
  double r2 = 0;
  *ISEV = nlfit(*M, *N, f, d, Y, FSCALE, XGUESS, XLB, XUB, XOUT, FVEC, FJAC, *LDFJAC, 0, &r2);
  return sqrt(r2);
}
#define FIT(f, d) fit(f, d, Y, M, N, XGUESS, XLB, XUB, FSCALE, XOUT, FVEC, FJAC, LDFJAC, ISEV)

void POWERFIT(ARGS) { fitdata d = {X}; FIT(m_power, &d); }
void MODPOWERFIT(double *FVALUE, ARGS) { fitdata d = {X}; *FVALUE = FIT(m_modpower, &d); }
void LETFIT(double *FVALUE, ARGS) { fitdata d = {X}; *FVALUE = FIT(m_let, &d); }
void PCLETPDFIT(double *FVALUE, ARGS) { fitdata d = {X, 0, 0, 0}; *FVALUE = FIT(m_pclet, &d); }
void PCLETIMFIT(double *FVALUE, ARGS) { fitdata d = {X, 0, 0, 1}; *FVALUE = FIT(m_pclet, &d); }
void PCLETSDFIT(double *FVALUE, ARGS) { fitdata d = {X, 0, 0, 2}; *FVALUE = FIT(m_pclet, &d); }
void LOGXFIT(ARGS) { fitdata d = {X}; FIT(m_logx, &d); }
void BIEXPFIT(ARGS) { fitdata d = {X}; FIT(m_biexp, &d); }
void PARABOLEFIT(ARGS) { fitdata d = {X}; FIT(m_parabole, &d); }

/* choix 2: alpha free, 1: alpha held at its guess */
void HYPERBOLICFIT(ARGS, const int *CHOIX) {
  fitdata d = {X}; double lo[4], hi[4];
  for (int q = 0; q < 4 && q < *N; q++) { lo[q] = XLB[q]; hi[q] = XUB[q]; }
  if (*CHOIX == 1 && *N >= 4) lo[3] = hi[3] = XGUESS[3];
  fit(m_hyper, &d, Y, M, N, XGUESS, lo, hi, FSCALE, XOUT, FVEC, FJAC, LDFJAC, ISEV);
}

/* choix 1 threshold at Smax, 2 threshold at Smin, 3 no threshold; Wtchoix 1 weighs each residual by 1/|Y| */
void LOGBETAFIT(ARGS, const int *CHOIX, const int *WTCHOIX) {
  fitdata d = {X, 0, 0, *CHOIX}; double *w = malloc(*M * sizeof(double));
  for (int i = 0; i < *M; i++) w[i] = FSCALE[i] / ((*WTCHOIX == 1 && fabs(Y[i]) > 1e-30) ? fabs(Y[i]) : 1);
  fit(m_logbeta, &d, Y, M, N, XGUESS, XLB, XUB, w, XOUT, FVEC, FJAC, LDFJAC, ISEV);
  free(w);
}

void PERMFIT(const double *Y_ADIM, const double *MUQ, const double *PM, const double *RE, const int *M, const int *N,
             const double *XGUESS, const int *IBTYPE, const double *XLB, const double *XUB, const double *XSCALE,
             const double *FSCALE, const int *IPARAM, const double *RPARAM, double *XOUT, double *FVEC, double *FJAC,
             const int *LDFJAC, double *WK, int *IWK, int *NOUT1, int *NOUT2, int *ISEV) {
  fitdata d = {MUQ, PM, RE, 0};
  fit(m_perm, &d, Y_ADIM, M, N, XGUESS, XLB, XUB, FSCALE, XOUT, FVEC, FJAC, LDFJAC, ISEV);
}
