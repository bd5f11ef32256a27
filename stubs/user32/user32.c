/* Stand-in for Windows' user32.dll, built into libuser32.so for Mono: each function that
   Speaker.Core.Win32 imports, returning success. Windows itself is not rebuilt: no key press
   reaches a hot key registered here, and no window is moved by the drag message. */
#include <stdint.h>

int ReleaseCapture(void) { return 1; }

intptr_t SendMessage(void *hWnd, int msg, int wParam, int lParam) { return 0; }

int SetForegroundWindow(void *hWnd) { return 1; }

int RegisterHotKey(void *hWnd, int id, unsigned int fsModifiers, unsigned int vk) { return 1; }
