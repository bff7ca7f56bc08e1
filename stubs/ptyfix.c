/* LD_PRELOAD library: a pseudo-terminal refuses the modem-line ioctls that Mono's SerialPort
   issues (DTR/RTS, signal reads). Where the real call fails, they act on a kept line state. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdarg.h>
#include <sys/ioctl.h>

static int lines = TIOCM_CTS | TIOCM_DSR | TIOCM_CD;

int ioctl(int fd, unsigned long req, ...)
{
    static int (*real)(int, unsigned long, ...);
    va_list ap;
    va_start(ap, req);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real) real = dlsym(RTLD_NEXT, "ioctl");
    int r = real(fd, req, arg);
    if (r == 0 || (req != TIOCMGET && req != TIOCMSET && req != TIOCMBIS && req != TIOCMBIC)) return r;
    int *v = arg;
    if (req == TIOCMGET) *v = lines;
    else if (req == TIOCMSET) lines = *v;
    else if (req == TIOCMBIS) lines |= *v;
    else lines &= ~*v;
    return 0;
}
