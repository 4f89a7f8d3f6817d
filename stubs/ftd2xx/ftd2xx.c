/* ftd2xx.c - plain stand-in for FTDI's D2XX driver (ftd2xx.dll) and the MiveVia DCM card behind it.
   It is not the driver and holds no firmware: it exports the D2XX calls that DCMlib, DCMlib_10,
   DCMlib_v2_0 and update_act import (Mono loads it as libftd2xx.so), and behind each listed device
   keeps a card that answers the card's packet protocol from the state its commands set.
   Environment:
     FTD2XX_DEVICES      number of devices (default 1; 0 = none connected; at most 8)
     FTD2XX_DESCRIPTION  device description (default "MiveViaUSB Card"; "MiveViaUSB Card v2" for v2.0)
     FTD2XX_COMPORT      COM port number of every device (default 3; -1 = no COM port assigned)
     FTD2XX_TURN         azimuth counts a turn, for a card not told it (default 3461; a 2.0 card is told)
   Packet in: 'D' 'C' command arg1 arg2 xor-of-the-five. Answer: acknowledge byte (0 accepted,
   1 bad header or checksum, 2 unknown command, 3 in standby), then for reading commands N-1 data
   bytes, low byte first, and their xor. Readings nothing sets are fixed values. A rotation moves
   the counters at 10 steps a second (CCW up, CW down), as the following packets find them, with
   output bit 0 (CCW) or 1 (CW) on, until its steps are done. With no counted rotation, the dome
   turns at the same speed while a rotation output is on, as the card classes set and read them:
   output 1 CCW and 2 CW on 2.0; output 2 CCW and 1 alone CW on 1.x. Inputs, 1 when active, in both
   digital words: 13 home, within a count of azimuth count 0 and each whole turn from it (a home
   sensor's arc, where a counted move shortened by the driver's dome inertia ends); 14 and 15 shutter open
   and closed, at the ends of a 2 s travel that output 4 (1.x cards; 3 on 2.0) drives open and
   output 3 (4 on 2.0) drives closed, the card turning that output off at the end. */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>

typedef uint32_t U;
typedef struct {
    uint8_t q[64], in[6];
    int nq, nin, cnt, ext, rot, st, sb;
    int16_t an[2];
    double t;                           /* time the rotation reached the counters */
    double sh, ts;                      /* shutter travel done (0 closed, TRAVEL open), time of it */
    uint64_t dig;                       /* digital word: outputs at bit = channel, relays from bit 20 */
    uint16_t r[256];                    /* values kept by setting commands, by command byte */
} Card;
static Card cards[8];

static int ndev(void) { char *s = getenv("FTD2XX_DEVICES"); int n = s ? atoi(s) : 1; return n < 0 ? 0 : n > 8 ? 8 : n; }
static const char *desc(void) { char *s = getenv("FTD2XX_DESCRIPTION"); return s ? s : "MiveViaUSB Card"; }
static Card *dev(U h) { return h >= 1 && h <= (U)ndev() ? &cards[h - 1] : NULL; }
static void serial(U i, char *b) { sprintf(b, "DCM%05u", i + 1); }

/* getter command, register of its setter, register of the high 16 bits, reply size */
static const uint8_t getters[][4] = {
    {0x19, 0x0C, 0, 3}, {0x1A, 0x0D, 0, 3}, {0x5F, 0x32, 0, 3}, {0x42, 0x33, 0x3F, 5},
    {0x40, 0x34, 0x41, 5}, {0x59, 0x47, 0x48, 5}, {0x54, 0x53, 0, 3}, {0x56, 0x55, 0, 3},
    {0x58, 0x57, 0, 3}, {0x5E, 0x5D, 0, 2}, {0x61, 0x60, 0, 3}, {0x66, 0x65, 0, 2},
    {0x68, 0x67, 0, 2}, {0x6A, 0x69, 0, 2}, {0x6C, 0x6D, 0, 2}, {0x3C, 0x2C, 0, 2}, {0x3B, 0x2E, 0, 2}};
static const uint8_t rev[] = {0, 8, 4, 12, 2, 10, 6, 14, 1, 9, 5, 13, 3, 11, 7, 15};
static const char setters[] = "\x0B\x0C\x0D\x32\x33\x3F\x34\x41\x47\x48\x53\x55\x57\x5D\x60\x63\x64\x65\x67\x69\x6D";

static double now(void) { struct timespec t; clock_gettime(CLOCK_MONOTONIC, &t); return t.tv_sec + t.tv_nsec / 1e9; }

#define TRAVEL 2.0

/* Moves the shutter while one of its outputs drives it, to an end, where that output goes off. */
static void shutter(Card *c)
{
    uint64_t o = strstr(desc(), "v2") ? 4 : 8, k = o ^ 12;          /* outputs 3 and 4 */
    double t = now(), d = ((c->dig & o) != 0) - ((c->dig & k) != 0);
    c->sh += d * (t - c->ts);
    c->ts = t;
    if (c->sh >= TRAVEL) c->sh = TRAVEL, c->dig &= d > 0 ? ~o : ~0ull;
    if (c->sh <= 0) c->sh = 0, c->dig &= d < 0 ? ~k : ~0ull;
}

static uint64_t inputs(Card *c)
{
    char *s = getenv("FTD2XX_TURN");
    int turn = c->r[0x47] | c->r[0x48] << 16;
    if (!turn) turn = s ? atoi(s) : 3461;
    int m = abs(turn > 0 ? c->cnt % turn : c->cnt);
    return (uint64_t)(m <= 1 || m == turn - 1) << 13 | (uint64_t)(c->sh >= TRAVEL) << 14 | (uint64_t)(c->sh <= 0) << 15;
}

/* Direction the rotation outputs turn the dome: 1 CCW, -1 CW, 0 none. */
static int drive(Card *c)
{
    int a = c->dig & 1, b = c->dig >> 1 & 1;
    return strstr(desc(), "v2") ? a - b : b ? 1 : -a;
}

static void rotate(Card *c, int steps)
{
    c->t = now();
    c->st = c->cnt;
    c->rot = steps;
    c->dig = (c->dig & ~3ull) | (steps > 0 ? 1 : steps < 0 ? 2 : 0);
}

static void packet(Card *c, const uint8_t *p)
{
    uint8_t cmd = p[2], a = p[3];
    int16_t v = (int16_t)(a | p[4] << 8);
    uint64_t r = 0, bit = 1ull << (a & 63);
    int n = 0, ack = 0, i, dr = drive(c);
    float f = 0;

    if (c->rot || dr) {
        int n = (int)((now() - c->t) * 10), d = !c->rot ? dr * n : c->rot > n ? n : c->rot < -n ? -n : c->rot;
        c->t += abs(d) / 10.0;
        c->cnt += d;
        c->ext += d;
        if (c->rot && !(c->rot -= d)) c->dig &= ~3ull;
    } else c->t = now();
    shutter(c);
    if (p[0] != 0x44 || p[1] != 0x43 || (p[0] ^ p[1] ^ p[2] ^ p[3] ^ p[4]) != p[5]) ack = 1;
    else if (c->sb && cmd != 0x01 && cmd != 0x44 && cmd != 0x46) ack = 3;
    else if (memchr(setters, cmd, sizeof setters - 1) || (cmd >= 0x6E && cmd <= 0x86 && (cmd - 0x6E) % 10 < 5))
        c->r[cmd] = (uint16_t)v;
    else if (cmd >= 0x73 && cmd <= 0x8B && (cmd - 0x73) % 10 < 5)
        r = c->r[cmd - 5], n = (cmd - 0x73) % 10 < 3 ? 2 : 3;
    else {
        for (i = 0; i < (int)(sizeof getters / 4); i++)
            if (getters[i][0] == cmd) r = c->r[getters[i][1]] | (U)c->r[getters[i][2]] << 16, n = getters[i][3];
        if (!n) switch (cmd) {
        case 0x01: r = 2, n = 2; break;                           /* authorisation key */
        case 0x02: c->dig = (c->dig & ~0xFFull) | a; break;
        case 0x03: c->dig &= ~bit; break;
        case 0x04: c->dig &= ~0xFFull; break;
        case 0x05: c->dig |= bit; break;
        case 0x06: c->dig |= 0xFF; break;
        case 0x07: r = c->dig >> (a & 63) & 1, n = 2; break;
        case 0x08: r = (c->dig & 0xF9) << 16 | (c->dig & 2) << 17 | (c->dig & 4) << 15 | inputs(c), n = 5; break;  /* 1.x word: outputs 1-8 from bit 16, 2 and 3 crossed */
        case 0x43: r = (c->dig & ~0xF0ull) | (uint64_t)rev[c->dig >> 4 & 15] << 4 | inputs(c), n = 6; break;  /* 2.0 word: outputs 5-8 at bits 7-4 */
        case 0x1C: c->dig = (c->dig & ~(0xFFull << 20)) | (uint64_t)a << 20; break;
        case 0x1D: c->dig &= ~(1ull << ((a + 20) & 63)); break;
        case 0x1E: c->dig |= 1ull << ((a + 20) & 63); break;
        case 0x09: r = (uint16_t)c->cnt, n = 3; break;
        case 0x0A: c->cnt = 0; break;
        case 0x30: r = (U)c->ext, n = 5; break;
        case 0x31: c->ext = 0; break;
        case 0x0E: rotate(c, (uint16_t)v); break;
        case 0x0F: rotate(c, -(uint16_t)v); break;
        case 0x35: case 0x62: rotate(c, (int16_t)c->r[0x57] - c->cnt); break;  /* to the home position */
        case 0x5A: c->rot = 0, c->dig &= ~3ull; break;      /* stop */
        case 0x5B: r = (uint16_t)c->st, n = 3; break;
        case 0x5C: r = !c->rot, n = 2; break;
        case 0x10: r = (uint16_t)c->an[(a - 1) & 1], n = 3; break;
        case 0x11: r = (uint16_t)c->an[0] | (U)(uint16_t)c->an[1] << 16, n = 5; break;
        case 0x12: c->an[0] = v; break;
        case 0x18: c->an[1] = v; break;
        case 0x14: c->an[(a - 1) & 1] = 0; break;
        case 0x16: c->an[0] = c->an[1] = 0; break;
        case 0x17: c->an[(a - 1) & 1] = 255; break;
        case 0x15: c->an[0] = c->an[1] = 255; break;
        case 0x2C: case 0x2D: c->r[0x2C] = cmd == 0x2C; break;   /* auto-close on/off */
        case 0x2E: case 0x2F: c->r[0x2E] = cmd == 0x2E; break;   /* position save on/off */
        case 0x44: case 0x45: c->sb = cmd == 0x45; break;        /* standby off/on */
        case 0x46: r = c->sb, n = 2; break;
        case 0x1B: case 0x6B: r = strstr(desc(), "v2") ? 11 : 3, n = 2; break;  /* firmware 2.0 or 1.2 */
        case 0x1F: case 0x26: case 0x3D: case 0x3E: n = cmd < 0x30 ? 2 : 5; break;  /* status, inputs, rotary counters: 0 */
        case 0x25: r = 5, n = 2; break;                           /* temperature sensors found */
        case 0x2B: r = 1, n = 2; break;                           /* mains present */
        case 0x52: r = 100, n = 2; break;                         /* link strength */
        case 0x20 ... 0x24: case 0x28: case 0x37: f = 20; break;  /* temperatures */
        case 0x38: f = 10; break;
        case 0x27: f = 50; break;                                 /* humidity */
        case 0x29: case 0x2A: case 0x39: case 0x3A: f = 12; break; /* voltages */
        case 0x36: f = 1013; break;                               /* pressure */
        case 0x49: case 0x4A: case 0x4B:                   /* firmware update modes */
        case 0x4C: case 0x4D: case 0x4E ... 0x51: break;          /* rotary counter resets, shutter auto open/close */
        default: ack = 2;
        }
    }
    if (f) memcpy(&r, &f, 4), n = 5;
    if (c->nq > (int)sizeof c->q - 8) c->nq = 0;
    c->q[c->nq++] = (uint8_t)ack;
    if (!ack && n) {
        uint8_t x = 0;
        for (i = 0; i < n - 1; i++) x ^= c->q[c->nq++] = (uint8_t)(r >> 8 * i);
        c->q[c->nq++] = x;                                         /* one data byte: the byte again */
    }
}

U FT_ListDevices(void *a, void *b, U flags)
{
    U i = (U)(uintptr_t)a;
    if (flags & 0x80000000) { *(U *)a = (U)ndev(); return 0; }
    if (i >= (U)ndev()) return 2;
    if (flags & 2) strcpy(b, desc()); else serial(i, b);
    return 0;
}

U FT_OpenEx(void *arg, U flags, U *h)
{
    char s[16];
    for (U i = 0; i < (U)ndev(); i++) {
        serial(i, s);
        if (!strcmp(arg, s)) { *h = i + 1; return 0; }
    }
    return 2;
}

U FT_Write(U h, void *buf, U n, U *done)
{
    Card *c = dev(h);
    if (!c) return 1;
    for (U i = 0; i < n; i++) {
        c->in[c->nin++] = ((uint8_t *)buf)[i];
        if (c->nin == 6) packet(c, c->in), c->nin = 0;
    }
    *done = n;
    return 0;
}

U FT_Read(U h, void *buf, U n, U *got)
{
    Card *c = dev(h);
    if (!c) return 1;
    if (n > (U)c->nq) n = (U)c->nq;
    memcpy(buf, c->q, n);
    memmove(c->q, c->q + n, c->nq -= n);
    *got = n;
    return 0;
}

U FT_GetStatus(U h, U *rx, U *tx, U *ev)
{
    Card *c = dev(h);
    if (!c) return 1;
    *rx = (U)c->nq, *tx = 0, *ev = 0;
    return 0;
}

U FT_Purge(U h, U mask) { Card *c = dev(h); if (!c) return 1; if (mask & 1) c->nq = 0; return 0; }
U FT_ResetDevice(U h) { Card *c = dev(h); if (!c) return 1; c->nq = c->nin = 0; return 0; }

U FT_GetDeviceInfo(U h, U *type, U *id, char *ser, char *des, void *dummy)
{
    if (!dev(h)) return 1;
    *type = 0, *id = 0;
    serial(h - 1, ser);
    strcpy(des, desc());
    return 0;
}

U FT_GetComPortNumber(U h, int16_t *port)
{
    char *s = getenv("FTD2XX_COMPORT");
    if (!dev(h)) return 1;
    *port = (int16_t)(s ? atoi(s) : 3);
    return 0;
}

/* Line and USB settings change nothing here. */
#define SETTING(name, ...) U name(U h, ##__VA_ARGS__) { return dev(h) ? 0 : 1; }
SETTING(FT_Close)
SETTING(FT_CyclePort)
SETTING(FT_SetTimeouts, U rd, U wr)
SETTING(FT_SetDivisor, uint16_t d)
SETTING(FT_SetBaudRate, U baud)
SETTING(FT_SetDataCharacteristics, uint8_t len, uint8_t stop, uint8_t parity)
SETTING(FT_SetFlowControl, uint16_t flow, uint8_t on, uint8_t off)
SETTING(FT_SetUSBParameters, U in, U out)
SETTING(FT_SetChars, uint8_t ev, uint8_t even, uint8_t er, uint8_t eren)
SETTING(FT_SetLatencyTimer, uint8_t t)
