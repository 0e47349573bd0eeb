/* Stand-in for user32's GetAsyncKeyState, the Windows DLL that this machine lacks.
 * It answers from the keyboard of the X display that the program runs on, for the four
 * arrow keys that the program asks about: &H8000 while the key is down, else 0. */
#include <X11/Xlib.h>
#include <X11/keysym.h>

int GetAsyncKeyState(int vKey)
{
    static Display *display;
    static const KeySym arrows[] = { XK_Left, XK_Up, XK_Right, XK_Down };
    char keys[32];
    KeyCode code;

    if (vKey < 37 || vKey > 40)
        return 0;
    if (!display && !(display = XOpenDisplay(NULL)))
        return 0;
    code = XKeysymToKeycode(display, arrows[vKey - 37]);
    XQueryKeymap(display, keys);
    return (keys[code / 8] >> (code % 8)) & 1 ? 0x8000 : 0;
}
