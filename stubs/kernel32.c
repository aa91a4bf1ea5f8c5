/*
 * Stand-in for the Windows DLL kernel32, which this machine lacks: only GetTickCount, which
 * Utils.vb (Msec.gClock) declares from "kernel32". It gives the milliseconds of a monotonic clock,
 * wrapping as the 32-bit DWORD count does.
 * Built as stubs/libkernel32.so: gcc -shared -fPIC -o stubs/libkernel32.so stubs/kernel32.c
 */
#include <stdint.h>
#include <time.h>

uint32_t GetTickCount(void)
{
    struct timespec now;

    clock_gettime(CLOCK_MONOTONIC, &now);
    return (uint32_t)(now.tv_sec * 1000 + now.tv_nsec / 1000000);
}
