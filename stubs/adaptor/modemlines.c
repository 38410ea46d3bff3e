/* Stand-in for the adaptor's USB serial chip; it is not a driver. Loaded with LD_PRELOAD into the
 * program, it answers the modem-line ioctls (DTR, RTS and the lines read back) that a pty refuses,
 * as a USB serial adaptor accepts them, so the program can open the adaptor stand-in's port.
 * Bytes written to a USB serial adaptor have already left for the device, so discarding the
 * output queue no longer takes them back; on a pty it would, so that part of tcflush is skipped. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <termios.h>
#include <unistd.h>

static int modem_lines[1024];

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list args;
    va_start(args, request);
    int *arg = va_arg(args, int *);
    va_end(args);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int result = real_ioctl(fd, request, arg);
    int error = errno;
    if (result == 0 || fd < 0 || fd >= 1024 || !isatty(fd)) {
        errno = error;
        return result;
    }
    switch (request) {
    case TIOCMGET: *arg = modem_lines[fd] | TIOCM_CTS | TIOCM_DSR | TIOCM_CD; return 0;
    case TIOCMSET: modem_lines[fd] = *arg; return 0;
    case TIOCMBIS: modem_lines[fd] |= *arg; return 0;
    case TIOCMBIC: modem_lines[fd] &= ~*arg; return 0;
    }
    errno = error;
    return result;
}

int tcflush(int fd, int queue)
{
    static int (*real_tcflush)(int, int);
    if (!real_tcflush)
        real_tcflush = (int (*)(int, int))dlsym(RTLD_NEXT, "tcflush");
    if (queue == TCOFLUSH)
        return 0;
    return real_tcflush(fd, queue == TCIOFLUSH ? TCIFLUSH : queue);
}
