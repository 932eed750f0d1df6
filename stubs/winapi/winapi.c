/* Stand-in for the kernel32, shell32, user32 and srclient entry points that the program declares
   and a job reaches. Mono sends those DLL names here through the <dllmap> lines of Cleanse.exe.config.
   Strings of the ANSI and Auto entry points arrive as UTF-8. */
#include <dlfcn.h>
#include <stdint.h>
#include <stdio.h>
#include <string.h>
#include <strings.h>
#include <sys/utsname.h>
#include <unistd.h>

/* Linux has no 8.3 names: the short and the long form of a path are the path itself. Returns the
   length copied, or the size needed (with the terminator) when the buffer is too small. */
static unsigned int copy_path(const char *from, char *to, unsigned int size)
{
    size_t length = strlen(from);
    if (length + 1 > size) return (unsigned int)length + 1;
    memmove(to, from, length + 1);
    return (unsigned int)length;
}

unsigned int GetShortPathName(const char *from, char *to, unsigned int size) { return copy_path(from, to, size); }
unsigned int GetShortPathNameA(const char *from, char *to, unsigned int size) { return copy_path(from, to, size); }
unsigned int GetLongPathName(const char *from, char *to, unsigned int size) { return copy_path(from, to, size); }

typedef struct {
    uint16_t wProcessorArchitecture;
    uint16_t wReserved;
    uint32_t dwPageSize;
    void *lpMinimumApplicationAddress;
    void *lpMaximumApplicationAddress;
    uintptr_t dwActiveProcessorMask;
    uint32_t dwNumberOfProcessors;
    uint32_t dwProcessorType;
    uint32_t dwAllocationGranularity;
    uint16_t wProcessorLevel;
    uint16_t wProcessorRevision;
} SYSTEM_INFO;

/* The real processor: x86_64 is 9 (AMD64), aarch64 is 12 (ARM64), i386-i686 is 0 (Intel). */
void GetNativeSystemInfo(SYSTEM_INFO *info)
{
    struct utsname name;
    long processors = sysconf(_SC_NPROCESSORS_ONLN);
    memset(info, 0, sizeof *info);
    uname(&name);
    if (strcmp(name.machine, "x86_64") == 0) info->wProcessorArchitecture = 9;
    else if (strcmp(name.machine, "aarch64") == 0) info->wProcessorArchitecture = 12;
    else if (name.machine[0] == 'i' && strstr(name.machine, "86")) info->wProcessorArchitecture = 0;
    else info->wProcessorArchitecture = 0xFFFF;
    info->dwPageSize = (uint32_t)sysconf(_SC_PAGESIZE);
    info->dwAllocationGranularity = 65536;
    info->dwNumberOfProcessors = processors > 0 ? (uint32_t)processors : 1;
}

/* Under Mono an icon handle is a libgdiplus bitmap. */
static void *gdiplus(const char *symbol)
{
    static void *library;
    if (!library) library = dlopen("libgdiplus.so.0", RTLD_LAZY);
    if (!library) library = dlopen("libgdiplus.so", RTLD_LAZY);
    return library ? dlsym(library, symbol) : NULL;
}

/* 1 ("no icon in that file") for every file but Shell32.dll, for which a blank 32x32 icon. */
void *ExtractIcon(void *instance, const char *file, int index)
{
    const char *name = strrchr(file, '\\');
    int (*create)(int, int, int, int, void *, void **) = gdiplus("GdipCreateBitmapFromScan0");
    void *bitmap = NULL;
    name = name ? name + 1 : file;
    if (strcasecmp(name, "Shell32.dll") != 0 || !create) return (void *)1;
    if (create(32, 32, 0, 0x26200A /* 32 bpp ARGB */, NULL, &bitmap) != 0) return (void *)1;
    return bitmap;
}

int DestroyIcon(void *icon)
{
    int (*dispose)(void *) = gdiplus("GdipDisposeImage");
    if ((uintptr_t)icon <= 1 || !dispose) return 0;
    return dispose(icon) == 0;
}

#pragma pack(push, 1)
typedef struct {
    uint32_t dwEventType;
    uint32_t dwRestorePtType;
    int64_t llSequenceNumber;
    uint16_t szDescription[256];
} RESTOREPOINTINFOW;

typedef struct {
    uint32_t nStatus;
    int64_t llSequenceNumber;
} STATEMGRSTATUS;
#pragma pack(pop)

/* Begins (event 100) or ends (event 101) a system change: reports what it was asked and answers
   success with a rising sequence number. */
int SRSetRestorePointW(const RESTOREPOINTINFOW *point, STATEMGRSTATUS *status)
{
    static int64_t sequence;
    char description[257];
    int i;
    for (i = 0; i < 256 && point->szDescription[i]; i++)
        description[i] = point->szDescription[i] < 128 ? (char)point->szDescription[i] : '?';
    description[i] = 0;
    if (point->dwEventType == 100) sequence++;
    fprintf(stderr, "srclient: %s system change, type %u, sequence %lld: %s\n",
            point->dwEventType == 100 ? "begin" : "end", point->dwRestorePtType,
            (long long)(point->dwEventType == 100 ? sequence : point->llSequenceNumber), description);
    fflush(stderr);
    status->nStatus = 0;
    status->llSequenceNumber = point->dwEventType == 100 ? sequence : point->llSequenceNumber;
    return 1;
}
