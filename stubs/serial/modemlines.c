/* Stand-in for a scale's serial modem lines (DTR/RTS/CTS/DSR), the one piece of the serial
 * stand-in that cannot be Visual Basic. Mono's SerialPort sets DTR/RTS with the ioctls below,
 * which a pty refuses ("Inappropriate ioctl for device"); loaded with LD_PRELOAD, this lets them
 * succeed on a pty, so the real SerialPort code opens ./COMn (a link to the pty made by
 * stubs/serial/scale.sh) and reads what the scale stand-in writes.
 * Build: gcc -shared -fPIC -o modemlines.so modemlines.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    void *arg;
    int rc;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    rc = real_ioctl(fd, request, arg);
    if (rc == -1 && (errno == ENOTTY || errno == EINVAL) &&
        (request == TIOCMBIS || request == TIOCMBIC || request == TIOCMSET || request == TIOCMGET)) {
        if (request == TIOCMGET && arg)
            *(int *)arg = TIOCM_DTR | TIOCM_RTS | TIOCM_CTS | TIOCM_DSR | TIOCM_CD;
        errno = 0;
        return 0;
    }
    return rc;
}
