/*
 * Stand-in for the three USB digital I/O unit drivers (TUSBINSI.DLL, TUSBINSO.DLL,
 * TUSBINS8.DLL) that src/Tusbinsxx.vb declares; not the vendor's driver. Built as one
 * shared object and copied beside the exe under each of the three names.
 *
 * A unit's pins are a text file holding one hex value, in the folder named by
 * TUSBINS_PINS (the current folder when unset): ins16i-<id>, ins16o-<id>, ins88-<id>,
 * id as one hex digit. An 8/8 unit's outputs and inputs are the same file.
 */
#include <stdio.h>
#include <stdlib.h>

enum { INS16I, INS16O, INS88 };
static const char *kind[] = { "ins16i", "ins16o", "ins88" };

static struct unit { int open, edge, ref; } units[3][16];

static struct unit *opened(int k, short id)
{
    return id >= 0 && id < 16 && units[k][id].open ? &units[k][id] : NULL;
}

static short device_open(int k, short id)
{
    if (id < 0 || id > 15) return 1;
    if (units[k][id].open) return 3;
    units[k][id].open = 1;
    return 0;
}

static void device_close(int k, short id)
{
    if (id >= 0 && id < 16) units[k][id].open = 0;
}

static FILE *pins(int k, short id, const char *mode)
{
    char path[4096];
    const char *dir = getenv("TUSBINS_PINS");
    snprintf(path, sizeof path, "%s/%s-%X", dir ? dir : ".", kind[k], id);
    return fopen(path, mode);
}

/* status 6 (device not found) for a unit that is not open or a pins file that can't be read */
static short read_pins(int k, short id, int *dat)
{
    unsigned v = 0;
    FILE *f;
    if (!opened(k, id)) return 6;
    if ((f = pins(k, id, "r"))) {
        if (fscanf(f, "%x", &v) != 1) v = 0;
        fclose(f);
    }
    *dat = (int)(v & (k == INS88 ? 0xFF : 0xFFFF));
    return 0;
}

static short write_pins(int k, short id, int dat)
{
    FILE *f;
    if (!opened(k, id) || !(f = pins(k, id, "w"))) return 6;
    fprintf(f, "%X\n", dat);
    fclose(f);
    return 0;
}

static short edge_set(int k, short id, int dat)
{
    struct unit *u = opened(k, id);
    int now;
    if (!u || read_pins(k, id, &now)) return 6;
    u->edge = dat;
    u->ref = now;
    return 0;
}

/* the detection time is taken and not modelled; an edge bit 1 reports a rising pin, 0 a falling one */
static short edge_read(int k, short id, int *dat)
{
    struct unit *u = opened(k, id);
    int now;
    if (!u || read_pins(k, id, &now)) return 6;
    *dat = (~u->ref & now & u->edge) | (u->ref & ~now & ~u->edge);
    u->ref = now;
    return 0;
}

short Tusbins16o_Device_Open(short id) { return device_open(INS16O, id); }
void Tusbins16o_Device_Close(short id) { device_close(INS16O, id); }
short Tusbins16o_Write(short id, int dat) { return write_pins(INS16O, id, dat); }

short Tusbins16i_Device_Open(short id) { return device_open(INS16I, id); }
void Tusbins16i_Device_Close(short id) { device_close(INS16I, id); }
short Tusbins16i_Read(short id, int *dat) { return read_pins(INS16I, id, dat); }
short Tusbins16i_EdgeSet(short id, int dat, unsigned char time) { return edge_set(INS16I, id, dat); }
short Tusbins16i_EdgeRead(short id, int *dat) { return edge_read(INS16I, id, dat); }

short Tusbins88_Device_Open(short id) { return device_open(INS88, id); }
void Tusbins88_Device_Close(short id) { device_close(INS88, id); }
short Tusbins88_Write(short id, unsigned char dat) { return write_pins(INS88, id, dat); }
short Tusbins88_Read(short id, unsigned char *dat)
{
    int v;
    short rtn = read_pins(INS88, id, &v);
    if (!rtn) *dat = (unsigned char)v;
    return rtn;
}
short Tusbins88_EdgeSet(short id, unsigned char dat, unsigned char time) { return edge_set(INS88, id, dat); }
short Tusbins88_EdgeRead(short id, unsigned char *dat)
{
    int v;
    short rtn = edge_read(INS88, id, &v);
    if (!rtn) *dat = (unsigned char)v;
    return rtn;
}
