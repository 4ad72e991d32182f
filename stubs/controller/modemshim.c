/* Stand-in for the controller: LD_PRELOAD shim for the pseudo-terminal that stands for the
 * controller's serial port. A pseudo-terminal has no modem lines, so the modem-line ioctls
 * (TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC) fail with ENOTTY and Mono's SerialPort.Open fails with
 * "Inappropriate ioctl for device". On a terminal that refuses them, they succeed here
 * (TIOCMGET reports DTR, RTS, CTS, DSR and CD set). Every other ioctl is passed on unchanged.
 * A pseudo-terminal also clears the parity bits that tcsetattr sets, so glibc's tcsetattr fails with
 * EINVAL and Mono refuses even or odd parity. On a terminal that refuses them, the settings are made
 * without parity, and tcgetattr gives the parity bits back as they were set, as a real port does.
 * Built by start.sh: gcc -shared -fPIC -o modemshim.so modemshim.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <termios.h>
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

static tcflag_t kept[1024];
static char kept_set[1024];

int tcsetattr(int fd, int action, const struct termios *t)
{
    static int (*real_tcsetattr)(int, int, const struct termios *);
    struct termios plain;
    int r;

    if (!real_tcsetattr)
        real_tcsetattr = (int (*)(int, int, const struct termios *))dlsym(RTLD_NEXT, "tcsetattr");
    r = real_tcsetattr(fd, action, t);
    if (fd >= 0 && fd < 1024)
        kept_set[fd] = 0;
    if (r == -1 && errno == EINVAL && (t->c_cflag & PARENB) && fd >= 0 && fd < 1024 && isatty(fd)) {
        plain = *t;
        plain.c_cflag &= ~(PARENB | PARODD);
        r = real_tcsetattr(fd, action, &plain);
        if (r == 0) {
            kept[fd] = t->c_cflag & (PARENB | PARODD);
            kept_set[fd] = 1;
        }
    }
    return r;
}

int tcgetattr(int fd, struct termios *t)
{
    static int (*real_tcgetattr)(int, struct termios *);
    int r;

    if (!real_tcgetattr)
        real_tcgetattr = (int (*)(int, struct termios *))dlsym(RTLD_NEXT, "tcgetattr");
    r = real_tcgetattr(fd, t);
    if (r == 0 && fd >= 0 && fd < 1024 && kept_set[fd])
        t->c_cflag |= kept[fd];
    return r;
}
