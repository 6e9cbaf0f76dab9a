/* Stand-in for the Windows profile API of KERNEL32.DLL: GetPrivateProfileString,
 * GetPrivateProfileInt and WritePrivateProfileString, the three calls the launcher uses
 * to keep config.ini. Built as a shared library and loaded with LD_PRELOAD into mono,
 * which looks these names up among the process's own symbols. It reads and writes a
 * real INI file; a backslash in the file name is read as a folder separator. */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

struct spot {
    const char *line, *next;    /* the key's line and the one after it */
    const char *value;          /* the key's value, trimmed */
    size_t length;
    const char *insert;         /* where a new key of the section goes */
};

static char *path_of(const char *name)
{
    char *path = strdup(name), *c;
    for (c = path; *c; c++)
        if (*c == '\\')
            *c = '/';
    return path;
}

static FILE *open_file(const char *name, const char *mode)
{
    char *path = path_of(name);
    FILE *f = fopen(path, mode);
    free(path);
    return f;
}

static char *load(const char *name)
{
    FILE *f = open_file(name, "rb");
    char *text;
    long size;
    if (!f)
        return NULL;
    fseek(f, 0, SEEK_END);
    size = ftell(f);
    rewind(f);
    text = malloc(size + 1);
    text[fread(text, 1, size, f)] = '\0';
    fclose(f);
    return text;
}

static void trim(const char **begin, const char **end)
{
    while (*begin < *end && isspace((unsigned char)**begin))
        (*begin)++;
    while (*end > *begin && isspace((unsigned char)(*end)[-1]))
        (*end)--;
}

static int same(const char *begin, const char *end, const char *name)
{
    return (size_t)(end - begin) == strlen(name) && strncasecmp(begin, name, end - begin) == 0;
}

/* Finds the key in the section, names matched whatever their case; 1 where it is there. */
static int find(const char *text, const char *section, const char *key, struct spot *s)
{
    const char *line = text, *next, *begin, *end, *equals;
    int inside = 0;
    memset(s, 0, sizeof *s);
    for (; *line; line = next) {
        next = strchr(line, '\n');
        next = next ? next + 1 : line + strlen(line);
        begin = line;
        end = next;
        trim(&begin, &end);
        if (begin < end && *begin == '[') {
            if (inside)
                s->insert = line;
            end = memchr(begin, ']', end - begin);
            begin++;
            if (end)
                trim(&begin, &end);
            inside = end && same(begin, end, section);
            continue;
        }
        equals = memchr(begin, '=', end - begin);
        if (!inside || !equals)
            continue;
        s->value = equals + 1;
        trim(&s->value, &end);
        while (equals > begin && isspace((unsigned char)equals[-1]))
            equals--;
        if (same(begin, equals, key)) {
            s->line = line;
            s->next = next;
            s->length = end - s->value;
            return 1;
        }
    }
    if (inside && !s->insert)
        s->insert = line;
    return 0;
}

int GetPrivateProfileString(const char *section, const char *key, const char *fallback,
                            char *buffer, int size, const char *file)
{
    char *text = load(file);
    struct spot s;
    const char *value = fallback ? fallback : "";
    size_t length = strlen(value);
    if (text && find(text, section, key, &s)) {
        value = s.value;
        length = s.length;
    }
    if (length > (size_t)size - 1)
        length = size - 1;
    memcpy(buffer, value, length);
    buffer[length] = '\0';
    free(text);
    return (int)length;
}

int GetPrivateProfileInt(const char *section, const char *key, int fallback, const char *file)
{
    char *text = load(file);
    struct spot s;
    int value = fallback;
    if (text && find(text, section, key, &s))
        value = (int)strtol(s.value, NULL, 10);
    free(text);
    return value;
}

int WritePrivateProfileString(const char *section, const char *key, const char *value,
                              const char *file)
{
    char *text = load(file);
    struct spot s;
    const char *cut, *rest;
    FILE *f;
    if (!text)
        text = strdup("");
    f = open_file(file, "wb");
    if (!f) {
        free(text);
        return 0;
    }
    if (find(text, section, key, &s)) {
        cut = s.line;
        rest = s.next;
    } else {
        cut = rest = s.insert ? s.insert : text + strlen(text);
    }
    fwrite(text, 1, cut - text, f);
    if (cut > text && cut[-1] != '\n')
        fputc('\n', f);
    if (!s.line && !s.insert)
        fprintf(f, "[%s]\n", section);
    fprintf(f, "%s=%s\n%s", key, value, rest);
    fclose(f);
    free(text);
    return 1;
}
