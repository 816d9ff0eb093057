/* Stands in for the winmm.dll wave calls NAudio's WaveOut and WaveInEvent make (006_SoSteth's
 * BluetoothToSpeaker and Microphone modes). One output device, "SoNative file out", writes what
 * it plays, in real time, to the WAV file named by SONATIVE_WAVEOUT (nothing when unset); one
 * input device, "SoNative file in", records in real time from SONATIVE_WAVEIN (a WAV file, whose
 * data chunk is read, or raw samples in the format asked for), over and over, else silence.
 * Buffers are returned as Windows does: a function callback, a window message (MM_WOM_DONE,
 * MM_WIM_DATA) or an event; the last two are Mono objects, reached through Mono's embedding API. */
#include <errno.h>
#include <pthread.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>

/* Mono's embedding API: the process that loads this library is Mono itself. */
extern void *mono_domain_get(void) __attribute__((weak));
extern void *mono_thread_attach(void *domain) __attribute__((weak));
extern void mono_thread_detach(void *thread) __attribute__((weak));
extern void *mono_image_loaded(const char *name) __attribute__((weak));
extern void *mono_get_corlib(void) __attribute__((weak));
extern void *mono_class_from_name(void *image, const char *ns, const char *name) __attribute__((weak));
extern void *mono_class_get_method_from_name(void *klass, const char *name, int argc) __attribute__((weak));
extern void *mono_runtime_invoke(void *method, void *obj, void **args, void **exc) __attribute__((weak));

typedef struct { char *lpData; uint32_t dwBufferLength, dwBytesRecorded; uintptr_t dwUser; uint32_t dwFlags, dwLoops; void *lpNext; uintptr_t reserved; } WAVEHDR;
typedef struct { uint16_t tag, channels; uint32_t rate, avgBytes; uint16_t align, bits; } Fmt;
enum { WHDR_DONE = 1, WHDR_PREPARED = 2, WHDR_INQUEUE = 0x10, QMAX = 32 };

typedef struct {
  int in, started, closing, gen, n, used;
  WAVEHDR *q[QMAX];
  pthread_t th;
  pthread_mutex_t mu;
  pthread_cond_t cv;
  uintptr_t cb, inst;
  uint32_t flags, bytes;
  void *domain;
  Fmt fmt;
  FILE *f;
  long dataStart;
} Dev;

static void invoke(Dev *d, const char *assembly, const char *ns, const char *cls, const char *name, int argc, void **args) {
  void *exc = 0, *image, *m;
  if (!mono_thread_attach) return;
  d->used = 1;
  mono_thread_attach(d->domain);
  image = assembly ? mono_image_loaded(assembly) : mono_get_corlib();
  m = image ? mono_class_get_method_from_name(mono_class_from_name(image, ns, cls), name, argc) : 0;
  if (m) mono_runtime_invoke(m, 0, args, &exc);
}

static void notify(Dev *d, WAVEHDR *h) {
  unsigned msg = d->in ? 0x3C0 : 0x3BD;
  void *args[] = { &d->cb, &msg, &d, &h };
  switch (d->flags & 0x70000) {
  case 0x30000: d->used = 1; ((void (*)(Dev *, unsigned, uintptr_t, WAVEHDR *, uintptr_t))d->cb)(d, msg, d->inst, h, 0); break;
  case 0x10000: invoke(d, "System.Windows.Forms", "System.Windows.Forms", "XplatUI", "PostMessage", 4, args); break;
  case 0x50000: invoke(d, 0, "System.Threading", "NativeEventCalls", "SetEvent_internal", 1, args); break;
  }
}

static void writeHeader(Dev *d) {
  struct __attribute__((packed)) { char riff[4]; uint32_t size; char wave[8]; uint32_t fmtSize; Fmt fmt; char data[4]; uint32_t dataSize; } w =
    { "RIFF", 36 + d->bytes, "WAVEfmt ", 16, d->fmt, "data", d->bytes };
  fseek(d->f, 0, SEEK_SET);
  fwrite(&w, sizeof w, 1, d->f);
  fseek(d->f, 0, SEEK_END);
  fflush(d->f);
}

static void record(Dev *d, WAVEHDR *h) {
  uint32_t got = 0;
  int rewound = 0;
  while (d->f && got < h->dwBufferLength) {
    size_t r = fread(h->lpData + got, 1, h->dwBufferLength - got, d->f);
    if (r) rewound = 0;
    else if (rewound++ || fseek(d->f, d->dataStart, SEEK_SET)) break;
    got += r;
  }
  memset(h->lpData + got, 0, h->dwBufferLength - got);
  h->dwBytesRecorded = h->dwBufferLength;
}

static void *run(void *p) {
  Dev *d = p;
  pthread_mutex_lock(&d->mu);
  while (!d->closing) {
    if (!d->n || (d->in && !d->started)) { pthread_cond_wait(&d->cv, &d->mu); continue; }
    WAVEHDR *h = d->q[0];
    int gen = d->gen;
    struct timespec t;
    clock_gettime(CLOCK_REALTIME, &t);
    uint64_t ns = t.tv_nsec + (uint64_t)h->dwBufferLength * 1000000000u / (d->fmt.avgBytes ? d->fmt.avgBytes : 1);
    t.tv_sec += ns / 1000000000u;
    t.tv_nsec = ns % 1000000000u;
    while (!d->closing && gen == d->gen && pthread_cond_timedwait(&d->cv, &d->mu, &t) != ETIMEDOUT) {}
    if (d->closing || gen != d->gen) continue;
    memmove(d->q, d->q + 1, --d->n * sizeof *d->q);
    if (d->in) record(d, h);
    else if (d->f) { fwrite(h->lpData, 1, h->dwBufferLength, d->f); d->bytes += h->dwBufferLength; writeHeader(d); }
    h->dwFlags = (h->dwFlags & ~WHDR_INQUEUE) | WHDR_DONE;
    pthread_mutex_unlock(&d->mu);
    notify(d, h);
    pthread_mutex_lock(&d->mu);
  }
  pthread_mutex_unlock(&d->mu);
  if (d->used && mono_thread_detach) mono_thread_detach(mono_thread_attach(d->domain));
  return 0;
}

static uint32_t openDev(Dev **ph, Fmt *fmt, uintptr_t cb, uintptr_t inst, uint32_t flags, int in) {
  Dev *d = calloc(1, sizeof *d);
  const char *path = getenv(in ? "SONATIVE_WAVEIN" : "SONATIVE_WAVEOUT");
  d->in = in; d->cb = cb; d->inst = inst; d->flags = flags; d->fmt = *fmt;
  d->domain = mono_domain_get ? mono_domain_get() : 0;
  if (path && *path) d->f = fopen(path, in ? "rb" : "w+b");
  if (d->f && in) {
    char id[4];
    uint32_t size;
    if (fread(id, 1, 4, d->f) == 4 && !memcmp(id, "RIFF", 4) && !fseek(d->f, 12, SEEK_SET))
      while (fread(id, 1, 4, d->f) == 4 && fread(&size, 4, 1, d->f) == 1 && memcmp(id, "data", 4)) fseek(d->f, size + (size & 1), SEEK_CUR);
    else fseek(d->f, 0, SEEK_SET);
    d->dataStart = ftell(d->f);
  } else if (d->f) writeHeader(d);
  pthread_mutex_init(&d->mu, 0);
  pthread_cond_init(&d->cv, 0);
  pthread_create(&d->th, 0, run, d);
  *ph = d;
  return 0;
}

uint32_t waveOutOpen(Dev **ph, uintptr_t id, Fmt *fmt, uintptr_t cb, uintptr_t inst, uint32_t flags) { return openDev(ph, fmt, cb, inst, flags, 0); }
uint32_t waveInOpen(Dev **ph, uintptr_t id, Fmt *fmt, uintptr_t cb, uintptr_t inst, uint32_t flags) { return openDev(ph, fmt, cb, inst, flags, 1); }

uint32_t waveOutPrepareHeader(Dev *d, WAVEHDR *h, uint32_t size) { h->dwFlags |= WHDR_PREPARED; return 0; }
uint32_t waveOutUnprepareHeader(Dev *d, WAVEHDR *h, uint32_t size) { h->dwFlags &= ~WHDR_PREPARED; return 0; }

uint32_t waveOutWrite(Dev *d, WAVEHDR *h, uint32_t size) {
  uint32_t r = 7; /* MMSYSERR_NOMEM */
  pthread_mutex_lock(&d->mu);
  if (d->n < QMAX) {
    h->dwFlags = (h->dwFlags & ~WHDR_DONE) | WHDR_INQUEUE;
    d->q[d->n++] = h;
    r = 0;
    pthread_cond_broadcast(&d->cv);
  }
  pthread_mutex_unlock(&d->mu);
  return r;
}

static uint32_t control(Dev *d, int started, int dropQueue) {
  if (!d) return 5; /* MMSYSERR_INVALHANDLE */
  pthread_mutex_lock(&d->mu);
  if (started >= 0) d->started = started;
  if (dropQueue) {
    while (d->n) d->q[--d->n]->dwFlags &= ~WHDR_INQUEUE;
  }
  d->gen++;
  pthread_cond_broadcast(&d->cv);
  pthread_mutex_unlock(&d->mu);
  return 0;
}

uint32_t waveOutReset(Dev *d) { return control(d, -1, 1); }
uint32_t waveInStart(Dev *d) { return control(d, 1, 0); }
uint32_t waveInStop(Dev *d) { return control(d, 0, 0); }

uint32_t waveOutClose(Dev *d) {
  if (!d) return 5;
  pthread_mutex_lock(&d->mu);
  d->closing = 1;
  pthread_cond_broadcast(&d->cv);
  pthread_mutex_unlock(&d->mu);
  pthread_join(d->th, 0);
  if (d->f) fclose(d->f);
  pthread_mutex_destroy(&d->mu);
  pthread_cond_destroy(&d->cv);
  free(d);
  return 0;
}

uint32_t waveOutGetNumDevs(void) { return 1; }

static uint32_t caps(uintptr_t id, char *c, uint32_t size, const char *name) {
  if (id != 0 && id != (uintptr_t)-1) return 2; /* MMSYSERR_BADDEVICEID */
  memset(c, 0, size);
  strcpy(c + 8, name);
  c[44] = 2; /* channels */
  return 0;
}

uint32_t waveOutGetDevCaps(uintptr_t id, char *c, uint32_t size) { return caps(id, c, size, "SoNative file out"); }
uint32_t waveInGetDevCaps(uintptr_t id, char *c, uint32_t size) { return caps(id, c, size, "SoNative file in"); }

uint32_t waveInPrepareHeader(Dev *, WAVEHDR *, uint32_t) __attribute__((alias("waveOutPrepareHeader")));
uint32_t waveInUnprepareHeader(Dev *, WAVEHDR *, uint32_t) __attribute__((alias("waveOutUnprepareHeader")));
uint32_t waveInAddBuffer(Dev *, WAVEHDR *, uint32_t) __attribute__((alias("waveOutWrite")));
uint32_t waveInReset(Dev *) __attribute__((alias("waveOutReset")));
uint32_t waveInClose(Dev *) __attribute__((alias("waveOutClose")));
uint32_t waveInGetNumDevs(void) __attribute__((alias("waveOutGetNumDevs")));
