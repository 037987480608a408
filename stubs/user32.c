/*
 * Stand-in for Windows' user32.dll under Mono on Linux: only GetWindowRect, which
 * BoxCalculator's CalculatorBox.SetAutoLocation calls to place its pop-up calculator.
 * Under Mono's X11 driver a Control's Handle is its X11 window id, so the window's
 * rectangle in screen (root window) coordinates comes from Xlib.
 * Build: gcc -shared -fPIC -o libuser32.so stubs/user32.c -lX11
 * and put libuser32.so beside the program (Mono looks for it there).
 */
#include <X11/Xlib.h>

typedef struct { int left, top, right, bottom; } RECT;

static Display *display;

int GetWindowRect(Window hWnd, RECT *lpRect)
{
    XWindowAttributes attributes;
    Window child;
    int x, y;

    if (display == NULL)
        display = XOpenDisplay(NULL);
    XGetWindowAttributes(display, hWnd, &attributes);
    XTranslateCoordinates(display, hWnd, attributes.root, 0, 0, &x, &y, &child);
    lpRect->left = x;
    lpRect->top = y;
    lpRect->right = x + attributes.width;
    lpRect->bottom = y + attributes.height;
    return 1;
}
