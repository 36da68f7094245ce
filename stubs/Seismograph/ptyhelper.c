/* Preload helper for the seismograph stand-in (not part of the program): Mono's SerialPort.Open
 * sets DTR/RTS with the modem-control ioctls, which a pseudo-terminal refuses, so opening the
 * stand-in's pty fails. This wraps ioctl() and answers those requests as a serial port with
 * DSR, CTS and CD up would. Build and use:
 *   gcc -shared -fPIC -O2 -o libptyhelper.so ptyhelper.c -ldl
 *   LD_PRELOAD=/path/to/libptyhelper.so mono SeismographDataAnalysis.exe
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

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
