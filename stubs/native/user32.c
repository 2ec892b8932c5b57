/*
 * Stand-in for the user32 functions that CaptureActiveWindow (MDI_hostForm.CaptureAndChildClosing.vb) calls:
 * GetForegroundWindow, GetWindowRect, GetWindowDC and ReleaseDC. Built as libuser32.so beside the .exe
 * (stubs/native.targets), where Mono looks for "user32.dll". They work against the X server of $DISPLAY, where the
 * program's windows are:
 * - a window handle is an X window id, as Mono's Control.Handle is;
 * - the foreground window is the top-level window (child of the root) that has the keyboard focus; when the focus is
 *   PointerRoot or the root (no window manager sets it), the keyboard follows the pointer, so it is the uppermost
 *   shown top-level window under the pointer, menus and other override-redirect pop-ups left out;
 * - GetWindowRect gives the window's real geometry on the screen;
 * - an HDC under Mono is a libgdiplus Graphics (GpGraphics pointer), and the BitBlt that the program calls is
 *   libgdiplus's own (Mono maps gdi32.dll to libgdiplus), which copies the source Graphics' pixels into the
 *   destination's. So a window DC is a Graphics on a bitmap of the window's size holding the screen pixels the window
 *   covers (taken when the DC is got); parts off the screen stay transparent.
 */
#include <X11/Xlib.h>
#include <X11/Xutil.h>
#include <stdlib.h>

typedef struct { int left, top, right, bottom; } RECT;

/* libgdiplus, loaded by Mono's System.Drawing */
#define PixelFormat32bppARGB 0x0026200A
extern int GdipCreateBitmapFromScan0(int width, int height, int stride, int format, void *scan0, void **bitmap);
extern int GdipGetImageGraphicsContext(void *image, void **graphics);
extern int GdipDeleteGraphics(void *graphics);
extern int GdipDisposeImage(void *image);

/* the window DCs given out and not yet released */
struct dc { void *graphics, *bitmap; unsigned int *pixels; struct dc *next; };
static struct dc *dcs;
static Display *dpy;

static Display *display(void)
{
    if (!dpy)
        dpy = XOpenDisplay(NULL);
    return dpy;
}

void *GetForegroundWindow(void)
{
    Display *d = display();
    Window root, focus, parent, *children;
    XWindowAttributes a;
    int revert, rx, ry, wx, wy;
    unsigned int mask, n;
    if (!d)
        return NULL;
    root = DefaultRootWindow(d);
    XGetInputFocus(d, &focus, &revert);
    if (focus == PointerRoot || focus == root) {
        XQueryPointer(d, root, &root, &focus, &rx, &ry, &wx, &wy, &mask);
        focus = None;
        if (XQueryTree(d, root, &root, &parent, &children, &n)) {
            /* children come bottom to top */
            while (focus == None && n-- > 0)
                if (XGetWindowAttributes(d, children[n], &a) && a.map_state == IsViewable && !a.override_redirect
                    && rx >= a.x && rx < a.x + a.width && ry >= a.y && ry < a.y + a.height)
                    focus = children[n];
            if (children)
                XFree(children);
        }
        return (void *)focus;
    }
    /* up to the top-level window that holds the focus */
    while (focus != None && XQueryTree(d, focus, &root, &parent, &children, &n)) {
        if (children)
            XFree(children);
        if (parent == root)
            break;
        focus = parent;
    }
    return (void *)focus;
}

int GetWindowRect(Window hwnd, RECT *r)
{
    Display *d = display();
    XWindowAttributes a;
    Window child;
    int x, y;
    if (!d || !hwnd || !XGetWindowAttributes(d, hwnd, &a))
        return 0;
    XTranslateCoordinates(d, hwnd, a.root, 0, 0, &x, &y, &child);
    r->left = x - a.border_width;
    r->top = y - a.border_width;
    r->right = x + a.width + a.border_width;
    r->bottom = y + a.height + a.border_width;
    return 1;
}

/* A pixel of the screen as 0xAARRGGBB, whatever the masks of its visual. */
static unsigned int argb(XImage *im, unsigned long p)
{
    unsigned long masks[3] = { im->red_mask, im->green_mask, im->blue_mask };
    unsigned int c = 0xff000000u;
    for (int i = 0; i < 3; i++) {
        unsigned long m = masks[i], v = p & m;
        while (m && !(m & 1)) {
            m >>= 1;
            v >>= 1;
        }
        c |= (unsigned int)(m ? v * 255 / m : 0) << (16 - 8 * i);
    }
    return c;
}

void *GetWindowDC(Window hwnd)
{
    Display *d = display();
    struct dc *dc;
    XImage *im;
    RECT r;
    int w, h, x0, y0, x1, y1;
    if (!GetWindowRect(hwnd, &r) || r.right <= r.left || r.bottom <= r.top)
        return NULL;
    w = r.right - r.left;
    h = r.bottom - r.top;
    dc = calloc(1, sizeof *dc);
    dc->pixels = calloc((size_t)w * h, 4);
    /* the part of the window that is on the screen */
    x0 = r.left < 0 ? 0 : r.left;
    y0 = r.top < 0 ? 0 : r.top;
    x1 = r.right > DisplayWidth(d, DefaultScreen(d)) ? DisplayWidth(d, DefaultScreen(d)) : r.right;
    y1 = r.bottom > DisplayHeight(d, DefaultScreen(d)) ? DisplayHeight(d, DefaultScreen(d)) : r.bottom;
    if (x1 > x0 && y1 > y0
        && (im = XGetImage(d, DefaultRootWindow(d), x0, y0, x1 - x0, y1 - y0, AllPlanes, ZPixmap))) {
        for (int y = 0; y < y1 - y0; y++)
            for (int x = 0; x < x1 - x0; x++)
                dc->pixels[(size_t)(y0 - r.top + y) * w + (x0 - r.left + x)] = argb(im, XGetPixel(im, x, y));
        XDestroyImage(im);
    }
    if (GdipCreateBitmapFromScan0(w, h, w * 4, PixelFormat32bppARGB, dc->pixels, &dc->bitmap) != 0
        || GdipGetImageGraphicsContext(dc->bitmap, &dc->graphics) != 0) {
        if (dc->bitmap)
            GdipDisposeImage(dc->bitmap);
        free(dc->pixels);
        free(dc);
        return NULL;
    }
    dc->next = dcs;
    dcs = dc;
    return dc->graphics;
}

int ReleaseDC(Window hwnd, void *hdc)
{
    for (struct dc **p = &dcs; *p; p = &(*p)->next)
        if ((*p)->graphics == hdc) {
            struct dc *dc = *p;
            *p = dc->next;
            GdipDeleteGraphics(dc->graphics);
            GdipDisposeImage(dc->bitmap);
            free(dc->pixels);
            free(dc);
            return 1;
        }
    return 0;
}
