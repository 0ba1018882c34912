/*
 * kernel32.c - a stand-in for the Win32 private-profile (INI) functions, so that
 * EquipInvMgr's IniFile runs on Linux under Mono. Build it as libKERNEL32.so and put
 * it beside the exe:
 *     gcc -shared -fPIC -O2 -o libKERNEL32.so stubs/kernel32/kernel32.c
 *
 * Only what IniFile uses is covered: the W (UTF-16) entry points with a section and
 * a key always given, plus GetLastError. Files are UTF-8 on disk; reading accepts
 * "\n" or "\r\n", lines written end with "\r\n". Section and key names compare
 * case-insensitively (ASCII); whitespace around names and values is ignored.
 * A failed write also leaves its Win32 error code in errno: that is where Mono reads
 * Marshal.GetLastWin32Error from after a call declared with SetLastError:=True.
 */
#include <ctype.h>
#include <errno.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

static __thread unsigned int last_error;

typedef struct { const char *p; size_t n; } span;

/* UTF-16 (NUL-terminated, may be NULL = "") to a malloc'd UTF-8 string. */
static char *to8(const uint16_t *s)
{
    size_t n = 0;
    while (s && s[n]) n++;
    unsigned char *o = malloc(3 * n + 1), *p = o;
    if (!o) return NULL;
    for (size_t i = 0; i < n; i++) {
        uint32_t c = s[i];
        if (c >= 0xD800 && c < 0xDC00 && s[i + 1] >= 0xDC00 && s[i + 1] < 0xE000)
            c = 0x10000 + ((c - 0xD800) << 10) + (s[++i] - 0xDC00);
        if (c < 0x80) *p++ = c;
        else if (c < 0x800) { *p++ = 0xC0 | c >> 6; *p++ = 0x80 | (c & 63); }
        else if (c < 0x10000) { *p++ = 0xE0 | c >> 12; *p++ = 0x80 | (c >> 6 & 63); *p++ = 0x80 | (c & 63); }
        else { *p++ = 0xF0 | c >> 18; *p++ = 0x80 | (c >> 12 & 63); *p++ = 0x80 | (c >> 6 & 63); *p++ = 0x80 | (c & 63); }
    }
    *p = 0;
    return (char *)o;
}

/* UTF-8 span into buf as UTF-16, at most size-1 units plus a NUL; returns units copied. */
static int from8(span s, uint16_t *buf, int size)
{
    const unsigned char *u = (const unsigned char *)s.p;
    int k = 0;
    if (size <= 0) return 0;
    for (size_t i = 0; i < s.n;) {
        uint32_t c = u[i] >= 0x80 && u[i] < 0xC0 ? 0xFFFD : u[i];
        int len = u[i] < 0xC0 ? 1 : u[i] < 0xE0 ? 2 : u[i] < 0xF0 ? 3 : 4;
        if (len > 1) {
            c &= 0x3F >> (len - 1);
            for (int j = 1; j < len; j++) c = c << 6 | (i + j < s.n ? u[i + j] & 63 : 0);
        }
        i += len;
        if (k + (c >= 0x10000 ? 2 : 1) > size - 1) break;
        if (c >= 0x10000) { c -= 0x10000; buf[k++] = 0xD800 + (c >> 10); buf[k++] = 0xDC00 + (c & 0x3FF); }
        else buf[k++] = c;
    }
    buf[k] = 0;
    return k;
}

static span trim(const char *a, const char *b)
{
    while (a < b && isspace((unsigned char)*a)) a++;
    while (b > a && isspace((unsigned char)b[-1])) b--;
    return (span){ a, (size_t)(b - a) };
}

static int same(span a, span b)
{
    if (a.n != b.n) return 0;
    for (size_t i = 0; i < a.n; i++)
        if (tolower((unsigned char)a.p[i]) != tolower((unsigned char)b.p[i])) return 0;
    return 1;
}

/* Whole file in a malloc'd buffer, or NULL with errno set. */
static char *slurp(const char *path, size_t *n)
{
    FILE *f = fopen(path, "rb");
    char *t = NULL, *g;
    size_t cap = 0, r;
    int e;
    *n = 0;
    if (!f) return NULL;
    do {
        if (cap - *n < 4096) {
            if (!(g = realloc(t, cap += cap + 4096))) { free(t); t = NULL; break; }
            t = g;
        }
        *n += r = fread(t + *n, 1, cap - *n - 1, f);
    } while (r > 0);
    e = errno;
    if (t && ferror(f)) { free(t); t = NULL; }
    if (t) t[*n] = 0;
    fclose(f);
    errno = e;
    return t;
}

/* Looks for key in the first [sec] of t. On a hit sets *val and the key line's bounds
 * [*ls, *le). *ins is where a new key line belongs (after the section's last non-blank
 * line), or -1 when the section is missing. */
static int locate(const char *t, size_t n, span sec, span key,
                  span *val, size_t *ls, size_t *le, long *ins)
{
    const char *end = t + n, *a = t;
    int in = 0;
    *ins = -1;
    if (n >= 3 && !memcmp(t, "\xEF\xBB\xBF", 3)) a += 3; /* UTF-8 BOM */
    while (a < end) {
        const char *b = memchr(a, '\n', end - a), *next;
        next = b ? b + 1 : end;
        if (!b) b = end;
        span line = trim(a, b);
        if (line.n && line.p[0] == '[') {
            if (in) break;
            const char *close = memchr(line.p, ']', line.n);
            in = same(trim(line.p + 1, close ? close : line.p + line.n), sec);
            if (in) *ins = next - t;
        } else if (in && line.n) {
            const char *eq = memchr(line.p, '=', line.n);
            if (eq && same(trim(line.p, eq), key)) {
                *val = trim(eq + 1, line.p + line.n);
                if (val->n >= 2 && val->p[0] == '"' && val->p[val->n - 1] == '"')
                    *val = (span){ val->p + 1, val->n - 2 }; /* Win32 drops one pair of quotes */
                *ls = a - t;
                *le = next - t;
                return 1;
            }
            *ins = next - t;
        }
        a = next;
    }
    return 0;
}

/* The value of key in [app] of file as UTF-8 (into *out, owned by *text), or 0. */
static int lookup(const uint16_t *app, const uint16_t *key, const uint16_t *file,
                  char **text, span *out)
{
    char *s = to8(app), *k = to8(key), *path = to8(file);
    size_t n, ls, le;
    long ins;
    int hit = 0;
    *text = s && k && path ? slurp(path, &n) : NULL;
    if (*text)
        hit = locate(*text, n, trim(s, s + strlen(s)), trim(k, k + strlen(k)), out, &ls, &le, &ins);
    free(s); free(k); free(path);
    return hit;
}

int GetPrivateProfileStringW(const uint16_t *app, const uint16_t *key, const uint16_t *def,
                             uint16_t *buf, int size, const uint16_t *file)
{
    char *text, *d = NULL;
    span v;
    if (!lookup(app, key, file, &text, &v)) {
        d = to8(def);
        v = d ? (span){ d, strlen(d) } : (span){ "", 0 };
    }
    int r = from8(v, buf, size);
    free(text); free(d);
    return r;
}

unsigned int GetPrivateProfileIntW(const uint16_t *app, const uint16_t *key, int def,
                                   const uint16_t *file)
{
    char *text;
    span v;
    unsigned int r = 0;
    if (!lookup(app, key, file, &text, &v) || v.n == 0) { free(text); return (unsigned int)def; }
    size_t i = 0;
    int neg = v.p[0] == '-';
    if (v.p[0] == '-' || v.p[0] == '+') i++;
    for (; i < v.n && isdigit((unsigned char)v.p[i]); i++) r = r * 10 + (v.p[i] - '0');
    free(text);
    return neg ? 0u - r : r;
}

static unsigned int win32_error(int e)
{
    switch (e) {
    case ENOENT: case ENOTDIR: return 3;   /* ERROR_PATH_NOT_FOUND */
    case EACCES: case EPERM: case EROFS: case EISDIR: return 5; /* ERROR_ACCESS_DENIED */
    case ENOSPC: return 112;               /* ERROR_DISK_FULL */
    case ENOMEM: return 8;                 /* ERROR_NOT_ENOUGH_MEMORY */
    case ENAMETOOLONG: return 206;         /* ERROR_FILENAME_EXCED_RANGE */
    default: return 31;                    /* ERROR_GEN_FAILURE */
    }
}

int WritePrivateProfileStringW(const uint16_t *app, const uint16_t *key, const uint16_t *value,
                               const uint16_t *file)
{
    char *s = to8(app), *k = to8(key), *v = to8(value), *path = to8(file), *t = NULL;
    const char *tx;
    size_t n = 0, ls, le;
    long ins;
    span val, sn, kn;
    int ok = 0, err = ENOMEM;
    FILE *f;
    if (!s || !k || !v || !path) goto done;
    sn = trim(s, s + strlen(s));
    kn = trim(k, k + strlen(k));
    if (!(t = slurp(path, &n)) && errno != ENOENT) { err = errno; goto done; }
    if (!(f = fopen(path, "wb"))) { err = errno; goto done; }
    tx = t ? t : "";
    if (locate(tx, n, sn, kn, &val, &ls, &le, &ins)) {
        fwrite(tx, 1, ls, f); /* replace the key's line */
        fprintf(f, "%.*s=%s\r\n", (int)kn.n, kn.p, v);
        fwrite(tx + le, 1, n - le, f);
    } else {
        size_t at = ins < 0 ? n : (size_t)ins;
        fwrite(tx, 1, at, f);
        if (at > 0 && tx[at - 1] != '\n') fputs("\r\n", f);
        if (ins < 0) fprintf(f, "[%.*s]\r\n", (int)sn.n, sn.p);
        fprintf(f, "%.*s=%s\r\n", (int)kn.n, kn.p, v);
        fwrite(tx + at, 1, n - at, f);
    }
    ok = !ferror(f);
    err = ok ? 0 : errno;
    if (fclose(f) != 0 && ok) { ok = 0; err = errno; }
done:
    free(s); free(k); free(v); free(path); free(t);
    if (!ok) errno = last_error = win32_error(err);
    return ok;
}

unsigned int GetLastError(void)
{
    return last_error;
}
