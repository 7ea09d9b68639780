/* Stand-in for a serial port's modem lines, which a pseudo-terminal lacks: Mono's SerialPort.Open
   reads and sets them (ioctl TIOCMGET, TIOCMSET), and a pty refuses both with ENOTTY. Preloaded
   into the program's process, it answers those two where the real ioctl refuses them so, keeping
   the lines last set; every other call is passed through unchanged. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

static int lines;

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real)(int, unsigned long, ...);
    va_list ap;
    va_start(ap, request);
    int *arg = va_arg(ap, int *);
    va_end(ap);
    if (!real)
        real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int result = real(fd, request, arg);
    if (result < 0 && errno == ENOTTY && (request == TIOCMGET || request == TIOCMSET)) {
        if (request == TIOCMGET)
            *arg = lines;
        else
            lines = *arg;
        return 0;
    }
    return result;
}
