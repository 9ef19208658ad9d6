/* Shared by the two stand-ins (Gw, libkernel32.so): where the stand-in game's memory lies and
   how it is shared. The game's memory, addresses GW_BASE to GW_BASE + GW_SIZE, is the file
   GW_PATH_FMT named after the game's process id: address A at offset A - GW_BASE. One byte a
   page of the block area follows it: 0 free, 1 the first page of a block, 2 a page after it. */
#define GW_BASE 0x00400000u
#define GW_SIZE 0x00100000u
#define GW_BLOCKS 0x00490000u
#define GW_PAGE 0x1000u
#define GW_PAGES 16u
#define GW_FILE_SIZE (GW_SIZE + GW_PAGES)
#define GW_PATH_FMT "/tmp/gw-%d.mem"
