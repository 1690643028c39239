/* Stand-in for Windows' kernel32 profile functions on Linux: GetPrivateProfileStringA and
 * WritePrivateProfileStringA, the two that Form1's GetINI and WriteINI declare. Built as
 * libkernel32.so beside RallaLio.exe, where Mono looks for "kernel32". Text is UTF-8; the path
 * may use backslashes; section and key names match without regard to case, as on Windows. */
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

/* Reads the whole file; NULL when it can't be opened. */
static char *read_all(const char *path)
{
    char *local = unix_path(path), *text = NULL;
    FILE *f = fopen(local, "rb");
    long n;
    free(local);
    if (!f) return NULL;
    fseek(f, 0, SEEK_END);
    n = ftell(f);
    fseek(f, 0, SEEK_SET);
    text = malloc(n + 1);
    n = (long)fread(text, 1, n, f);
    text[n] = 0;
    fclose(f);
    return text;
}

/* Copies the trimmed part of [start, end) into out. */
static void trimmed(const char *start, const char *end, char *out)
{
    while (start < end && isspace((unsigned char)*start)) start++;
    while (end > start && isspace((unsigned char)end[-1])) end--;
    memcpy(out, start, end - start);
    out[end - start] = 0;
}

/* Kinds of line: 0 other, 1 section header (name in name), 2 key (name, value). */
static int parse_line(const char *line, const char *end, char *name, char *value)
{
    const char *eq;
    trimmed(line, end, name);
    if (name[0] == '[') {
        char *close = strchr(name, ']');
        if (!close) return 0;
        trimmed(name + 1, close, value);
        strcpy(name, value);
        return 1;
    }
    if (name[0] == ';' || !(eq = memchr(line, '=', end - line))) return 0;
    trimmed(eq + 1, end, value);
    trimmed(line, eq, name);
    return 2;
}

/* Finds the key in the section. Returns 1 and sets the key line's bounds when it is there;
 * *section_end is where a new key of the section goes (NULL when there is no such section). */
static int find_key(char *text, const char *section, const char *key, char **line_start,
                    char **line_end, char **section_end, char *value)
{
    char *line = text, *end, *name = malloc(strlen(text) + 1), *val = malloc(strlen(text) + 1);
    int in_section = 0, found = 0, kind;
    *section_end = NULL;
    while (*line && !found) {
        end = strchr(line, '\n');
        if (!end) end = line + strlen(line);
        kind = parse_line(line, end, name, val);
        if (kind == 1) in_section = strcasecmp(name, section) == 0;
        if (in_section && kind == 2 && strcasecmp(name, key) == 0) {
            strcpy(value, val);
            *line_start = line;
            *line_end = end;
            found = 1;
        }
        if (in_section && kind != 0) *section_end = *end ? end + 1 : end;
        line = *end ? end + 1 : end;
    }
    free(name);
    free(val);
    return found;
}

int GetPrivateProfileStringA(const char *section, const char *key, const char *def,
                             char *buffer, int size, const char *path)
{
    char *text = read_all(path), *value, *start, *end, *section_end;
    const char *result = def ? def : "";
    int n;
    value = malloc((text ? strlen(text) : 0) + 1);
    if (text && find_key(text, section, key, &start, &end, &section_end, value))
        result = value;
    n = (int)strlen(result);
    if (n > size - 1) n = size - 1;
    memcpy(buffer, result, n);
    buffer[n] = 0;
    free(value);
    free(text);
    return n;
}

int WritePrivateProfileStringA(const char *section, const char *key, const char *value,
                               const char *path)
{
    char *text = read_all(path), *old, *start, *end, *section_end, *local;
    FILE *f;
    int ok;
    if (!text) text = strdup("");
    old = malloc(strlen(text) + 1);
    local = unix_path(path);
    f = fopen(local, "wb");
    free(local);
    if (!f) {
        free(old);
        free(text);
        return 0;
    }
    if (find_key(text, section, key, &start, &end, &section_end, old)) {
        /* The key's line is replaced where it stands. */
        fwrite(text, 1, start - text, f);
        fprintf(f, "%s=%s%s", key, value, end[-1] == '\r' ? "\r" : "");
        fputs(end, f);
    } else if (section_end) {
        /* The section is there: the key goes after its last entry. */
        fwrite(text, 1, section_end - text, f);
        if (section_end > text && section_end[-1] != '\n') fputs("\r\n", f);
        fprintf(f, "%s=%s\r\n", key, value);
        fputs(section_end, f);
    } else {
        fputs(text, f);
        if (*text && text[strlen(text) - 1] != '\n') fputs("\r\n", f);
        fprintf(f, "[%s]\r\n%s=%s\r\n", section, key, value);
    }
    ok = fclose(f) == 0;
    free(old);
    free(text);
    return ok;
}
