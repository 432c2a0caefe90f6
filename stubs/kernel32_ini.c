/*
 * Stand-in for the two profile functions of Windows' KERNEL32.DLL that Ini_Access declares,
 * GetPrivateProfileString and WritePrivateProfileString, for Mono off Windows. The program's
 * config maps KERNEL32.DLL to this library (stubs/App.config). As on Windows, sections and keys
 * match without regard to case, a missing key gives the default, a write replaces the key's value
 * or adds the key, and the section too, when missing. The file name may hold backslashes.
 */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

typedef struct { char **line; int n; } Lines;

static void unix_path(const char *name, char *path, size_t size)
{
    size_t i;
    for (i = 0; name[i] && i < size - 1; i++)
        path[i] = name[i] == '\\' ? '/' : name[i];
    path[i] = 0;
}

static void read_lines(const char *name, Lines *l)
{
    char path[4096], *buf = NULL;
    size_t cap = 0;
    ssize_t len;
    FILE *f;

    l->line = NULL;
    l->n = 0;
    unix_path(name, path, sizeof path);
    if (!(f = fopen(path, "r")))
        return;
    while ((len = getline(&buf, &cap, f)) >= 0) {
        while (len > 0 && (buf[len - 1] == '\n' || buf[len - 1] == '\r'))
            buf[--len] = 0;
        l->line = realloc(l->line, (l->n + 1) * sizeof(char *));
        l->line[l->n++] = strdup(buf);
    }
    free(buf);
    fclose(f);
}

static void free_lines(Lines *l)
{
    while (l->n > 0)
        free(l->line[--l->n]);
    free(l->line);
}

/* Length of s without the white space at its end. */
static size_t trimmed(const char *s, size_t len)
{
    while (len > 0 && isspace((unsigned char)s[len - 1]))
        len--;
    return len;
}

static const char *skip_space(const char *s)
{
    while (isspace((unsigned char)*s))
        s++;
    return s;
}

/* Compares the text s[0..len) with name, trimmed and without regard to case. */
static int same_name(const char *s, size_t len, const char *name)
{
    const char *t = skip_space(s);
    len = trimmed(t, len - (size_t)(t - s));
    return len == strlen(name) && strncasecmp(t, name, len) == 0;
}

static int is_header(const char *line)
{
    return *skip_space(line) == '[';
}

static int is_section(const char *line, const char *app)
{
    const char *s = skip_space(line), *end;
    if (*s != '[' || !(end = strchr(s, ']')))
        return 0;
    return same_name(s + 1, (size_t)(end - s - 1), app);
}

/* The value of line when its key is key, else NULL. */
static const char *key_value(const char *line, const char *key)
{
    const char *eq = strchr(line, '=');
    if (!eq || is_header(line) || !same_name(line, (size_t)(eq - line), key))
        return NULL;
    return skip_space(eq + 1);
}

/* Finds section app and, inside it, key. *sec is the header's line or -1, *end the line after
   the section's last line that is not blank, and the key's line is returned, or -1. */
static int find(Lines *l, const char *app, const char *key, int *sec, int *end)
{
    int i;
    *sec = *end = -1;
    for (i = 0; i < l->n; i++) {
        if (*sec < 0) {
            if (is_section(l->line[i], app))
                *sec = *end = i, (*end)++;
        } else if (is_header(l->line[i])) {
            break;
        } else if (key_value(l->line[i], key)) {
            return i;
        } else if (*skip_space(l->line[i])) {
            *end = i + 1;
        }
    }
    return -1;
}

int GetPrivateProfileString(const char *app, const char *key, const char *def, char *ret,
                            int size, const char *file)
{
    Lines l;
    int sec, end, at;
    const char *value = def ? def : "";
    size_t len;

    read_lines(file, &l);
    at = find(&l, app, key, &sec, &end);
    if (at >= 0)
        value = key_value(l.line[at], key);
    len = trimmed(value, strlen(value));
    if (size <= 0)
        len = 0;
    else if (len > (size_t)size - 1)
        len = (size_t)size - 1;
    memcpy(ret, value, len);
    if (size > 0)
        ret[len] = 0;
    free_lines(&l);
    return (int)len;
}

int WritePrivateProfileString(const char *app, const char *key, const char *value,
                              const char *file)
{
    Lines l;
    int sec, end, at, i;
    char path[4096];
    FILE *f;

    read_lines(file, &l);
    at = find(&l, app, key, &sec, &end);
    unix_path(file, path, sizeof path);
    if (!(f = fopen(path, "w"))) {
        free_lines(&l);
        return 0;
    }
    for (i = 0; i < l.n; i++) {
        if (i == end && at < 0)
            fprintf(f, "%s=%s\r\n", key, value);
        if (i == at)
            fprintf(f, "%s=%s\r\n", key, value);
        else
            fprintf(f, "%s\r\n", l.line[i]);
    }
    if (sec < 0)
        fprintf(f, "[%s]\r\n", app);
    if (at < 0 && (sec < 0 || end == l.n))
        fprintf(f, "%s=%s\r\n", key, value);
    fclose(f);
    free_lines(&l);
    return 1;
}
