/* Stand-in for the Windows kernel32 named mutex calls that Fund makes (CreateMutexA, ReleaseMutex,
   CloseHandle), for Mono on Linux, mapped with dllmap in Fund's app.config. A named mutex is an
   exclusive lock on a file named after it in the temp folder: the lock lasts until the handle is
   closed or the process ends, and a second process asking for the same name gets error 183
   (ERROR_ALREADY_EXISTS) as its last error, as on Windows. */
#include <errno.h>
#include <fcntl.h>
#include <stdio.h>
#include <stdlib.h>
#include <sys/file.h>
#include <unistd.h>

int CreateMutexA(int attributes, int initialOwner, const char *name)
{
    char path[4096];
    const char *tmp = getenv("TMPDIR");
    int fd;
    (void)attributes;
    (void)initialOwner;
    snprintf(path, sizeof path, "%s/%s.mutex", tmp && *tmp ? tmp : "/tmp", name ? name : "");
    fd = open(path, O_RDWR | O_CREAT, 0666);
    if (fd < 0) return 0;
    errno = flock(fd, LOCK_EX | LOCK_NB) == 0 ? 0 : 183;
    return fd;
}

int ReleaseMutex(int handle)
{
    return flock(handle, LOCK_UN) == 0;
}

int CloseHandle(int handle)
{
    return close(handle) == 0;
}
