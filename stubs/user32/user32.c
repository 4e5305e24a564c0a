/* Stand-in for the Windows user32 library: the few calls the program declares, so that its
   Declares resolve under Mono. There are no foreign windows here to dock into or bring forward,
   so each call does nothing. */
int SetParent(int hWndChild, int hWndNewParent) { return 0; }
int GetParent(int hwnd) { return 0; }
int SetForegroundWindow(int hwnd) { return 1; }
