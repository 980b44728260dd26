/* Stand-in for logo.dll, the logo encoders LogoForm.MakeTempImageFile calls for models with
   UseLogoRunLengthEncoding. Its own simple run-length encoding:

   Input: data = w*h pixels, 4 bytes each (R, G, B, A; A unused), rows top-down, in a buffer of
   (w*h + 94) * 4 bytes (+32 for makelogoDDP4421). Each encoder writes its output over the buffer
   and returns its length n, or -1 when the image does not fit the encoding or the buffer.

   makelogo, makelogo2, makelogo_1MB (LogoForm sends bytes 13 .. n-1 of the output):
     bytes 0..12   prefix, not sent: "LOGO", kind (1 makelogo, 2 makelogo2, 3 makelogo_1MB),
                   body length LE32, w LE16, h LE16
     body          kind, location, protect, w LE16, h LE16, colours c LE16, palette c * (R, G, B),
                   runs of one palette index in pixel order, then an end mark that ends in 0:
       kind 1: n (1..255), index                       end: 0
       kind 2: one byte, bit 7 index (0/1), bits 0..6 n (1..127)      end: 0
       kind 3: n LE16 (1..65535), index                end: 0 0
     Kinds 1 and 3 take up to 256 colours, kind 2 up to 2.

   makelogoDDP4421 (full colour; LogoForm sends the whole output):
     bytes 0..79   header as MainControlForm.RemakeLogoBindataHeader lays it out, from setHeader:
                   "CALTETIX Projector File" 0 "V:2.0.0" 0 "T:data" 0 "M:" model 0 "O:" oem 0
                   "D:" derived 0, body length LE32, flash address LE32, zeros up to 80
     body          w LE16, h LE16, runs n (1..255), R, G, B in pixel order, end: 0
   setHeader keeps its strings (the three together up to 24 characters) and the address; the size
   limit is not used, LogoForm checks the file size itself.
   countcolor returns the number of distinct (R, G, B) colours. */
#include <stdint.h>
#include <stdlib.h>
#include <string.h>

#define HEADER_SIZE 80
static char model[32], oem[32], derived[32];
static uint32_t address;

static void le(uint8_t *p, uint32_t v, int n) { while (n--) { *p++ = v & 255; v >>= 8; } }
static uint32_t rgb(const uint8_t *p) { return p[0] << 16 | p[1] << 8 | p[2]; }

int countcolor(uint8_t *data, int w, int h) {
    uint8_t *seen = calloc(1 << 21, 1);
    int i, n = 0;
    if (!seen) return -1;
    for (i = 0; i < w * h; i++) {
        uint32_t c = rgb(data + 4 * i);
        if (!(seen[c >> 3] & 1 << (c & 7))) { seen[c >> 3] |= 1 << (c & 7); n++; }
    }
    free(seen);
    return n;
}

/* kind 1..3 as in the comment above */
static int encode(uint8_t *data, int w, int h, int location, int protect, int kind) {
    int maxc = kind & 1 ? 256 : 2, maxn = kind == 1 ? 255 : kind == 2 ? 127 : 65535;
    int cap = (w * h + 94) * 4, i, j, c = 0, n = 13;
    uint32_t pal[256];
    uint8_t *o = malloc(cap + 8), *idx = malloc(w * h + 1);
    if (!o || !idx || w <= 0 || h <= 0) goto fail;
    for (i = 0; i < w * h; i++) {
        uint32_t p = rgb(data + 4 * i);
        for (j = 0; j < c && pal[j] != p; j++) ;
        if (j == c) { if (c == maxc) goto fail; pal[c++] = p; }
        idx[i] = j;
    }
    o[n++] = kind; o[n++] = location; o[n++] = protect;
    le(o + n, w, 2); le(o + n + 2, h, 2); le(o + n + 4, c, 2); n += 6;
    for (j = 0; j < c; j++) { o[n++] = pal[j] >> 16; o[n++] = pal[j] >> 8; o[n++] = pal[j]; }
    for (i = 0; i < w * h; i += j) {
        for (j = 1; i + j < w * h && j < maxn && idx[i + j] == idx[i]; j++) ;
        if (n + 4 > cap) goto fail;
        if (kind == 1) { o[n++] = j; o[n++] = idx[i]; }
        else if (kind == 2) o[n++] = idx[i] << 7 | j;
        else { le(o + n, j, 2); o[n + 2] = idx[i]; n += 3; }
    }
    o[n++] = 0;
    if (kind > 2) o[n++] = 0;
    memcpy(o, "LOGO", 4); o[4] = kind; le(o + 5, n - 13, 4); le(o + 9, w, 2); le(o + 11, h, 2);
    memcpy(data, o, n);
    free(o); free(idx);
    return n;
fail:
    free(o); free(idx);
    return -1;
}

int makelogo(uint8_t *data, int w, int h, int location, int protect) { return encode(data, w, h, location, protect, 1); }
int makelogo2(uint8_t *data, int w, int h, int location, int protect) { return encode(data, w, h, location, protect, 2); }
int makelogo_1MB(uint8_t *data, int w, int h, int location, int protect) { return encode(data, w, h, location, protect, 3); }

int setHeader(const char *mdl, const char *o, const char *der, uint32_t add, int sz) {
    if (!mdl || !o || !der || strlen(mdl) + strlen(o) + strlen(der) > 24) return -1;
    strcpy(model, mdl); strcpy(oem, o); strcpy(derived, der);
    address = add;
    return 0;
}

int makelogoDDP4421(uint8_t *data, int w, int h) {
    int n = HEADER_SIZE, i, j;
    uint8_t *o = calloc((w * h + 94) * 4 + 32, 1);
    const char *f[6] = {"CALTETIX Projector File", "V:2.0.0", "T:data", model, oem, derived}, *tag[6] = {"", "", "", "M:", "O:", "D:"};
    char *p;
    if (!o || w <= 0 || h <= 0) { free(o); return -1; }
    for (i = 0, p = (char *)o; i < 6; i++) p = stpcpy(stpcpy(p, tag[i]), f[i]) + 1;
    le(o + n, w, 2); le(o + n + 2, h, 2); n += 4;
    for (i = 0; i < w * h; i += j) {
        for (j = 1; i + j < w * h && j < 255 && rgb(data + 4 * (i + j)) == rgb(data + 4 * i); j++) ;
        o[n++] = j; o[n++] = data[4 * i]; o[n++] = data[4 * i + 1]; o[n++] = data[4 * i + 2];
    }
    o[n++] = 0;
    le((uint8_t *)p, n - HEADER_SIZE, 4); le((uint8_t *)p + 4, address, 4);
    memcpy(data, o, n);
    free(o);
    return n;
}
