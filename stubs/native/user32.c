/*
 * Stand-in for the Windows user32.dll, with the entry points the suite calls. Windows are the
 * X windows of the display (libX11 is opened at run time; without a display the window calls
 * find nothing; X errors of its own requests, such as a window gone meanwhile, are not reported):
 * GetCursorPos, WindowFromPoint, GetForegroundWindow (without a window manager giving the focus,
 * the topmost window shown), EnumThreadWindows (the top-level windows whose X client is the
 * thread's process, through the X-Resource extension, libXRes), GetMessagePos, GetMessageTime,
 * IsWindowEnabled, LoadCursorFromFileA (a .cur/.ico file made into an X cursor).
 * SetPropA/GetPropA/RemovePropA keep a real property table by window and name. SendMessageA
 * reaches no window and returns 0.
 * ExitWindowsEx never ends the session: it is journaled to the file named by WIN32_LOG and
 * reported as done.
 */
#define _GNU_SOURCE
#pragma GCC diagnostic ignored "-Wformat-truncation"
#include <ctype.h>
#include <dirent.h>
#include <dlfcn.h>
#include <errno.h>
#include <limits.h>
#include <stdarg.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/stat.h>
#include <time.h>
#include <unistd.h>

#define ERROR_FILE_NOT_FOUND 2
#define ERROR_NOT_FOUND 1168
#define ERROR_INVALID_WINDOW_HANDLE 1400

#define JOURNAL_LIB "user32"
#include "winpath.h"

/* ---- the X display ---- */

typedef unsigned long XID;
typedef struct {
    unsigned long pixel;
    unsigned short red, green, blue;
    char flags, pad;
} XColor;
typedef struct {
    int x, y, width, height, border_width, depth;
    void *visual;
    XID root;
    int class, bit_gravity, win_gravity, backing_store;
    unsigned long backing_planes, backing_pixel;
    int save_under;
    XID colormap;
    int map_installed, map_state;
    long all_event_masks, your_event_mask, do_not_propagate_mask;
    int override_redirect;
    void *screen;
} XWindowAttributes;
typedef struct {
    XID client;
    unsigned mask;
} XResClientIdSpec;
typedef struct {
    XResClientIdSpec spec;
    long length;
    void *value;
} XResClientIdValue;
typedef int (*xerror_t)(void *, void *);

static struct {
    void *dpy;
    XID root;
    void *(*OpenDisplay)(const char *);
    XID (*DefaultRootWindow)(void *);
    int (*QueryPointer)(void *, XID, XID *, XID *, int *, int *, int *, int *, unsigned *);
    int (*TranslateCoordinates)(void *, XID, XID, int, int, int *, int *, XID *);
    int (*GetInputFocus)(void *, XID *, int *);
    int (*QueryTree)(void *, XID, XID *, XID *, XID **, unsigned *);
    int (*Free)(void *);
    XID (*CreateBitmapFromData)(void *, XID, const char *, unsigned, unsigned);
    XID (*CreatePixmapCursor)(void *, XID, XID, XColor *, XColor *, unsigned, unsigned);
    int (*FreePixmap)(void *, XID);
    int (*Flush)(void *);
    int (*GetWindowAttributes)(void *, XID, XWindowAttributes *);
    xerror_t (*SetErrorHandler)(xerror_t);
    int (*ResQueryClientIds)(void *, long, XResClientIdSpec *, long *, XResClientIdValue **);
    int (*ResGetClientPid)(XResClientIdValue *);
    void (*ResClientIdsDestroy)(long, XResClientIdValue *);
} X;

static xerror_t x_prev_error;

/* Errors on this library's own display are dropped; those of other displays go on as before. */
static int x_error(void *dpy, void *ev)
{
    return dpy == X.dpy || !x_prev_error ? 0 : x_prev_error(dpy, ev);
}

static int x_open(void)
{
    static int tried;
    void *lib;
    if (X.dpy || tried)
        return X.dpy != NULL;
    tried = 1;
    if (!getenv("DISPLAY") || !(lib = dlopen("libX11.so.6", RTLD_NOW | RTLD_LOCAL)))
        return 0;
#define SYM(n) *(void **)&X.n = dlsym(lib, "X" #n)
    SYM(OpenDisplay); SYM(DefaultRootWindow); SYM(QueryPointer); SYM(TranslateCoordinates);
    SYM(GetInputFocus); SYM(QueryTree); SYM(Free);
    SYM(CreateBitmapFromData); SYM(CreatePixmapCursor); SYM(FreePixmap); SYM(Flush);
    SYM(GetWindowAttributes); SYM(SetErrorHandler);
    if ((lib = dlopen("libXRes.so.1", RTLD_NOW | RTLD_LOCAL))) {
        SYM(ResQueryClientIds); SYM(ResGetClientPid); SYM(ResClientIdsDestroy);
    }
#undef SYM
    if (!X.OpenDisplay || !(X.dpy = X.OpenDisplay(NULL)))
        return 0;
    x_prev_error = X.SetErrorHandler(x_error);
    X.root = X.DefaultRootWindow(X.dpy);
    return 1;
}

typedef struct {
    int x, y;
} POINT;

int GetCursorPos(POINT *p)
{
    XID root, child;
    int rx = 0, ry = 0, wx, wy;
    unsigned mask;
    if (!x_open() || !X.QueryPointer(X.dpy, X.root, &root, &child, &rx, &ry, &wx, &wy, &mask)) {
        p->x = p->y = 0;
        return 0;
    }
    p->x = rx;
    p->y = ry;
    return 1;
}

/* The innermost window under the screen point, or 0. */
int WindowFromPoint(int x, int y)
{
    XID w, child;
    int dx, dy;
    if (!x_open())
        return 0;
    w = X.root;
    while (X.TranslateCoordinates(X.dpy, X.root, w, x, y, &dx, &dy, &child) && child)
        w = child;
    return w == X.root ? 0 : (int)w;
}

/* The top-level window that holds the keyboard focus; where none does (no window manager gives
   it), the topmost one shown; or 0. */
int GetForegroundWindow(void)
{
    XID focus, root, parent, *kids;
    XWindowAttributes wa;
    unsigned n;
    int revert;
    if (!x_open() || !X.GetInputFocus(X.dpy, &focus, &revert))
        return 0;
    if (focus <= 1 || focus == X.root) {
        if (!X.QueryTree(X.dpy, X.root, &root, &parent, &kids, &n))
            return 0;
        while (n > 0 && !(X.GetWindowAttributes(X.dpy, kids[n - 1], &wa) && wa.map_state == 2 /* IsViewable */))
            n--;
        focus = n ? kids[n - 1] : 0;
        if (kids)
            X.Free(kids);
        return (int)focus;
    }
    while (X.QueryTree(X.dpy, focus, &root, &parent, &kids, &n)) {
        if (kids)
            X.Free(kids);
        if (parent == root || !parent)
            break;
        focus = parent;
    }
    return (int)focus;
}

typedef int (*enumwnd_t)(intptr_t hwnd, int lparam);

/* Top-level windows of a thread: here those of its process (the thread id is the process id). */
int EnumThreadWindows(int tid, enumwnd_t fn, int lparam)
{
    XID root, parent, *kids = NULL;
    XResClientIdSpec spec;
    XResClientIdValue *ids;
    long nids;
    unsigned n, i;
    int found = 0, go = 1;
    if (!x_open() || !X.ResQueryClientIds || !X.QueryTree(X.dpy, X.root, &root, &parent, &kids, &n))
        return 0;
    for (i = 0; i < n && go; i++) {
        spec.client = kids[i];
        spec.mask = 2; /* XRES_CLIENT_ID_PID_MASK */
        ids = NULL;
        nids = 0;
        if (X.ResQueryClientIds(X.dpy, 1, &spec, &nids, &ids) == 0 && nids > 0 && X.ResGetClientPid(&ids[0]) == tid) {
            found = 1;
            go = fn((intptr_t)kids[i], lparam);
        }
        if (ids)
            X.ResClientIdsDestroy(nids, ids);
    }
    if (kids)
        X.Free(kids);
    return found && go;
}

/* The screen has no disabled state for a window; any window handle counts as enabled. */
int IsWindowEnabled(int hwnd)
{
    if (!hwnd) {
        errno = ERROR_INVALID_WINDOW_HANDLE;
        return 0;
    }
    return 1;
}

/* Cursor position and time are those of the moment of the call. */
int GetMessagePos(void)
{
    POINT p;
    GetCursorPos(&p);
    return (p.y << 16) | (p.x & 0xFFFF);
}

int GetMessageTime(void)
{
    struct timespec t;
    clock_gettime(CLOCK_MONOTONIC, &t);
    return (int)(t.tv_sec * 1000 + t.tv_nsec / 1000000);
}

intptr_t SendMessageA(intptr_t hwnd, unsigned msg, intptr_t wparam, intptr_t lparam)
{
    return 0;
}

int ExitWindowsEx(int flags, int reserved)
{
    journal("ExitWindowsEx flags 0x%x reason 0x%x (session left running)", flags, reserved);
    return 1;
}

/* ---- cursors ---- */


static unsigned rd16(const unsigned char *p) { return p[0] | p[1] << 8; }
static unsigned rd32(const unsigned char *p) { return p[0] | p[1] << 8 | p[2] << 16 | (unsigned)p[3] << 24; }

intptr_t LoadCursorFromFileA(const char *file)
{
    char path[PATH_MAX];
    unsigned char *buf = NULL, *bmp, *pal, *xr, *ar;
    FILE *f;
    long len;
    unsigned w, h, bpp, hx = 0, hy = 0, off, ncol, xstride, astride, x, y, bstride;
    char *src = NULL, *mask = NULL;
    int alpha = 0;
    XID cursor = 0, ps, pm;
    XColor black = { 0, 0, 0, 0, 7, 0 }, white = { 0, 0xFFFF, 0xFFFF, 0xFFFF, 7, 0 };

    if (!file)
        return 0;
    winpath(file, path, NULL);
    if (!(f = fopen(path, "rb"))) {
        errno = ERROR_FILE_NOT_FOUND;
        return 0;
    }
    fseek(f, 0, SEEK_END);
    len = ftell(f);
    rewind(f);
    buf = malloc(len > 0 ? len : 1);
    if (fread(buf, 1, len, f) != (size_t)len)
        len = 0;
    fclose(f);
    /* ICONDIR (type 2 cursor, 1 icon), first entry, then a BITMAPINFOHEADER image */
    if (len < 22 + 40 || rd16(buf) != 0 || (rd16(buf + 2) != 1 && rd16(buf + 2) != 2) || !rd16(buf + 4))
        goto done;
    if (rd16(buf + 2) == 2) {
        hx = rd16(buf + 10);
        hy = rd16(buf + 12);
    }
    off = rd32(buf + 18);
    if (off + 40 > (unsigned long)len || rd32(buf + off) < 40)
        goto done;
    bmp = buf + off;
    w = rd32(bmp + 4);
    h = rd32(bmp + 8) / 2;
    bpp = rd16(bmp + 14);
    ncol = bpp <= 8 ? (rd32(bmp + 32) ? rd32(bmp + 32) : 1u << bpp) : 0;
    if (!w || !h || w > 256 || h > 256 || (bpp != 1 && bpp != 4 && bpp != 8 && bpp != 24 && bpp != 32))
        goto done;
    pal = bmp + rd32(bmp);
    xstride = (w * bpp + 31) / 32 * 4;
    astride = (w + 31) / 32 * 4;
    xr = pal + ncol * 4;
    ar = xr + xstride * h;
    if (ar + astride * h > buf + len)
        goto done;
    if (bpp == 32)
        for (y = 0; y < h; y++)
            for (x = 0; x < w; x++)
                alpha |= xr[y * xstride + x * 4 + 3];
    bstride = (w + 7) / 8;
    src = calloc(bstride * h, 1);
    mask = calloc(bstride * h, 1);
    for (y = 0; y < h; y++) {
        const unsigned char *row = xr + (h - 1 - y) * xstride, *arow = ar + (h - 1 - y) * astride;
        for (x = 0; x < w; x++) {
            unsigned r, g, b, i, shown;
            const unsigned char *c;
            if (bpp >= 24) {
                c = row + x * (bpp / 8);
                b = c[0], g = c[1], r = c[2];
                shown = alpha ? c[3] >= 128 : !(arow[x / 8] & (0x80 >> (x % 8)));
            } else {
                i = bpp == 8 ? row[x] : bpp == 4 ? (row[x / 2] >> (x % 2 ? 0 : 4)) & 15 : (row[x / 8] >> (7 - x % 8)) & 1;
                c = pal + (i < ncol ? i : 0) * 4;
                b = c[0], g = c[1], r = c[2];
                shown = !(arow[x / 8] & (0x80 >> (x % 8)));
            }
            if (shown)
                mask[y * bstride + x / 8] |= 1 << (x % 8);
            if (r * 30 + g * 59 + b * 11 < 12800)
                src[y * bstride + x / 8] |= 1 << (x % 8);
        }
    }
    if (!x_open())
        goto done;
    ps = X.CreateBitmapFromData(X.dpy, X.root, src, w, h);
    pm = X.CreateBitmapFromData(X.dpy, X.root, mask, w, h);
    cursor = X.CreatePixmapCursor(X.dpy, ps, pm, &black, &white, hx < w ? hx : 0, hy < h ? hy : 0);
    X.FreePixmap(X.dpy, ps);
    X.FreePixmap(X.dpy, pm);
    X.Flush(X.dpy);
done:
    free(buf);
    free(src);
    free(mask);
    return (intptr_t)cursor;
}

/* ---- window properties ---- */

typedef struct {
    int hwnd;
    char name[256];
    int value;
} prop_t;
static prop_t *props;
static int nprops;

static int prop_find(int hwnd, const char *name)
{
    int i;
    for (i = 0; i < nprops; i++)
        if (props[i].hwnd == hwnd && strcasecmp(props[i].name, name) == 0)
            return i;
    return -1;
}

int SetPropA(int hwnd, const char *name, int value)
{
    int i;
    if (!hwnd || !name) {
        errno = ERROR_INVALID_WINDOW_HANDLE;
        return 0;
    }
    i = prop_find(hwnd, name);
    if (i < 0) {
        props = realloc(props, (nprops + 1) * sizeof *props);
        i = nprops++;
        props[i].hwnd = hwnd;
        snprintf(props[i].name, sizeof props[i].name, "%s", name);
    }
    props[i].value = value;
    return 1;
}

int GetPropA(int hwnd, const char *name)
{
    int i = name ? prop_find(hwnd, name) : -1;
    return i < 0 ? 0 : props[i].value;
}

int RemovePropA(int hwnd, const char *name)
{
    int i = name ? prop_find(hwnd, name) : -1, v;
    if (i < 0) {
        errno = ERROR_NOT_FOUND;
        return 0;
    }
    v = props[i].value;
    props[i] = props[--nprops];
    return v;
}
