/*
 * Stand-in for the Windows gdi32.dll, with the entry points the suite calls: CreateSolidBrush
 * (a brush table holding the colour), CreateDC/GetDeviceCaps/DeleteDC for the display, whose
 * size and depth come from the X display (libX11 is opened at run time; without a display
 * CreateDC("DISPLAY") fails as it would without a screen), at 96 dots per inch.
 * Mono maps "gdi32"/"gdi32.dll" to libgdiplus in its global config, so an exe that calls these
 * maps them to libgdi32.so in its own .config (<dllmap dll="gdi32.dll" target="libgdi32.so"/>).
 */
#include <dlfcn.h>
#include <errno.h>
#include <stdint.h>
#include <stdlib.h>
#include <strings.h>

#define ERROR_INVALID_HANDLE 6
#define NOBJ 256

/* brushes and device contexts share one table; the handle is 0x100 + index * 4 */
static struct {
    int used, color, width, height, depth;
} obj[NOBJ];

static int obj_new(void)
{
    int i;
    for (i = 0; i < NOBJ; i++)
        if (!obj[i].used) {
            obj[i].used = 1;
            return i;
        }
    return -1;
}

static int obj_index(intptr_t h)
{
    intptr_t i = (h - 0x100) / 4;
    if (h < 0x100 || (h - 0x100) % 4 || i >= NOBJ || !obj[i].used) {
        errno = ERROR_INVALID_HANDLE;
        return -1;
    }
    return (int)i;
}

int CreateSolidBrush(int color)
{
    int i = obj_new();
    if (i < 0)
        return 0;
    obj[i].color = color & 0xFFFFFF;
    obj[i].depth = -1;
    return 0x100 + i * 4;
}

intptr_t CreateDC(const char *driver, const char *device, const char *output, void *devmode)
{
    void *lib, *dpy;
    void *(*open)(const char *);
    int (*scr)(void *), (*dw)(void *, int), (*dh)(void *, int), (*dd)(void *, int), (*close)(void *);
    int i;
    if (!((driver && !strcasecmp(driver, "DISPLAY")) || (device && !strcasecmp(device, "DISPLAY"))))
        return 0;
    if (!(lib = dlopen("libX11.so.6", RTLD_NOW | RTLD_LOCAL)))
        return 0;
    *(void **)&open = dlsym(lib, "XOpenDisplay");
    *(void **)&scr = dlsym(lib, "XDefaultScreen");
    *(void **)&dw = dlsym(lib, "XDisplayWidth");
    *(void **)&dh = dlsym(lib, "XDisplayHeight");
    *(void **)&dd = dlsym(lib, "XDefaultDepth");
    *(void **)&close = dlsym(lib, "XCloseDisplay");
    if (!open || !(dpy = open(NULL)) || (i = obj_new()) < 0)
        return 0;
    obj[i].width = dw(dpy, scr(dpy));
    obj[i].height = dh(dpy, scr(dpy));
    obj[i].depth = dd(dpy, scr(dpy));
    close(dpy);
    return 0x100 + i * 4;
}

int GetDeviceCaps(intptr_t hdc, int index)
{
    int i = obj_index(hdc);
    if (i < 0 || obj[i].depth < 0)
        return 0;
    switch (index) {
    case 4: return obj[i].width * 254 / 960;  /* HORZSIZE, mm */
    case 6: return obj[i].height * 254 / 960; /* VERTSIZE, mm */
    case 8: return obj[i].width;              /* HORZRES */
    case 10: return obj[i].height;            /* VERTRES */
    case 12: return obj[i].depth == 24 ? 32 : obj[i].depth; /* BITSPIXEL */
    case 14: return 1;                        /* PLANES */
    case 24: return obj[i].depth > 8 ? -1 : 1 << obj[i].depth; /* NUMCOLORS */
    case 88: case 90: return 96;              /* LOGPIXELSX, LOGPIXELSY */
    case 116: return 60;                      /* VREFRESH */
    case 117: return obj[i].height;           /* DESKTOPVERTRES */
    case 118: return obj[i].width;            /* DESKTOPHORZRES */
    default: return 0;
    }
}

int DeleteDC(intptr_t hdc)
{
    int i = obj_index(hdc);
    if (i < 0 || obj[i].depth < 0)
        return 0;
    obj[i].used = 0;
    return 1;
}
