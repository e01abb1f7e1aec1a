/* Stand-in for user32's mouse_event, the one user32 call that NoClick makes. It turns the
 * button flags into presses and releases of the X display's buttons through the XTest
 * extension, at the pointer's place, in the order that the flags name them. Built as
 * libuser32.so beside NoClick.exe, where Mono finds it for Lib "user32". */
#include <X11/Xlib.h>
#include <X11/extensions/XTest.h>

#define MOUSEEVENTF_LEFTDOWN 0x02
#define MOUSEEVENTF_LEFTUP 0x04
#define MOUSEEVENTF_RIGHTDOWN 0x08
#define MOUSEEVENTF_RIGHTUP 0x10

static Display *display;

static void button(unsigned int number, Bool press)
{
    XTestFakeButtonEvent(display, number, press, CurrentTime);
}

void mouse_event(int dwFlags, int dx, int dy, int cButtons, int dwExtraInfo)
{
    if (!display)
        display = XOpenDisplay(NULL);
    if (dwFlags & MOUSEEVENTF_LEFTDOWN) button(1, True);
    if (dwFlags & MOUSEEVENTF_LEFTUP) button(1, False);
    if (dwFlags & MOUSEEVENTF_RIGHTDOWN) button(3, True);
    if (dwFlags & MOUSEEVENTF_RIGHTUP) button(3, False);
    XFlush(display);
}
