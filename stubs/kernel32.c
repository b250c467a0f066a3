/* Stand-in for Windows' kernel32 under Mono: the two INI calls that Form2 declares,
   working on the file that they name (a backslash in its name separates folders). */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

static char *unix_path(const char *file)
{
    char *path = strdup(file), *c;
    for (c = path; *c; c++)
        if (*c == '\\') *c = '/';
    return path;
}

static char *read_all(const char *path)
{
    FILE *f = fopen(path, "rb");
    long n;
    char *text;
    if (!f) return NULL;
    fseek(f, 0, SEEK_END);
    n = ftell(f);
    rewind(f);
    text = calloc(n + 1, 1);
    n = fread(text, 1, n, f);
    fclose(f);
    return text;
}

/* Looks at one line: a [section] header sets *is_section and *match to whether it is the
   section; a key line sets *match to whether its name is the key. *len gets the length of the
   line's text; the return is where the next line starts. */
static char *look(char *line, const char *section, const char *key, int *is_section, int *match, size_t *len)
{
    size_t name;
    *len = strcspn(line, "\r\n");
    *is_section = line[0] == '[';
    if (*is_section) {
        name = strcspn(line + 1, "]\r\n");
        *match = name == strlen(section) && strncasecmp(line + 1, section, name) == 0;
    } else {
        name = strcspn(line, "=\r\n");
        *match = line[name] == '=' && name == strlen(key) && strncasecmp(line, key, name) == 0;
    }
    line += *len;
    if (*line == '\r') line++;
    if (*line == '\n') line++;
    return line;
}

int GetPrivateProfileStringA(const char *section, const char *key, const char *def,
                             char *buffer, int size, const char *file)
{
    char *path = unix_path(file), *text = read_all(path), *line = text, *next;
    const char *value = def;
    size_t len = strlen(def), n;
    int in_section = 0, is_section, match;
    while (line && *line) {
        next = look(line, section, key, &is_section, &match, &n);
        if (is_section)
            in_section = match;
        else if (in_section && match) {
            value = line + strlen(key) + 1;
            len = n - strlen(key) - 1;
            break;
        }
        line = next;
    }
    if (len > (size_t)size - 1) len = size - 1;
    memcpy(buffer, value, len);
    buffer[len] = '\0';
    free(text);
    free(path);
    return (int)len;
}

int WritePrivateProfileStringA(const char *section, const char *key, const char *value, const char *file)
{
    char *path = unix_path(file), *text = read_all(path), *line = text, *next;
    FILE *f = fopen(path, "wb");
    size_t n;
    int in_section = 0, done = 0, is_section, match;
    free(path);
    if (!f) {
        free(text);
        return 0;
    }
    for (; line && *line; line = next) {
        next = look(line, section, key, &is_section, &match, &n);
        if (!done && in_section && (is_section || match)) {
            fprintf(f, "%s=%s\r\n", key, value);
            done = 1;
            if (!is_section) continue;
        }
        if (is_section) in_section = match;
        fwrite(line, 1, n, f);
        fputs("\r\n", f);
    }
    if (!done && !in_section) fprintf(f, "[%s]\r\n", section);
    if (!done) fprintf(f, "%s=%s\r\n", key, value);
    free(text);
    return fclose(f) == 0;
}
