/*
 * Stand-in for KERNEL32.DLL's profile API, as modIniFile calls it, for Mono off Windows.
 * Built as libKERNEL32.DLL.so. GetPrivateProfileString and WritePrivateProfileString read and
 * write a real INI file: section and key names match without regard to case, a missing file,
 * section or key gives the default, and a write replaces the key or adds it (and its section),
 * creating the file when missing. A '\' in the path is read as '/'. Text passes through as the
 * bytes Mono hands over (UTF-8).
 */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

#define MAX_LINES 4096
#define MAX_LINE 4096

static void unix_path(const char *src, char *dst, size_t size)
{
    size_t i;
    for (i = 0; src[i] && i + 1 < size; i++)
        dst[i] = src[i] == '\\' ? '/' : src[i];
    dst[i] = '\0';
}

/* Trims the white space around s in place and returns the start. */
static char *trim(char *s)
{
    char *end;
    while (isspace((unsigned char)*s))
        s++;
    end = s + strlen(s);
    while (end > s && isspace((unsigned char)end[-1]))
        *--end = '\0';
    return s;
}

/* Reads the file into lines without their line ends; returns the count, or -1 with no file. */
static int read_lines(const char *path, char **lines)
{
    char buf[MAX_LINE];
    int n = 0;
    FILE *f = fopen(path, "rb");
    if (!f)
        return -1;
    while (n < MAX_LINES && fgets(buf, sizeof buf, f)) {
        buf[strcspn(buf, "\r\n")] = '\0';
        lines[n++] = strdup(buf);
    }
    fclose(f);
    return n;
}

/* True when line is a section header. */
static int is_header(const char *line)
{
    while (isspace((unsigned char)*line))
        line++;
    return *line == '[';
}

/* True when line is the header of section app. */
static int is_section(const char *line, const char *app)
{
    char buf[MAX_LINE], *s, *close;
    strncpy(buf, line, sizeof buf - 1);
    buf[sizeof buf - 1] = '\0';
    s = trim(buf);
    if (*s != '[' || !(close = strchr(s, ']')))
        return 0;
    *close = '\0';
    return strcasecmp(trim(s + 1), app) == 0;
}

/* When line sets key, returns the start of its value inside line; otherwise NULL. */
static const char *key_value(const char *line, const char *key)
{
    char name[MAX_LINE];
    const char *eq = strchr(line, '=');
    size_t len;
    if (!eq || (size_t)(eq - line) >= sizeof name)
        return NULL;
    len = (size_t)(eq - line);
    memcpy(name, line, len);
    name[len] = '\0';
    return strcasecmp(trim(name), key) == 0 ? eq + 1 : NULL;
}

static void free_lines(char **lines, int n)
{
    while (n > 0)
        free(lines[--n]);
}

/* Copies src into the caller's buffer of size bytes, cut at a whole UTF-8 character. */
static int copy_out(const char *src, char *dst, int size)
{
    int len = (int)strlen(src);
    if (size <= 0)
        return 0;
    if (len > size - 1) {
        len = size - 1;
        while (len > 0 && ((unsigned char)src[len] & 0xC0) == 0x80)
            len--;
    }
    memcpy(dst, src, (size_t)len);
    dst[len] = '\0';
    return len;
}

int GetPrivateProfileString(const char *app, const char *key, const char *def,
                            char *ret, int size, const char *file)
{
    static char *lines[MAX_LINES];
    char path[MAX_LINE], value[MAX_LINE];
    const char *found = NULL, *v;
    int n, i, in_section = 0, len;

    unix_path(file, path, sizeof path);
    n = read_lines(path, lines);
    for (i = 0; i < n && !found; i++) {
        if (is_header(lines[i]))
            in_section = is_section(lines[i], app);
        else if (in_section && (v = key_value(lines[i], key)) != NULL)
            found = v;
    }
    if (found) {
        strncpy(value, found, sizeof value - 1);
        value[sizeof value - 1] = '\0';
        len = copy_out(trim(value), ret, size);
    } else {
        len = copy_out(def ? def : "", ret, size);
    }
    free_lines(lines, n);
    return len;
}

int WritePrivateProfileString(const char *app, const char *key, const char *str, const char *file)
{
    static char *lines[MAX_LINES];
    char path[MAX_LINE], tmp[MAX_LINE];
    int n, i, section = -1, last = -1, hit = -1;
    FILE *f;

    unix_path(file, path, sizeof path);
    n = read_lines(path, lines);
    if (n < 0)
        n = 0;
    for (i = 0; i < n; i++) {
        if (is_header(lines[i])) {
            if (section >= 0)
                break;
            if (is_section(lines[i], app))
                section = last = i;
        } else if (section >= 0) {
            strcpy(tmp, lines[i]);
            if (*trim(tmp))
                last = i;
            if (hit < 0 && key_value(lines[i], key))
                hit = i;
        }
    }
    if (!(f = fopen(path, "wb"))) {
        free_lines(lines, n);
        return 0;
    }
    for (i = 0; i < n; i++) {
        if (i == hit) {
            if (str)
                fprintf(f, "%s=%s\r\n", key, str);
        } else {
            fprintf(f, "%s\r\n", lines[i]);
        }
        if (i == last && hit < 0 && str)
            fprintf(f, "%s=%s\r\n", key, str);
    }
    if (section < 0 && str)
        fprintf(f, "[%s]\r\n%s=%s\r\n", app, key, str);
    fclose(f);
    free_lines(lines, n);
    return 1;
}
