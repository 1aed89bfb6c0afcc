/* Stand-in for the Windows kernel32 INI profile functions (and GetSystemTime) under Mono.
   Mono hands "A" strings over as UTF-8; counts of single values are returned in UTF-16 units
   so that the callers' Left(buffer, count) keeps whole characters. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>
#include <sys/time.h>
#include <time.h>

typedef struct { char *buf, **ln; int n; } Ini;

/* Windows paths: "\" separates folders, as MONO_IOMAP=all maps it for the managed side. */
static FILE *openpath(const char *path, const char *mode) {
    char p[4096]; int i;
    for (i = 0; path[i] && i < 4095; i++) p[i] = path[i] == '\\' ? '/' : path[i];
    p[i] = 0; return fopen(p, mode);
}

static void load(Ini *f, const char *path) {
    FILE *fp = path ? openpath(path, "rb") : NULL; long sz = 0;
    if (fp) { fseek(fp, 0, SEEK_END); sz = ftell(fp); rewind(fp); }
    f->buf = malloc(sz + 1); if (fp) { sz = (long)fread(f->buf, 1, sz, fp); fclose(fp); }
    f->buf[sz] = 0; f->n = 0; f->ln = malloc(sizeof(char *) * (sz + 2));
    for (char *p = f->buf, *e; *p; p = e + 1) {
        f->ln[f->n++] = p;
        if (!(e = strchr(p, '\n'))) { e = p + strlen(p); if (e > p && e[-1] == '\r') e[-1] = 0; break; }
        *e = 0; if (e > p && e[-1] == '\r') e[-1] = 0;
    }
}
static void unload(Ini *f) { free(f->buf); free(f->ln); }

/* Trims [b, b+n) of blanks; returns the new length. */
static int trim(const char **b, int n) {
    while (n > 0 && isspace((unsigned char)**b)) { (*b)++; n--; }
    while (n > 0 && isspace((unsigned char)(*b)[n - 1])) n--;
    return n;
}
/* Section name of a "[name]" line, or -1. */
static int sect(const char *l, const char **nm) {
    int n = trim(&l, (int)strlen(l)); const char *e;
    if (n == 0 || *l != '[') return -1;
    *nm = l + 1; e = memchr(l, ']', n);
    return trim(nm, e ? (int)(e - *nm) : n - 1);
}
/* Key name of a "key=value" line, or -1. */
static int keyof(const char *l, const char **k) {
    const char *e = strchr(l, '='); *k = l;
    return e ? trim(k, (int)(e - l)) : -1;
}
static int same(const char *a, int n, const char *b) { return n >= 0 && (int)strlen(b) == n && !strncasecmp(a, b, n); }

static void add(char *out, int size, int *pos, const char *s, int n) {
    if (*pos < 0) return;
    if (*pos + n + 2 > size) { if (size - 2 > *pos) memcpy(out + *pos, s, size - 2 - *pos); out[size - 2] = out[size - 1] = 0; *pos = -1; return; }
    memcpy(out + *pos, s, n); *pos += n; out[(*pos)++] = 0;
}
/* Section names (app NULL) or the keys of section app, each NUL-ended, then one more NUL. */
static int list(Ini *f, const char *app, char *out, int size) {
    int pos = 0, in = 0, n; const char *s;
    if (size < 2) { if (size > 0) out[0] = 0; return 0; }
    for (int i = 0; i < f->n; i++) {
        if ((n = sect(f->ln[i], &s)) >= 0) { if (!app) add(out, size, &pos, s, n); in = app && same(s, n, app); }
        else if (in && (n = keyof(f->ln[i], &s)) >= 0) add(out, size, &pos, s, n);
    }
    if (pos < 0) return size - 2;
    out[pos] = 0; if (pos == 0) out[1] = 0;
    return pos;
}
static int u16len(const char *s, int n) {
    int c = 0;
    for (int i = 0; i < n; i++) if (((unsigned char)s[i] & 0xC0) != 0x80) c += ((unsigned char)s[i] >= 0xF0) ? 2 : 1;
    return c;
}

int GetPrivateProfileStringA(const char *app, const char *key, const char *def, char *out, int size, const char *path) {
    Ini f; const char *v = NULL, *s; int n = 0, in = 0, k;
    if (!out || size <= 0) return 0;
    load(&f, path);
    if (!app || !key) { n = list(&f, app, out, size); unload(&f); return n; }
    for (int i = 0; i < f.n && !v; i++) {
        if ((k = sect(f.ln[i], &s)) >= 0) in = same(s, k, app);
        else if (in && (k = keyof(f.ln[i], &s)) >= 0 && same(s, k, key)) { v = strchr(f.ln[i], '=') + 1; n = trim(&v, (int)strlen(v)); }
    }
    if (v && n >= 2 && (*v == '"' || *v == '\'') && v[n - 1] == *v) { v++; n -= 2; }
    if (!v) { v = def ? def : ""; n = (int)strlen(v); while (n > 0 && v[n - 1] == ' ') n--; }
    if (n > size - 1) { n = size - 1; while (n > 0 && ((unsigned char)v[n] & 0xC0) == 0x80) n--; }
    memcpy(out, v, n); out[n] = 0; n = u16len(out, n);
    unload(&f);
    return n;
}

int GetPrivateProfileSectionNamesA(char *out, int size, const char *path) {
    Ini f; int n;
    if (!out || size <= 0) return 0;
    load(&f, path); n = list(&f, NULL, out, size); unload(&f);
    return n;
}

/* NULL key deletes the section, NULL value deletes the key; other lines are kept. */
int WritePrivateProfileStringA(const char *app, const char *key, const char *val, const char *path) {
    Ini f; const char *s; int hs = -1, he = 0, last = -1, kl = -1, n, i; FILE *fp;
    if (!app || !path) return 0;
    load(&f, path); he = f.n;
    for (i = 0; i < f.n; i++) {
        if ((n = sect(f.ln[i], &s)) >= 0) { if (hs >= 0) { he = i; break; } if (same(s, n, app)) hs = last = i; }
        else if (hs >= 0) { if (*f.ln[i]) last = i; if (key && kl < 0 && (n = keyof(f.ln[i], &s)) >= 0 && same(s, n, key)) kl = i; }
    }
    if ((hs < 0 && (!key || !val)) || (key && !val && kl < 0)) { unload(&f); return 1; }
    if (!(fp = openpath(path, "wb"))) { unload(&f); return 0; }
    for (i = 0; i < f.n; i++) {
        if (!key && i >= hs && i < he) continue;
        if (i == kl) { if (val) fprintf(fp, "%s=%s\r\n", key, val); continue; }
        fprintf(fp, "%s\r\n", f.ln[i]);
        if (i == last && kl < 0 && key && val) fprintf(fp, "%s=%s\r\n", key, val);
    }
    if (hs < 0) fprintf(fp, "[%s]\r\n%s=%s\r\n", app, key, val);
    n = fclose(fp) == 0; unload(&f);
    return n;
}

typedef struct { unsigned short wYear, wMonth, wDayOfWeek, wDay, wHour, wMinute, wSecond, wMilliseconds; } SYSTEMTIME;
void GetSystemTime(SYSTEMTIME *st) {
    struct timeval tv; struct tm t;
    gettimeofday(&tv, NULL); gmtime_r(&tv.tv_sec, &t);
    st->wYear = t.tm_year + 1900; st->wMonth = t.tm_mon + 1; st->wDayOfWeek = t.tm_wday; st->wDay = t.tm_mday;
    st->wHour = t.tm_hour; st->wMinute = t.tm_min; st->wSecond = t.tm_sec; st->wMilliseconds = tv.tv_usec / 1000;
}
