/* Stand-in for the one call of Windows' user32 that Main.vb declares: GetWindow. Mono finds it as
 * libuser32.so beside the exe. Mono's windows are X11 windows here, so a handle is an X window and
 * GW_CHILD answers its first child in the X server's window tree (0 where there is none). */
#include <stdint.h>
#include <X11/Xlib.h>

#define GW_CHILD 5

intptr_t GetWindow(intptr_t hwnd, int32_t wCmd)
{
    static Display *display;
    Window root, parent, *children = NULL;
    unsigned int count;
    intptr_t child = 0;

    if (wCmd != GW_CHILD)
        return 0;
    if (display == NULL && (display = XOpenDisplay(NULL)) == NULL)
        return 0;
    if (XQueryTree(display, (Window)hwnd, &root, &parent, &children, &count) && count > 0)
        child = (intptr_t)children[0];
    if (children != NULL)
        XFree(children);
    return child;
}
