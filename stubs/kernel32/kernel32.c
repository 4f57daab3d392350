/* Stand-in for KERNEL32.DLL under Mono: the two Win32 profile functions that src/Inifile.vb
   declares, GetPrivateProfileStringA and WritePrivateProfileStringA, over a plain INI file of
   [section] and key=value lines. src/App.config maps kernel32.dll to the library built from it:
   gcc -shared -fPIC -o libkernel32.so kernel32.c */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

/* Where a key stands in a file's text: its section's end, or the key's line and value. */
struct spot {
    int section, key;
    size_t end, line, next;
    char *value;
};

/* Drops the white space at both ends of s, in place. */
static char *trim(char *s)
{
    char *e;
    while (isspace((unsigned char)*s)) s++;
    e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1])) *--e = '\0';
    return s;
}

/* The whole file as a string, or NULL where it can't be read. */
static char *read_file(const char *path)
{
    FILE *f = fopen(path, "rb");
    char *text;
    long n;
    if (!f) return NULL;
    fseek(f, 0, SEEK_END);
    n = ftell(f);
    rewind(f);
    text = malloc(n + 1);
    n = (long)fread(text, 1, n, f);
    text[n] = '\0';
    fclose(f);
    return text;
}

/* Splits a line in place: 1 for "[name]", 2 for "name=value", 0 for anything else. */
static int parse(char *line, char **name, char **value)
{
    char *s = trim(line), *mark;
    if (*s == '[' && (mark = strchr(s, ']'))) {
        *mark = '\0';
        *name = trim(s + 1);
        return 1;
    }
    if (!(mark = strchr(s, '='))) return 0;
    *mark = '\0';
    *name = trim(s);
    *value = trim(mark + 1);
    return 2;
}

/* Looks for key in section app of text; where it is missing, notes where the section ends. */
static void find(const char *text, const char *app, const char *key, struct spot *at)
{
    size_t pos = 0, len = strlen(text);
    int in = 0;
    while (pos < len) {
        const char *nl = strchr(text + pos, '\n');
        size_t next = nl ? (size_t)(nl - text) + 1 : len;
        char *line = strndup(text + pos, next - pos), *name, *value;
        int kind = parse(line, &name, &value);
        if (kind == 1 && in) {
            free(line);
            return;
        }
        if (kind == 1 && !strcasecmp(name, app)) in = at->section = 1;
        if (kind == 2 && in && !strcasecmp(name, key)) {
            at->key = 1;
            at->line = pos;
            at->next = next;
            at->value = strdup(value);
            free(line);
            return;
        }
        free(line);
        pos = next;
        if (in) at->end = pos;
    }
}

unsigned int GetPrivateProfileStringA(const char *app, const char *key, const char *def,
                                      char *out, unsigned int size, const char *path)
{
    char *text = read_file(path);
    struct spot at = {0};
    const char *value = def ? def : "";
    size_t n;
    if (text) find(text, app, key, &at);
    if (at.key) value = at.value;
    n = strlen(value);
    if (n > size - 1) n = size - 1;
    memcpy(out, value, n);
    out[n] = '\0';
    free(at.value);
    free(text);
    return (unsigned int)n;
}

int WritePrivateProfileStringA(const char *app, const char *key, const char *value,
                               const char *path)
{
    char *text = read_file(path);
    struct spot at = {0};
    size_t from, to;
    FILE *f;
    int ok = 0;
    if (!text) text = strdup("");
    find(text, app, key, &at);
    from = at.key ? at.line : at.section ? at.end : strlen(text);
    to = at.key ? at.next : from;
    f = fopen(path, "wb");
    if (f) {
        fwrite(text, 1, from, f);
        if (from > 0 && text[from - 1] != '\n') fputc('\n', f);
        if (!at.section) fprintf(f, "[%s]\n", app);
        fprintf(f, "%s=%s\n", key, value);
        fputs(text + to, f);
        ok = fclose(f) == 0;
    }
    free(at.value);
    free(text);
    return ok;
}
