/* Stand-in for Windows' kernel32.dll: the calls the menu bar makes, built as libkernel32.so.
   Each call writes one line to stderr naming itself and its arguments. */
#include <stdint.h>
#include <stdio.h>
#include <string.h>
#include <sys/sysinfo.h>

typedef struct {
    uint32_t dwOSVersionInfoSize, dwMajorVersion, dwMinorVersion, dwBuildNumber, dwPlatformId;
    char szCSDVersion[128];
} OSVERSIONINFOA;

/* MEMORYSTATUS with 8-byte SIZE_T, as on 64-bit Windows. */
typedef struct {
    uint32_t dwLength, dwMemoryLoad;
    uint64_t dwTotalPhys, dwAvailPhys, dwTotalPageFile, dwAvailPageFile, dwTotalVirtual, dwAvailVirtual;
} MEMORYSTATUS;

int32_t GetVersionExA(OSVERSIONINFOA *info)
{
    fprintf(stderr, "GetVersionExA(size=%u)\n", info->dwOSVersionInfoSize);
    if (info->dwOSVersionInfoSize < sizeof *info) return 0;
    info->dwMajorVersion = 6;
    info->dwMinorVersion = 0;
    info->dwBuildNumber = 6000;
    info->dwPlatformId = 2;     /* VER_PLATFORM_WIN32_NT */
    memset(info->szCSDVersion, 0, sizeof info->szCSDVersion);
    return 1;
}

/* The kernel's MemAvailable, in bytes; the free memory where the kernel gives none. */
static uint64_t available(const struct sysinfo *si)
{
    unsigned long long kb = 0;
    char line[128];
    FILE *f = fopen("/proc/meminfo", "r");
    while (f && fgets(line, sizeof line, f))
        if (sscanf(line, "MemAvailable: %llu kB", &kb) == 1) break;
    if (f) fclose(f);
    return kb ? kb * 1024 : (uint64_t)si->freeram * si->mem_unit;
}

void GlobalMemoryStatus(MEMORYSTATUS *status)
{
    struct sysinfo si;
    fprintf(stderr, "GlobalMemoryStatus(length=%u)\n", status->dwLength);
    sysinfo(&si);
    status->dwTotalPhys = (uint64_t)si.totalram * si.mem_unit;
    status->dwAvailPhys = available(&si);
    status->dwMemoryLoad = (uint32_t)(100 - status->dwAvailPhys * 100 / status->dwTotalPhys);
    status->dwTotalPageFile = status->dwTotalPhys + (uint64_t)si.totalswap * si.mem_unit;
    status->dwAvailPageFile = status->dwAvailPhys + (uint64_t)si.freeswap * si.mem_unit;
    status->dwTotalVirtual = 0x7FFFFFFE0000ULL;
    status->dwAvailVirtual = status->dwTotalVirtual;
}
