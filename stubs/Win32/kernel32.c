/* Stands in for the Windows kernel32.dll functions that the parts call through Declare/DllImport.
   Built to libkernel32.so beside the programs, where Mono finds it for Lib "kernel32". */
#define _GNU_SOURCE
#include <ctype.h>
#include <dlfcn.h>
#include <errno.h>
#include <libgen.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/utsname.h>
#include <time.h>
#include <unistd.h>

typedef uint16_t WCHAR;

/* Milliseconds since an arbitrary start (the system's monotonic clock), wrapping at 2^32. */
uint32_t GetTickCount(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    return (uint32_t)((uint64_t)ts.tv_sec * 1000u + (uint64_t)ts.tv_nsec / 1000000u);
}

void Sleep(uint32_t ms)
{
    struct timespec ts = { ms / 1000, (long)(ms % 1000) * 1000000L };
    while (nanosleep(&ts, &ts) == -1 && errno == EINTR) { }
}

void RtlMoveMemory(void *dst, const void *src, uint32_t len)
{
    memmove(dst, src, len);
}

/* ---- Windows folders: a Windows folder under the user's home ---- */

static int copy_dir(const char *tail, char *buf, uint32_t size)
{
    const char *home = getenv("HOME");
    char path[4096];
    int len = snprintf(path, sizeof path, "%s/Windows%s", home ? home : "", tail);
    if ((uint32_t)len >= size) return len + 1;   /* buffer too small: the size needed */
    memcpy(buf, path, (size_t)len + 1);
    return len;
}

uint32_t GetWindowsDirectoryA(char *buf, uint32_t size) { return (uint32_t)copy_dir("", buf, size); }
uint32_t GetSystemDirectoryA(char *buf, uint32_t size) { return (uint32_t)copy_dir("/System32", buf, size); }

/* ---- Modules: the handles are small numbers naming the stand-in libraries that are loaded ---- */

static const char *modules[] = { "kernel32", "user32", "advapi32", "shell32" };
static void *module_handles[4];

int GetModuleHandleA(const char *name)
{
    char want[64], dir[4096], path[4096];
    Dl_info info;
    size_t n;
    int i;
    if (name == NULL) return 0;
    snprintf(want, sizeof want, "%s", name);
    for (i = 0; want[i]; i++) want[i] = (char)tolower((unsigned char)want[i]);
    n = strlen(want);
    if (n > 4 && strcmp(want + n - 4, ".dll") == 0) want[n - 4] = 0;
    if (!dladdr((void *)GetModuleHandleA, &info) || info.dli_fname == NULL) return 0;
    for (i = 0; i < 4; i++) {
        if (strcmp(want, modules[i]) != 0) continue;
        snprintf(dir, sizeof dir, "%s", info.dli_fname);
        snprintf(path, sizeof path, "%s/lib%s.so", dirname(dir), modules[i]);
        if (module_handles[i] == NULL) module_handles[i] = dlopen(path, RTLD_LAZY | RTLD_NOLOAD);
        return module_handles[i] ? i + 1 : 0;
    }
    return 0;
}

void *GetProcAddress(int module, const char *name)
{
    if (module < 1 || module > 4 || module_handles[module - 1] == NULL || name == NULL) return NULL;
    return dlsym(module_handles[module - 1], name);
}

int GetCurrentProcess(void) { return -1; }

/* True only for a 32-bit process on a 64-bit system. */
int IsWow64Process(int process, int32_t *wow64)
{
    struct utsname u;
    *wow64 = sizeof(void *) == 4 && uname(&u) == 0 && strstr(u.machine, "64") != NULL;
    return 1;
}

/* ---- INI files ---- */

typedef struct { char **lines; int count; } ini_t;

static char *unix_path(const char *path)
{
    char *p = strdup(path), *c;
    for (c = p; *c; c++) if (*c == '\\') *c = '/';
    return p;
}

static void ini_read(const char *path, ini_t *ini)
{
    FILE *f = fopen(path, "rb");
    char *line = NULL;
    size_t cap = 0;
    ssize_t len;
    ini->lines = NULL; ini->count = 0;
    if (f == NULL) return;
    while ((len = getline(&line, &cap, f)) != -1) {
        while (len > 0 && (line[len - 1] == '\n' || line[len - 1] == '\r')) line[--len] = 0;
        ini->lines = realloc(ini->lines, sizeof(char *) * (size_t)(ini->count + 1));
        ini->lines[ini->count++] = strdup(line);
    }
    free(line);
    fclose(f);
}

static void ini_free(ini_t *ini)
{
    int i;
    for (i = 0; i < ini->count; i++) free(ini->lines[i]);
    free(ini->lines);
}

/* Trimmed [start, end) of s. */
static void trim(const char *s, const char **b, const char **e)
{
    *b = s; *e = s + strlen(s);
    while (*b < *e && isspace((unsigned char)**b)) (*b)++;
    while (*e > *b && isspace((unsigned char)(*e)[-1])) (*e)--;
}

static int same(const char *b, const char *e, const char *name)
{
    size_t n = strlen(name);
    return (size_t)(e - b) == n && strncasecmp(b, name, n) == 0;
}

/* The section header "[name]" at line i: 1 when it names section. -1 when the line is no header. */
static int is_section(const char *line, const char *section)
{
    const char *b, *e, *close;
    trim(line, &b, &e);
    if (b == e || *b != '[') return -1;
    close = memchr(b, ']', (size_t)(e - b));
    if (close == NULL) return -1;
    b++;
    while (b < close && isspace((unsigned char)*b)) b++;
    while (close > b && isspace((unsigned char)close[-1])) close--;
    return section != NULL && same(b, close, section);
}

/* The line of key in section (its value after '=' in *value), or -1. *section_line, *last_line: where
   the section starts and its last non-blank line (-1 when the section is missing). */
static int ini_find(ini_t *ini, const char *section, const char *key, const char **value,
                    int *section_line, int *last_line)
{
    int i, in = 0;
    *section_line = *last_line = -1;
    for (i = 0; i < ini->count; i++) {
        const char *b, *e, *eq;
        int s = is_section(ini->lines[i], section);
        if (s >= 0) {
            if (in) break;
            if (s == 1) { in = 1; *section_line = *last_line = i; }
            continue;
        }
        if (!in) continue;
        trim(ini->lines[i], &b, &e);
        if (b == e) continue;
        *last_line = i;
        if (*b == ';') continue;
        eq = memchr(b, '=', (size_t)(e - b));
        if (eq == NULL || key == NULL) continue;
        e = eq;
        while (e > b && isspace((unsigned char)e[-1])) e--;
        if (same(b, e, key)) { *value = eq + 1; return i; }
    }
    return -1;
}

static int ini_write(const char *path, ini_t *ini)
{
    FILE *f = fopen(path, "wb");
    int i;
    if (f == NULL) return 0;
    for (i = 0; i < ini->count; i++) fprintf(f, "%s\r\n", ini->lines[i]);
    return fclose(f) == 0;
}

static void ini_insert(ini_t *ini, int at, char *line)
{
    ini->lines = realloc(ini->lines, sizeof(char *) * (size_t)(ini->count + 1));
    memmove(ini->lines + at + 1, ini->lines + at, sizeof(char *) * (size_t)(ini->count - at));
    ini->lines[at] = line;
    ini->count++;
}

static void ini_remove(ini_t *ini, int from, int to)
{
    int i;
    for (i = from; i < to; i++) free(ini->lines[i]);
    memmove(ini->lines + from, ini->lines + to, sizeof(char *) * (size_t)(ini->count - to));
    ini->count -= to - from;
}

/* Sets section/key to value; a NULL value removes the key, a NULL key the whole section. */
int WritePrivateProfileStringA(const char *section, const char *key, const char *value, const char *file)
{
    ini_t ini;
    const char *old;
    char *path, *line;
    int at, start, last, ok;
    if (section == NULL || file == NULL) return 0;
    path = unix_path(file);
    ini_read(path, &ini);
    at = ini_find(&ini, section, key, &old, &start, &last);
    if (key == NULL) {
        if (start >= 0) ini_remove(&ini, start, last + 1);
    } else if (value == NULL) {
        if (at >= 0) ini_remove(&ini, at, at + 1);
    } else {
        line = malloc(strlen(key) + strlen(value) + 2);
        sprintf(line, "%s=%s", key, value);
        if (at >= 0) { free(ini.lines[at]); ini.lines[at] = line; }
        else if (start >= 0) ini_insert(&ini, last + 1, line);
        else {
            char *head = malloc(strlen(section) + 3);
            sprintf(head, "[%s]", section);
            ini_insert(&ini, ini.count, head);
            ini_insert(&ini, ini.count, line);
        }
    }
    ok = ini_write(path, &ini);
    ini_free(&ini);
    free(path);
    return ok;
}

/* The same under the undecorated name, which a DllImport without "A" (072 IniFileIO) binds to. */
int WritePrivateProfileString(const char *section, const char *key, const char *value, const char *file)
{
    return WritePrivateProfileStringA(section, key, value, file);
}

static char *to_utf8(const WCHAR *w)
{
    size_t n = 0, i;
    char *s, *o;
    if (w == NULL) return NULL;
    while (w[n]) n++;
    s = o = malloc(n * 3 + 1);
    for (i = 0; i < n; i++) {
        uint32_t c = w[i];
        if (c >= 0xD800 && c < 0xDC00 && i + 1 < n && w[i + 1] >= 0xDC00 && w[i + 1] < 0xE000)
            c = 0x10000 + ((c - 0xD800) << 10) + (w[++i] - 0xDC00);
        if (c < 0x80) *o++ = (char)c;
        else if (c < 0x800) { *o++ = (char)(0xC0 | c >> 6); *o++ = (char)(0x80 | (c & 0x3F)); }
        else if (c < 0x10000) { *o++ = (char)(0xE0 | c >> 12); *o++ = (char)(0x80 | (c >> 6 & 0x3F)); *o++ = (char)(0x80 | (c & 0x3F)); }
        else { *o++ = (char)(0xF0 | c >> 18); *o++ = (char)(0x80 | (c >> 12 & 0x3F)); *o++ = (char)(0x80 | (c >> 6 & 0x3F)); *o++ = (char)(0x80 | (c & 0x3F)); }
    }
    *o = 0;
    return s;
}

/* UTF-8 [b, e) into out (at most size-1 units and a terminating 0); the units written. */
static uint32_t from_utf8(const char *b, const char *e, WCHAR *out, uint32_t size)
{
    uint32_t n = 0;
    const unsigned char *p = (const unsigned char *)b;
    if (size == 0) return 0;
    while (p < (const unsigned char *)e) {
        uint32_t c = *p++;
        int more = c >= 0xF0 ? 3 : c >= 0xE0 ? 2 : c >= 0xC0 ? 1 : 0;
        if (more) c &= 0x3F >> more;
        while (more-- > 0 && p < (const unsigned char *)e) c = c << 6 | (*p++ & 0x3F);
        if (c >= 0x10000) {
            if (n + 2 > size - 1) break;
            c -= 0x10000;
            out[n++] = (WCHAR)(0xD800 + (c >> 10));
            out[n++] = (WCHAR)(0xDC00 + (c & 0x3FF));
        } else {
            if (n + 1 > size - 1) break;
            out[n++] = (WCHAR)c;
        }
    }
    out[n] = 0;
    return n;
}

/* Copies the value of section/key (trimmed, surrounding quotes removed) or the default into buf;
   returns the characters copied. */
uint32_t GetPrivateProfileStringW(const WCHAR *section, const WCHAR *key, const WCHAR *def,
                                  WCHAR *buf, uint32_t size, const WCHAR *file)
{
    char *s = to_utf8(section), *k = to_utf8(key), *d = to_utf8(def), *f = to_utf8(file), *path;
    const char *value, *b, *e;
    int start, last, at = -1;
    uint32_t n;
    ini_t ini;
    path = unix_path(f ? f : "");
    ini_read(path, &ini);
    if (s != NULL && k != NULL) at = ini_find(&ini, s, k, &value, &start, &last);
    if (at >= 0) {
        trim(value, &b, &e);
        if (e - b >= 2 && (*b == '"' || *b == '\'') && e[-1] == *b) { b++; e--; }
    } else {
        trim(d ? d : "", &b, &e);
    }
    n = from_utf8(b, e, buf, size);
    ini_free(&ini);
    free(path); free(s); free(k); free(d); free(f);
    return n;
}
