/* Preload helper of the stand-in set-up (not part of the program); .ci/start and .ci/test load it
 * into Mono. It does two things:
 * - Mono's SerialPort.Open sets DTR/RTS with the modem-control ioctls, which a pseudo-terminal
 *   refuses, so opening the seismograph stand-in's pty fails. This wraps ioctl() and answers those
 *   requests as a serial port with DSR, CTS and CD up would.
 * - Windows finds a file by a path with '\' in it and a name in any letter case. Mono 6.8 with
 *   MONO_IOMAP=all maps these only when it opens a file, not when it asks whether a file exists,
 *   its size or a folder's contents. This wraps stat, lstat and opendir: only when the call fails
 *   with ENOENT or ENOTDIR, it is tried again with '\' read as '/' and each part of the path
 *   matched against its folder's entries in any case, as Mono's open does. access is left as it
 *   is: Mono's own mapping asks it whether a name needs mapping at all. Mono creates a file opened
 *   for writing (O_CREAT) by the name as given, so open with O_CREAT on a name that does not exist
 *   opens an existing file matching it in any case, as Windows does, and creates the name only
 *   when none matches.
 * Build and use:
 *   gcc -shared -fPIC -O2 -o libptyhelper.so ptyhelper.c -ldl
 *   LD_PRELOAD=/path/to/libptyhelper.so mono SeismographDataAnalysis.exe
 */
#define _GNU_SOURCE
#include <dirent.h>
#include <dlfcn.h>
#include <errno.h>
#include <fcntl.h>
#include <limits.h>
#include <stdarg.h>
#include <string.h>
#include <strings.h>
#include <sys/ioctl.h>
#include <sys/stat.h>
#include <unistd.h>

int ioctl(int fd, unsigned long req, ...)
{
    static int (*real)(int, unsigned long, ...) = 0;
    va_list ap;
    va_start(ap, req);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real)
        real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int r = real(fd, req, arg);
    if (r == -1 && (errno == ENOTTY || errno == EINVAL) &&
        (req == TIOCMGET || req == TIOCMSET || req == TIOCMBIS || req == TIOCMBIC)) {
        if (req == TIOCMGET && arg)
            *(int *)arg = TIOCM_DSR | TIOCM_CTS | TIOCM_CD;
        errno = 0;
        return 0;
    }
    return r;
}

static DIR *(*real_opendir)(const char *);

/* After a failed call on path p: writes to out the path as Windows would find it and returns 1,
 * or returns 0 with errno kept when the error is another or some part is found in no case. */
static int windows_path(const char *p, char *out)
{
    int err = errno;
    char in[PATH_MAX], *part, *rest;
    if ((err != ENOENT && err != ENOTDIR) || strlen(p) >= PATH_MAX)
        return 0;
    if (!real_opendir)
        real_opendir = (DIR * (*)(const char *)) dlsym(RTLD_NEXT, "opendir");
    strcpy(in, p);
    for (char *c = in; *c; c++)
        if (*c == '\\')
            *c = '/';
    strcpy(out, in[0] == '/' ? "/" : "");
    for (part = strtok_r(in, "/", &rest); part; part = strtok_r(0, "/", &rest)) {
        DIR *d = real_opendir(*out ? out : ".");
        struct dirent *e;
        const char *name = 0;
        while (d && (e = readdir(d)) && strcmp(e->d_name, part))
            if (!name && !strcasecmp(e->d_name, part))
                name = strdupa(e->d_name);
        if (d && e)
            name = part;
        if (d)
            closedir(d);
        if (!name || strlen(out) + strlen(name) + 2 > PATH_MAX) {
            errno = err;
            return 0;
        }
        strcat(strcat(out, name), rest && *rest ? "/" : "");
    }
    return 1;
}

int stat(const char *p, struct stat *st)
{
    static int (*real)(const char *, struct stat *) = 0;
    char m[PATH_MAX];
    if (!real)
        real = (int (*)(const char *, struct stat *))dlsym(RTLD_NEXT, "stat");
    int r = real(p, st);
    return r == -1 && windows_path(p, m) ? real(m, st) : r;
}

int lstat(const char *p, struct stat *st)
{
    static int (*real)(const char *, struct stat *) = 0;
    char m[PATH_MAX];
    if (!real)
        real = (int (*)(const char *, struct stat *))dlsym(RTLD_NEXT, "lstat");
    int r = real(p, st);
    return r == -1 && windows_path(p, m) ? real(m, st) : r;
}

DIR *opendir(const char *p)
{
    char m[PATH_MAX];
    if (!real_opendir)
        real_opendir = (DIR * (*)(const char *)) dlsym(RTLD_NEXT, "opendir");
    DIR *d = real_opendir(p);
    return !d && windows_path(p, m) ? real_opendir(m) : d;
}

int open(const char *p, int flags, ...)
{
    static int (*real)(const char *, int, ...) = 0;
    char m[PATH_MAX];
    va_list ap;
    va_start(ap, flags);
    int mode = flags & O_CREAT || (flags & O_TMPFILE) == O_TMPFILE ? va_arg(ap, int) : 0;
    va_end(ap);
    if (!real)
        real = (int (*)(const char *, int, ...))dlsym(RTLD_NEXT, "open");
    if (flags & O_CREAT && access(p, F_OK) == -1 && windows_path(p, m))
        p = m;
    return real(p, flags, mode);
}
