/* Stand-in for winmm.dll (timeGetTime, timeBeginPeriod, timeEndPeriod) under Mono on Linux.
   The native DLL stand-ins in stubs/native are the one place C is used in this project. */
#include <stdint.h>
#include <time.h>

/* Milliseconds from the monotonic clock, wrapping at 2^32 as the Windows call does. */
int32_t timeGetTime(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    return (int32_t)(uint32_t)((uint64_t)ts.tv_sec * 1000 + ts.tv_nsec / 1000000);
}

/* The timer here is already fine-grained: nothing to change, 0 is success. */
int32_t timeBeginPeriod(int32_t uPeriod) { return 0; }
int32_t timeEndPeriod(int32_t uPeriod) { return 0; }
