/* Stand-in for the Windows DLL kernel32.dll (built as libkernel32.so for Mono): the INI file
 * functions GetPrivateProfileStringA / WritePrivateProfileStringA that ParametersINI calls, with
 * the Windows semantics they rely on, and CloseHandle. Sections and keys match without case;
 * "\" in a file name is read as "/". */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

/* The file's lines (without line ends) and whether it used CRLF. */
typedef struct { char **ln; int n; int crlf; } Ini;

static char *Trim(char *s)
{
    char *e;
    while (isspace((unsigned char)*s)) s++;
    e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1])) *--e = 0;
    return s;
}

static char *UnixPath(const char *path)
{
    char *p = strdup(path), *c;
    for (c = p; *c; c++) if (*c == '\\') *c = '/';
    return p;
}

/* Reads the whole file into lines; a missing file gives no lines. */
static void IniLoad(const char *path, Ini *ini)
{
    char *name = UnixPath(path), *buf = NULL, *s, *e;
    FILE *f = fopen(name, "rb");
    long len = 0;
    ini->ln = NULL; ini->n = 0; ini->crlf = 1;
    free(name);
    if (!f) return;
    fseek(f, 0, SEEK_END); len = ftell(f); fseek(f, 0, SEEK_SET);
    buf = malloc(len + 1);
    len = (long)fread(buf, 1, len, f);
    fclose(f);
    buf[len] = 0;
    ini->crlf = len == 0 || strstr(buf, "\r\n") != NULL;
    for (s = buf; *s; s = e + (*e != 0)) {
        e = strchr(s, '\n');
        if (!e) e = s + strlen(s);
        ini->ln = realloc(ini->ln, (ini->n + 1) * sizeof(char *));
        ini->ln[ini->n] = strndup(s, e - s - (e > s && e[-1] == '\r'));
        ini->n++;
    }
    free(buf);
}

static void IniFree(Ini *ini)
{
    int i;
    for (i = 0; i < ini->n; i++) free(ini->ln[i]);
    free(ini->ln);
}

/* True when the line is the header "[section]" (case-insensitive, blanks ignored). */
static int IsSection(const char *line, const char *section)
{
    char *t = strdup(line), *s = Trim(t), *e;
    int r = 0;
    if (*s == '[' && (e = strchr(s, ']')) != NULL) {
        *e = 0;
        r = strcasecmp(Trim(s + 1), section) == 0;
    }
    free(t);
    return r;
}

/* The first character that is not a blank. */
static char First(const char *line)
{
    while (isspace((unsigned char)*line)) line++;
    return *line;
}

/* Line index of the section's header, or -1. */
static int FindSection(Ini *ini, const char *section)
{
    int i;
    for (i = 0; i < ini->n; i++) if (IsSection(ini->ln[i], section)) return i;
    return -1;
}

/* Line index of "key=..." inside the section starting at header line sec, or -1; *end gets the
 * line after the section's last non-blank line. */
static int FindKey(Ini *ini, int sec, const char *key, int *end)
{
    int i, found = -1;
    *end = sec + 1;
    for (i = sec + 1; i < ini->n && First(ini->ln[i]) != '['; i++) {
        char *eq = strchr(ini->ln[i], '=');
        if (First(ini->ln[i])) *end = i + 1;
        if (eq && found < 0) {
            char *k = strndup(ini->ln[i], eq - ini->ln[i]);
            if (strcasecmp(Trim(k), key) == 0) found = i;
            free(k);
        }
    }
    return found;
}

/* Copies the value of key in section (blanks and one pair of surrounding quotes removed), or the
 * default without its trailing blanks, into buf. Returns the characters copied; a value cut off
 * to fit gives size - 1. */
int GetPrivateProfileStringA(const char *section, const char *key, const char *def,
                             char *buf, int size, const char *file)
{
    Ini ini;
    int sec, line, end, n;
    char *val = NULL, *v;
    if (size <= 0 || !buf) return 0;
    IniLoad(file, &ini);
    if (section && key && (sec = FindSection(&ini, section)) >= 0 &&
        (line = FindKey(&ini, sec, key, &end)) >= 0) {
        val = strdup(strchr(ini.ln[line], '=') + 1);
        v = Trim(val);
        n = (int)strlen(v);
        if (n >= 2 && (v[0] == '"' || v[0] == '\'') && v[n - 1] == v[0]) { v[n - 1] = 0; v++; }
    } else {
        val = strdup(def ? def : "");
        v = val;
        for (n = (int)strlen(v); n > 0 && isspace((unsigned char)v[n - 1]); n--) v[n - 1] = 0;
    }
    n = (int)strlen(v);
    if (n > size - 1) n = size - 1;
    memcpy(buf, v, n);
    buf[n] = 0;
    free(val);
    IniFree(&ini);
    return n;
}

/* Sets key=value in section, creating the file, section and key as needed. Returns nonzero on
 * success, 0 when the file cannot be written (a missing folder is not created). */
int WritePrivateProfileStringA(const char *section, const char *key, const char *value,
                               const char *file)
{
    Ini ini;
    int sec, line, end, i, ok;
    char *name, *kv;
    FILE *f;
    if (!section || !key || !value || !file) return 0;
    IniLoad(file, &ini);
    kv = malloc(strlen(key) + strlen(value) + 2);
    sprintf(kv, "%s=%s", key, value);
    ini.ln = realloc(ini.ln, (ini.n + 2) * sizeof(char *));
    if ((sec = FindSection(&ini, section)) < 0) {
        ini.ln[ini.n] = malloc(strlen(section) + 3);
        sprintf(ini.ln[ini.n], "[%s]", section);
        ini.ln[ini.n + 1] = kv;
        ini.n += 2;
    } else if ((line = FindKey(&ini, sec, key, &end)) >= 0) {
        /* The stored key keeps its spelling; only the value changes. */
        *strchr(ini.ln[line], '=') = 0;
        sprintf(kv, "%s=%s", Trim(ini.ln[line]), value);
        free(ini.ln[line]);
        ini.ln[line] = kv;
    } else {
        memmove(&ini.ln[end + 1], &ini.ln[end], (ini.n - end) * sizeof(char *));
        ini.ln[end] = kv;
        ini.n++;
    }
    name = UnixPath(file);
    f = fopen(name, "wb");
    free(name);
    ok = f != NULL;
    for (i = 0; ok && i < ini.n; i++)
        ok = fprintf(f, "%s%s", ini.ln[i], ini.crlf ? "\r\n" : "\n") >= 0;
    if (f) ok = fclose(f) == 0 && ok;
    IniFree(&ini);
    return ok;
}

/* There are no kernel handles here: closing one always succeeds. */
int CloseHandle(void *handle)
{
    (void)handle;
    return 1;
}
