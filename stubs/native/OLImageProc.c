/* Stand-in for the image processing library OLImageProc.dll (entry points the samples call).
 * Images really go in and out: BMP files or BMP memory in; BMP, JPEG, PNG, TIFF (none, Group IV,
 * JPEG, PackBits, LZW) and single-page PDF (the JPEG embedded) out, with rescale, DPI and rotation.
 * Recognition is a plain stand-in: the code line is read off the lower quarter of the image, one
 * digit per column band (its darkness, 0 white .. 9 black), the confidence from the band's contrast.
 * Result codes: 0 no error, 1 invalid file type, 2 OCR type not set, 7 models path, 8 model not
 * found, 9 invalid parameter, 10 not initialised, 12 no image loaded. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/mman.h>
#include <sys/stat.h>
#include <jpeglib.h>
#include <png.h>
#include <tiffio.h>

#define CODE_CHARS 24

static int inited, conv_type, jpeg_q = 75, dpi_x = 200, dpi_y = 200;
static int w, h;                 /* current image, 3 bytes a pixel, top row first */
static unsigned char *rgb;
static char models[1024], ocr_type[256];
static void *mem_block; static size_t mem_len;

static void fix_path(const char *in, char *out, size_t n)
{
    if (in[0] && in[1] == ':') in += 2;
    snprintf(out, n, "%s", in);
    for (char *p = out; *p; p++) if (*p == '\\') *p = '/';
}

static unsigned rd32(const unsigned char *p) { return p[0] | p[1] << 8 | p[2] << 16 | (unsigned)p[3] << 24; }
static void wr32(unsigned char *p, unsigned v) { p[0] = v; p[1] = v >> 8; p[2] = v >> 16; p[3] = v >> 24; }

/* Loads a BMP file image (BITMAPFILEHEADER first): 1, 4, 8, 24 or 32 bits a pixel. */
static int load_bmp(const unsigned char *b, size_t len)
{
    if (len < 54 || b[0] != 'B' || b[1] != 'M') return 1;
    unsigned off = rd32(b + 10), hs = rd32(b + 14);
    int bw = (int)rd32(b + 18), bh = (int)rd32(b + 22), bpp = b[28] | b[29] << 8;
    int topdown = bh < 0; if (topdown) bh = -bh;
    if (bw <= 0 || bh <= 0 || rd32(b + 30) != 0 || (bpp != 1 && bpp != 4 && bpp != 8 && bpp != 24 && bpp != 32)) return 1;
    size_t stride = ((size_t)bw * bpp + 31) / 32 * 4;
    if (off + stride * bh > len) return 1;
    const unsigned char *pal = b + 14 + hs;
    unsigned char *img = malloc((size_t)bw * bh * 3);
    for (int y = 0; y < bh; y++) {
        const unsigned char *row = b + off + stride * (topdown ? y : bh - 1 - y);
        for (int x = 0; x < bw; x++) {
            unsigned char *d = img + ((size_t)y * bw + x) * 3;
            if (bpp >= 24) { const unsigned char *s = row + x * (bpp / 8); d[0] = s[2]; d[1] = s[1]; d[2] = s[0]; continue; }
            int i = bpp == 8 ? row[x] : bpp == 4 ? (row[x / 2] >> (x % 2 ? 0 : 4)) & 15 : (row[x / 8] >> (7 - x % 8)) & 1;
            d[0] = pal[i * 4 + 2]; d[1] = pal[i * 4 + 1]; d[2] = pal[i * 4];
        }
    }
    int ppm = (int)rd32(b + 38);
    if (ppm > 0) { dpi_x = (int)(ppm * 0.0254 + 0.5); dpi_y = (int)((int)rd32(b + 42) * 0.0254 + 0.5); }
    free(rgb); rgb = img; w = bw; h = bh;
    return 0;
}

static void clear_image(void) { free(rgb); rgb = NULL; w = h = 0; }

int OL_Init(const char *key) { inited = 1; conv_type = 0; dpi_x = dpi_y = 200; return 0; }

int OL_Free(void)
{
    clear_image(); inited = 0; ocr_type[0] = 0;
    if (mem_block) { munmap(mem_block, mem_len); mem_block = NULL; }
    return 0;
}

int OL_Put_File(const char *name)
{
    char path[1024]; struct stat st;
    if (!inited) return 10;
    clear_image();
    if (!name) return 9;
    fix_path(name, path, sizeof path);
    FILE *f = fopen(path, "rb");
    if (!f) return 9;
    fstat(fileno(f), &st);
    unsigned char *b = malloc(st.st_size + 1);
    size_t n = fread(b, 1, st.st_size, f);
    fclose(f);
    int rc = load_bmp(b, n);
    free(b);
    return rc;
}

int OL_Put_BMP(const unsigned char *p, int len)
{
    if (!inited) return 10;
    clear_image();
    if (!p || len <= 0) return 9;
    return load_bmp(p, (size_t)len);
}

int OL_Set_Conv_Type(int type, int quality) { conv_type = type; if (quality > 0 && quality <= 100) jpeg_q = quality; return 0; }
int OL_SetDPI(int x, int y) { if (x <= 0 || y <= 0) return 9; dpi_x = x; dpi_y = y; return 0; }

/* Factors are 16.16 fixed point: 32768 halves the side. Each new pixel averages its source box. */
int OL_Rescale(int sx, int sy, int to_gray)
{
    if (!rgb) return 12;
    int nw = (int)((long)w * sx / 65536), nh = (int)((long)h * sy / 65536);
    if (nw < 1 || nh < 1) return 9;
    unsigned char *img = malloc((size_t)nw * nh * 3);
    for (int y = 0; y < nh; y++)
        for (int x = 0; x < nw; x++) {
            int x0 = x * w / nw, x1 = (x + 1) * w / nw, y0 = y * h / nh, y1 = (y + 1) * h / nh;
            if (x1 <= x0) x1 = x0 + 1;
            if (y1 <= y0) y1 = y0 + 1;
            long s[3] = {0, 0, 0}, n = (long)(x1 - x0) * (y1 - y0);
            for (int yy = y0; yy < y1; yy++)
                for (int xx = x0; xx < x1; xx++)
                    for (int c = 0; c < 3; c++) s[c] += rgb[((size_t)yy * w + xx) * 3 + c];
            unsigned char *d = img + ((size_t)y * nw + x) * 3;
            for (int c = 0; c < 3; c++) d[c] = s[c] / n;
            if (to_gray) d[0] = d[1] = d[2] = (d[0] * 30 + d[1] * 59 + d[2] * 11) / 100;
        }
    free(rgb); rgb = img; w = nw; h = nh;
    return 0;
}

/* Clockwise rotation by 90, 180 or 270 degrees. */
int OL_Rotation(int deg)
{
    if (!rgb) return 12;
    if (deg != 90 && deg != 180 && deg != 270) return 9;
    int nw = deg == 180 ? w : h, nh = deg == 180 ? h : w;
    unsigned char *img = malloc((size_t)w * h * 3);
    for (int y = 0; y < h; y++)
        for (int x = 0; x < w; x++) {
            int nx = deg == 90 ? h - 1 - y : deg == 180 ? w - 1 - x : y;
            int ny = deg == 90 ? x : deg == 180 ? h - 1 - y : w - 1 - x;
            memcpy(img + ((size_t)ny * nw + nx) * 3, rgb + ((size_t)y * w + x) * 3, 3);
        }
    free(rgb); rgb = img; w = nw; h = nh;
    int t = dpi_x; if (deg != 180) { dpi_x = dpi_y; dpi_y = t; }
    return 0;
}

static unsigned char *make_bmp(size_t *len)
{
    size_t stride = ((size_t)w * 3 + 3) & ~3u;
    *len = 54 + stride * h;
    unsigned char *b = calloc(1, *len);
    b[0] = 'B'; b[1] = 'M'; wr32(b + 2, *len); wr32(b + 10, 54); wr32(b + 14, 40);
    wr32(b + 18, w); wr32(b + 22, h); b[26] = 1; b[28] = 24; wr32(b + 34, stride * h);
    wr32(b + 38, (unsigned)(dpi_x / 0.0254 + 0.5)); wr32(b + 42, (unsigned)(dpi_y / 0.0254 + 0.5));
    for (int y = 0; y < h; y++)
        for (int x = 0; x < w; x++) {
            const unsigned char *s = rgb + ((size_t)y * w + x) * 3;
            unsigned char *d = b + 54 + stride * (h - 1 - y) + x * 3;
            d[0] = s[2]; d[1] = s[1]; d[2] = s[0];
        }
    return b;
}

static void make_jpeg(unsigned char **out, unsigned long *len)
{
    struct jpeg_compress_struct c; struct jpeg_error_mgr e;
    c.err = jpeg_std_error(&e);
    jpeg_create_compress(&c);
    *out = NULL; *len = 0;
    jpeg_mem_dest(&c, out, len);
    c.image_width = w; c.image_height = h; c.input_components = 3; c.in_color_space = JCS_RGB;
    jpeg_set_defaults(&c);
    jpeg_set_quality(&c, jpeg_q, TRUE);
    c.density_unit = 1; c.X_density = dpi_x; c.Y_density = dpi_y;
    jpeg_start_compress(&c, TRUE);
    for (int y = 0; y < h; y++) { JSAMPROW r = rgb + (size_t)y * w * 3; jpeg_write_scanlines(&c, &r, 1); }
    jpeg_finish_compress(&c);
    jpeg_destroy_compress(&c);
}

static int save_png(FILE *f)
{
    png_structp p = png_create_write_struct(PNG_LIBPNG_VER_STRING, NULL, NULL, NULL);
    png_infop i = png_create_info_struct(p);
    if (setjmp(png_jmpbuf(p))) { png_destroy_write_struct(&p, &i); return 1; }
    png_init_io(p, f);
    png_set_IHDR(p, i, w, h, 8, PNG_COLOR_TYPE_RGB, PNG_INTERLACE_NONE, PNG_COMPRESSION_TYPE_DEFAULT, PNG_FILTER_TYPE_DEFAULT);
    png_set_pHYs(p, i, (png_uint_32)(dpi_x / 0.0254 + 0.5), (png_uint_32)(dpi_y / 0.0254 + 0.5), PNG_RESOLUTION_METER);
    png_write_info(p, i);
    for (int y = 0; y < h; y++) png_write_row(p, rgb + (size_t)y * w * 3);
    png_write_end(p, i);
    png_destroy_write_struct(&p, &i);
    return 0;
}

/* Group IV takes black and white, so that one is thresholded at mid grey. */
static int save_tiff(const char *path, int comp)
{
    TIFF *t = TIFFOpen(path, "w");
    if (!t) return 9;
    int bw = comp == COMPRESSION_CCITTFAX4;
    TIFFSetField(t, TIFFTAG_IMAGEWIDTH, w);
    TIFFSetField(t, TIFFTAG_IMAGELENGTH, h);
    TIFFSetField(t, TIFFTAG_SAMPLESPERPIXEL, bw ? 1 : 3);
    TIFFSetField(t, TIFFTAG_BITSPERSAMPLE, bw ? 1 : 8);
    TIFFSetField(t, TIFFTAG_PHOTOMETRIC, bw ? PHOTOMETRIC_MINISWHITE : PHOTOMETRIC_RGB);
    TIFFSetField(t, TIFFTAG_PLANARCONFIG, PLANARCONFIG_CONTIG);
    TIFFSetField(t, TIFFTAG_COMPRESSION, comp);
    if (comp == COMPRESSION_JPEG) TIFFSetField(t, TIFFTAG_JPEGQUALITY, jpeg_q);
    TIFFSetField(t, TIFFTAG_ROWSPERSTRIP, comp == COMPRESSION_JPEG ? 16 : h);
    TIFFSetField(t, TIFFTAG_XRESOLUTION, (float)dpi_x);
    TIFFSetField(t, TIFFTAG_YRESOLUTION, (float)dpi_y);
    TIFFSetField(t, TIFFTAG_RESOLUTIONUNIT, RESUNIT_INCH);
    unsigned char *row = malloc((size_t)w * 3);
    int rc = 0;
    for (int y = 0; y < h && !rc; y++) {
        const unsigned char *s = rgb + (size_t)y * w * 3;
        if (bw) {
            memset(row, 0, (w + 7) / 8);
            for (int x = 0; x < w; x++)
                if (s[x * 3] * 30 + s[x * 3 + 1] * 59 + s[x * 3 + 2] * 11 < 12800) row[x / 8] |= 0x80 >> (x % 8);
        } else memcpy(row, s, (size_t)w * 3);
        if (TIFFWriteScanline(t, row, y, 0) < 0) rc = 9;
    }
    free(row);
    TIFFClose(t);
    return rc;
}

static int save_pdf(FILE *f)
{
    unsigned char *jpg; unsigned long jl;
    make_jpeg(&jpg, &jl);
    double pw = w * 72.0 / dpi_x, ph = h * 72.0 / dpi_y;
    long off[6]; char content[128];
    int cl = snprintf(content, sizeof content, "q %.2f 0 0 %.2f 0 0 cm /Im0 Do Q", pw, ph);
    fprintf(f, "%%PDF-1.4\n");
    off[1] = ftell(f); fprintf(f, "1 0 obj << /Type /Catalog /Pages 2 0 R >> endobj\n");
    off[2] = ftell(f); fprintf(f, "2 0 obj << /Type /Pages /Kids [3 0 R] /Count 1 >> endobj\n");
    off[3] = ftell(f); fprintf(f, "3 0 obj << /Type /Page /Parent 2 0 R /MediaBox [0 0 %.2f %.2f] /Resources << /XObject << /Im0 4 0 R >> >> /Contents 5 0 R >> endobj\n", pw, ph);
    off[4] = ftell(f); fprintf(f, "4 0 obj << /Type /XObject /Subtype /Image /Width %d /Height %d /ColorSpace /DeviceRGB /BitsPerComponent 8 /Filter /DCTDecode /Length %lu >> stream\n", w, h, jl);
    fwrite(jpg, 1, jl, f); fprintf(f, "\nendstream endobj\n");
    off[5] = ftell(f); fprintf(f, "5 0 obj << /Length %d >> stream\n%s\nendstream endobj\n", cl, content);
    long x = ftell(f);
    fprintf(f, "xref\n0 6\n0000000000 65535 f \n");
    for (int i = 1; i < 6; i++) fprintf(f, "%010ld 00000 n \n", off[i]);
    fprintf(f, "trailer << /Size 6 /Root 1 0 R >>\nstartxref\n%ld\n%%%%EOF\n", x);
    free(jpg);
    return 0;
}

/* The conversion type picks the format (-10 BMP, -2 JPEG, -6 PNG, -3 PDF, a TIFF compression code
 * for TIFF); without one the file name's extension decides. */
int OL_Save_File(const char *name)
{
    char path[1024];
    if (!inited) return 10;
    if (!rgb) return 12;
    if (!name) return 9;
    fix_path(name, path, sizeof path);
    int type = conv_type;
    if (type == 0) {
        const char *e = strrchr(path, '.');
        e = e ? e + 1 : "";
        type = !strcasecmp(e, "bmp") ? -10 : !strcasecmp(e, "jpg") || !strcasecmp(e, "jpeg") ? -2 : !strcasecmp(e, "png") ? -6
             : !strcasecmp(e, "pdf") ? -3 : !strcasecmp(e, "tif") || !strcasecmp(e, "tiff") ? COMPRESSION_NONE : 0;
    }
    if (type == COMPRESSION_NONE || type == COMPRESSION_CCITTFAX4 || type == COMPRESSION_JPEG || type == COMPRESSION_PACKBITS || type == COMPRESSION_LZW)
        return save_tiff(path, type);
    if (type != -10 && type != -2 && type != -6 && type != -3) return 1;
    FILE *f = fopen(path, "wb");
    if (!f) return 9;
    int rc = 0;
    if (type == -10) { size_t l; unsigned char *b = make_bmp(&l); fwrite(b, 1, l, f); free(b); }
    else if (type == -2) { unsigned char *j; unsigned long l; make_jpeg(&j, &l); fwrite(j, 1, l, f); free(j); }
    else if (type == -6) rc = save_png(f);
    else rc = save_pdf(f);
    fclose(f);
    return rc;
}

/* Saves the current image as a BMP file image in memory below 2 GB; pFile gets its address. */
int OL_SaveMemory(int comp, int append, int *pFile, int *size)
{
    if (!inited) return 10;
    if (!rgb) return 12;
    size_t l; unsigned char *b = make_bmp(&l);
    if (mem_block) munmap(mem_block, mem_len);
    mem_block = mmap(NULL, l, PROT_READ | PROT_WRITE, MAP_PRIVATE | MAP_ANONYMOUS | MAP_32BIT, -1, 0);
    if (mem_block == MAP_FAILED) { mem_block = NULL; free(b); return 6; }
    memcpy(mem_block, b, l); mem_len = l; free(b);
    *pFile = (int)(long)mem_block; *size = (int)l;
    return 0;
}

int OL_Set_Models_Path(const char *dir)
{
    struct stat st;
    if (!inited) return 10;
    if (!dir) return 7;
    fix_path(dir, models, sizeof models);
    return stat(models, &st) == 0 && S_ISDIR(st.st_mode) ? 0 : 7;
}

/* An OCR type is a model file <type>.tif in the models folder. */
int OL_Set_OCR_Type(const char *type)
{
    char path[1400]; struct stat st;
    if (!inited) return 10;
    if (!type || !type[0]) return 9;
    snprintf(path, sizeof path, "%s/%s.tif", models, type);
    if (stat(path, &st) != 0) return 8;
    snprintf(ocr_type, sizeof ocr_type, "%s", type);
    return 0;
}

int OL_Set_Active_OCR_Type(const char *type) { return OL_Set_OCR_Type(type); }

static int read_code(char *code, char *conf)
{
    if (!inited) return 10;
    if (!rgb) return 12;
    if (!ocr_type[0]) return 2;
    int y0 = h * 3 / 4, n = w < CODE_CHARS ? w : CODE_CHARS;
    if (conf) conf[0] = 0;
    for (int i = 0; i < n; i++) {
        long sum = 0, cnt = 0; int lo = 255, hi = 0;
        for (int y = y0; y < h; y++)
            for (int x = i * w / n; x < (i + 1) * w / n; x++) {
                const unsigned char *p = rgb + ((size_t)y * w + x) * 3;
                int g = (p[0] * 30 + p[1] * 59 + p[2] * 11) / 100;
                sum += g; cnt++; if (g < lo) lo = g; if (g > hi) hi = g;
            }
        code[i] = '0' + (int)((255 - sum / cnt) * 10 / 256);
        if (conf) sprintf(conf + strlen(conf), "%s%d", i ? "," : "", 50 + (hi - lo) * 50 / 255);
    }
    code[n] = 0;
    return 0;
}

int OL_Get_OCR_String(char *out, int *rotation)
{
    int rc = read_code(out, NULL);
    if (rc) out[0] = 0;
    if (rotation) *rotation = 0;
    return rc;
}

int OL_Get_ExOCR(char *out, char *conf, int *lines)
{
    int rc = read_code(out, conf);
    if (rc) { out[0] = 0; conf[0] = 0; }
    if (lines) *lines = rc ? 0 : 1;
    return rc;
}
