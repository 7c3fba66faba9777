/* Stand-in for kernel32's ReadProcessMemory and WriteProcessMemory, which Mono does not have.
   The handle that Mono hands over is its own, not a process id, so the process meant is the
   caller's newest living child (the game that the program launched). Its memory is read and
   written through /proc/PID/mem. Both return nonzero when all bytes were moved, and the count
   moved through the last argument. */
#define _GNU_SOURCE
#include <dirent.h>
#include <fcntl.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>

static int newest_child(void)
{
    DIR *dir = opendir("/proc");
    struct dirent *e;
    unsigned long long start, newest = 0;
    int pid, ppid, found = 0;
    char path[64], stat[1024], state, *p;
    FILE *f;
    size_t n;

    while (dir && (e = readdir(dir))) {
        if ((pid = atoi(e->d_name)) <= 0) continue;
        snprintf(path, sizeof path, "/proc/%d/stat", pid);
        if (!(f = fopen(path, "r"))) continue;
        n = fread(stat, 1, sizeof stat - 1, f);
        fclose(f);
        stat[n] = 0;
        /* The fields after the command name: state, ppid, 17 others, then the start time. */
        if (!(p = strrchr(stat, ')')) ||
            sscanf(p + 2, "%c %d %*s %*s %*s %*s %*s %*s %*s %*s %*s %*s %*s %*s %*s %*s %*s %*s %*s %llu",
                   &state, &ppid, &start) != 3)
            continue;
        if (ppid == getpid() && state != 'Z' && start >= newest) {
            newest = start;
            found = pid;
        }
    }
    if (dir) closedir(dir);
    return found;
}

static int move(void *address, void *buffer, unsigned int size, intptr_t *moved, int writing)
{
    char path[64];
    int pid = newest_child(), fd;
    ssize_t n = -1;

    snprintf(path, sizeof path, "/proc/%d/mem", pid);
    if (pid > 0 && (fd = open(path, writing ? O_WRONLY : O_RDONLY)) >= 0) {
        n = writing ? pwrite(fd, buffer, size, (off_t)(uintptr_t)address)
                    : pread(fd, buffer, size, (off_t)(uintptr_t)address);
        close(fd);
    }
    if (moved) *moved = n > 0 ? n : 0;
    return n == (ssize_t)size;
}

int ReadProcessMemory(void *process, void *address, void *buffer, unsigned int size, intptr_t *read)
{
    return move(address, buffer, size, read, 0);
}

int WriteProcessMemory(void *process, void *address, void *buffer, unsigned int size, intptr_t *written)
{
    return move(address, buffer, size, written, 1);
}
