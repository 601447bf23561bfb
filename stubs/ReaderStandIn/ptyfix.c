/* Part of the reader stand-in set-up, not of the product: lets Mono's SerialPort open the
 * pseudo-terminal that socat puts in front of the stand-in's TCP port.
 * Mono 6.8 sets DTR/RTS when it opens a port and throws when the modem-line ioctls fail, as they
 * do on a pty (ENOTTY): a pty has no modem lines, so this preload lets those calls succeed there.
 * Build: gcc -shared -fPIC -o ptyfix.so ptyfix.c -ldl     Use: LD_PRELOAD=.../ptyfix.so mono ... */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real)(int, unsigned long, void *);
    va_list ap;
    void *arg;
    int r;
    if (!real)
        real = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");
    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    r = real(fd, request, arg);
    if (r == -1 && errno == ENOTTY) {
        if (request == TIOCMGET) {
            *(int *)arg = 0;
            return 0;
        }
        if (request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)
            return 0;
    }
    return r;
}
