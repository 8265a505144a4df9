/* Stand-in for the two entries of the Windows shell library shell32.dll that the forms call.
 * Built by stubs/run into bin/libshell32.so, which Mono finds through LD_LIBRARY_PATH.
 * - SHFileOperationA does FO_MOVE for real; `\` is read as `/`, a trailing separator is ignored.
 * - ShellExecuteEx stands in for the shell's Properties dialog: it prints the verb and the item. */
#include <errno.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>

#define FO_MOVE 1
#define FOF_RENAMEONCOLLISION 8

typedef struct {
    void *hwnd;
    int wFunc;
    const char *pFrom;
    const char *pTo;
    short fFlags;
    int fAnyOperationsAborted;
    int hNameMappings;
    const char *lpszProgressTitle;
} SHFILEOPSTRUCTA;

typedef struct {
    int cbSize;
    unsigned int fMask;
    void *hwnd;
    const char *lpVerb;
    const char *lpFile;
    const char *lpParameters;
    const char *lpDirectory;
    int nShow;
    int hInstApp;
    int lpIDList;
    const char *lpClass;
    int hkeyClass;
    unsigned int dwHotKey;
    int hIcon;
    int hProcess;
} SHELLEXECUTEINFO;

/* A copy of path with `\` read as `/` and no trailing separator. */
static char *unix_path(const char *path)
{
    char *p = strdup(path), *c;
    size_t n;
    for (c = p; *c; c++)
        if (*c == '\\')
            *c = '/';
    for (n = strlen(p); n > 1 && p[n - 1] == '/'; n--)
        p[n - 1] = '\0';
    return p;
}

static int exists(const char *path)
{
    struct stat st;
    return lstat(path, &st) == 0;
}

static int is_dir(const char *path)
{
    struct stat st;
    return stat(path, &st) == 0 && S_ISDIR(st.st_mode);
}

static void make_parents(char *path)
{
    char *c;
    for (c = path + 1; *c; c++)
        if (*c == '/') {
            *c = '\0';
            mkdir(path, 0777);
            *c = '/';
        }
}

/* The first free name "name (N).ext" beside target. */
static char *free_name(const char *target)
{
    const char *slash = strrchr(target, '/');
    const char *dot = strrchr(target, '.');
    size_t stem, size = strlen(target) + 16;
    char *name = malloc(size);
    int n;
    if (!dot || (slash && dot < slash + 2))
        dot = target + strlen(target);
    stem = (size_t)(dot - target);
    for (n = 2;; n++) {
        snprintf(name, size, "%.*s (%d)%s", (int)stem, target, n, dot);
        if (!exists(name))
            return name;
    }
}

static int move_one(const char *from, const char *to, int rename_on_collision)
{
    char *source = unix_path(from), *target = unix_path(to), *into;
    int result = 0;
    if (is_dir(target)) {
        const char *base = strrchr(source, '/');
        base = base ? base + 1 : source;
        into = malloc(strlen(target) + strlen(base) + 2);
        sprintf(into, "%s/%s", target, base);
        free(target);
        target = into;
    }
    if (exists(target)) {
        if (!rename_on_collision) {
            free(source);
            free(target);
            return EEXIST;
        }
        into = free_name(target);
        free(target);
        target = into;
    }
    make_parents(target);
    if (rename(source, target) != 0)
        result = errno;
    free(source);
    free(target);
    return result;
}

int SHFileOperationA(SHFILEOPSTRUCTA *op)
{
    const char *from;
    int result = 0;
    if (op->wFunc != FO_MOVE)
        return 1;
    for (from = op->pFrom; *from && result == 0; from += strlen(from) + 1)
        result = move_one(from, op->pTo, op->fFlags & FOF_RENAMEONCOLLISION);
    op->fAnyOperationsAborted = 0;
    return result;
}

long ShellExecuteEx(SHELLEXECUTEINFO *info)
{
    const char *log = getenv("STUBS_LOG");
    FILE *out = log ? fopen(log, "a") : NULL;
    printf("properties stand-in: %s %s %s\n", info->lpVerb, info->lpDirectory, info->lpFile);
    fflush(stdout);
    if (out) {
        fprintf(out, "properties stand-in: %s %s %s\n", info->lpVerb, info->lpDirectory, info->lpFile);
        fclose(out);
    }
    return 1;
}
