/* Stand-in for KERNEL32.DLL's INI file functions (Windows only), for Linux: WritePrivateProfileString,
   GetPrivateProfileString and GetPrivateProfileInt on [section] and key=value lines. Strings are UTF-8.
   A path's backslashes are read as slashes, as MONO_IOMAP=all does for the program's managed file calls.
   Mono sends KERNEL32 to the runtime itself, so this library works only when preloaded (LD_PRELOAD). */
#include <ctype.h>
#include <limits.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

/* Where a key stands in the text of an INI file (offsets into the text). */
struct spot {
    int has_section, has_key;
    size_t section_end;         /* after the section's last line that is not blank */
    size_t line_start, line_end; /* the key's line */
    const char *value;
    size_t value_len;
};

static void unix_path(const char *name, char *path)
{
    char *p;

    snprintf(path, PATH_MAX, "%s", name);
    for (p = path; *p; p++)
        if (*p == '\\')
            *p = '/';
}

/* The whole file, or NULL when it can't be read. */
static char *load(const char *path)
{
    FILE *f = fopen(path, "rb");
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

static const char *trim(const char *s, size_t *len)
{
    while (*len && isspace((unsigned char)*s))
        s++, (*len)--;
    while (*len && isspace((unsigned char)s[*len - 1]))
        (*len)--;
    return s;
}

/* Section and key names are compared without case, as Windows does. */
static int same(const char *s, size_t len, const char *name)
{
    s = trim(s, &len);
    return len == strlen(name) && strncasecmp(s, name, len) == 0;
}

static void find(const char *text, const char *app, const char *key, struct spot *spot)
{
    const char *line = text, *next, *p, *eq, *close;
    int inside = 0;

    memset(spot, 0, sizeof *spot);
    for (; *line; line = next) {
        next = strchr(line, '\n');
        next = next ? next + 1 : line + strlen(line);
        for (p = line; p < next && isspace((unsigned char)*p); p++)
            ;
        if (p == next)
            continue;
        if (*p == '[') {
            close = memchr(p, ']', next - p);
            inside = close && same(p + 1, close - p - 1, app);
            spot->has_section |= inside;
        } else if (!inside) {
            continue;
        } else if ((eq = memchr(line, '=', next - line)) && !spot->has_key && same(line, eq - line, key)) {
            spot->has_key = 1;
            spot->line_start = line - text;
            spot->line_end = next - text;
            spot->value_len = next - eq - 1;
            spot->value = trim(eq + 1, &spot->value_len);
        }
        if (inside)
            spot->section_end = next - text;
    }
}

/* The text of the file (NULL when it can't be read), and where app's key stands in it. */
static char *lookup(const char *name, const char *app, const char *key, struct spot *spot)
{
    char path[PATH_MAX];
    char *text;

    unix_path(name, path);
    text = load(path);
    if (text)
        find(text, app, key, spot);
    else
        spot->has_key = 0;
    return text;
}

/* A line break to write before new lines at pos, when the line there has none. */
static const char *break_before(const char *text, size_t pos)
{
    return pos > 0 && text[pos - 1] != '\n' ? "\n" : "";
}

int WritePrivateProfileString(const char *app, const char *key, const char *value, const char *name)
{
    char path[PATH_MAX];
    char *text;
    struct spot spot;
    FILE *f;
    size_t end;

    unix_path(name, path);
    text = load(path);
    if (!text)
        text = strdup("");
    find(text, app, key, &spot);
    f = fopen(path, "wb");
    if (f) {
        if (spot.has_key) {
            fprintf(f, "%.*s%s=%s\n%s", (int)spot.line_start, text, key, value, text + spot.line_end);
        } else if (spot.has_section) {
            fprintf(f, "%.*s%s%s=%s\n%s", (int)spot.section_end, text, break_before(text, spot.section_end),
                    key, value, text + spot.section_end);
        } else {
            end = strlen(text);
            fprintf(f, "%s%s[%s]\n%s=%s\n", text, break_before(text, end), app, key, value);
        }
    }
    free(text);
    return f && fclose(f) == 0;
}

int GetPrivateProfileString(const char *app, const char *key, const char *def, char *buffer, int size,
                            const char *name)
{
    struct spot spot;
    char *text;
    const char *value = def ? def : "";
    size_t len = strlen(value);

    if (size <= 0)
        return 0;
    text = lookup(name, app, key, &spot);
    if (spot.has_key) {
        value = spot.value;
        len = spot.value_len;
    }
    if (len > (size_t)size - 1)
        len = size - 1;
    memcpy(buffer, value, len);
    buffer[len] = '\0';
    free(text);
    return (int)len;
}

int GetPrivateProfileInt(const char *app, const char *key, int def, const char *name)
{
    struct spot spot;
    char *text = lookup(name, app, key, &spot);
    int result = spot.has_key ? (int)strtol(spot.value, NULL, 10) : def;

    free(text);
    return result;
}
