/* Stand-in for the TV launcher c:\POOQ\POOQLauncher.exe, a host program not to be had here:
   it shows nothing and stays up until it is ended. */
#include <unistd.h>

int main(void)
{
    for (;;) pause();
}
