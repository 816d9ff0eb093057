/* Stands in for MT232H_D2XX.DLL, the vital box's USB driver: a handler per box port n reads the
 * box on "COMn" (see so_open_com in kernel32_serial.c), where the vital box stand-in
 * (stubs/devices) sends one record per line: a letter and its numbers, e.g. "H 72 0". */
#include <poll.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>

int so_open_com(const char *name);

static int fds[256];
static char lines[256][1024];
static int lengths[256];
static int opened;

static int *fd_at(unsigned char h) {
  if (!opened) { for (int i = 0; i < 256; i++) fds[i] = -1; opened = 1; }
  return &fds[h];
}

/* The handler's state: 0 running (the box is open), 2 stopped. */
int da(unsigned char h) { return *fd_at(h) >= 0 ? 0 : 2; }

unsigned StopHandler(unsigned char h) {
  if (*fd_at(h) >= 0) close(fds[h]);
  fds[h] = -1;
  lengths[h] = 0;
  return 0;
}

unsigned ResetHandler(unsigned char h) { return StopHandler(h); }

unsigned InitHandler(unsigned char h) {
  char name[16];
  StopHandler(h);
  snprintf(name, sizeof name, "COM%d", h);
  fds[h] = so_open_com(name);
  return fds[h] < 0 ? 1 : 0;
}

/* Waits up to timeout ms for a record: its letter to *kind (0 when none came), its numbers to
 * data; returns how many, or -1 when the box has gone (the handler is then stopped). */
signed char de(unsigned char h, int timeout, short *data, unsigned char *kind) {
  *kind = 0;
  for (;;) {
    char *nl = memchr(lines[h], '\n', lengths[h]);
    if (nl) {
      int count = 0;
      char *p = lines[h] + 1, *e;
      *nl = 0;
      *kind = (unsigned char)lines[h][0];
      for (long v = strtol(p, &e, 10); e != p && count < 127; v = strtol(p, &e, 10)) { data[count++] = (short)v; p = e; }
      lengths[h] -= nl + 1 - lines[h];
      memmove(lines[h], nl + 1, lengths[h]);
      return (signed char)count;
    }
    if (*fd_at(h) < 0) return -1;
    if (lengths[h] == sizeof lines[h]) lengths[h] = 0;
    struct pollfd p = { fds[h], POLLIN, 0 };
    if (poll(&p, 1, timeout) <= 0) return 0;
    ssize_t r = (p.revents & POLLIN) ? read(fds[h], lines[h] + lengths[h], sizeof lines[h] - lengths[h]) : -1;
    if (r <= 0) { StopHandler(h); return -1; }
    lengths[h] += r;
  }
}

/* Sends the box a one-byte command. */
signed char NextValue(unsigned char h, unsigned char trigger) {
  return *fd_at(h) >= 0 && write(fds[h], &trigger, 1) == 1 ? 0 : -1;
}
