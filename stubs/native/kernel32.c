/*
 * Stand-in for the two INI-file functions of Windows' kernel32 that the program calls
 * (FunctionMod.vb through DefinitionMod.vb): GetPrivateProfileStringA and
 * WritePrivateProfileStringA. Built as libkernel32.so beside the .exe (stubs/native.targets), where Mono looks for
 * "kernel32". It reads and writes real INI files; backslashes in the path are taken as '/'.
 */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

static char *unix_path(const char *p)
{
    char *s = strdup(p ? p : "");
    for (char *c = s; *c; c++)
        if (*c == '\\')
            *c = '/';
    return s;
}

static char *trim(char *s)
{
    char *e;
    while (isspace((unsigned char)*s))
        s++;
    e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1]))
        *--e = '\0';
    return s;
}

/* Reads the whole file into memory; NULL when it cannot be read. */
static char *read_all(const char *path, size_t *len)
{
    FILE *f = fopen(path, "rb");
    char *buf;
    long n;
    if (!f)
        return NULL;
    fseek(f, 0, SEEK_END);
    n = ftell(f);
    fseek(f, 0, SEEK_SET);
    buf = malloc(n + 1);
    *len = fread(buf, 1, n, f);
    buf[*len] = '\0';
    fclose(f);
    return buf;
}

/* Is the line "[section]"? */
static int is_section(const char *line, const char *section)
{
    char tmp[1024], *t, *e;
    snprintf(tmp, sizeof tmp, "%s", line);
    t = trim(tmp);
    if (*t != '[' || !(e = strchr(t, ']')))
        return 0;
    *e = '\0';
    return section == NULL || strcasecmp(trim(t + 1), section) == 0;
}

/* Is the line "key=value"? Sets *value to the trimmed value. */
static int is_key(const char *line, const char *key, char *value, size_t size)
{
    char tmp[1024], *eq;
    snprintf(tmp, sizeof tmp, "%s", line);
    if (!(eq = strchr(tmp, '=')))
        return 0;
    *eq = '\0';
    if (strcasecmp(trim(tmp), key) != 0)
        return 0;
    if (value)
        snprintf(value, size, "%s", trim(eq + 1));
    return 1;
}

int GetPrivateProfileStringA(const char *section, const char *key, const char *def,
                             char *out, int size, const char *file)
{
    char *path = unix_path(file), *text, *line, *save = NULL, value[1024];
    const char *result = def ? def : "";
    size_t len;
    int in = 0, n;

    text = read_all(path, &len);
    free(path);
    if (text) {
        for (line = strtok_r(text, "\r\n", &save); line; line = strtok_r(NULL, "\r\n", &save)) {
            if (is_section(line, NULL))
                in = is_section(line, section);
            else if (in && is_key(line, key, value, sizeof value)) {
                result = value;
                break;
            }
        }
    }
    if (size <= 0) {
        free(text);
        return 0;
    }
    n = (int)strlen(result);
    if (n > size - 1)
        n = size - 1;
    memcpy(out, result, n);
    out[n] = '\0';
    free(text);
    return n;
}

int WritePrivateProfileStringA(const char *section, const char *key, const char *value,
                               const char *file)
{
    char *path = unix_path(file), *text, *p, *next, *insert = NULL, *replace = NULL;
    char *replace_end = NULL;
    size_t len = 0;
    int in = 0;
    FILE *f;

    text = read_all(path, &len);
    if (!text)
        text = strdup("");
    /* Walk line by line, remembering where the key is, or where the section ends. */
    for (p = text; *p; p = next) {
        char line[1024];
        size_t l = strcspn(p, "\n");
        next = p + l + (p[l] == '\n');
        snprintf(line, sizeof line, "%.*s", (int)(l < sizeof line ? l : sizeof line - 1), p);
        if (is_section(line, NULL)) {
            if (in)
                break;
            in = is_section(line, section);
            if (in)
                insert = next;
        } else if (in) {
            if (is_key(line, key, NULL, 0)) {
                replace = p;
                replace_end = next;
                break;
            }
            if (*trim(line))
                insert = next;
        }
    }
    f = fopen(path, "wb");
    free(path);
    if (!f) {
        free(text);
        return 0;
    }
    if (replace) {
        fwrite(text, 1, replace - text, f);
        fprintf(f, "%s=%s\r\n", key, value);
        fputs(replace_end, f);
    } else if (insert) {
        fwrite(text, 1, insert - text, f);
        if (insert > text && insert[-1] != '\n')
            fputs("\r\n", f);
        fprintf(f, "%s=%s\r\n", key, value);
        fputs(insert, f);
    } else {
        fputs(text, f);
        if (len && text[len - 1] != '\n')
            fputs("\r\n", f);
        fprintf(f, "[%s]\r\n%s=%s\r\n", section, key, value);
    }
    fclose(f);
    free(text);
    return 1;
}
