/* Stands in for the user32.dll window-menu calls of 009_SoWavFilter's tuning forms
 * (GetSystemMenu, GetMenuItemCount, RemoveMenu). Mono draws no Windows system menu, so there is
 * nothing to change: the calls answer as Windows would for a standard seven-item menu. */
#include <stdint.h>

void *GetSystemMenu(void *hWnd, int bRevert) { return bRevert ? 0 : (void *)(intptr_t)1; }
int GetMenuItemCount(void *hMenu) { return hMenu ? 7 : -1; }
int RemoveMenu(void *hMenu, int nPosition, int wFlags) { return hMenu != 0; }
