/* Stand-in for the one Windows API that poscad declares from "kernel32":
 * GetPrivateProfileStringA, reading an INI file for real. Built as libkernel32.so beside
 * poscad.exe, where Mono looks for the library. Sections and keys match without regard to case,
 * values are trimmed, backslashes in the path are folder separators; the default is copied when
 * the file, section or key is missing. At most nSize - 1 characters are copied, and the count
 * copied is returned. */
#include <stdio.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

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

static unsigned int copy_out(const char *value, char *out, unsigned int size)
{
    size_t n = strlen(value);
    if (size == 0)
        return 0;
    if (n > size - 1)
        n = size - 1;
    memcpy(out, value, n);
    out[n] = '\0';
    return (unsigned int)n;
}

unsigned int GetPrivateProfileStringA(const char *app, const char *key, const char *def,
                                      char *out, unsigned int size, const char *file)
{
    char path[4096], line[4096];
    char *p, *s, *eq;
    int in_section = 0;
    FILE *f;

    if (def == NULL)
        def = "";
    copy_out(file ? file : "", path, sizeof path);
    for (p = path; *p; p++)
        if (*p == '\\')
            *p = '/';
    f = fopen(path, "r");
    if (f == NULL || app == NULL || key == NULL) {
        if (f != NULL)
            fclose(f);
        return copy_out(def, out, size);
    }
    while (fgets(line, sizeof line, f) != NULL) {
        s = trim(line);
        if (*s == '[') {
            p = strchr(s, ']');
            if (p != NULL)
                *p = '\0';
            in_section = strcasecmp(trim(s + 1), app) == 0;
        } else if (in_section && (eq = strchr(s, '=')) != NULL) {
            *eq = '\0';
            if (strcasecmp(trim(s), key) == 0) {
                fclose(f);
                return copy_out(trim(eq + 1), out, size);
            }
        }
    }
    fclose(f);
    return copy_out(def, out, size);
}
