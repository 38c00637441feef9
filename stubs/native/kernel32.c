/* Stand-in for the two kernel32.dll entry points the project calls (Windows only).
   Built into libkernel32.so, which Mono finds beside the assemblies. */
#include <stdlib.h>
#include <string.h>
#include <time.h>

/* Milliseconds since an arbitrary start, from the monotonic clock. */
int GetTickCount(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    return (int)((long long)ts.tv_sec * 1000 + ts.tv_nsec / 1000000);
}

/* A writable directory: $KERNEL32_WINDIR if set, else $HOME, else /tmp.
   Returns the length copied, or the size needed when the buffer is too small. */
unsigned int GetWindowsDirectoryA(char *buffer, unsigned int size)
{
    const char *dir = getenv("KERNEL32_WINDIR");
    if (!dir || !*dir) dir = getenv("HOME");
    if (!dir || !*dir) dir = "/tmp";
    unsigned int len = (unsigned int)strlen(dir);
    if (!buffer || size <= len) return len + 1;
    memcpy(buffer, dir, len + 1);
    return len;
}
