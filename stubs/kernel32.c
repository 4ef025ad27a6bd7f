/* Stand-in for the two INI-file functions of Windows' kernel32.dll that MSGView declares,
 * GetPrivateProfileStringA and WritePrivateProfileStringA. The build compiles it into
 * libkernel32.so beside NB12MSG.exe, where Mono finds it for "kernel32". It reads and writes
 * real INI files; a backslash in the path is a path separator. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

static FILE *open_ini(const char *path, const char *mode)
{
    char name[4096];
    size_t i;
    for (i = 0; path[i] && i < sizeof name - 1; i++)
        name[i] = path[i] == '\\' ? '/' : path[i];
    name[i] = '\0';
    return fopen(name, mode);
}

static char *trim(char *s)
{
    char *end = s + strlen(s);
    while (isspace((unsigned char)*s)) s++;
    while (end > s && isspace((unsigned char)end[-1])) *--end = '\0';
    return s;
}

/* Reads a line as "[section]" (sets *section) or "key=value" (sets *key and *value). */
static void parse(char *line, char **section, char **key, char **value)
{
    char *s = trim(line), *eq;
    *section = *key = *value = NULL;
    if (*s == '[' && strchr(s, ']')) {
        *strchr(s, ']') = '\0';
        *section = trim(s + 1);
    } else if ((eq = strchr(s, '=')) != NULL) {
        *eq = '\0';
        *key = trim(s);
        *value = trim(eq + 1);
    }
}

unsigned int GetPrivateProfileStringA(const char *app, const char *key, const char *def,
                                      char *ret, unsigned int size, const char *file)
{
    FILE *f;
    char line[4096], *sec, *k, *v;
    const char *found = def ? def : "";
    int in_app = 0;
    size_t n;
    if (size == 0) return 0;
    f = open_ini(file, "r");
    while (f && fgets(line, sizeof line, f)) {
        parse(line, &sec, &k, &v);
        if (sec) in_app = strcasecmp(sec, app) == 0;
        else if (k && in_app && strcasecmp(k, key) == 0) { found = v; break; }
    }
    n = strlen(found);
    if (n > size - 1) n = size - 1;
    memcpy(ret, found, n);
    ret[n] = '\0';
    if (f) fclose(f);
    return (unsigned int)n;
}

unsigned int WritePrivateProfileStringA(const char *app, const char *key, const char *value,
                                        const char *file)
{
    FILE *f = open_ini(file, "r");
    char **lines = NULL, line[4096], copy[4096], *sec, *k, *v;
    size_t count = 0, i, at = (size_t)-1;
    int in_app = 0, seen_app = 0;
    while (f && fgets(line, sizeof line, f)) {
        lines = realloc(lines, (count + 1) * sizeof *lines);
        lines[count] = strdup(line);
        strcpy(copy, line);
        parse(copy, &sec, &k, &v);
        if (sec) {
            if (in_app && at == (size_t)-1) at = count;   /* add the key at the section's end */
            in_app = strcasecmp(sec, app) == 0;
            seen_app |= in_app;
        } else if (k && in_app && strcasecmp(k, key) == 0) {
            free(lines[count]);
            lines[count] = NULL;                            /* the key's line is replaced */
            at = count;
        }
        count++;
    }
    if (f) fclose(f);
    if (in_app && at == (size_t)-1) at = count;
    if (!(f = open_ini(file, "w"))) return 0;
    for (i = 0; i <= count; i++) {
        if (i == at) fprintf(f, "%s=%s\n", key, value);
        if (i < count && lines[i]) {
            fputs(lines[i], f);
            if (!strchr(lines[i], '\n')) fputc('\n', f);
        }
        if (i < count) free(lines[i]);
    }
    if (!seen_app) fprintf(f, "[%s]\n%s=%s\n", app, key, value);
    free(lines);
    return fclose(f) == 0;
}
