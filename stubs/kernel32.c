/* Stand-in for Windows' kernel32 (libkernel32.so, which Mono loads for "kernel32"): not Windows.
   Just the process-memory functions that src/GwProcessTools.vb calls, working on the memory of
   the stand-in game Gw (see gw.h). A handle is the game's process id. */
#include <fcntl.h>
#include <stdint.h>
#include <stdio.h>
#include <string.h>
#include <sys/mman.h>
#include <unistd.h>
#include "gw.h"

static unsigned char *map(void *hProcess) {
    char path[64];
    snprintf(path, sizeof path, GW_PATH_FMT, (int)(intptr_t)hProcess);
    int fd = open(path, O_RDWR);
    if (fd < 0)
        return NULL;
    void *m = mmap(NULL, GW_FILE_SIZE, PROT_READ | PROT_WRITE, MAP_SHARED, fd, 0);
    close(fd);
    return m == MAP_FAILED ? NULL : m;
}

static unsigned char *pages(unsigned char *m) { return m + GW_SIZE; }

/* Whether n bytes from address are the game's memory: inside it, and in the block area only
   where a block is reserved. */
static int inside(unsigned char *m, uint32_t address, uint32_t n) {
    if (m == NULL || n == 0 || n > GW_SIZE || address < GW_BASE || address - GW_BASE > GW_SIZE - n)
        return 0;
    for (uint32_t p = address / GW_PAGE; p <= (address + n - 1) / GW_PAGE; p++)
        if (p >= GW_BLOCKS / GW_PAGE && p < GW_BLOCKS / GW_PAGE + GW_PAGES &&
            pages(m)[p - GW_BLOCKS / GW_PAGE] == 0)
            return 0;
    return 1;
}

void *OpenProcess(uint32_t access, int inherit, uint32_t pid) {
    (void)access;
    (void)inherit;
    unsigned char *m = map((void *)(intptr_t)pid);
    if (m == NULL)
        return NULL;
    munmap(m, GW_FILE_SIZE);
    return (void *)(intptr_t)pid;
}

static int copy(void *hProcess, uint32_t address, unsigned char *buffer, int32_t n, int32_t *done,
                int write) {
    unsigned char *m = map(hProcess);
    int ok = inside(m, address, (uint32_t)n);
    if (ok && write)
        memcpy(m + (address - GW_BASE), buffer, n);
    else if (ok)
        memcpy(buffer, m + (address - GW_BASE), n);
    if (done)
        *done = ok ? n : 0;
    if (m)
        munmap(m, GW_FILE_SIZE);
    return ok;
}

int ReadProcessMemory(void *hProcess, uint32_t address, unsigned char *buffer, int32_t n,
                      int32_t *done) {
    return copy(hProcess, address, buffer, n, done, 0);
}

int WriteProcessMemory(void *hProcess, uint32_t address, unsigned char *buffer, int32_t n,
                       int32_t *done) {
    return copy(hProcess, address, buffer, n, done, 1);
}

/* Reserves whole pages of the block area, at address or at the first that fit when it is 0,
   cleared; returns where they start, 0 when they don't fit. */
uint32_t VirtualAllocEx(void *hProcess, uint32_t address, uint32_t size, uint32_t type,
                        uint32_t protect) {
    (void)type;
    (void)protect;
    unsigned char *m = map(hProcess);
    uint32_t n = (size + GW_PAGE - 1) / GW_PAGE, first = 0, last = GW_PAGES, found = 0;
    if (address != 0) {
        first = (address - GW_BLOCKS) / GW_PAGE;
        last = first + 1;
    }
    for (uint32_t p = first; m && n > 0 && p < last && p + n <= GW_PAGES && !found; p++) {
        uint32_t free = 0;
        while (free < n && pages(m)[p + free] == 0)
            free++;
        if (free == n) {
            for (uint32_t i = 0; i < n; i++)
                pages(m)[p + i] = i == 0 ? 1 : 2;
            found = GW_BLOCKS + p * GW_PAGE;
            memset(m + (found - GW_BASE), 0, n * GW_PAGE);
        }
    }
    if (m)
        munmap(m, GW_FILE_SIZE);
    return found;
}

/* Releases the whole block reserved at address; size must be 0. */
int VirtualFreeEx(void *hProcess, uint32_t address, uint32_t size, uint32_t type) {
    (void)type;
    unsigned char *m = map(hProcess);
    uint32_t p = (address - GW_BLOCKS) / GW_PAGE;
    int ok = m && size == 0 && address % GW_PAGE == 0 && address >= GW_BLOCKS && p < GW_PAGES &&
             pages(m)[p] == 1;
    if (ok) {
        pages(m)[p] = 0;
        while (++p < GW_PAGES && pages(m)[p] == 2)
            pages(m)[p] = 0;
    }
    if (m)
        munmap(m, GW_FILE_SIZE);
    return ok;
}
