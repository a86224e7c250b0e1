/*
 * Stand-in for the Windows kernel32.dll, with the entry points the suite calls:
 * INI files (GetPrivateProfile*A, WritePrivateProfileStringA) really read and written, their
 * values in code page 1252 as on Windows (Mono's UTF-8 turned into it and back, counts in characters);
 * Sleep; Global* memory below 2 GB so that a 32-bit Integer can hold its address;
 * CreateFileA/ReadFile/WriteFile/WriteFileEx/FlushFileBuffers/CloseHandle on a small handle
 * table; the language library (a plain text file, one NAME=value a line, "\n" = CR LF) served
 * through LoadLibraryA/FindResourceA/LoadResource/LockResource/SizeofResource;
 * CreateProcessA starting a .exe of the suite under mono, WaitForSingleObject on it;
 * lstrcpynA, GetUserDefaultUILanguage (PR2_UILANG overrides 0x0409),
 * GetVersionExA, GetCurrentProcess.
 * Windows paths: '\' becomes '/', names are matched without regard to case, and a path rooted
 * at a drive ("C:\..." or "\...") lies under the folder named by WIN32_DRIVE (default the home folder).
 * The last error is handed back through errno, where Mono picks it up for Err.LastDllError.
 * CreateProcessA is journaled to the file named by WIN32_LOG.
 */
#define _GNU_SOURCE
#pragma GCC diagnostic ignored "-Wformat-truncation"
#include <ctype.h>
#include <dirent.h>
#include <errno.h>
#include <fcntl.h>
#include <signal.h>
#include <limits.h>
#include <spawn.h>
#include <stdarg.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/mman.h>
#include <sys/stat.h>
#include <sys/wait.h>
#include <time.h>
#include <unistd.h>

extern char **environ;

#define ERROR_FILE_NOT_FOUND 2
#define ERROR_PATH_NOT_FOUND 3
#define ERROR_ACCESS_DENIED 5
#define ERROR_INVALID_HANDLE 6
#define ERROR_NOT_ENOUGH_MEMORY 8
#define ERROR_FILE_EXISTS 80
#define ERROR_INVALID_PARAMETER 87
#define ERROR_ALREADY_EXISTS 183
#define ERROR_DIRECTORY 267
#define ERROR_RESOURCE_TYPE_NOT_FOUND 1813
#define ERROR_RESOURCE_NAME_NOT_FOUND 1814

#define JOURNAL_LIB "kernel32"
#include "winpath.h"

static int win_error(int e)
{
    switch (e) {
    case ENOENT: return ERROR_FILE_NOT_FOUND;
    case ENOTDIR: return ERROR_PATH_NOT_FOUND;
    case EACCES: case EPERM: case EROFS: return ERROR_ACCESS_DENIED;
    case EEXIST: return ERROR_FILE_EXISTS;
    case ENOMEM: return ERROR_NOT_ENOUGH_MEMORY;
    default: return ERROR_INVALID_PARAMETER;
    }
}

static char *read_all(const char *path, size_t *len)
{
    FILE *f = fopen(path, "rb");
    char *buf = NULL;
    size_t cap = 0, n = 0, r;
    if (!f)
        return NULL;
    do {
        if (n + 4096 + 1 > cap) {
            cap = (n + 4096 + 1) * 2;
            buf = realloc(buf, cap);
        }
        r = fread(buf + n, 1, cap - n - 1, f);
        n += r;
    } while (r > 0);
    fclose(f);
    buf[n] = 0;
    *len = n;
    return buf;
}

/* ---- INI files ---- */

typedef struct {
    char **line;
    int n, cap, crlf;
} ini_t;

static void ini_add(ini_t *f, int at, const char *s)
{
    if (f->n == f->cap) {
        f->cap = f->cap ? f->cap * 2 : 64;
        f->line = realloc(f->line, f->cap * sizeof(char *));
    }
    memmove(f->line + at + 1, f->line + at, (f->n - at) * sizeof(char *));
    f->line[at] = strdup(s);
    f->n++;
}

static void ini_del(ini_t *f, int at)
{
    free(f->line[at]);
    memmove(f->line + at, f->line + at + 1, (f->n - at - 1) * sizeof(char *));
    f->n--;
}

static int ini_load(ini_t *f, const char *path)
{
    size_t len;
    char *buf = read_all(path, &len), *s, *e;
    memset(f, 0, sizeof *f);
    f->crlf = 1;
    if (!buf)
        return 0;
    f->crlf = strstr(buf, "\r\n") != NULL || len == 0;
    for (s = buf; *s; s = e + 1) {
        e = strchr(s, '\n');
        if (!e)
            e = s + strlen(s);
        if (e > s && e[-1] == '\r')
            e[-1] = 0;
        if (*e == 0 && e == s)
            break;
        {
            char save = *e;
            *e = 0;
            ini_add(f, f->n, s);
            if (!save)
                break;
        }
    }
    free(buf);
    return 1;
}

static void ini_free(ini_t *f)
{
    while (f->n)
        ini_del(f, f->n - 1);
    free(f->line);
}

static char *trim(char *s)
{
    char *e;
    while (*s == ' ' || *s == '\t')
        s++;
    e = s + strlen(s);
    while (e > s && (e[-1] == ' ' || e[-1] == '\t' || e[-1] == '\r'))
        *--e = 0;
    return s;
}

/* Section name of line i into out, or 0 when the line is no section header. */
static int ini_section(const ini_t *f, int i, char *out, size_t n)
{
    char buf[1024], *s, *e;
    snprintf(buf, sizeof buf, "%s", f->line[i]);
    s = trim(buf);
    if (*s != '[' || !(e = strchr(s, ']')))
        return 0;
    *e = 0;
    snprintf(out, n, "%s", trim(s + 1));
    return 1;
}

/* Key of line i into out (value into val when given), or 0 when the line holds no key. */
static int ini_key(const ini_t *f, int i, char *out, size_t n, char *val, size_t vn)
{
    char buf[4096], *s, *eq;
    snprintf(buf, sizeof buf, "%s", f->line[i]);
    s = trim(buf);
    if (!*s || *s == ';' || *s == '[')
        return 0;
    eq = strchr(s, '=');
    if (eq)
        *eq = 0;
    snprintf(out, n, "%s", trim(s));
    if (val) {
        char *v = eq ? trim(eq + 1) : "";
        size_t l = strlen(v);
        if (l >= 2 && (v[0] == '"' || v[0] == '\'') && v[l - 1] == v[0]) {
            v[l - 1] = 0;
            v++;
        }
        snprintf(val, vn, "%s", v);
    }
    return 1;
}

/* Line index of the header of section, or -1. */
static int ini_find_section(const ini_t *f, const char *sec)
{
    char name[1024];
    int i;
    for (i = 0; i < f->n; i++)
        if (ini_section(f, i, name, sizeof name) && strcasecmp(name, sec) == 0)
            return i;
    return -1;
}

/* Line index of key in the section whose header is at line h, or -1. */
static int ini_find_key(const ini_t *f, int h, const char *key)
{
    char name[1024];
    int i;
    for (i = h + 1; i < f->n; i++) {
        if (ini_section(f, i, name, sizeof name))
            break;
        if (ini_key(f, i, name, sizeof name, NULL, 0) && strcasecmp(name, key) == 0)
            return i;
    }
    return -1;
}

/* Copies a NUL-separated list of names, as the Windows call returns it. */
static int put_list(char *buf, int size, char **names, int count)
{
    int used = 0, i;
    for (i = 0; i < count; i++) {
        int l = (int)strlen(names[i]);
        if (used + l + 2 > size) {
            if (size >= 2) {
                int room = size - 2 - used;
                if (room > 0) {
                    memcpy(buf + used, names[i], room);
                    used += room;
                }
                buf[size - 2] = buf[size - 1] = 0;
                return size - 2;
            }
            buf[0] = 0;
            return 0;
        }
        memcpy(buf + used, names[i], l + 1);
        used += l + 1;
    }
    buf[used] = 0;
    if (used == 0 && size > 1)
        buf[1] = 0;
    return used;
}

int GetPrivateProfileStringA(const char *app, const char *key, const char *def, char *buf, int size, const char *file)
{
    char path[PATH_MAX], name[1024], val[4096];
    const char *res = NULL;
    char **names = NULL;
    int count = 0, i, h, r, err = 0;
    ini_t f;
    if (!buf || size <= 0)
        return 0;
    winpath(file, path, "Windows");
    if (!ini_load(&f, path))
        err = ERROR_FILE_NOT_FOUND;
    if (!app || !key) {
        h = app ? ini_find_section(&f, app) : -1;
        names = calloc(f.n + 1, sizeof(char *));
        for (i = app ? (h < 0 ? f.n : h + 1) : 0; i < f.n; i++) {
            if (ini_section(&f, i, name, sizeof name)) {
                if (app)
                    break;
                names[count++] = strdup(name);
            } else if (app && ini_key(&f, i, name, sizeof name, NULL, 0))
                names[count++] = strdup(name);
        }
        r = put_list(buf, size, names, count);
        while (count)
            free(names[--count]);
        free(names);
        ini_free(&f);
        if (err)
            errno = err;
        return r;
    }
    h = ini_find_section(&f, app);
    i = h < 0 ? -1 : ini_find_key(&f, h, key);
    if (i >= 0) {
        ini_key(&f, i, name, sizeof name, val, sizeof val);
        res = val;
    } else {
        char *e, *d = ansi(def, -1, &r);
        snprintf(val, sizeof val, "%s", d ? d : "");
        free(d);
        e = val + strlen(val);
        while (e > val && e[-1] == ' ')
            *--e = 0;
        res = val;
        if (!err)
            err = ERROR_FILE_NOT_FOUND;
    }
    /* The value, code page 1252 in the file, goes back in UTF-8; the count is in characters. */
    buf[size - 1] = 0;
    r = utf8(res, (int)strlen(res), buf, size - 1);
    ini_free(&f);
    if (err)
        errno = err;
    return r;
}

int GetPrivateProfileIntA(const char *app, const char *key, int def, const char *file)
{
    char buf[64], *s = buf;
    long v = 0;
    int neg = 0;
    if (GetPrivateProfileStringA(app, key, "", buf, sizeof buf, file) == 0)
        return def;
    while (*s == ' ' || *s == '\t')
        s++;
    if (*s == '-' || *s == '+')
        neg = *s++ == '-';
    if (s[0] == '0' && (s[1] == 'x' || s[1] == 'X'))
        v = strtoul(s + 2, NULL, 16);
    else
        while (isdigit((unsigned char)*s))
            v = v * 10 + (*s++ - '0');
    return (int)(neg ? -v : v);
}

int WritePrivateProfileStringA(const char *app, const char *key, const char *str, const char *file)
{
    char path[PATH_MAX], line[8192], name[1024];
    ini_t f;
    int h, i, ok = 1;
    FILE *out;
    if (!app) {
        errno = ERROR_INVALID_PARAMETER;
        return !key && !str;
    }
    winpath(file, path, "Windows");
    ini_load(&f, path);
    h = ini_find_section(&f, app);
    if (!key) {
        if (h >= 0) {
            ini_del(&f, h);
            while (h < f.n && !ini_section(&f, h, name, sizeof name))
                ini_del(&f, h);
        }
    } else {
        int n;
        char *v = ansi(str, -1, &n);   /* the file holds code page 1252, as on Windows */
        i = h < 0 ? -1 : ini_find_key(&f, h, key);
        snprintf(line, sizeof line, "%s=%s", key, v ? v : "");
        free(v);
        if (!str) {
            if (i >= 0)
                ini_del(&f, i);
        } else if (i >= 0) {
            free(f.line[i]);
            f.line[i] = strdup(line);
        } else if (h >= 0) {
            /* after the section's last non-blank line */
            int last = h;
            for (i = h + 1; i < f.n && !ini_section(&f, i, name, sizeof name); i++) {
                char *t = strdup(f.line[i]);
                if (*trim(t))
                    last = i;
                free(t);
            }
            ini_add(&f, last + 1, line);
        } else {
            char hdr[1100];
            if (f.n > 0) {
                char *t = strdup(f.line[f.n - 1]);
                if (*trim(t))
                    ini_add(&f, f.n, "");
                free(t);
            }
            snprintf(hdr, sizeof hdr, "[%s]", app);
            ini_add(&f, f.n, hdr);
            ini_add(&f, f.n, line);
        }
    }
    out = fopen(path, "wb");
    if (!out) {
        int e = errno;
        ini_free(&f);
        errno = e == ENOENT ? ERROR_PATH_NOT_FOUND : win_error(e);
        return 0;
    }
    for (i = 0; i < f.n; i++)
        fprintf(out, "%s%s", f.line[i], f.crlf ? "\r\n" : "\n");
    if (fclose(out) != 0)
        ok = 0;
    ini_free(&f);
    return ok;
}

/* ---- Sleep ---- */

void Sleep(unsigned int ms)
{
    struct timespec ts = { ms / 1000, (long)(ms % 1000) * 1000000L };
    while (nanosleep(&ts, &ts) != 0 && errno == EINTR)
        ;
}

/* ---- global memory: the handle is the address of a fixed block below 2 GB ---- */

typedef struct {
    char *ptr;
    size_t maplen;
    int locks;
} gmem_t;
static gmem_t *gmem;
static int ngmem;

static int gmem_find(void *h)
{
    int i;
    for (i = 0; i < ngmem; i++)
        if (gmem[i].ptr == h)
            return i;
    return -1;
}

void *GlobalAlloc(int flags, int size)
{
    size_t maplen = ((size_t)(size > 0 ? size : 1) + 4095) & ~(size_t)4095;
    char *p = mmap(NULL, maplen, PROT_READ | PROT_WRITE, MAP_PRIVATE | MAP_ANONYMOUS | MAP_32BIT, -1, 0);
    if (p == MAP_FAILED || size < 0) {
        errno = ERROR_NOT_ENOUGH_MEMORY;
        return NULL;
    }
    gmem = realloc(gmem, (ngmem + 1) * sizeof *gmem);
    gmem[ngmem].ptr = p;
    gmem[ngmem].maplen = maplen;
    gmem[ngmem].locks = 0;
    ngmem++;
    return p;
}

void *GlobalLock(void *h)
{
    int i = gmem_find(h);
    if (!h)
        errno = ERROR_INVALID_HANDLE;
    if (i >= 0)
        gmem[i].locks++;
    return h;
}

/* Nonzero while the block stays locked, 0 once its lock count is down to nothing. */
int GlobalUnlock(void *h)
{
    int i = gmem_find(h);
    if (i < 0 || gmem[i].locks == 0) {
        errno = i < 0 ? ERROR_INVALID_HANDLE : 158; /* ERROR_NOT_LOCKED */
        return 0;
    }
    errno = 0; /* a count down to nothing is no error */
    return --gmem[i].locks;
}

void *GlobalFree(void *h)
{
    int i = gmem_find(h);
    if (i < 0) {
        errno = ERROR_INVALID_HANDLE;
        return h;
    }
    munmap(gmem[i].ptr, gmem[i].maplen);
    gmem[i] = gmem[--ngmem];
    return NULL;
}

/* ---- handles: files and processes, small values; -1 is INVALID_HANDLE_VALUE ---- */

enum { H_FREE, H_FILE, H_PROCESS, H_THREAD };
typedef struct {
    int type, fd, pid;
} handle_t;
#define NHANDLES 256
static handle_t handles[NHANDLES];

/* process exit seen by waitpid, by pid (a process and its thread handle share it) */
static int exited_pid[NHANDLES], nexited;

static int handle_new(int type, int fd, int pid)
{
    int i;
    for (i = 0; i < NHANDLES; i++)
        if (handles[i].type == H_FREE) {
            handles[i].type = type;
            handles[i].fd = fd;
            handles[i].pid = pid;
            return (i + 1) * 4;
        }
    return -1;
}

static handle_t *handle_get(int h)
{
    if (h <= 0 || h % 4 || h / 4 > NHANDLES || handles[h / 4 - 1].type == H_FREE)
        return NULL;
    return &handles[h / 4 - 1];
}

#define GENERIC_READ 0x80000000u
#define GENERIC_WRITE 0x40000000u

int CreateFileA(const char *name, unsigned int access, int share, int sec, int disp, int attr, int tmpl)
{
    char path[PATH_MAX];
    int flags, fd, existed, h;
    struct stat st;
    winpath(name, path, NULL);
    flags = (access & GENERIC_WRITE) ? ((access & GENERIC_READ) ? O_RDWR : O_WRONLY) : O_RDONLY;
    existed = stat(path, &st) == 0;
    switch (disp) {
    case 1: flags |= O_CREAT | O_EXCL; break;  /* CREATE_NEW */
    case 2: flags |= O_CREAT | O_TRUNC; break; /* CREATE_ALWAYS */
    case 3: break;                             /* OPEN_EXISTING */
    case 4: flags |= O_CREAT; break;           /* OPEN_ALWAYS */
    case 5: flags |= O_TRUNC; break;           /* TRUNCATE_EXISTING */
    default: errno = ERROR_INVALID_PARAMETER; return -1;
    }
    fd = open(path, flags | O_CLOEXEC, 0644);
    if (fd < 0) {
        int e = errno;
        errno = (e == ENOENT && disp != 3 && disp != 5) ? ERROR_PATH_NOT_FOUND : win_error(e);
        return -1;
    }
    h = handle_new(H_FILE, fd, 0);
    if (h < 0) {
        close(fd);
        errno = ERROR_NOT_ENOUGH_MEMORY;
        return -1;
    }
    errno = (existed && (disp == 2 || disp == 4)) ? ERROR_ALREADY_EXISTS : 0;
    return h;
}

/* ReadFile and WriteFile: one transfer on a file handle; done gets the bytes moved. */
static int file_io(int h, void *buf, int n, int *done, int writing)
{
    handle_t *e = handle_get(h);
    ssize_t r;
    if (done)
        *done = 0;
    if (!e || e->type != H_FILE) {
        errno = ERROR_INVALID_HANDLE;
        return 0;
    }
    r = writing ? write(e->fd, buf, n) : read(e->fd, buf, n);
    if (r < 0) {
        errno = win_error(errno);
        return 0;
    }
    if (done)
        *done = (int)r;
    return 1;
}

int ReadFile(int h, void *buf, int n, int *done, int ovl)
{
    return file_io(h, buf, n, done, 0);
}

int WriteFile(int h, const void *buf, int n, int *done, int ovl)
{
    return file_io(h, (void *)buf, n, done, 1);
}

/* Written at once; the completion routine is not queued (the callers pass none). */
int WriteFileEx(int h, const void *buf, int n, int *ovl, int routine)
{
    return WriteFile(h, buf, n, NULL, 0);
}

int FlushFileBuffers(int h)
{
    handle_t *e = handle_get(h);
    if (!e || e->type != H_FILE) {
        errno = ERROR_INVALID_HANDLE;
        return 0;
    }
    fsync(e->fd);
    return 1;
}

int CloseHandle(int h)
{
    handle_t *e = handle_get(h);
    if (h == -1)
        return 1; /* the pseudo handle of GetCurrentProcess */
    if (!e) {
        errno = ERROR_INVALID_HANDLE;
        return 0;
    }
    if (e->type == H_FILE)
        close(e->fd);
    e->type = H_FREE;
    return 1;
}

int GetCurrentProcess(void)
{
    return -1;
}

/* ---- processes ---- */

/* Folder of the running .exe (the first .exe on mono's command line), into dir. */
static int exe_dir(char *dir)
{
    char buf[8192], *s, *slash;
    int fd = open("/proc/self/cmdline", O_RDONLY), n;
    if (fd < 0)
        return 0;
    n = read(fd, buf, sizeof buf - 1);
    close(fd);
    if (n <= 0)
        return 0;
    buf[n] = 0;
    for (s = buf; s < buf + n; s += strlen(s) + 1) {
        size_t l = strlen(s);
        if (l > 4 && strcasecmp(s + l - 4, ".exe") == 0) {
            if (!realpath(s, dir))
                return 0;
            slash = strrchr(dir, '/');
            *slash = 0;
            return 1;
        }
    }
    return 0;
}

/* Splits a Windows command line: blanks separate, double quotes group. */
static int split_cmdline(const char *cmd, char **argv, int max)
{
    int n = 0;
    while (*cmd && n < max - 1) {
        char arg[4096];
        size_t l = 0;
        int q = 0;
        while (*cmd == ' ' || *cmd == '\t')
            cmd++;
        if (!*cmd)
            break;
        while (*cmd && (q || (*cmd != ' ' && *cmd != '\t'))) {
            if (*cmd == '"')
                q = !q;
            else if (l < sizeof arg - 1)
                arg[l++] = *cmd;
            cmd++;
        }
        arg[l] = 0;
        argv[n++] = strdup(arg);
    }
    argv[n] = NULL;
    return n;
}

typedef struct {
    int hProcess, hThread, dwProcessId, dwThreadId;
} PROCESS_INFORMATION;

int CreateProcessA(const char *app, const char *cmd, int pa, int ta, int inherit, int flags, int env,
                   const char *curdir, void *si, PROCESS_INFORMATION *pi)
{
    char *args[64], exe[PATH_MAX], full[PATH_MAX], dir[PATH_MAX], mono[PATH_MAX], *base;
    char *argv[70];
    int argc, i, rc, n;
    pid_t pid;
    struct stat st;
    posix_spawn_file_actions_t fa;

    if (app && !*app)
        app = NULL; /* as NULL: Mono cannot hand a Nothing string to a Declare's ByVal String */
    argc = split_cmdline(cmd ? cmd : "", args, 64);
    if (!app && argc == 0) {
        errno = ERROR_INVALID_PARAMETER;
        return 0;
    }
    winpath(app ? app : args[0], exe, NULL);
    base = strrchr(exe, '/');
    if (!strchr(base ? base : exe, '.'))
        strcat(exe, ".exe");
    /* a name without folder is looked for beside the running program, then in the current folder */
    if (!strchr(app ? app : args[0], '\\') && !strchr(app ? app : args[0], '/') && exe_dir(dir)) {
        snprintf(full, sizeof full, "%s%s", dir, base);
        fix_case(full);
        if (stat(full, &st) == 0)
            strcpy(exe, full);
    }
    if (stat(exe, &st) != 0 || !S_ISREG(st.st_mode) || !realpath(exe, full)) {
        journal("CreateProcessA \"%s\" -> not found", cmd ? cmd : app);
        for (i = 0; i < argc; i++)
            free(args[i]);
        errno = ERROR_FILE_NOT_FOUND;
        return 0;
    }
    dir[0] = 0;
    if (curdir && *curdir) {
        winpath(curdir, dir, NULL);
        if (stat(dir, &st) != 0 || !S_ISDIR(st.st_mode)) {
            journal("CreateProcessA \"%s\" dir \"%s\" -> no such folder", cmd ? cmd : app, curdir);
            for (i = 0; i < argc; i++)
                free(args[i]);
            errno = ERROR_DIRECTORY;
            return 0;
        }
    }
    n = readlink("/proc/self/exe", mono, sizeof mono - 1);
    mono[n > 0 ? n : 0] = 0;
    base = strrchr(mono, '/');
    if (n <= 0 || strncmp(base ? base + 1 : mono, "mono", 4) != 0)
        strcpy(mono, "mono");
    argv[0] = mono;
    argv[1] = full;
    for (i = 1, n = 2; i < argc; i++)
        argv[n++] = args[i];
    argv[n] = NULL;
    posix_spawn_file_actions_init(&fa);
    if (dir[0])
        posix_spawn_file_actions_addchdir_np(&fa, dir);
    rc = posix_spawnp(&pid, mono, &fa, NULL, argv, environ);
    posix_spawn_file_actions_destroy(&fa);
    journal("CreateProcessA \"%s\" dir \"%s\" -> %s %s, pid %d", cmd ? cmd : "", curdir ? curdir : "",
            mono, full, rc ? -1 : (int)pid);
    for (i = 0; i < argc; i++)
        free(args[i]);
    if (rc) {
        errno = win_error(rc);
        return 0;
    }
    pi->hProcess = handle_new(H_PROCESS, -1, pid);
    pi->hThread = handle_new(H_THREAD, -1, pid);
    pi->dwProcessId = pid;
    pi->dwThreadId = pid;
    return 1;
}

static int has_exited(int pid)
{
    int i, st;
    pid_t r;
    for (i = 0; i < nexited; i++)
        if (exited_pid[i] == pid)
            return 1;
    r = waitpid(pid, &st, WNOHANG);
    /* ECHILD: reaped elsewhere (Mono's own child handling), so ask whether it still runs */
    if (r == pid || (r < 0 && errno == ECHILD && kill(pid, 0) != 0)) {
        if (nexited < NHANDLES)
            exited_pid[nexited++] = pid;
        return 1;
    }
    return 0;
}

#define WAIT_OBJECT_0 0
#define WAIT_TIMEOUT 258

int WaitForSingleObject(int h, int ms)
{
    handle_t *e = handle_get(h);
    struct timespec t0, t;
    if (!e) {
        errno = ERROR_INVALID_HANDLE;
        return -1; /* WAIT_FAILED */
    }
    if (e->type == H_FILE)
        return WAIT_OBJECT_0;
    clock_gettime(CLOCK_MONOTONIC, &t0);
    for (;;) {
        if (has_exited(e->pid))
            return WAIT_OBJECT_0;
        clock_gettime(CLOCK_MONOTONIC, &t);
        if (ms != -1 && (t.tv_sec - t0.tv_sec) * 1000 + (t.tv_nsec - t0.tv_nsec) / 1000000 >= (unsigned)ms)
            return WAIT_TIMEOUT;
        Sleep(5);
    }
}

/* ---- the language library ---- */

typedef struct {
    char *block;        /* names and values, NUL-terminated, below 2 GB */
    size_t blocklen;
    int count;
    char **name, **value;
    int *size;
    int refs;           /* a file loaded again gets the same handle, as on Windows */
    char path[PATH_MAX];
} module_t;
#define NMODULES 16
static module_t modules[NMODULES];

static module_t *module_get(intptr_t h)
{
    intptr_t i = (h >> 20) - 1;
    if (h <= 0 || (h & 0xFFFFF) || i >= NMODULES || !modules[i].block)
        return NULL;
    return &modules[i];
}

void *LoadLibraryA(const char *file)
{
    char path[PATH_MAX], *text, *s, *e, *o;
    size_t len;
    module_t *m = NULL;
    int i;
    winpath(file, path, NULL);
    for (i = 0; i < NMODULES; i++)
        if (modules[i].block && strcmp(modules[i].path, path) == 0) {
            modules[i].refs++;
            return (void *)(intptr_t)((i + 1) << 20);
        }
    text = read_all(path, &len);
    if (!text) {
        errno = ERROR_FILE_NOT_FOUND;
        return NULL;
    }
    for (i = 0; i < NMODULES; i++)
        if (!modules[i].block) {
            m = &modules[i];
            break;
        }
    if (!m) {
        free(text);
        errno = ERROR_NOT_ENOUGH_MEMORY;
        return NULL;
    }
    /* each "\n" (2 bytes) becomes CR LF (2 bytes), so the text's size is enough */
    m->blocklen = (len + 1 + 4095) & ~(size_t)4095;
    m->block = mmap(NULL, m->blocklen, PROT_READ | PROT_WRITE, MAP_PRIVATE | MAP_ANONYMOUS | MAP_32BIT, -1, 0);
    if (m->block == MAP_FAILED) {
        m->block = NULL;
        free(text);
        errno = ERROR_NOT_ENOUGH_MEMORY;
        return NULL;
    }
    m->count = 0;
    m->refs = 1;
    snprintf(m->path, sizeof m->path, "%s", path);
    m->name = m->value = NULL;
    m->size = NULL;
    o = m->block;
    s = text;
    if ((unsigned char)s[0] == 0xEF && (unsigned char)s[1] == 0xBB && (unsigned char)s[2] == 0xBF)
        s += 3;
    for (; *s; s = e) {
        char *eq, *line = s, *p;
        e = strchr(s, '\n');
        e = e ? e + 1 : s + strlen(s);
        eq = memchr(line, '=', e - line);
        if (!eq || eq == line)
            continue;
        m->name = realloc(m->name, (m->count + 1) * sizeof(char *));
        m->value = realloc(m->value, (m->count + 1) * sizeof(char *));
        m->size = realloc(m->size, (m->count + 1) * sizeof(int));
        m->name[m->count] = o;
        memcpy(o, line, eq - line);
        o += eq - line;
        *o++ = 0;
        m->value[m->count] = o;
        for (p = eq + 1; p < e && *p != '\n' && *p != '\r'; p++) {
            if (p[0] == '\\' && p[1] == 'n') {
                *o++ = '\r';
                *o++ = '\n';
                p++;
            } else
                *o++ = *p;
        }
        m->size[m->count] = (int)(o - m->value[m->count]);
        *o++ = 0;
        m->count++;
    }
    free(text);
    return (void *)(intptr_t)((m - modules + 1) << 20);
}

int FreeLibrary(void *h)
{
    module_t *m = module_get((intptr_t)h);
    if (!m) {
        errno = ERROR_INVALID_HANDLE;
        return 0;
    }
    if (--m->refs > 0)
        return 1;
    munmap(m->block, m->blocklen);
    free(m->name);
    free(m->value);
    free(m->size);
    memset(m, 0, sizeof *m);
    return 1;
}

/* The language library holds one resource type, "CUSTOM". */
static int is_custom(const char *type)
{
    return (uintptr_t)type > 0xFFFF && strcasecmp(type, "CUSTOM") == 0;
}

void *FindResourceA(void *h, const char *name, const char *type)
{
    module_t *m = module_get((intptr_t)h);
    int i;
    if (!m) {
        errno = ERROR_INVALID_HANDLE;
        return NULL;
    }
    if (!is_custom(type)) {
        errno = ERROR_RESOURCE_TYPE_NOT_FOUND;
        return NULL;
    }
    if ((uintptr_t)name > 0xFFFF)
        for (i = 0; i < m->count; i++)
            if (strcasecmp(m->name[i], name) == 0)
                return (void *)((intptr_t)h | (i + 1));
    errno = ERROR_RESOURCE_NAME_NOT_FOUND;
    return NULL;
}

static int res_index(intptr_t res, module_t **m)
{
    int i = (int)(res & 0xFFFFF) - 1;
    *m = module_get(res & ~(intptr_t)0xFFFFF);
    if (!*m || i < 0 || i >= (*m)->count) {
        errno = ERROR_INVALID_HANDLE;
        return -1;
    }
    return i;
}

void *LoadResource(void *h, void *res)
{
    module_t *m;
    int i = res_index((intptr_t)res, &m);
    return i < 0 ? NULL : m->value[i];
}

void *LockResource(void *data)
{
    return data;
}

int SizeofResource(void *h, void *res)
{
    module_t *m;
    int i = res_index((intptr_t)res, &m);
    return i < 0 ? 0 : m->size[i];
}

/* ---- strings ---- */

char *lstrcpynA(char *dst, const char *src, int n)
{
    int i;
    if (!dst || n <= 0)
        return dst;
    for (i = 0; i < n - 1 && src && src[i]; i++)
        dst[i] = src[i];
    dst[i] = 0;
    return dst;
}

/* ---- system information ---- */

unsigned short GetUserDefaultUILanguage(void)
{
    const char *s = getenv("PR2_UILANG");
    return s && *s ? (unsigned short)strtol(s, NULL, 0) : 0x0409;
}

typedef struct {
    int dwOSVersionInfoSize, dwMajorVersion, dwMinorVersion, dwBuildNumber, dwPlatformId;
    char szCSDVersion[128];
} OSVERSIONINFOA;

/* Windows XP SP3, the system the suite was written for. The marshaller hands over the whole
   structure whatever its size field says (under Mono a Visual Basic Len() of it is not its
   marshalled size); only the OSVERSIONINFOEXA size adds the extended fields. */
int GetVersionExA(OSVERSIONINFOA *vi)
{
    if (!vi) {
        errno = ERROR_INVALID_PARAMETER;
        return 0;
    }
    vi->dwMajorVersion = 5;
    vi->dwMinorVersion = 1;
    vi->dwBuildNumber = 2600;
    vi->dwPlatformId = 2; /* VER_PLATFORM_WIN32_NT */
    memset(vi->szCSDVersion, 0, sizeof vi->szCSDVersion);
    strcpy(vi->szCSDVersion, "Service Pack 3");
    if (vi->dwOSVersionInfoSize == (int)sizeof(OSVERSIONINFOA) + 8) {
        short *ex = (short *)(vi + 1);
        ex[0] = 3; /* wServicePackMajor */
        ex[1] = 0;
        ex[2] = 0x100; /* wSuiteMask VER_SUITE_SINGLEUSERTS */
        ((unsigned char *)(ex + 3))[0] = 1; /* VER_NT_WORKSTATION */
        ((unsigned char *)(ex + 3))[1] = 0;
    }
    return 1;
}
