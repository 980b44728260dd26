/* Stand-in for the projector that VirtualRemoteTool controls through PelviNexCtlIf.dll
   (stubs/pelvinexctlif) and finds through PelviNexSearch3.dll (stubs/pelvinexsearch).
   A TCP server (default 127.0.0.1:7142) keeping one projector's state; several clients at a time.

   Wire protocol: every request and reply is a frame  b0 b1 b2 hh ll <payload> cks, payload length
   ((hh & 0x0F) << 8) | ll, cks = (sum of all bytes before it) & 0xFF.
   Requests: the frames PelviNexCtlIf.vb builds, and the library's own:
     0E 01 00 00 01 s       power (1 on, 0 off)          0E 02 00 00 02 lo hi  input terminal
     0E 03/04/05 00 00 01 s picture / sound / OSD mute   0E 12 00 00 00        request code (reply ASCII)
     0E 10 00 hh ll text    v1 logo passcode             0E 11 00 hh ll text   v2 logo password check
     0E 13 00 hh ll k text  set logo password (kind k)   0E 14 00 hh ll k text delete logo password
   A logo goes with those frames: 01 D3 06 parameters, 01 D3 03 update mode (needs the passcode or
   password first when one is set), 01 EF flash writes into logo memory, 01 D3 04 end (logo memory is
   written to --logo-out), 01 86 cancel.
   Reply:   b0|0x20 b1 b2 hh ll <data> cks, data from byte 5, at the offsets the program reads.
   Refusal: b0|0xA0 b1 b2 00 01 e cks; e 0 unknown command, 1 not in this power state or mode,
            2 wrong passcode or password, 3 bad frame. */
#include <arpa/inet.h>
#include <netinet/in.h>
#include <pthread.h>
#include <signal.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/socket.h>
#include <time.h>
#include <unistd.h>

typedef unsigned char u8;
static const char *host = "127.0.0.1", *logo_out, *mname = "PNX-SIM1", *pname = "Stand-in PJ";
static int port = 7142, warm = 3000, cool = 3000, verbose, mid = 18, year = 8, sbcode = 0;
static unsigned laddr = 0x100000, lmax = 0x100000;
static char passcode[64], password[64], rq[40];
/* state */
static int pwr, term = 1, pic, snd, osd, frz, key = -1, upd, auth, lens;
static long t0 = -1000000000L, llen;
static u8 *lmem;
static pthread_mutex_t mx = PTHREAD_MUTEX_INITIALIZER;

static long now(void) { struct timespec t; clock_gettime(CLOCK_MONOTONIC, &t); return t.tv_sec * 1000L + t.tv_nsec / 1000000; }

/* PJ_PROC_STAT: warm-up 2 IGNITION then 3 PON_RUNNING, 4 RUNNING, 5 COOLING, standby 0 / 15 / 16 */
static int proc(void) {
    long e = now() - t0;
    if (pwr) return e < warm / 2 ? 2 : e < warm ? 3 : 4;
    return e < cool ? 5 : sbcode;
}

static int reply(u8 *o, const u8 *q, const u8 *d, int n) {
    int i, s = 0;
    o[0] = q[0] | 0x20; o[1] = q[1]; o[2] = q[2]; o[3] = (n >> 8) & 15; o[4] = n & 255;
    memcpy(o + 5, d, n);
    for (i = 0; i < n + 5; i++) s += o[i];
    o[n + 5] = s & 255;
    return n + 6;
}
static int refuse(u8 *o, const u8 *q, int e) {
    o[0] = q[0] | 0xA0; o[1] = q[1]; o[2] = q[2]; o[3] = 0; o[4] = 1; o[5] = e;
    o[6] = (o[0] + o[1] + o[2] + 1 + e) & 255;
    return 7;
}
static int same(const u8 *p, int n, const char *s) { return n == (int)strlen(s) && !memcmp(p, s, n); }
static void take(char *dst, const u8 *p, int n) { if (n > 63) n = 63; memcpy(dst, p, n); dst[n] = 0; }
static void put(u8 *d, const char *s, int n) { strncpy((char *)d, s, n); }
static void le(u8 *d, unsigned v, int n) { while (n--) { *d++ = v & 255; v >>= 8; } }

static int handle(const u8 *q, int n, u8 *o) {
    const u8 *p = q + 5;
    u8 d[64] = {0};
    int st = proc(), i, s = 0, c = (q[0] << 8) | q[1], sub = n ? p[0] : -1;
    for (i = 0; i < n + 5; i++) s += q[i];
    if ((s & 255) != q[n + 5]) return refuse(o, q, 3);
    switch (c) {
    case 0x00BF:
        if (sub == 2) { /* status */
            d[0] = 2; d[1] = st; d[2] = st == 4 ? 1 : 255; d[3] = (term - 1) % 5 + 1; d[4] = (term - 1) / 5 + 1;
            d[6] = pic; d[7] = snd; d[8] = osd; d[9] = frz;
            return reply(o, q, d, 10);
        }
        if (sub == 0) { d[1] = 255; d[2] = mid; put(d + 3, mname, 9); d[13] = year; return reply(o, q, d, 14); }
        break;
    case 0x0085:
        if (sub == 4) { put(d, mname, 32); return reply(o, q, d, 32); }
        if (sub == 5) { d[0] = lens; return reply(o, q, d, 1); }
        break;
    case 0x03B0:
        d[0] = sub;
        if (sub == 0x2C) { put(d + 1, pname, 17); return reply(o, q, d, 18); }
        if (sub == 0x47) { d[1] = passcode[0] != 0; return reply(o, q, d, 2); }
        break;
    case 0x03BD:
        if (n == 2 && sub == 3 && p[1] == 3) { d[0] = d[1] = 3; d[2] = password[0] != 0; return reply(o, q, d, 3); }
        break;
    case 0x0198: /* freeze */
        if (st != 4) return refuse(o, q, 1);
        frz = sub == 1;
        return reply(o, q, d, 1);
    case 0x01CE: /* temporary standby mode: 0 power saving, 1 standby, 2 network standby */
        if (n != 2 || sub != 0x31) break;
        d[0] = 0x31; d[1] = !(st == 0 || st == 15 || st == 16) || p[1] > 2;
        if (!d[1]) sbcode = p[1] == 0 ? 15 : p[1] == 1 ? 0 : 16;
        return reply(o, q, d, 2);
    case 0x020F: /* remote key */
        if (n != 2) break;
        key = p[0] | p[1] << 8;
        printf("remote key 0x%04X\n", key); fflush(stdout);
        /* the remote's power keys: 2 on (from standby), 3 off (while running) */
        if ((key == 2 && !pwr && st != 5) || (key == 3 && st == 4)) { pwr = key == 2; t0 = now(); pic = snd = osd = frz = 0; }
        return reply(o, q, p, 2);
    case 0x0186: /* logo transfer cancel */
        upd = auth = 0;
        return reply(o, q, d, 0);
    case 0x01D3:
        d[0] = sub;
        switch (sub) {
        case 0: d[1] = !upd; return reply(o, q, d, 2); /* header info check */
        case 1: d[1] = 1; put(d + 2, "PNX-SIM1", 16); put(d + 18, "PELVINEX", 16); put(d + 34, "SIM", 16); return reply(o, q, d, 50);
        case 2: d[1] = upd; return reply(o, q, d, 2);
        case 3: d[1] = (passcode[0] || password[0]) && !auth; if (!d[1]) { upd = 1; llen = 0; } return reply(o, q, d, 2);
        case 4:
            d[1] = !upd;
            if (upd && logo_out) { FILE *f = fopen(logo_out, "wb"); d[1] = !f || fwrite(lmem, 1, llen, f) != (size_t)llen; if (f) fclose(f); }
            upd = auth = 0;
            return reply(o, q, d, 2);
        case 6: d[1] = d[2] = 1; le(d + 3, laddr, 4); le(d + 7, lmax, 4); le(d + 11, 1280, 2); le(d + 13, 800, 2); return reply(o, q, d, 15);
        }
        break;
    case 0x01EF: { /* flash write: addr LE32, len LE16, bus, data */
        unsigned a = p[0] | p[1] << 8 | p[2] << 16 | (unsigned)p[3] << 24, l = p[4] | p[5] << 8;
        if (n < 7) break;
        memcpy(d, p, 7);
        d[7] = !upd || l != (unsigned)n - 7 || a < laddr || a - laddr + l > lmax;
        if (!d[7]) { memcpy(lmem + a - laddr, p + 7, l); if (a - laddr + l > llen) llen = a - laddr + l; }
        return reply(o, q, d, 8);
    }
    case 0x0E01:
        if (n != 1) break;
        if ((sub && st == 5) || (!sub && (st == 2 || st == 3))) return refuse(o, q, 1); /* cooling / warming up */
        if (!sub != !pwr) { pwr = !!sub; t0 = now(); pic = snd = osd = frz = 0; }
        return reply(o, q, d, 0);
    case 0x0E02: case 0x0E03: case 0x0E04: case 0x0E05:
        if (st != 4) return refuse(o, q, 1);
        if (c == 0x0E02) { term = n > 1 ? p[0] | p[1] << 8 : sub; pic = snd = osd = frz = 0; }
        else *(c == 0x0E03 ? &pic : c == 0x0E04 ? &snd : &osd) = sub == 1;
        return reply(o, q, d, 0);
    case 0x0E10: case 0x0E11: {
        const char *k = c == 0x0E10 ? passcode : password;
        if (*k && !same(p, n, k)) return refuse(o, q, 2);
        auth = 1;
        return reply(o, q, d, 0);
    }
    case 0x0E12: return reply(o, q, (const u8 *)rq, strlen(rq));
    case 0x0E13: case 0x0E14:
        if (n < 1) break;
        if (c == 0x0E13) { if (password[0]) return refuse(o, q, 1); take(password, p + 1, n - 1); }
        else { if (!same(p + 1, n - 1, password)) return refuse(o, q, 2); password[0] = 0; }
        return reply(o, q, d, 0);
    }
    return refuse(o, q, 0);
}

static int rd(int fd, u8 *b, int n) { int r; while (n > 0) { if ((r = read(fd, b, n)) <= 0) return -1; b += r; n -= r; } return 0; }
static void hex(const char *t, const u8 *b, int n) { int i; printf("%s", t); for (i = 0; i < n && i < 24; i++) printf(" %02X", b[i]); if (n > 24) printf(" ..(%d)", n); }

static void *client(void *a) {
    int fd = (int)(long)a, n, r;
    u8 q[4102], o[128];
    while (!rd(fd, q, 5) && !rd(fd, q + 5, (n = ((q[3] & 15) << 8) | q[4]) + 1)) {
        pthread_mutex_lock(&mx);
        r = handle(q, n, o);
        if (verbose) { hex(">", q, n + 6); hex(" <", o, r); printf("\n"); fflush(stdout); }
        pthread_mutex_unlock(&mx);
        if (write(fd, o, r) != r) break;
    }
    close(fd);
    return NULL;
}

int main(int argc, char **argv) {
    int i, s, one = 1;
    struct sockaddr_in sa = {0};
    for (i = 1; i + 1 < argc || (i < argc && !strcmp(argv[i], "--verbose")); i += 2) {
        const char *k = argv[i], *v = argv[i + 1];
        if (!strcmp(k, "--verbose")) { verbose = 1; i--; }
        else if (!strcmp(k, "--host")) host = v;
        else if (!strcmp(k, "--port")) port = atoi(v);
        else if (!strcmp(k, "--warmup-ms")) warm = atoi(v);
        else if (!strcmp(k, "--cooling-ms")) cool = atoi(v);
        else if (!strcmp(k, "--power")) pwr = !strcmp(v, "on");
        else if (!strcmp(k, "--id")) mid = atoi(v);
        else if (!strcmp(k, "--year")) year = atoi(v);
        else if (!strcmp(k, "--model-name")) mname = v;
        else if (!strcmp(k, "--logo-addr")) laddr = strtoul(v, NULL, 0);
        else if (!strcmp(k, "--logo-out")) logo_out = v;
        else if (!strcmp(k, "--passcode")) snprintf(passcode, sizeof passcode, "%s", v);
        else if (!strcmp(k, "--password")) snprintf(password, sizeof password, "%s", v);
        else { fprintf(stderr, "unknown option %s\nusage: projector [--host A] [--port N] [--warmup-ms N] [--cooling-ms N] "
                       "[--power on|off] [--id N] [--year N] [--model-name S] [--logo-addr N] [--logo-out PATH] "
                       "[--passcode S] [--password S] [--verbose]\n", k); return 2; }
    }
    if (pwr) t0 = now() - warm;
    { unsigned h = 5381; const char *c; for (c = pname; *c; c++) h = h * 33 + (u8)*c;
      snprintf(rq, sizeof rq, "%02X%02X%02X%02X%08X%04X", 255, mid, 0, year, h, (unsigned)port); }
    if (!(lmem = calloc(1, lmax))) return 1;
    signal(SIGPIPE, SIG_IGN);
    sa.sin_family = AF_INET; sa.sin_port = htons(port);
    if (inet_pton(AF_INET, host, &sa.sin_addr) != 1) { fprintf(stderr, "bad address %s\n", host); return 2; }
    s = socket(AF_INET, SOCK_STREAM, 0);
    setsockopt(s, SOL_SOCKET, SO_REUSEADDR, &one, sizeof one);
    if (bind(s, (struct sockaddr *)&sa, sizeof sa) || listen(s, 8)) { perror("projector"); return 1; }
    printf("projector %s (255/%d/0/%d) listening on %s:%d\n", mname, mid, year, host, port); fflush(stdout);
    for (;;) {
        pthread_t t;
        int c = accept(s, NULL, NULL);
        if (c < 0) continue;
        if (pthread_create(&t, NULL, client, (void *)(long)c)) close(c); else pthread_detach(t);
    }
}
