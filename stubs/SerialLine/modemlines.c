/*
 * modemlines.c - LD_PRELOAD library for running the program on a virtual serial line.
 *
 * Stands in for a real serial port's modem-control lines (DTR, RTS, ...). Mono's
 * SerialPort.Open sets DTR/RTS with ioctl TIOCMGET/TIOCMSET, which a pseudo-terminal
 * (the socat pty standing in for /dev/ttyACM0) refuses with ENOTTY, so Open fails with
 * "Inappropriate ioctl for device". This library wraps ioctl: for TIOCMGET, TIOCMSET,
 * TIOCMBIS and TIOCMBIC, when the real call fails with ENOTTY or EINVAL, it succeeds the
 * way a real port would, keeping the lines last set in a static int. Every other call
 * passes through untouched.
 *
 * Build: gcc -shared -fPIC -O2 -o stubs/SerialLine/libmodemlines.so stubs/SerialLine/modemlines.c -ldl
 * Use:   LD_PRELOAD=/path/to/libmodemlines.so mono Program.exe
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <stddef.h>
#include <sys/ioctl.h>

/* The modem lines as last set; a real port raises DTR and RTS when opened. */
static int lines = TIOCM_DTR | TIOCM_RTS;

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    void *arg;
    int result, saved_errno;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);

    if (real_ioctl == NULL)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    if (real_ioctl == NULL) {
        errno = ENOSYS;
        return -1;
    }

    saved_errno = errno;
    result = real_ioctl(fd, request, arg);
    if (result != -1 || (errno != ENOTTY && errno != EINVAL) || arg == NULL)
        return result;

    switch (request) {
    case TIOCMGET: *(int *)arg = lines; break;
    case TIOCMSET: lines = *(const int *)arg; break;
    case TIOCMBIS: lines |= *(const int *)arg; break;
    case TIOCMBIC: lines &= ~*(const int *)arg; break;
    default: return result;  /* any other refused request keeps its real error */
    }
    errno = saved_errno;
    return 0;
}
