/* Stands in for the barcode scanner on a serial port: lets Mono's SerialPort open the stand-in's
   pty. Mono sets DTR/RTS with TIOCMGET/TIOCMSET, which a pty refuses (ENOTTY), so Open() throws;
   on a pty slave this answers the modem-control ioctls as done (CTS, DSR and CD up).
   gcc -shared -fPIC -o stubs/scanner/bin/ptyshim.so stubs/scanner/ptyshim.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <sys/stat.h>
#include <sys/sysmacros.h>

int ioctl(int fd, unsigned long req, ...) {
  static int (*real)(int, unsigned long, ...);
  va_list ap; va_start(ap, req); void *arg = va_arg(ap, void *); va_end(ap);
  if (!real) real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
  int r = real(fd, req, arg);
  struct stat st; /* pty slaves, /dev/pts/N, have majors 136-143 */
  if (r == -1 && (errno == ENOTTY || errno == EINVAL) && fstat(fd, &st) == 0 && S_ISCHR(st.st_mode)
      && major(st.st_rdev) >= 136 && major(st.st_rdev) <= 143) {
    if (req == TIOCMGET) { *(int *)arg = TIOCM_CTS | TIOCM_DSR | TIOCM_CAR; return 0; }
    if (req == TIOCMSET || req == TIOCMBIS || req == TIOCMBIC) return 0;
  }
  return r;
}
