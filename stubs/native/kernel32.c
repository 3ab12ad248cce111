/* Stand-in for the Win32 kernel32.dll INI functions the add-in declares (GetPrivateProfileStringA,
 * GetPrivateProfileSectionA, WritePrivateProfileStringA), built as libkernel32.so so Mono's Declare finds it. It really reads and
 * writes the INI file: "[section]" lines, "key=value" lines, names compared without case.
 * VB's Declare passes ByVal strings as copies that Mono converts back by their length in characters,
 * which fails on multi-byte (UTF-8) text; the callee's copies of the in-strings are blanked after use
 * (the caller's own strings do not change), so that conversion always reads plain spaces. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

static char *read_all(const char *path) {
    FILE *f = fopen(path, "rb");
    if (!f) return NULL;
    fseek(f, 0, SEEK_END); long n = ftell(f); fseek(f, 0, SEEK_SET);
    char *s = malloc(n + 1);
    n = (long)fread(s, 1, n, f); s[n] = 0; fclose(f);
    return s;
}

static void trim(char *s, size_t *len) {           /* trims spaces and CR at both ends in place */
    size_t b = 0, e = *len;
    while (b < e && isspace((unsigned char)s[b])) b++;
    while (e > b && isspace((unsigned char)s[e - 1])) e--;
    memmove(s, s + b, e - b); s[e - b] = 0; *len = e - b;
}

static const char *read_line(const char *p, char line[4096], size_t *l) { /* p's line, trimmed; returns the next */
    const char *q = strchr(p, '\n'); size_t len = q ? (size_t)(q - p) : strlen(p);
    *l = len < 4095 ? len : 4095;
    memcpy(line, p, *l); line[*l] = 0; trim(line, l);
    return q ? q + 1 : p + len;
}

/* Finds key in section; on success copies the value into out (size n) and returns 1. Also gives the
 * offsets where the key's line starts/ends and where the section ends (for writing). */
static int find(const char *text, const char *sec, const char *key, char *out, size_t n,
                long *line_start, long *line_end, long *sec_end, int *sec_found) {
    char line[4096]; const char *p = text; int in = 0; *sec_found = 0; *sec_end = -1;
    while (*p) {
        size_t l; const char *next = read_line(p, line, &l);
        if (line[0] == '[') {
            if (in) { *sec_end = p - text; in = 0; }
            char *close = strchr(line, ']');
            if (close) { *close = 0; if (strcasecmp(line + 1, sec) == 0) { in = 1; *sec_found = 1; } }
        } else if (in && key) {
            char *eq = strchr(line, '=');
            if (eq) {
                size_t kl = eq - line, vl = strlen(eq + 1);
                *eq = 0; trim(line, &kl); trim(eq + 1, &vl);
                if (strcasecmp(line, key) == 0) {
                    if (out) { strncpy(out, eq + 1, n - 1); out[n - 1] = 0; }
                    *line_start = p - text; *line_end = next - text;
                    return 1;
                }
            }
        }
        p = next;
    }
    if (in) *sec_end = (long)strlen(text);
    return 0;
}

static void blank(const char *s) { if (s) memset((char *)s, ' ', strlen(s)); }

int GetPrivateProfileStringA(const char *sec, const char *key, const char *def, char *buf, int size, const char *file) {
    if (!buf || size <= 0) return 0;
    char *text = read_all(file); long ls, le, se; int sf;
    if (!(text && sec && key && find(text, sec, key, buf, (size_t)size, &ls, &le, &se, &sf))) {
        strncpy(buf, def ? def : "", size - 1); buf[size - 1] = 0;
    }
    free(text);
    blank(sec); blank(key); blank(def); blank(file);
    return (int)strlen(buf);
}

/* Each "key=value" line of the section, each ending in a NUL, and one more NUL after the last. */
long GetPrivateProfileSectionA(const char *sec, char *buf, int size, const char *file) {
    if (!buf || size < 2) return 0;
    char *text = read_all(file), line[4096]; const char *p = text; int in = 0; long n = 0;
    while (p && *p) {
        size_t l; p = read_line(p, line, &l);
        if (line[0] == '[') {
            char *close = strchr(line, ']');
            if (close) *close = 0;
            in = close && sec && strcasecmp(line + 1, sec) == 0;
        } else if (in && l && n + (long)l + 2 <= size) { memcpy(buf + n, line, l + 1); n += l + 1; }
    }
    buf[n] = 0; buf[n + 1] = 0;
    free(text);
    blank(sec); blank(file);
    return n;
}

int WritePrivateProfileStringA(const char *sec, const char *key, const char *val, const char *file) {
    if (!sec || !file) return 0;
    char *text = read_all(file); if (!text) text = calloc(1, 1);
    long ls = -1, le = -1, se = -1; int sf = 0;
    int found = key ? find(text, sec, key, NULL, 0, &ls, &le, &se, &sf) : 0;
    FILE *f = fopen(file, "wb");
    if (!f) { free(text); blank(sec); blank(key); blank(val); blank(file); return 0; }
    if (found) {                                    /* replace (or with no value, delete) the line */
        fwrite(text, 1, ls, f);
        if (val) fprintf(f, "%s=%s\r\n", key, val);
        fputs(text + le, f);
    } else if (sf) {                                /* add the key at the end of its section */
        fwrite(text, 1, se, f);
        if (se > 0 && text[se - 1] != '\n') fputs("\r\n", f);
        if (key && val) fprintf(f, "%s=%s\r\n", key, val);
        fputs(text + se, f);
    } else {                                        /* add the section at the end of the file */
        fputs(text, f);
        if (text[0] && text[strlen(text) - 1] != '\n') fputs("\r\n", f);
        fprintf(f, "[%s]\r\n", sec);
        if (key && val) fprintf(f, "%s=%s\r\n", key, val);
    }
    fclose(f); free(text);
    blank(sec); blank(key); blank(val); blank(file);
    return 1;
}
