/* Stand-in for the centrifuge software's shared memory writer (CentriShared_StabilDLL.dll, EcritGodet).
   Keeps the last write of each cup (1-6) and rewrites the text file named by QUARIDOR_CENTRI_STAB_FILE after each call,
   one line per cup written so far:
     <cup> <TNow> <dd/mm/yyyy hh:mm:ss.mmm> <value> <stability>
   QUARIDOR passes the cup's channel value as "speed" and its stability (0 inactive, 1 red, 2 yellow, 3 green) as "altitude". */
#include <stdio.h>
#include <stdlib.h>

static int set[7], when[7][7]; static double tn[7], val[7], stab[7];

void EcritGodet(int cup, double tnow, int day, int month, int year, int hour, int minute, int second, int ms,
                double speed, double altitude) {
    const char *f = getenv("QUARIDOR_CENTRI_STAB_FILE"); int i;
    if (cup < 1 || cup > 6) return;
    int w[7] = {day, month, year, hour, minute, second, ms};
    for (i = 0; i < 7; i++) when[cup][i] = w[i];
    set[cup] = 1; tn[cup] = tnow; val[cup] = speed; stab[cup] = altitude;
    FILE *fp = f ? fopen(f, "w") : NULL;
    if (!fp) return;
    for (i = 1; i <= 6; i++)
        if (set[i]) fprintf(fp, "%d %.17g %02d/%02d/%04d %02d:%02d:%02d.%03d %.17g %g\n", i, tn[i], when[i][0], when[i][1],
                            when[i][2], when[i][3], when[i][4], when[i][5], when[i][6], val[i], stab[i]);
    fclose(fp);
}
