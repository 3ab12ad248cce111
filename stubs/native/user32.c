/* Stand-in for the Windows user32 functions the add-in declares (built into libuser32.so, which Mono
   loads for "user32"). There are no Windows windows here: every window call answers as for no window
   found. */
typedef void *HWND;

/* FindWindow: no top-level window has the class or title asked for. */
HWND FindWindow(const void *lpClassName, const void *lpWindowName) { (void)lpClassName; (void)lpWindowName; return 0; }
HWND FindWindowA(const char *lpClassName, const char *lpWindowName) { return FindWindow(lpClassName, lpWindowName); }
HWND FindWindowW(const void *lpClassName, const void *lpWindowName) { return FindWindow(lpClassName, lpWindowName); }

/* SetForegroundWindow: the handle names no window, so nothing is brought forward (0 = not done). */
int SetForegroundWindow(HWND hWnd) { (void)hWnd; return 0; }
int SetForegroundWindowA(HWND hWnd) { return SetForegroundWindow(hWnd); }
