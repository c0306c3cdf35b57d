/* Stand-in help for the serial line, not part of dykzq: the stand-in line is a pseudo-terminal
 * pair, and on it this kernel refuses the modem-control ioctls (ENOTTY) that Mono's
 * SerialPort.Open makes to set DTR and RTS. Loaded with LD_PRELOAD, this reports success for those
 * requests only where the real call refused them (TIOCMGET: all lines low), so the program's own
 * System.IO.Ports.SerialPort runs on a pty unchanged. Build: gcc -shared -fPIC -o ptyioctl.so ptyioctl.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real)(int, unsigned long, ...);
    va_list ap;
    va_start(ap, request);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real)
        real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int r = real(fd, request, arg);
    if (r == -1 && errno == ENOTTY &&
        (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET)
            *(int *)arg = 0;
        return 0;
    }
    return r;
}
