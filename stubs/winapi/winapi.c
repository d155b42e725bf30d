/*
 * Stand-in for the Windows DLLs this program calls (kernel32, user32, gdi32).
 * Mono has no Windows API on Linux; the exe's App.config maps kernel32.dll, user32.dll and
 * gdi32.dll here with <dllmap>. Only the called functions exist:
 *  - GetPrivateProfileString / WritePrivateProfileString: real INI reading and writing
 *    (UTF-8 files, sections and keys compared case-insensitively, as on Windows).
 *  - GetShortPathName: a Linux path has no short form, so it is its own.
 *  - window calls: no window manager is driven; GetWindowLong/SetWindowLong keep the value set
 *    per window, and GetWindowThreadProcessId names no process (0), so nothing is ever closed.
 *  - display calls: a plain 96-dpi screen.
 * VB passes the String arguments of a Declare as VBByRefStr: Mono copies each buffer back into
 * the caller's variable, reading as many bytes as the string had characters. The INI calls'
 * arguments are locals of PutIni/GetIni, so after use their non-ASCII bytes are masked to keep
 * that copy valid UTF-8 (a Japanese INI file name would otherwise throw).
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

typedef void *HANDLE;

/* ---- INI files ---------------------------------------------------------------------- */

static void mask_copy_back(const char *s)
{
    unsigned char *p = (unsigned char *)s;
    for (; p && *p; p++)
        if (*p >= 0x80) *p = '?';
}

static char *read_all(const char *file, long *len)
{
    FILE *f = fopen(file, "rb");
    char *buf;
    if (!f) { *len = 0; return NULL; }
    fseek(f, 0, SEEK_END);
    *len = ftell(f);
    fseek(f, 0, SEEK_SET);
    buf = malloc(*len + 1);
    if (fread(buf, 1, *len, f) != (size_t)*len) *len = 0;
    buf[*len] = 0;
    fclose(f);
    return buf;
}

static char *trim(char *s)
{
    char *e;
    while (*s == ' ' || *s == '\t') s++;
    e = s + strlen(s);
    while (e > s && (e[-1] == ' ' || e[-1] == '\t' || e[-1] == '\r')) *--e = 0;
    return s;
}

/* Looks the value of key in section up; returns a malloc'd copy or NULL. */
static char *ini_lookup(const char *file, const char *app, const char *key)
{
    long len;
    char *buf = read_all(file, &len), *line, *save = NULL, *found = NULL;
    int in_section = 0;
    if (!buf) return NULL;
    for (line = strtok_r(buf, "\n", &save); line; line = strtok_r(NULL, "\n", &save)) {
        char *t = trim(line), *eq;
        if (*t == '[') {
            char *end = strchr(t, ']');
            if (end) *end = 0;
            in_section = strcasecmp(trim(t + 1), app) == 0;
        } else if (in_section && (eq = strchr(t, '=')) != NULL) {
            *eq = 0;
            if (strcasecmp(trim(t), key) == 0) { found = strdup(trim(eq + 1)); break; }
        }
    }
    free(buf);
    return found;
}

int GetPrivateProfileString(const char *app, const char *key, const char *def,
                            char *ret, int size, const char *file)
{
    char *value;
    const char *src;
    int n;
    if (!ret || size <= 0) return 0;
    value = (app && key && file) ? ini_lookup(file, app, key) : NULL;
    src = value ? value : (def ? def : "");
    n = (int)strlen(src);
    if (n > size - 1) n = size - 1;
    memcpy(ret, src, n);
    ret[n] = 0;
    free(value);
    mask_copy_back(app); mask_copy_back(key); mask_copy_back(def); mask_copy_back(file);
    return n;
}

int WritePrivateProfileString(const char *app, const char *key, const char *value, const char *file)
{
    long len;
    char *buf, *line, *save = NULL;
    FILE *out;
    int in_section = 0, section_seen = 0, done = 0;
    size_t cap, used = 0;
    char *res;
    if (!app || !file) return 0;
    buf = read_all(file, &len);
    cap = len + strlen(app) + (key ? strlen(key) : 0) + (value ? strlen(value) : 0) + 16;
    res = malloc(cap);
    res[0] = 0;
#define PUT(s) do { size_t l_ = strlen(s); memcpy(res + used, s, l_); used += l_; res[used] = 0; } while (0)
    if (buf) {
        for (line = strtok_r(buf, "\n", &save); line; line = strtok_r(NULL, "\n", &save)) {
            char copy[8192], *t;
            strncpy(copy, line, sizeof copy - 1);
            copy[sizeof copy - 1] = 0;
            t = trim(copy);
            if (*t == '[') {
                char *end = strchr(t, ']');
                if (in_section && !done && key && value) {   /* key not found: add it at the section's end */
                    PUT(key); PUT("="); PUT(value); PUT("\r\n");
                    done = 1;
                }
                if (end) *end = 0;
                in_section = strcasecmp(trim(t + 1), app) == 0;
                if (in_section) section_seen = 1;
                if (in_section && !key) continue;             /* key NULL: the section is deleted */
            } else if (in_section) {
                char *eq = strchr(t, '=');
                if (!key) continue;
                if (eq) {
                    *eq = 0;
                    if (strcasecmp(trim(t), key) == 0) {
                        if (value && !done) { PUT(key); PUT("="); PUT(value); PUT("\r\n"); }
                        done = 1;
                        continue;
                    }
                }
            }
            if (line[0] && line[strlen(line) - 1] == '\r') line[strlen(line) - 1] = 0;
            PUT(line); PUT("\r\n");
        }
        free(buf);
    }
    if (key && value && !done) {
        if (in_section) { PUT(key); PUT("="); PUT(value); PUT("\r\n"); }
        else if (!section_seen) { PUT("["); PUT(app); PUT("]\r\n"); PUT(key); PUT("="); PUT(value); PUT("\r\n"); }
    }
#undef PUT
    out = fopen(file, "wb");
    if (out) {
        fwrite(res, 1, used, out);
        fclose(out);
    }
    free(res);
    mask_copy_back(app); mask_copy_back(key); mask_copy_back(value); mask_copy_back(file);
    return out != NULL;
}

int GetShortPathName(const char *longpath, char *shortpath, int size)
{
    int n = longpath ? (int)strlen(longpath) : 0;
    if (!shortpath || size <= n) return n + 1;
    memcpy(shortpath, longpath, n);
    shortpath[n] = 0;
    return n;
}

/* ---- windows ------------------------------------------------------------------------ */

#define MAX_LONGS 256
static struct { HANDLE hwnd; int index; long value; } longs[MAX_LONGS];
static int longs_used;

int GetWindowLong(HANDLE hwnd, int index)
{
    int i;
    for (i = 0; i < longs_used; i++)
        if (longs[i].hwnd == hwnd && longs[i].index == index) return (int)longs[i].value;
    return 0;
}

int SetWindowLong(HANDLE hwnd, int index, long value)
{
    int i, old;
    for (i = 0; i < longs_used; i++)
        if (longs[i].hwnd == hwnd && longs[i].index == index) {
            old = (int)longs[i].value;
            longs[i].value = value;
            return old;
        }
    if (longs_used < MAX_LONGS) {
        longs[longs_used].hwnd = hwnd;
        longs[longs_used].index = index;
        longs[longs_used].value = value;
        longs_used++;
    }
    return 0;
}

int SetForegroundWindow(HANDLE hwnd) { return hwnd != NULL; }
int IsWindowVisible(int hwnd) { return 0; }
int ShowWindow(int hwnd, int cmd) { return 0; }

int GetWindowThreadProcessId(int hwnd, int *pid)
{
    if (pid) *pid = 0;
    return 0;
}

/* ---- display ------------------------------------------------------------------------ */

HANDLE GetDC(HANDLE hwnd) { return (HANDLE)1; }
int ReleaseDC(HANDLE hwnd, HANDLE hdc) { return 1; }

int GetDeviceCaps(HANDLE hdc, int index)
{
    switch (index) {
    case 8: return 1920;   /* HORZRES */
    case 10: return 1080;  /* VERTRES */
    case 88: case 90: return 96;  /* LOGPIXELSX / LOGPIXELSY */
    }
    return 0;
}
