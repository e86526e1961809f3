/* Stand-in for the modem-line ioctls of a real serial port (LD_PRELOAD on the program's side).
   Mono's SerialPort reads and sets DTR/RTS; a pseudo-terminal refuses that with ENOTTY. After the
   real ioctl fails on a pty slave, TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC answer from a kept word. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <sys/stat.h>
#include <sys/sysmacros.h>

static int lines = TIOCM_DTR | TIOCM_RTS | TIOCM_CTS | TIOCM_DSR | TIOCM_CD;

int ioctl(int fd, unsigned long req, ...)
{
    static int (*real)(int, unsigned long, ...);
    struct stat st;
    va_list ap;
    va_start(ap, req);
    int *arg = va_arg(ap, int *);
    va_end(ap);
    if (!real) real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int rc = real(fd, req, arg);
    if (rc == 0 || errno != ENOTTY || fstat(fd, &st) != 0 || major(st.st_rdev) < 136 || major(st.st_rdev) > 143) return rc;
    switch (req) {
    case TIOCMGET: *arg = lines; return 0;
    case TIOCMSET: lines = *arg; return 0;
    case TIOCMBIS: lines |= *arg; return 0;
    case TIOCMBIC: lines &= ~*arg; return 0;
    }
    return rc;
}
