/* Stand-in for shell32.dll: SHGetFolderPathA, the usual folders placed where Mono's Environment.GetFolderPath puts them. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

int SHGetFolderPathA(int hwnd, int folder, int token, int flags, char *path) {
    const char *h = getenv("HOME"); char p[4096]; (void)hwnd; (void)token; (void)flags;
    if (!h) h = "/";
    switch (folder & 0xff) {
        case 0x05: snprintf(p, sizeof p, "%s", h); break;                     /* CSIDL_PERSONAL */
        case 0x00: case 0x10: snprintf(p, sizeof p, "%s/Desktop", h); break;  /* CSIDL_DESKTOP(DIRECTORY) */
        case 0x1a: snprintf(p, sizeof p, "%s/.config", h); break;             /* CSIDL_APPDATA */
        case 0x1c: snprintf(p, sizeof p, "%s/.local/share", h); break;        /* CSIDL_LOCAL_APPDATA */
        case 0x23: snprintf(p, sizeof p, "/usr/share"); break;                /* CSIDL_COMMON_APPDATA */
        default: return (int)0x80070057;                                       /* E_INVALIDARG */
    }
    if (strlen(p) >= 260) return (int)0x80070057;
    strcpy(path, p); return 0;
}
