/* Stand-in for kernel32.dll's high-resolution counter: QueryPerformanceCounter, backed by the
   monotonic clock in nanoseconds. */
#include <stdint.h>
#include <time.h>

int32_t QueryPerformanceCounter(int64_t *count)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    *count = (int64_t)ts.tv_sec * 1000000000 + ts.tv_nsec;
    return 1;
}
