/* Stand-in for the controller: LD_PRELOAD shim for the pseudo-terminal that stands for the
 * controller's serial port. A pseudo-terminal has no modem lines, so the modem-line ioctls
 * (TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC) fail with ENOTTY and Mono's SerialPort.Open fails with
 * "Inappropriate ioctl for device". On a terminal that refuses them, they succeed here
 * (TIOCMGET reports DTR, RTS, CTS, DSR and CD set). Every other ioctl is passed on unchanged.
 * Built by start.sh: gcc -shared -fPIC -o modemshim.so modemshim.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <unistd.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    void *arg;
    int r, saved;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    r = real_ioctl(fd, request, arg);
    if (r == -1 && (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        saved = errno;
        if ((saved == ENOTTY || saved == EINVAL) && isatty(fd)) {
            if (request == TIOCMGET && arg)
                *(int *)arg = TIOCM_DTR | TIOCM_RTS | TIOCM_CTS | TIOCM_DSR | TIOCM_CD;
            return 0;
        }
        errno = saved;
    }
    return r;
}
