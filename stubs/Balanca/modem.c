/* Part of the scale's stand-in (stubs/Balanca), built into the preloaded libiomap.so: a serial
 * port has modem lines, the pseudo-terminal standing in for it has none. Mono 6.8 sets DTR/RTS
 * when it opens a port (System.IO.Ports) and lets a pseudo-terminal through only when the kernel
 * refuses those ioctls with EINVAL, as Linux did before 5.13; later kernels answer ENOTTY. Here
 * the modem-line ioctls that a terminal refuses with ENOTTY succeed (no line set), so the program
 * opens /tmp/pdv-balanca as it opens a COM port. Every other ioctl is left as it is. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long req, ...)
{
    static int (*real)(int, unsigned long, ...);
    va_list ap;
    va_start(ap, req);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real) real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int r = real(fd, req, arg);
    if (r == -1 && errno == ENOTTY && (req == TIOCMGET || req == TIOCMSET || req == TIOCMBIS || req == TIOCMBIC)) {
        if (req == TIOCMGET) *(int *)arg = 0;
        return 0;
    }
    return r;
}
