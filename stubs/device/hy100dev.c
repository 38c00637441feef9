/* Stand-in for the HY100 device on the serial port (outside the project): a pseudo-terminal whose
   other end answers Modbus RTU function 3 (read holding registers) with a correct CRC-16.
   Usage: hy100dev LINK ADDRESS [VALUE...]
   LINK becomes a symbolic link to the terminal (Mono takes a port name such as COM1 as a path, so
   COM1 in the program's working folder); ADDRESS is the device's Modbus address; the VALUEs fill
   the holding registers from 0 on, the others hold 0. It prints the terminal's name and runs
   until it is stopped (SIGTERM or SIGINT), then removes LINK. */
#define _GNU_SOURCE
#include <fcntl.h>
#include <signal.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <termios.h>
#include <unistd.h>

#define NREG 256

static const char *link_path;
static unsigned short reg[NREG];

static void stop(int sig)
{
    (void)sig;
    unlink(link_path);
    _exit(0);
}

/* Modbus CRC-16: start 0xFFFF, reflected polynomial 0xA001; sent low byte first. */
static unsigned short crc16(const unsigned char *p, int n)
{
    unsigned short crc = 0xFFFF;
    int i, j;
    for (i = 0; i < n; i++) {
        crc ^= p[i];
        for (j = 0; j < 8; j++) crc = (crc & 1) ? (crc >> 1) ^ 0xA001 : crc >> 1;
    }
    return crc;
}

static void send_frame(int fd, unsigned char *f, int n)
{
    unsigned short crc = crc16(f, n);
    f[n] = crc & 0xFF;
    f[n + 1] = crc >> 8;
    if (write(fd, f, n + 2) < 0) perror("write");
}

int main(int argc, char **argv)
{
    unsigned char buf[512], out[NREG * 2 + 8];
    struct termios tio;
    int master, slave, len = 0, addr, i;
    if (argc < 3) {
        fprintf(stderr, "usage: %s LINK ADDRESS [VALUE...]\n", argv[0]);
        return 2;
    }
    link_path = argv[1];
    addr = atoi(argv[2]);
    for (i = 3; i < argc && i - 3 < NREG; i++) reg[i - 3] = (unsigned short)atoi(argv[i]);

    master = posix_openpt(O_RDWR | O_NOCTTY);
    if (master < 0 || grantpt(master) != 0 || unlockpt(master) != 0) { perror("pty"); return 1; }
    /* Keeping the terminal open here means the master never reads a hang-up between clients. */
    slave = open(ptsname(master), O_RDWR | O_NOCTTY);
    if (slave < 0 || tcgetattr(slave, &tio) != 0) { perror(ptsname(master)); return 1; }
    cfmakeraw(&tio);
    tcsetattr(slave, TCSANOW, &tio);
    unlink(link_path);
    if (symlink(ptsname(master), link_path) != 0) { perror(link_path); return 1; }
    signal(SIGTERM, stop);
    signal(SIGINT, stop);
    printf("%s -> %s\n", link_path, ptsname(master));
    fflush(stdout);

    for (;;) {
        int n = read(master, buf + len, sizeof buf - len);
        if (n <= 0) continue;
        len += n;
        /* A request is 8 bytes: address, function, start (2), count (2), CRC (2). */
        while (len >= 8) {
            unsigned short crc = crc16(buf, 6);
            if (buf[6] != (crc & 0xFF) || buf[7] != (crc >> 8)) {
                memmove(buf, buf + 1, --len); /* not a frame start: look one byte further */
                continue;
            }
            if (buf[0] == addr) {
                int start = buf[2] << 8 | buf[3], count = buf[4] << 8 | buf[5];
                out[0] = addr;
                if (buf[1] != 3) {
                    out[1] = buf[1] | 0x80; out[2] = 1;  /* illegal function */
                    send_frame(master, out, 3);
                } else if (count < 1 || count > 125 || start + count > NREG) {
                    out[1] = 0x83; out[2] = 2;           /* illegal data address */
                    send_frame(master, out, 3);
                } else {
                    out[1] = 3;
                    out[2] = count * 2;
                    for (i = 0; i < count; i++) {
                        out[3 + 2 * i] = reg[start + i] >> 8;
                        out[4 + 2 * i] = reg[start + i] & 0xFF;
                    }
                    send_frame(master, out, 3 + count * 2);
                }
            }
            memmove(buf, buf + 8, len -= 8);
        }
        if (len == sizeof buf) len = 0;
    }
}
