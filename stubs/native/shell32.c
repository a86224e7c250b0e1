/*
 * Stand-in for the Windows shell32.dll, with the entry point the suite calls: ShellExecuteA
 * opens a document with the system's opener (xdg-open) where there is one, without waiting for
 * it; every call is journaled to the file named by WIN32_LOG. A result above 32 is success;
 * a missing file gives SE_ERR_FNF (2), a missing folder SE_ERR_PNF (3).
 */
#define _GNU_SOURCE
#pragma GCC diagnostic ignored "-Wformat-truncation"
#include <ctype.h>
#include <dirent.h>
#include <limits.h>
#include <spawn.h>
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/stat.h>
#include <sys/wait.h>
#include <time.h>
#include <unistd.h>

extern char **environ;

#define JOURNAL_LIB "shell32"
#include "winpath.h"


static int on_path(const char *prog)
{
    char buf[PATH_MAX], *p, *dir, *save;
    const char *path = getenv("PATH");
    if (!path)
        return 0;
    p = strdup(path);
    for (dir = strtok_r(p, ":", &save); dir; dir = strtok_r(NULL, ":", &save)) {
        snprintf(buf, sizeof buf, "%s/%s", dir, prog);
        if (access(buf, X_OK) == 0) {
            free(p);
            return 1;
        }
    }
    free(p);
    return 0;
}

int ShellExecuteA(int hwnd, const char *op, const char *file, const char *params, const char *dir, int show)
{
    char path[PATH_MAX], wd[PATH_MAX] = "", full[PATH_MAX * 2], *slash;
    struct stat st;
    int rc = 42;
    if (dir && *dir) {
        winpath(dir, wd, NULL);
        if (stat(wd, &st) != 0 || !S_ISDIR(st.st_mode)) {
            journal("ShellExecuteA %s \"%s\" dir \"%s\" -> 3 (no such folder)", op ? op : "(default)", file ? file : "", dir);
            return 3;
        }
    }
    winpath(file ? file : "", path, NULL);
    if (path[0] != '/' && wd[0])
        snprintf(full, sizeof full, "%s/%s", wd, path);
    else
        snprintf(full, sizeof full, "%s", path);
    if (!path[0] || stat(full, &st) != 0) {
        slash = strrchr(full, '/');
        if (slash)
            *slash = 0;
        rc = (slash && full[0] && stat(full, &st) != 0) ? 3 : 2;
        if (slash)
            *slash = '/';
        journal("ShellExecuteA %s \"%s\" -> %d (not found)", op ? op : "(default)", file ? file : "", rc);
        return rc;
    }
    if ((!op || !*op || !strcasecmp(op, "open")) && on_path("xdg-open")) {
        /* the shell leaves the opener running in the background and ends at once */
        char *argv[] = { "sh", "-c", "xdg-open \"$1\" >/dev/null 2>&1 &", "sh", full, NULL };
        pid_t pid;
        posix_spawn_file_actions_t fa;
        posix_spawn_file_actions_init(&fa);
        if (wd[0])
            posix_spawn_file_actions_addchdir_np(&fa, wd);
        if (posix_spawnp(&pid, "sh", &fa, NULL, argv, environ) == 0)
            waitpid(pid, NULL, 0);
        else
            rc = 31; /* SE_ERR_NOASSOC */
        posix_spawn_file_actions_destroy(&fa);
        journal("ShellExecuteA %s \"%s\" params \"%s\" -> xdg-open, %d", op ? op : "(default)", full, params ? params : "", rc);
    } else
        journal("ShellExecuteA %s \"%s\" params \"%s\" -> %d (no opener run)", op ? op : "(default)", full, params ? params : "", rc);
    return rc;
}
