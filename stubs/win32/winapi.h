/* Shared by the stand-ins for the Windows DLLs kernel32, user32 and gdi32 (libwinapi.so).
   Not Windows: a small Xlib library that Mono's dllmap puts in place of those DLLs. */
#ifndef WINAPI_H
#define WINAPI_H

#include <stdint.h>
#include <X11/Xlib.h>
#include <X11/Xutil.h>

typedef struct { int left, top, right, bottom; } RECT;
typedef struct { int x, y; } POINT;

/* user32.c: the library's own X connection, opened on first use. */
Display *w32_display(void);
/* user32.c: an X error handler that ignores the error (for windows that may be gone). */
int w32_ignore_error(Display *d, XErrorEvent *e);
/* gdi32.c: the X region behind a region handle, or NULL. */
Region w32_region(int h);
/* gdi32.c: window w now owns region h, as after SetWindowRgn; the region it owned before is deleted. */
void w32_give_region(Window w, int h);

#endif
