/*
 * STAND-IN: the modem lines and parity of a serial port, for a pseudo-terminal that plays one.
 *
 * Loaded with LD_PRELOAD into mono (see start-serial.sh). A pty has no modem lines and no
 * parity bit, so on a pty:
 * - the modem-line ioctls (TIOCMGET, TIOCMSET, TIOCMBIS, TIOCMBIC) fail with ENOTTY, and
 *   SerialPort.Open fails when it sets DTR ("Inappropriate ioctl for device");
 * - the kernel drops PARENB, so the C library's tcsetattr reports EINVAL, and setting
 *   Parity.Odd on the open port fails ("Invalid argument").
 * Here the modem-line ioctls read and change one set of line bits kept in this library (DSR,
 * CTS and carrier up, as with a camera on the line), and tcsetattr succeeds when only the
 * parity bit was dropped. On a real serial port every call goes to the C library as before.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <termios.h>
#include <unistd.h>

static int Lines = TIOCM_DSR | TIOCM_CTS | TIOCM_CAR;
static int (*RealIoctl)(int, unsigned long, ...);
static int (*RealTcsetattr)(int, int, const struct termios *);

// True for a terminal that has no modem lines: a pty.
static int IsPty(int fd)
{
    int Bits;

    if (RealIoctl == NULL)
        RealIoctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");

    return isatty(fd) && RealIoctl(fd, TIOCMGET, &Bits) == -1 && errno == ENOTTY;
}

int ioctl(int fd, unsigned long request, ...)
{
    va_list Args;
    void *Argument;

    va_start(Args, request);
    Argument = va_arg(Args, void *);
    va_end(Args);

    if (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC) {
        if (IsPty(fd)) {
            switch (request) {
            case TIOCMGET:
                *(int *)Argument = Lines;
                break;
            case TIOCMSET:
                Lines = *(int *)Argument;
                break;
            case TIOCMBIS:
                Lines |= *(int *)Argument;
                break;
            case TIOCMBIC:
                Lines &= ~*(int *)Argument;
                break;
            }
            return 0;
        }
    }

    if (RealIoctl == NULL)
        RealIoctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");

    return RealIoctl(fd, request, Argument);
}

int tcsetattr(int fd, int actions, const struct termios *Settings)
{
    int Result;

    if (RealTcsetattr == NULL)
        RealTcsetattr = (int (*)(int, int, const struct termios *))dlsym(RTLD_NEXT, "tcsetattr");

    Result = RealTcsetattr(fd, actions, Settings);

    // The settings were applied; the C library only saw that PARENB did not stay set.
    if (Result == -1 && errno == EINVAL && (Settings->c_cflag & PARENB) && IsPty(fd))
        return 0;

    return Result;
}
