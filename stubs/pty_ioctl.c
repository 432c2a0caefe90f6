/*
 * Stand-in for the modem lines of a serial port, for a pseudo-terminal: preloaded into Mono
 * (LD_PRELOAD) so that SerialPort.Open works on the program's end of a socat pair. Mono sets
 * DTR and RTS with TIOCMGET/TIOCMBIS, which a pseudo-terminal refuses with ENOTTY; where the real
 * call fails so, these requests are answered here from a kept set of line bits.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

static int lines;

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real)(int, unsigned long, ...);
    va_list ap;
    void *arg;
    int r;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real)
        real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    r = real(fd, request, arg);
    if (r == 0 || errno != ENOTTY)
        return r;
    switch (request) {
    case TIOCMGET: *(int *)arg = lines; return 0;
    case TIOCMSET: lines = *(int *)arg; return 0;
    case TIOCMBIS: lines |= *(int *)arg; return 0;
    case TIOCMBIC: lines &= ~*(int *)arg; return 0;
    }
    return r;
}
