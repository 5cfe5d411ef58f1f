/* Stand-in for the profile-string calls of kernel32.dll, a Windows library, for Mono:
   GetPrivateProfileString and WritePrivateProfileString read and write "key=value" lines under
   "[section]" headers of an INI file (names compared without case), as 012_prideRa's
   ConfigurationWriter calls them. Mono finds it as libkernel32.so through prideRa.dll.config. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

static char *trim(char *s)
{
    char *e;
    while (isspace((unsigned char)*s)) s++;
    e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1])) *--e = 0;
    return s;
}

/* Reads the whole file; NULL when it cannot be read. */
static char *read_all(const char *file)
{
    FILE *f = fopen(file, "rb");
    long n;
    char *text;
    if (!f) return NULL;
    fseek(f, 0, SEEK_END); n = ftell(f); fseek(f, 0, SEEK_SET);
    text = malloc(n + 1);
    n = (long)fread(text, 1, n, f);
    text[n] = 0;
    fclose(f);
    return text;
}

/* Finds the line of key in section: *start and *end bound the line (end past its newline).
   Returns 1 when found; otherwise *start is where a new key of the section goes (or -1 when the
   section is missing). */
static int find(const char *text, const char *section, const char *key, long *start, long *end)
{
    const char *p = text;
    int in = 0;
    *start = -1;
    while (*p) {
        const char *nl = strchr(p, '\n');
        long len = nl ? nl - p : (long)strlen(p);
        char line[1024];
        char *t;
        snprintf(line, sizeof line, "%.*s", (int)(len < 1023 ? len : 1023), p);
        t = trim(line);
        if (*t == '[') {
            char *close = strchr(t, ']');
            if (close) *close = 0;
            in = strcasecmp(trim(t + 1), section) == 0;
            if (in) *start = (p - text) + len + (nl ? 1 : 0);
        } else if (in && *t) {
            char *eq = strchr(t, '=');
            if (eq) {
                *eq = 0;
                if (strcasecmp(trim(t), key) == 0) {
                    *start = p - text;
                    *end = (p - text) + len + (nl ? 1 : 0);
                    return 1;
                }
            }
            *start = (p - text) + len + (nl ? 1 : 0);
        }
        p += len + (nl ? 1 : 0);
    }
    return 0;
}

int GetPrivateProfileString(const char *section, const char *key, const char *def, char *buffer, int size, const char *file)
{
    char *text = read_all(file);
    const char *value = def ? def : "";
    char line[1024];
    long start, end;
    if (size <= 0) return 0;
    if (text && section && key && find(text, section, key, &start, &end)) {
        snprintf(line, sizeof line, "%.*s", (int)(end - start < 1023 ? end - start : 1023), text + start);
        value = trim(strchr(line, '=') + 1);
    }
    snprintf(buffer, size, "%s", value);
    free(text);
    return (int)strlen(buffer);
}

int WritePrivateProfileString(const char *section, const char *key, const char *value, const char *file)
{
    char *text = read_all(file);
    long start, end, n;
    FILE *f;
    if (!section || !key) { free(text); return 0; }
    if (!text) { text = malloc(1); text[0] = 0; }
    n = (long)strlen(text);
    if (!find(text, section, key, &start, &end)) end = start;
    f = fopen(file, "wb");
    if (!f) { free(text); return 0; }
    if (start < 0) {
        fputs(text, f);
        if (n > 0 && text[n - 1] != '\n') fputs("\n", f);
        fprintf(f, "[%s]\n", section);
        if (value) fprintf(f, "%s=%s\n", key, value);
    } else {
        fwrite(text, 1, start, f);
        if (start > 0 && text[start - 1] != '\n') fputs("\n", f);
        if (value) fprintf(f, "%s=%s\n", key, value);
        fputs(text + end, f);
    }
    fclose(f);
    free(text);
    return 1;
}
