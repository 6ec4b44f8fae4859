/* Stand-in for the centrifuge software's shared memory reader (CentriSharedDLL.dll, LitGodet).
   Each cup's reading comes from the text file named by QUARIDOR_CENTRI_FILE, re-read at every call, one line per cup:
     <cup 1-6> <TNow> <speed rpm> <altitude mm>
   The date and time handed back are the file's last change. A cup the file does not name (or no file) reads all 0. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>
#include <sys/stat.h>

void LitGodet(int cup, double *tnow, int *day, int *month, int *year, int *hour, int *minute, int *second, int *ms,
              double *speed, double *altitude) {
    const char *f = getenv("QUARIDOR_CENTRI_FILE"); struct stat st; struct tm t; char line[256]; int c; double a, b, d;
    *tnow = *speed = *altitude = 0; *day = *month = *year = *hour = *minute = *second = *ms = 0;
    FILE *fp = f && stat(f, &st) == 0 ? fopen(f, "r") : NULL;
    if (!fp) return;
    while (fgets(line, sizeof line, fp))
        if (sscanf(line, "%d %lf %lf %lf", &c, &a, &b, &d) == 4 && c == cup) {
            localtime_r(&st.st_mtim.tv_sec, &t);
            *tnow = a; *speed = b; *altitude = d;
            *day = t.tm_mday; *month = t.tm_mon + 1; *year = t.tm_year + 1900;
            *hour = t.tm_hour; *minute = t.tm_min; *second = t.tm_sec; *ms = (int)(st.st_mtim.tv_nsec / 1000000);
            break;
        }
    fclose(fp);
}
