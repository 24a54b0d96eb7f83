/* Shared by the stand-ins for USBRDXP.DLL, kernel32 and the device: which name is the emulated CH341 port.
   The setting TEMPERHUM_PORT names it, for example COM5; Windows code opens it as "\\.\COM5". */
#include <stdlib.h>
#include <string.h>
#include <strings.h>

static inline const char *emulated_port(void)
{
    const char *port = getenv("TEMPERHUM_PORT");
    return port && *port ? port : NULL;
}

/* True for "\\.\<port>" in any letter case, as Windows treats device names. */
static inline int is_port_path(const char *name)
{
    const char *port = emulated_port();
    return port && name && strncmp(name, "\\\\.\\", 4) == 0 && strcasecmp(name + 4, port) == 0;
}

/* CreateFileA's handle for the port is a memfd under this name, so that the other DLL can
   recognise it through /proc/self/fd. */
#define HANDLE_NAME_PREFIX "CH341 "
