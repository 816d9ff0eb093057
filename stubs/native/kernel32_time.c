/* Stand-in for the Windows timing calls of the Home Unit's ECG drawing (kernel32
   GetCurrentThreadId, GetCurrentProcessorNumber, QueryPerformanceCounter/Frequency; winmm
   timeBeginPeriod/timeEndPeriod): the Linux thread id, the CPU, a nanosecond monotonic clock. */
#define _GNU_SOURCE
#include <sched.h>
#include <stdint.h>
#include <time.h>
#include <unistd.h>
#include <sys/syscall.h>

int GetCurrentThreadId(void) { return (int)syscall(SYS_gettid); }
int GetCurrentProcessorNumber(void) { return sched_getcpu(); }

int QueryPerformanceFrequency(int64_t *frequency) { *frequency = 1000000000LL; return 1; }

int QueryPerformanceCounter(int64_t *count)
{
    struct timespec t;
    clock_gettime(CLOCK_MONOTONIC, &t);
    *count = (int64_t)t.tv_sec * 1000000000LL + t.tv_nsec;
    return 1;
}

/* Linux timers need no resolution request: both succeed (TIMERR_NOERROR). */
unsigned timeBeginPeriod(unsigned *period) { (void)period; return 0; }
unsigned timeEndPeriod(unsigned *period) { (void)period; return 0; }
