/*
 * Stand-in for the two INI functions of Windows' kernel32.dll that IniFile calls,
 * GetPrivateProfileString and WritePrivateProfileString (mapped one by one in App.config).
 * Sections and keys match regardless of case; "\" in a path is read as "/".
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

static char *unix_path(const char *path)
{
    char *copy = strdup(path), *c;
    for (c = copy; *c; c++)
        if (*c == '\\')
            *c = '/';
    return copy;
}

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

/* Whether line (trimmed) opens the section named section. */
static int is_section(char *line, const char *section)
{
    size_t n = strlen(line);
    if (line[0] != '[' || line[n - 1] != ']')
        return 0;
    line[n - 1] = '\0';
    return strcasecmp(trim(line + 1), section) == 0;
}

/* Whether line is "key = value" for key; *value then points at the value. */
static int is_key(char *line, const char *key, char **value)
{
    char *eq = strchr(line, '=');
    if (eq == NULL)
        return 0;
    *eq = '\0';
    if (strcasecmp(trim(line), key) != 0)
        return 0;
    *value = trim(eq + 1);
    return 1;
}

int GetPrivateProfileString(const char *section, const char *key, const char *def,
                            char *buffer, int size, const char *file)
{
    char line[4096], *value = NULL, *path = unix_path(file);
    const char *found = def ? def : "";
    int in_section = 0, n;
    FILE *f = fopen(path, "r");

    free(path);
    while (f != NULL && fgets(line, sizeof line, f)) {
        char *t = trim(line);
        if (t[0] == '[')
            in_section = is_section(t, section);
        else if (in_section && is_key(t, key, &value)) {
            found = value;
            break;
        }
    }
    n = 0;
    if (size > 0) {
        n = (int)strlen(found);
        if (n > size - 1)
            n = size - 1;
        memmove(buffer, found, n);
        buffer[n] = '\0';
    }
    if (f) fclose(f);
    return n;
}

int WritePrivateProfileString(const char *section, const char *key, const char *value, const char *file)
{
    char line[4096], copy[4096], *old, *ignored, *path = unix_path(file), *tmp;
    int in_section = 0, seen_section = 0, written = 0;
    FILE *in = fopen(path, "r"), *out;

    tmp = malloc(strlen(path) + 5);
    sprintf(tmp, "%s.tmp", path);
    out = fopen(tmp, "w");
    if (out == NULL) {
        if (in) fclose(in);
        free(path); free(tmp);
        return 0;
    }
    while (in != NULL && fgets(line, sizeof line, in)) {
        strcpy(copy, line);
        old = trim(copy);
        if (old[0] == '[') {
            if (in_section && !written) {
                fprintf(out, "%s=%s\n", key, value);
                written = 1;
            }
            in_section = is_section(old, section);
            seen_section |= in_section;
        } else if (in_section && !written && is_key(old, key, &ignored)) {
            fprintf(out, "%s=%s\n", key, value);
            written = 1;
            continue;
        }
        fputs(line, out);
        if (line[strlen(line) - 1] != '\n')
            fputc('\n', out);
    }
    if (!written) {
        if (!seen_section)
            fprintf(out, "[%s]\n", section);
        fprintf(out, "%s=%s\n", key, value);
    }
    if (in) fclose(in);
    fclose(out);
    written = rename(tmp, path) == 0;
    free(path); free(tmp);
    return written;
}
