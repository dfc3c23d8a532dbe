/*
 * Stand-in for the USB CAN adapter's driver DLL (PCAN_USB.dll) and for the CAN bus and the one
 * CANopen drive behind it, used by 003_prgCyriRioCANopenUtility under Mono on Linux. It is not
 * the driver: it exports the six functions that PCAN_USB.vb's DllImports call (CAN_Init,
 * CAN_Close, CAN_Status, CAN_Write, CAN_Read, CAN_VersionInfo) with their signatures and the
 * 14-byte frame of PCAN_USB.TPCANMsg, and keeps a loopback bus with one node inside the process.
 * Frames that the program writes reach the node at once; the node's answers wait in the receive
 * queue that CAN_Read empties. Nothing blocks and nothing runs between calls.
 *
 *   - The node starts as id 41h at 1 Mbit/s (adapter code 14h), the values that Form1's node box
 *     and baud list start with. A CAN_Init at the node's bit rate powers the node up: it takes its
 *     stored node id, bit rate and parameters, its CiA-402 state machine starts in "switch on
 *     disabled", and it queues the boot-up frame 700h+id [00]. At any other bit rate the node
 *     hears nothing and sends nothing.
 *   - SDO requests on 600h+id are answered on 580h+id from the object store below: expedited and
 *     segmented uploads, expedited downloads; unknown objects, writes to read-only objects and
 *     other commands get an abort (80h).
 *   - 6040h writes drive the CiA-402 state machine that 6041h reports. In "operation enabled"
 *     without halt (6040h bit 8), profile position mode (6060h = 1) moves 6064h towards 607Ah at
 *     PROFILE_VELOCITY after a rising edge of 6040h bit 4 (bit 6: relative); profile velocity mode
 *     (6060h = 3) runs at 60FFh. 606Ch, 5215h, 5216h, 2212h and 5246h follow the motion.
 *   - A test plug on the I/O connector wires the outputs back to the inputs: bits 16-31 of 60FDh
 *     (the drive's own inputs; bits 0-15, limit and home switches, stay 0) follow the same bits
 *     of 60FEh.1, so that output n lights input n.
 *   - 1010h.1 = "save" keeps the stored parameters, 1011h.1 = "load" puts their defaults back;
 *     both take effect at the next power-up and live in memory for the process lifetime.
 *   - LSS on 7E5h, answered on 7E4h: switch state (04h), configure node id (11h) and bit timing
 *     (13h), store configuration (17h). A changed node id is taken when the node switches back to
 *     waiting (04h 00h), with a new boot-up frame; a stored bit rate at the next power-up.
 *   - Return codes: 0 when all is well, 20h (QRCVEMPTY) from CAN_Read on an empty queue; with the
 *     channel closed CAN_Read returns 1C20h and the other calls 1C00h (a handle error).
 *
 * Build:   make -C stubs/003-pcan    (gcc; output stubs/003-pcan/libpcan_usb.so, not committed)
 * Use:     <dllmap dll="PCAN_USB.dll" target="libpcan_usb.so"/>
 *          in the part's App.config, with libpcan_usb.so copied next to the .exe (or give target
 *          the absolute path of stubs/003-pcan/libpcan_usb.so).
 */
#include <math.h>
#include <stdint.h>
#include <stdio.h>
#include <string.h>
#include <time.h>

#pragma pack(push, 1)
typedef struct {
    int32_t ID;      /* 11-bit identifier */
    uint8_t MSGTYPE; /* 0 = standard data frame */
    uint8_t LEN;
    uint8_t DATA[8];
} TPCANMsg;
#pragma pack(pop)

#define ERR_OK 0x0
#define ERR_QRCVEMPTY 0x20
#define ERR_ILLHANDLE 0x1C00
#define PROFILE_VELOCITY 100000.0 /* steps/s in profile position mode */
#define INTERNAL_PER_STEP 1.6777216 /* 5215h/5216h units, as Module1.BackgroundForms.vb divides them */

/* Adapter bit-rate codes by LSS bit-timing index (table 0); no adapter code reaches 800 kbit/s. */
static const int baud_code[9] = {0x14, -1, 0x1C, 0x11C, 0x31C, 0x432F, 0x472F, 0x532F, 0x672F};

enum { RO = 0, RW = 1, SIGNED = 2, KEPT = 4 }; /* KEPT: saved by 1010h, defaulted by 1011h */

typedef struct {
    uint16_t index;
    uint8_t sub, size, flags; /* size 0: a visible string */
    int32_t dflt;
    const char *text;
} Obj;

static const Obj objs[] = {
    {0x1009, 0, 0, RO, 0, "1.0"},       /* hardware version */
    {0x100A, 0, 0, RO, 0, "V5.43"},     /* software version, compared as text (Module1.ObjectDictionary.vb) */
    {0x1010, 0, 1, RO, 1, 0},
    {0x1010, 1, 4, RW, 1, 0},           /* save: 1 = saves on command, 0 once saved */
    {0x1011, 1, 4, RW, 1, 0},           /* restore defaults: 1, 0 once done */
    {0x1018, 1, 4, RO, 0x1234, 0},      /* vendor id */
    {0x2212, 0, 4, RO | SIGNED, 0, 0},  /* position the move heads for */
    {0x5002, 1, 0, RO, 0, "00012345"},  /* serial number */
    {0x5003, 1, 0, RO, 0, "STAND-IN"},  /* part number */
    {0x5215, 0, 4, RO | SIGNED, 0, 0},  /* actual velocity, internal units */
    {0x5216, 0, 4, RO | SIGNED, 0, 0},  /* demand velocity, internal units */
    {0x5246, 0, 1, RO, 0, 0},           /* motion state */
    {0x6040, 0, 2, RW, 0, 0},           /* controlword */
    {0x6041, 0, 2, RO, 0, 0},           /* statusword */
    {0x6060, 0, 1, RW | SIGNED | KEPT, 1, 0}, /* modes of operation */
    {0x6061, 0, 1, RO | SIGNED, 1, 0},  /* modes of operation display */
    {0x6064, 0, 4, RO | SIGNED, 0, 0},  /* position actual */
    {0x606C, 0, 4, RO | SIGNED, 0, 0},  /* velocity actual */
    {0x607A, 0, 4, RW | SIGNED, 0, 0},  /* target position */
    {0x60FD, 0, 4, RO, 0, 0},           /* digital inputs */
    {0x60FE, 1, 4, RW | KEPT, 0, 0},    /* digital outputs */
    {0x60FF, 0, 4, RW | SIGNED, 0, 0},  /* target velocity */
};
#define NOBJ (sizeof objs / sizeof objs[0])
static int32_t value[NOBJ], saved[NOBJ];

enum { SOD, RTSO, SO, OE, QSA }; /* switch on disabled, ready, switched on, enabled, quick stop */
static const uint16_t state_bits[] = {0x40, 0x21, 0x33, 0x37, 0x17}; /* with bit 4, voltage on */

static int open_, bus_code, initialised;
static int node_id = 0x41, node_baud = 0, stored_id = 0x41, stored_baud = 0;
static int lss_config, lss_id, lss_baud;
static int state, ack;              /* ack: set-point acknowledge, statusword bit 12 */
static double pos, tgt, vel, last_t;
static const Obj *seg_obj;          /* segmented upload in progress */
static int seg_off, seg_toggle;

#define QSIZE 64
static TPCANMsg queue[QSIZE];
static int q_in, q_out;

static void put_frame(int id, int len, const uint8_t *data)
{
    TPCANMsg *m = &queue[q_in];
    if ((q_in + 1) % QSIZE == q_out) return; /* queue full: the frame is lost */
    m->ID = id;
    m->MSGTYPE = 0;
    m->LEN = (uint8_t)len;
    memset(m->DATA, 0, 8);
    memcpy(m->DATA, data, len);
    q_in = (q_in + 1) % QSIZE;
}

static int find(int index, int sub)
{
    for (int i = 0; i < (int)NOBJ; i++)
        if (objs[i].index == index && objs[i].sub == sub) return i;
    return -1;
}

#define VAL(index, sub) value[find(index, sub)]

static double now(void)
{
    struct timespec t;
    clock_gettime(CLOCK_MONOTONIC, &t);
    return t.tv_sec + t.tv_nsec / 1e9;
}

/* Moves the drive from the last call up to now, with the state that held meanwhile. */
static void move(void)
{
    double t = now(), dt = t - last_t;
    int run = state == OE && !(VAL(0x6040, 0) & 0x100), mode = VAL(0x6060, 0);
    last_t = t;
    vel = 0;
    if (state != OE || mode != 1) tgt = pos; /* set-points count in profile position only */
    if (run && mode == 1 && pos != tgt) {
        vel = tgt > pos ? PROFILE_VELOCITY : -PROFILE_VELOCITY;
        pos = fabs(tgt - pos) <= PROFILE_VELOCITY * dt ? tgt : pos + vel * dt;
        if (pos == tgt) vel = 0;
    } else if (run && mode == 3) {
        vel = VAL(0x60FF, 0);
        pos += vel * dt;
    }
}

/* Writes the values that the drive computes into the store before they are read. */
static void refresh(void)
{
    int mode = VAL(0x6060, 0), moving = vel != 0;
    int sw = state_bits[state] | 0x200;                      /* bit 9: remote */
    if (mode != 1 || pos == tgt || (VAL(0x6040, 0) & 0x100)) sw |= 0x400; /* target reached */
    if ((mode == 1 && ack) || (mode == 3 && !moving)) sw |= 0x1000; /* ack / speed is zero */
    VAL(0x6041, 0) = sw;
    VAL(0x6061, 0) = mode;
    VAL(0x6064, 0) = (int32_t)lround(pos);
    VAL(0x2212, 0) = (int32_t)lround(tgt);
    VAL(0x606C, 0) = (int32_t)lround(vel);
    VAL(0x5215, 0) = VAL(0x5216, 0) = (int32_t)lround(vel * INTERNAL_PER_STEP);
    VAL(0x5246, 0) = mode == 1 ? (moving ? 6 : 0) : mode == 3 ? (moving ? 31 : 16) : 0;
    VAL(0x60FD, 0) = VAL(0x60FE, 1) & 0xFFFF0000; /* the test plug: output bit n to input bit n */
}

/* CiA 402 transitions on a controlword write; fault states are never entered here. */
static void controlword(int old, int cw)
{
    if ((cw & 0x02) == 0) state = SOD;                                  /* disable voltage */
    else if ((cw & 0x06) == 0x02) state = state == OE || state == QSA ? QSA : SOD; /* quick stop */
    else if ((cw & 0x07) == 0x06) { if (state != QSA) state = RTSO; }   /* shutdown */
    else {                                              /* switch on, enable/disable operation */
        if (state == RTSO) state = SO;
        if (cw & 0x08) { if (state == SO || state == QSA) state = OE; }
        else if (state == OE) state = SO;
    }
    if (state == OE && VAL(0x6060, 0) == 1 && (cw & 0x10) && !(old & 0x10))
        tgt = (cw & 0x40 ? tgt : 0) + VAL(0x607A, 0);                    /* new set-point */
    ack = state == OE && (cw & 0x10);
}

static void power_up(void)
{
    node_baud = stored_baud;
    node_id = stored_id;
    lss_config = 0;
    for (int i = 0; i < (int)NOBJ; i++) value[i] = objs[i].flags & KEPT ? saved[i] : objs[i].dflt;
    state = SOD;
    ack = 0;
    pos = tgt = vel = 0;
    last_t = now();
    seg_obj = 0;
    put_frame(0x700 + node_id, 1, (const uint8_t[]){0});
}

static void abort_sdo(uint8_t *r, uint32_t code)
{
    r[0] = 0x80;
    memcpy(r + 4, &code, 4); /* little-endian, as x86 and arm64 store it */
    seg_obj = 0;
}

static void sdo(const uint8_t *d)
{
    int cs = d[0], i = find(d[1] | d[2] << 8, d[3]);
    uint8_t r[8] = {0, d[1], d[2], d[3]};
    if ((cs & 0xE0) == 0x80) { seg_obj = 0; return; }              /* abort from the client */
    if ((cs & 0xE0) == 0x60) {                                      /* upload segment */
        int len, n;
        if (!seg_obj) abort_sdo(r, 0x05040001);
        else if ((cs & 0x10) != seg_toggle) abort_sdo(r, 0x05030000);
        else {
            len = (int)strlen(seg_obj->text);
            n = len - seg_off < 7 ? len - seg_off : 7;
            r[0] = (uint8_t)(seg_toggle | (7 - n) << 1 | (seg_off + n == len));
            memset(r + 1, 0, 7);
            memcpy(r + 1, seg_obj->text + seg_off, n);
            seg_off += n;
            seg_toggle ^= 0x10;
            if (seg_off == len) seg_obj = 0;
        }
    } else if ((cs & 0xE0) == 0x40) {                               /* initiate upload */
        seg_obj = 0;
        if (i < 0) abort_sdo(r, 0x06020000);
        else if (objs[i].text && strlen(objs[i].text) > 4) {
            uint32_t len = (uint32_t)strlen(objs[i].text);
            r[0] = 0x41;
            memcpy(r + 4, &len, 4);
            seg_obj = &objs[i];
            seg_off = seg_toggle = 0;
        } else if (objs[i].text) {
            int n = (int)strlen(objs[i].text);
            r[0] = (uint8_t)(0x43 | (4 - n) << 2);
            memcpy(r + 4, objs[i].text, n);
        } else {
            refresh();
            r[0] = (uint8_t)(0x43 | (4 - objs[i].size) << 2);
            memcpy(r + 4, &value[i], objs[i].size);
        }
    } else if ((cs & 0xE0) == 0x20) {                               /* initiate download */
        int n = cs & 1 ? 4 - (cs >> 2 & 3) : 4, size, old;
        uint32_t v = 0;
        seg_obj = 0;
        memcpy(&v, d + 4, n);
        if (i < 0) abort_sdo(r, 0x06020000);
        else if (!(objs[i].flags & RW)) abort_sdo(r, 0x06010002);
        else if (!(cs & 2)) abort_sdo(r, 0x05040001);               /* no segmented download */
        else if (objs[i].index == 0x1010 || objs[i].index == 0x1011) {
            int save = objs[i].index == 0x1010;
            if (v != (save ? 0x65766173u : 0x64616F6Cu)) abort_sdo(r, 0x08000020);
            else {
                for (int k = 0; k < (int)NOBJ; k++)
                    if (objs[k].flags & KEPT) saved[k] = save ? value[k] : objs[k].dflt;
                value[i] = 0;
                r[0] = 0x60;
            }
        } else {
            size = objs[i].size;                    /* a shorter or longer write is cut to it */
            if (size < 4) v &= (1u << 8 * size) - 1;
            if (size < 4 && objs[i].flags & SIGNED && v >> (8 * size - 1)) v |= ~0u << 8 * size;
            old = value[i];
            value[i] = (int32_t)v;
            if (objs[i].index == 0x6040) controlword(old, value[i]);
            r[0] = 0x60;
        }
    } else abort_sdo(r, 0x05040001);
    put_frame(0x580 + node_id, 8, r);
}

static void lss(const uint8_t *d)
{
    uint8_t r[8] = {d[0]};
    if (d[0] == 0x04) {                                             /* switch state global */
        if (d[1] == 1 && !lss_config) { lss_config = 1; lss_id = node_id; lss_baud = node_baud; }
        if (d[1] == 0 && lss_config) {
            lss_config = 0;
            if (lss_id != node_id) {
                node_id = lss_id;
                seg_obj = 0;
                put_frame(0x700 + node_id, 1, (const uint8_t[]){0});
            }
        }
        return;
    }
    if (!lss_config) return;
    if (d[0] == 0x11) {                                             /* configure node id */
        r[1] = d[1] < 1 || d[1] > 127;
        if (!r[1]) lss_id = d[1];
    } else if (d[0] == 0x13) {                                      /* configure bit timing */
        r[1] = d[1] != 0 || d[2] > 8;
        if (!r[1]) lss_baud = d[2];
    } else if (d[0] == 0x17) {                                      /* store configuration */
        stored_id = lss_id;
        stored_baud = lss_baud;
    } else return;
    put_frame(0x7E4, 8, r);
}

int CAN_Init(uint16_t btr0btr1, int32_t msgtype)
{
    (void)msgtype;
    if (!initialised) {
        for (int i = 0; i < (int)NOBJ; i++) saved[i] = objs[i].dflt;
        initialised = 1;
    }
    open_ = 1;
    bus_code = btr0btr1;
    q_in = q_out = 0;
    if (bus_code == baud_code[stored_baud]) power_up();
    return ERR_OK;
}

int CAN_Close(void)
{
    if (!open_) return ERR_ILLHANDLE;
    open_ = 0;
    return ERR_OK;
}

int CAN_Status(void)
{
    return open_ ? ERR_OK : ERR_ILLHANDLE;
}

int CAN_Write(TPCANMsg *msg)
{
    if (!open_) return ERR_ILLHANDLE;
    if (bus_code != baud_code[node_baud] || msg->MSGTYPE != 0) return ERR_OK; /* no node hears it */
    move();
    if (msg->ID == 0x600 + node_id) sdo(msg->DATA);
    else if (msg->ID == 0x7E5) lss(msg->DATA);
    return ERR_OK;
}

int CAN_Read(TPCANMsg *msg)
{
    if (!open_) return ERR_ILLHANDLE | ERR_QRCVEMPTY;
    if (q_in == q_out) return ERR_QRCVEMPTY;
    *msg = queue[q_out];
    q_out = (q_out + 1) % QSIZE;
    return ERR_OK;
}

int CAN_VersionInfo(char *buffer)
{
    snprintf(buffer, 256, "CAN adapter stand-in (stubs/003-pcan)\nloopback bus, one CANopen node\n");
    return ERR_OK;
}
