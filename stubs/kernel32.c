/* Stand-in for kernel32's ini-file calls that cls_IniFile makes (GetPrivateProfileStringA,
   WritePrivateProfileStringA), built to libkernel32.so beside RalviVo.exe. It reads and writes
   the file itself: [section] and key=value lines, names matched without regard to case. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

static char *trim(char *s)
{
    char *end;
    while (isspace((unsigned char)*s)) s++;
    end = s + strlen(s);
    while (end > s && isspace((unsigned char)end[-1])) *--end = 0;
    return s;
}

/* Reads the file into trimmed lines; the path's backslashes become slashes. */
static char **read_lines(const char *file, char **path, int *count)
{
    char **lines = NULL, *line = NULL, *c;
    size_t cap = 0;
    FILE *f;
    *path = strdup(file);
    for (c = *path; *c; c++) if (*c == '\\') *c = '/';
    *count = 0;
    if (!(f = fopen(*path, "r"))) return NULL;
    while (getline(&line, &cap, f) >= 0) {
        lines = realloc(lines, (*count + 1) * sizeof *lines);
        lines[(*count)++] = strdup(trim(line));
    }
    free(line);
    fclose(f);
    return lines;
}

/* The section name of a "[name]" line, or NULL for any other line. */
static char *section_of(char *line)
{
    size_t n = strlen(line);
    if (line[0] != '[' || line[n - 1] != ']') return NULL;
    line[n - 1] = 0;
    return line + 1;
}

/* The value of a "key=value" line when its key is the one asked for, or NULL; cuts the line. */
static char *value_of(char *line, const char *key)
{
    char *eq = strchr(line, '=');
    if (!eq) return NULL;
    *eq = 0;
    return strcasecmp(trim(line), key) == 0 ? trim(eq + 1) : NULL;
}

static void free_lines(char **lines, int count, char *path)
{
    while (count--) free(lines[count]);
    free(lines);
    free(path);
}

int GetPrivateProfileStringA(const char *section, const char *key, const char *def,
                             char *buffer, int size, const char *file)
{
    char *path, *name, *value;
    const char *found = def ? def : "";
    int count, i, in = 0, n;
    char **lines = read_lines(file, &path, &count);
    for (i = 0; i < count; i++) {
        if ((name = section_of(lines[i]))) in = strcasecmp(name, section) == 0;
        else if (in && (value = value_of(lines[i], key))) { found = value; break; }
    }
    n = size > 0 ? (int)strlen(found) : 0;
    if (n > size - 1) n = size - 1;
    if (size > 0) { memcpy(buffer, found, n); buffer[n] = 0; }
    free_lines(lines, count, path);
    return n;
}

/* A NULL key deletes the section, a NULL value the key; all NULL (a flush) does nothing. */
int WritePrivateProfileStringA(const char *section, const char *key, const char *value,
                               const char *file)
{
    char *path, *name, *line;
    int count, i, in = 0, done = 0;
    char **lines;
    FILE *f;
    if (!section) return 1;
    lines = read_lines(file, &path, &count);
    if (!(f = fopen(path, "w"))) { free_lines(lines, count, path); return 0; }
    for (i = 0; i < count; i++) {
        line = strdup(lines[i]);
        if ((name = section_of(line))) {
            if (in && !done && key && value) { fprintf(f, "%s=%s\n", key, value); done = 1; }
            in = strcasecmp(name, section) == 0;
        } else if (in && key && value_of(line, key)) {
            if (value && !done) fprintf(f, "%s=%s\n", key, value);
            done = 1;
            free(line);
            continue;
        }
        free(line);
        if (!(in && !key)) fprintf(f, "%s\n", lines[i]);
    }
    if (key && value && !done) {
        if (!in) fprintf(f, "[%s]\n", section);
        fprintf(f, "%s=%s\n", key, value);
    }
    fclose(f);
    free_lines(lines, count, path);
    return 1;
}
