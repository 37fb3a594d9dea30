/* Stand-in for the two private-profile functions of Windows' kernel32 that the program declares:
   GetPrivateProfileStringA and WritePrivateProfileStringA. They read and write a real INI file:
   [section] lines and key=value lines, names matched ignoring case. Mono loads this library as
   libkernel32.so from the folder of the .exe. Paths arrive in Windows form, so '\' becomes '/'. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

#define MAX_LINES 4096
#define MAX_LINE 2048

static void to_unix_path(const char *in, char *out, size_t size) {
    size_t i;
    for (i = 0; in[i] && i < size - 1; i++) out[i] = in[i] == '\\' ? '/' : in[i];
    out[i] = 0;
}

static char *trim(char *s) {
    char *end;
    while (isspace((unsigned char)*s)) s++;
    end = s + strlen(s);
    while (end > s && isspace((unsigned char)end[-1])) *--end = 0;
    return s;
}

/* Reads the file into lines; returns the count, or -1 when it can't be opened. */
static int read_lines(const char *file, char lines[][MAX_LINE]) {
    char path[1024];
    FILE *f;
    int n = 0;
    to_unix_path(file, path, sizeof path);
    f = fopen(path, "r");
    if (!f) return -1;
    while (n < MAX_LINES && fgets(lines[n], MAX_LINE, f)) {
        lines[n][strcspn(lines[n], "\r\n")] = 0;
        n++;
    }
    fclose(f);
    return n;
}

/* The section name of a "[name]" line, written to out; 0 when the line is no section. */
static int section_of(const char *line, char *out) {
    char copy[MAX_LINE], *s, *end;
    strcpy(copy, line);
    s = trim(copy);
    if (*s != '[' || !(end = strchr(s, ']'))) return 0;
    *end = 0;
    strcpy(out, trim(s + 1));
    return 1;
}

/* The key of a "key=value" line, written to key, and its value; 0 when the line has no '='. */
static int key_of(const char *line, char *key, char **value) {
    static char copy[MAX_LINE];
    char *eq;
    strcpy(copy, line);
    if (copy[0] == ';' || !(eq = strchr(copy, '='))) return 0;
    *eq = 0;
    strcpy(key, trim(copy));
    *value = trim(eq + 1);
    return 1;
}

/* Appends a name to a list of names each ended by a null character. */
static void append_name(char *out, unsigned size, unsigned *len, const char *name) {
    size_t n = strlen(name);
    if (*len + n + 2 > size) return;
    memcpy(out + *len, name, n + 1);
    *len += (unsigned)n + 1;
}

int GetPrivateProfileStringA(const char *section, const char *key, const char *def,
                             char *out, unsigned size, const char *file) {
    static char lines[MAX_LINES][MAX_LINE];
    char current[MAX_LINE] = "", name[MAX_LINE], *value;
    unsigned len = 0;
    int n = read_lines(file, lines), i, in_section = 0;
    if (size == 0) return 0;
    out[0] = 0;
    for (i = 0; i < n; i++) {
        if (section_of(lines[i], current)) {
            in_section = section && strcasecmp(current, section) == 0;
            if (!section) append_name(out, size, &len, current);
            continue;
        }
        if (!in_section || !key_of(lines[i], name, &value)) continue;
        if (!key) {
            append_name(out, size, &len, name);
        } else if (strcasecmp(name, key) == 0) {
            strncpy(out, value, size - 1);
            out[size - 1] = 0;
            return (int)strlen(out);
        }
    }
    if (!section || !key) {
        if (len < size) out[len] = 0;
        return (int)len;
    }
    strncpy(out, def ? def : "", size - 1);
    out[size - 1] = 0;
    return (int)strlen(out);
}

/* A null key removes the section; a null value removes the key. */
int WritePrivateProfileStringA(const char *section, const char *key, const char *value, const char *file) {
    static char lines[MAX_LINES][MAX_LINE];
    char path[1024], current[MAX_LINE], name[MAX_LINE], *old;
    int n = read_lines(file, lines), i, in_section = 0, found_section = 0, done = 0;
    FILE *f;
    if (!section) return 0;
    if (n < 0) n = 0;
    to_unix_path(file, path, sizeof path);
    if (!(f = fopen(path, "w"))) return 0;
    for (i = 0; i < n; i++) {
        if (section_of(lines[i], current)) {
            if (in_section && !done && key && value) {
                fprintf(f, "%s=%s\n", key, value);
                done = 1;
            }
            in_section = strcasecmp(current, section) == 0;
            found_section |= in_section;
            if (in_section && !key) continue;
        } else if (in_section) {
            if (!key) continue;
            if (key_of(lines[i], name, &old) && strcasecmp(name, key) == 0) {
                if (value && !done) fprintf(f, "%s=%s\n", key, value);
                done = 1;
                continue;
            }
        }
        fprintf(f, "%s\n", lines[i]);
    }
    if (key && value && !done) {
        if (!found_section) fprintf(f, "[%s]\n", section);
        fprintf(f, "%s=%s\n", key, value);
    }
    fclose(f);
    return 1;
}
