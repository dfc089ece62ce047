/*
 * Stand-in for Windows running a batch file (.bat) through cmd.exe, for Mono on Linux.
 * Loaded with LD_PRELOAD into the program. Mono starts a file only when it has the execute bit,
 * so a *.bat is let through that check, and running it hands the batch file to the cmd
 * stand-in beside this library (stubs/cmd), which carries out what SymMover writes in it.
 * It stands in for the Windows shell's open the same way: Process.Start of a web address (which
 * Mono looks for as CURRENT-FOLDER/http://host/page) or of a document (a file with no execute
 * bit, such as Log.txt) is let through access and stat, and running it hands the address or the
 * document to the open stand-in beside this library (stubs/open).
 * It also stands in for Windows' path handling where Mono's image library (libgdiplus) lacks it:
 * libgdiplus opens image files with fopen, which MONO_IOMAP does not reach, so a path given to
 * fopen or fopen64 that holds "\" is opened with "/" in its place.
 * Nothing else is touched: every other path goes straight to the C library.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <fcntl.h>
#include <libgen.h>
#include <limits.h>
#include <stdio.h>
#include <string.h>
#include <strings.h>
#include <sys/stat.h>
#include <unistd.h>

static int is_bat(const char *path)
{
    size_t n = path ? strlen(path) : 0;
    return n > 4 && strcasecmp(path + n - 4, ".bat") == 0;
}

/* The web address in a path as Mono looks for it (CURRENT-FOLDER/http://host/page), or NULL. */
static const char *web_address(const char *path)
{
    const char *at = path ? strstr(path, "/http://") : NULL;
    if (at == NULL && path) at = strstr(path, "/https://");
    return at ? at + 1 : NULL;
}

/* A regular file with no execute bit: a batch file or a document. */
static int is_document(const char *path)
{
    int (*real)(const char *, struct stat *) = (int (*)(const char *, struct stat *))dlsym(RTLD_NEXT, "stat");
    struct stat st;
    return path && real(path, &st) == 0 && S_ISREG(st.st_mode) && (st.st_mode & 0111) == 0;
}

int access(const char *path, int mode)
{
    int (*real)(const char *, int) = (int (*)(const char *, int))dlsym(RTLD_NEXT, "access");
    if (web_address(path)) return 0;
    if (is_document(path) && (mode & X_OK)) mode = (mode & ~X_OK) | R_OK;
    return real(path, mode);
}

int faccessat(int dirfd, const char *path, int mode, int flags)
{
    int (*real)(int, const char *, int, int) = (int (*)(int, const char *, int, int))dlsym(RTLD_NEXT, "faccessat");
    if (web_address(path)) return 0;
    if (is_document(path) && (mode & X_OK)) mode = (mode & ~X_OK) | R_OK;
    return real(dirfd, path, mode, flags);
}

int stat(const char *path, struct stat *st)
{
    int (*real)(const char *, struct stat *) = (int (*)(const char *, struct stat *))dlsym(RTLD_NEXT, "stat");
    if (!web_address(path)) return real(path, st);
    memset(st, 0, sizeof *st);
    st->st_mode = S_IFREG | 0755;
    return 0;
}

int execve(const char *path, char *const argv[], char *const envp[])
{
    int (*real)(const char *, char *const[], char *const[]) = (int (*)(const char *, char *const[], char *const[]))dlsym(RTLD_NEXT, "execve");
    const char *web = web_address(path);
    const char *stand_in = is_bat(path) ? "cmd" : web || is_document(path) ? "open" : NULL;
    if (stand_in) {
        Dl_info self;
        char lib[PATH_MAX], script[PATH_MAX];
        dladdr((void *)execve, &self);
        snprintf(lib, sizeof lib, "%s", self.dli_fname);
        snprintf(script, sizeof script, "%s/%s", dirname(lib), stand_in);
        char *const args[] = { "sh", script, (char *)(web ? web : path), NULL };
        return real("/bin/sh", args, envp);
    }
    return real(path, argv, envp);
}

static FILE *open_slashed(const char *name, const char *path, const char *mode)
{
    FILE *(*real)(const char *, const char *) = (FILE *(*)(const char *, const char *))dlsym(RTLD_NEXT, name);
    char slashed[PATH_MAX];
    if (path && strchr(path, '\\') && strlen(path) < sizeof slashed) {
        for (size_t i = 0; (slashed[i] = path[i] == '\\' ? '/' : path[i]) != '\0'; i++)
            ;
        path = slashed;
    }
    return real(path, mode);
}

FILE *fopen(const char *path, const char *mode)
{
    return open_slashed("fopen", path, mode);
}

FILE *fopen64(const char *path, const char *mode)
{
    return open_slashed("fopen64", path, mode);
}
