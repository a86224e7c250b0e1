/*
 * Shared by the Windows DLL stand-ins (kernel32, user32, shell32) and the pr2w32/Jpeg2Pdf ones:
 * the journal of calls (to the file named by WIN32_LOG) and Windows paths turned into paths of
 * this system. Define JOURNAL_LIB to the library's name before including it.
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
