/* Part of the HY100 device stand-in (stubs/device/hy100dev.c): loaded with LD_PRELOAD into the
   program that opens the device's pseudo-terminal. A pseudo-terminal has no modem lines and Linux
   answers their ioctls with ENOTTY, so Mono's SerialPort, which sets DTR and RTS when it opens a
   port, cannot open one. For such a terminal this keeps the lines' state as a serial port would;
   every other call goes to the real ioctl untouched. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

static int lines[1024];

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    int *arg, r;
    va_start(ap, request);
    arg = va_arg(ap, int *);
    va_end(ap);
    if (!real_ioctl) real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    r = real_ioctl(fd, request, arg);
    if (r == -1 && errno == ENOTTY && fd >= 0 && fd < 1024) {
        switch (request) {
        case TIOCMGET: *arg = lines[fd]; return 0;
        case TIOCMSET: lines[fd] = *arg; return 0;
        case TIOCMBIS: lines[fd] |= *arg; return 0;
        case TIOCMBIC: lines[fd] &= ~*arg; return 0;
        }
    }
    return r;
}
