/* Stand-in for the USB-serial adapter's driver (not the product's code).
 * Loaded with LD_PRELOAD into mono, it lets SerialPort open a pty at 250000 baud:
 * a pty has no custom-rate (TIOCGSERIAL/TIOCSSERIAL) or modem-line (TIOCMGET/TIOCMBIS/
 * TIOCMBIC/TIOCMSET) ioctls, so where the real call fails with ENOTTY this answers success
 * as an adapter would. Every other call is passed through. Like an adapter, which starts empty
 * when it is opened and set up, the custom rate's TIOCSSERIAL also drops the bytes that came in
 * while the port was closed. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <string.h>
#include <termios.h>
#include <sys/ioctl.h>
#include <linux/serial.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    void *arg;
    int ret;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    ret = real_ioctl(fd, request, arg);
    if (ret == 0 || errno != ENOTTY)
        return ret;
    switch (request) {
    case TIOCGSERIAL:
        /* A base clock, so that the caller's divisor for the custom rate is not a division by 0. */
        memset(arg, 0, sizeof(struct serial_struct));
        ((struct serial_struct *)arg)->baud_base = 24000000;
        return 0;
    case TIOCMGET:
        *(int *)arg = 0;
        return 0;
    case TIOCSSERIAL:
        tcflush(fd, TCIFLUSH);
        return 0;
    case TIOCMBIS:
    case TIOCMBIC:
    case TIOCMSET:
        return 0;
    }
    return ret;
}
