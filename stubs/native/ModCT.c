/* Stand-in for dll\ModCT.dll (QUARIDOR's constrained LET and modified-power fits, GEN_GESTION_FIT.vb LETCT/MODCT):
 * the models of Optim.c fitted by least squares under bounds (equal bounds hold a parameter) and the constraint
 * CT_Code = sign + 4 * monotonic (sign 1: y >= 0, 2: free; monotonic 2: y' >= 0, 1: free) on x in [0,1], imposed
 * on a grid by growing penalties (nlfit.h). All arguments by reference, arrays from element 1. Out: X, FVALUE (sum
 * of squared residuals), ISEV and ICODE (0 ok, 3 not converged, 4 too few points). M, MEQUAL, XSCALE, IPRINT,
 * MAXITN, work arrays and NOUT are taken and not needed. */
#include "nlfit.h"

#define ARGS const int *CT, const int *NBP, const double *X, const double *Y, const int *M, const int *MEQUAL, \
  const int *N, const double *XGUESS, const int *IBTYPE, const double *XLB, const double *XUB, const double *XSCALE, \
  const int *IPRINT, const int *MAXITN, double *XOUT, double *FVALUE, double *WK, const int *LWK, int *IWK, \
  const int *LIWK, double *CONWK, int *NOUT1, int *NOUT2, int *ISEV, int *ICODE

static void ctfit(model_fn f, ARGS) {
  fitdata d = {X}; double *w = malloc(*NBP * sizeof(double));
  for (int i = 0; i < *NBP; i++) w[i] = 1;
  *ISEV = *ICODE = nlfit(*NBP, *N, f, &d, Y, w, XGUESS, XLB, XUB, XOUT, NULL, NULL, 0, *CT, FVALUE);
  free(w);
}
#define PASS CT, NBP, X, Y, M, MEQUAL, N, XGUESS, IBTYPE, XLB, XUB, XSCALE, IPRINT, MAXITN, XOUT, FVALUE, WK, LWK, IWK, \
  LIWK, CONWK, NOUT1, NOUT2, ISEV, ICODE

void LETCT(ARGS) { ctfit(m_let, PASS); }
void MODCT(ARGS) { ctfit(m_modpower, PASS); }
