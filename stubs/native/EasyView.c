/*
 * Stand-in for EasyView.dll, the image and form recognition library of the demo (EasyView_*).
 * Images in and out for real: BMP files (1, 4, 8, 24, 32 bits) are read into RGB, cropped to
 * the document's paper without the dark background around it (Crop) and written back as 24-bit
 * BMP (Save). Recognition is a plain stand-in: a form is a text file <form path>/<name>.txt
 * whose lines "TYPE=left,top,width,height" (in percent of the image; TYPE one of OCRA, OCRB,
 * E13B, CMC7, BC1D, BC2D) name the fields, and the answer for a field is made from the image
 * itself: ten digits, one for each vertical strip of the field, from the share of dark pixels
 * in it ("TYPE=Bad" when the field is blank). Windows paths are accepted: '\' becomes '/'.
 * No licence key is valid: SETKEY2 refuses each with a licence error; only a test's call of
 * Stub_AcceptKey(1) lets it take the key.
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define MAX_INST 16
#define MAX_FIELDS 32

typedef struct { char type[8]; double x, y, w, h; } field_t;

typedef struct {
	int used;
	char formPath[1024], formName[256], imageName[1024], key[256];
	int analizeMode, compMode;
	field_t fields[MAX_FIELDS];
	int nFields;
	unsigned char *rgb;	/* top-down, 3 bytes a pixel */
	int w, h, dpi;
	char result[4096];
} inst_t;

static inst_t inst[MAX_INST + 1];

enum { EV_OK = 0, EV_NO_INSTANCE = 1, EV_NO_FILE = 2, EV_BAD_IMAGE = 3, EV_NO_FORM = 4,
	EV_NO_IMAGE = 5, EV_WRITE = 6, EV_PARTIAL = 7, EV_BAD_COMMAND = 9, EV_BAD_KEY = 10 };

/* Set by a test only (Stub_AcceptKey). */
static int key_accepted;

static void winpath(char *dst, const char *src, size_t n)
{
	size_t i;
	for (i = 0; src && src[i] && i + 1 < n; i++)
		dst[i] = src[i] == '\\' ? '/' : src[i];
	dst[i] = 0;
}

static inst_t *get(int i) { return i > 0 && i <= MAX_INST && inst[i].used ? &inst[i] : NULL; }

static unsigned rd16(const unsigned char *p) { return p[0] | p[1] << 8; }
static unsigned rd32(const unsigned char *p) { return p[0] | p[1] << 8 | p[2] << 16 | (unsigned)p[3] << 24; }
static void wr16(unsigned char *p, unsigned v) { p[0] = v; p[1] = v >> 8; }
static void wr32(unsigned char *p, unsigned v) { p[0] = v; p[1] = v >> 8; p[2] = v >> 16; p[3] = v >> 24; }

static int load_bmp(inst_t *t, const char *file)
{
	char path[1024];
	FILE *f;
	long len;
	unsigned char *b;
	int w, h, bpp, topdown, stride, x, y, ncol;
	const unsigned char *pal, *px;

	winpath(path, file, sizeof path);
	if (!(f = fopen(path, "rb")))
		return EV_NO_FILE;
	fseek(f, 0, SEEK_END);
	len = ftell(f);
	rewind(f);
	b = malloc(len > 0 ? len : 1);
	if (len < 54 || fread(b, 1, len, f) != (size_t)len || b[0] != 'B' || b[1] != 'M') {
		fclose(f);
		free(b);
		return EV_BAD_IMAGE;
	}
	fclose(f);
	w = (int)rd32(b + 18);
	h = (int)rd32(b + 22);
	bpp = rd16(b + 28);
	topdown = h < 0;
	if (topdown)
		h = -h;
	stride = ((w * bpp + 31) / 32) * 4;
	if (w <= 0 || h <= 0 || rd32(b + 30) != 0 || (bpp != 1 && bpp != 4 && bpp != 8 && bpp != 24 && bpp != 32)
	    || rd32(b + 10) + (long)stride * h > len) {
		free(b);
		return EV_BAD_IMAGE;
	}
	ncol = rd32(b + 46) ? (int)rd32(b + 46) : (bpp <= 8 ? 1 << bpp : 0);
	pal = b + 14 + rd32(b + 14);
	free(t->rgb);
	t->rgb = malloc((size_t)w * h * 3);
	t->w = w;
	t->h = h;
	t->dpi = (int)(rd32(b + 38) * 254 / 10000);
	for (y = 0; y < h; y++) {
		px = b + rd32(b + 10) + (size_t)stride * (topdown ? y : h - 1 - y);
		for (x = 0; x < w; x++) {
			unsigned char *o = t->rgb + ((size_t)y * w + x) * 3;
			int idx = -1;
			if (bpp == 1) idx = px[x >> 3] >> (7 - (x & 7)) & 1;
			else if (bpp == 4) idx = px[x >> 1] >> (x & 1 ? 0 : 4) & 15;
			else if (bpp == 8) idx = px[x];
			if (idx >= 0) {
				if (idx >= ncol) idx = ncol - 1;
				o[0] = pal[idx * 4 + 2]; o[1] = pal[idx * 4 + 1]; o[2] = pal[idx * 4];
			} else {
				const unsigned char *s = px + x * (bpp / 8);
				o[0] = s[2]; o[1] = s[1]; o[2] = s[0];
			}
		}
	}
	free(b);
	return EV_OK;
}

static int save_bmp(inst_t *t)
{
	char path[1024];
	FILE *f;
	unsigned char hd[54] = { 'B', 'M' }, *row;
	int stride = ((t->w * 24 + 31) / 32) * 4, x, y;
	unsigned ppm = (unsigned)(t->dpi * 10000 / 254);

	winpath(path, t->imageName, sizeof path);
	if (!path[0])
		return EV_NO_FILE;
	if (!(f = fopen(path, "wb")))
		return EV_WRITE;
	wr32(hd + 2, 54 + stride * t->h);
	wr32(hd + 10, 54);
	wr32(hd + 14, 40);
	wr32(hd + 18, t->w);
	wr32(hd + 22, t->h);
	wr16(hd + 26, 1);
	wr16(hd + 28, 24);
	wr32(hd + 34, stride * t->h);
	wr32(hd + 38, ppm);
	wr32(hd + 42, ppm);
	fwrite(hd, 1, 54, f);
	row = calloc(stride, 1);
	for (y = t->h - 1; y >= 0; y--) {
		for (x = 0; x < t->w; x++) {
			const unsigned char *s = t->rgb + ((size_t)y * t->w + x) * 3;
			row[x * 3] = s[2]; row[x * 3 + 1] = s[1]; row[x * 3 + 2] = s[0];
		}
		fwrite(row, 1, stride, f);
	}
	free(row);
	return fclose(f) ? EV_WRITE : EV_OK;
}

static int lum(inst_t *t, int x, int y)
{
	const unsigned char *p = t->rgb + ((size_t)y * t->w + x) * 3;
	return (p[0] * 30 + p[1] * 59 + p[2] * 11) / 100;
}

int EasyView_Init(int useActiveX) { return EV_OK; }
int EasyView_Free(void) { return EV_OK; }

int EasyView_Create(void)
{
	int i;
	for (i = 1; i <= MAX_INST; i++)
		if (!inst[i].used) {
			memset(&inst[i], 0, sizeof inst[i]);
			inst[i].used = 1;
			return i;
		}
	return 0;
}

int EasyView_Destroy(int i)
{
	inst_t *t = get(i);
	if (!t)
		return EV_NO_INSTANCE;
	free(t->rgb);
	memset(t, 0, sizeof *t);
	return EV_OK;
}

/* Commands "NAME=value"; SETKEY2 gives the licence key, refused with EV_BAD_KEY. */
int EasyView_Process(int i, const char *cmd)
{
	inst_t *t = get(i);
	if (!t)
		return EV_NO_INSTANCE;
	if (!cmd || strncmp(cmd, "SETKEY2=", 8))
		return EV_BAD_COMMAND;
	if (!key_accepted)
		return EV_BAD_KEY;
	snprintf(t->key, sizeof t->key, "%s", cmd + 8);
	return EV_OK;
}

/* For tests only: 1 makes SETKEY2 take the key, 0 refuses it again. */
int Stub_AcceptKey(int accept)
{
	key_accepted = accept;
	return EV_OK;
}

int EasyView_SetFormPath(int i, const char *p)
{
	inst_t *t = get(i);
	if (!t)
		return EV_NO_INSTANCE;
	winpath(t->formPath, p, sizeof t->formPath);
	return EV_OK;
}

int EasyView_LoadForm(int i, const char *name)
{
	inst_t *t = get(i);
	char path[1400], line[512];
	FILE *f;
	if (!t)
		return EV_NO_INSTANCE;
	snprintf(path, sizeof path, "%s/%s.txt", t->formPath, name);
	if (!(f = fopen(path, "r")))
		return EV_NO_FORM;
	t->nFields = 0;
	while (fgets(line, sizeof line, f) && t->nFields < MAX_FIELDS) {
		field_t *fd = &t->fields[t->nFields];
		char *eq = strchr(line, '=');
		if (line[0] == ';' || !eq || eq - line >= (int)sizeof fd->type)
			continue;
		memcpy(fd->type, line, eq - line);
		fd->type[eq - line] = 0;
		if (sscanf(eq + 1, "%lf,%lf,%lf,%lf", &fd->x, &fd->y, &fd->w, &fd->h) == 4)
			t->nFields++;
	}
	fclose(f);
	snprintf(t->formName, sizeof t->formName, "%s", name);
	return t->nFields ? EV_OK : EV_NO_FORM;
}

int EasyView_SetFormName(int i, const char *name)
{
	inst_t *t = get(i);
	if (!t)
		return EV_NO_INSTANCE;
	return strcmp(name, t->formName) ? EV_NO_FORM : EV_OK;
}

int EasyView_SetAnalizeMode(int i, int mode)
{
	inst_t *t = get(i);
	if (!t)
		return EV_NO_INSTANCE;
	t->analizeMode = mode;
	return EV_OK;
}

int EasyView_SetCompMode(int i, int mode)
{
	inst_t *t = get(i);
	if (!t)
		return EV_NO_INSTANCE;
	t->compMode = mode;
	return EV_OK;
}

int EasyView_Open(int i, const char *file)
{
	inst_t *t = get(i);
	return t ? load_bmp(t, file) : EV_NO_INSTANCE;
}

int EasyView_SetImageName(int i, const char *file)
{
	inst_t *t = get(i);
	if (!t)
		return EV_NO_INSTANCE;
	snprintf(t->imageName, sizeof t->imageName, "%s", file);
	return EV_OK;
}

int EasyView_Save(int i)
{
	inst_t *t = get(i);
	if (!t)
		return EV_NO_INSTANCE;
	return t->rgb ? save_bmp(t) : EV_NO_IMAGE;
}

/* Cuts away the dark scanner background: the image becomes the box of the pixels lighter than
 * value (R + G + B, 0..765), the paper of the document. */
int EasyView_Crop(int i, int value)
{
	inst_t *t = get(i);
	int x, y, x0, y0, x1 = -1, y1 = -1;
	unsigned char *n;
	if (!t)
		return EV_NO_INSTANCE;
	if (!t->rgb)
		return EV_NO_IMAGE;
	x0 = t->w;
	y0 = t->h;
	for (y = 0; y < t->h; y++)
		for (x = 0; x < t->w; x++) {
			const unsigned char *p = t->rgb + ((size_t)y * t->w + x) * 3;
			if (p[0] + p[1] + p[2] > value) {
				if (x < x0) x0 = x;
				if (x > x1) x1 = x;
				if (y < y0) y0 = y;
				if (y > y1) y1 = y;
			}
		}
	if (x1 < 0)
		return EV_OK;
	n = malloc((size_t)(x1 - x0 + 1) * (y1 - y0 + 1) * 3);
	for (y = y0; y <= y1; y++)
		memcpy(n + (size_t)(y - y0) * (x1 - x0 + 1) * 3, t->rgb + ((size_t)y * t->w + x0) * 3, (size_t)(x1 - x0 + 1) * 3);
	free(t->rgb);
	t->rgb = n;
	t->w = x1 - x0 + 1;
	t->h = y1 - y0 + 1;
	return EV_OK;
}

int EasyView_Analize(int i, int mode)
{
	inst_t *t = get(i);
	int f, s, x, y, bad = 0;
	size_t len = 0;
	if (!t)
		return EV_NO_INSTANCE;
	if (!t->rgb)
		return EV_NO_IMAGE;
	if (!t->nFields)
		return EV_NO_FORM;
	t->result[0] = 0;
	for (f = 0; f < t->nFields; f++) {
		field_t *fd = &t->fields[f];
		int fx = (int)(fd->x * t->w / 100), fy = (int)(fd->y * t->h / 100);
		int fw = (int)(fd->w * t->w / 100), fh = (int)(fd->h * t->h / 100);
		char digits[16];
		long dark = 0;
		if (fx + fw > t->w) fw = t->w - fx;
		if (fy + fh > t->h) fh = t->h - fy;
		for (s = 0; s < 10; s++) {
			long n = 0, d = 0;
			for (y = fy; y < fy + fh; y++)
				for (x = fx + fw * s / 10; x < fx + fw * (s + 1) / 10; x++, n++)
					d += lum(t, x, y) < 128;
			dark += d;
			digits[s] = '0' + (int)(n ? d * 100 / n % 10 : 0);
		}
		digits[10] = 0;
		if (!dark)
			bad++;
		len += snprintf(t->result + len, sizeof t->result - len, "%s%s=%s", f ? "," : "", fd->type, dark ? digits : "Bad");
		if (len >= sizeof t->result)
			break;
	}
	return bad ? EV_PARTIAL : EV_OK;
}

int EasyView_GetResult(int i, char *result, int max)
{
	inst_t *t = get(i);
	if (!t)
		return EV_NO_INSTANCE;
	if (max > 0)
		snprintf(result, max, "%s", t->result);
	return EV_OK;
}

int EasyView_GetErrorString(int i, int code, char *result, int max)
{
	static const char *msg[] = { "OK", "Invalid instance", "File not found", "Unsupported image",
		"Form not loaded", "No image open", "Write error", "Some fields not recognized", "", "Unknown command",
		"Licence error: key not valid" };
	if (max > 0)
		snprintf(result, max, "%s", code >= 0 && code <= 10 && msg[code][0] ? msg[code] : "Unknown error");
	return EV_OK;
}
