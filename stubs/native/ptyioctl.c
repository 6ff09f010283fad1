/*
 * ptyioctl.c -> libptyioctl.so (se carga con LD_PRELOAD)
 * Sustituto de las líneas de módem de un puerto serie cuando el puerto es un pty (socat): el
 * SerialPort de Mono fija DTR/RTS con ioctl al abrir, y un pty lo rechaza con ENOTTY. Aquí
 * TIOCMBIS, TIOCMBIC, TIOCMGET y TIOCMSET se contestan con 0 (TIOCMGET: ninguna línea activa)
 * cuando el ioctl real falla con ENOTTY; el resto de peticiones pasa sin cambios.
 */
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
    int r;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl) real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    r = real_ioctl(fd, request, arg);
    if (r == -1 && errno == ENOTTY &&
        (request == TIOCMBIS || request == TIOCMBIC || request == TIOCMGET || request == TIOCMSET)) {
        if (request == TIOCMGET && arg) *(int *)arg = 0;
        errno = 0;
        return 0;
    }
    return r;
}
