/* Stand-in for a serial device's modem lines, loaded with LD_PRELOAD into the mono process.
   Mono's SerialPort sets and reads DTR, RTS and the other modem lines with the ioctls TIOCMGET,
   TIOCMSET, TIOCMBIS and TIOCMBIC, which Linux pseudo-terminals refuse. Where the terminal
   refuses one of them, this answers it from the lines last set, as a real port would. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <unistd.h>

static int lines = TIOCM_CTS | TIOCM_DSR | TIOCM_CAR;

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, void *);
    va_list args;
    va_start(args, request);
    void *arg = va_arg(args, void *);
    va_end(args);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");
    int result = real_ioctl(fd, request, arg);
    int error = errno;
    int *bits = arg;
    if (result == 0 || !isatty(fd)) {
        errno = error;
        return result;
    }
    switch (request) {
    case TIOCMGET: *bits = lines; return 0;
    case TIOCMSET: lines = *bits; return 0;
    case TIOCMBIS: lines |= *bits; return 0;
    case TIOCMBIC: lines &= ~*bits; return 0;
    }
    errno = error;
    return result;
}
