/* Part of the serial board's stand-in (see start): Mono's SerialPort sets DTR and RTS with
 * modem-control ioctls that a pty refuses. Preloaded with LD_PRELOAD, this library answers
 * TIOCMGET, TIOCMSET, TIOCMBIS and TIOCMBIC on a pty from a stored value and passes every other
 * call on. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <sys/stat.h>
#include <sys/sysmacros.h>

static int modem_lines;

static int is_pty(int fd)
{
    struct stat st;
    /* Unix98 pty slaves have the major numbers 136 to 143. */
    return fstat(fd, &st) == 0 && S_ISCHR(st.st_mode) && major(st.st_rdev) >= 136 && major(st.st_rdev) <= 143;
}

int ioctl(int fd, unsigned long request, ...)
{
    static int (*next)(int, unsigned long, ...);
    va_list ap;
    va_start(ap, request);
    void *arg = va_arg(ap, void *);
    va_end(ap);

    if ((request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC) && is_pty(fd)) {
        int *bits = arg;
        if (request == TIOCMGET)
            *bits = modem_lines;
        else if (request == TIOCMSET)
            modem_lines = *bits;
        else if (request == TIOCMBIS)
            modem_lines |= *bits;
        else
            modem_lines &= ~*bits;
        return 0;
    }
    if (!next)
        next = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    return next(fd, request, arg);
}
