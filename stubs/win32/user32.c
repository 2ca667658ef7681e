/* Stand-in for the Windows DLL user32 (libwinapi.so, not Windows), written with Xlib for the calls
   the program declares. A window handle is an X window id; a form's top-level X window is the
   parent of its Handle. Keys and pointer buttons anywhere on the screen are followed with the
   RECORD extension in a thread of its own, which also queues the events for a WH_MOUSE_LL hook;
   the hook procedure is called on the thread that set the hook, from its GetCursorPos,
   GetAsyncKeyState and GetKeyState calls. */
#include <pthread.h>
#include <X11/XKBlib.h>
#include <X11/Xproto.h>
#include <X11/extensions/shape.h>
#include <X11/extensions/record.h>
#include "winapi.h"

#define SWP_NOSIZE 1
#define SWP_NOMOVE 2
#define SWP_SHOWWINDOW 0x40
#define HWND_TOPMOST (-1)
#define WH_MOUSE_LL 14
#define WM_MOUSEMOVE 0x200
#define WM_LBUTTONDOWN 0x201
#define WM_LBUTTONUP 0x202
#define WM_RBUTTONDOWN 0x204
#define WM_RBUTTONUP 0x205
#define WM_MBUTTONDOWN 0x207
#define WM_MBUTTONUP 0x208
#define WM_MOUSEWHEEL 0x20A
#define WHEEL_DELTA 120

typedef struct { POINT pt; unsigned int mouseData, flags, time; uintptr_t dwExtraInfo; } MSLLHOOKSTRUCT;
typedef intptr_t (*HOOKPROC)(int code, intptr_t wParam, intptr_t lParam);

static Display *dpy;

Display *w32_display(void)
{
    if (!dpy) dpy = XOpenDisplay(NULL);
    return dpy;
}

int w32_ignore_error(Display *d, XErrorEvent *e)
{
    return 0;
}

/* ---- keys, buttons and the mouse hook, fed by the RECORD thread ---- */

static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;
static unsigned char down[256], pressed[256], toggled[256]; /* by virtual-key code */
static unsigned char vk_of_code[256];                       /* X keycode -> virtual-key code */
static Display *rec_data;
static XRecordContext rec_ctx;

static HOOKPROC hook_proc;
static intptr_t hook_handle;
static pthread_t hook_thread;
#define QLEN 1024
static struct { int msg; MSLLHOOKSTRUCT s; } queue[QLEN];
static int qhead, qcount;

static int vk_of_keysym(KeySym k)
{
    if (k >= XK_F1 && k <= XK_F12) return 0x70 + (k - XK_F1);
    if (k >= XK_a && k <= XK_z) return 'A' + (k - XK_a);
    if ((k >= XK_A && k <= XK_Z) || (k >= XK_0 && k <= XK_9)) return k;
    if (k == XK_Escape) return 0x1B;
    if (k == XK_Return) return 0x0D;
    if (k == XK_space) return 0x20;
    return 0;
}

static void record_cb(XPointer priv, XRecordInterceptData *d)
{
    xEvent *e = (xEvent *)d->data;
    int type, detail, press, vk = 0, msg = 0, wheel = 0;
    if (d->category != XRecordFromServer) {
        XRecordFreeData(d);
        return;
    }
    type = e->u.u.type & 0x7F;
    detail = e->u.u.detail;
    press = type == KeyPress || type == ButtonPress;
    if (type == KeyPress || type == KeyRelease) {
        vk = vk_of_code[detail];
    } else if (type == ButtonPress || type == ButtonRelease) {
        switch (detail) {
        case 1: vk = 1; msg = press ? WM_LBUTTONDOWN : WM_LBUTTONUP; break;
        case 2: vk = 4; msg = press ? WM_MBUTTONDOWN : WM_MBUTTONUP; break;
        case 3: vk = 2; msg = press ? WM_RBUTTONDOWN : WM_RBUTTONUP; break;
        case 4: msg = press ? WM_MOUSEWHEEL : 0; wheel = WHEEL_DELTA; break;
        case 5: msg = press ? WM_MOUSEWHEEL : 0; wheel = -WHEEL_DELTA; break;
        }
    } else if (type == MotionNotify) {
        msg = WM_MOUSEMOVE;
    }
    pthread_mutex_lock(&lock);
    if (vk && press) {
        if (!down[vk]) toggled[vk] ^= 1;
        down[vk] = pressed[vk] = 1;
    } else if (vk) {
        down[vk] = 0;
    }
    if (msg && hook_proc && qcount < QLEN) {
        MSLLHOOKSTRUCT *s = &queue[(qhead + qcount) % QLEN].s;
        queue[(qhead + qcount++) % QLEN].msg = msg;
        s->pt.x = e->u.keyButtonPointer.rootX;
        s->pt.y = e->u.keyButtonPointer.rootY;
        s->mouseData = (unsigned int)wheel << 16;
        s->flags = 0;
        s->time = e->u.keyButtonPointer.time;
        s->dwExtraInfo = 0;
    }
    pthread_mutex_unlock(&lock);
    XRecordFreeData(d);
}

static void *record_loop(void *arg)
{
    XRecordEnableContext(rec_data, rec_ctx, record_cb, NULL);
    return NULL;
}

/* Opens two connections of its own (RECORD needs a control and a data one) and starts the thread. */
static void start_record(void)
{
    static int started;
    Display *ctrl;
    XRecordRange *range;
    XRecordClientSpec all = XRecordAllClients;
    pthread_t t;
    int kc, lo, hi, major, minor;
    if (started) return;
    started = 1;
    if (!(ctrl = XOpenDisplay(NULL)) || !XRecordQueryVersion(ctrl, &major, &minor)
        || !(rec_data = XOpenDisplay(NULL)))
        return;
    XDisplayKeycodes(ctrl, &lo, &hi);
    for (kc = lo; kc <= hi && kc < 256; kc++) vk_of_code[kc] = vk_of_keysym(XkbKeycodeToKeysym(ctrl, kc, 0, 0));
    range = XRecordAllocRange();
    range->device_events.first = KeyPress;
    range->device_events.last = MotionNotify;
    rec_ctx = XRecordCreateContext(ctrl, 0, &all, 1, &range, 1);
    XFree(range);
    XSync(ctrl, False);
    if (rec_ctx && pthread_create(&t, NULL, record_loop, NULL) == 0) pthread_detach(t);
}

/* Calls the hook procedure with the queued mouse events, on the hooking thread only. */
static void deliver(void)
{
    HOOKPROC proc;
    MSLLHOOKSTRUCT s;
    int msg;
    if (!hook_proc || !pthread_equal(pthread_self(), hook_thread)) return;
    for (;;) {
        pthread_mutex_lock(&lock);
        if (!(proc = hook_proc) || !qcount) {
            pthread_mutex_unlock(&lock);
            break;
        }
        msg = queue[qhead].msg;
        s = queue[qhead].s;
        qhead = (qhead + 1) % QLEN;
        qcount--;
        pthread_mutex_unlock(&lock);
        proc(0, msg, (intptr_t)&s);
    }
}

/* SHORT result, sign-extended: 0x8000 while down, low bit when pressed since the last call. */
int GetAsyncKeyState(int vk)
{
    int r = 0;
    start_record();
    deliver();
    if (vk < 0 || vk > 255) return 0;
    pthread_mutex_lock(&lock);
    r = (down[vk] ? 0x8000 : 0) | pressed[vk];
    pressed[vk] = 0;
    pthread_mutex_unlock(&lock);
    return (short)r;
}

/* SHORT result, sign-extended: 0xFF80 while down, low bit toggled by each press. */
int GetKeyState(int vk)
{
    int r = 0;
    start_record();
    deliver();
    if (vk < 0 || vk > 255) return 0;
    pthread_mutex_lock(&lock);
    r = (down[vk] ? 0xFF80 : 0) | toggled[vk];
    pthread_mutex_unlock(&lock);
    return (short)r;
}

intptr_t SetWindowsHookExA(int id, HOOKPROC proc, intptr_t hmod, unsigned int thread_id)
{
    if (id != WH_MOUSE_LL || !proc) return 0;
    start_record();
    pthread_mutex_lock(&lock);
    hook_proc = proc;
    hook_thread = pthread_self();
    qcount = 0;
    pthread_mutex_unlock(&lock);
    return ++hook_handle;
}

int UnhookWindowsHookEx(intptr_t h)
{
    if (!hook_proc || h != hook_handle) return 0;
    pthread_mutex_lock(&lock);
    hook_proc = NULL;
    pthread_mutex_unlock(&lock);
    return 1;
}

intptr_t CallNextHookEx(intptr_t h, int code, intptr_t wParam, intptr_t lParam)
{
    return 0;
}

/* ---- windows ---- */

static Window toplevel(Display *d, Window w)
{
    Window root, parent, *kids;
    unsigned int n;
    XErrorHandler old = XSetErrorHandler(w32_ignore_error);
    while (XQueryTree(d, w, &root, &parent, &kids, &n)) {
        if (kids) XFree(kids);
        if (!parent || parent == root) break;
        w = parent;
    }
    XSetErrorHandler(old);
    return w;
}

int GetCursorPos(POINT *p)
{
    Display *d = w32_display();
    Window r, c;
    int wx, wy;
    unsigned int m;
    deliver();
    return d && XQueryPointer(d, DefaultRootWindow(d), &r, &c, &p->x, &p->y, &wx, &wy, &m);
}

/* The deepest mapped window under the point; the server's lookup respects window shapes. */
int WindowFromPoint(int x, int y)
{
    Display *d = w32_display();
    Window root, w, child;
    int cx, cy;
    XErrorHandler old;
    if (!d) return 0;
    root = w = DefaultRootWindow(d);
    old = XSetErrorHandler(w32_ignore_error);
    while (XTranslateCoordinates(d, root, w, x, y, &cx, &cy, &child) && child) w = child;
    XSetErrorHandler(old);
    return w;
}

int GetWindowRect(int hwnd, RECT *r)
{
    Display *d = w32_display();
    XWindowAttributes a;
    Window child;
    int x, y, ok;
    XErrorHandler old;
    if (!d) return 0;
    old = XSetErrorHandler(w32_ignore_error);
    ok = XGetWindowAttributes(d, hwnd, &a)
         && XTranslateCoordinates(d, hwnd, a.root, -a.border_width, -a.border_width, &x, &y, &child);
    XSetErrorHandler(old);
    if (!ok) return 0;
    r->left = x;
    r->top = y;
    r->right = x + a.width + 2 * a.border_width;
    r->bottom = y + a.height + 2 * a.border_width;
    return 1;
}

int SetWindowPos(int hwnd, int after, int x, int y, int cx, int cy, unsigned int flags)
{
    Display *d = w32_display();
    Window w;
    if (!d) return 0;
    w = toplevel(d, hwnd);
    if (cx < 1) cx = 1;
    if (cy < 1) cy = 1;
    if (!(flags & SWP_NOMOVE) && !(flags & SWP_NOSIZE)) XMoveResizeWindow(d, w, x, y, cx, cy);
    else if (!(flags & SWP_NOMOVE)) XMoveWindow(d, w, x, y);
    else if (!(flags & SWP_NOSIZE)) XResizeWindow(d, w, cx, cy);
    if (flags & SWP_SHOWWINDOW) XMapWindow(d, w);
    if (after == HWND_TOPMOST) XRaiseWindow(d, w);
    XFlush(d);
    return 1;
}

/* Cuts the top-level window to a copy of the region (coordinates from its top-left corner). As on
   Windows, the window then owns the region, and the one it owned before is deleted. */
int SetWindowRgn(int hwnd, int hrgn, int redraw)
{
    Display *d = w32_display();
    Region r = w32_region(hrgn);
    Window w;
    if (!d) return 0;
    w = toplevel(d, hwnd);
    if (r) XShapeCombineRegion(d, w, ShapeBounding, 0, 0, r, ShapeSet);
    else XShapeCombineMask(d, w, ShapeBounding, 0, 0, None, ShapeSet);
    w32_give_region(w, hrgn);
    XFlush(d);
    return 1;
}

intptr_t GetDesktopWindow(void)
{
    Display *d = w32_display();
    return d ? DefaultRootWindow(d) : 0;
}

/* A device context here is the X window itself, read by gdi32's StretchBlt. */
intptr_t GetDC(intptr_t hwnd)
{
    return hwnd ? hwnd : GetDesktopWindow();
}

int ReleaseDC(intptr_t hwnd, intptr_t hdc)
{
    return 1;
}
