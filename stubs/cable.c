/* Stand-in for the update cable's modem lines on a pty (LD_PRELOAD): a pty has none, so
   TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC answer from a state kept per fd, with the cable's
   loop-back: CTS follows RTS and DSR follows DTR. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <unistd.h>

static int lines[1024];

int ioctl(int fd, unsigned long req, ...)
{
    static int (*real)(int, unsigned long, ...);
    va_list ap;
    va_start(ap, req);
    int *arg = va_arg(ap, int *);
    va_end(ap);
    if (!real) real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int r = real(fd, req, arg);
    if (r == 0 || errno != ENOTTY || fd < 0 || fd >= 1024 || !isatty(fd)) return r;
    switch (req) {
    case TIOCMGET: *arg = lines[fd] | (lines[fd] & TIOCM_RTS ? TIOCM_CTS : 0) | (lines[fd] & TIOCM_DTR ? TIOCM_DSR : 0); return 0;
    case TIOCMSET: lines[fd] = *arg & (TIOCM_RTS | TIOCM_DTR); return 0;
    case TIOCMBIS: lines[fd] |= *arg & (TIOCM_RTS | TIOCM_DTR); return 0;
    case TIOCMBIC: lines[fd] &= ~*arg; return 0;
    }
    return r;
}
