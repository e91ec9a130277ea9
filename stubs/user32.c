/*
 * Stand-in for the four Windows user32 calls that Form1 makes: SendMessage, ReleaseCapture,
 * FindWindow and SetForegroundWindow. There is no Windows window manager here, so each call
 * reports success and does nothing, and FindWindow finds no window.
 * src/PlaylistManager.vbproj builds it into libuser32.so and libUSER32.DLL.so, the files Mono
 * loads for "user32.dll" and "USER32.DLL".
 */
int SendMessage(void *hWnd, int msg, int wParam, int lParam) { return 0; }

int ReleaseCapture(void) { return 1; }

void *FindWindow(const char *lpClassName, const char *lpWindowName) { return 0; }

int SetForegroundWindow(void *hWnd) { return 1; }
