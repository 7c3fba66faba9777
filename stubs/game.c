/* Stand-in for the game, which is a host program that is not to be had. The stand-in install
   puts it in place as PopTB.exe (software) and D3DPopTB.exe (hardware). It holds zeroed memory
   over the addresses that Populous.memory patches, sets its speed byte to 12 after a short pause
   as the game does when a match begins, prints once a second the bytes the patches write, and
   ends by itself after two minutes, or when killed. */
#define _GNU_SOURCE
#include <stdio.h>
#include <string.h>
#include <sys/mman.h>
#include <unistd.h>

#define BASE 0x400000
#define END 0x8B0000

int main(int argc, char **argv)
{
    unsigned char *mem = mmap((void *)BASE, END - BASE, PROT_READ | PROT_WRITE,
                              MAP_PRIVATE | MAP_ANONYMOUS | MAP_FIXED_NOREPLACE, -1, 0);
    int hardware = strstr(argv[0], "D3DPopTB") != NULL;
    int t;

    if (mem != (unsigned char *)BASE) {
        perror("game stand-in: mmap");
        return 1;
    }
    setvbuf(stdout, NULL, _IOLBF, 0);
    sleep(2);
    mem[(hardware ? 0x8AD161 : 0x8856F9) - BASE] = 12;
    for (t = 0; t < 120; t++) {
        printf("%s: tribe %02X texture %02X camera %02X %02X\n", hardware ? "D3DPopTB" : "PopTB",
               mem[0x884C88 - BASE], mem[0x5177BC - BASE], mem[0x87E33D - BASE], mem[0x8775BC - BASE]);
        sleep(1);
    }
    return 0;
}
