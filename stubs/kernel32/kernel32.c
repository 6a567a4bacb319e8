/*
 * Stand-in for the two INI functions of Windows' kernel32 that the program declares
 * (GetPrivateProfileStringA, WritePrivateProfileStringA). Built as libkernel32.so beside
 * LogicielEcoleVelo.exe, where Mono looks for "kernel32". Paths come with "\" separators.
 * Only what the program calls: one value read, one value written.
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

static char *unix_path(const char *path)
{
    char *p = strdup(path), *c;
    for (c = p; *c; c++)
        if (*c == '\\') *c = '/';
    return p;
}

static char *read_file(const char *path)
{
    char *p = unix_path(path), *buf;
    FILE *f = fopen(p, "rb");
    long n;
    free(p);
    if (!f) return NULL;
    fseek(f, 0, SEEK_END);
    n = ftell(f);
    fseek(f, 0, SEEK_SET);
    buf = malloc(n + 1);
    n = (long)fread(buf, 1, n, f);
    buf[n] = '\0';
    fclose(f);
    return buf;
}

static const char *skip_blank(const char *s, const char *end)
{
    while (s < end && (*s == ' ' || *s == '\t')) s++;
    return s;
}

/* Is the line [s, end) the header of section? */
static int is_section(const char *s, const char *end, const char *section)
{
    size_t n = strlen(section);
    s = skip_blank(s, end);
    return s < end && *s == '[' && (size_t)(end - s) > n + 1
        && strncasecmp(s + 1, section, n) == 0 && s[n + 1] == ']';
}

/* If the line [s, end) holds key, return where its value starts, else NULL. */
static const char *key_value(const char *s, const char *end, const char *key)
{
    size_t n = strlen(key);
    const char *e;
    s = skip_blank(s, end);
    if ((size_t)(end - s) < n || strncasecmp(s, key, n) != 0) return NULL;
    e = skip_blank(s + n, end);
    if (e >= end || *e != '=') return NULL;
    return skip_blank(e + 1, end);
}

static const char *line_end(const char *s)
{
    const char *e = strchr(s, '\n');
    return e ? e : s + strlen(s);
}

/* Finds the key's line in the section: sets vstart and vend to its value and returns the
 * line's start; returns NULL and sets *insert where a new key goes (the end of the section,
 * or NULL when the section is missing). */
static const char *find_key(const char *text, const char *section, const char *key,
                            const char **vstart, const char **vend, const char **insert)
{
    const char *s = text, *e, *v;
    int in = 0;
    *insert = NULL;
    while (*s) {
        e = line_end(s);
        if (is_section(s, e, section)) {
            in = 1;
            *insert = *e ? e + 1 : e;
        } else if (*skip_blank(s, e) == '[') {
            in = 0;
        } else if (in) {
            if ((v = key_value(s, e, key)) != NULL) {
                *vstart = v;
                while (e > v && (e[-1] == '\r' || e[-1] == ' ' || e[-1] == '\t')) e--;
                *vend = e;
                return s;
            }
            if (skip_blank(s, e) != e && *skip_blank(s, e) != '\r')
                *insert = *e ? line_end(s) + 1 : e;
        }
        s = *e ? e + 1 : e;
    }
    return NULL;
}

int GetPrivateProfileStringA(const char *section, const char *key, const char *def,
                             char *buffer, int size, const char *file)
{
    char *text = read_file(file);
    const char *v = def ? def : "", *ve = v + strlen(v), *ins;
    int n, chars;
    if (size <= 0) { free(text); return 0; }
    if (text && section && key && find_key(text, section, key, &v, &ve, &ins) == NULL) {
        v = def ? def : "";
        ve = v + strlen(v);
    }
    /* Mono hands the strings over as UTF-8; the program counts characters, as Windows' ANSI
     * function does with its one-byte characters: a UTF-8 sequence counts as one. */
    n = 0;
    chars = 0;
    while (v + n < ve && chars < size - 1) {
        int len = 1;
        while (v + n + len < ve && ((unsigned char)v[n + len] & 0xC0) == 0x80) len++;
        if (n + len > size - 1) break;
        n += len;
        chars++;
    }
    memcpy(buffer, v, n);
    buffer[n] = '\0';
    free(text);
    return chars;
}

/* Mono copies a Declare's string argument back after the call, decoding as many bytes as the
 * string has characters: a multi-byte sequence cut at that count is turned into blanks, so the
 * copy back decodes (the program passes the value as an expression, and drops that copy). */
static void whole_sequences(char *s)
{
    size_t chars = 0, bytes = strlen(s), lead;
    const char *c;
    for (c = s; *c; c++)
        if (((unsigned char)*c & 0xC0) != 0x80) chars++;
    if (chars >= bytes || ((unsigned char)s[chars] & 0xC0) != 0x80) return;
    for (lead = chars; lead > 0 && ((unsigned char)s[lead] & 0xC0) == 0x80; lead--)
        ;
    memset(s + lead, ' ', chars - lead);
}

int WritePrivateProfileStringA(const char *section, const char *key, const char *value,
                               const char *file)
{
    char *text = read_file(file), *path = unix_path(file);
    const char *vs, *ve, *ins, *line;
    FILE *f;
    if (!text) text = strdup("");
    f = fopen(path, "wb");
    free(path);
    if (!f) { free(text); return 0; }
    line = find_key(text, section, key, &vs, &ve, &ins);
    if (line) {
        /* The whole old value goes, its trailing blanks included. */
        while (*ve == ' ' || *ve == '\t') ve++;
        fwrite(text, 1, vs - text, f);
        fputs(value ? value : "", f);
        fputs(ve, f);
    } else if (ins) {
        fwrite(text, 1, ins - text, f);
        if (ins > text && ins[-1] != '\n') fputs("\n", f);
        fprintf(f, "%s=%s\n", key, value ? value : "");
        fputs(ins, f);
    } else {
        fputs(text, f);
        if (*text && text[strlen(text) - 1] != '\n') fputs("\n", f);
        fprintf(f, "[%s]\n%s=%s\n", section, key, value ? value : "");
    }
    fclose(f);
    free(text);
    if (value) whole_sequences((char *)value);
    return 1;
}
