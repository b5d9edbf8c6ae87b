/* Stand-in for user32's GetAsyncKeyState, built to libuser32.so beside RalviVo.exe. It answers
   for the keys frm_PK polls (F7, F8, F9) from the X server's keyboard state. */
#include <X11/Xlib.h>
#include <X11/keysym.h>

#define VK_F7 0x76
#define VK_F9 0x78

int GetAsyncKeyState(int vKey)
{
    static Display *display;
    char keys[32];
    KeyCode code;
    if (vKey < VK_F7 || vKey > VK_F9) return 0;
    if (!display && !(display = XOpenDisplay(NULL))) return 0;
    code = XKeysymToKeycode(display, XK_F7 + (vKey - VK_F7));
    XQueryKeymap(display, keys);
    return keys[code / 8] & (1 << (code % 8)) ? 0x8000 : 0;
}
