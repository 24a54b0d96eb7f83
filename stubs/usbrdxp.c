/* Stand-in for USBRDXP.DLL, the CH341 port driver DLL declared in src/CH341PTDLL.vb, built as
   libUSBRDXP.DLL.so. The one CH341 port it knows is the emulated one named by TEMPERHUM_PORT;
   no plug events happen here, so a routine set by CH341PtSetDevNotify is only kept. */
#include <stdio.h>
#include <unistd.h>
#include "port.h"

#define STAND_IN_VERSION 0x0100

static void *notify_routine;

int CH341PtGetVersion(void)
{
    return STAND_IN_VERSION;
}

int CH341PtNameIsCH341(const char *name)
{
    return is_port_path(name);
}

/* True for a handle that kernel32's CreateFileA opened on the emulated port. */
int CH341PtHandleIsCH341(int handle)
{
    char link[64], target[128], expected[128];
    ssize_t n;
    const char *port = emulated_port();
    if (!port)
        return 0;
    snprintf(link, sizeof link, "/proc/self/fd/%d", handle);
    n = readlink(link, target, sizeof target - 1);
    if (n < 0)
        return 0;
    target[n] = '\0';
    snprintf(expected, sizeof expected, "/memfd:" HANDLE_NAME_PREFIX "%s (deleted)", port);
    return strcasecmp(target, expected) == 0;
}

/* A null routine stops monitoring; the device id (null: every CH341 port) is not needed. */
int CH341PtSetDevNotify(const char *device_id, void *routine)
{
    notify_routine = routine;
    return 1;
}
