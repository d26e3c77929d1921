/* Stand-in for a serial port's modem lines on a pseudo-terminal (LD_PRELOAD library).
 *
 * Mono's SerialPort sets RTS and DTR with TIOCMGET/TIOCMSET, which a pty refuses
 * ("Inappropriate ioctl for device"), so Open and RtsEnable fail on the panel stand-in's pty.
 * This ioctl passes every call to the real one; when a modem-line request fails, it answers
 * with success and keeps the lines in memory instead.
 * A pty also keeps 8 data bits whatever is asked, and glibc's tcsetattr then reports EINVAL
 * (the 7 data bits of the monitor's port): tcsetattr below answers success when every other
 * setting was taken.
 * Built by the start script and the tests: cc -shared -fPIC -o stubs/bin/libptymodem.so stubs/ptymodem.c -ldl
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <termios.h>

static int lines = TIOCM_DTR | TIOCM_RTS | TIOCM_CTS | TIOCM_DSR | TIOCM_CD;

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real)(int, unsigned long, ...);
    va_list ap;
    va_start(ap, request);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real)
        real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int rc = real(fd, request, arg);
    if (rc == 0 || (errno != ENOTTY && errno != EINVAL))
        return rc;
    switch (request) {
    case TIOCMGET: *(int *)arg = lines; break;
    case TIOCMSET: lines = *(int *)arg; break;
    case TIOCMBIS: lines |= *(int *)arg; break;
    case TIOCMBIC: lines &= ~*(int *)arg; break;
    default: return rc;
    }
    errno = 0;
    return 0;
}

int tcsetattr(int fd, int actions, const struct termios *t)
{
    static int (*real)(int, int, const struct termios *);
    struct termios now;
    if (!real)
        real = (int (*)(int, int, const struct termios *))dlsym(RTLD_NEXT, "tcsetattr");
    int rc = real(fd, actions, t);
    if (rc == 0 || errno != EINVAL || tcgetattr(fd, &now) != 0
        || ((now.c_cflag ^ t->c_cflag) & ~(CSIZE | PARENB)) != 0)
        return rc;
    errno = 0;
    return 0;
}
