/*
 * Stand-in for the four Windows user32 functions that DrumStik's forms call to remove the Close
 * item of their window menu (GetSystemMenu, GetMenuItemCount, RemoveMenu, DrawMenuBar). Mono has
 * no such window menu, so each function here changes nothing. The build places libuser32.so
 * beside DrumStik.exe, where Mono looks for "user32" first.
 */
#include <stdint.h>

void *GetSystemMenu(void *hWnd, int32_t bRevert) { return 0; }

int32_t GetMenuItemCount(void *hMenu) { return 0; }

void *RemoveMenu(void *hMenu, int32_t nPosition, int32_t wFlags) { return 0; }

int32_t DrawMenuBar(void *hWnd) { return 1; }
