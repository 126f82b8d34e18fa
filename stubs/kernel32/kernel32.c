/* REPLACEMENT, not the Windows DLL: GetPrivateProfileStringA and WritePrivateProfileStringA of
 * kernel32.dll, the two profile (INI file) functions that src/IniFile.vb calls. Mono maps
 * kernel32.dll to the symbols already loaded in its process, so this library is loaded with
 * LD_PRELOAD. Build: gcc -shared -fPIC -o stubs/kernel32/libkernel32.so stubs/kernel32/kernel32.c
 * A '\' in a path is read as '/'. Section and key names are compared without case. */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

static char *unix_path(const char *path)
{
    char *p = strdup(path);
    for (char *c = p; *c; c++)
        if (*c == '\\')
            *c = '/';
    return p;
}

/* The whole file, or NULL when it can't be read. */
static char *read_file(const char *path, long *size)
{
    char *p = unix_path(path);
    FILE *f = fopen(p, "rb");
    free(p);
    if (!f)
        return NULL;
    fseek(f, 0, SEEK_END);
    *size = ftell(f);
    fseek(f, 0, SEEK_SET);
    char *text = malloc(*size + 1);
    *size = (long)fread(text, 1, *size, f);
    text[*size] = '\0';
    fclose(f);
    return text;
}

/* Start and length of a line's text without the surrounding blanks. */
static const char *trim(const char *s, size_t n, size_t *len)
{
    while (n && isspace((unsigned char)*s))
        s++, n--;
    while (n && isspace((unsigned char)s[n - 1]))
        n--;
    *len = n;
    return s;
}

static int same_name(const char *s, size_t n, const char *name)
{
    return strlen(name) == n && strncasecmp(s, name, n) == 0;
}

/* What find_key learned of the file: where the key's line is, or where a new key line goes. */
struct place {
    const char *key_line, *key_end; /* the key's whole line, when found */
    const char *value;              /* the key's value, when found */
    size_t value_len;
    const char *section_end;        /* after the section's last key line, when the section is found */
};

static void find_key(const char *text, const char *section, const char *key, struct place *at)
{
    int in_section = 0;
    memset(at, 0, sizeof *at);
    for (const char *line = text; *line;) {
        const char *end = strchr(line, '\n');
        end = end ? end + 1 : line + strlen(line);
        size_t len;
        const char *s = trim(line, (size_t)(end - line), &len);
        if (len && *s == '[') {
            const char *close = memchr(s, ']', len);
            size_t name_len;
            const char *name = trim(s + 1, close ? (size_t)(close - s - 1) : len - 1, &name_len);
            in_section = same_name(name, name_len, section);
            if (in_section && !at->section_end)
                at->section_end = end;
        } else if (in_section && len && *s != ';') {
            const char *eq = memchr(s, '=', len);
            size_t name_len;
            const char *name = trim(s, eq ? (size_t)(eq - s) : len, &name_len);
            if (eq && same_name(name, name_len, key) && !at->key_line) {
                at->key_line = line;
                at->key_end = end;
                at->value = trim(eq + 1, len - (size_t)(eq + 1 - s), &at->value_len);
            }
            at->section_end = end;
        }
        line = end;
    }
}

int GetPrivateProfileStringA(const char *section, const char *key, const char *deflt,
                             char *returned, int size, const char *path)
{
    long file_size;
    char *text = read_file(path, &file_size);
    struct place at = {0};
    if (text)
        find_key(text, section, key, &at);
    const char *value = at.value ? at.value : (deflt ? deflt : "");
    size_t len = at.value ? at.value_len : strlen(value);
    int copied = 0;
    if (size > 0) {
        copied = len < (size_t)size ? (int)len : size - 1;
        memcpy(returned, value, (size_t)copied);
        returned[copied] = '\0';
    }
    free(text);
    return copied;
}

int WritePrivateProfileStringA(const char *section, const char *key, const char *value, const char *path)
{
    long size = 0;
    char *text = read_file(path, &size);
    if (!text)
        text = calloc(1, 1);
    struct place at;
    find_key(text, section, key, &at);
    /* Keep what stands before and after the key's line, or before and after where it goes. */
    const char *head_end = at.key_line ? at.key_line : at.section_end ? at.section_end : text + size;
    const char *tail = at.key_line ? at.key_end : head_end;
    char *p = unix_path(path);
    FILE *f = fopen(p, "wb");
    free(p);
    if (!f) {
        free(text);
        return 0;
    }
    fwrite(text, 1, (size_t)(head_end - text), f);
    if (head_end > text && head_end[-1] != '\n')
        fputs("\r\n", f);
    if (!at.section_end)
        fprintf(f, "[%s]\r\n", section);
    fprintf(f, "%s=%s\r\n", key, value);
    fputs(tail, f);
    fclose(f);
    free(text);
    return 1;
}
