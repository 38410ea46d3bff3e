/* Stand-in for Espressif's esptool and the ESP32 it flashes; it is not esptool. It takes the
 * arguments Form1 gives it (--chip esp32 --port PORT --baud BAUD write_flash OFFSET FILE ...),
 * checks that the port opens, and writes each image at its offset into one flash image file,
 * esp32-flash.bin beside this program, paced by the baud rate as a serial transfer would be.
 * Built as a native program named esptool.exe, so the program finds it by its process name. */
#include <errno.h>
#include <fcntl.h>
#include <libgen.h>
#include <limits.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>

#define BLOCK 0x1000

static int usage(void)
{
    puts("usage: esptool --chip esp32 --port PORT --baud BAUD write_flash OFFSET FILE [OFFSET FILE ...]");
    return 2;
}

int main(int argc, char **argv)
{
    setvbuf(stdout, NULL, _IOLBF, 0);
    if (argc < 10 || argc % 2 || strcmp(argv[1], "--chip") || strcmp(argv[2], "esp32") || strcmp(argv[3], "--port")
        || strcmp(argv[5], "--baud") || strcmp(argv[7], "write_flash"))
        return usage();
    const char *port = argv[4];
    long baud = strtol(argv[6], NULL, 10);
    if (baud <= 0)
        return usage();

    int images = (argc - 8) / 2;
    FILE *files[images];
    long offsets[images];
    for (int i = 0; i < images; i++) {
        char *path = argv[9 + 2 * i];
        for (char *c = path; *c; c++)
            if (*c == '\\')
                *c = '/';
        offsets[i] = strtol(argv[8 + 2 * i], NULL, 0);
        files[i] = fopen(path, "rb");
        if (!files[i]) {
            printf("esptool write_flash: error: argument <address> <filename>: [Errno %d] %s: '%s'\n", errno, strerror(errno), path);
            return 2;
        }
    }

    printf("esptool.py v4.7 (stand-in)\nSerial port %s\nConnecting....\n", port);
    int serial = open(port, O_RDWR | O_NOCTTY | O_NONBLOCK);
    if (serial < 0) {
        printf("\nA fatal error occurred: Failed to connect to ESP32: could not open port %s: %s\n", port, strerror(errno));
        sleep(1);
        return 2;
    }
    close(serial);
    printf("Chip is ESP32\nUploading stub...\nRunning stub...\nStub running...\nChanging baud rate to %ld\nChanged.\n", baud);

    char flash_path[PATH_MAX];
    ssize_t length = readlink("/proc/self/exe", flash_path, sizeof flash_path - 32);
    if (length < 0)
        return 2;
    flash_path[length] = 0;
    strcat(dirname(flash_path), "/esp32-flash.bin");
    FILE *flash = fopen(flash_path, "r+b");
    if (!flash)
        flash = fopen(flash_path, "w+b");
    if (!flash) {
        printf("A fatal error occurred: could not open %s: %s\n", flash_path, strerror(errno));
        return 2;
    }

    char block[BLOCK];
    for (int i = 0; i < images; i++) {
        fseek(files[i], 0, SEEK_END);
        long size = ftell(files[i]), written = 0;
        rewind(files[i]);
        size_t n;
        do {
            n = fread(block, 1, BLOCK, files[i]);
            printf("Writing at 0x%08lx... (%ld %%)\n", offsets[i] + written, size ? (written + (long)n) * 100 / size : 100);
            fseek(flash, offsets[i] + written, SEEK_SET);
            fwrite(block, 1, n, flash);
            usleep(n * 10 * 1000000L / baud);
            written += n;
        } while (n == BLOCK);
        printf("Wrote %ld bytes at 0x%08lx\n", size, offsets[i]);
        fclose(files[i]);
    }
    fclose(flash);
    puts("\nLeaving...\nHard resetting via RTS pin...");
    usleep(500000);
    return 0;
}
