/* Stand-in for WinSupport.dll, a Windows library, for Mono: GetInitialEnvironmentBlock returns the
   environment this process started with, as a block of UTF-16 strings ("NAME=value", each ending in
   a 0) closed by an empty string. It reads /proc/self/environ (the environment given at start),
   or the current environment where that file is missing. The block is built once and kept. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

extern char **environ;
static unsigned short *block;

/* Appends the UTF-8 text of len bytes as UTF-16 code units and returns the new end. */
static unsigned short *append_utf16(unsigned short *out, const unsigned char *s, size_t len)
{
    size_t i = 0;
    while (i < len) {
        unsigned long c = s[i];
        int extra = c >= 0xF0 ? 3 : c >= 0xE0 ? 2 : c >= 0xC0 ? 1 : 0;
        c &= extra ? (0x3F >> extra) : 0x7F;
        for (i++; extra > 0 && i < len; extra--, i++)
            c = (c << 6) | (s[i] & 0x3F);
        if (c >= 0x10000) {
            c -= 0x10000;
            *out++ = (unsigned short)(0xD800 | (c >> 10));
            c = 0xDC00 | (c & 0x3FF);
        }
        *out++ = (unsigned short)c;
    }
    *out++ = 0;
    return out;
}

unsigned short *GetInitialEnvironmentBlock(void)
{
    if (block)
        return block;
    char *text = NULL;
    size_t size = 0;
    FILE *f = fopen("/proc/self/environ", "rb");
    if (f) {
        char chunk[4096];
        size_t n;
        while ((n = fread(chunk, 1, sizeof chunk, f)) > 0) {
            char *grown = realloc(text, size + n);
            if (!grown) { free(text); fclose(f); return NULL; }
            text = grown;
            memcpy(text + size, chunk, n);
            size += n;
        }
        fclose(f);
    } else {
        for (char **e = environ; *e; e++) {
            size_t n = strlen(*e) + 1;
            char *grown = realloc(text, size + n);
            if (!grown) { free(text); return NULL; }
            text = grown;
            memcpy(text + size, *e, n);
            size += n;
        }
    }
    unsigned short *result = malloc((size + 2) * sizeof *result), *out = result;
    if (result) {
        for (size_t start = 0; start < size; ) {
            size_t len = strnlen(text + start, size - start);
            if (len > 0)
                out = append_utf16(out, (const unsigned char *)text + start, len);
            start += len + 1;
        }
        *out = 0;
    }
    free(text);
    block = result;
    return block;
}
