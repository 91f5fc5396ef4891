/* Stand-in for user32.dll on X11: GetForegroundWindow and GetWindowRect, the two calls of
 * ScreenGrabber. Mono answers for "user32.dll" with a library of its own, so src/App.config maps
 * it to libuser32.dll.so beside App.exe.
 * Build: gcc -shared -fPIC -o <App.exe folder>/libuser32.dll.so stubs/user32.c -lX11 */
#include <stdint.h>
#include <X11/Xlib.h>

typedef struct { int32_t left, top, right, bottom; } RECT;

static Display *display(void)
{
    static Display *shared;
    if (!shared)
        shared = XOpenDisplay(NULL);
    return shared;
}

/* The window that has the input focus, or 0 when none has it. A window manager keeps the focus
 * on an override-redirect window of its own (off the screen) while no window has it. */
void *GetForegroundWindow(void)
{
    Display *d = display();
    Window focus = None;
    XWindowAttributes attributes;
    int revert;
    if (!d)
        return 0;
    XGetInputFocus(d, &focus, &revert);
    if (focus == None || focus == PointerRoot || !XGetWindowAttributes(d, focus, &attributes)
        || attributes.override_redirect)
        return 0;
    return (void *)(uintptr_t)focus;
}

/* The window's rectangle in root (screen) coordinates; 0 when it can't be read. */
int GetWindowRect(void *hwnd, RECT *rect)
{
    Display *d = display();
    XWindowAttributes attributes;
    Window child;
    int x, y;
    if (!d || !XGetWindowAttributes(d, (Window)(uintptr_t)hwnd, &attributes))
        return 0;
    XTranslateCoordinates(d, (Window)(uintptr_t)hwnd, attributes.root, 0, 0, &x, &y, &child);
    rect->left = x;
    rect->top = y;
    rect->right = x + attributes.width;
    rect->bottom = y + attributes.height;
    return 1;
}
