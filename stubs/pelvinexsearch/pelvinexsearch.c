/* Stand-in for PelviNexSearch3.dll (the LAN projector search that PelviNexSearch.vb drives): no dialog.
   ConnectSelectStart probes the addresses in $PELVINEX_SEARCH_HOSTS (comma or space separated, host or
   host:port, default "127.0.0.1", port 7142) with a TCP connect and one status frame (00 BF 00 00 01 02 C2),
   then calls back from its own thread: 2000 (OK) with the projectors that answered, else 2002 (Close).
   Result block as PelviNexSearch.vb reads it: count at byte 152, IP i as ASCII at 156 + 32 + 128 * i. */
#include <arpa/inet.h>
#include <errno.h>
#include <netdb.h>
#include <poll.h>
#include <pthread.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/socket.h>
#include <unistd.h>

typedef void (*cb_t)(int idMessage, int lErrCode, void *pResult, int wParam, int lParam);
/* blk: the 128992-byte handle block (flag at 0, last projectors at 988); never freed, it stays readable after Destroy */
struct h { unsigned char blk[128992], res[256164]; cb_t cb; int dead; };

static int probe(const char *host, const char *port, char *ip) {
    static const unsigned char q[7] = {0x00, 0xBF, 0x00, 0x00, 0x01, 0x02, 0xC2};
    unsigned char b[64];
    struct addrinfo hi = {0}, *ai;
    struct pollfd p = {0, POLLOUT, 0};
    int fd, e = 1, n = 0, r;
    socklen_t l = sizeof e;
    hi.ai_family = AF_INET; hi.ai_socktype = SOCK_STREAM;
    if (getaddrinfo(host, port, &hi, &ai)) return 0;
    inet_ntop(AF_INET, &((struct sockaddr_in *)ai->ai_addr)->sin_addr, ip, 64);
    p.fd = fd = socket(AF_INET, SOCK_STREAM | SOCK_NONBLOCK, 0);
    if (fd >= 0 && (!connect(fd, ai->ai_addr, ai->ai_addrlen) || errno == EINPROGRESS) && poll(&p, 1, 1000) == 1)
        getsockopt(fd, SOL_SOCKET, SO_ERROR, &e, &l);
    freeaddrinfo(ai);
    if (!e && send(fd, q, 7, MSG_NOSIGNAL) == 7) /* reply header 20 BF, then the rest */
        for (p.events = POLLIN; n < 7 && poll(&p, 1, 1000) == 1 && (r = recv(fd, b + n, sizeof b - n, 0)) > 0; n += r);
    if (fd >= 0) close(fd);
    return n >= 7 && b[0] == 0x20 && b[1] == 0xBF;
}

static void *search(void *a) {
    struct h *h = a;
    char list[1024], ip[64], *save, *t, *c;
    int n = 0, msg;
    snprintf(list, sizeof list, "%s", getenv("PELVINEX_SEARCH_HOSTS") ? getenv("PELVINEX_SEARCH_HOSTS") : "127.0.0.1");
    memset(h->res, 0, sizeof h->res);
    for (t = strtok_r(list, ", ;", &save); t && n < 255; t = strtok_r(NULL, ", ;", &save)) {
        if ((c = strchr(t, ':'))) *c++ = 0;
        if (probe(t, c ? c : "7142", ip)) memcpy(h->res + 156 + 32 + 128 * n++, ip, strlen(ip));
    }
    h->res[152] = n;
    msg = n ? 2000 : 2002;
    memcpy(h->res, &msg, 4);
    h->cb(msg, 0, h->res, 0, 0);
    return NULL;
}

void *ConnectSelectCreate(int flags, void *parent, int lang, void *adapters) {
    struct h *h = calloc(1, sizeof *h);
    if (h) memcpy(h->blk, &flags, 4);
    return h;
}
int ConnectSelectStart(struct h *h, cb_t cb) {
    pthread_t t;
    if (!h || !cb || h->dead) return 0;
    h->cb = cb;
    if (pthread_create(&t, NULL, search, h)) return 0;
    pthread_detach(t);
    return 1;
}
void ConnectSelectRestart(struct h *h, int cancel) { if (h && h->cb && !h->dead) ConnectSelectStart(h, h->cb); } /* no dialog to resume: search again */
void ConnectSelectSetApplication(struct h *h, int app) { }
void ConnectSelectSetLastPJ(struct h *h, const void *last) { if (h && last) memcpy(h->blk + 988, last, 128004); }
void ConnectSelectDestroy(struct h *h) { if (h) h->dead = 1; }
