/*
 * Stand-in for the Windows hotkey API (user32 RegisterHotKey/UnregisterHotKey, kernel32
 * GlobalAddAtomA/GlobalDeleteAtom) that 002_Rundam's frmRundamBase declares. Not the real API:
 * every call succeeds and no key press is ever delivered (no WM_HOTKEY). Built by Rundam.vbproj
 * with gcc into libhotkey.so beside Rundam.exe; Rundam's App.config maps user32 and kernel32 to it
 * with Mono's <dllmap>.
 */
#include <stdint.h>

static uint16_t next_atom = 0xC000; /* string atoms are 0xC000 to 0xFFFF */

int RegisterHotKey(void *hwnd, int id, int fsModifiers, int vk) { return 1; }

int UnregisterHotKey(void *hwnd, int id) { return 1; }

int16_t GlobalAddAtomA(const char *lpString)
{
    uint16_t atom = next_atom;
    next_atom = next_atom == 0xFFFF ? 0xC000 : next_atom + 1;
    return (int16_t)atom;
}

int16_t GlobalDeleteAtom(int16_t nAtom) { return 0; }
