/* Stand-in for the game (the process Gw): not the game, it runs no game code. It lays out in a
   shared file the memory that GwDressUp reads (see gw.h), for one character, then waits until it
   is stopped:  Gw PROFESSION NAME  (profession 0: no character loaded).
   The locations are those of src/GwProcessTools.vb. */
#include <fcntl.h>
#include <signal.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/mman.h>
#include <unistd.h>
#include "gw.h"

#define AGENT_TAB_PTR 0x004A21C8u
#define MY_ID_AT 0x004A21E0u
#define PLAYERS_PTR 0x004A2204u
#define ENGINE_LOC 0x00416C21u
#define DISPLAY_LOC 0x0042B5F0u

#define MY_ID 7u
#define AGENT_TAB 0x00480000u
#define AGENT 0x00481000u
#define EQUIPMENT_PTR 0x00481200u
#define EQUIPMENT 0x00481300u
#define PLAYERS 0x00482000u
#define NAMES 0x00483000u

static unsigned char *mem;
static char path[64];

static unsigned char *at(uint32_t address) { return mem + (address - GW_BASE); }
static void put32(uint32_t address, uint32_t value) { memcpy(at(address), &value, 4); }

static void stop(int sig) { (void)sig; unlink(path); _exit(0); }

/* One armour slot of the equipment: slot index (16, 8, 24, 12, 20 for slots 1 to 5), piece id,
   level and dye word. */
static void slot(uint32_t index, uint32_t piece, uint8_t level, uint16_t dye) {
    uint32_t s = EQUIPMENT + 36 + 4 * index;
    put32(s, piece);
    *at(s + 5) = level;
    memcpy(at(s + 6), &dye, 2);
}

/* One 76-byte entry of the player table. */
static void player(int n, uint32_t id, const char *name, uint32_t flag) {
    uint32_t e = PLAYERS + 76 * n, nameAt = NAMES + 64 * n;
    put32(e, id);
    put32(e + 40, nameAt);
    put32(e + 72, flag);
    strncpy((char *)at(nameAt), name, 63);
}

int main(int argc, char **argv) {
    if (argc != 3) {
        fprintf(stderr, "usage: Gw PROFESSION NAME\n");
        return 2;
    }
    snprintf(path, sizeof path, GW_PATH_FMT, (int)getpid());
    int fd = open(path, O_RDWR | O_CREAT | O_TRUNC, 0600);
    if (fd < 0 || ftruncate(fd, GW_FILE_SIZE) != 0) {
        perror(path);
        return 1;
    }
    mem = mmap(NULL, GW_FILE_SIZE, PROT_READ | PROT_WRITE, MAP_SHARED, fd, 0);
    if (mem == MAP_FAILED) {
        perror("mmap");
        return 1;
    }
    signal(SIGTERM, stop);
    signal(SIGINT, stop);

    /* the engine: a ret and padding at EngineLoc - 1; the display call, a bare ret */
    memset(at(ENGINE_LOC - 1), 0xCC, 16);
    *at(ENGINE_LOC - 1) = 0xC3;
    *at(DISPLAY_LOC) = 0xC3;

    put32(AGENT_TAB_PTR, AGENT_TAB);
    put32(MY_ID_AT, MY_ID);
    put32(AGENT_TAB + 4 * MY_ID, AGENT);
    put32(AGENT + 252, EQUIPMENT_PTR);
    put32(EQUIPMENT_PTR, EQUIPMENT);
    *at(AGENT + 266) = (uint8_t)atoi(argv[1]);
    slot(16, 1001, 20, 0x2465);
    slot(8, 1002, 20, 0x0A0C);
    slot(24, 1003, 20, 0x7B38);
    slot(12, 1004, 20, 0x0009);
    slot(20, 1005, 20, 0x0000);

    put32(PLAYERS_PTR, PLAYERS);
    player(0, 3, "Autre", 0x40);
    player(1, MY_ID, argv[2], 0x100);

    printf("Gw %d: memory in %s\n", (int)getpid(), path);
    fflush(stdout);
    for (;;)
        pause();
}
