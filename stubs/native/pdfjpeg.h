/*
 * Shared by the pr2w32 and Jpeg2Pdf stand-ins: a growing byte buffer, Windows paths turned into
 * paths of this system (as the kernel32 stand-in does: '\' becomes '/', a drive-rooted path lies
 * under WIN32_DRIVE, missing components are matched without regard to case), the size of a JPEG
 * read from its SOF marker, and a PDF writer that embeds JPEG pages as they are (/DCTDecode).
 */
#ifndef PDFJPEG_H
#define PDFJPEG_H
#include <ctype.h>
#include <dirent.h>
#include <limits.h>
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/stat.h>
#include <unistd.h>
#include "winpath.h"

typedef struct {
    unsigned char *p;
    size_t n, cap;
} Buf;

static void buf_put(Buf *b, const void *d, size_t n)
{
    if (b->n + n + 1 > b->cap) {
        b->cap = (b->n + n + 1) * 2;
        b->p = realloc(b->p, b->cap);
    }
    memcpy(b->p + b->n, d, n);
    b->n += n;
}

static void buf_printf(Buf *b, const char *fmt, ...) __attribute__((format(printf, 2, 3)));
static void buf_printf(Buf *b, const char *fmt, ...)
{
    char tmp[1024];
    va_list ap;
    int n;
    va_start(ap, fmt);
    n = vsnprintf(tmp, sizeof tmp, fmt, ap);
    va_end(ap);
    buf_put(b, tmp, n < (int)sizeof tmp ? (size_t)n : sizeof tmp - 1);
}

/* A Windows path of the callers as a path here (out holds PATH_MAX bytes). */
#define win_path(in, out) winpath(in, out, NULL)

static unsigned char *read_file(const char *path, size_t *len)
{
    FILE *f = fopen(path, "rb");
    Buf b = {0};
    char tmp[65536];
    size_t r;
    if (!f)
        return NULL;
    while ((r = fread(tmp, 1, sizeof tmp, f)) > 0)
        buf_put(&b, tmp, r);
    fclose(f);
    if (!b.p)
        b.p = calloc(1, 1);
    *len = b.n;
    return b.p;
}

/* Width, height and components of a baseline or progressive JPEG; 0 when it is none. */
static int jpeg_info(const unsigned char *d, size_t n, int *w, int *h, int *comps)
{
    size_t i = 2;
    if (n < 4 || d[0] != 0xFF || d[1] != 0xD8)
        return 0;
    while (i + 4 <= n) {
        unsigned char m;
        size_t len;
        if (d[i] != 0xFF)
            return 0;
        m = d[i + 1];
        if (m == 0xFF) {
            i++;
            continue;
        }
        if (m == 0xD8 || (m >= 0xD0 && m <= 0xD7) || m == 0x01) {
            i += 2;
            continue;
        }
        len = (size_t)d[i + 2] << 8 | d[i + 3];
        if (m >= 0xC0 && m <= 0xCF && m != 0xC4 && m != 0xC8 && m != 0xCC) {
            if (i + 10 > n)
                return 0;
            *h = d[i + 5] << 8 | d[i + 6];
            *w = d[i + 7] << 8 | d[i + 8];
            *comps = d[i + 9];
            return *w > 0 && *h > 0;
        }
        if (m == 0xD9 || m == 0xDA)
            return 0;
        i += 2 + len;
    }
    return 0;
}

typedef struct {
    const unsigned char *data;
    size_t len;
    int w, h, comps;
} PdfImage;

/*
 * One page per image. pageW/pageH in points: when both are > 0 every page has that size and the
 * image is fitted inside it keeping its proportions and centred; otherwise each page is the size
 * of its image at dpi (72 when dpi <= 0).
 */
static void pdf_build(Buf *out, const PdfImage *img, int n, double pageW, double pageH, int dpi)
{
    size_t *off = calloc(3 + 3 * (size_t)n, sizeof(size_t));
    int i, nobj = 2 + 3 * n;
    size_t xref;
    buf_printf(out, "%%PDF-1.4\n%%\xE2\xE3\xCF\xD3\n");
    off[1] = out->n;
    buf_printf(out, "1 0 obj\n<< /Type /Catalog /Pages 2 0 R >>\nendobj\n");
    off[2] = out->n;
    buf_printf(out, "2 0 obj\n<< /Type /Pages /Kids [");
    for (i = 0; i < n; i++)
        buf_printf(out, " %d 0 R", 3 + 3 * i);
    buf_printf(out, " ] /Count %d >>\nendobj\n", n);
    for (i = 0; i < n; i++) {
        int po = 3 + 3 * i, io = po + 1, co = po + 2;
        double pw = pageW, ph = pageH, iw, ih, x, y, s;
        char content[256];
        const char *cs = img[i].comps == 1 ? "/DeviceGray" : img[i].comps == 4 ? "/DeviceCMYK" : "/DeviceRGB";
        if (pw <= 0 || ph <= 0) {
            pw = img[i].w * 72.0 / (dpi > 0 ? dpi : 72);
            ph = img[i].h * 72.0 / (dpi > 0 ? dpi : 72);
            iw = pw, ih = ph, x = 0, y = 0;
        } else {
            s = pw / img[i].w < ph / img[i].h ? pw / img[i].w : ph / img[i].h;
            iw = img[i].w * s, ih = img[i].h * s;
            x = (pw - iw) / 2, y = (ph - ih) / 2;
        }
        off[po] = out->n;
        buf_printf(out, "%d 0 obj\n<< /Type /Page /Parent 2 0 R /MediaBox [0 0 %.2f %.2f] "
                        "/Resources << /XObject << /Im%d %d 0 R >> >> /Contents %d 0 R >>\nendobj\n",
                   po, pw, ph, i, io, co);
        off[io] = out->n;
        buf_printf(out, "%d 0 obj\n<< /Type /XObject /Subtype /Image /Width %d /Height %d /ColorSpace %s "
                        "/BitsPerComponent 8 /Filter /DCTDecode%s /Length %zu >>\nstream\n",
                   io, img[i].w, img[i].h, cs, img[i].comps == 4 ? " /Decode [1 0 1 0 1 0 1 0]" : "", img[i].len);
        buf_put(out, img[i].data, img[i].len);
        buf_printf(out, "\nendstream\nendobj\n");
        snprintf(content, sizeof content, "q %.2f 0 0 %.2f %.2f %.2f cm /Im%d Do Q\n", iw, ih, x, y, i);
        off[co] = out->n;
        buf_printf(out, "%d 0 obj\n<< /Length %zu >>\nstream\n%sendstream\nendobj\n", co, strlen(content), content);
    }
    xref = out->n;
    buf_printf(out, "xref\n0 %d\n0000000000 65535 f \n", nobj + 1);
    for (i = 1; i <= nobj; i++)
        buf_printf(out, "%010zu 00000 n \n", off[i]);
    buf_printf(out, "trailer\n<< /Size %d /Root 1 0 R >>\nstartxref\n%zu\n%%%%EOF\n", nobj + 1, xref);
    free(off);
}

static int cmp_name(const void *a, const void *b)
{
    return strcmp(*(char *const *)a, *(char *const *)b);
}

/*
 * Makes pdfPath from every .jpg/.jpeg of folder (name order), one page each; pageW/pageH as for
 * pdf_build. Returns 0, or -1 no folder, -2 no JPEG in it, -3 the PDF cannot be written.
 */
static int folder_to_pdf(const char *folder, const char *pdfPath, double pageW, double pageH)
{
    DIR *d = opendir(folder);
    struct dirent *e;
    char **names = NULL, path[PATH_MAX + 256];
    int n = 0, k = 0, i, rc = 0;
    PdfImage *img;
    Buf out = {0};
    FILE *f;
    if (!d)
        return -1;
    while ((e = readdir(d))) {
        const char *dot = strrchr(e->d_name, '.');
        if (dot && (!strcasecmp(dot, ".jpg") || !strcasecmp(dot, ".jpeg"))) {
            names = realloc(names, (n + 1) * sizeof *names);
            names[n++] = strdup(e->d_name);
        }
    }
    closedir(d);
    qsort(names, n, sizeof *names, cmp_name);
    img = calloc(n + 1, sizeof *img);
    for (i = 0; i < n; i++) {
        size_t len;
        unsigned char *data;
        snprintf(path, sizeof path, "%s/%s", folder, names[i]);
        data = read_file(path, &len);
        if (data && jpeg_info(data, len, &img[k].w, &img[k].h, &img[k].comps)) {
            img[k].data = data;
            img[k].len = len;
            k++;
        } else
            free(data);
        free(names[i]);
    }
    free(names);
    if (k == 0)
        rc = -2;
    else {
        pdf_build(&out, img, k, pageW, pageH, 0);
        if (!(f = fopen(pdfPath, "wb")) || fwrite(out.p, 1, out.n, f) != out.n)
            rc = -3;
        if (f && fclose(f) != 0)
            rc = -3;
    }
    for (i = 0; i < k; i++)
        free((void *)img[i].data);
    free(img);
    free(out.p);
    return rc;
}
#endif
