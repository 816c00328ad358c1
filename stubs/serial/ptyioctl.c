/*
 * Stand-in for a serial port's modem-control lines, for the serial scales (Pelravio, Dallaza)
 * run against a stand-in device on a pseudo-terminal pair (socat).
 *
 * Mono's SerialPort.Open sets DTR and RTS (ioctl TIOCMGET/TIOCMSET), which a pseudo-terminal
 * refuses with ENOTTY ("Inappropriate ioctl for device"), so the port never opens. Loaded with
 * LD_PRELOAD, this library lets those modem-line and break ioctls succeed on a pseudo-terminal
 * (the lines read as all off); every other call is passed on unchanged.
 *
 * Build: gcc -shared -fPIC -o libptyioctl.so ptyioctl.c -ldl
 * Use:   LD_PRELOAD=/path/to/libptyioctl.so mono program.exe
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, void *);
    va_list args;
    void *arg;
    int result;

    va_start(args, request);
    arg = va_arg(args, void *);
    va_end(args);

    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");

    result = real_ioctl(fd, request, arg);
    if (result == -1 && errno == ENOTTY) {
        switch (request) {
        case TIOCMGET:
            if (arg)
                *(int *)arg = 0;
            return 0;
        case TIOCMSET:
        case TIOCMBIS:
        case TIOCMBIC:
        case TIOCSBRK:
        case TIOCCBRK:
            return 0;
        }
    }
    return result;
}
