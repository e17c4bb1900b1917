/* Stand-in for Windows' user32 on X11, with only the three calls that Form1 declares.
   GetAsyncKeyState reads the mouse buttons from the X server's pointer state; GetDC hands back
   a libgdiplus graphics on the root window, which Mono's Graphics.FromHdc takes as the screen's
   device context; ReleaseDC frees it. Built as libuser32.so, which Mono's DllImport finds. */
#include <X11/Xlib.h>

int GdipCreateFromXDrawable_linux(Drawable drawable, Display *display, void **graphics);
int GdipDeleteGraphics(void *graphics);

static Display *opened;

static Display *OpenDisplay(void)
{
    if (!opened)
        opened = XOpenDisplay(NULL);
    return opened;
}

int GetAsyncKeyState(int vKey)
{
    Display *display = OpenDisplay();
    unsigned int button = vKey == 1 ? Button1Mask : vKey == 2 ? Button3Mask : vKey == 4 ? Button2Mask : 0;
    Window root, child;
    int rootX, rootY, x, y;
    unsigned int mask;

    XQueryPointer(display, DefaultRootWindow(display), &root, &child, &rootX, &rootY, &x, &y, &mask);
    return (mask & button) ? 0x8000 : 0;
}

void *GetDC(void *hWnd)
{
    Display *display = OpenDisplay();
    void *graphics = 0;

    GdipCreateFromXDrawable_linux(DefaultRootWindow(display), display, &graphics);
    return graphics;
}

int ReleaseDC(int hWnd, void *hdc)
{
    GdipDeleteGraphics(hdc);
    XFlush(opened);
    return 1;
}
