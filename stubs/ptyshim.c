/* Stands in for a serial port's line control where the port is a pseudo-terminal (the stand-in controller's,
 * stubs/controller): preloaded (LD_PRELOAD) into Mono by start.sh and test.sh, it makes what Mono's SerialPort.Open
 * asks of a real UART succeed on a pty. The modem-control requests (TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC), which a pty
 * refuses, keep their bits here; the parity bits, which a pty drops (and glibc's tcsetattr then reports EINVAL), are
 * kept here and shown back by tcgetattr. Any other descriptor goes to libc untouched.
 * Built by the scripts: gcc -shared -fPIC -o libptyshim.so ptyshim.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <sys/stat.h>
#include <sys/sysmacros.h>
#include <termios.h>

static int modem = TIOCM_DSR | TIOCM_CTS | TIOCM_CAR;
static tcflag_t parity;

/* Unix98 pty slaves have the major numbers 136 to 143. */
static int is_pty(int fd)
{
    struct stat st;
    return fstat(fd, &st) == 0 && S_ISCHR(st.st_mode) && major(st.st_rdev) >= 136 && major(st.st_rdev) <= 143;
}

int ioctl(int fd, unsigned long req, ...)
{
    static int (*real)(int, unsigned long, void *);
    va_list ap;
    va_start(ap, req);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real)
        real = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");
    if ((req == TIOCMGET || req == TIOCMSET || req == TIOCMBIS || req == TIOCMBIC) && is_pty(fd)) {
        int *bits = arg;
        if (req == TIOCMGET)
            *bits = modem;
        else if (req == TIOCMSET)
            modem = *bits;
        else if (req == TIOCMBIS)
            modem |= *bits;
        else
            modem &= ~*bits;
        return 0;
    }
    return real(fd, req, arg);
}

int tcsetattr(int fd, int act, const struct termios *t)
{
    static int (*real)(int, int, const struct termios *);
    if (!real)
        real = (int (*)(int, int, const struct termios *))dlsym(RTLD_NEXT, "tcsetattr");
    if (!is_pty(fd))
        return real(fd, act, t);
    struct termios c = *t;
    parity = c.c_cflag & (PARENB | PARODD);
    c.c_cflag &= ~(PARENB | PARODD);
    return real(fd, act, &c);
}

int tcgetattr(int fd, struct termios *t)
{
    static int (*real)(int, struct termios *);
    if (!real)
        real = (int (*)(int, struct termios *))dlsym(RTLD_NEXT, "tcgetattr");
    int r = real(fd, t);
    if (r == 0 && is_pty(fd))
        t->c_cflag = (t->c_cflag & ~(PARENB | PARODD)) | parity;
    return r;
}
