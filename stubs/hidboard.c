/*
 * hidboard.c - a stand-in for the Windows HID, setup and device-notification
 * calls (kernel32, hid.dll, setupapi.dll, user32) and for the USB host board
 * (VID 0B6A, PID 0F22) with an SFP+ module on it, used to run the program on
 * Linux under Mono. Mono maps each Declare ... Lib "x" to libx.so; all four
 * names are links to this one library (see the Makefile).
 *
 * The environment variable SFP_BOARD_STATE may name a file whose words set
 * what a person would do by hand:
 *   noboard      the board is unplugged
 *   nomodule     the module is pulled out of the board
 *   othermodule  a module of another kind (only its A0h and A2h memories answer)
 *   los          the module reports loss of signal
 *   txfault      the module reports a transmitter fault
 * The file is read again at every enumeration, open, report write and report
 * read, so it can be edited while the program runs. No file: board and module in.
 */
#include <ctype.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define TRUE 1
#define FALSE 0
#define HIDP_STATUS_SUCCESS 0x00110000
#define HIDP_STATUS_INVALID_PREPARSED_DATA ((int)0xC0110001)
#define WAIT_OBJECT_0 0
#define WAIT_TIMEOUT 0x102

typedef struct { uint32_t Data1; uint16_t Data2, Data3; uint8_t Data4[8]; } GUID;
typedef struct { uint32_t Size; uint16_t VendorID, ProductID, VersionNumber; } HIDD_ATTRIBUTES;
typedef struct {
    uint16_t Usage, UsagePage, InputReportByteLength, OutputReportByteLength,
             FeatureReportByteLength, Reserved[17], Counts[10];
} HIDP_CAPS;
typedef struct { uint32_t cbSize; GUID InterfaceClassGuid; uint32_t Flags; uintptr_t Reserved; } SP_DEVICE_INTERFACE_DATA;
typedef struct { uintptr_t Internal, InternalHigh; uint32_t Offset, OffsetHigh; void *hEvent; } OVERLAPPED;

static const GUID hid_guid = {0x4D1E55B2, 0xF16F, 0x11CF, {0x88, 0xCB, 0x00, 0x11, 0x11, 0x00, 0x00, 0x30}};

/* ---- The HID device interfaces: another device (a mouse), then the board ---- */

enum { OTHER, BOARD, NDEV };
static const struct {
    uint16_t vid, pid, page, usage, inlen, outlen;
    const char *path;
} devs[NDEV] = {
    {0x046D, 0xC077, 0x0001, 2, 4, 0, "\\\\?\\hid#vid_046d&pid_c077#7&1a2b3c4d&0&0000#{4d1e55b2-f16f-11cf-88cb-001111000030}"},
    {0x0B6A, 0x0F22, 0xFF00, 1, 9, 9, "\\\\?\\hid#vid_0b6a&pid_0f22#7&2b3c4d5e&0&0000#{4d1e55b2-f16f-11cf-88cb-001111000030}"},
};

/* ---- What a person did by hand (SFP_BOARD_STATE) ---- */

static int noboard, nomodule, othermodule, los, txfault;
static void board_reset(int plugged_in);

static void read_state(void)
{
    const char *name = getenv("SFP_BOARD_STATE");
    int was_unplugged = noboard;
    char w[64];
    FILE *f;

    noboard = nomodule = othermodule = los = txfault = 0;
    if (name && *name && (f = fopen(name, "r")) != NULL) {
        while (fscanf(f, "%63s", w) == 1) {
            if (!strcmp(w, "noboard")) noboard = 1;
            else if (!strcmp(w, "nomodule")) nomodule = 1;
            else if (!strcmp(w, "othermodule")) othermodule = 1;
            else if (!strcmp(w, "los")) los = 1;
            else if (!strcmp(w, "txfault")) txfault = 1;
        }
        fclose(f);
    }
    if (was_unplugged && !noboard)
        board_reset(1);             /* plugged in again: the board starts afresh */
}

static int present(int dev) { return dev != BOARD || !noboard; }

/* ---- Handles: device handles and event handles share one table ---- */

#define NHANDLES 4096
#define HBASE 0x100
enum { FREE, DEVICE, EVENT };
static struct slot { int kind, dev, signalled, manual; } slots[NHANDLES];

static int new_handle(int kind, int dev)
{
    for (int i = 0; i < NHANDLES; i++)
        if (slots[i].kind == FREE) {
            slots[i] = (struct slot){kind, dev, 0, 0};
            return HBASE + i;
        }
    return 0;
}

static struct slot *slot(int h, int kind)
{
    if (h < HBASE || h >= HBASE + NHANDLES || slots[h - HBASE].kind != kind) return NULL;
    return &slots[h - HBASE];
}

/* The open device behind h; a board handle is dead while the board is unplugged. */
static struct slot *device(int h)
{
    struct slot *s = slot(h, DEVICE);
    if (s && s->dev == BOARD) {
        read_state();
        if (noboard) return NULL;
    }
    return s;
}

/* ---- The board: report queue, ports, I2C bus ---- */

#define QLEN 256
static uint8_t queue[QLEN][8];
static int qhead, qcount;
static uint8_t porta, portb;        /* output latches */
static uint8_t mem[4][256], ptr[4]; /* module memories A0h, A2h, A4h, A6h; their pointers */
static int bus_dev = -1;            /* addressed device (8-bit address), -1 none */
static int want_addr;               /* after a start: the next byte sent is an address */
static int first_byte;              /* the next byte written sets the memory pointer */
static int failed;                  /* a byte was not acknowledged since the last dodone */
static int mon_idx;                 /* byte index in a supply monitor read */

static void push(const uint8_t r[8])
{
    if (qcount == QLEN) { qhead = (qhead + 1) % QLEN; qcount--; }   /* drop the oldest */
    memcpy(queue[(qhead + qcount++) % QLEN], r, 8);
}

/* Takes the oldest report into buf as report ID 0 + 8 bytes; 0 when none. */
static int pop(unsigned char *buf, int n)
{
    uint8_t out[9] = {0};
    if (!qcount) return 0;
    memcpy(out + 1, queue[qhead], 8);
    qhead = (qhead + 1) % QLEN;
    qcount--;
    memcpy(buf, out, n < 9 ? (n > 0 ? n : 0) : 9);
    return 1;
}

static void board_reset(int plugged_in)
{
    qhead = qcount = 0;
    bus_dev = -1;
    want_addr = first_byte = failed = mon_idx = 0;
    if (plugged_in) porta = portb = 0;
}

static int answers(int addr)
{
    if (addr == 0x68 || addr == 0x6A) return 1;     /* the board's supply monitors */
    if (nomodule) return 0;
    return addr == 0xA0 || addr == 0xA2 || (!othermodule && (addr == 0xA4 || addr == 0xA6));
}

/* Supply monitors: 2 bytes a channel (high, low of a 10-bit count); 68h volts, 6Ah amps. */
static uint8_t monitor_byte(void)
{
    int k = mon_idx < 4 ? mon_idx++ : 4, raw;
    if (k >= 4) return 0;
    if (bus_dev == 0x68) raw = 840;                 /* 3.36 V on RX and TX supplies */
    else if (nomodule) raw = 2;                     /* near 0 mA */
    else raw = k < 2 ? 250 : 200;                   /* RX 100 mA, TX 80 mA */
    return k % 2 ? raw & 0xFF : (raw >> 8) & 3;
}

static void i2c_send(uint8_t x)
{
    if (want_addr) {
        want_addr = 0;
        first_byte = 1;
        mon_idx = 0;
        bus_dev = answers(x & 0xFE) ? x & 0xFE : -1;
        if (bus_dev < 0) failed = 1;
        return;
    }
    if (bus_dev < 0) { failed = 1; return; }        /* nobody is listening */
    if (bus_dev < 0xA0) return;                      /* monitor configuration: ignored */
    int m = (bus_dev - 0xA0) / 2;
    if (first_byte) { ptr[m] = x; first_byte = 0; return; }
    uint8_t at = ptr[m]++;
    mem[m][at] = x;
    if (bus_dev == 0xA2 && at == 0x1D && x == 0x2C)  /* the module's mailbox */
        mem[1][mem[1][0x1E]] = mem[1][0x1F];
}

static uint8_t i2c_receive(void)
{
    if (bus_dev < 0) { failed = 1; return 0xFF; }
    if (bus_dev < 0xA0) return monitor_byte();
    int m = (bus_dev - 0xA0) / 2;
    return mem[m][ptr[m]++];
}

static void set_portb(uint8_t v)
{
    if (!(portb & 0x01) && (v & 0x01) && !nomodule)
        memcpy(mem[3], mem[0], 256);                /* module reset: A6h loaded from A0h */
    portb = v;
}

static uint8_t read_portb(void)
{
    return (portb & 0x79) | (nomodule ? 0x80 : 0) | (txfault ? 0x04 : 0) | (los ? 0x02 : 0);
}

/* Executes bytes 1..8 of an output report as commands; arguments follow in the same report. */
static void execute(const unsigned char *buf, int n)
{
    uint8_t b[9] = {0}, r[8];
    memcpy(b, buf, n < 9 ? (n > 0 ? n : 0) : 9);
#define ARG(k) (i + (k) <= 8 ? b[i + (k)] : 0)
    for (int i = 1; i <= 8; i++) {
        int k, count, m = ARG(1), v = ARG(2);
        memset(r, 0, sizeof r);
        switch (b[i]) {
        case 0x02: r[0] = failed ? 0xFA : 0xDD; failed = 0; push(r); break;  /* dodone */
        case 0x20: want_addr = 1; break;                                      /* dotwstart */
        case 0x21: bus_dev = -1; want_addr = 0; break;                        /* dotwstop */
        case 0x24: i2c_send(m); i++; break;                                   /* dotwtx8 */
        case 0x25: r[0] = i2c_receive(); push(r); break;                      /* dotwrx8 */
        case 0x26:                                                            /* dotwpacketread */
            count = m > 8 ? 8 : m;
            for (k = 0; k < count; k++) r[k] = i2c_receive();
            push(r); i++; break;
        case 0x27:                                                            /* dotwpacketwrite */
            count = m > 8 ? 8 : m;
            for (k = 0; k < count; k++) i2c_send(ARG(2 + k));
            i += 1 + count; break;
        case 0x28: case 0x2D:                                                 /* read 8 bytes */
            for (k = 0; k < 8; k++) r[k] = i2c_receive();
            push(r); break;
        case 0x60: set_portb((portb & ~m) | (v & m)); i += 2; break;          /* doportbcontrol */
        case 0x65: r[0] = read_portb(); push(r); break;                       /* doportbread */
        case 0x70: porta = (porta & ~m) | (v & m); i += 2; break;             /* doportacontrol */
        case 0x77: r[0] = porta; push(r); break;                              /* doportaread */
        case 0x75: i += 2; break;                                             /* doportaenable */
        case 0xA4: case 0xA5: board_reset(0); break;                          /* reset, soft detach */
        default: break;                                                       /* 00h and unknown */
        }
    }
#undef ARG
}

/* ---- kernel32 ---- */

int CreateFileA(const char *name, int access, int share, void *security, int disposition, int flags, int templ)
{
    read_state();
    for (int d = 0; name && d < NDEV; d++) {
        const char *a = name, *p = devs[d].path;
        while (*a && tolower((unsigned char)*a) == tolower((unsigned char)*p)) a++, p++;
        if (!*a && !*p && present(d)) {
            int h = new_handle(DEVICE, d);
            return h ? h : -1;
        }
    }
    return -1;
}

int CloseHandle(int h)
{
    struct slot *s = slot(h, DEVICE) ? slot(h, DEVICE) : slot(h, EVENT);
    if (!s) return FALSE;
    s->kind = FREE;
    return TRUE;
}

static void complete(void *overlapped, int n)
{
    OVERLAPPED *ov = overlapped;
    struct slot *e;
    if (!ov) return;
    ov->Internal = 0;
    ov->InternalHigh = n;
    if ((e = slot((int)(intptr_t)ov->hEvent, EVENT)) != NULL) e->signalled = 1;
}

/* A read with nothing queued stays pending for good (FALSE); its wait times out. */
int ReadFile(int h, void *buf, int n, int *bytesRead, void *overlapped)
{
    struct slot *s = device(h);
    if (bytesRead) *bytesRead = 0;
    if (!s || !buf || s->dev != BOARD || !pop(buf, n)) return FALSE;
    if (bytesRead) *bytesRead = n < 9 ? n : 9;
    complete(overlapped, n < 9 ? n : 9);
    return TRUE;
}

int WriteFile(int h, const unsigned char *buf, int n, int *bytesWritten, void *overlapped)
{
    struct slot *s = device(h);
    if (bytesWritten) *bytesWritten = 0;
    if (!s || !buf) return FALSE;
    if (s->dev == BOARD) execute(buf, n);
    if (bytesWritten) *bytesWritten = n;
    complete(overlapped, n);
    return TRUE;
}

int CancelIo(int h) { return device(h) != NULL; }

int CreateEventA(void *attrs, int manualReset, int initialState, const char *name)
{
    int h = new_handle(EVENT, 0);
    if (h) { slot(h, EVENT)->signalled = initialState != 0; slot(h, EVENT)->manual = manualReset != 0; }
    return h;
}

int WaitForSingleObject(int h, int ms)
{
    struct slot *e = slot(h, EVENT);
    if (!e || !e->signalled) return WAIT_TIMEOUT;   /* never blocks */
    if (!e->manual) e->signalled = 0;
    return WAIT_OBJECT_0;
}

/* ---- hid.dll ---- */

void HidD_GetHidGuid(GUID *g) { if (g) *g = hid_guid; }

int HidD_GetAttributes(int h, HIDD_ATTRIBUTES *a)
{
    struct slot *s = device(h);
    if (!s || !a) return FALSE;
    a->Size = sizeof *a;
    a->VendorID = devs[s->dev].vid;
    a->ProductID = devs[s->dev].pid;
    a->VersionNumber = 0x0100;
    return TRUE;
}

int HidD_GetPreparsedData(int h, void **pp)
{
    struct slot *s = device(h);
    int *p;
    if (!s || !pp || !(p = malloc(sizeof *p))) return FALSE;
    *p = s->dev;
    *pp = p;
    return TRUE;
}

int HidD_FreePreparsedData(void *p) { free(p); return p != NULL; }

int HidP_GetCaps(void *pp, HIDP_CAPS *c)
{
    if (!pp || !c) return HIDP_STATUS_INVALID_PREPARSED_DATA;
    int d = *(int *)pp;
    memset(c, 0, sizeof *c);
    c->Usage = devs[d].usage;
    c->UsagePage = devs[d].page;
    c->InputReportByteLength = devs[d].inlen;
    c->OutputReportByteLength = devs[d].outlen;
    return HIDP_STATUS_SUCCESS;
}

int HidD_FlushQueue(int h)
{
    struct slot *s = device(h);
    if (s && s->dev == BOARD) qhead = qcount = 0;
    return s != NULL;
}

int HidD_GetNumInputBuffers(int h, int *n)
{
    if (!device(h) || !n) return FALSE;
    *n = 32;
    return TRUE;
}

int HidD_SetOutputReport(int h, const unsigned char *buf, int len)
{
    int written;
    return WriteFile(h, buf, len, &written, NULL);
}

int HidD_GetInputReport(int h, unsigned char *buf, int len)
{
    struct slot *s = device(h);
    return s && buf && s->dev == BOARD && pop(buf, len);
}

/* ---- setupapi.dll: a device information set is a snapshot of the present devices ---- */

struct devset { int count, dev[NDEV]; };

void *SetupDiGetClassDevsA(GUID *g, void *enumerator, void *hwnd, int flags)
{
    struct devset *set = calloc(1, sizeof *set);
    read_state();
    for (int d = 0; set && d < NDEV; d++)
        if (present(d)) set->dev[set->count++] = d;
    return set;
}

int SetupDiEnumDeviceInterfaces(void *set, void *devinfo, GUID *g, int index, SP_DEVICE_INTERFACE_DATA *d)
{
    struct devset *s = set;
    if (!s || !d || index < 0 || index >= s->count) return FALSE;
    d->InterfaceClassGuid = hid_guid;
    d->Flags = 1;                                   /* SPINT_ACTIVE */
    d->Reserved = s->dev[index];
    return TRUE;
}

int SetupDiGetDeviceInterfaceDetailA(void *set, SP_DEVICE_INTERFACE_DATA *d, void *detail, int size, int *required, void *devinfo)
{
    if (!set || !d || d->Reserved >= NDEV) return FALSE;
    const char *path = devs[d->Reserved].path;
    int need = 4 + (int)strlen(path) + 1;
    if (required) *required = need;
    if (!detail || size < need) return FALSE;
    memcpy((char *)detail + 4, path, need - 4);
    return TRUE;
}

int SetupDiDestroyDeviceInfoList(void *set) { free(set); return set != NULL; }

/* ---- user32: no notifications are ever sent ---- */

void *RegisterDeviceNotificationW(void *hwnd, void *filter, int flags)
{
    static uintptr_t next = 0x1000;
    return (void *)next++;
}

int UnregisterDeviceNotification(void *h) { return h != NULL; }
