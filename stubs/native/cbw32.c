/* Stand-in for Measurement Computing's Universal Library (cbw32.dll), the cb* calls QUARIDOR declares in DAQ_Misc.
   Readings come from the text file named by QUARIDOR_DAQ_FILE, re-read whenever it changes; one line per input:
     AI  <board> <channel> <volts>      analog input
     CTR <board> <counter> <count>      32-bit counter
     DI  <board> <port>    <bits>       digital port
   Inputs the file does not name (or every input, when no file is named) read a steady 0.
   The board's own serial number (cbGetConfig BOARDINFO/224) is "0000000"; the file does not set it. */
#include <stdio.h>
#include <stdint.h>
#include <stdlib.h>
#include <string.h>
#include <math.h>
#include <sys/stat.h>

#define NB 100
#define NC 64
static double ai[NB][NC]; static long long ctr[NB][NC], ctr0[NB][NC]; static int din[NB][NC], dir[NB][NC];
static struct timespec seen;

static void refresh(void) {
    const char *f = getenv("QUARIDOR_DAQ_FILE"); struct stat st; char k[8]; int b, c; double v;
    if (!f || stat(f, &st) != 0) return;
    if (st.st_mtim.tv_sec == seen.tv_sec && st.st_mtim.tv_nsec == seen.tv_nsec) return;
    FILE *fp = fopen(f, "r"); if (!fp) return;
    seen = st.st_mtim;
    memset(ai, 0, sizeof ai); memset(din, 0, sizeof din);
    for (b = 0; b < NB; b++) for (c = 0; c < NC; c++) ctr[b][c] = 0;
    char line[256];
    while (fgets(line, sizeof line, fp))
        if (sscanf(line, "%7s %d %d %lf", k, &b, &c, &v) == 4 && b >= 0 && b < NB && c >= 0 && c < NC) {
            if (!strcmp(k, "AI")) ai[b][c] = v;
            else if (!strcmp(k, "CTR")) ctr[b][c] = (long long)v;
            else if (!strcmp(k, "DI")) din[b][c] = (int)v;
        }
    fclose(fp);
}
static int ok(int b, int c) { return b >= 0 && b < NB && c >= 0 && c < NC; }

/* Ranges as the program names them (BIP5VOLTS 0, BIP10VOLTS 1, BIP1VOLTS 4, BIP2VOLTS 14); others read +-10 V. */
static double span(int range) {
    switch (range) { case 0: return 5; case 4: return 1; case 14: return 2; default: return 10; }
}

long long cbDeclareRevision(float *rev) { (void)rev; return 0; }
long long cbErrHandling(int reporting, int handling) { (void)reporting; (void)handling; return 0; }

/* 16-bit reading: 0 is -span, 65535 is +span */
long long cbAIn(int board, int chan, int gain, short *data) {
    if (!ok(board, chan)) return 1;
    refresh();
    double s = span(gain), n = floor((ai[board][chan] + s) / (2 * s) * 65536.0 + 0.5);
    *data = (short)(uint16_t)(n < 0 ? 0 : n > 65535 ? 65535 : n);
    return 0;
}
long long cbToEngUnits(short board, short range, short data, float *volts) {
    (void)board; double s = span(range);
    *volts = (float)(-s + 2 * s * (uint16_t)data / 65536.0);
    return 0;
}
/* Loading a counter sets its count; it then follows the file's count from there. */
long long cbCLoad32(int board, int reg, int value) {
    if (!ok(board, reg)) return 1;
    refresh(); ctr0[board][reg] = ctr[board][reg] - value; return 0;
}
long long cbCIn32(int board, int counter, int *count) {
    if (!ok(board, counter)) return 1;
    refresh(); *count = (int)(ctr[board][counter] - ctr0[board][counter]); return 0;
}
long long cbDConfigPort(int board, int port, int direction) {
    if (!ok(board, port)) return 1;
    dir[board][port] = direction; return 0;
}
long long cbDIn(int board, int port, short *data) {
    if (!ok(board, port)) return 1;
    refresh(); *data = (short)din[board][port]; return 0;
}
/* BOARDINFO (2) item 224: one character of the board's serial number per device number 1..7 */
long long cbGetConfig(int info, int board, int dev, int item, int *val) {
    if (board < 0 || board >= NB) return 1;
    *val = (info == 2 && item == 224 && dev >= 1 && dev <= 7) ? '0' : 0;
    return 0;
}
