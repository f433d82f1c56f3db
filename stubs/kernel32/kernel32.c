/* Stand-in for the INI-file functions of Windows' kernel32.dll that ZalvaNor.INI_ReadWrite declares:
 * GetPrivateProfileStringA, WritePrivateProfileStringA, GetPrivateProfileSectionA and
 * GetPrivateProfileSectionNamesA. Built as libkernel32.so, which Mono loads for Lib "kernel32" from the
 * program's folder. Mono hands the strings over as UTF-8; the file is read and written as it comes (UTF-8).
 * Section and key names match without regard to case; names and values are read without surrounding blanks;
 * lines starting with ';' are comments. */
#define _GNU_SOURCE
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

typedef struct { char **line; int n; } Ini;

static void unload(Ini *ini)
{
    while (ini->n) free(ini->line[--ini->n]);
    free(ini->line);
}

static int save(Ini *ini, const char *file)
{
    FILE *f = fopen(file, "wb");
    if (!f) return 0;
    for (int i = 0; i < ini->n; i++) fprintf(f, "%s\r\n", ini->line[i]);
    return fclose(f) == 0;
}

static void insert(Ini *ini, int i, char *s)
{
    ini->line = realloc(ini->line, (ini->n + 1) * sizeof(char *));
    memmove(ini->line + i + 1, ini->line + i, (ini->n++ - i) * sizeof(char *));
    ini->line[i] = s;
}

static void erase(Ini *ini, int i)
{
    free(ini->line[i]);
    memmove(ini->line + i, ini->line + i + 1, (--ini->n - i) * sizeof(char *));
}

static void load(Ini *ini, const char *file)
{
    char *s = NULL;
    size_t cap = 0;
    ssize_t len;
    FILE *f = fopen(file, "rb");
    ini->line = NULL;
    ini->n = 0;
    if (!f) return;
    while ((len = getline(&s, &cap, f)) >= 0) {
        while (len && (s[len - 1] == '\n' || s[len - 1] == '\r')) s[--len] = 0;
        insert(ini, ini->n, strdup(s));
    }
    free(s);
    fclose(f);
}

/* Copies [b, e) without surrounding blanks into out. */
static char *span(const char *b, const char *e, char *out)
{
    while (b < e && isspace((unsigned char)*b)) b++;
    while (e > b && isspace((unsigned char)e[-1])) e--;
    memcpy(out, b, e - b);
    out[e - b] = 0;
    return out;
}

/* A "[name]" line: its name into name. */
static int header(const char *l, char *name)
{
    const char *e = strchr(l, ']');
    while (isspace((unsigned char)*l)) l++;
    if (*l != '[' || !e) return 0;
    span(l + 1, e, name);
    return 1;
}

/* A key line ("key=value", or text without '='): key and value into key and val; 0 for blank or comment. */
static int entry(const char *l, char *key, char *val)
{
    const char *eq = strchr(l, '=');
    span(l, eq ? eq : l + strlen(l), key);
    span(eq ? eq + 1 : l, eq ? eq + strlen(eq) : l, val);
    return (*key || eq) && *key != ';';
}

/* Index of the section's header line, or -1. */
static int find_section(Ini *ini, const char *sec)
{
    for (int i = 0; i < ini->n; i++) {
        char name[strlen(ini->line[i]) + 1];
        if (header(ini->line[i], name) && !strcasecmp(name, sec)) return i;
    }
    return -1;
}

/* Index of the line after the section that starts at line s. */
static int section_end(Ini *ini, int s)
{
    for (s++; s < ini->n; s++) {
        char name[strlen(ini->line[s]) + 1];
        if (header(ini->line[s], name)) break;
    }
    return s;
}

/* Index of the key's line in the section that starts at line s (its value into val), or -1. */
static int find_key(Ini *ini, int s, const char *key, char **val)
{
    for (int i = s + 1, e = section_end(ini, s); s >= 0 && i < e; i++) {
        size_t len = strlen(ini->line[i]) + 1;
        char k[len], v[len];
        if (entry(ini->line[i], k, v) && !strcasecmp(k, key)) {
            if (val) *val = strdup(v);
            return i;
        }
    }
    return -1;
}

/* Copies len bytes of src into buf (n bytes), cut at a character boundary when they do not fit in keep bytes,
 * and fills the rest of buf with NULs (Mono converts the whole buffer back). Returns the bytes kept. */
static int put(char *buf, int n, const char *src, int len, int keep)
{
    if (len > keep) {
        len = keep;
        while (len > 0 && (src[len] & 0xC0) == 0x80) len--;
    }
    memcpy(buf, src, len);
    memset(buf + len, 0, n - len);
    return len;
}

/* Mono passes every ByVal String of a VB Declare by reference and, after the call, converts the first n bytes of
 * its buffer back into the caller's variable, n being the variable's length in UTF-16 units. A string with
 * non-ASCII characters is longer in UTF-8, so those n bytes would end in a cut character and the call would fail
 * ("Partial byte sequence"). Such a string is ended inside its first n bytes at a character boundary, and the
 * rest of those bytes is set to NUL (the caller's copy then holds the leading characters that fit). */
static void fit(char *s)
{
    size_t n = 0, k;
    if (!s) return;
    for (unsigned char *c = (unsigned char *)s; *c; c++)
        if ((*c & 0xC0) != 0x80) n += *c >= 0xF0 ? 2 : 1;
    if (strlen(s) <= n) return;
    for (k = n; k > 0 && (s[k] & 0xC0) == 0x80; k--);
    memset(s + k, 0, n - k);
}

static void fit4(char *a, char *b, char *c, char *d)
{
    fit(a);
    fit(b);
    fit(c);
    fit(d);
}

/* A string: truncated to n - 1 bytes, the return value is then n - 1. */
int GetPrivateProfileStringA(char *app, char *key, char *def, char *buf, int n, char *file)
{
    Ini ini;
    char *val = NULL;
    const char *s;
    int len;
    if (n <= 0) return 0;
    load(&ini, file);
    if (app && key) find_key(&ini, find_section(&ini, app), key, &val);
    s = val ? val : def ? def : "";
    len = strlen(s);
    put(buf, n, s, len, n - 1);
    free(val);
    unload(&ini);
    fit4(app, key, def, file);
    return len > n - 1 ? n - 1 : len;
}

/* A list of NUL-terminated strings ended by one more NUL: truncated, its last string is cut and the return
 * value is n - 2; otherwise it is the length without the final NUL. */
static int put_list(char *buf, int n, const char *list, int len)
{
    if (n < 2) return 0;
    put(buf, n, list ? list : "", len, n - 2);
    return len + 1 > n ? n - 2 : len;
}

/* Appends s and its NUL to the list. */
static void add(char **list, int *len, const char *s)
{
    *list = realloc(*list, *len + strlen(s) + 1);
    strcpy(*list + *len, s);
    *len += strlen(s) + 1;
}

/* The section's lines as "key=value" (text without '=' as it stands). */
int GetPrivateProfileSectionA(char *app, char *buf, int n, char *file)
{
    Ini ini;
    char *list = NULL;
    int len = 0, s, r;
    load(&ini, file);
    s = app ? find_section(&ini, app) : -1;
    for (int i = s + 1, e = s < 0 ? 0 : section_end(&ini, s); i < e; i++) {
        size_t l = strlen(ini.line[i]) + 1;
        char k[l], v[l], kv[2 * l];
        if (!entry(ini.line[i], k, v)) continue;
        sprintf(kv, strchr(ini.line[i], '=') ? "%s=%s" : "%s", k, v);
        add(&list, &len, kv);
    }
    r = put_list(buf, n, list, len);
    free(list);
    unload(&ini);
    fit4(app, file, NULL, NULL);
    return r;
}

int GetPrivateProfileSectionNamesA(char *buf, int n, char *file)
{
    Ini ini;
    char *list = NULL;
    int len = 0, r;
    load(&ini, file);
    for (int i = 0; i < ini.n; i++) {
        char name[strlen(ini.line[i]) + 1];
        if (header(ini.line[i], name)) add(&list, &len, name);
    }
    r = put_list(buf, n, list, len);
    free(list);
    unload(&ini);
    fit(file);
    return r;
}

/* Writes key=value (a new key goes to the end of its section, a new section to the end of the file);
 * a NULL value deletes the key, a NULL key the whole section. */
int WritePrivateProfileStringA(char *app, char *key, char *val, char *file)
{
    Ini ini;
    int s, k, r = 1;
    char *line, *head;
    if (!app) return 0;
    load(&ini, file);
    s = find_section(&ini, app);
    k = key ? find_key(&ini, s, key, NULL) : -1;
    if (!key) {
        for (int e = s < 0 ? s : section_end(&ini, s); e > s; e--) erase(&ini, s);
    } else if (!val) {
        if (k >= 0) erase(&ini, k);
    } else {
        if (asprintf(&line, "%s=%s", key, val) < 0) line = NULL;
        if (!line) {
            r = 0;
        } else if (k >= 0) {
            erase(&ini, k);
            insert(&ini, k, line);
        } else if (s >= 0) {
            for (k = section_end(&ini, s); k > s + 1 && !ini.line[k - 1][strspn(ini.line[k - 1], " \t")]; k--);
            insert(&ini, k, line);
        } else {
            if (asprintf(&head, "[%s]", app) >= 0) insert(&ini, ini.n, head);
            insert(&ini, ini.n, line);
        }
    }
    if (r && ((key && val) || s >= 0)) r = save(&ini, file);
    unload(&ini);
    fit4(app, key, val, file);
    return r;
}
