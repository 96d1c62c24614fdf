/*
 * A stand-in for the modem lines of the NC2 device's serial cable, for the NC2 device stand-in
 * (NC2Device.exe) on a socat pseudo-terminal. A pty has no modem lines: ioctl TIOCMGET/TIOCMSET
 * fail on it, so Mono's SerialPort can neither open it (it sets DTR) nor read CtsHolding and
 * DsrHolding, which NC2Command polls. Preloaded into the program (LD_PRELOAD), this answers those
 * ioctls on a terminal that has no lines as a connected, ready device would: CTS, DSR and CD on,
 * and keeps the DTR/RTS the program sets. Every other ioctl and every real serial port is left
 * alone. A pty keeps no parity either: when the program reopens it and asks again for the even
 * parity it could not set, glibc's tcsetattr fails (none of the changes took); on such a terminal
 * that is taken as done.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <termios.h>
#include <unistd.h>

static int lines = TIOCM_CTS | TIOCM_DSR | TIOCM_CAR;

int ioctl(int fd, unsigned long req, ...)
{
  static int (*real)(int, unsigned long, ...);
  va_list ap;
  va_start(ap, req);
  int *arg = va_arg(ap, int *);
  va_end(ap);
  if (!real)
    real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
  int r = real(fd, req, arg), e = errno;
  if (r == -1 && (e == ENOTTY || e == EINVAL) && isatty(fd)) {
    switch (req) {
    case TIOCMGET: *arg = lines; return 0;
    case TIOCMSET: lines = *arg | TIOCM_CTS | TIOCM_DSR | TIOCM_CAR; return 0;
    case TIOCMBIS: lines |= *arg; return 0;
    case TIOCMBIC: lines &= ~(*arg & (TIOCM_DTR | TIOCM_RTS)); return 0;
    }
  }
  errno = e;
  return r;
}

int tcsetattr(int fd, int act, const struct termios *t)
{
  static int (*real)(int, int, const struct termios *);
  static int (*real_ioctl)(int, unsigned long, ...);
  int m;
  if (!real) {
    real = (int (*)(int, int, const struct termios *))dlsym(RTLD_NEXT, "tcsetattr");
    real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
  }
  int r = real(fd, act, t);
  if (r == -1 && errno == EINVAL && real_ioctl(fd, TIOCMGET, &m) == -1 && errno == ENOTTY)
    return 0;
  return r;
}
