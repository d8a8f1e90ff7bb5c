/* Stand-in for Windows CE's system libraries coredll.dll and shelly.dll: only the functions that
 * Tagebuch's Declare statements call. Mono loads a Declare's target as a native library, so this
 * file is built under each name that the code uses (libcoredll.so, Coredll, libshelly.so).
 * Strings arrive as UTF-8 and hold the program's backslashes. The device's programs (about.exe,
 * iexplore.exe) and its shell are not here: their calls are written to standard output. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>
#include <sys/statvfs.h>

static char *path_of(const char *s)
{
    char *p = strdup(s ? s : "");
    for (char *c = p; *c; c++)
        if (*c == '\\') *c = '/';
    return p;
}

int GetUserDefaultLangID(void)
{
    const char *names[] = { "LC_ALL", "LC_MESSAGES", "LANG" };
    for (int i = 0; i < 3; i++) {
        const char *v = getenv(names[i]);
        if (v && *v) return strncmp(v, "de", 2) == 0 ? 0x0407 : 0x0409;
    }
    return 0x0409;
}

int GetDiskFreeSpaceExW(const char *dir, unsigned long long *free_to_caller, unsigned long long *total,
                        unsigned long long *total_free)
{
    struct statvfs fs;
    char *p = path_of(dir);
    int ok = statvfs(p, &fs) == 0;
    free(p);
    if (!ok) return 0;
    *free_to_caller = (unsigned long long)fs.f_bavail * fs.f_frsize;
    *total = (unsigned long long)fs.f_blocks * fs.f_frsize;
    *total_free = (unsigned long long)fs.f_bfree * fs.f_frsize;
    return 1;
}

/* -1 for a missing path, 0x80 for a file, 0x10 for a folder, 0x110 for a folder that is a mount
 * point (a storage card on the device). */
int GetFileAttributesW(const char *name)
{
    struct stat st, parent;
    char *p = path_of(name);
    int r = -1;
    if (stat(p, &st) == 0) {
        r = 0x80;
        if (S_ISDIR(st.st_mode)) {
            char *up = malloc(strlen(p) + 4);
            sprintf(up, "%s/..", p);
            r = 0x10;
            if (stat(up, &parent) == 0 && (parent.st_dev != st.st_dev || parent.st_ino == st.st_ino))
                r = 0x110;
            free(up);
        }
    }
    free(p);
    return r;
}

int CreateProcessW(const char *app, const char *cmdline, int a, int b, int c, int d, int e, int f,
                   int g, int h)
{
    printf("CreateProcess %s %s\n", app ? app : "", cmdline ? cmdline : "");
    fflush(stdout);
    return 1;
}

int shellY(const char *file)
{
    printf("shellY %s\n", file ? file : "");
    fflush(stdout);
    return 1;
}
