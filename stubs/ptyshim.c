/*
 * Stand-in for the modem-control lines (RTS, DTR) that a serial port has and a pseudo-terminal
 * lacks, so that Mono's SerialPort opens the virtual ports made with socat. Loaded with
 * LD_PRELOAD as libptyshim.so: an ioctl that sets or reads the modem lines and that the terminal
 * refuses succeeds, keeping the lines' state; every other call goes through untouched.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <unistd.h>

static int modem_lines = TIOCM_DTR | TIOCM_RTS;

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    void *arg;
    int rc, saved;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    rc = real_ioctl(fd, request, arg);
    saved = errno;
    if (rc != -1 || (saved != ENOTTY && saved != EINVAL) || !isatty(fd)) {
        errno = saved;
        return rc;
    }
    switch (request) {
    case TIOCMBIS:
        modem_lines |= *(int *)arg;
        return 0;
    case TIOCMBIC:
        modem_lines &= ~*(int *)arg;
        return 0;
    case TIOCMSET:
        modem_lines = *(int *)arg;
        return 0;
    case TIOCMGET:
        *(int *)arg = modem_lines | TIOCM_CTS | TIOCM_DSR | TIOCM_CAR;
        return 0;
    default:
        errno = saved;
        return rc;
    }
}
