/* Stand-in for the desktop hand-off of file:/// addresses (not a real opener). Debian's Mono
   looks such an address up as a program on PATH and no longer hands it to xdg-open; loaded
   with LD_PRELOAD, this answers the lookup of "<dir>/file:..." as for /bin/sh and turns its
   start into "xdg-open <address>" (the stand-in under stubs/bin). */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <string.h>
#include <sys/stat.h>
#include <unistd.h>

static const char *address(const char *path)
{
    const char *at = path ? strstr(path, "/file:") : 0;
    return at ? at + 1 : 0;
}

int access(const char *path, int mode)
{
    static int (*real)(const char *, int);
    if (!real)
        real = (int (*)(const char *, int))dlsym(RTLD_NEXT, "access");
    return real(address(path) ? "/bin/sh" : path, mode);
}

int stat(const char *path, struct stat *buf)
{
    static int (*real)(const char *, struct stat *);
    if (!real)
        real = (int (*)(const char *, struct stat *))dlsym(RTLD_NEXT, "stat");
    return real(address(path) ? "/bin/sh" : path, buf);
}

int execve(const char *path, char *const argv[], char *const envp[])
{
    static int (*real)(const char *, char *const[], char *const[]);
    if (!real)
        real = (int (*)(const char *, char *const[], char *const[]))dlsym(RTLD_NEXT, "execve");
    const char *url = address(path);
    if (!url)
        return real(path, argv, envp);
    char *const args[] = { "xdg-open", (char *)url, 0 };
    return execvpe("xdg-open", args, envp);
}
