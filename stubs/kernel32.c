/* Stand-in for the two profile functions of the Windows kernel32.dll that src/INI.vb calls,
 * working on a real INI file. Built as libkernel32.so beside the program, where Mono finds it.
 * A bare file name is looked up in the folder named by WINDIR (the Windows directory), else in
 * the current folder. Sections and keys match without regard to case. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

static void ini_path(const char *name, char *path, size_t size)
{
    const char *dir = getenv("WINDIR");
    if (strchr(name, '/') || strchr(name, '\\') || !dir || !*dir)
        snprintf(path, size, "%s", name);
    else
        snprintf(path, size, "%s/%s", dir, name);
}

static char *read_all(const char *path)
{
    FILE *f = fopen(path, "rb");
    char *text;
    long n;
    if (!f)
        return calloc(1, 1);
    fseek(f, 0, SEEK_END);
    n = ftell(f);
    rewind(f);
    text = calloc(n + 1, 1);
    n = fread(text, 1, n, f);
    text[n] = 0;
    fclose(f);
    return text;
}

static char *trim(char *s)
{
    char *end = s + strlen(s);
    while (isspace((unsigned char)*s))
        s++;
    while (end > s && isspace((unsigned char)end[-1]))
        *--end = 0;
    return s;
}

/* Walks the lines of text. For the line of key in section app it sets *line_start and *line_end
 * and returns 1; else returns 0 and sets *line_end where a new key of the section goes (the end
 * of its last line), or to NULL when the section is missing. */
static int find_key(const char *text, const char *app, const char *key,
                    const char **line_start, const char **line_end)
{
    const char *p = text;
    int in_app = 0;
    *line_end = NULL;
    while (*p) {
        const char *eol = strchr(p, '\n');
        size_t len = eol ? (size_t)(eol - p) + 1 : strlen(p);
        char buf[4096], *s, *eq;
        snprintf(buf, sizeof buf, "%.*s", (int)(len < sizeof buf ? len : sizeof buf - 1), p);
        s = trim(buf);
        if (*s == '[') {
            char *close = strchr(s, ']');
            if (close)
                *close = 0;
            in_app = strcasecmp(trim(s + 1), app) == 0;
            if (in_app)
                *line_end = p + len;
        } else if (in_app) {
            if (*s)
                *line_end = p + len;
            eq = strchr(s, '=');
            if (eq) {
                *eq = 0;
                if (strcasecmp(trim(s), key) == 0) {
                    *line_start = p;
                    return 1;
                }
            }
        }
        p += len;
    }
    return 0;
}

int GetPrivateProfileString(const char *app, const char *key, const char *def,
                            char *out, int size, const char *file)
{
    char path[4096], *text, *line = NULL;
    const char *start, *end, *value = def ? def : "";
    int n;
    if (size <= 0)
        return 0;
    ini_path(file, path, sizeof path);
    text = read_all(path);
    if (find_key(text, app, key, &start, &end)) {
        line = strndup(start, end - start);
        value = trim(strchr(line, '=') + 1);
    }
    n = snprintf(out, size, "%s", value);
    free(line);
    free(text);
    return n < size ? n : size - 1;
}

/* A NULL value removes the key, as the real function does. */
int WritePrivateProfileString(const char *app, const char *key, const char *value, const char *file)
{
    char path[4096], *text;
    const char *start = NULL, *end;
    FILE *f;
    int found;
    ini_path(file, path, sizeof path);
    text = read_all(path);
    found = find_key(text, app, key, &start, &end);
    f = fopen(path, "wb");
    if (!f) {
        free(text);
        return 0;
    }
    if (found) {
        fwrite(text, 1, start - text, f);
        if (value)
            fprintf(f, "%s=%s\r\n", key, value);
        fputs(end, f);
    } else if (end) {
        fwrite(text, 1, end - text, f);
        if (end > text && end[-1] != '\n')
            fputs("\r\n", f);
        if (value)
            fprintf(f, "%s=%s\r\n", key, value);
        fputs(end, f);
    } else {
        fputs(text, f);
        if (value)
            fprintf(f, "[%s]\r\n%s=%s\r\n", app, key, value);
    }
    fclose(f);
    free(text);
    return 1;
}
