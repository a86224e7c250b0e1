/*
 * Stand-in for pr2w32.dll (also spelt PR2w32.dll), the driver of the PR2 passbook printer with
 * scanner, MICR and magnetic-stripe reader. It plays the device: one printer, open on any of the
 * port names the programs use (COMn, LPTn, USBnn, "IP_<address>,<port>"; no port is touched).
 * Every call is journaled with its arguments, one line each, to the file named by PR2W32_LOG
 * (default pr2w32.log in the current folder), so what a job printed, wrote to a stripe or asked of
 * the scanner can be read back. Text is taken and handed back as Windows passes it, in code page
 * 1252 (Mono's UTF-8 turned into it and back). A stripe written is read back, a document's own
 * stripe is PR2W32_DOC_STRIPE (none when unset); MICR reads answer an E13B or CMC7
 * code line of the document; counters count the work done and reset to zero; the device ID
 * written is read back. Scans render a plain picture of the asked size (paper tint, a frame,
 * rows of text-like bars) and write it as BMP, JPEG or PDF to the names given, or hand it over in
 * memory below 2 GB (the handle is the address, so a 32-bit Integer holds it).
 * The document: PR2W32_DOC_MM="width,height,left" in mm (default 180,100,10). The device:
 * PR2W32_TYPE (default 7), PR2W32_OPTIONS (default 0xC5: magnetic, ADF, scanner, MICR), and the
 * device kinds PR2W32_PRY (default 5) and PR2W32_STRIP (default 3) that DrvOpen answers.
 * The ADF feeder holds 3 sheets at start: while the ADF is on, PrtTestDoc answers 4 (waiting in
 * the ADF) while sheets remain, and each eject takes one (feeding the next takes a second); with
 * the ADF on and no sheet left, ScanRead_Plus and ScanReadFull_Plus answer PR_NO_DOC.
 * For tests: Stub_SetFail(func, rc) makes the later calls of func return rc (0 clears, "*" is
 * every call), Stub_Reset() closes every port and restores the first state, Stub_SetADFSheets(n)
 * loads n sheets into the feeder.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <pthread.h>
#include <stdint.h>
#include <sys/mman.h>
#include "pdfjpeg.h"
#include <jpeglib.h>

/* ---- return codes (Getrc of the programs) ---- */
enum {
    PR_OK = 0, PR_NO_OPEN = 600, PR_NO_MEMORY = 603, PR_BAD_PARAMETER = 652, PR_PAPJAM = 713,
    PR_STRIPE_NODATA = 813, PR_NO_DOC = 815, PR_RXTIMEOUT = 820
};

/* ---- layouts, as the callers' marshaller lays them out (x86_64 offsets checked below) ---- */
/* usbinfo needs MarshalAs(ByValArray, SizeConst:=10) in the caller's structure to be marshalled at all. */
typedef struct { unsigned char NumUsbPorts; char usbinfo[10][6]; } t_usbportsinfo;
typedef struct { short baud; unsigned char parity, data, stop, mode; } T_open;
typedef struct { int typ, dev, optp, opts, cheq, pry, strip, align; } T_open_out;
typedef struct { unsigned char fcha, lcha; int ncha, tim; } t_esc;
typedef struct { int ll; char buf[2100]; } t_bufr;
typedef struct { unsigned char doc, cpi; short qua, lpi, line, step, mar, inp, out; } t_set;
typedef struct { unsigned char EjectType, AcquisitionType, CisFrontType, CisRearType, ResolutionType; } t_scset;
typedef struct { unsigned char EjectType, AcquisitionType, CisFrontType, CisRearType, ResolutionType, ColorOrder; } t_scset_PLUS;
typedef struct { unsigned char Version, EjectType, AcquisitionType, CisType, ResolutionType; } t_scset_PLUS_EX;
typedef struct { unsigned char ret, den; } t_vert;
typedef struct { unsigned char ty, di, du, re, eos; short wi; } t_hor;
typedef struct { short ll; } t_readm;
typedef struct { unsigned char re, fo, sd, aut; } t_setmi;
typedef struct { unsigned char ty, he, wi, ba; } t_setwr;
typedef struct { int sx, sy, ex, ey; char nameF[512], nameR[512]; } t_wiwFR;
typedef struct { int scF, luF, soF, scR, luR, soR, Mode; t_wiwFR fin; } t_rdscaFR;
typedef struct { char nameF[512], nameR[512]; } t_rdscaFR_BmpName_PLUS;
typedef struct {
    int BitsPerPixelF, LuminF, SogliaF, BitsPerPixelR, LuminR, SogliaR, ScanMode, sx, sy, ex, ey;
    int pImageF, llImageF, pImageR, llImageR, NumLinesRead, ReplyCode;
} t_rdscaFR_PLUS;
typedef struct {
    int grayscaleF, LuminF, SogliaF, grayscaleR, LuminR, SogliaR, ScanMode, Width, Height, reserved;
    int pImageF, llImageF, pImageR, llImageR;
    char BitmapNameF[512], BitmapNameR[512];
} t_rdscaFR_FULL;
typedef struct {
    int BitsPerPixelF, LuminF, SogliaF, BitsPerPixelR, LuminR, SogliaR, ScanMode, Width, Height, Reserved;
    void *pImageF;
    int llImageF;
    void *pImageR;
    int llImageR;
    char nameF[512], nameR[512];
} t_rdscaFR_FULL_PLUS;
typedef struct { int scF, luF, soF, scR, luR, soR, ScanMode, sx, sy, ex, ey, hwF, llimgF, hwR, llimgR; } t_scamemFR;
/* front, rear, IR front, IR rear, UV front, UV rear */
typedef struct {
    int ScanMode, BitsPerPixel, BrightnessFront, ThresholdFront, BrightnessRear, ThresholdRear;
    int dwStartX, dwStartY, dwEndX, dwEndY;
    char name[6][512];
    void *p[6];
    int size[6];
} t_rdscaFR_PLUS_EX;
typedef struct {
    int ScanMode, BitsPerPixel, BrightnessFront, ThresholdFront, BrightnessRear, ThresholdRear;
    int dwImageWidth, dwImageHeight;
    char name[6][512];
    void *p[6];
    int size[6];
} t_rdscaFR_FULL_PLUS_EX;

#if defined(__x86_64__)
_Static_assert(sizeof(t_bufr) == 2104 && sizeof(t_set) == 16 && sizeof(t_esc) == 12 && sizeof(t_hor) == 8, "layout");
_Static_assert(sizeof(t_rdscaFR) == 1068 && sizeof(t_rdscaFR_PLUS) == 68 && sizeof(t_rdscaFR_FULL) == 1080, "layout");
_Static_assert(sizeof(t_rdscaFR_FULL_PLUS) == 1096, "layout");
_Static_assert(sizeof(t_scamemFR) == 60 && sizeof(T_open) == 6 && sizeof(T_open_out) == 32, "layout");
_Static_assert(sizeof(t_rdscaFR_PLUS_EX) == 3184 && sizeof(t_rdscaFR_FULL_PLUS_EX) == 3176, "layout");
#endif

/* ---- device state ---- */
#define NCOUNT 32
enum { C_CHARS_FULL = 1, C_CHARS_PART, C_LINE_FEEDS, C_DOC_IN, C_COVER, C_JAMS, C_FRONT_SCANS, C_REAR_SCANS,
       C_POWER_CYCLES = 13, C_MICR_CMC7, C_MICR_E13B, C_MAGN_H, C_MAGN_V };

static struct {
    int ready;
    char open[16][128];
    int nopen;
    struct { char fn[64]; int rc; } fail[32];
    int nfail;
    int doc, adf, feed, sorter, serial;
    int eject, res, color, cis, jpegq, overscan;
    int micr_font, magn_v;
    char stripe[1024];
    int stripe_len;
    char device_id[13];
    int counter[NCOUNT];
    int esc_pending;
} S;
static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;

__attribute__((constructor)) static void state_init(void)
{
    memset(&S, 0, sizeof S);
    S.ready = 1;
    S.eject = 2, S.res = 2, S.color = 1, S.cis = 4, S.jpegq = 75, S.feed = 3;
    S.micr_font = 1;
    strcpy(S.device_id, "PR2D00000001");
    S.counter[C_POWER_CYCLES] = 1;
}

/* ---- journal ---- */
typedef struct {
    const char *fn;
    char s[8192];
    size_t n;
    int args;
} Line;

static void l_add(Line *L, const char *fmt, ...) __attribute__((format(printf, 2, 3)));
static void l_add(Line *L, const char *fmt, ...)
{
    va_list ap;
    int k;
    if (L->n >= sizeof L->s - 1)
        return;
    va_start(ap, fmt);
    k = vsnprintf(L->s + L->n, sizeof L->s - L->n, fmt, ap);
    va_end(ap);
    L->n += k > 0 ? (size_t)k : 0;
    if (L->n > sizeof L->s - 1)
        L->n = sizeof L->s - 1;
}

static void l_begin(Line *L, const char *fn)
{
    L->fn = fn;
    L->n = 0;
    L->args = 0;
    l_add(L, "%s(", fn);
}

static void l_sep(Line *L, const char *name)
{
    l_add(L, L->args++ ? ", %s=" : "%s=", name);
}

static void l_int(Line *L, const char *name, long v)
{
    l_sep(L, name);
    l_add(L, "%ld", v);
}

/* A string (len < 0: up to its NUL) in double quotes, with C escapes for what is not plain. */
static void l_str(Line *L, const char *name, const char *s, int len)
{
    int i;
    l_sep(L, name);
    if (!s) {
        l_add(L, "NULL");
        return;
    }
    if (len < 0)
        len = (int)strlen(s);
    l_add(L, "\"");
    for (i = 0; i < len && L->n < sizeof L->s - 8; i++) {
        unsigned char c = s[i];
        if (c == '"' || c == '\\')
            l_add(L, "\\%c", c);
        else if (c == '\r')
            l_add(L, "\\r");
        else if (c == '\n')
            l_add(L, "\\n");
        else if (c < 32 || c >= 127)
            l_add(L, "\\x%02X", c);
        else
            l_add(L, "%c", c);
    }
    l_add(L, "\"");
}

/* A fixed-size name field: up to its first NUL, trailing blanks left out. */
static void l_name(Line *L, const char *name, const char *s, int size)
{
    int n = 0;
    while (n < size && s[n])
        n++;
    while (n > 0 && s[n - 1] == ' ')
        n--;
    l_str(L, name, s, n);
}

static short l_end(Line *L, short rc)
{
    const char *log = getenv("PR2W32_LOG");
    FILE *f;
    l_add(L, ") = %d\n", rc);
    pthread_mutex_lock(&lock);
    if ((f = fopen(log && *log ? log : "pr2w32.log", "a"))) {
        fwrite(L->s, 1, L->n, f);
        fclose(f);
    }
    pthread_mutex_unlock(&lock);
    return rc;
}

/* ---- ports ---- */
static int all_digits(const char *s)
{
    if (!*s)
        return 0;
    for (; *s; s++)
        if (!isdigit((unsigned char)*s))
            return 0;
    return 1;
}

static int port_valid(const char *p)
{
    const char *c;
    if (!p)
        return 0;
    if (!strncasecmp(p, "COM", 3) || !strncasecmp(p, "LPT", 3) || !strncasecmp(p, "USB", 3))
        return all_digits(p + 3);
    if (!strncmp(p, "IP_", 3) && (c = strchr(p, ',')) && c > p + 3)
        return all_digits(c + 1);
    return 0;
}

static int port_find(const char *p)
{
    int i;
    for (i = 0; p && i < S.nopen; i++)
        if (!strcasecmp(S.open[i], p))
            return i;
    return -1;
}

static short fail_rc(const char *fn)
{
    int i;
    if (!S.ready)
        state_init();
    for (i = 0; i < S.nfail; i++)
        if (!strcmp(S.fail[i].fn, fn) || !strcmp(S.fail[i].fn, "*")) {
            if (S.fail[i].rc == PR_PAPJAM)
                S.counter[C_JAMS]++;
            return (short)S.fail[i].rc;
        }
    return 0;
}

/* The checks every device call makes: a failure asked for by a test, then an open port. */
static short pre(Line *L, const char *cha)
{
    short f = fail_rc(L->fn);
    if (f)
        return f;
    return port_find(cha) < 0 ? PR_NO_OPEN : 0;
}
#define CHECK(cha)                         \
    do {                                   \
        short r_ = pre(&L, cha);           \
        if (r_)                            \
            return l_end(&L, r_);          \
    } while (0)

/* ---- the document ---- */
static void doc_mm(double *w, double *h, double *left)
{
    const char *e = getenv("PR2W32_DOC_MM");
    *w = 180, *h = 100, *left = 10;
    if (e)
        sscanf(e, "%lf,%lf,%lf", w, h, left);
}

static int steps(double mm) { return (int)(mm * 240 / 25.4 + 0.5); }

static int dpi_of(int res) { return res == 1 ? 203 : res == 3 ? 300 : res == 4 ? 600 : 200; }

/* ---- pictures ---- */
enum { K_PLAIN, K_IR, K_UV };
typedef struct {
    int w, h, bpp, thr, side, kind;
} Shot;

static void paint(const Shot *s, int x, int y, unsigned char *rgb)
{
    int w = s->w, h = s->h, bw = w / 150 + 2, lh = h / 9 > 14 ? h / 9 : 14, seg = w / 36 > 8 ? w / 36 : 8;
    int line = y / lh, ly = y % lh, text = 0, frame = x < bw || y < bw || x >= w - bw || y >= h - bw;
    if (!frame && line >= 1 && line <= (s->side ? 3 : 7) && ly > lh * 3 / 10 && ly < lh * 6 / 10 && x > w / 16 && x < w - w / 16) {
        unsigned k = (unsigned)(x / seg) * 2654435761u ^ (unsigned)line * 40503u ^ (unsigned)s->side * 977u;
        text = (k >> 13) % 6 != 0 && x % seg < seg - seg / 4;
    }
    if (s->kind == K_UV) {
        rgb[0] = frame || text ? 200 : 40, rgb[1] = frame || text ? 200 : 30, rgb[2] = frame || text ? 255 : 90;
    } else if (frame || text) {
        rgb[0] = text ? 30 : 20, rgb[1] = text ? 30 : 30, rgb[2] = text ? 30 : (s->kind == K_IR ? 20 : 110);
    } else if (s->kind == K_IR || s->side) {
        rgb[0] = rgb[1] = rgb[2] = (unsigned char)(235 - 25 * y / h);
    } else {
        rgb[0] = (unsigned char)(250 - 30 * y / h), rgb[1] = (unsigned char)(244 - 30 * x / w), rgb[2] = (unsigned char)(225 - 40 * (x + y) / (w + h));
    }
}

/* Pixels top-down, 3 bytes (RGB) when colour, else 1 (grey). */
static unsigned char *pixels(const Shot *s, int comps)
{
    unsigned char *px = malloc((size_t)s->w * s->h * comps), rgb[3];
    int x, y;
    if (!px)
        return NULL;
    for (y = 0; y < s->h; y++)
        for (x = 0; x < s->w; x++) {
            unsigned char *o = px + ((size_t)y * s->w + x) * comps;
            paint(s, x, y, rgb);
            if (comps == 3)
                memcpy(o, rgb, 3);
            else
                *o = (unsigned char)((rgb[0] * 30 + rgb[1] * 59 + rgb[2] * 11) / 100);
        }
    return px;
}

static void put16(unsigned char *p, unsigned v) { p[0] = v, p[1] = v >> 8; }
static void put32(unsigned char *p, unsigned v) { p[0] = v, p[1] = v >> 8, p[2] = v >> 16, p[3] = v >> 24; }

/* A whole BMP file: 1, 4 or 8 bit grey (palette) or 24 bit colour, rows bottom-up. */
static unsigned char *make_bmp(const Shot *s, int dpi, size_t *len)
{
    int bpp = s->bpp == 1 || s->bpp == 4 || s->bpp == 24 ? s->bpp : 8, comps = bpp == 24 ? 3 : 1;
    int ncol = bpp == 24 ? 0 : 1 << bpp, x, y, thr = s->thr > 0 && s->thr < 256 ? s->thr : 128;
    size_t stride = ((size_t)s->w * bpp + 31) / 32 * 4, hdr = 54 + 4 * (size_t)ncol, size = hdr + stride * s->h;
    unsigned char *px = pixels(s, comps), *f = calloc(1, size);
    if (!px || !f) {
        free(px), free(f);
        return NULL;
    }
    f[0] = 'B', f[1] = 'M';
    put32(f + 2, size), put32(f + 10, hdr), put32(f + 14, 40), put32(f + 18, s->w), put32(f + 22, s->h);
    put16(f + 26, 1), put16(f + 28, bpp), put32(f + 34, stride * s->h);
    put32(f + 38, (unsigned)(dpi * 39.3701 + 0.5)), put32(f + 42, (unsigned)(dpi * 39.3701 + 0.5)), put32(f + 46, ncol);
    for (x = 0; x < ncol; x++) {
        unsigned char g = (unsigned char)(x * 255 / (ncol - 1));
        f[54 + 4 * x] = f[55 + 4 * x] = f[56 + 4 * x] = g;
    }
    for (y = 0; y < s->h; y++) {
        unsigned char *row = f + hdr + stride * (s->h - 1 - y), *src = px + (size_t)y * s->w * comps;
        for (x = 0; x < s->w; x++) {
            if (bpp == 24)
                row[3 * x] = src[3 * x + 2], row[3 * x + 1] = src[3 * x + 1], row[3 * x + 2] = src[3 * x];
            else if (bpp == 8)
                row[x] = src[x];
            else if (bpp == 4)
                row[x / 2] |= (src[x] >> 4) << (x % 2 ? 0 : 4);
            else if (src[x] >= thr)
                row[x / 8] |= 0x80 >> (x % 8);
        }
    }
    free(px);
    *len = size;
    return f;
}

static unsigned char *make_jpeg(const Shot *s, int dpi, int quality, size_t *len)
{
    struct jpeg_compress_struct c;
    struct jpeg_error_mgr e;
    unsigned char *out = NULL, *px;
    unsigned long outlen = 0;
    int comps = s->bpp == 24 ? 3 : 1;
    if (!(px = pixels(s, comps)))
        return NULL;
    c.err = jpeg_std_error(&e);
    jpeg_create_compress(&c);
    jpeg_mem_dest(&c, &out, &outlen);
    c.image_width = s->w, c.image_height = s->h, c.input_components = comps;
    c.in_color_space = comps == 3 ? JCS_RGB : JCS_GRAYSCALE;
    jpeg_set_defaults(&c);
    jpeg_set_quality(&c, quality > 0 && quality <= 100 ? quality : 75, TRUE);
    c.density_unit = 1, c.X_density = c.Y_density = (UINT16)dpi;
    jpeg_start_compress(&c, TRUE);
    while (c.next_scanline < c.image_height) {
        JSAMPROW r = px + (size_t)c.next_scanline * s->w * comps;
        jpeg_write_scanlines(&c, &r, 1);
    }
    jpeg_finish_compress(&c);
    jpeg_destroy_compress(&c);
    free(px);
    *len = outlen;
    return out;
}

/* The picture as a file image: format 0 BMP, 1 JPEG, 2 PDF (one page, the JPEG inside). */
static unsigned char *render(const Shot *s, int format, int dpi, size_t *len)
{
    unsigned char *j;
    size_t jl;
    PdfImage im;
    Buf b = {0};
    if (format == 0)
        return make_bmp(s, dpi, len);
    j = make_jpeg(s, dpi, S.jpegq, &jl);
    if (format == 1 || !j)
        return *len = jl, j;
    im.data = j, im.len = jl, im.w = s->w, im.h = s->h, im.comps = s->bpp == 24 ? 3 : 1;
    pdf_build(&b, &im, 1, 0, 0, dpi);
    free(j);
    *len = b.n;
    return b.p;
}

/* Memory for an image, below 2 GB; the address is the handle. */
static void *mem32(const void *data, size_t len)
{
    static void *(*galloc)(int, int), *(*glock)(void *);
    static int looked;
    Dl_info info;
    char *p;
    /* Where the kernel32 stand-in lies beside this library, its GlobalAlloc gives the memory,
       so that the GlobalLock/GlobalFree of the programs know the handle. */
    if (!looked && dladdr((void *)mem32, &info) && info.dli_fname) {
        char path[PATH_MAX], *sl;
        void *k;
        looked = 1;
        snprintf(path, sizeof path, "%s", info.dli_fname);
        if ((sl = strrchr(path, '/'))) {
            snprintf(sl + 1, sizeof path - (sl + 1 - path), "libkernel32.so");
            if ((k = dlopen(path, RTLD_NOW))) {
                galloc = (void *(*)(int, int))dlsym(k, "GlobalAlloc");
                glock = (void *(*)(void *))dlsym(k, "GlobalLock");
            }
        }
    }
    /* GMEM_MOVEABLE, locked once to fill it and handed over still locked, as the driver does:
       the caller's own GlobalLock/GlobalUnlock pair then leaves it locked (GlobalUnlock != 0). */
    if (galloc) {
        char *g = galloc(2, (int)len);
        if (g && glock)
            glock(g);
        if (g)
            memcpy(g, data, len);
        return g;
    }
    p = mmap(NULL, len, PROT_READ | PROT_WRITE, MAP_PRIVATE | MAP_ANONYMOUS | MAP_32BIT, -1, 0);
    if (p == MAP_FAILED)
        return NULL;
    memcpy(p, data, len);
    return p;
}

/* Format by output code: 0/1 BMP, 2/3 JPEG, 4/5 PDF; odd codes are files. */
static int fmt_kind(int out) { return out == 2 || out == 3 ? 1 : out == 4 || out == 5 ? 2 : 0; }

static int fmt_by_name(const char *name)
{
    const char *dot = strrchr(name, '.');
    if (dot && (!strcasecmp(dot, ".jpg") || !strcasecmp(dot, ".jpeg")))
        return 1;
    return dot && !strcasecmp(dot, ".pdf") ? 2 : 0;
}

/*
 * Renders one side and hands it over: to the file `name` (format `kind`) when tofile, else to
 * memory (*mem, *memlen). An empty name writes nothing.
 */
static short deliver(const Shot *s, int kind, int dpi, int tofile, const char *name, int namesize, void **mem, int *memlen)
{
    char nm[600], path[PATH_MAX];
    unsigned char *d;
    size_t len = 0, n = 0;
    FILE *f;
    if (s->w <= 0 || s->h <= 0 || s->w > 12000 || s->h > 16000)
        return PR_BAD_PARAMETER;
    S.counter[s->side ? C_REAR_SCANS : C_FRONT_SCANS]++;
    if (tofile) {
        while (name && n < (size_t)namesize && n < sizeof nm - 1 && name[n])
            n++;
        while (n > 0 && name[n - 1] == ' ')
            n--;
        if (!n)
            return PR_OK;
        memcpy(nm, name, n);
        nm[n] = 0;
        win_path(nm, path);
        if (!(d = render(s, kind, dpi, &len)))
            return PR_NO_MEMORY;
        f = fopen(path, "wb");
        n = f ? fwrite(d, 1, len, f) : 0;
        if (f && fclose(f) != 0)
            n = 0;
        free(d);
        return n == len ? PR_OK : PR_BAD_PARAMETER;
    }
    if (!(d = render(s, kind, dpi, &len)))
        return PR_NO_MEMORY;
    *mem = mem32(d, len);
    *memlen = *mem ? (int)len : 0;
    free(d);
    return *mem ? PR_OK : PR_NO_MEMORY;
}

static int bpp_of_sc(int sc) { return sc == 0 ? 1 : sc == 1 ? 4 : sc == 24 ? 24 : 8; }

/* After the last read of a document (fl 0) it leaves when the eject is automatic or the ADF runs;
 * with the ADF on, that sheet was the feeder's, and the next one comes in (about a second). */
static void scan_end(int fl)
{
    S.serial++;
    if (fl == 0 && (S.eject == 2 || S.adf)) {
        S.doc = 0;
        if (S.adf && S.feed > 0 && --S.feed > 0)
            sleep(1);
    } else
        S.doc = 2;
}

static void full_size(int *w, int *h)
{
    double dw, dh, dl;
    int dpi = dpi_of(S.res);
    doc_mm(&dw, &dh, &dl);
    *w = (int)(dw / 25.4 * dpi + 0.5), *h = (int)(dh / 25.4 * dpi + 0.5);
}

static void l_win(Line *L, int sx, int sy, int ex, int ey)
{
    l_sep(L, "win");
    l_add(L, "%d,%d-%d,%d", sx, sy, ex, ey);
}

/* ================= driver entry points ================= */

static short open_port(Line *L, const char *cha, T_open *ope, T_open_out *out)
{
    const char *t = getenv("PR2W32_TYPE"), *o = getenv("PR2W32_OPTIONS"), *pry = getenv("PR2W32_PRY"), *st = getenv("PR2W32_STRIP");
    short f;
    l_str(L, "cha", cha, -1);
    if (ope) {
        l_int(L, "baud", ope->baud), l_int(L, "parity", ope->parity), l_int(L, "data", ope->data);
        l_int(L, "stop", ope->stop), l_int(L, "mode", ope->mode);
    }
    if ((f = fail_rc(L->fn)))
        return l_end(L, f);
    if (!port_valid(cha))
        return l_end(L, PR_BAD_PARAMETER);
    if (out) {
        out->typ = t ? atoi(t) : 7, out->dev = 1, out->optp = o ? (int)strtol(o, NULL, 0) : 0xC5;
        out->opts = 0, out->cheq = 0, out->pry = pry ? atoi(pry) : 5, out->strip = st ? atoi(st) : 3, out->align = 2;
    }
    if (port_find(cha) < 0 && S.nopen < 16)
        snprintf(S.open[S.nopen++], sizeof S.open[0], "%s", cha);
    return l_end(L, PR_OK);
}

short DrvOpen(const char *cha, T_open *ope, T_open_out *out)
{
    Line L;
    l_begin(&L, "DrvOpen");
    S.doc = 0;
    return open_port(&L, cha, ope, out);
}

short DrvOpenSilent(const char *cha, T_open *ope, T_open_out *out)
{
    Line L;
    l_begin(&L, "DrvOpenSilent");
    return open_port(&L, cha, ope, out);
}

short DrvOpenUSB(const char *cha)
{
    Line L;
    l_begin(&L, "DrvOpenUSB");
    return open_port(&L, cha, NULL, NULL);
}

static short close_port(const char *fn, const char *cha)
{
    Line L;
    int i;
    l_begin(&L, fn);
    l_str(&L, "cha", cha, -1);
    CHECK(cha);
    i = port_find(cha);
    memmove(S.open[i], S.open[i + 1], (S.nopen - i - 1) * sizeof S.open[0]);
    S.nopen--;
    return l_end(&L, PR_OK);
}

short DrvClose(const char *cha) { return close_port("DrvClose", cha); }
short DrvCloseAndRestoreMode(const char *cha) { return close_port("DrvCloseAndRestoreMode", cha); }

short DrvReset(const char *cha)
{
    Line L;
    l_begin(&L, "DrvReset");
    l_str(&L, "cha", cha, -1);
    CHECK(cha);
    S.doc = 0, S.esc_pending = 0;
    return l_end(&L, PR_OK);
}

short DrvGetUSBPortsList(t_usbportsinfo *ui)
{
    Line L;
    short f;
    l_begin(&L, "DrvGetUSBPortsList");
    if ((f = fail_rc(L.fn)))
        return l_end(&L, f);
    /* One printer, on USB01. */
    if (ui) {
        memset(ui, 0, sizeof *ui);
        ui->NumUsbPorts = 1;
        memcpy(ui->usbinfo[0], "USB01", 5);
    }
    l_int(&L, "NumUsbPorts", 1), l_str(&L, "port", "USB01", -1);
    return l_end(&L, PR_OK);
}

short DrvProgressBar(const char *cha, int hWnd, int x, int y, int w, int h, int bru)
{
    Line L;
    l_begin(&L, "DrvProgressBar");
    l_str(&L, "cha", cha, -1), l_int(&L, "hWnd", hWnd), l_int(&L, "x", x), l_int(&L, "y", y);
    l_int(&L, "w", w), l_int(&L, "h", h), l_int(&L, "bru", bru);
    CHECK(cha);
    return l_end(&L, PR_OK);
}

/* The replies of the escape sequences the programs send (ESC } -, +, s, t, w) and a plain one. */
static short escape(Line *L, const char *cmd, int len, t_bufr *buf, t_esc *esc)
{
    char rep[2100];
    int n = 0, want = esc && esc->ncha > 0 ? esc->ncha : 0, i;
    const char *p = len > 0 ? memchr(cmd, '}', len) : NULL;
    double dw, dh, dl;
    if ((uintptr_t)buf < 65536 || (uintptr_t)buf > UINTPTR_MAX - 65536)
        buf = NULL;
    doc_mm(&dw, &dh, &dl);
    if (p && p > cmd && p[-1] == 27 && p + 1 < cmd + len) {
        char c = p[1];
        if (c == '-' || c == '+')
            n = snprintf(rep, sizeof rep, "S0%04d", steps(c == '-' ? dw : dl));
        else if (c == 's' || c == 't')
            n = snprintf(rep, sizeof rep, "%c0T%09dT %010dU\r", esc && esc->fcha ? esc->fcha : 's', 21000089, 1000 + S.serial);
        else if (c == 'w')
            S.esc_pending = 6800;
    }
    if (n == 0 && S.esc_pending == 0 && len > 0 && want > 0) {
        rep[n++] = esc->fcha ? (char)esc->fcha : '0';
        while (n < want && n < (int)sizeof rep)
            rep[n++] = '0';
    }
    if (S.esc_pending > 0 && n == 0) {
        n = want > 0 ? want : 80;
        if (n > S.esc_pending)
            n = S.esc_pending;
        for (i = 0; i < n; i++)
            rep[i] = (char)(128 + ((6800 - S.esc_pending + i) * 7 % 120) - 60);
        S.esc_pending -= n;
    } else if (len <= 0 && n == 0)
        return PR_RXTIMEOUT;
    if (want > 0 && n > want)
        n = want;
    if (buf)
        buf->ll = n = utf8(rep, n, buf->buf, sizeof buf->buf);
    l_str(L, "reply", rep, n);
    return PR_OK;
}

/* The command goes to the device in code page 1252. */
short DrvEscape(const char *cha, const char *text, int tim, t_bufr *buf, t_esc *esc)
{
    Line L;
    int len;
    char *chars = ansi(text, -1, &len);
    short rc;
    l_begin(&L, "DrvEscape");
    l_str(&L, "cha", cha, -1), l_str(&L, "chars", chars, len);
    l_int(&L, "tim", tim);
    if (esc)
        l_int(&L, "fcha", esc->fcha), l_int(&L, "lcha", esc->lcha), l_int(&L, "ncha", esc->ncha), l_int(&L, "esctim", esc->tim);
    rc = pre(&L, cha);
    rc = l_end(&L, rc ? rc : escape(&L, chars, len, buf, esc));
    free(chars);
    return rc;
}

/* ---- printer ---- */

short PrtSet(const char *cha, t_set *se)
{
    Line L;
    l_begin(&L, "PrtSet");
    l_str(&L, "cha", cha, -1);
    if (se) {
        l_int(&L, "doc", se->doc), l_int(&L, "cpi", se->cpi), l_int(&L, "qua", se->qua), l_int(&L, "lpi", se->lpi);
        l_int(&L, "line", se->line), l_int(&L, "step", se->step), l_int(&L, "mar", se->mar);
        l_int(&L, "inp", se->inp), l_int(&L, "out", se->out);
    }
    CHECK(cha);
    return l_end(&L, se ? PR_OK : PR_BAD_PARAMETER);
}

/* The calls that only set a value of the printer: journaled, checked for an open port.
   Where one caller passes Int16 and another Integer, the parameter is read as short. */
#define SETTER1(fn, T1, a1)                      \
    short fn(const char *cha, T1 a1)             \
    {                                            \
        Line L;                                  \
        l_begin(&L, #fn);                        \
        l_str(&L, "cha", cha, -1);               \
        l_int(&L, #a1, (long)a1);                \
        CHECK(cha);                              \
        return l_end(&L, PR_OK);                 \
    }
#define SETTER2(fn, T1, a1, T2, a2)              \
    short fn(const char *cha, T1 a1, T2 a2)      \
    {                                            \
        Line L;                                  \
        l_begin(&L, #fn);                        \
        l_str(&L, "cha", cha, -1);               \
        l_int(&L, #a1, (long)a1);                \
        l_int(&L, #a2, (long)a2);                \
        CHECK(cha);                              \
        return l_end(&L, PR_OK);                 \
    }
SETTER1(PrtSetChar, short, charset)
SETTER1(PrtSetPins, int, pins)
SETTER1(PrtMode, int, mode)
SETTER1(PrtCPI, unsigned char, cpi)
SETTER1(PrtQuality, short, quality)
SETTER1(PrtLPI, short, lpi)
SETTER1(PrtPrintMacro, short, macro_id)
SETTER2(PrtSetAttrib, int, att, int, set)
SETTER2(PrtPosMetricV, unsigned char, ty, short, num)
SETTER2(PrtPosMetricH, unsigned char, ty, short, num)
SETTER2(PrtPositionH, unsigned char, ty, short, num)
SETTER2(ScanSetOverscan_Plus, int, reserved, int, overscan)

short PrtPositionV(const char *cha, unsigned char ty, short num)
{
    Line L;
    l_begin(&L, "PrtPositionV");
    l_str(&L, "cha", cha, -1), l_int(&L, "ty", ty), l_int(&L, "num", num);
    CHECK(cha);
    S.counter[C_LINE_FEEDS] += num > 0 ? num : 0;
    return l_end(&L, PR_OK);
}

short PrtSetSpecialDoc(const char *cha, int att, int reserved, int set)
{
    Line L;
    l_begin(&L, "PrtSetSpecialDoc");
    l_str(&L, "cha", cha, -1), l_int(&L, "att", att), l_int(&L, "reserved", reserved), l_int(&L, "set", set);
    CHECK(cha);
    return l_end(&L, PR_OK);
}

short PrtSetupDoubleFeed(const char *cha, unsigned char enable, unsigned char mode, unsigned char threshold, unsigned char thickness)
{
    Line L;
    l_begin(&L, "PrtSetupDoubleFeed");
    l_str(&L, "cha", cha, -1), l_int(&L, "enable", enable), l_int(&L, "mode", mode);
    l_int(&L, "threshold", threshold), l_int(&L, "thickness", thickness);
    CHECK(cha);
    return l_end(&L, PR_OK);
}

/* Printing, stripe and MICR work on a document: the printer takes one in when none is there. */
static void take_doc(void)
{
    if (S.doc == 0)
        S.counter[C_DOC_IN]++;
    S.doc = 2;
}

short PrtInput(const char *cha, int inp)
{
    Line L;
    l_begin(&L, "PrtInput");
    l_str(&L, "cha", cha, -1), l_int(&L, "inp", inp);
    CHECK(cha);
    take_doc();
    return l_end(&L, PR_OK);
}

/* With the ADF on, the sheet leaves and the feeder brings in its next one (about a second). */
short PrtOutput(const char *cha, int out)
{
    Line L;
    l_begin(&L, "PrtOutput");
    l_str(&L, "cha", cha, -1), l_int(&L, "out", out);
    CHECK(cha);
    if (S.adf && S.doc && S.feed > 0 && --S.feed > 0)
        sleep(1);
    S.doc = 0;
    return l_end(&L, PR_OK);
}

short PrtWrite(const char *cha, const char *text, int ll)
{
    Line L;
    int n, i;
    char *str = ansi(text, ll, &n);
    short rc;
    l_begin(&L, "PrtWrite");
    l_str(&L, "cha", cha, -1), l_str(&L, "str", str, n), l_int(&L, "ll", ll);
    if (!(rc = pre(&L, cha))) {
        take_doc();
        for (i = 0; i < n; i++) {
            if (str[i] == '\n')
                S.counter[C_LINE_FEEDS]++;
            else if ((unsigned char)str[i] >= 32)
                S.counter[C_CHARS_FULL]++, S.counter[C_CHARS_PART]++;
        }
    }
    free(str);
    return l_end(&L, rc);
}

/* The status: document, ADF and sorter as the device holds them. */
short PrtGetstatus(const char *cha, t_bufr *buf)
{
    Line L;
    char s[80];
    int n;
    l_begin(&L, "PrtGetstatus");
    l_str(&L, "cha", cha, -1);
    CHECK(cha);
    n = snprintf(s, sizeof s, "S%d%d%d ONLINE", S.doc, S.adf, S.sorter);
    if (buf) {
        memset(buf->buf, 0, sizeof buf->buf);
        memcpy(buf->buf, s, n);
        buf->ll = n;
    }
    l_str(&L, "status", s, n);
    return l_end(&L, PR_OK);
}

/* Document present: 0 absent, 2 ready in the printer, 4 waiting in the ADF. */
short PrtTestDoc(const char *cha, short *st)
{
    Line L;
    int doc;
    l_begin(&L, "PrtTestDoc");
    l_str(&L, "cha", cha, -1);
    CHECK(cha);
    doc = S.doc ? S.doc : S.adf && S.feed > 0 ? 4 : 0;
    if (st)
        *st = (short)doc;
    l_int(&L, "st", doc);
    return l_end(&L, PR_OK);
}

short PrtReadWidth(const char *cha, int *width)
{
    Line L;
    double w, h, left;
    l_begin(&L, "PrtReadWidth");
    l_str(&L, "cha", cha, -1);
    CHECK(cha);
    doc_mm(&w, &h, &left);
    if (width)
        *width = steps(w);
    l_int(&L, "width", steps(w));
    return l_end(&L, PR_OK);
}

short PrtReadLeftDistance(const char *cha, int *dist)
{
    Line L;
    double w, h, left;
    l_begin(&L, "PrtReadLeftDistance");
    l_str(&L, "cha", cha, -1);
    CHECK(cha);
    doc_mm(&w, &h, &left);
    if (dist)
        *dist = steps(left);
    l_int(&L, "dist", steps(left));
    return l_end(&L, PR_OK);
}

/* ---- ADF and sorter ---- */

short PrtADF(const char *cha, int mode)
{
    Line L;
    l_begin(&L, "PrtADF");
    l_str(&L, "cha", cha, -1), l_int(&L, "mode", mode);
    CHECK(cha);
    S.adf = mode != 0;
    return l_end(&L, PR_OK);
}

short PrtGetADFStatus(const char *cha, int *status)
{
    Line L;
    l_begin(&L, "PrtGetADFStatus");
    l_str(&L, "cha", cha, -1);
    CHECK(cha);
    if (status)
        *status = S.adf;
    l_int(&L, "status", S.adf);
    return l_end(&L, PR_OK);
}

short PrtSetSorter(const char *cha, int pos)
{
    Line L;
    l_begin(&L, "PrtSetSorter");
    l_str(&L, "cha", cha, -1), l_int(&L, "pos", pos);
    CHECK(cha);
    S.sorter = pos;
    return l_end(&L, PR_OK);
}

/* ---- magnetic stripe ---- */

short MagnSetV(const char *cha, t_vert *mv)
{
    Line L;
    l_begin(&L, "MagnSetV");
    l_str(&L, "cha", cha, -1);
    if (mv)
        l_int(&L, "ret", mv->ret), l_int(&L, "den", mv->den);
    CHECK(cha);
    S.magn_v = 1;
    return l_end(&L, PR_OK);
}

short MagnSetH(const char *cha, t_hor *mh)
{
    Line L;
    l_begin(&L, "MagnSetH");
    l_str(&L, "cha", cha, -1);
    if (mh) {
        l_int(&L, "ty", mh->ty), l_int(&L, "di", mh->di), l_int(&L, "du", mh->du), l_int(&L, "re", mh->re);
        l_int(&L, "eos", mh->eos), l_int(&L, "wi", mh->wi);
    }
    CHECK(cha);
    S.magn_v = 0;
    return l_end(&L, PR_OK);
}

short MagnWrite(const char *cha, const char *text, short ll)
{
    Line L;
    int n;
    char *str = ansi(text, ll, &n);
    short rc;
    if (n > (int)sizeof S.stripe)
        n = sizeof S.stripe;
    l_begin(&L, "MagnWrite");
    l_str(&L, "cha", cha, -1), l_str(&L, "str", str, n), l_int(&L, "ll", ll);
    if (!(rc = pre(&L, cha)) && !(rc = n == 0 ? PR_BAD_PARAMETER : 0)) {
        take_doc();
        memcpy(S.stripe, str, n);
        S.stripe_len = n;
        S.counter[S.magn_v ? C_MAGN_V : C_MAGN_H]++;
    }
    free(str);
    return l_end(&L, rc);
}

/* Copies what was read (code page 1252) as UTF-8 into the caller's buffer of ll->ll bytes;
   ll->ll becomes the count of characters. */
static short give_text(Line *L, const char *text, int n, char *str, t_readm *ll)
{
    int room = ll && ll->ll > 0 ? ll->ll : 0;
    if (n > room)
        n = room;
    if (str)
        n = utf8(text, n, str, room);
    if (ll)
        ll->ll = (short)n;
    l_str(L, "read", text, n);
    return PR_OK;
}

/* A stripe not written here is the document's own: PR2W32_DOC_STRIPE, when set. */
short MagnRead(const char *cha, char *str, t_readm *ll)
{
    Line L;
    const char *doc = getenv("PR2W32_DOC_STRIPE");
    l_begin(&L, "MagnRead");
    l_str(&L, "cha", cha, -1), l_int(&L, "ll", ll ? ll->ll : 0);
    CHECK(cha);
    if (S.stripe_len == 0 && doc) {
        char *t = ansi(doc, sizeof S.stripe, &S.stripe_len);
        memcpy(S.stripe, t, S.stripe_len);
        free(t);
    }
    if (S.stripe_len == 0) {
        if (ll)
            ll->ll = 0;
        return l_end(&L, PR_STRIPE_NODATA);
    }
    take_doc();
    S.counter[S.magn_v ? C_MAGN_V : C_MAGN_H]++;
    return l_end(&L, give_text(&L, S.stripe, S.stripe_len, str, ll));
}

/* ---- MICR ---- */

short MicrSet(const char *cha, t_setmi *m)
{
    Line L;
    l_begin(&L, "MicrSet");
    l_str(&L, "cha", cha, -1);
    if (m)
        l_int(&L, "re", m->re), l_int(&L, "fo", m->fo), l_int(&L, "sd", m->sd), l_int(&L, "aut", m->aut);
    CHECK(cha);
    if (m)
        S.micr_font = m->fo;
    return l_end(&L, PR_OK);
}

/* The code line of the document in the printer, in the font set: 1 E13B, 0/2 CMC7. */
short MicrRead(const char *cha, char *str, t_readm *ll)
{
    Line L;
    char code[80];
    int n, doc = 1000 + S.serial;
    l_begin(&L, "MicrRead");
    l_str(&L, "cha", cha, -1), l_int(&L, "ll", ll ? ll->ll : 0);
    CHECK(cha);
    take_doc();
    if (S.micr_font == 1) {
        n = snprintf(code, sizeof code, "T%09dT %010dU %04d", 21000089, 1234500000 + doc, doc % 10000);
        S.counter[C_MICR_E13B]++;
    } else {
        n = snprintf(code, sizeof code, "<%07d<%012d>%012d:", 1400000 + doc % 100000, 100000000 + doc, 900000 + doc);
        S.counter[C_MICR_CMC7]++;
    }
    S.serial++;
    return l_end(&L, give_text(&L, code, n, str, ll));
}

/* ---- barcode ---- */

short BarSetWr(const char *cha, t_setwr *b)
{
    Line L;
    l_begin(&L, "BarSetWr");
    l_str(&L, "cha", cha, -1);
    if (b)
        l_int(&L, "ty", b->ty), l_int(&L, "he", b->he), l_int(&L, "wi", b->wi), l_int(&L, "ba", b->ba);
    CHECK(cha);
    return l_end(&L, PR_OK);
}

short BarWrite(const char *cha, const char *text)
{
    Line L;
    int n;
    char *dat = ansi(text, -1, &n);
    short rc;
    l_begin(&L, "BarWrite");
    l_str(&L, "cha", cha, -1), l_str(&L, "dat", text ? dat : NULL, n);
    if (!(rc = pre(&L, cha)) && !(rc = n == 0 ? PR_BAD_PARAMETER : 0))
        take_doc();
    free(dat);
    return l_end(&L, rc);
}

/* ---- maintenance ---- */

short MntReadID(const char *cha, char *factoryId, char *deviceId)
{
    Line L;
    l_begin(&L, "MntReadID");
    l_str(&L, "cha", cha, -1);
    CHECK(cha);
    if (factoryId)
        snprintf(factoryId, 13, "%s", "PR2F00000001");
    if (deviceId)
        utf8(S.device_id, (int)strlen(S.device_id), deviceId, 13);
    l_str(&L, "factory", "PR2F00000001", -1), l_str(&L, "device", S.device_id, -1);
    return l_end(&L, PR_OK);
}

short MntWriteID(const char *cha, const char *text)
{
    Line L;
    int n;
    char *deviceId = ansi(text, -1, &n);
    short rc;
    l_begin(&L, "MntWriteID");
    l_str(&L, "cha", cha, -1), l_str(&L, "device", text ? deviceId : NULL, n);
    if (!(rc = pre(&L, cha)) && !(rc = n == 0 || n > 12 ? PR_BAD_PARAMETER : 0))
        snprintf(S.device_id, sizeof S.device_id, "%s", deviceId);
    free(deviceId);
    return l_end(&L, rc);
}

short MntReadCounter(const char *cha, short index, int *value, short reserved)
{
    Line L;
    l_begin(&L, "MntReadCounter");
    l_str(&L, "cha", cha, -1), l_int(&L, "index", index), l_int(&L, "reserved", reserved);
    CHECK(cha);
    if (index < 0 || index >= NCOUNT)
        return l_end(&L, PR_BAD_PARAMETER);
    if (value)
        *value = S.counter[index];
    l_int(&L, "value", S.counter[index]);
    return l_end(&L, PR_OK);
}

short MntResetCounter(const char *cha, short index, short reserved)
{
    Line L;
    l_begin(&L, "MntResetCounter");
    l_str(&L, "cha", cha, -1), l_int(&L, "index", index), l_int(&L, "reserved", reserved);
    CHECK(cha);
    if (index < 0 || index >= NCOUNT)
        return l_end(&L, PR_BAD_PARAMETER);
    S.counter[index] = 0;
    return l_end(&L, PR_OK);
}

/* ---- scanner settings ---- */

short ScanSet(const char *cha, t_scset *s)
{
    Line L;
    l_begin(&L, "ScanSet");
    l_str(&L, "cha", cha, -1);
    if (s) {
        l_int(&L, "EjectType", s->EjectType), l_int(&L, "AcquisitionType", s->AcquisitionType);
        l_int(&L, "CisFrontType", s->CisFrontType), l_int(&L, "CisRearType", s->CisRearType);
        l_int(&L, "ResolutionType", s->ResolutionType);
    }
    CHECK(cha);
    if (s)
        S.eject = s->EjectType, S.res = s->ResolutionType;
    return l_end(&L, PR_OK);
}

short ScanSet_Plus(const char *cha, t_scset_PLUS *s)
{
    Line L;
    l_begin(&L, "ScanSet_Plus");
    l_str(&L, "cha", cha, -1);
    if (s) {
        l_int(&L, "EjectType", s->EjectType), l_int(&L, "AcquisitionType", s->AcquisitionType);
        l_int(&L, "CisFrontType", s->CisFrontType), l_int(&L, "CisRearType", s->CisRearType);
        l_int(&L, "ResolutionType", s->ResolutionType), l_int(&L, "ColorOrder", s->ColorOrder);
    }
    CHECK(cha);
    if (s)
        S.eject = s->EjectType, S.res = s->ResolutionType, S.color = s->ColorOrder;
    return l_end(&L, PR_OK);
}

short ScanSet_PlusEx(const char *cha, t_scset_PLUS_EX *s)
{
    Line L;
    l_begin(&L, "ScanSet_PlusEx");
    l_str(&L, "cha", cha, -1);
    if (s) {
        l_int(&L, "Version", s->Version), l_int(&L, "EjectType", s->EjectType);
        l_int(&L, "AcquisitionType", s->AcquisitionType), l_int(&L, "CisType", s->CisType);
        l_int(&L, "ResolutionType", s->ResolutionType);
    }
    CHECK(cha);
    if (s)
        S.eject = s->EjectType, S.res = s->ResolutionType, S.cis = s->CisType;
    return l_end(&L, PR_OK);
}

short ScanSetJpegQuality_Plus(const char *cha, int quality)
{
    Line L;
    l_begin(&L, "ScanSetJpegQuality_Plus");
    l_str(&L, "cha", cha, -1), l_int(&L, "quality", quality);
    CHECK(cha);
    if (quality < 1 || quality > 100)
        return l_end(&L, PR_BAD_PARAMETER);
    S.jpegq = quality;
    return l_end(&L, PR_OK);
}

/* ---- scans ---- */

/* The sides a ScanMode asks for: 0 front, 1 rear, 2 both. */
static int want_front(int mode) { return mode == 0 || mode == 2; }
static int want_rear(int mode) { return mode == 1 || mode == 2; }

short ScanReadFR(const char *cha, int wn, t_rdscaFR *rd, int fl)
{
    Line L;
    short rc = PR_BAD_PARAMETER;
    l_begin(&L, "ScanReadFR");
    l_str(&L, "cha", cha, -1), l_int(&L, "wn", wn), l_int(&L, "fl", fl);
    if (rd) {
        l_int(&L, "mode", rd->Mode), l_int(&L, "scF", rd->scF), l_int(&L, "scR", rd->scR);
        l_win(&L, rd->fin.sx, rd->fin.sy, rd->fin.ex, rd->fin.ey);
        l_name(&L, "nameF", rd->fin.nameF, 512), l_name(&L, "nameR", rd->fin.nameR, 512);
    }
    CHECK(cha);
    if (rd && (want_front(rd->Mode) || want_rear(rd->Mode))) {
        Shot f = {rd->fin.ex - rd->fin.sx, rd->fin.ey - rd->fin.sy, bpp_of_sc(rd->scF), rd->soF, 0, K_PLAIN};
        Shot r = {f.w, f.h, bpp_of_sc(rd->scR), rd->soR, 1, K_PLAIN};
        rc = PR_OK;
        if (want_front(rd->Mode))
            rc = deliver(&f, fmt_by_name(rd->fin.nameF), dpi_of(S.res), 1, rd->fin.nameF, 512, NULL, NULL);
        if (!rc && want_rear(rd->Mode))
            rc = deliver(&r, fmt_by_name(rd->fin.nameR), dpi_of(S.res), 1, rd->fin.nameR, 512, NULL, NULL);
        if (!rc)
            scan_end(fl);
    }
    return l_end(&L, rc);
}

/* Full paper, old form: files (ScanReadFullPaperFR) or memory (ScanReadMemFullPaperFR). */
static short full_fr(const char *fn, const char *cha, t_rdscaFR_FULL *rd, int fl, int tofile)
{
    Line L;
    short rc = PR_BAD_PARAMETER;
    l_begin(&L, fn);
    l_str(&L, "cha", cha, -1), l_int(&L, "fl", fl);
    if (rd) {
        l_int(&L, "mode", rd->ScanMode), l_int(&L, "grayF", rd->grayscaleF), l_int(&L, "grayR", rd->grayscaleR);
        if (tofile)
            l_name(&L, "nameF", rd->BitmapNameF, 512), l_name(&L, "nameR", rd->BitmapNameR, 512);
    }
    CHECK(cha);
    if (rd && (want_front(rd->ScanMode) || want_rear(rd->ScanMode))) {
        int w, h;
        void *p = NULL;
        full_size(&w, &h);
        if (fl != 0 && rd->Width > 0 && rd->Height > 0)
            w = rd->Width, h = rd->Height;
        {
            Shot f = {w, h, bpp_of_sc(rd->grayscaleF), rd->SogliaF, 0, K_PLAIN};
            Shot r = {w, h, bpp_of_sc(rd->grayscaleR), rd->SogliaR, 1, K_PLAIN};
            rc = PR_OK;
            if (want_front(rd->ScanMode)) {
                rc = deliver(&f, tofile ? fmt_by_name(rd->BitmapNameF) : 0, dpi_of(S.res), tofile, rd->BitmapNameF, 512, &p, &rd->llImageF);
                if (!tofile)
                    rd->pImageF = (int)(intptr_t)p;
            }
            if (!rc && want_rear(rd->ScanMode)) {
                rc = deliver(&r, tofile ? fmt_by_name(rd->BitmapNameR) : 0, dpi_of(S.res), tofile, rd->BitmapNameR, 512, &p, &rd->llImageR);
                if (!tofile)
                    rd->pImageR = (int)(intptr_t)p;
            }
        }
        rd->Width = w, rd->Height = h;
        l_int(&L, "Width", w), l_int(&L, "Height", h);
        if (!tofile)
            l_int(&L, "llImageF", rd->llImageF), l_int(&L, "llImageR", rd->llImageR);
        if (!rc)
            scan_end(0);
    }
    return l_end(&L, rc);
}

short ScanReadFullPaperFR(const char *cha, t_rdscaFR_FULL *rd, int fl) { return full_fr("ScanReadFullPaperFR", cha, rd, fl, 1); }
short ScanReadMemFullPaperFR(const char *cha, t_rdscaFR_FULL *rd, int fl) { return full_fr("ScanReadMemFullPaperFR", cha, rd, fl, 0); }

short ScanReadMemFR(const char *cha, int wn, t_scamemFR *mem, int fl)
{
    Line L;
    short rc = PR_BAD_PARAMETER;
    l_begin(&L, "ScanReadMemFR");
    l_str(&L, "cha", cha, -1), l_int(&L, "wn", wn), l_int(&L, "fl", fl);
    if (mem)
        l_int(&L, "mode", mem->ScanMode), l_int(&L, "scF", mem->scF), l_int(&L, "scR", mem->scR), l_win(&L, mem->sx, mem->sy, mem->ex, mem->ey);
    CHECK(cha);
    if (mem && (want_front(mem->ScanMode) || want_rear(mem->ScanMode))) {
        Shot f = {mem->ex - mem->sx, mem->ey - mem->sy, bpp_of_sc(mem->scF), mem->soF, 0, K_PLAIN};
        Shot r = {f.w, f.h, bpp_of_sc(mem->scR), mem->soR, 1, K_PLAIN};
        void *p = NULL;
        rc = PR_OK;
        mem->hwF = mem->llimgF = mem->hwR = mem->llimgR = 0;
        if (want_front(mem->ScanMode)) {
            rc = deliver(&f, 0, dpi_of(S.res), 0, NULL, 0, &p, &mem->llimgF);
            mem->hwF = (int)(intptr_t)p;
        }
        if (!rc && want_rear(mem->ScanMode)) {
            rc = deliver(&r, 0, dpi_of(S.res), 0, NULL, 0, &p, &mem->llimgR);
            mem->hwR = (int)(intptr_t)p;
        }
        l_int(&L, "llimgF", mem->llimgF), l_int(&L, "llimgR", mem->llimgR);
        if (!rc)
            scan_end(fl);
    }
    return l_end(&L, rc);
}

/* A window of one side per call (ScanMode 0 front, 1 rear, 2 both), to files or memory by `out`. */
short ScanRead_Plus(const char *cha, t_rdscaFR_PLUS *rd, t_rdscaFR_BmpName_PLUS *nm, short wn, short out, int fl)
{
    Line L;
    short rc = PR_BAD_PARAMETER;
    int tofile = out % 2 == 1;
    l_begin(&L, "ScanRead_Plus");
    l_str(&L, "cha", cha, -1), l_int(&L, "wn", wn), l_int(&L, "out", out), l_int(&L, "fl", fl);
    if (rd) {
        l_int(&L, "mode", rd->ScanMode), l_int(&L, "bppF", rd->BitsPerPixelF), l_int(&L, "bppR", rd->BitsPerPixelR);
        l_win(&L, rd->sx, rd->sy, rd->ex, rd->ey);
    }
    if (nm)
        l_name(&L, "nameF", nm->nameF, 512), l_name(&L, "nameR", nm->nameR, 512);
    CHECK(cha);
    if (S.adf && !S.doc && S.feed <= 0)
        return l_end(&L, PR_NO_DOC);
    if (rd && (nm || !tofile) && out >= 0 && out <= 5 && (want_front(rd->ScanMode) || want_rear(rd->ScanMode))) {
        Shot f = {rd->ex - rd->sx, rd->ey - rd->sy, rd->BitsPerPixelF, rd->SogliaF, 0, K_PLAIN};
        Shot r = {f.w, f.h, rd->BitsPerPixelR, rd->SogliaR, 1, K_PLAIN};
        void *p = NULL;
        rc = PR_OK;
        if (want_front(rd->ScanMode)) {
            rc = deliver(&f, fmt_kind(out), dpi_of(S.res), tofile, nm ? nm->nameF : NULL, 512, &p, &rd->llImageF);
            if (!tofile)
                rd->pImageF = (int)(intptr_t)p;
        }
        if (!rc && want_rear(rd->ScanMode)) {
            rc = deliver(&r, fmt_kind(out), dpi_of(S.res), tofile, nm ? nm->nameR : NULL, 512, &p, &rd->llImageR);
            if (!tofile)
                rd->pImageR = (int)(intptr_t)p;
        }
        rd->NumLinesRead = rc ? 0 : f.h;
        rd->ReplyCode = rc;
        if (!tofile)
            l_int(&L, "llImageF", rd->llImageF), l_int(&L, "llImageR", rd->llImageR);
        if (!rc)
            scan_end(fl);
    }
    return l_end(&L, rc);
}

/* The whole document (fl 0 measures it; 1 keeps Width/Height when given), files or memory. */
short ScanReadFull_Plus(const char *cha, t_rdscaFR_FULL_PLUS *rd, short fl, short out)
{
    Line L;
    short rc = PR_BAD_PARAMETER;
    int tofile = out % 2 == 1, w, h;
    l_begin(&L, "ScanReadFull_Plus");
    l_str(&L, "cha", cha, -1), l_int(&L, "fl", fl), l_int(&L, "out", out);
    if (rd) {
        l_int(&L, "mode", rd->ScanMode), l_int(&L, "bppF", rd->BitsPerPixelF), l_int(&L, "bppR", rd->BitsPerPixelR);
        l_name(&L, "nameF", rd->nameF, 512), l_name(&L, "nameR", rd->nameR, 512);
    }
    CHECK(cha);
    if (S.adf && !S.doc && S.feed <= 0)
        return l_end(&L, PR_NO_DOC);
    if (rd && out >= 0 && out <= 5 && (want_front(rd->ScanMode) || want_rear(rd->ScanMode))) {
        full_size(&w, &h);
        if (fl != 0 && rd->Width > 0 && rd->Height > 0)
            w = rd->Width, h = rd->Height;
        {
            Shot f = {w, h, rd->BitsPerPixelF, rd->SogliaF, 0, K_PLAIN};
            Shot r = {w, h, rd->BitsPerPixelR, rd->SogliaR, 1, K_PLAIN};
            rc = PR_OK;
            if (want_front(rd->ScanMode))
                rc = deliver(&f, fmt_kind(out), dpi_of(S.res), tofile, rd->nameF, 512, &rd->pImageF, &rd->llImageF);
            if (!rc && want_rear(rd->ScanMode))
                rc = deliver(&r, fmt_kind(out), dpi_of(S.res), tofile, rd->nameR, 512, &rd->pImageR, &rd->llImageR);
        }
        rd->Width = w, rd->Height = h;
        l_int(&L, "Width", w), l_int(&L, "Height", h);
        if (!tofile)
            l_int(&L, "llImageF", rd->llImageF), l_int(&L, "llImageR", rd->llImageR);
        if (!rc)
            scan_end(0);
    }
    return l_end(&L, rc);
}

/* The six images of the extended scans: plain front/rear, then IR and UV when the CIS type has them. */
static short plus_ex(Line *L, int mode, int bpp, int thrF, int thrR, int w, int h, char name[6][512], void **p, int *size, int out)
{
    int tofile = out % 2 == 1, i, ir = S.cis == 6 || S.cis == 7 || S.cis == 8, uv = S.cis == 9 || S.cis == 10 || S.cis == 11;
    short rc = PR_OK;
    if (out < 0 || out > 5 || !(want_front(mode) || want_rear(mode)))
        return PR_BAD_PARAMETER;
    for (i = 0; i < 6 && !rc; i++) {
        int side = i % 2, kind = i < 2 ? K_PLAIN : i < 4 ? K_IR : K_UV;
        Shot s = {w, h, kind == K_PLAIN ? bpp : 8, side ? thrR : thrF, side, kind};
        if ((side ? !want_rear(mode) : !want_front(mode)) || (kind == K_IR && !ir) || (kind == K_UV && !uv))
            continue;
        rc = deliver(&s, fmt_kind(out), dpi_of(S.res), tofile, name[i], 512, &p[i], &size[i]);
    }
    if (!tofile)
        for (i = 0; i < 6; i++)
            l_int(L, "size", size[i]);
    if (!rc)
        scan_end(0);
    return rc;
}

short ScanRead_PlusEx(const char *cha, t_rdscaFR_PLUS_EX *rd, short out)
{
    Line L;
    int i;
    l_begin(&L, "ScanRead_PlusEx");
    l_str(&L, "cha", cha, -1), l_int(&L, "out", out);
    if (rd) {
        l_int(&L, "mode", rd->ScanMode), l_int(&L, "bpp", rd->BitsPerPixel), l_win(&L, rd->dwStartX, rd->dwStartY, rd->dwEndX, rd->dwEndY);
        for (i = 0; i < 6; i++)
            l_name(&L, "name", rd->name[i], 512);
    }
    CHECK(cha);
    if (!rd)
        return l_end(&L, PR_BAD_PARAMETER);
    for (i = 0; i < 6; i++)
        rd->p[i] = NULL, rd->size[i] = 0;
    return l_end(&L, plus_ex(&L, rd->ScanMode, rd->BitsPerPixel, rd->ThresholdFront, rd->ThresholdRear, rd->dwEndX - rd->dwStartX,
                             rd->dwEndY - rd->dwStartY, rd->name, rd->p, rd->size, out));
}

short ScanReadFull_PlusEx(const char *cha, t_rdscaFR_FULL_PLUS_EX *rd, short out)
{
    Line L;
    int i, w, h;
    l_begin(&L, "ScanReadFull_PlusEx");
    l_str(&L, "cha", cha, -1), l_int(&L, "out", out);
    if (rd) {
        l_int(&L, "mode", rd->ScanMode), l_int(&L, "bpp", rd->BitsPerPixel);
        for (i = 0; i < 6; i++)
            l_name(&L, "name", rd->name[i], 512);
    }
    CHECK(cha);
    if (!rd)
        return l_end(&L, PR_BAD_PARAMETER);
    full_size(&w, &h);
    for (i = 0; i < 6; i++)
        rd->p[i] = NULL, rd->size[i] = 0;
    rd->dwImageWidth = w, rd->dwImageHeight = h;
    l_int(&L, "Width", w), l_int(&L, "Height", h);
    return l_end(&L, plus_ex(&L, rd->ScanMode, rd->BitsPerPixel, rd->ThresholdFront, rd->ThresholdRear, w, h, rd->name, rd->p, rd->size, out));
}

/* ---- PDF of a folder of JPEG files: pageSize 1 A4, 2 Letter (others A4) ---- */
short Jpeg2Pdf(const char *folder, const char *pdfName, int pageSize)
{
    Line L;
    char dir[PATH_MAX], pdf[PATH_MAX];
    short f;
    int rc;
    l_begin(&L, "Jpeg2Pdf");
    l_str(&L, "folder", folder, -1), l_str(&L, "pdf", pdfName, -1), l_int(&L, "pageSize", pageSize);
    if ((f = fail_rc(L.fn)))
        return l_end(&L, f);
    win_path(folder, dir);
    win_path(pdfName, pdf);
    if (!strchr(pdf, '/')) {
        char tmp[2 * PATH_MAX + 2];
        snprintf(tmp, sizeof tmp, "%s/%s", dir, pdf);
        win_path(tmp, pdf);
    }
    rc = folder_to_pdf(dir, pdf, pageSize == 2 ? 612 : 595.28, pageSize == 2 ? 792 : 841.89);
    return l_end(&L, rc == 0 ? PR_OK : rc == -3 ? 654 : PR_BAD_PARAMETER);
}

/* ================= test control ================= */

int Stub_SetFail(const char *func, int rc)
{
    Line L;
    int i;
    l_begin(&L, "Stub_SetFail");
    l_str(&L, "func", func, -1), l_int(&L, "rc", rc);
    if (!S.ready)
        state_init();
    if (!func)
        return l_end(&L, PR_BAD_PARAMETER);
    for (i = 0; i < S.nfail && strcmp(S.fail[i].fn, func); i++)
        ;
    if (rc == 0) {
        if (i < S.nfail)
            S.fail[i] = S.fail[--S.nfail];
    } else if (i < S.nfail)
        S.fail[i].rc = rc;
    else if (S.nfail < 32) {
        snprintf(S.fail[S.nfail].fn, sizeof S.fail[0].fn, "%s", func);
        S.fail[S.nfail++].rc = rc;
    }
    return l_end(&L, PR_OK);
}

int Stub_SetADFSheets(int n)
{
    Line L;
    l_begin(&L, "Stub_SetADFSheets");
    l_int(&L, "n", n);
    if (!S.ready)
        state_init();
    S.feed = n;
    return l_end(&L, PR_OK);
}

int Stub_Reset(void)
{
    Line L;
    l_begin(&L, "Stub_Reset");
    state_init();
    return l_end(&L, PR_OK);
}
