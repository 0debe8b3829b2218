/* Stand-in for user32.dll's GetLastInputInfo under Mono on Linux (App.config maps user32.dll
 * here): the time of the last keyboard or mouse input on the X display, from the idle time of the
 * MIT-SCREEN-SAVER extension, in the clock of Mono's Environment.TickCount (CLOCK_MONOTONIC, ms). */
#include <time.h>
#include <X11/Xlib.h>
#include <X11/extensions/scrnsaver.h>

typedef struct { unsigned int cbSize; unsigned int dwTime; } LASTINPUTINFO;

int GetLastInputInfo(LASTINPUTINFO *plii)
{
    static Display *display;
    static XScreenSaverInfo *info;
    struct timespec now;

    if (!display && !(display = XOpenDisplay(NULL)))
        return 0;
    if (!info)
        info = XScreenSaverAllocInfo();
    if (!XScreenSaverQueryInfo(display, DefaultRootWindow(display), info))
        return 0;
    clock_gettime(CLOCK_MONOTONIC, &now);
    plii->dwTime = (unsigned int)(now.tv_sec * 1000 + now.tv_nsec / 1000000 - info->idle);
    return 1;
}
