/*
 * Stand-in for the Windows DLL kernel32, which this machine lacks: only GetTickCount, which
 * Utils.vb (Msec.gClock) declares from "kernel32". It gives the milliseconds of a monotonic clock,
 * wrapping as a 32-bit count does; Utils.vb declares it As Long, so it is returned in 64 bits.
 * Built as stubs/libkernel32.so: gcc -shared -fPIC -o stubs/libkernel32.so stubs/kernel32.c
 */
#include <stdint.h>
#include <time.h>

int64_t GetTickCount(void)
{
    struct timespec now;

    clock_gettime(CLOCK_MONOTONIC, &now);
    return (uint32_t)(now.tv_sec * 1000 + now.tv_nsec / 1000000);
}
