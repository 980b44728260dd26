/* Stands in under Mono on Linux for the Windows DLL exports the program declares (README):
 * kernel32 LoadLibrary/GetProcAddress/FreeLibrary and the private profile (INI) functions,
 * user32 monitor functions, ReleaseCapture and SendMessageA (caption drag), Ws2_32 WSAStartup/
 * WSACleanup, msi MsiEnumProductsA/MsiGetProductInfoA and IphlpApi GetAdaptersInfo.
 * Strings are char* (UTF-8); integer widths follow the VB Declares. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <unistd.h>

/* ---- kernel32: LoadLibrary("X.dll") opens libX.so from this library's own folder ---- */
void *LoadLibrary(const char *name)
{
	Dl_info di;
	char path[4096], *p;
	const char *b;
	size_t n;

	if (!name || !dladdr((void *)LoadLibrary, &di))
		return NULL;
	snprintf(path, sizeof path, "%s", di.dli_fname);
	p = strrchr(path, '/');
	p = p ? p + 1 : path;
	for (b = name + strlen(name); b > name && b[-1] != '\\' && b[-1] != '/'; b--)
		;
	n = strlen(b);
	if (n > 4 && !strcasecmp(b + n - 4, ".dll"))
		n -= 4;
	snprintf(p, path + sizeof path - p, "lib%.*s.so", (int)n, b);
	return dlopen(path, RTLD_NOW);
}

void *GetProcAddress(void *lib, const char *name)
{
	return lib && name ? dlsym(lib, name) : NULL; /* dlsym(NULL) would search everything */
}

int FreeLibrary(void *lib)
{
	return lib && !dlclose(lib);
}

/* ---- kernel32: private profile (INI) files; names compare case-insensitively ---- */
typedef struct { char *data, **ln; int n, crlf; } Ini;

static void unix_path(char *d, size_t n, const char *s)
{
	snprintf(d, n, "%s", s);
	for (; *d; d++)
		if (*d == '\\')
			*d = '/';
}

/* Reads the file into lines; a missing file is empty. */
static void ini_load(const char *file, Ini *f)
{
	char path[4096], *p, *q;
	FILE *fp;
	long sz = 0;

	memset(f, 0, sizeof *f);
	if (file) {
		unix_path(path, sizeof path, file);
		if ((fp = fopen(path, "rb"))) {
			fseek(fp, 0, SEEK_END);
			sz = ftell(fp);
			rewind(fp);
			f->data = malloc(sz + 1);
			sz = fread(f->data, 1, sz, fp);
			fclose(fp);
		}
	}
	if (!f->data)
		f->data = malloc(1);
	f->data[sz] = 0;
	f->crlf = !strchr(f->data, '\n') || strstr(f->data, "\r\n"); /* new files as Windows writes them */
	for (p = f->data, q = p; *q; q++)
		f->n += *q == '\n';
	f->ln = malloc((f->n + 1) * sizeof *f->ln);
	for (f->n = 0; *p; p = q + 1) {
		f->ln[f->n++] = p;
		if (!(q = strchr(p, '\n')))
			break;
		if (q > p && q[-1] == '\r')
			q[-1] = 0;
		*q = 0;
	}
}

static void ini_free(Ini *f)
{
	free(f->data);
	free(f->ln);
}

static char *skipws(const char *s)
{
	while (*s == ' ' || *s == '\t')
		s++;
	return (char *)s;
}

static size_t rtrim(const char *s, size_t n)
{
	while (n && (s[n - 1] == ' ' || s[n - 1] == '\t'))
		n--;
	return n;
}

static int same(const char *a, size_t n, const char *b)
{
	return n == strlen(b) && !strncasecmp(a, b, n);
}

/* "[app]" line (any section when app is NULL) */
static int is_sect(const char *l, const char *app)
{
	const char *e;

	l = skipws(l);
	if (*l != '[' || !(e = strchr(l, ']')))
		return 0;
	l = skipws(l + 1);
	return !app || same(l, rtrim(l, e - l), app);
}

/* Header line of section app or -1; *end = the line after the section. */
static int find_sect(Ini *f, const char *app, int *end)
{
	int i, s = -1;

	for (i = 0; i < f->n && s < 0; i++)
		if (is_sect(f->ln[i], app))
			s = i;
	for (*end = i; *end < f->n && !is_sect(f->ln[*end], NULL); (*end)++)
		;
	return s;
}

/* "key=value" line of key inside section s..e or -1; *val = the value */
static int find_key(Ini *f, int s, int e, const char *key, char **val)
{
	char *l, *eq;

	for (s++; s < e; s++) {
		l = skipws(f->ln[s]);
		if (*l != ';' && (eq = strchr(l, '=')) && same(l, rtrim(l, eq - l), key)) {
			*val = skipws(eq + 1);
			return s;
		}
	}
	return -1;
}

/* The value of key in app, else the default. (No caller lists names with a NULL app or key.) */
unsigned GetPrivateProfileString(const char *app, const char *key, const char *def, char *buf,
				 unsigned size, const char *file)
{
	Ini f;
	int s, e;
	char *v;
	size_t n;

	if (!buf || !size)
		return 0;
	ini_load(file, &f);
	if (app && key && (s = find_sect(&f, app, &e)) >= 0 && find_key(&f, s, e, key, &v) >= 0) {
		n = rtrim(v, strlen(v));
		if (n >= 2 && (*v == '"' || *v == '\'') && v[n - 1] == *v) /* quotes are dropped */
			v++, n -= 2;
	} else {
		v = (char *)(def ? def : "");
		n = rtrim(v, strlen(v)); /* trailing blanks of the default are cut */
	}
	if (n >= size) /* cut to the buffer, not inside a UTF-8 sequence */
		for (n = size - 1; n && (v[n] & 0xC0) == 0x80; n--)
			;
	memcpy(buf, v, n);
	buf[n] = 0;
	ini_free(&f);
	return n;
}

unsigned GetPrivateProfileInt(const char *app, const char *key, int def, const char *file)
{
	char v[64];

	if (!GetPrivateProfileString(app, key, "", v, sizeof v, file))
		return def;
	return strncasecmp(v, "0x", 2) ? strtol(v, NULL, 10) : strtol(v + 2, NULL, 16);
}

/* "key=value\0" for each entry, one more NUL at the end; returns the bytes without that NUL
 * (Mono's PtrToStringAuto reads UTF-8 bytes on Linux). */
unsigned GetPrivateProfileSection(const char *app, char *buf, unsigned size, const char *file)
{
	Ini f;
	int s, e;
	size_t pos = 0, n, kn;
	char *l, *eq, *v;

	if (!buf || size < 2)
		return 0;
	ini_load(file, &f);
	if (app && (s = find_sect(&f, app, &e)) >= 0)
		for (s++; s < e; s++) {
			l = skipws(f.ln[s]);
			n = rtrim(l, strlen(l));
			if (!n || *l == ';')
				continue;
			l[n] = 0;
			if ((eq = strchr(l, '='))) { /* blanks around '=' go, as for a lookup */
				kn = rtrim(l, eq - l);
				v = skipws(eq + 1);
				l[kn] = '=';
				memmove(l + kn + 1, v, strlen(v) + 1);
				n = strlen(l);
			}
			if (pos + n + 2 > size) { /* too small: as much as fits, size - 2 */
				memcpy(buf + pos, l, size - 2 - pos);
				pos = size - 2;
				break;
			}
			memcpy(buf + pos, l, n);
			pos += n;
			buf[pos++] = 0;
		}
	buf[pos] = buf[pos + 1] = 0;
	ini_free(&f);
	return pos;
}

/* Sets key=value; a NULL value deletes the key, a NULL key the whole section. */
int WritePrivateProfileString(const char *app, const char *key, const char *val, const char *file)
{
	Ini f;
	int s, e, k = -1, lo = -1, hi = -1, at = -1, i;
	char path[4096], *v;
	const char *kn = key, *eol;
	FILE *fp;

	if (!app || !file)
		return 0;
	ini_load(file, &f);
	s = find_sect(&f, app, &e);
	if (s >= 0 && key)
		k = find_key(&f, s, e, key, &v);
	if (!key)
		lo = s, hi = e;
	else if (k >= 0) /* replaced in place, keeping the key's spelling */
		lo = at = k, hi = k + 1, kn = skipws(f.ln[k]);
	else if (val)
		for (at = s < 0 ? f.n : e; s >= 0 && at > s + 1 && !*skipws(f.ln[at - 1]); at--)
			;
	if (lo < 0 && at < 0) { /* nothing to delete */
		ini_free(&f);
		return 1;
	}
	unix_path(path, sizeof path, file);
	if (!(fp = fopen(path, "wb"))) {
		ini_free(&f);
		return 0;
	}
	eol = f.crlf ? "\r\n" : "\n";
	for (i = 0; i <= f.n; i++) {
		if (i == at && val) {
			if (s < 0)
				fprintf(fp, "[%s]%s", app, eol);
			fprintf(fp, "%.*s=%s%s", (int)rtrim(kn, strcspn(kn, "=")), kn, val, eol);
		}
		if (i < f.n && (i < lo || i >= hi))
			fprintf(fp, "%s%s", f.ln[i], eol);
	}
	i = !fclose(fp);
	ini_free(&f);
	return i;
}

/* ---- user32: one monitor, the X screen the program runs on (libX11 loaded at run time) ---- */
typedef struct { int l, t, r, b; } RECT;
typedef struct { unsigned cbSize; RECT rcMonitor, rcWork; unsigned dwFlags; char szDevice[32]; } MONITORINFOEXA;
typedef unsigned long XID;

static void *x11;
#define XF(ret, name, ...) ((ret (*)(__VA_ARGS__))dlsym(x11, #name))

static void *xopen(void)
{
	if (!x11 && !(x11 = dlopen("libX11.so.6", RTLD_NOW)))
		return NULL;
	return XF(void *, XOpenDisplay, const char *)(NULL);
}

/* The screen's rectangle; 0 without a display (then no monitor is reported). */
static int screen(RECT *rc)
{
	void *d = xopen();

	if (!d)
		return 0;
	rc->l = rc->t = 0;
	rc->r = XF(int, XDisplayWidth, void *, int)(d, XF(int, XDefaultScreen, void *)(d));
	rc->b = XF(int, XDisplayHeight, void *, int)(d, XF(int, XDefaultScreen, void *)(d));
	XF(int, XCloseDisplay, void *)(d);
	return 1;
}

/* HMONITOR 1 = the screen. Flags 0 (MONITOR_DEFAULTTONULL) give 0 for a rect off the screen. */
int MonitorFromRect(const RECT *rc, unsigned flags)
{
	RECT s;

	if (!rc || !screen(&s))
		return 0;
	return flags || (rc->l < s.r && rc->r > s.l && rc->t < s.b && rc->b > s.t);
}

/* Any window is on the one screen; window 0 is on none, so only the flags can give it one. */
int MonitorFromWindow(int hwnd, unsigned flags)
{
	RECT s;

	return (hwnd || flags) && screen(&s);
}

int GetMonitorInfoA(int mon, MONITORINFOEXA *mi)
{
	RECT s;

	if (mon != 1 || !mi || mi->cbSize < 40 || !screen(&s))
		return 0;
	mi->rcMonitor = mi->rcWork = s;
	mi->dwFlags = 1; /* MONITORINFOF_PRIMARY */
	if (mi->cbSize >= sizeof *mi)
		snprintf(mi->szDevice, sizeof mi->szDevice, "%s", getenv("DISPLAY"));
	return 1;
}

/* The capture is Mono's own pointer grab; the drag below doesn't need it released. */
int ReleaseCapture(void)
{
	return 1;
}

static int xignore(void *d, void *ev)
{
	return 0;
}

/* WM_NCLBUTTONDOWN (0xA1) on HTCAPTION (2): like Windows' move loop, the window follows the
 * pointer until button 1 is released. hwnd is Mono's client window; its parent the top level. */
long SendMessageA(XID hwnd, unsigned msg, int wp, void *lp)
{
	XID root, par, child, top = hwnd, *kids;
	unsigned nk, mask;
	int x0, y0, px, py, mx, my, wx, wy;
	void *d, *old;

	if (msg != 0xA1 || wp != 2 || !(d = xopen()))
		return 0;
	old = XF(void *, XSetErrorHandler, void *)(xignore); /* a bad hwnd must not end the process */
	root = XF(XID, XDefaultRootWindow, void *)(d);
	if (XF(int, XQueryTree, void *, XID, XID *, XID *, XID **, unsigned *)(d, hwnd, &root, &par, &kids, &nk)) {
		if (kids)
			XF(int, XFree, void *)(kids);
		if (par != root)
			top = par;
	}
	if (XF(int, XTranslateCoordinates, void *, XID, XID, int, int, int *, int *, XID *)(d, top, root, 0, 0, &x0, &y0, &child)
	    && XF(int, XQueryPointer, void *, XID, XID *, XID *, int *, int *, int *, int *, unsigned *)(d, root, &root, &child, &px, &py, &wx, &wy, &mask))
		while (XF(int, XQueryPointer, void *, XID, XID *, XID *, int *, int *, int *, int *, unsigned *)(d, root, &root, &child, &mx, &my, &wx, &wy, &mask)
		       && (mask & 0x100)) { /* Button1Mask */
			XF(int, XMoveWindow, void *, XID, int, int)(d, top, x0 + mx - px, y0 + my - py);
			XF(int, XFlush, void *)(d);
			usleep(10000);
		}
	XF(int, XSync, void *, int)(d, 0);
	XF(void *, XSetErrorHandler, void *)(old);
	XF(int, XCloseDisplay, void *)(d);
	return 0;
}

/* ---- Ws2_32: no sockets are opened through it; the version is agreed as WinSock 2.2 does ---- */
int WSAStartup(unsigned short ver, unsigned short *data)
{
	if (!data)
		return 10014; /* WSAEFAULT */
	if ((ver & 0xFF) < 1)
		return 10092; /* WSAVERNOTSUPPORTED */
	data[0] = ((ver & 0xFF) << 8 | ver >> 8) > 0x0202 ? 0x0202 : ver; /* low byte major, high minor */
	data[1] = 0x0202;
	return 0;
}

int WSACleanup(void)
{
	return 0;
}

/* ---- msi: there is no installer database here, so no product is installed ---- */
unsigned MsiEnumProductsA(unsigned index, char *buf)
{
	return 259; /* ERROR_NO_MORE_ITEMS */
}

unsigned MsiGetProductInfoA(const char *product, const char *attr, char *buf, unsigned *len)
{
	return 1605; /* ERROR_UNKNOWN_PRODUCT */
}

/* ---- IphlpApi: no Windows adapter records are made here ---- */
unsigned GetAdaptersInfo(void *info, unsigned *len)
{
	return 232; /* ERROR_NO_DATA */
}
