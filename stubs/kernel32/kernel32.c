/*
 * Stand-in for the two kernel32 calls that the VB files declare (Sleep, GetSystemDirectoryA):
 * Mono looks for them in libkernel32.so, which Linux does not have. Built by CRM.vbproj and
 * AlvoRa.vbproj next to the program.
 */
#include <stdint.h>
#include <string.h>
#include <unistd.h>

/* The milliseconds are a DWORD (32 bit); the files declare them As Integer. */
void Sleep(uint32_t dwMilliseconds)
{
    usleep((useconds_t)dwMilliseconds * 1000);
}

/* Writes the folder of the system libraries and returns its length, without the closing zero. */
int GetSystemDirectoryA(char *lpBuffer, int nSize)
{
    const char *ordner = "/usr/lib";
    int laenge = (int)strlen(ordner);
    if (nSize <= laenge)
        return laenge + 1;
    memcpy(lpBuffer, ordner, laenge + 1);
    return laenge;
}
