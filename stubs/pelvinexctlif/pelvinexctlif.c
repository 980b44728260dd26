/* Stand-in for PelviNexCtlIf.dll (the projector control library PelviNexCtlIf.vb binds through LateBinding):
   its 31 exports over TCP to a projector, here stubs/projector (its comment has the
   wire protocol). LAN (device 1) connects to the host and port given; serial (0), DDC/CI (3) and WinUSB (5)
   connect to $PELVINEX_PROJECTOR (host:port, default 127.0.0.1:7142).
   Returns: >= 0 success; -1 open pending; -2 unknown id or bad parameter; -3 the projector answers "not
   supported" (or a logo too big for it); -4 send failure, open: connection refused; -5 receive failure
   (timeout, closed, bad checksum), open: host not found; -6 open: timeout; -9 wrong password
   (PJSetPassword / PJDeletePassword); -10 other (socket, file); -21 refused in the projector's current
   power state or mode (PJCOM_ERR_UNSELECTABLE_MODE); -400 wrong logo passcode / password
   (PJGetLogoAuthority[Get2], ErrorCodeTable.Logo.NotAgreement). Values as GlobalDefine.vb has them. */
#include <errno.h>
#include <netdb.h>
#include <poll.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/socket.h>
#include <time.h>
#include <unistd.h>

typedef unsigned char u8;
enum { NOT_AGREEMENT = -400, UNSELECTABLE = -21, MAXC = 16 };
static struct { int fd, dev, st, err; long t0; } C[MAXC]; /* st 0 free, 1 connecting, 2 open */
static int tmo = 5000, ddcwait[2], logotmo = 30000;
static FILE *lg;
static struct { int id; u8 *buf; int size, sent, started; unsigned addr; } L = {-1};

static long now(void) { struct timespec t; clock_gettime(CLOCK_MONOTONIC, &t); return t.tv_sec * 1000L + t.tv_nsec / 1000000; }
static int rtmo(void) { return tmo; }
static int bad(int id) { return id < 0 || id >= MAXC || C[id].st == 0; }
static void logf_(int id, char dir, const u8 *b, int n) {
    int i;
    if (!lg) return;
    fprintf(lg, "%d %c", id, dir);
    for (i = 0; i < n; i++) fprintf(lg, " %02X", b[i]);
    fprintf(lg, "\n"); fflush(lg);
}

static int closeid(int id, int r) { close(C[id].fd); C[id].st = 0; return r; }
static int openerr(int e) { return e == ECONNREFUSED ? -4 : e == ETIMEDOUT ? -6 : -10; }

/* wait 0: report pending as -1; otherwise wait up to the ack timeout */
static int check(int id, int wait) {
    struct pollfd p = {C[id].fd, POLLOUT, 0};
    int e = 0, left = tmo - (int)(now() - C[id].t0), r;
    socklen_t l = sizeof e;
    if (C[id].st == 2) return 0;
    r = poll(&p, 1, wait ? (left > 0 ? left : 0) : 0);
    if (r == 0 && left > 0 && !wait) return -1;
    if (r == 0) e = ETIMEDOUT; else getsockopt(C[id].fd, SOL_SOCKET, SO_ERROR, &e, &l);
    if (e) return C[id].err = closeid(id, openerr(e));
    C[id].st = 2;
    return 0;
}

int PJCommDevOpen(int dev, const char *name, const char *num, int blocking) {
    char h[130], *c, *end;
    const char *port;
    struct addrinfo hi = {0}, *ai;
    int i, fd, r, e;
    if (dev == 1) {
        if (!name || !*name || !num || !*num) return -2;
        snprintf(h, sizeof h, "%s", name); port = num;
    } else if (dev == 0 || dev == 3 || dev == 5) {
        snprintf(h, sizeof h, "%s", getenv("PELVINEX_PROJECTOR") ? getenv("PELVINEX_PROJECTOR") : "127.0.0.1:7142");
        if (!(c = strrchr(h, ':'))) return -2;
        *c = 0; port = c + 1;
    } else return -2;
    r = strtol(port, &end, 10);
    if (*end || r <= 0 || r > 65535) return -2;
    for (i = 0; i < MAXC && C[i].st; i++);
    if (i == MAXC) return -10;
    hi.ai_family = AF_UNSPEC; hi.ai_socktype = SOCK_STREAM;
    if (getaddrinfo(h, port, &hi, &ai)) return -5;
    fd = socket(ai->ai_family, SOCK_STREAM | SOCK_NONBLOCK | SOCK_CLOEXEC, 0);
    r = fd < 0 ? -1 : connect(fd, ai->ai_addr, ai->ai_addrlen);
    e = errno;
    freeaddrinfo(ai);
    if (r && e != EINPROGRESS) { if (fd >= 0) close(fd); return openerr(e); }
    C[i].fd = fd; C[i].dev = dev; C[i].st = r ? 1 : 2; C[i].err = 0; C[i].t0 = now();
    return blocking && (r = check(i, 1)) ? r : i;
}

int PJCommDevCheckOpenStatus(int id) { return bad(id) ? -2 : check(id, 0); }
int PJCommDevGetLastError(int id) { return bad(id) ? -2 : C[id].err; }
int PJCommDevClose(int id) {
    if (bad(id)) return -2;
    if (L.id == id) L.id = -1;
    return closeid(id, 0);
}

static int rd(int fd, u8 *b, int n, int t) {
    struct pollfd p = {fd, POLLIN, 0};
    long end = now() + t;
    int r;
    while (n > 0) {
        if (poll(&p, 1, (int)(end - now()) > 0 ? (int)(end - now()) : 0) <= 0 || (r = recv(fd, b, n, 0)) <= 0) return -1;
        b += r; n -= r;
    }
    return 0;
}

/* send a frame, put the reply (up to 129 bytes) in rx; map a refusal to a return code */
static int xfer(int id, const u8 *cmd, int n, u8 *rx, int *rlen, int t) {
    u8 b[4102];
    int len, i, s = 0;
    if (bad(id) || C[id].st != 2) return -2;
    if (!cmd || !rx || n < 6) return C[id].err = -2;
    logf_(id, '>', cmd, n);
    if (send(C[id].fd, cmd, n, MSG_NOSIGNAL) != n) return C[id].err = -4;
    if (C[id].dev == 3 && ddcwait[0]) usleep(ddcwait[0] * 1000);
    if (rd(C[id].fd, b, 5, t) || rd(C[id].fd, b + 5, (len = ((b[3] & 15) << 8 | b[4]) + 6) - 5, t)) return C[id].err = -5;
    if (C[id].dev == 3 && ddcwait[1]) usleep(ddcwait[1] * 1000);
    logf_(id, '<', b, len);
    for (i = 0; i < len - 1; i++) s += b[i];
    if ((s & 255) != b[len - 1]) return C[id].err = -5;
    memcpy(rx, b, len < 129 ? len : 129);
    if (rlen) *rlen = len;
    if (b[0] & 0x80) return C[id].err = b[5] == 1 ? UNSELECTABLE : b[5] == 2 ? -9 : -3;
    return C[id].err = 0;
}

static int frame(u8 *f, int b0, int b1, const void *d, int n) {
    int i, s = 0;
    f[0] = b0; f[1] = b1; f[2] = 0; f[3] = (n >> 8) & 15; f[4] = n & 255;
    memcpy(f + 5, d, n);
    for (i = 0; i < n + 5; i++) s += f[i];
    f[n + 5] = s & 255;
    return n + 6;
}
/* library command with data d (n bytes); reply in rx */
static int cmd(int id, int b0, int b1, const void *d, int n, u8 *rx, int t) {
    u8 f[140];
    return xfer(id, f, frame(f, b0, b1, d, n), rx, NULL, t);
}
static int cmd1(int id, int b1, int v) { u8 rx[129], d = v; return cmd(id, 0x0E, b1, &d, 1, rx, rtmo()); }
static int cmds(int id, int b1, int kind, const char *s) {
    u8 d[130], rx[129];
    int n = s ? strnlen(s, 128) : 0;
    if (!s) s = "";
    d[0] = kind;
    if (n) memcpy(d + 1, s, n);
    return kind < 0 ? cmd(id, 0x0E, b1, s, n, rx, rtmo()) : cmd(id, 0x0E, b1, d, n + 1, rx, rtmo());
}

int PJAnyCommand(int id, const u8 *c, int n, u8 *rx, int *rlen) { return xfer(id, c, n, rx, rlen, rtmo()); }
int PJAnyCommand3(int id, const u8 *c, int n, u8 *rx, int *rlen, int retry) { return xfer(id, c, n, rx, rlen, rtmo()); }
int PJSetPower(int id, int s) { return cmd1(id, 0x01, s != 0); }
int PJSetInput(int id, int sig) { u8 d[2] = {sig & 255, (sig >> 8) & 255}, rx[129]; return cmd(id, 0x0E, 0x02, d, 2, rx, rtmo()); }
int PJSetPictureMute(int id, int s) { return cmd1(id, 0x03, s == 1); }
int PJSetSoundMute(int id, int s) { return cmd1(id, 0x04, s == 1); }
int PJSetOsdMute(int id, int s) { return cmd1(id, 0x05, s == 1); }

static int status(int id, u8 *rx) { u8 d = 2; return cmd(id, 0x00, 0xBF, &d, 1, rx, rtmo()); }
int PJGetStatus(int id, int *pw, int *sig, int *pic, int *snd, int *osd) {
    u8 r[129];
    int ret = status(id, r);
    if (ret >= 0) { *pw = r[6]; *sig = r[7]; *pic = r[11]; *snd = r[12]; *osd = r[13]; }
    return ret;
}
int PJGetRunningStatus(int id, int *run, int *in, int *conn, int *ext) {
    u8 r[129];
    int ret = status(id, r);
    if (ret >= 0) { *run = r[6]; *in = (r[9] - 1) * 5 + r[8]; *conn = r[7]; *ext = 0; }
    return ret;
}
int PJGetErrorStatus(int id, u8 *e) { return bad(id) ? -2 : -3; } /* the stand-in projector keeps no error status */

int PJGetLogoAuthority(int id, const char *pass) { int r = cmds(id, 0x10, -1, pass); return r == -9 ? NOT_AGREEMENT : r; }
int PJGetLogoAuthorityGet2(int id, const char *pass) { int r = cmds(id, 0x11, -1, pass); return r == -9 ? NOT_AGREEMENT : r; }
int PJSetPassword(int id, int kind, const char *pass) { return cmds(id, 0x13, kind & 255, pass); }
int PJDeletePassword(int id, int kind, const char *pass) { return cmds(id, 0x14, kind & 255, pass); }
int PJGetSecurityKeywordReq(int id, char *out) {
    u8 rx[129];
    int r = cmd(id, 0x0E, 0x12, "", 0, rx, rtmo()), n;
    if (r >= 0) { n = (rx[3] & 15) << 8 | rx[4]; if (n > 123) n = 123; memcpy(out, rx + 5, n); out[n] = 0; }
    return r;
}

/* logo: PJInitLogo reads the file and asks the projector where it goes; PJSetLogo(1) sends one block */
int PJInitLogo(int id, const char *path) {
    char p[4096], *c;
    u8 rx[129], d = 6;
    FILE *f;
    int r;
    if (bad(id) || !path) return -2;
    snprintf(p, sizeof p, "%s", path);
    for (c = p; *c; c++) if (*c == '\\') *c = '/';
    free(L.buf); L.buf = NULL; L.id = -1;
    if (!(f = fopen(p, "rb"))) return -10;
    fseek(f, 0, SEEK_END); L.size = ftell(f); rewind(f);
    L.buf = malloc(L.size ? L.size : 1);
    r = L.buf && fread(L.buf, 1, L.size, f) == (size_t)L.size;
    fclose(f);
    if (!r) return -10;
    if ((r = cmd(id, 0x01, 0xD3, &d, 1, rx, rtmo())) < 0) return r;
    if ((unsigned)L.size > (unsigned)(rx[12] | rx[13] << 8 | rx[14] << 16 | (unsigned)rx[15] << 24)) return -3;
    L.addr = rx[8] | rx[9] << 8 | rx[10] << 16 | (unsigned)rx[11] << 24;
    L.id = id; L.sent = L.started = 0;
    return L.size;
}
int PJSetLogo(int mode) {
    u8 f[4102], d[4096], rx[129];
    int n, r, id = L.id;
    if (id < 0 || bad(id)) return -2;
    if (!L.started) {
        d[0] = 3;
        if ((r = cmd(id, 0x01, 0xD3, d, 1, rx, rtmo())) < 0 || (r = rx[6] ? UNSELECTABLE : 0)) goto fail;
        L.started = 1;
    }
    n = L.size - L.sent > 2048 ? 2048 : L.size - L.sent;
    d[0] = (L.addr + L.sent) & 255; d[1] = ((L.addr + L.sent) >> 8) & 255; d[2] = ((L.addr + L.sent) >> 16) & 255;
    d[3] = (L.addr + L.sent) >> 24; d[4] = n & 255; d[5] = n >> 8; d[6] = 0;
    memcpy(d + 7, L.buf + L.sent, n);
    if ((r = xfer(id, f, frame(f, 0x01, 0xEF, d, n + 7), rx, NULL, rtmo())) < 0 || (r = rx[12] ? UNSELECTABLE : 0)) goto fail;
    if ((L.sent += n) < L.size) return L.size - L.sent;
    d[0] = 4;
    if ((r = cmd(id, 0x01, 0xD3, d, 1, rx, logotmo > rtmo() ? logotmo : rtmo())) >= 0) r = rx[6] ? -3 : 0;
fail:
    L.id = -1;
    return r;
}

/* tuning: device 0 (command layer; PJCOMM_DEV_FOR_PJCOMM) sets the connect and reply timeout; device 1 (data link)
   and the resend counts, DDC/CI length and options are ignored (TCP needs none of them) */
int PJCommDevSetAckTimeoutAndReSendCount(int dev, int t, int rs) { if (!dev) tmo = t > 0 ? t : 5000; return 0; }
int PJCommDevSetReSendCycle(int dev, int c) { return 0; }
int PJSetStatusCheckTimeForSetLogo(int t) { logotmo = t; return 0; }
int DdcCiSetMaxLength(int len) { return 0; }
int DdcCiSetLibraryOption(int i, int v, int mode) { if (i < 0 || i > 7) return -2; return 0; }
int DdcCiSetWaitTime(int w, int r) { ddcwait[0] = w; ddcwait[1] = r; return 0; }
int DdcCiGetList(int *found) { *found = 1; return 0; } /* one DDC/CI link: the stand-in projector */
int PjCommDevSetWinSock(int b) { return 0; }
int USBWINConnectPjUpdate(void) { return 0; }
int CommunicationLogEnable(const char *fname, int removeOld) {
    char p[4096], *c;
    if (lg) fclose(lg);
    lg = NULL;
    if (!fname || !*fname) return 0;
    snprintf(p, sizeof p, "%s", fname);
    for (c = p; *c; c++) if (*c == '\\') *c = '/';
    return (lg = fopen(p, removeOld ? "w" : "a")) ? 0 : -10;
}
