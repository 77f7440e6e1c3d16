/* Stand-in for Windows' user32 on X11: only GetAsyncKeyState, the one member that formMain calls.
 * Bit 15 of the result is set while the key is down, bit 0 when it was pressed since the previous
 * call for that key. The presses are read as XInput2 raw key events from the root window of the
 * X display in $DISPLAY, so they are seen even when the key is already up at KeyUp.
 * Built by src/Phrase4DateMySQLGenerator.vbproj as libuser32.so beside the exe (gcc, -lX11 -lXi). */
#include <X11/Xlib.h>
#include <X11/keysym.h>
#include <X11/extensions/XInput2.h>

static Display *display;
static unsigned char down[256], pressed[256];

static void read_events(void)
{
    XEvent ev;
    while (XPending(display)) {
        XNextEvent(display, &ev);
        if (ev.xcookie.type != GenericEvent || !XGetEventData(display, &ev.xcookie))
            continue;
        int key = ((XIRawEvent *)ev.xcookie.data)->detail & 0xff;
        if (ev.xcookie.evtype == XI_RawKeyPress)
            down[key] = pressed[key] = 1;
        else if (ev.xcookie.evtype == XI_RawKeyRelease)
            down[key] = 0;
        XFreeEventData(display, &ev.xcookie);
    }
}

short GetAsyncKeyState(int vKey)
{
    if (!display) {
        unsigned char bits[XIMaskLen(XI_LASTEVENT)] = {0};
        XIEventMask mask = {XIAllMasterDevices, sizeof bits, bits};
        if (!(display = XOpenDisplay(NULL)))
            return 0;
        XISetMask(bits, XI_RawKeyPress);
        XISetMask(bits, XI_RawKeyRelease);
        XISelectEvents(display, DefaultRootWindow(display), &mask, 1);
        XSync(display, False);
    }
    /* Windows' virtual-key codes VK_F1 (0x70) to VK_F24 (0x87) */
    if (vKey < 0x70 || vKey > 0x87)
        return 0;
    int key = XKeysymToKeycode(display, XK_F1 + (vKey - 0x70));
    read_events();
    short state = (down[key] ? 0x8000 : 0) | pressed[key];
    pressed[key] = 0;
    return state;
}
