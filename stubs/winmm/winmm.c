/* Stand-in for Windows' winmm.dll, which is not to be had here: the program declares
 * timeGetTime from it (ModulePublicFunction, DE5000). Mono loads libwinmm.so from the
 * folder of LCR.exe for "winmm.dll". timeGetTime answers milliseconds from a monotonic
 * clock as Windows does, a 32-bit unsigned count that wraps after 2^32 ms. */
#include <stdint.h>
#include <time.h>

uint32_t timeGetTime(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    return (uint32_t)((int64_t)ts.tv_sec * 1000 + ts.tv_nsec / 1000000);
}
