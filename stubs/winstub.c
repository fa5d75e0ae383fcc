/*
 * Stand-in for the few USER32, gdi32 and ODBCCP32 calls that the program makes on paths that
 * run on Linux (Module2.Main's screen metrics and data sources, frmMenu's SetWindowPos,
 * frmResult's GetAsyncKeyState, frmMain's FindWindowA on close).
 * Built with gcc when the build is not on Windows and mapped by dllmap in App.config.
 * It does no Windows work: it answers plainly for a screen of the Xvfb size (1280 x 1024
 * pixels at 96 dpi), reports success and finds no window of another program.
 */
#include <strings.h>

int SQLWriteDSNToIni(const char *lpszDSN, const char *lpszDriver);
#define SCREEN_W 1280
#define SCREEN_H 1024
#define DPI 96

int GetDC(int hWnd) { return 1; }

int ReleaseDC(int hWnd, int hDc) { return 1; }

int GetDeviceCaps(int hDc, int nIndex)
{
    switch (nIndex) {
    case 4: return (int)(SCREEN_W * 25.4 / DPI + 0.5);  /* HORZSIZE, mm */
    case 6: return (int)(SCREEN_H * 25.4 / DPI + 0.5);  /* VERTSIZE, mm */
    case 8: return SCREEN_W;                            /* HORZRES */
    case 10: return SCREEN_H;                           /* VERTRES */
    }
    return 0;
}

int SetWindowPos(int hWnd, int hWndInsertAfter, int x, int y, int cx, int cy, int wFlags) { return 1; }

short GetAsyncKeyState(int vKey) { return 0; }

int FindWindowA(const char *lpClassName, const char *lpWindowName) { return 0; }

/*
 * ODBCCP32's SQLConfigDataSource, request 1 (add a data source) only. The Access driver is not
 * to be had, so the data source is written to the user's odbc.ini through unixODBC with the
 * SQLite3 driver. Mono passes the attributes only up to their first NUL, so only DSN= arrives.
 * Returns 1 on success and 0 on failure, as the Windows call does.
 */
int SQLConfigDataSource(int hwndParent, int fRequest, const char *lpszDriver, const char *lpszAttributes)
{
    if (fRequest != 1 || strncasecmp(lpszAttributes, "DSN=", 4)) return 0;
    return SQLWriteDSNToIni(lpszAttributes + 4, "SQLite3");
}
