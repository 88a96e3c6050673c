/* Stand-in for Windows' winmm.dll, which is not to be had here: the program declares
 * timeGetTime from it (ModulePublicFunction, DE5000). Mono loads libwinmm.so from the
 * folder of LCR.exe for "winmm.dll". timeGetTime answers milliseconds from a monotonic
 * clock, as the 64-bit integer that the Declare's "As Long" reads. */
#include <stdint.h>
#include <time.h>

int64_t timeGetTime(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    return (int64_t)ts.tv_sec * 1000 + ts.tv_nsec / 1000000;
}
