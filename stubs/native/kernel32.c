/*
 * Stand-in for the KERNEL32 functions the program declares (lib_common.vb, FrmTop.vb):
 *   GetPrivateProfileString / GetPrivateProfileInt / WritePrivateProfileString on real INI files
 *   ("[section]" lines, "key=value" lines; names compared without case; other lines kept),
 *   RtlMoveMemory (overlapping copy).
 * Mono on Linux marshals the strings as UTF-8, so the files are UTF-8 text.
 * Built as libkernel32stub.so; src/App.config maps "KERNEL32.DLL" and "kernel32" onto it.
 */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

typedef struct {
    char **line;
    int count;
    int cap;
} ini_lines;

static void add_line(ini_lines *f, const char *s, size_t n)
{
    if (f->count == f->cap) {
        f->cap = f->cap ? f->cap * 2 : 64;
        f->line = realloc(f->line, sizeof(char *) * f->cap);
    }
    f->line[f->count] = malloc(n + 1);
    memcpy(f->line[f->count], s, n);
    f->line[f->count][n] = 0;
    f->count++;
}

static void insert_line(ini_lines *f, int at, const char *s)
{
    add_line(f, s, strlen(s));
    char *last = f->line[f->count - 1];
    memmove(&f->line[at + 1], &f->line[at], sizeof(char *) * (f->count - 1 - at));
    f->line[at] = last;
}

static void remove_line(ini_lines *f, int at)
{
    free(f->line[at]);
    memmove(&f->line[at], &f->line[at + 1], sizeof(char *) * (f->count - 1 - at));
    f->count--;
}

static void free_lines(ini_lines *f)
{
    for (int i = 0; i < f->count; i++) free(f->line[i]);
    free(f->line);
}

/* Reads the file into lines without their "\r\n"; returns 0 when it cannot be opened. */
static int read_lines(const char *path, ini_lines *f)
{
    memset(f, 0, sizeof(*f));
    FILE *fp = fopen(path, "rb");
    if (!fp) return 0;
    char *buf = NULL;
    size_t cap = 0;
    ssize_t n;
    int first = 1;
    while ((n = getline(&buf, &cap, fp)) >= 0) {
        char *s = buf;
        if (first && n >= 3 && memcmp(s, "\xEF\xBB\xBF", 3) == 0) { s += 3; n -= 3; }
        first = 0;
        while (n > 0 && (s[n - 1] == '\n' || s[n - 1] == '\r')) n--;
        add_line(f, s, n);
    }
    free(buf);
    fclose(fp);
    return 1;
}

static int write_lines(const char *path, ini_lines *f)
{
    FILE *fp = fopen(path, "wb");
    if (!fp) return 0;
    for (int i = 0; i < f->count; i++) fprintf(fp, "%s\r\n", f->line[i]);
    return fclose(fp) == 0;
}

/* Trimmed span [*b, *e) of s. */
static void trim(const char *s, const char **b, const char **e)
{
    const char *p = s, *q = s + strlen(s);
    while (p < q && isspace((unsigned char)*p)) p++;
    while (q > p && isspace((unsigned char)q[-1])) q--;
    *b = p;
    *e = q;
}

static int span_eq(const char *b, const char *e, const char *name)
{
    const char *nb, *ne;
    trim(name, &nb, &ne);
    return (e - b) == (ne - nb) && strncasecmp(b, nb, e - b) == 0;
}

/* Section header "[name]": returns 1 and the name's span. */
static int is_section(const char *s, const char **b, const char **e)
{
    const char *p, *q;
    trim(s, &p, &q);
    if (p >= q || *p != '[') return 0;
    const char *close = memchr(p, ']', q - p);
    if (!close) return 0;
    p++;
    while (p < close && isspace((unsigned char)*p)) p++;
    while (close > p && isspace((unsigned char)close[-1])) close--;
    *b = p;
    *e = close;
    return 1;
}

static int find_section(ini_lines *f, const char *app)
{
    const char *b, *e;
    for (int i = 0; i < f->count; i++)
        if (is_section(f->line[i], &b, &e) && span_eq(b, e, app)) return i;
    return -1;
}

/* Line of key inside the section starting at sec (or -1); *end gets the section's end. */
static int find_key(ini_lines *f, int sec, const char *key, int *end)
{
    const char *b, *e;
    int i;
    int found = -1;
    for (i = sec + 1; i < f->count; i++) {
        if (is_section(f->line[i], &b, &e)) break;
        const char *eq = strchr(f->line[i], '=');
        if (!eq || found >= 0) continue;
        b = f->line[i];
        while (b < eq && isspace((unsigned char)*b)) b++;
        e = eq;
        while (e > b && isspace((unsigned char)e[-1])) e--;
        if (*b != ';' && span_eq(b, e, key)) found = i;
    }
    *end = i;
    return found;
}

/* Looks up the value; returns a malloc'ed copy or NULL. */
static char *lookup(const char *app, const char *key, const char *path)
{
    ini_lines f;
    char *ret = NULL;
    int end;
    if (!app || !key || !path || !read_lines(path, &f)) return NULL;
    int sec = find_section(&f, app);
    int k = sec >= 0 ? find_key(&f, sec, key, &end) : -1;
    if (k >= 0) {
        const char *b, *e;
        trim(strchr(f.line[k], '=') + 1, &b, &e);
        if (e - b >= 2 && (*b == '"' || *b == '\'') && e[-1] == *b) { b++; e--; }
        ret = strndup(b, e - b);
    }
    free_lines(&f);
    return ret;
}

int GetPrivateProfileString(const char *app, const char *key, const char *def,
                            char *buf, int size, const char *path)
{
    if (!buf || size <= 0) return 0;
    char *v = lookup(app, key, path);
    const char *src = v;
    const char *b, *e;
    if (!src) {
        trim(def ? def : "", &b, &e);
    } else {
        b = src;
        e = src + strlen(src);
    }
    int n = (int)(e - b);
    if (n > size - 1) {
        n = size - 1;
        /* do not cut a UTF-8 character in two */
        while (n > 0 && ((unsigned char)b[n] & 0xC0) == 0x80) n--;
    }
    memcpy(buf, b, n);
    buf[n] = 0;
    free(v);
    return n;
}

int GetPrivateProfileInt(const char *app, const char *key, int def, const char *path)
{
    char *v = lookup(app, key, path);
    if (!v) return def;
    int ret = (int)strtol(v, NULL, 0);
    free(v);
    return ret;
}

/* key NULL removes the section, value NULL removes the key; the file is made when missing. */
int WritePrivateProfileString(const char *app, const char *key, const char *value, const char *path)
{
    ini_lines f;
    int end;
    if (!app || !path) return 0;
    read_lines(path, &f);
    int sec = find_section(&f, app);
    if (!key) {
        if (sec >= 0) {
            find_key(&f, sec, "", &end);
            while (end-- > sec) remove_line(&f, sec);
        }
    } else {
        if (sec < 0 && value) {
            char *h = malloc(strlen(app) + 3);
            sprintf(h, "[%s]", app);
            add_line(&f, h, strlen(h));
            free(h);
            sec = f.count - 1;
        }
        if (sec >= 0) {
            int k = find_key(&f, sec, key, &end);
            if (!value) {
                if (k >= 0) remove_line(&f, k);
            } else {
                char *l = malloc(strlen(key) + strlen(value) + 2);
                sprintf(l, "%s=%s", key, value);
                if (k >= 0) {
                    free(f.line[k]);
                    f.line[k] = l;
                } else {
                    /* after the section's last non-blank line */
                    while (end > sec + 1 && f.line[end - 1][strspn(f.line[end - 1], " \t")] == 0) end--;
                    insert_line(&f, end, l);
                    free(l);
                }
            }
        }
    }
    int ok = write_lines(path, &f);
    free_lines(&f);
    return ok;
}

int RtlMoveMemory(void *dst, const void *src, size_t length)
{
    memmove(dst, src, length);
    return 0;
}
