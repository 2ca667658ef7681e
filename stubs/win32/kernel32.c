/* Stand-in for the Windows DLL kernel32 (libwinapi.so, not Windows): the INI file calls and Sleep
   that the program declares. Paths come Windows style, so backslashes are folder separators. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <time.h>

typedef struct { char **line; int n; } Ini;

static void ins(Ini *ini, int at, char *l)
{
    ini->line = realloc(ini->line, (ini->n + 1) * sizeof *ini->line);
    memmove(ini->line + at + 1, ini->line + at, (ini->n - at) * sizeof *ini->line);
    ini->line[at] = l;
    ini->n++;
}

static void del(Ini *ini, int at, int count)
{
    int i;
    for (i = at; i < at + count; i++) free(ini->line[i]);
    memmove(ini->line + at, ini->line + at + count, (ini->n - at - count) * sizeof *ini->line);
    ini->n -= count;
}

static FILE *open_ini(const char *file, const char *mode)
{
    char *path = strdup(file), *c;
    FILE *f;
    for (c = path; *c; c++)
        if (*c == '\\') *c = '/';
    f = fopen(path, mode);
    free(path);
    return f;
}

static void load(Ini *ini, const char *file)
{
    FILE *f = open_ini(file, "r");
    char *s = NULL;
    size_t cap = 0;
    ssize_t len;
    ini->line = NULL;
    ini->n = 0;
    if (!f) return;
    while ((len = getline(&s, &cap, f)) >= 0) {
        while (len > 0 && (s[len - 1] == '\n' || s[len - 1] == '\r')) s[--len] = 0;
        ins(ini, ini->n, strdup(s));
    }
    free(s);
    fclose(f);
}

static int save(Ini *ini, const char *file)
{
    FILE *f = open_ini(file, "w");
    int i;
    if (!f) return 0;
    for (i = 0; i < ini->n; i++) fprintf(f, "%s\r\n", ini->line[i]);
    return fclose(f) == 0;
}

static void unload(Ini *ini)
{
    del(ini, 0, ini->n);
    free(ini->line);
}

static const char *skip(const char *s)
{
    while (*s == ' ' || *s == '\t') s++;
    return s;
}

static size_t trimmed(const char *s, const char *e)
{
    while (e > s && (e[-1] == ' ' || e[-1] == '\t')) e--;
    return e - s;
}

/* 1 when the line is a section header "[name]"; *match tells whether the name is sec. */
static int header(const char *l, const char *sec, int *match)
{
    const char *e;
    l = skip(l);
    if (*l != '[' || !(e = strchr(l, ']'))) return 0;
    l = skip(l + 1);
    *match = sec && strlen(sec) == trimmed(l, e) && !strncasecmp(l, sec, trimmed(l, e));
    return 1;
}

/* The value on a "key=value" line whose key is key, else NULL. */
static const char *keyval(const char *l, const char *key)
{
    const char *eq = strchr(l, '=');
    if (!eq) return NULL;
    l = skip(l);
    if (strlen(key) != trimmed(l, eq) || strncasecmp(l, key, trimmed(l, eq))) return NULL;
    return skip(eq + 1);
}

static int find_section(Ini *ini, const char *sec)
{
    int i, m;
    for (i = 0; i < ini->n; i++)
        if (header(ini->line[i], sec, &m) && m) return i;
    return -1;
}

/* The line after the last one of the section whose header is line i. */
static int section_end(Ini *ini, int i)
{
    int m;
    for (i++; i < ini->n && !header(ini->line[i], NULL, &m); i++);
    return i;
}

unsigned int GetPrivateProfileStringA(const char *sec, const char *key, const char *def,
                                      char *buf, unsigned int size, const char *file)
{
    Ini ini;
    const char *v = NULL;
    int i, end;
    size_t n;
    if (!buf || !size) return 0;
    load(&ini, file ? file : "");
    if (sec && key && (i = find_section(&ini, sec)) >= 0)
        for (end = section_end(&ini, i), i++; i < end && !v; i++) v = keyval(ini.line[i], key);
    if (!v) v = def ? def : "";
    n = trimmed(v, v + strlen(v));
    if (n > size - 1) n = size - 1;
    memcpy(buf, v, n);
    buf[n] = 0;
    unload(&ini);
    return n;
}

/* A NULL value removes the key, a NULL key removes the whole section. */
int WritePrivateProfileStringA(const char *sec, const char *key, const char *val, const char *file)
{
    Ini ini;
    int i, k, end, ok = 1;
    char *l;
    if (!sec || !file) return 0;
    load(&ini, file);
    i = find_section(&ini, sec);
    if (!key) {
        if (i >= 0) {
            del(&ini, i, section_end(&ini, i) - i);
            ok = save(&ini, file);
        }
    } else if (val || i >= 0) {
        if (i < 0) {
            l = malloc(strlen(sec) + 3);
            sprintf(l, "[%s]", sec);
            ins(&ini, ini.n, l);
            i = ini.n - 1;
        }
        end = section_end(&ini, i);
        for (k = i + 1; k < end && !keyval(ini.line[k], key); k++);
        if (!val) {
            if (k < end) del(&ini, k, 1);
        } else {
            l = malloc(strlen(key) + strlen(val) + 2);
            sprintf(l, "%s=%s", key, val);
            if (k < end) {
                free(ini.line[k]);
                ini.line[k] = l;
            } else {
                while (end > i + 1 && !*skip(ini.line[end - 1])) end--;
                ins(&ini, end, l);
            }
        }
        ok = save(&ini, file);
    }
    unload(&ini);
    return ok;
}

void Sleep(unsigned int ms)
{
    struct timespec t = { ms / 1000, (ms % 1000) * 1000000L };
    nanosleep(&t, NULL);
}
