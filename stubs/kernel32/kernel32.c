/* Stand-in for the two kernel32 profile functions that src/inimodul.vb declares (Windows DLLs
 * can't be had under Mono). Built into libkernel32.so beside each executable; Mono finds it by
 * the name "kernel32". Strings arrive as UTF-8. They do the real INI work: section and key
 * matched without regard to case, the default when missing, truncation to the buffer size,
 * the file or section created, a key's value replaced; '\' is a path separator, as on Windows. */
#define _GNU_SOURCE
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

static FILE *open_ini(const char *file, const char *mode)
{
    char *path = strdup(file);
    for (char *c = path; *c; c++)
        if (*c == '\\') *c = '/';
    FILE *f = fopen(path, mode);
    free(path);
    return f;
}

static char *trim(char *s)
{
    while (isspace((unsigned char)*s)) s++;
    char *e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1])) *--e = 0;
    return s;
}

/* Returns 1 and sets *section when the line is a section header, else 0. */
static int section_of(const char *line, char *buf, const char **section)
{
    strcpy(buf, line);
    char *s = trim(buf), *end;
    if (*s != '[' || !(end = strchr(s, ']'))) return 0;
    *end = 0;
    *section = trim(s + 1);
    return 1;
}

/* Returns the value part when the line holds the key, else NULL. */
static char *value_of(const char *line, char *buf, const char *key)
{
    strcpy(buf, line);
    char *eq = strchr(buf, '=');
    if (!eq) return NULL;
    *eq = 0;
    return strcasecmp(trim(buf), key) == 0 ? trim(eq + 1) : NULL;
}

int GetPrivateProfileString(const char *app, const char *key, const char *def, char *out, int size, const char *file)
{
    char line[4096], buf[4096];
    const char *section, *value = def ? def : "";
    char *found;
    int in = 0;
    FILE *f = open_ini(file, "r");
    if (f) {
        while (fgets(line, sizeof line, f)) {
            if (section_of(line, buf, &section)) in = strcasecmp(section, app) == 0;
            else if (in && (found = value_of(line, buf, key))) { value = found; break; }
        }
        fclose(f);
    }
    if (size <= 0) return 0;
    int n = (int)strlen(value);
    if (n > size - 1) n = size - 1;
    memmove(out, value, n);
    out[n] = 0;
    return n;
}

int WritePrivateProfileStringA(const char *app, const char *key, const char *value, const char *file)
{
    char line[4096], buf[4096], *text = NULL;
    const char *section;
    size_t len = 0;
    int in = 0, done = 0;
    FILE *out = open_memstream(&text, &len), *f = open_ini(file, "r");
    if (f) {
        while (fgets(line, sizeof line, f)) {
            if (section_of(line, buf, &section)) {
                if (in && !done && value) fprintf(out, "%s=%s\n", key, value);
                if (in) done = 1;
                in = strcasecmp(section, app) == 0;
            } else if (in && !done && value_of(line, buf, key)) {
                if (value) fprintf(out, "%s=%s\n", key, value);
                done = 1;
                continue;
            }
            fputs(line, out);
            if (line[strlen(line) - 1] != '\n') fputc('\n', out);
        }
        fclose(f);
    }
    if (!done && value) {
        if (!in) fprintf(out, "[%s]\n", app);
        fprintf(out, "%s=%s\n", key, value);
    }
    fclose(out);
    f = open_ini(file, "w");
    if (f) {
        fwrite(text, 1, len, f);
        fclose(f);
    }
    free(text);
    return f != NULL;
}
