/* Stand-in for the Windows DLL user32.dll (built as libUSER32.so, the name the add-in declares):
 * there are no Windows windows here, so each function answers as Windows does when no such
 * window exists. Handles are Integer, as the Declare statements give them. */

/* No top-level window has this class and title: 0. */
int FindWindowA(const char *className, const char *windowName)
{
    (void)className; (void)windowName;
    return 0;
}

/* Invalid window handle: the call fails with 0. */
int SetWindowPos(int hwnd, int insertAfter, int x, int y, int cx, int cy, int flags)
{
    (void)hwnd; (void)insertAfter; (void)x; (void)y; (void)cx; (void)cy; (void)flags;
    return 0;
}

/* The window was not brought to the foreground: 0. */
int SetForegroundWindow(int hwnd)
{
    (void)hwnd;
    return 0;
}
