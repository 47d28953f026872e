/*
 * Stand-in for user32's GetAsyncKeyState, built as libuser32.so for Mono. It answers from the X
 * display's keyboard: &H8000 while Ctrl (virtual key 17, the only key the program asks for) is
 * down, 0 when it is up, for any other key, or when there is no display.
 */
#include <X11/Xlib.h>
#include <X11/keysym.h>

static Display *display;

static int down(char keys[32], KeySym sym)
{
    KeyCode code = XKeysymToKeycode(display, sym);
    return code && (keys[code / 8] & (1 << (code % 8)));
}

int GetAsyncKeyState(long long vKey)
{
    char keys[32];
    if (vKey != 17) return 0;
    if (!display) display = XOpenDisplay(NULL);
    if (!display) return 0;
    XQueryKeymap(display, keys);
    return (down(keys, XK_Control_L) || down(keys, XK_Control_R)) ? 0x8000 : 0;
}
