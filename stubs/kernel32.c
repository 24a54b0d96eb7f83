/* Stand-in for the kernel32 entry points declared in src/Module1.vb, built as libkernel32.so:
   Sleep, CreateFileA and CloseHandle. CreateFileA opens only the emulated CH341 port
   ("\\.\COMn", named by TEMPERHUM_PORT); every other name gives INVALID_HANDLE_VALUE (-1). */
#define _GNU_SOURCE
#include <sys/mman.h>
#include <time.h>
#include <unistd.h>
#include "port.h"

void Sleep(unsigned int milliseconds)
{
    struct timespec t = { milliseconds / 1000, (milliseconds % 1000) * 1000000L };
    nanosleep(&t, NULL);
}

int CreateFileA(const char *name, int access, int share, const char *security, int disposition,
                int flags, int template_file)
{
    char handle_name[64] = HANDLE_NAME_PREFIX;
    if (!is_port_path(name))
        return -1;
    strncat(handle_name, name + 4, sizeof handle_name - sizeof HANDLE_NAME_PREFIX);
    return memfd_create(handle_name, 0);
}

int CloseHandle(int handle)
{
    return close(handle) == 0;
}
