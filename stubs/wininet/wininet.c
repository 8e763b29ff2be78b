/*
 * Stand-in for the Windows DLL wininet.dll: only InternetGetConnectedState.
 * Answers TRUE, with the LAN flag, when a network interface other than loopback is up.
 * Built as a shared library named wininet.dll in the program folder.
 */
#include <ifaddrs.h>
#include <net/if.h>
#include <stddef.h>

#define INTERNET_CONNECTION_LAN 0x02

int InternetGetConnectedState(int *flags, int reserved)
{
    struct ifaddrs *list, *a;
    int up = 0;
    (void)reserved;
    if (getifaddrs(&list) != 0) return 0;
    for (a = list; a != NULL; a = a->ifa_next)
        if ((a->ifa_flags & IFF_UP) && !(a->ifa_flags & IFF_LOOPBACK)) up = 1;
    freeifaddrs(list);
    if (flags != NULL) *flags = up ? INTERNET_CONNECTION_LAN : 0;
    return up;
}
