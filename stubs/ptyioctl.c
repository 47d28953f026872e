/*
 * LD_PRELOAD shim for running MD2xp's serial ports on a pseudo-terminal (socat's link to the C4
 * stand-in). Mono's SerialPort sets RTS/DTR with TIOCMBIS/TIOCMGET, which a pty refuses; here
 * those modem-line requests succeed (TIOCMGET reports no lines) when the real call fails.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real)(int, unsigned long, ...);
    va_list args;
    va_start(args, request);
    void *arg = va_arg(args, void *);
    va_end(args);
    if (!real) real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int result = real(fd, request, arg);
    if (result == -1 && (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET) *(int *)arg = 0;
        errno = 0;
        return 0;
    }
    return result;
}
