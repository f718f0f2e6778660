/* Stand-in for the Windows DLLs kernel32 and user32, which this machine cannot have: only the
 * members the main form calls. Built off Windows as libkernel32.so and libuser32.so beside the
 * program. GetVersionEx reports this machine's own OS release (uname), GetLastError the last
 * error number, and GetSystemMetrics 0 (feature absent). */
#include <errno.h>
#include <stdlib.h>
#include <string.h>
#include <sys/utsname.h>

/* The OSVERSIONINFOEX layout declared in StalkerMaint.SoC.vb (ANSI, 156 bytes). */
typedef struct {
    int dwOSVersionInfoSize, dwMajorVersion, dwMinorVersion, dwBuildNumber, dwPlatformId;
    char szCSDVersion[128];
    short wServicePackMajor, wServicePackMinor, wSuiteMask;
    unsigned char wProductType, wReserved;
} OSVERSIONINFOEX;

int GetVersionEx(OSVERSIONINFOEX *info)
{
    struct utsname name;
    char *rest;
    if (info == NULL || info->dwOSVersionInfoSize != (int)sizeof *info || uname(&name) != 0)
        return 0;
    info->dwMajorVersion = (int)strtol(name.release, &rest, 10);
    info->dwMinorVersion = *rest == '.' ? (int)strtol(rest + 1, &rest, 10) : 0;
    info->dwBuildNumber = *rest == '.' ? (int)strtol(rest + 1, &rest, 10) : 0;
    info->dwPlatformId = 2; /* the NT family */
    strncpy(info->szCSDVersion, name.sysname, sizeof info->szCSDVersion - 1);
    info->wProductType = 1; /* a workstation */
    return 1;
}

int GetLastError(void)
{
    return errno;
}

int GetSystemMetrics(int index)
{
    (void)index;
    return 0;
}
