/* Stand-in for wininet.dll's InternetGetConnectedState (Windows only), for Linux:
   connected, by LAN, when a network interface other than loopback is up and running. */
#include <ifaddrs.h>
#include <net/if.h>

#define INTERNET_CONNECTION_LAN 0x02

int InternetGetConnectedState(int *lpdwFlags, int dwReserved)
{
    struct ifaddrs *list, *i;
    int connected = 0;

    (void)dwReserved;
    *lpdwFlags = 0;
    if (getifaddrs(&list) != 0)
        return 0;
    for (i = list; i; i = i->ifa_next)
        if ((i->ifa_flags & (IFF_UP | IFF_RUNNING)) == (IFF_UP | IFF_RUNNING) && !(i->ifa_flags & IFF_LOOPBACK))
            connected = 1;
    freeifaddrs(list);
    if (connected)
        *lpdwFlags = INTERNET_CONNECTION_LAN;
    return connected;
}
