/*
 * Shared by the Windows DLL stand-ins (kernel32, user32, shell32) and the pr2w32/Jpeg2Pdf ones:
 * the journal of calls (to the file named by WIN32_LOG), text in code page 1252 and Windows paths
 * turned into paths of this system. Define JOURNAL_LIB to the library's name before including it.
 */
#ifndef WINPATH_H
#define WINPATH_H
#pragma GCC diagnostic ignored "-Wformat-truncation"
#include <ctype.h>
#include <dirent.h>
#include <limits.h>
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/stat.h>
#include <time.h>
#include <unistd.h>

#ifdef JOURNAL_LIB
static void journal(const char *fmt, ...)
{
    const char *log = getenv("WIN32_LOG");
    FILE *f;
    va_list ap;
    time_t t = time(NULL);
    char ts[32];
    if (!log || !*log || !(f = fopen(log, "a")))
        return;
    strftime(ts, sizeof ts, "%Y-%m-%d %H:%M:%S", localtime(&t));
    fprintf(f, "%s " JOURNAL_LIB " ", ts);
    va_start(ap, fmt);
    vfprintf(f, fmt, ap);
    va_end(ap);
    fputc('\n', f);
    fclose(f);
}

#endif

/* ---- text as Windows passes it ----
   Mono hands ANSI text over in UTF-8 and reads it back as UTF-8, where Windows passes the bytes of
   code page 1252: the program's text is turned into 1252 before a stand-in acts on it, and text or
   a Char buffer handed back carries its 1252 characters in UTF-8. */
static const unsigned short cp1252[32] = {
    0x20AC, 0x81, 0x201A, 0x192, 0x201E, 0x2026, 0x2020, 0x2021, 0x2C6, 0x2030, 0x160, 0x2039, 0x152, 0x8D, 0x17D, 0x8F,
    0x90, 0x2018, 0x2019, 0x201C, 0x201D, 0x2022, 0x2013, 0x2014, 0x2DC, 0x2122, 0x161, 0x203A, 0x153, 0x9D, 0x17E, 0x178};

/* The first `chars` characters (all when < 0) of the program's text, in code page 1252 (what is
   no UTF-8 stays as it is, what 1252 lacks becomes '?'); *n gets the count. The caller frees it. */
static char *ansi(const char *in, int chars, int *n)
{
    const unsigned char *p = (const unsigned char *)(in ? in : "");
    char *out = malloc(strlen((const char *)p) + 1);
    unsigned c;
    int k, i;
    for (*n = 0; out && *p && (chars < 0 || *n < chars); p += k + 1) {
        c = *p;
        k = c >= 0xC2 && c < 0xE0 ? 1 : c >= 0xE0 && c < 0xF0 ? 2 : c >= 0xF0 && c < 0xF5 ? 3 : 0;
        for (i = 1; i <= k; i++)
            if ((p[i] & 0xC0) != 0x80)
                k = 0;
        if (k) {
            c &= 0x7F >> (k + 1);
            for (i = 1; i <= k; i++)
                c = c << 6 | (p[i] & 0x3F);
            for (i = 0; c >= 0x100 && i < 32 && cp1252[i] != c; i++)
                ;
            c = c < 0x100 ? c : i < 32 ? 0x80 + i : '?';
        }
        out[(*n)++] = (char)c;
    }
    if (out)
        out[*n] = 0;
    return out;
}

/* n bytes of code page 1252 as UTF-8 into out, whole characters within its size, a NUL after them
   where there is room; gives the count of characters. */
static int utf8(const char *in, int n, char *out, int size)
{
    int i, o = 0;
    for (i = 0; i < n; i++) {
        unsigned c = (unsigned char)in[i];
        if (c >= 0x80 && c < 0xA0)
            c = cp1252[c - 0x80];
        if (o + (c < 0x80 ? 1 : c < 0x800 ? 2 : 3) > size)
            break;
        if (c < 0x80)
            out[o++] = (char)c;
        else if (c < 0x800)
            out[o++] = (char)(0xC0 | c >> 6), out[o++] = (char)(0x80 | (c & 0x3F));
        else
            out[o++] = (char)(0xE0 | c >> 12), out[o++] = (char)(0x80 | (c >> 6 & 0x3F)), out[o++] = (char)(0x80 | (c & 0x3F));
    }
    if (o < size)
        out[o] = 0;
    return i;
}

/* ---- paths ---- */

/* Finds each missing component of p by a case-blind match in its folder, as Windows would. */
static void fix_case(char *p)
{
    struct stat st;
    char *s;
    if (p[0] != '/' || stat(p, &st) == 0)
        return;
    for (s = p + 1;; s++) {
        if (*s == '/' || *s == 0) {
            char save = *s, *name;
            *s = 0;
            if (s[-1] != '/' && lstat(p, &st) != 0) {
                DIR *d;
                struct dirent *e;
                name = strrchr(p, '/');
                *name = 0;
                d = opendir(name == p ? "/" : p);
                *name = '/';
                while (d && (e = readdir(d)))
                    if (strcasecmp(e->d_name, name + 1) == 0) {
                        memcpy(name + 1, e->d_name, strlen(e->d_name));
                        break;
                    }
                if (d)
                    closedir(d);
                if (lstat(p, &st) != 0) {
                    *s = save;
                    return;
                }
            }
            *s = save;
            if (!save)
                return;
        }
    }
}

/* Turns a Windows path into one of this system; a drive root lies under WIN32_DRIVE (default the
   user's home folder). bare_dir: folder for a name without any folder. */
static void winpath(const char *in, char *out, const char *bare_dir)
{
    const char *drive = getenv("WIN32_DRIVE");
    char tmp[PATH_MAX], *c;
    int rooted = 0;
    if (!drive && !(drive = getenv("HOME")))
        drive = ".";
    if (!in)
        in = "";
    if (isalpha((unsigned char)in[0]) && in[1] == ':') {
        in += 2;
        rooted = in[0] == '\\' || in[0] == '/';
    } else if (in[0] == '\\' && in[1] != '\\')
        rooted = 1;
    snprintf(tmp, sizeof tmp, "%s", in);
    for (c = tmp; *c; c++)
        if (*c == '\\')
            *c = '/';
    if (rooted)
        snprintf(out, PATH_MAX, "%s%s", drive, tmp);
    else if (bare_dir && *tmp && !strchr(tmp, '/'))
        snprintf(out, PATH_MAX, "%s/%s/%s", drive, bare_dir, tmp);
    else
        snprintf(out, PATH_MAX, "%s", tmp);
    if (out[0] != '/') {
        char cwd[PATH_MAX];
        if (getcwd(cwd, sizeof cwd)) {
            snprintf(tmp, sizeof tmp, "%s/%s", cwd, out);
            snprintf(out, PATH_MAX, "%s", tmp);
        }
    }
    fix_case(out);
}

#endif
