/* Stands in for Windows' wininet.dll (InternetGetConnectedState), which QuaneMex's Internet_State
   calls; mapped by Mono's dllmap in QuaneMex.exe.config. Connected when any interface is up and
   not loopback, reported as a LAN connection (INTERNET_CONNECTION_LAN = 2).
   Build: gcc -shared -fPIC -o libwininet.so wininet.c */
#include <ifaddrs.h>
#include <net/if.h>
#include <stddef.h>

int InternetGetConnectedState(int *flags, int reserved)
{
    struct ifaddrs *list, *i;
    int up = 0;
    (void)reserved;
    if (getifaddrs(&list) == 0) {
        for (i = list; i != NULL; i = i->ifa_next)
            if (i->ifa_addr != NULL && (i->ifa_flags & IFF_UP) && !(i->ifa_flags & IFF_LOOPBACK))
                up = 1;
        freeifaddrs(list);
    }
    *flags = up ? 2 : 0;
    return up;
}
