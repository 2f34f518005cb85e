/* Stand-in for kernel32.dll's WritePrivateProfileString and GetPrivateProfileString, which
 * modMain uses for the settings file. Built as a shared library and preloaded (LD_PRELOAD),
 * because Mono maps kernel32.dll to its own symbols. Strings arrive as UTF-8.
 * The file holds [section] lines and key=value lines under them. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

/* Reads the whole file; returns NULL when it cannot be read. */
static char *read_all(const char *file)
{
    FILE *f = fopen(file, "rb");
    if (!f) return NULL;
    fseek(f, 0, SEEK_END);
    long n = ftell(f);
    fseek(f, 0, SEEK_SET);
    char *s = malloc(n + 1);
    s[fread(s, 1, n, f)] = 0;
    fclose(f);
    return s;
}

/* Is line (up to its end) "[section]"? */
static int is_section(const char *line, size_t len, const char *section)
{
    size_t n = strlen(section);
    return len >= n + 2 && line[0] == '[' && strncmp(line + 1, section, n) == 0 && line[n + 1] == ']';
}

/* If line is "key=...", returns where the value starts, else NULL. */
static const char *key_value(const char *line, size_t len, const char *key)
{
    size_t n = strlen(key);
    return len > n && strncmp(line, key, n) == 0 && line[n] == '=' ? line + n + 1 : NULL;
}

/* Finds key in section: sets *start and *end to the whole line (end after its newline)
 * and returns the value, or returns NULL and sets *start to where the section ends
 * (or to NULL when there is no such section). */
static const char *find(const char *s, const char *section, const char *key,
                        const char **start, const char **end)
{
    int in = 0;
    *start = NULL;
    for (const char *p = s; *p;) {
        const char *nl = strchr(p, '\n');
        size_t len = nl ? (size_t)(nl - p) : strlen(p);
        if (len && p[len - 1] == '\r') len--;
        const char *next = nl ? nl + 1 : p + strlen(p);
        if (p[0] == '[') {
            if (in) { *start = p; return NULL; }
            in = is_section(p, len, section);
            if (in) *start = next;
        } else if (in) {
            const char *v = key_value(p, len, key);
            if (v) { *start = p; *end = next; return v; }
            *start = next;
        }
        p = next;
    }
    return NULL;
}

int WritePrivateProfileString(const char *section, const char *key, const char *value, const char *file)
{
    char *s = read_all(file);
    if (!s) s = calloc(1, 1);
    const char *start, *end;
    const char *v = find(s, section, key, &start, &end);
    FILE *f = fopen(file, "wb");
    if (!f) { free(s); return 0; }
    if (v) {                                   /* replace the line in place; NULL value removes it */
        fwrite(s, 1, start - s, f);
        if (value) fprintf(f, "%s=%s\n", key, value);
        fputs(end, f);
    } else if (start) {                        /* add the key at the end of its section */
        fwrite(s, 1, start - s, f);
        if (start > s && start[-1] != '\n') fputc('\n', f);
        if (value) fprintf(f, "%s=%s\n", key, value);
        fputs(start, f);
    } else {                                   /* add the section at the end of the file */
        fputs(s, f);
        if (*s && s[strlen(s) - 1] != '\n') fputc('\n', f);
        fprintf(f, "[%s]\n", section);
        if (value) fprintf(f, "%s=%s\n", key, value);
    }
    fclose(f);
    free(s);
    return 1;
}

int GetPrivateProfileString(const char *section, const char *key, const char *def,
                            char *buf, int size, const char *file)
{
    char *s = read_all(file);
    const char *start, *end;
    const char *v = s ? find(s, section, key, &start, &end) : NULL;
    const char *src = v ? v : def ? def : "";
    size_t len = v ? strcspn(v, "\r\n") : strlen(src);
    if (size <= 0) { free(s); return 0; }
    if (len > (size_t)size - 1) len = size - 1;
    memcpy(buf, src, len);
    buf[len] = 0;
    free(s);
    return (int)len;
}
