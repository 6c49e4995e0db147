/*
 * Stand-in for the Windows kernel32 entry GetPrivateProfileStringA, for running JRAKJGET under
 * Mono on Linux, where there is no kernel32. Get_Stat (src/frm_Main.5.vb) reads stat.ini through
 * it; App.config maps the DLL name with <dllmap dll="kernel32" target="libkernel32ini.so" />.
 * This library exports that one entry and nothing else.
 *
 * Build: gcc -shared -fPIC -O2 -o libkernel32ini.so GetPrivateProfileString.c
 *
 * int GetPrivateProfileStringA(app, key, def, ret, size, file)
 *   Reads the INI file (a backslash in the path is taken as a separator '/'), finds the first
 *   [app] section and in it the first key=value line, section and key matched case-insensitively
 *   with surrounding blanks trimmed. The value has surrounding blanks trimmed. It is copied into
 *   ret with its terminating NUL, cut to size-1 characters; the return value is the number of
 *   characters copied without the NUL. When the file, section or key is missing, def is copied
 *   the same way (a NULL def counts as ""). Bytes are copied as they are (ANSI / Shift_JIS).
 */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

static char *trim(char *s)
{
    char *e;
    while (*s == ' ' || *s == '\t')
        s++;
    e = s + strlen(s);
    while (e > s && (e[-1] == ' ' || e[-1] == '\t' || e[-1] == '\r' || e[-1] == '\n'))
        e--;
    *e = '\0';
    return s;
}

static int same(const char *a, const char *b)
{
    while (*a && *b) {
        if (tolower((unsigned char)*a) != tolower((unsigned char)*b))
            return 0;
        a++;
        b++;
    }
    return *a == *b;
}

static int put(char *ret, int size, const char *value)
{
    int n = (int)strlen(value);
    if (ret == NULL || size <= 0)
        return 0;
    if (n > size - 1)
        n = size - 1;
    memcpy(ret, value, (size_t)n);
    ret[n] = '\0';
    return n;
}

/* Looks the key up; on a hit copies the value into ret and returns 1. */
static int lookup(const char *app, const char *key, char *ret, int size, const char *file,
                  int *copied)
{
    char *path, *p, *line = NULL, *s, *eq, *value;
    size_t cap = 0;
    FILE *f;
    int in_section = 0, found = 0;

    path = strdup(file);
    if (path == NULL)
        return 0;
    for (p = path; *p; p++)
        if (*p == '\\')
            *p = '/';
    f = fopen(path, "rb");
    free(path);
    if (f == NULL)
        return 0;

    while (!found && getline(&line, &cap, f) != -1) {
        s = trim(line);
        if (*s == '[') {
            char *close = strchr(s, ']');
            if (close == NULL)
                continue;
            *close = '\0';
            in_section = same(trim(s + 1), app);
            continue;
        }
        if (!in_section)
            continue;
        eq = strchr(s, '=');
        if (eq == NULL)
            continue;
        *eq = '\0';
        if (!same(trim(s), key))
            continue;
        value = trim(eq + 1);
        *copied = put(ret, size, value);
        found = 1;
    }
    free(line);
    fclose(f);
    return found;
}

int GetPrivateProfileStringA(const char *app, const char *key, const char *def, char *ret,
                             int size, const char *file)
{
    int copied = 0;

    if (file != NULL && lookup(app, key, ret, size, file, &copied))
        return copied;
    return put(ret, size, def != NULL ? def : "");
}
