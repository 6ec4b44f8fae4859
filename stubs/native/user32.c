/* Stand-in for user32.dll: LockWindowUpdate. Windows lets one window at a time be locked against redrawing;
   this keeps that one lock (Mono's WinForms draws on its own, so the lock only holds the window's handle). */
static long locked;
int LockWindowUpdate(int hwnd) {
    if (hwnd == 0) { locked = 0; return 1; }
    if (locked && locked != hwnd) return 0;
    locked = hwnd; return 1;
}
