/* Stand-in for kernel32.dll: GetTickCount, GetSystemTime, GetTempPathA, GetModuleFileNameA as QUARIDOR declares them. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>
#include <unistd.h>

/* milliseconds since the machine started, wrapping at 2^32 */
unsigned int GetTickCount(void) {
    struct timespec t; clock_gettime(CLOCK_MONOTONIC, &t);
    return (unsigned int)((unsigned long long)t.tv_sec * 1000u + t.tv_nsec / 1000000);
}

typedef struct { short wYear, wMonth, wDayOfWeek, wDay, wHour, wMinute, wSecond, wMilliseconds; } SYSTEMTIME;
void GetSystemTime(SYSTEMTIME *st) {   /* UTC */
    if (!st) return;
    struct timespec t; struct tm u; clock_gettime(CLOCK_REALTIME, &t); gmtime_r(&t.tv_sec, &u);
    st->wYear = u.tm_year + 1900; st->wMonth = u.tm_mon + 1; st->wDayOfWeek = u.tm_wday; st->wDay = u.tm_mday;
    st->wHour = u.tm_hour; st->wMinute = u.tm_min; st->wSecond = u.tm_sec; st->wMilliseconds = t.tv_nsec / 1000000;
}

/* Copies s into buf when it fits (with its terminating 0) and returns its length; else returns the size needed. */
static int put(const char *s, char *buf, int n) {
    int len = (int)strlen(s);
    if (len + 1 > n) return len + 1;
    memcpy(buf, s, len + 1); return len;
}

/* $TMPDIR (else /tmp) ending with a separator */
int GetTempPathA(int n, char *buf) {
    char p[4096]; const char *d = getenv("TMPDIR");
    snprintf(p, sizeof p, "%s", d && *d ? d : "/tmp");
    if (p[strlen(p) - 1] != '/') strncat(p, "/", sizeof p - strlen(p) - 1);
    return put(p, buf, n);
}

/* The running program: the first .exe on the command line (mono program.exe), else the process's own file. */
int GetModuleFileNameA(int module, char *buf, int n) {
    char a[8192], p[4096] = ""; size_t k = 0; (void)module;
    FILE *f = fopen("/proc/self/cmdline", "r");
    if (f) { k = fread(a, 1, sizeof a - 1, f); fclose(f); }
    a[k] = 0;
    for (char *s = a; s < a + k; s += strlen(s) + 1) {
        size_t l = strlen(s);
        if (l > 4 && !strcasecmp(s + l - 4, ".exe")) { if (!realpath(s, p)) snprintf(p, sizeof p, "%s", s); break; }
    }
    if (!*p) { ssize_t r = readlink("/proc/self/exe", p, sizeof p - 1); p[r > 0 ? r : 0] = 0; }
    int len = (int)strlen(p);
    if (n <= 0) return 0;
    if (len >= n) len = n - 1;
    memcpy(buf, p, len); buf[len] = 0; return len;
}
