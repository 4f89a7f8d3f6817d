/* Stand-in for the Windows kernel32 call GetPrivateProfileStringA, as Weather.ReadINI declares it:
   reads the INI file, finds the section and the key without regard to case, and copies the value, less
   any quotes around it, or the default when either is missing, into the buffer, cut to size - 1 bytes
   and ended with a nul. A Windows path not found as it is is tried with its backslashes as slashes.
   Returns the length copied. Built with gcc into libkernel32.so beside each assembly. */
#include <ctype.h>
#include <stdio.h>
#include <string.h>
#include <strings.h>

static char *trim(char *s)
{
    char *e;
    while (isspace((unsigned char)*s)) s++;
    e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1])) *--e = 0;
    return s;
}

int GetPrivateProfileStringA(const char *section, const char *key, const char *def, char *buf, int size,
                             const char *file)
{
    char line[1024], path[1024], *s, *eq;
    const char *value = def ? def : "";
    int in = 0, n;
    FILE *f;

    snprintf(path, sizeof path, "%s", file);
    for (s = path; (s = strchr(s, '\\')) != NULL; ) *s = '/';
    if ((f = fopen(file, "r")) == NULL) f = fopen(path, "r");

    while (f && fgets(line, sizeof line, f)) {
        s = trim(line);
        if (*s == '[') {
            if ((eq = strchr(s, ']')) != NULL) *eq = 0;
            in = strcasecmp(trim(s + 1), section) == 0;
        } else if (in && (eq = strchr(s, '=')) != NULL) {
            *eq = 0;
            if (strcasecmp(trim(s), key) == 0) {
                s = trim(eq + 1);
                n = (int)strlen(s);
                /* A value in quotes comes back without them. */
                if (n >= 2 && (*s == '"' || *s == '\'') && s[n - 1] == *s) {
                    s[n - 1] = 0;
                    s++;
                }
                value = s;
                break;
            }
        }
    }
    n = (int)strlen(value);
    if (n > size - 1) n = size - 1;
    memcpy(buf, value, n);
    buf[n] = 0;
    if (f) fclose(f);
    return n;
}
