/* Stand-in for advapi32.dll: RegOpenKeyExA, RegQueryValueExA, RegCloseKey over the registry Mono keeps for .NET
   (HKEY_LOCAL_MACHINE in /etc/mono/registry/LocalMachine, HKEY_CURRENT_USER in ~/.mono/registry/CurrentUser:
   one folder per key, lower-case, its values in values.xml). Reads string and int values. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <ctype.h>
#include <sys/stat.h>

#define NK 64
static char *keys[NK];   /* handle i+1 -> folder */

static const char *folder(int h, char *root) {
    if (h == (int)0x80000002) return "/etc/mono/registry/LocalMachine";
    if (h == (int)0x80000001) { snprintf(root, 4096, "%s/.mono/registry/CurrentUser", getenv("HOME") ? getenv("HOME") : ""); return root; }
    return h >= 1 && h <= NK ? keys[h - 1] : NULL;
}

int RegOpenKeyExA(int h, const char *sub, int options, int sam, int *result) {
    char root[4096], p[8192]; struct stat st; int i; (void)options; (void)sam;
    const char *b = folder(h, root);
    if (!b) return 6;                                     /* ERROR_INVALID_HANDLE */
    snprintf(p, sizeof p, "%s/%s", b, sub ? sub : "");
    for (char *c = p + strlen(b); *c; c++) *c = *c == '\\' ? '/' : tolower((unsigned char)*c);
    if (stat(p, &st) != 0 || !S_ISDIR(st.st_mode)) return 2;   /* ERROR_FILE_NOT_FOUND */
    for (i = 0; i < NK && keys[i]; i++) ;
    if (i == NK) return 8;                                /* ERROR_NOT_ENOUGH_MEMORY */
    keys[i] = strdup(p); *result = i + 1; return 0;
}

int RegCloseKey(int h) {
    if (h < 1 || h > NK || !keys[h - 1]) return 6;
    free(keys[h - 1]); keys[h - 1] = NULL; return 0;
}

int RegQueryValueExA(int h, const char *name, int reserved, int *type, char *data, int *size) {
    char root[4096], p[8192], buf[65536], want[1024]; (void)reserved;
    const char *b = folder(h, root);
    if (!b) return 6;
    snprintf(p, sizeof p, "%s/values.xml", b);
    FILE *f = fopen(p, "r"); if (!f) return 2;
    size_t n = fread(buf, 1, sizeof buf - 1, f); fclose(f); buf[n] = 0;
    snprintf(want, sizeof want, "<value name=\"%s\"", name ? name : "");
    char *v = buf;
    while ((v = strstr(v, "<value name=\"")) && strncasecmp(v, want, strlen(want))) v++;
    if (!v) return 2;
    char *t = strstr(v, "type=\""), *s = strchr(v, '>'), *e = s ? strstr(s, "</value>") : NULL;
    if (!t || !s || !e) return 2;
    char val[65536]; int k = 0;
    for (s++; s < e; s++) {                               /* XML entities back to characters */
        const char *en[] = {"&amp;", "&lt;", "&gt;", "&quot;", "&apos;"}, ch[] = "&<>\"'"; int j;
        for (j = 0; j < 5 && strncmp(s, en[j], strlen(en[j])); j++) ;
        if (j < 5) { val[k++] = ch[j]; s += strlen(en[j]) - 1; } else val[k++] = *s;
    }
    val[k] = 0;
    if (!strncmp(t + 6, "int", 3)) {
        unsigned int d = (unsigned int)strtoul(val, NULL, 10);
        if (type) *type = 4;                              /* REG_DWORD */
        if (*size < 4) { *size = 4; return 234; }         /* ERROR_MORE_DATA */
        memcpy(data, &d, 4); *size = 4; return 0;
    }
    if (strncmp(t + 6, "string", 6)) return 2;
    if (type) *type = 1;                                  /* REG_SZ */
    if (*size < k + 1) { *size = k + 1; return 234; }
    memcpy(data, val, k + 1); *size = k + 1; return 0;
}
