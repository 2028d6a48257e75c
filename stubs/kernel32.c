/* Stand-in for the Windows kernel32.dll: the two file calls that WinAPI.vb declares, on POSIX files.
 * A handle is the file descriptor. */
#include <fcntl.h>
#include <stdint.h>
#include <unistd.h>

#define INVALID_HANDLE_VALUE ((intptr_t)-1)

/* Laid out as WinAPI.vb declares it. */
typedef struct {
    int32_t Internal;
    int32_t InternalHigh;
    int32_t offset;
    int32_t OffsetHigh;
    int32_t hEvent;
} OVERLAPPED;

intptr_t CreateFileA(const char *lpFileName, int dwDesiredAccess, int dwShareMode, int lpSecurityAttributes,
                     int dwCreationDistribution, int dwFlagsAndAttributes, int hTemplateFile)
{
    (void)dwDesiredAccess, (void)dwShareMode, (void)lpSecurityAttributes, (void)dwCreationDistribution,
        (void)dwFlagsAndAttributes, (void)hTemplateFile;
    int fd = open(lpFileName, O_RDONLY);
    return fd < 0 ? INVALID_HANDLE_VALUE : fd;
}

int ReadFile(intptr_t hFile, unsigned char *lpBuffer, int nNumberOfBytesToRead, int *lpNumberOfBytesRead,
             OVERLAPPED *lpOverlapped)
{
    off_t offset = ((off_t)(uint32_t)lpOverlapped->OffsetHigh << 32) | (uint32_t)lpOverlapped->offset;
    ssize_t count = pread((int)hFile, lpBuffer, (size_t)nNumberOfBytesToRead, offset);
    *lpNumberOfBytesRead = count < 0 ? 0 : (int)count;
    return count >= 0;
}
