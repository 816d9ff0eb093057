/* Stands in for the kernel32.dll serial-port calls (CreateFileA on "COMn", Get/SetCommState,
 * Get/SetCommTimeouts, SetupComm, EscapeCommFunction, ReadFile, WriteFile, CloseHandle) over
 * termios. "COMn" (or "\\.\COMn") is the file COMn in the folder $SO_COMDIR (default
 * /tmp/socom), which a device stand-in (stubs/devices) makes a link to its pseudo-terminal. */
#include <errno.h>
#include <fcntl.h>
#include <poll.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <termios.h>
#include <time.h>
#include <unistd.h>

typedef struct { uint32_t DCBlength, BaudRate, Flags; uint16_t wReserved, XonLim, XoffLim;
  uint8_t ByteSize, Parity, StopBits; char XonChar, XoffChar, ErrorChar, EofChar, EvtChar;
  uint16_t wReserved1; } DCB;
typedef struct { uint32_t ReadIntervalTimeout, ReadTotalTimeoutMultiplier, ReadTotalTimeoutConstant,
  WriteTotalTimeoutMultiplier, WriteTotalTimeoutConstant; } COMMTIMEOUTS;

#define MAXFD 1024
static COMMTIMEOUTS timeouts[MAXFD];
static volatile int closes[MAXFD]; /* counts the closes of each descriptor */
static const uint32_t bauds[] = { 1200, 2400, 4800, 9600, 19200, 38400, 57600, 115200 };
static const speed_t speeds[] = { B1200, B2400, B4800, B9600, B19200, B38400, B57600, B115200 };

/* A handle is the descriptor + 1, so that no open port is a null handle. */
static int fd_of(void *h) { intptr_t fd = (intptr_t)h - 1; return fd >= 0 && fd < MAXFD ? (int)fd : -1; }

/* Opens port "COMn" as a raw line with nothing pending; also the vital box's handler (mt232h.c). */
int so_open_com(const char *name) {
  const char *base = strrchr(name, '\\'), *dir = getenv("SO_COMDIR");
  char path[512];
  struct termios t;
  snprintf(path, sizeof path, "%s/%s", dir && *dir ? dir : "/tmp/socom", base ? base + 1 : name);
  int fd = open(path, O_RDWR | O_NOCTTY);
  if (fd < 0 || fd >= MAXFD) { if (fd >= 0) close(fd); return -1; }
  if (tcgetattr(fd, &t) == 0) { cfmakeraw(&t); tcsetattr(fd, TCSANOW, &t); }
  tcflush(fd, TCIFLUSH);
  memset(&timeouts[fd], 0, sizeof timeouts[fd]);
  return fd;
}

void *CreateFileA(const char *name, uint32_t access, uint32_t share, void *security,
                  uint32_t disposition, uint32_t flags, void *templ) {
  int fd = so_open_com(name);
  return fd < 0 ? (void *)-1 : (void *)(intptr_t)(fd + 1);
}

int CloseHandle(void *h) { return fd_of(h) >= 0 && ++closes[fd_of(h)] && close(fd_of(h)) == 0; }

int SetupComm(void *h, uint32_t in, uint32_t out) { return fd_of(h) >= 0; }

/* A pseudo-terminal has no modem lines: raising or dropping DTR/RTS changes nothing there. */
int EscapeCommFunction(void *h, uint32_t function) { return fd_of(h) >= 0; }

int GetCommState(void *h, DCB *dcb) {
  struct termios t;
  if (fd_of(h) < 0 || tcgetattr(fd_of(h), &t) != 0) return 0;
  memset(dcb, 0, sizeof *dcb);
  dcb->DCBlength = sizeof *dcb;
  for (int i = 0; i < 8; i++) if (cfgetospeed(&t) == speeds[i]) dcb->BaudRate = bauds[i];
  dcb->ByteSize = (t.c_cflag & CSIZE) == CS7 ? 7 : 8;
  dcb->Parity = !(t.c_cflag & PARENB) ? 0 : (t.c_cflag & PARODD) ? 1 : 2;
  dcb->StopBits = (t.c_cflag & CSTOPB) ? 2 : 0;
  dcb->Flags = 1;
  return 1;
}

int SetCommState(void *h, DCB *dcb) {
  struct termios t;
  if (fd_of(h) < 0 || tcgetattr(fd_of(h), &t) != 0) return 0;
  cfmakeraw(&t);
  for (int i = 0; i < 8; i++) if (dcb->BaudRate == bauds[i]) { cfsetispeed(&t, speeds[i]); cfsetospeed(&t, speeds[i]); }
  t.c_cflag = (t.c_cflag & ~(CSIZE | PARENB | PARODD | CSTOPB)) | (dcb->ByteSize == 7 ? CS7 : CS8)
    | (dcb->Parity ? PARENB : 0) | (dcb->Parity == 1 ? PARODD : 0) | (dcb->StopBits == 2 ? CSTOPB : 0);
  return tcsetattr(fd_of(h), TCSANOW, &t) == 0;
}

int GetCommTimeouts(void *h, COMMTIMEOUTS *t) { if (fd_of(h) < 0) return 0; *t = timeouts[fd_of(h)]; return 1; }

int SetCommTimeouts(void *h, COMMTIMEOUTS *t) { if (fd_of(h) < 0) return 0; timeouts[fd_of(h)] = *t; return 1; }

static long now_ms(void) {
  struct timespec ts;
  clock_gettime(CLOCK_MONOTONIC, &ts);
  return ts.tv_sec * 1000L + ts.tv_nsec / 1000000;
}

/* As on Windows: ends when n bytes came, when ReadIntervalTimeout ms pass after a byte with no
 * next one, or at the total timeout (constant + multiplier * n); all zero waits for n bytes.
 * A line whose other end has gone brings nothing until the timeout; one that another thread
 * closes meanwhile fails within 50 ms. */
int ReadFile(void *h, void *buf, uint32_t n, uint32_t *got, void *overlapped) {
  int fd = fd_of(h);
  uint32_t done = 0;
  if (got) *got = 0;
  if (fd < 0) { errno = EBADF; return 0; }
  COMMTIMEOUTS *t = &timeouts[fd];
  int closed = closes[fd];
  long total = t->ReadTotalTimeoutConstant + (long)t->ReadTotalTimeoutMultiplier * n, last = 0;
  long end = total == 0 && t->ReadIntervalTimeout == 0 ? -1 : now_ms() + total;
  while (done < n) {
    long now = now_ms(), limit = end;
    if (done && t->ReadIntervalTimeout && (limit < 0 || last + t->ReadIntervalTimeout < limit)) limit = last + t->ReadIntervalTimeout;
    if (limit >= 0 && limit <= now) break;
    struct pollfd p = { fd, POLLIN, 0 };
    int ready = poll(&p, 1, limit < 0 || limit - now > 50 ? 50 : (int)(limit - now));
    if (closes[fd] != closed) { errno = EBADF; return 0; }
    if (ready <= 0) continue;
    ssize_t r = (p.revents & POLLIN) ? read(fd, (char *)buf + done, n - done) : -1;
    if (r <= 0) {
      if (done) break;
      poll(NULL, 0, 50);
      continue;
    }
    done += r;
    last = now_ms();
  }
  if (got) *got = done;
  return 1;
}

int WriteFile(void *h, const void *buf, uint32_t n, uint32_t *written, void *overlapped) {
  int fd = fd_of(h);
  ssize_t r = fd < 0 ? -1 : write(fd, buf, n);
  if (written) *written = r < 0 ? 0 : (uint32_t)r;
  return r >= 0;
}
