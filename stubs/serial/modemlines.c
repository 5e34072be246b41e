/* Stand-in for the serial device (the camera's cable): preloaded into Mono (LD_PRELOAD), it lets SerialPort
   work on a pseudo-terminal, which refuses the modem-line requests. Where the real ioctl refuses them, it
   keeps the RTS and DTR lines itself and appends each change of them to the file SERIAL_LINES_FILE names. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>
#include <sys/ioctl.h>

static int lines;

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real)(int, unsigned long, void *);
    va_list args;
    va_start(args, request);
    void *arg = va_arg(args, void *);
    va_end(args);
    if (!real)
        real = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");
    int result = real(fd, request, arg);
    if (result == 0 || (request != TIOCMGET && request != TIOCMSET && request != TIOCMBIS && request != TIOCMBIC))
        return result;
    int old = lines;
    if (request == TIOCMGET)
        *(int *)arg = lines;
    else if (request == TIOCMSET)
        lines = *(int *)arg;
    else if (request == TIOCMBIS)
        lines |= *(int *)arg;
    else
        lines &= ~*(int *)arg;
    const char *name = getenv("SERIAL_LINES_FILE");
    FILE *file;
    if ((lines ^ old) & (TIOCM_RTS | TIOCM_DTR) && name && (file = fopen(name, "a"))) {
        fprintf(file, "RTS=%d DTR=%d\n", !!(lines & TIOCM_RTS), !!(lines & TIOCM_DTR));
        fclose(file);
    }
    return 0;
}
