/* Stand-in for Windows' kernel32, which Mono does not have: only Sleep, the one member that Form1
   calls. Built to libkernel32.so (see README); it waits the milliseconds it is given, a 32-bit
   DWORD as in Windows. */
#include <stdint.h>
#include <time.h>

void Sleep(uint32_t milliseconds)
{
    struct timespec wait = { milliseconds / 1000, (milliseconds % 1000) * 1000000 };
    nanosleep(&wait, NULL);
}
