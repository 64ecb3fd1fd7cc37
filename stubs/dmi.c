/* Stands in for the DMI, the distance-measuring instrument RACPro talks to over a serial port
 * (frmDownload's download, frmStudy's real-time study). It serves a pseudo-terminal, links the
 * name it is given (COMn) to it in the working folder, where Mono's SerialPort opens a port name
 * without a folder, and answers from the survey it is fed, a text file of lines
 *     count MMDDYY OTHER
 *     event CODE FEET SPEED HH:MM:SS LAT N|S LONG E|W FIX SATS HDOP
 * (CODE -9 is a tracking entry; LAT ddmm.mmmm, LONG dddmm.mmmm; HDOP as 1.5).
 * Download: a speed byte (0x80-0x84) switches the rate; once the port is reopened the memory
 * follows in 4096-byte blocks, the next on each 0xC5: the counts as the .tmp reader reads them
 * (AA AA n, 18-byte header, 36-byte records, FF FF FF FF), the rest of the memory FF.
 * Real time: 0xC0 starts counting the distance from 0 (0xC1 with GPS), 0xC2 stops, 0xC3 clears
 * the distance, 0xC4 marks an event. While started it sends the fed events in turn, one each
 * 100 ms, as 37-byte packets: "S", BB BB for a tracking entry or DD DD for an event (this one
 * only once a mark asks), then 34 bytes: speed, BCD clock at 4-6, distance at 10-12, BCD
 * latitude 18-22 and N/S, BCD longitude 24-28 and E/W, fix, satellites, HDOP whole and tenths
 * (GPS ones zero without GPS).
 * Usage: dmi SURVEY COMn. Prints "ready" once the port is served; ends when stdin closes (what
 * the port does not take within a second, as when no one reads it, is dropped).
 * Build: gcc -o dmi dmi.c
 */
#define _XOPEN_SOURCE 600
#define _DEFAULT_SOURCE
#include <fcntl.h>
#include <poll.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <termios.h>
#include <unistd.h>

#define BLOCK 4096

typedef struct { int code, feet, speed, hh, mm, ss, fix, sats; double lat, lon, hdop; char ns, ew; } Event;

static Event events[4096];
static int eventCount, countOf[4096];
static char dates[255][7], others[255][7];
static int countTotal;

/* value's last 2*bytes decimal digits as BCD, two a byte: 4123 in 2 bytes gives 41 23 */
static void bcd(unsigned char *out, long value, int bytes)
{
    for (int i = bytes - 1; i >= 0; i--, value /= 100) out[i] = (unsigned char)(value % 10 | (value / 10 % 10) << 4);
}

static void writeAll(int fd, const unsigned char *data, size_t length)
{
    for (int waits = 0; length > 0 && waits < 1000; waits++) {
        ssize_t n = write(fd, data, length);
        if (n > 0) { data += n; length -= (size_t)n; waits = 0; } else usleep(1000);
    }
}

static void readSurvey(const char *path)
{
    char word[16];
    FILE *f = fopen(path, "r");
    if (!f) { perror(path); exit(1); }
    while (fscanf(f, "%15s", word) == 1) {
        if (!strcmp(word, "count") && countTotal < 255 && fscanf(f, "%6s %6s", dates[countTotal], others[countTotal]) == 2) {
            countTotal++;
        } else if (!strcmp(word, "event") && countTotal > 0 && eventCount < 4096) {
            Event *e = &events[eventCount];
            if (fscanf(f, "%d %d %d %d:%d:%d %lf %c %lf %c %d %d %lf", &e->code, &e->feet, &e->speed, &e->hh, &e->mm, &e->ss,
                       &e->lat, &e->ns, &e->lon, &e->ew, &e->fix, &e->sats, &e->hdop) == 13)
                countOf[eventCount++] = countTotal - 1;
        }
        fscanf(f, "%*[^\n]");
    }
    fclose(f);
}

/* The memory: each count's header, its 36-byte records and FF FF FF FF, then FF to a whole block. */
static unsigned char *buildMemory(size_t *length)
{
    size_t used = (size_t)countTotal * 22 + (size_t)eventCount * 36;
    *length = (used / BLOCK + 1) * BLOCK;
    unsigned char *memory = malloc(*length), *p = memory;
    memset(memory, 0xFF, *length);
    for (int n = 0; n < countTotal; n++) {
        p[0] = p[1] = 0xAA; p[2] = (unsigned char)(n + 1); p[3] = 2; p[4] = 36; p[5] = 1;
        memcpy(p + 6, dates[n], 6);
        memset(p + 12, ' ', 6);
        memcpy(p + 12, others[n], strlen(others[n]));
        p += 18;
        for (int i = 0; i < eventCount; i++) {
            if (countOf[i] != n) continue;
            Event *e = &events[i];
            memset(p, 0, 36);
            if (e->code == -9) p[0] = p[1] = 0xBB; else bcd(p, e->code, 2);
            p[2] = (unsigned char)e->speed;
            p[3] = (unsigned char)(e->feet >> 16); p[4] = (unsigned char)(e->feet >> 8); p[5] = (unsigned char)e->feet;
            bcd(p + 6, e->hh, 1); bcd(p + 7, e->mm, 1); bcd(p + 8, e->ss, 1);
            bcd(p + 20, (long)(e->lat * 10000 + 0.5), 5); p[25] = (unsigned char)e->ns;
            bcd(p + 26, (long)(e->lon * 10000 + 0.5), 5); p[31] = (unsigned char)e->ew;
            p += 36;
        }
        p += 4;
    }
    return memory;
}

static void sendPacket(int fd, const Event *e, int feet, int gps)
{
    unsigned char packet[37] = {'S'}, *d = packet + 3;
    packet[1] = packet[2] = e->code == -9 ? 0xBB : 0xDD;
    d[0] = (unsigned char)e->speed;
    bcd(d + 4, e->hh, 1); bcd(d + 5, e->mm, 1); bcd(d + 6, e->ss, 1);
    d[10] = (unsigned char)(feet >> 16); d[11] = (unsigned char)(feet >> 8); d[12] = (unsigned char)feet;
    if (gps) {
        bcd(d + 18, (long)(e->lat * 10000 + 0.5), 5); d[23] = (unsigned char)e->ns;
        bcd(d + 24, (long)(e->lon * 10000 + 0.5), 5); d[29] = (unsigned char)e->ew;
        d[30] = (unsigned char)e->fix; d[31] = (unsigned char)e->sats;
        d[32] = (unsigned char)e->hdop; d[33] = (unsigned char)((int)(e->hdop * 10 + 0.5) % 10);
    }
    writeAll(fd, packet, sizeof packet);
}

/* After a speed byte the PC closes the port and opens it again at the new rate. */
static void waitForReopen(int fd)
{
    struct pollfd p = {fd, 0, 0};
    for (int i = 0; i < 100 && (poll(&p, 1, 10), !(p.revents & POLLHUP)); i++) {}
    for (int i = 0; i < 300 && (poll(&p, 1, 0), p.revents & POLLHUP); i++) usleep(10000);
}

int main(int argc, char **argv)
{
    struct termios raw;
    size_t memoryLength, sent = 0;
    int running = 0, gps = 0, next = 0, marks = 0, lastFeet = 0, clearedAt = 0;
    if (argc != 3) { fprintf(stderr, "usage: dmi SURVEY COMn\n"); return 2; }
    readSurvey(argv[1]);
    unsigned char *memory = buildMemory(&memoryLength);

    int master = posix_openpt(O_RDWR | O_NOCTTY | O_NONBLOCK);
    if (master < 0 || grantpt(master) || unlockpt(master)) { perror("pty"); return 1; }
    tcgetattr(master, &raw);
    cfmakeraw(&raw);
    tcsetattr(master, TCSANOW, &raw);
    unlink(argv[2]);
    if (symlink(ptsname(master), argv[2])) { perror(argv[2]); return 1; }
    printf("ready %s %s\n", argv[2], ptsname(master));
    fflush(stdout);

    for (;;) {
        struct pollfd fds[2] = {{0, POLLIN, 0}, {master, POLLIN, 0}};
        int ready = poll(fds, 2, 100);
        unsigned char c;
        char line[64];
        if (fds[0].revents && read(0, line, sizeof line) <= 0) break;
        if ((fds[1].revents & POLLIN) && read(master, &c, 1) == 1) {
            if (c >= 0x80 && c <= 0x84) {
                waitForReopen(master);
                writeAll(master, memory, BLOCK);
                sent = BLOCK;
            } else if (c == 0xC5 && sent > 0 && sent < memoryLength) {
                writeAll(master, memory + sent, BLOCK);
                sent += BLOCK;
            } else if (c == 0xC0 || c == 0xC1) {
                running = 1;
                gps = c == 0xC1;
                clearedAt = lastFeet;
            } else if (c == 0xC2) {
                running = 0;
            } else if (c == 0xC3) {
                clearedAt = lastFeet;
            } else if (c == 0xC4) {
                marks++;
            }
        } else if (fds[1].revents & POLLHUP) {
            usleep(20000);
        }
        if (ready == 0 && running && next < eventCount && (events[next].code == -9 || marks > 0)) {
            if (events[next].code != -9) marks--;
            lastFeet = events[next].feet;
            sendPacket(master, &events[next], lastFeet - clearedAt, gps);
            next++;
        }
    }
    unlink(argv[2]);
    return 0;
}
