/*
 * Stand-in for TWAINDSM.dll, the TWAIN data source manager, together with one plain data source
 * in place of the PR2 scanner's TWAIN driver. Only DSM_Entry (ordinal 1, mapped by the dllmap in
 * Scan2File.exe.config) is exported, with the operations Scan2File sends. The source keeps its
 * state (TWAIN states 4..7, capabilities, page frame, transfer mode) and hands over one image per
 * acquisition: a white page of the frame's size at 50 dpi with a border and, in the MICR clear
 * band, one bar per character of the page's MICR line. The MICR line (E13B or CMC7, after
 * MICR_TYPE in the driver's Pr2Tw.ini) carries the document number, counted up per page.
 * Transfers: file (BMP, JPEG, TIFF written with libgdiplus) and memory (RGB strips). Capability
 * containers are global memory of the kernel32 stand-in, so the application can lock them.
 */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <dlfcn.h>
#include <sys/stat.h>

#pragma pack(push, 2)
typedef struct { uint16_t MajorNum, MinorNum, Language, Country; char Info[34]; } TW_VERSION;
typedef struct {
    uint32_t Id; TW_VERSION Version; uint16_t ProtocolMajor, ProtocolMinor; uint32_t SupportedGroups;
    char Manufacturer[34], ProductFamily[34], ProductName[34];
} TW_IDENTITY;
typedef struct { uint16_t Cap, ConType; void *hContainer; } TW_CAPABILITY;
typedef struct { uint16_t ItemType; uint32_t Item; } TW_ONEVALUE;
typedef struct { uint16_t ItemType; uint32_t NumItems, CurrentIndex, DefaultIndex; uint16_t ItemList[2]; } TW_ENUMERATION2;
typedef struct { uint16_t ConditionCode, Reserved; } TW_STATUS;
typedef struct { uint16_t ShowUI, ModalUI; void *hParent; } TW_USERINTERFACE;
typedef struct { void *pEvent; uint16_t TWMessage; } TW_EVENT;
typedef struct { int16_t Whole; uint16_t Frac; } TW_FIX32;
typedef struct { TW_FIX32 Left, Top, Right, Bottom; } TW_FRAME;
typedef struct { TW_FRAME Frame; uint32_t DocumentNumber, PageNumber, FrameNumber; } TW_IMAGELAYOUT;
typedef struct {
    TW_FIX32 XResolution, YResolution; int32_t ImageWidth, ImageLength; int16_t SamplesPerPixel;
    int16_t BitsPerSample[8]; int16_t BitsPerPixel; uint16_t Planar; int16_t PixelType; uint16_t Compression;
} TW_IMAGEINFO;
typedef struct { uint16_t InfoID, ItemType, NumItems, ReturnCode; void *Item; } TW_INFO;
typedef struct { uint32_t NumInfos; TW_INFO Info[1]; } TW_EXTIMAGEINFO;
typedef struct { uint16_t Count; uint32_t EOJ; } TW_PENDINGXFERS;
typedef struct { char FileName[256]; uint16_t Format; int16_t VRefNum; } TW_SETUPFILEXFER;
typedef struct { uint32_t MinBufSize, MaxBufSize, Preferred; } TW_SETUPMEMXFER;
typedef struct { uint32_t Flags, Length; void *TheMem; } TW_MEMORY;
typedef struct {
    uint16_t Compression; uint32_t BytesPerRow, Columns, Rows, XOffset, YOffset, BytesWritten; TW_MEMORY Memory;
} TW_IMAGEMEMXFER;
#pragma pack(pop)

enum { RC_SUCCESS, RC_FAILURE, RC_CHECKSTATUS, RC_CANCEL, RC_DSEVENT, RC_NOTDSEVENT, RC_XFERDONE,
       RC_ENDOFLIST, RC_INFONOTSUPPORTED };
enum { CC_SUCCESS = 0, CC_BUMMER = 1, CC_NODS = 3, CC_BADVALUE = 10, CC_SEQERROR = 11,
       CC_CAPUNSUPPORTED = 13 };
#define DG_CONTROL 1
#define DG_IMAGE 2
#define MSG_GET 0x0001
#define MSG_GETDEFAULT 0x0003
#define MSG_SET 0x0006
#define MSG_RESET 0x0007
#define MSG_QUERYSUPPORT 0x0008
#define MSG_XFERREADY 0x0101
#define MSG_CLOSEDSOK 0x0103
#define MSG_OPENDSM 0x0301
#define MSG_CLOSEDSM 0x0302
#define MSG_OPENDS 0x0401
#define MSG_CLOSEDS 0x0402
#define MSG_USERSELECT 0x0403
#define MSG_DISABLEDS 0x0501
#define MSG_ENABLEDS 0x0502
#define MSG_ENABLEDSUIONLY 0x0503
#define MSG_PROCESSEVENT 0x0601
#define MSG_ENDXFER 0x0701
#define TWTY_INT16 1
#define TWTY_BOOL 6
#define TWON_ENUMERATION 4
#define TWON_ONEVALUE 5
#define MICR_INFOID 4675
#define DPI 50
#define INIDIR "/usr/share/Midetia/printers/Pr2/TWAIN"   /* Mono's CommonApplicationData */

/* global memory of the kernel32 stand-in, shared with the application */
static void *(*pGlobalAlloc)(int, int);
static void *(*pGlobalLock)(void *);
static int (*pGlobalUnlock)(void *);

static int dsm_open, app_id, enabled_uionly, micr_on = 0, xfercount = 1, xfermech = 0;
static int state;                 /* 0 closed, 4 open, 5 enabled, 6 transfer ready, 7 transferring */
static int pending, feeder = 1, autofeed = 0, docno = 0, cond = CC_SUCCESS;
static int frame_w = 21, frame_h = 30, row_next;
static TW_SETUPFILEXFER filexfer;
static unsigned char *page;       /* RGB rows of the page being transferred, 4-byte aligned */
static int page_w, page_h, page_stride;
static char micr_line[64];
static const TW_IDENTITY source = { 2, { 1, 0, 13, 1, "1.0" }, 2, 0, 3, "Midetia", "Printer", "PR2 TWAIN" };

__attribute__((constructor)) static void driver_setup(void)
{
    /* The driver's setup makes its settings folder; Pr2Tw.ini is then written by the settings. */
    mkdir("/usr/share/Midetia", 0755);
    mkdir("/usr/share/Midetia/printers", 0755);
    mkdir("/usr/share/Midetia/printers/Pr2", 0755);
    mkdir(INIDIR, 0755);
}

static int fail(int cc) { cond = cc; return RC_FAILURE; }

static int kernel32(void)
{
    if (!pGlobalAlloc) {
        void *k = dlopen("libkernel32.so", RTLD_NOW);
        if (!k) return 0;
        pGlobalAlloc = (void *(*)(int, int)) dlsym(k, "GlobalAlloc");
        pGlobalLock = (void *(*)(void *)) dlsym(k, "GlobalLock");
        pGlobalUnlock = (int (*)(void *)) dlsym(k, "GlobalUnlock");
    }
    return pGlobalAlloc && pGlobalLock && pGlobalUnlock;
}

static int micr_type(void)        /* MICR_TYPE of [COMMON] in Pr2Tw.ini: 1 E13B, 2 CMC7 */
{
    char line[256]; int t = 1, common = 0;
    FILE *f = fopen(INIDIR "/Pr2Tw.ini", "r");
    if (!f) return t;
    while (fgets(line, sizeof line, f)) {
        if (line[0] == '[') common = strncmp(line, "[COMMON]", 8) == 0;
        else if (common && strncmp(line, "MICR_TYPE=", 10) == 0) t = atoi(line + 10);
    }
    fclose(f);
    return t;
}

/* Scans the next document: the page image and its MICR line. */
static void scan_page(void)
{
    int x, y, i, n;
    docno++;
    if (micr_type() == 2)
        snprintf(micr_line, sizeof micr_line, "S3%07dS1 0012345678S5 %04d", docno * 7, docno);
    else
        snprintf(micr_line, sizeof micr_line, "T021000089T 0012345678O %04d", docno);
    page_w = frame_w * DPI * 100 / 254;
    page_h = frame_h * DPI * 100 / 254;
    page_stride = (page_w * 3 + 3) & ~3;
    free(page);
    page = malloc((size_t) page_stride * page_h);
    memset(page, 255, (size_t) page_stride * page_h);
    for (y = 0; y < page_h; y++)
        for (x = 0; x < page_w; x++) {
            unsigned char *p = page + (size_t) y * page_stride + x * 3;
            if (x < 3 || y < 3 || x >= page_w - 3 || y >= page_h - 3) p[0] = p[1] = p[2] = 0;
        }
    /* MICR clear band: one dark bar per character, its height after the character code */
    n = (int) strlen(micr_line);
    for (i = 0; i < n && 10 + i * 4 + 2 < page_w; i++)
        for (y = page_h - 12 - (micr_line[i] & 7); y < page_h - 8; y++)
            for (x = 10 + i * 4; x < 10 + i * 4 + 2; x++) {
                unsigned char *p = page + (size_t) y * page_stride + x * 3;
                p[0] = p[1] = p[2] = (micr_line[i] == ' ') ? 255 : 0;
            }
}

typedef struct { uint32_t d1; uint16_t d2, d3; uint8_t d4[8]; } CLSID;
typedef struct { uint32_t version; void *cb; int nothread, nocodecs; } GDIPINPUT;
extern int GdiplusStartup(unsigned long *, const GDIPINPUT *, void *);
extern int GdipCreateBitmapFromScan0(int, int, int, int, unsigned char *, void **);
extern int GdipBitmapSetPixel(void *, int, int, uint32_t);
extern int GdipSaveImageToFile(void *, const uint16_t *, const CLSID *, const void *);
extern int GdipDisposeImage(void *);

/* Writes the page to filexfer.FileName in filexfer.Format (TWFF_TIFF 0, BMP 2, JFIF 4). */
static int save_page(void)
{
    static const uint8_t tail[8] = { 0x9a, 0x73, 0x00, 0x00, 0xf8, 0x1e, 0xf3, 0x2e };
    CLSID enc = { 0x557cf400, 0x1a04, 0x11d3 };
    GDIPINPUT in = { 1, 0, 0, 0 };
    unsigned long token; void *bmp = NULL;
    uint16_t wname[260]; int i, y, rc;
    switch (filexfer.Format) {
    case 0: enc.d1 += 5; break;
    case 2: break;
    case 4: enc.d1 += 1; break;
    default: return 0;
    }
    memcpy(enc.d4, tail, 8);
    for (i = 0; filexfer.FileName[i] && i < 259; i++)
        wname[i] = filexfer.FileName[i] == '\\' ? '/' : (unsigned char) filexfer.FileName[i];
    wname[i] = 0;
    GdiplusStartup(&token, &in, NULL);
    /* libgdiplus reads 24-bit memory handed to it with 4 bytes a pixel: its own bitmap takes the pixels */
    rc = GdipCreateBitmapFromScan0(page_w, page_h, 0, 0x21808 /* 24bpp RGB */, NULL, &bmp);
    for (y = 0; rc == 0 && y < page_h; y++)
        for (i = 0; rc == 0 && i < page_w; i++) {
            unsigned char *p = page + (size_t) y * page_stride + i * 3;
            rc = GdipBitmapSetPixel(bmp, i, y, 0xff000000u | p[0] << 16 | p[1] << 8 | p[2]);
        }
    if (rc == 0) rc = GdipSaveImageToFile(bmp, wname, &enc, NULL);
    if (bmp) GdipDisposeImage(bmp);
    return rc == 0;
}

static void *container(int contype, int type, uint32_t value)
{
    void *h = pGlobalAlloc(0, sizeof(TW_ENUMERATION2));
    void *p = pGlobalLock(h);
    if (contype == TWON_ENUMERATION) {
        TW_ENUMERATION2 e = { type, 2, value ? 1 : 0, 1, { 0, 1 } };
        memcpy(p, &e, sizeof e);
    } else {
        TW_ONEVALUE o = { type, value };
        memcpy(p, &o, sizeof o);
    }
    pGlobalUnlock(h);
    return h;
}

static int capability(uint16_t msg, TW_CAPABILITY *cap)
{
    int *var = NULL, value = 0, contype = TWON_ONEVALUE, type = TWTY_BOOL;
    switch (cap->Cap) {
    case 0x0001: var = &xfercount; type = TWTY_INT16; break;     /* CAP_XFERCOUNT */
    case 0x0103: var = &xfermech; type = 4; break;               /* ICAP_XFERMECH */
    case 0x1002: var = &feeder; break;                           /* CAP_FEEDERENABLED */
    case 0x1003: value = 1; break;                               /* CAP_FEEDERLOADED */
    case 0x1007: var = &autofeed; break;                         /* CAP_AUTOFEED */
    case 0x1009: value = 0; break;                               /* CAP_FEEDPAGE */
    case 0x100f: value = 1; contype = TWON_ENUMERATION; break;   /* CAP_DEVICEONLINE */
    case 0x1036: value = 1; break;                               /* CAP_ENABLEDSUIONLY */
    case 0x1058: var = &micr_on; break;                          /* CAP_MICRENABLED */
    default: return fail(CC_CAPUNSUPPORTED);
    }
    if (msg == MSG_QUERYSUPPORT) {
        cap->ConType = TWON_ONEVALUE;
        cap->hContainer = container(TWON_ONEVALUE, 2, var ? 0x0f : 0x07);  /* GET.. | SET | RESET */
        return RC_SUCCESS;
    }
    if (msg == MSG_GET) {
        cap->ConType = contype;
        cap->hContainer = container(contype, type, var ? (uint32_t) *var : (uint32_t) value);
        return RC_SUCCESS;
    }
    if (msg == MSG_SET && var) {
        TW_ONEVALUE o;
        if (state != 4 || !cap->hContainer) return fail(CC_SEQERROR);
        memcpy(&o, pGlobalLock(cap->hContainer), sizeof o);
        pGlobalUnlock(cap->hContainer);
        value = o.ItemType == TWTY_INT16 ? (int16_t) o.Item : (int) o.Item;
        if (var == &xfermech && (value < 0 || value > 2)) return fail(CC_BADVALUE);
        *var = value;
        return RC_SUCCESS;
    }
    return fail(CC_BADVALUE);
}

static int image_info(TW_IMAGEINFO *ii)
{
    int i;
    if (state < 6) return fail(CC_SEQERROR);
    memset(ii, 0, sizeof *ii);
    ii->XResolution.Whole = ii->YResolution.Whole = DPI;
    ii->ImageWidth = page_w;
    ii->ImageLength = page_h;
    ii->SamplesPerPixel = 3;
    for (i = 0; i < 3; i++) ii->BitsPerSample[i] = 8;
    ii->BitsPerPixel = 24;
    ii->PixelType = 2;            /* TWPT_RGB */
    return RC_SUCCESS;
}

static int memory_strip(TW_IMAGEMEMXFER *mx)
{
    int rows;
    if (xfermech != 2 || state < 6) return fail(CC_SEQERROR);
    if (state == 6) row_next = 0;
    state = 7;
    rows = (int) (mx->Memory.Length / page_stride);
    if (rows > page_h - row_next) rows = page_h - row_next;
    if (rows <= 0 || !mx->Memory.TheMem) return fail(CC_BADVALUE);
    memcpy(mx->Memory.TheMem, page + (size_t) row_next * page_stride, (size_t) rows * page_stride);
    mx->Compression = 0;
    mx->BytesPerRow = page_stride;
    mx->Columns = page_w;
    mx->Rows = rows;
    mx->XOffset = 0;
    mx->YOffset = row_next;
    mx->BytesWritten = rows * page_stride;
    row_next += rows;
    return row_next >= page_h ? RC_XFERDONE : RC_SUCCESS;
}

static int ext_image_info(TW_EXTIMAGEINFO *ei)
{
    uint32_t i;
    if (state != 7) return fail(CC_SEQERROR);
    for (i = 0; i < ei->NumInfos; i++) {
        TW_INFO *in = &ei->Info[i];
        if (in->InfoID == MICR_INFOID && micr_on && in->Item) {
            strcpy((char *) in->Item, micr_line);      /* the application's buffer holds 128 bytes */
            in->ItemType = 12;                          /* TWTY_STR255 */
            in->NumItems = 1;
            in->ReturnCode = RC_SUCCESS;
        } else {
            in->NumItems = 0;
            in->ReturnCode = RC_INFONOTSUPPORTED;
        }
    }
    return RC_SUCCESS;
}

static int source_entry(uint16_t dat, uint16_t msg, void *data)
{
    switch (dat) {
    case 0x0001: return capability(msg, (TW_CAPABILITY *) data);
    case 0x0002: {                                                   /* DAT_EVENT */
        TW_EVENT *ev = (TW_EVENT *) data;
        if (state == 5 && enabled_uionly) { ev->TWMessage = MSG_CLOSEDSOK; return RC_DSEVENT; }
        if (state == 5 && pending) { state = 6; scan_page(); ev->TWMessage = MSG_XFERREADY; return RC_DSEVENT; }
        ev->TWMessage = 0;
        return RC_NOTDSEVENT;
    }
    case 0x0005: {                                                   /* DAT_PENDINGXFERS */
        TW_PENDINGXFERS *px = (TW_PENDINGXFERS *) data;
        if (msg == MSG_ENDXFER) {
            if (state < 6) return fail(CC_SEQERROR);
            pending = 0;      /* one document per acquisition */
            state = 5;
        } else if (msg == MSG_RESET) {
            pending = 0;
            if (state > 5) state = 5;
        }
        px->Count = (uint16_t) pending;
        px->EOJ = 0;
        return RC_SUCCESS;
    }
    case 0x0006: {                                                   /* DAT_SETUPMEMXFER */
        TW_SETUPMEMXFER *sm = (TW_SETUPMEMXFER *) data;
        if (state < 4) return fail(CC_SEQERROR);
        sm->MinBufSize = page_stride;
        sm->MaxBufSize = sm->Preferred = page_stride * page_h;
        return RC_SUCCESS;
    }
    case 0x0007:                                                     /* DAT_SETUPFILEXFER */
        if (msg == MSG_SET) memcpy(&filexfer, data, sizeof filexfer);
        else memcpy(data, &filexfer, sizeof filexfer);
        return RC_SUCCESS;
    case 0x0009: {                                                   /* DAT_USERINTERFACE */
        if (msg == MSG_DISABLEDS) { if (state >= 5) state = 4; return RC_SUCCESS; }
        if (state != 4) return fail(CC_SEQERROR);
        state = 5;
        enabled_uionly = msg == MSG_ENABLEDSUIONLY;
        pending = msg == MSG_ENABLEDS && xfercount != 0;
        return RC_SUCCESS;
    }
    case 0x0101: return image_info((TW_IMAGEINFO *) data);
    case 0x0102: {                                                   /* DAT_IMAGELAYOUT */
        TW_IMAGELAYOUT *il = (TW_IMAGELAYOUT *) data;
        if (msg != MSG_SET) return fail(CC_BADVALUE);
        if (il->Frame.Right.Whole - il->Frame.Left.Whole <= 0 || il->Frame.Bottom.Whole - il->Frame.Top.Whole <= 0)
            return fail(CC_BADVALUE);
        frame_w = il->Frame.Right.Whole - il->Frame.Left.Whole;
        frame_h = il->Frame.Bottom.Whole - il->Frame.Top.Whole;
        return RC_SUCCESS;
    }
    case 0x0103: return memory_strip((TW_IMAGEMEMXFER *) data);
    case 0x0105:                                                     /* DAT_IMAGEFILEXFER */
        if (xfermech != 1 || state != 6) return fail(CC_SEQERROR);
        state = 7;
        return save_page() ? RC_XFERDONE : fail(CC_BUMMER);
    case 0x010b: return ext_image_info((TW_EXTIMAGEINFO *) data);
    }
    return fail(CC_BADVALUE);
}

uint16_t DSM_Entry(TW_IDENTITY *origin, TW_IDENTITY *dest, uint32_t dg, uint16_t dat, uint16_t msg, void *data)
{
    TW_IDENTITY *id = (TW_IDENTITY *) data;
    if (dat == 0x0008) {                                             /* DAT_STATUS */
        ((TW_STATUS *) data)->ConditionCode = (uint16_t) cond;
        cond = CC_SUCCESS;
        return RC_SUCCESS;
    }
    if (dest)
        return dsm_open && state >= 4 && dest->Id == source.Id ? source_entry(dat, msg, data) : fail(CC_BADVALUE);
    if (dat == 0x0004) {                                             /* DAT_PARENT */
        if (msg == MSG_OPENDSM) {
            if (dsm_open || !kernel32()) return fail(CC_SEQERROR);
            dsm_open = 1;
            origin->Id = ++app_id + 100;
            return RC_SUCCESS;
        }
        if (msg == MSG_CLOSEDSM && dsm_open) { dsm_open = 0; state = 0; return RC_SUCCESS; }
        return fail(CC_SEQERROR);
    }
    if (dat != 0x0003 || !dsm_open) return fail(CC_SEQERROR);        /* DAT_IDENTITY */
    switch (msg) {
    case MSG_GETDEFAULT:
    case MSG_USERSELECT:        /* the only source there is */
        *id = source;
        return RC_SUCCESS;
    case MSG_OPENDS:
        if (id->Id != source.Id || strcmp(id->ProductName, source.ProductName) != 0) return fail(CC_NODS);
        if (state >= 4) return fail(CC_SEQERROR);
        state = 4;
        xfercount = 1; xfermech = 0; micr_on = 0; autofeed = 0;
        return RC_SUCCESS;
    case MSG_CLOSEDS:
        if (state != 4) return fail(CC_SEQERROR);
        state = 0;
        return RC_SUCCESS;
    }
    return fail(CC_BADVALUE);
}
