/* Stand-in for the Windows DLL gdi32 (libwinapi.so, not Windows): rectangle regions kept as Xlib
   regions behind small handle numbers, and StretchBlt from a window's screen pixels (a DC from
   user32's GetDC) onto a System.Drawing Graphics (its GetHdc value, libgdiplus's GpGraphics). */
#include <dlfcn.h>
#include <stdlib.h>
#include "winapi.h"

#define RGN_AND 1
#define RGN_OR 2
#define RGN_XOR 3
#define RGN_DIFF 4
#define RGN_COPY 5
#define NULLREGION 1
#define SIMPLEREGION 2
#define COMPLEXREGION 3

#define MAXRGN 1024
static Region rgn[MAXRGN]; /* handle h is rgn[h]; 0 is no region */

Region w32_region(int h)
{
    return h > 0 && h < MAXRGN ? rgn[h] : NULL;
}

int CreateRectRgnIndirect(const RECT *r)
{
    XRectangle x;
    int h;
    for (h = 1; h < MAXRGN && rgn[h]; h++);
    if (h == MAXRGN) return 0;
    rgn[h] = XCreateRegion();
    if (r->right > r->left && r->bottom > r->top) {
        x.x = r->left;
        x.y = r->top;
        x.width = r->right - r->left;
        x.height = r->bottom - r->top;
        XUnionRectWithRegion(&x, rgn[h], rgn[h]);
    }
    return h;
}

int CombineRgn(int dest, int src1, int src2, int mode)
{
    Region d = w32_region(dest), a = w32_region(src1), b = w32_region(src2), e;
    XRectangle box;
    if (!d || !a || (!b && mode != RGN_COPY)) return 0;
    switch (mode) {
    case RGN_AND: XIntersectRegion(a, b, d); break;
    case RGN_OR: XUnionRegion(a, b, d); break;
    case RGN_XOR: XXorRegion(a, b, d); break;
    case RGN_DIFF: XSubtractRegion(a, b, d); break;
    case RGN_COPY:
        e = XCreateRegion();
        XUnionRegion(a, e, d);
        XDestroyRegion(e);
        break;
    default: return 0;
    }
    if (XEmptyRegion(d)) return NULLREGION;
    XClipBox(d, &box);
    return XRectInRegion(d, box.x, box.y, box.width, box.height) == RectangleIn ? SIMPLEREGION : COMPLEXREGION;
}

static Window owner[MAXRGN]; /* the window that holds region h as its own, else 0 */

int DeleteObject(int h)
{
    Region r = w32_region(h);
    if (!r) return 0;
    XDestroyRegion(r);
    rgn[h] = NULL;
    owner[h] = 0;
    return 1;
}

void w32_give_region(Window w, int h)
{
    int i;
    for (i = 1; i < MAXRGN; i++)
        if (owner[i] == w && i != h) DeleteObject(i);
    if (w32_region(h)) owner[h] = w;
}

/* The few libgdiplus calls used, looked up at run time. */
static int (*GdipGetDC)(void *g, void **hdc);
static int (*GdipReleaseDC)(void *g, void *hdc);
static int (*GdipCreateBitmapFromScan0)(int w, int h, int stride, int format, void *scan0, void **bitmap);
static int (*GdipGetInterpolationMode)(void *g, int *mode);
static int (*GdipSetInterpolationMode)(void *g, int mode);
static int (*GdipDrawImageRectI)(void *g, void *image, int x, int y, int w, int h);
static int (*GdipDisposeImage)(void *image);
#define PixelFormat32bppARGB 0x26200A
#define InterpolationModeNearestNeighbor 5

static int load_gdiplus(void)
{
    static void *lib;
    if (!lib && (lib = dlopen("libgdiplus.so.0", RTLD_NOW))) {
        GdipGetDC = dlsym(lib, "GdipGetDC");
        GdipReleaseDC = dlsym(lib, "GdipReleaseDC");
        GdipCreateBitmapFromScan0 = dlsym(lib, "GdipCreateBitmapFromScan0");
        GdipGetInterpolationMode = dlsym(lib, "GdipGetInterpolationMode");
        GdipSetInterpolationMode = dlsym(lib, "GdipSetInterpolationMode");
        GdipDrawImageRectI = dlsym(lib, "GdipDrawImageRectI");
        GdipDisposeImage = dlsym(lib, "GdipDisposeImage");
    }
    return lib != NULL;
}

/* Copies the source area (black where it lies outside the source window) scaled with nearest
   neighbour onto the destination; the raster operation is taken as SRCCOPY. The destination's
   GetHdc is given back to libgdiplus for the drawing and taken again before returning. */
int StretchBlt(void *dest, int xd, int yd, int wd, int hd, intptr_t src, int xs, int ys, int ws, int hs,
               unsigned int rop)
{
    Display *d = w32_display();
    Window root;
    int gx, gy, x, y, x0, y0, x1, y1, ok = 0, mode;
    unsigned int gw, gh, bw, depth;
    unsigned int *px;
    XImage *im = NULL;
    XErrorHandler old;
    void *bmp, *hdc;
    if (!d || !load_gdiplus() || ws <= 0 || hs <= 0) return 0;
    old = XSetErrorHandler(w32_ignore_error);
    if (XGetGeometry(d, src, &root, &gx, &gy, &gw, &gh, &bw, &depth)) {
        x0 = xs < 0 ? 0 : xs;
        y0 = ys < 0 ? 0 : ys;
        x1 = xs + ws > (int)gw ? (int)gw : xs + ws;
        y1 = ys + hs > (int)gh ? (int)gh : ys + hs;
        if (x0 < x1 && y0 < y1) im = XGetImage(d, src, x0, y0, x1 - x0, y1 - y0, AllPlanes, ZPixmap);
    }
    XSetErrorHandler(old);
    px = malloc((size_t)ws * hs * 4);
    for (y = 0; y < hs; y++)
        for (x = 0; x < ws; x++)
            px[y * ws + x] = 0xFF000000 | (im && xs + x >= x0 && xs + x < x1 && ys + y >= y0 && ys + y < y1
                                           ? XGetPixel(im, xs + x - x0, ys + y - y0) & 0xFFFFFF : 0);
    if (im) XDestroyImage(im);
    if (GdipReleaseDC(dest, dest) == 0) {
        if (GdipCreateBitmapFromScan0(ws, hs, ws * 4, PixelFormat32bppARGB, px, &bmp) == 0) {
            GdipGetInterpolationMode(dest, &mode);
            GdipSetInterpolationMode(dest, InterpolationModeNearestNeighbor);
            ok = GdipDrawImageRectI(dest, bmp, xd, yd, wd, hd) == 0;
            GdipSetInterpolationMode(dest, mode);
            GdipDisposeImage(bmp);
        }
        GdipGetDC(dest, &hdc);
    }
    free(px);
    return ok;
}
