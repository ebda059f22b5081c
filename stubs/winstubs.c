/* Stand-in for the Windows user32 and dwmapi functions that frmWinCap and basWinAPIStuff call,
   for Mono on Linux. Helpers.vbproj builds it into libuser32.so and libdwmapi.so beside
   Helpers.dll. The desktop has no windows to list, so the screen capture works by dragging a
   rectangle. */
#include <string.h>

typedef struct { int left, top, right, bottom; } RECT;

int EnumWindows(void *callback, void *lParam) { return 1; }
int EnumChildWindows(void *hwnd, void *callback, int lParam) { return 1; }
int IsWindowVisible(void *hwnd) { return 0; }
int IsIconic(void *hwnd) { return 0; }

int GetWindowTextA(void *hwnd, char *text, int count)
{
    if (count > 0) text[0] = 0;
    return 0;
}

int GetWindowRect(void *hwnd, RECT *r)
{
    memset(r, 0, sizeof *r);
    return 0;
}

int DwmGetWindowAttribute(void *hwnd, int attribute, RECT *r, int size)
{
    memset(r, 0, sizeof *r);
    return 0x80004001; /* E_NOTIMPL */
}
