/* Stand-in for the Windows KERNEL32 private profile (INI file) functions GetPrivateProfileString,
 * GetPrivateProfileInt and WritePrivateProfileString, the three that 003_PelnoTec's IniFileHandler
 * calls. PelnoTec.exe.config maps kernel32.dll to this library on non-Windows systems.
 * Strings arrive as UTF-8; the file's bytes are read and written as they are, so values round-trip
 * whatever their encoding. Sections and keys match without regard to ASCII case, as on Windows;
 * a `\` in a path is a folder separator. */

#include <stdio.h>
#include <stdlib.h>
#include <string.h>

typedef struct {
    char *data;
    size_t len;
} text_t;

/* Where a section and key were found in a file's text. Offsets count bytes from the start. */
typedef struct {
    int section_found;
    size_t section_end;     /* end of the section's last non-blank line, newline included */
    int section_end_has_eol; /* whether that line ends in a newline */
    int key_found;
    size_t key_line;        /* start of the key's line */
    size_t key_line_end;    /* end of the key's line, newline excluded */
    size_t key_next;        /* start of the line after the key's line */
    size_t name_start, name_end;   /* the key's name as written in the file, trimmed */
    size_t value_start, value_end; /* its value, trimmed */
} place_t;

static int is_blank(char c)
{
    return c == ' ' || c == '\t' || c == '\r' || c == '\v' || c == '\f';
}

static char lower(char c)
{
    return (c >= 'A' && c <= 'Z') ? (char)(c - 'A' + 'a') : c;
}

/* Compares s[0..n) with the trimmed name, ignoring ASCII case. */
static int same_name(const char *s, size_t n, const char *name)
{
    size_t m;
    while (is_blank(*name)) name++;
    m = strlen(name);
    while (m > 0 && is_blank(name[m - 1])) m--;
    if (m != n) return 0;
    for (size_t i = 0; i < n; i++)
        if (lower(s[i]) != lower(name[i])) return 0;
    return 1;
}

static char *unix_path(const char *path)
{
    char *p = strdup(path);
    for (char *c = p; p && *c; c++)
        if (*c == '\\') *c = '/';
    return p;
}

/* Reads the whole file. Returns 0 when it cannot be opened. */
static int load(const char *path, text_t *t)
{
    char *p = unix_path(path);
    FILE *f = p ? fopen(p, "rb") : NULL;
    free(p);
    t->data = NULL;
    t->len = 0;
    if (!f) return 0;
    size_t cap = 0;
    for (;;) {
        if (t->len + 4096 > cap) {
            cap = cap * 2 + 4096;
            char *d = realloc(t->data, cap);
            if (!d) { free(t->data); t->data = NULL; t->len = 0; fclose(f); return 0; }
            t->data = d;
        }
        size_t got = fread(t->data + t->len, 1, cap - t->len, f);
        if (got == 0) break;
        t->len += got;
    }
    fclose(f);
    return 1;
}

/* Finds the first section named `section` and the first key named `key` in it. */
static void locate(const text_t *t, const char *section, const char *key, place_t *pl)
{
    int in_section = 0;
    size_t pos = 0;
    memset(pl, 0, sizeof *pl);
    while (pos < t->len) {
        size_t start = pos, end = pos, next;
        while (end < t->len && t->data[end] != '\n') end++;
        next = end < t->len ? end + 1 : end;
        size_t a = start, b = end;
        while (a < b && is_blank(t->data[a])) a++;
        while (b > a && is_blank(t->data[b - 1])) b--;

        if (a < b && t->data[a] == '[') {
            if (in_section) break; /* the section ends where the next one starts */
            size_t ns = a + 1, ne = ns;
            while (ne < b && t->data[ne] != ']') ne++;
            while (ns < ne && is_blank(t->data[ns])) ns++;
            while (ne > ns && is_blank(t->data[ne - 1])) ne--;
            if (same_name(t->data + ns, ne - ns, section)) {
                in_section = 1;
                pl->section_found = 1;
                pl->section_end = next;
                pl->section_end_has_eol = next > end;
            }
        } else if (in_section && a < b) {
            pl->section_end = next;
            pl->section_end_has_eol = next > end;
            size_t eq = a;
            while (eq < b && t->data[eq] != '=') eq++;
            if (eq < b && !pl->key_found) {
                size_t ke = eq;
                while (ke > a && is_blank(t->data[ke - 1])) ke--;
                if (same_name(t->data + a, ke - a, key)) {
                    size_t vs = eq + 1;
                    while (vs < b && is_blank(t->data[vs])) vs++;
                    pl->key_found = 1;
                    pl->key_line = start;
                    pl->key_line_end = (end > start && t->data[end - 1] == '\r') ? end - 1 : end;
                    pl->key_next = next;
                    pl->name_start = a;
                    pl->name_end = ke;
                    pl->value_start = vs;
                    pl->value_end = b;
                }
            }
        }
        pos = next;
    }
}

/* Copies src[0..n) into a buffer of `size` bytes, cut short at a whole UTF-8 character when it
 * does not fit, and returns the number of bytes copied without the terminator. */
static unsigned int copy_out(char *buf, unsigned int size, const char *src, size_t n)
{
    if (!buf || size == 0) return 0;
    if (n > size - 1) {
        n = size - 1;
        while (n > 0 && ((unsigned char)src[n] & 0xC0) == 0x80) n--;
    }
    memcpy(buf, src, n);
    buf[n] = '\0';
    return (unsigned int)n;
}

unsigned int GetPrivateProfileString(const char *app, const char *key, const char *def,
                                     char *buf, unsigned int size, const char *file)
{
    text_t t;
    place_t pl;
    unsigned int n;
    if (!def) def = "";
    size_t dn = strlen(def);
    while (dn > 0 && def[dn - 1] == ' ') dn--; /* Windows drops the default's trailing blanks */

    if (!app || !key || !file || !load(file, &t))
        return copy_out(buf, size, def, dn);
    locate(&t, app, key, &pl);
    if (!pl.key_found) {
        free(t.data);
        return copy_out(buf, size, def, dn);
    }
    size_t vs = pl.value_start, ve = pl.value_end;
    if (ve - vs >= 2 && (t.data[vs] == '"' || t.data[vs] == '\'') && t.data[ve - 1] == t.data[vs]) {
        vs++;
        ve--;
    }
    n = copy_out(buf, size, t.data + vs, ve - vs);
    free(t.data);
    return n;
}

unsigned int GetPrivateProfileInt(const char *app, const char *key, int def, const char *file)
{
    char buf[64];
    if (GetPrivateProfileString(app, key, "", buf, sizeof buf, file) == 0)
        return (unsigned int)def;
    const char *p = buf;
    int neg = 0;
    long long v = 0;
    if (*p == '+' || *p == '-') neg = *p++ == '-';
    while (*p >= '0' && *p <= '9' && v < 0x100000000LL)
        v = v * 10 + (*p++ - '0');
    return (unsigned int)(neg ? -v : v);
}

int WritePrivateProfileString(const char *app, const char *key, const char *value, const char *file)
{
    text_t t;
    place_t pl;
    if (!app || !key || !file) return 0;
    load(file, &t); /* a missing file reads as empty */
    locate(&t, app, key, &pl);

    /* New lines follow the file's own line ending; a new file gets the Windows one. */
    const char *eol = "\r\n";
    char *nl = t.len ? memchr(t.data, '\n', t.len) : NULL;
    if (nl && (nl == t.data || nl[-1] != '\r')) eol = "\n";

    size_t cut_from, cut_to;
    char *insert;
    size_t vn = value ? strlen(value) : 0;
    size_t kn = strlen(key);
    size_t an = strlen(app);

    if (pl.key_found) {
        cut_from = pl.key_line;
        if (!value) {
            cut_to = pl.key_next;
            insert = strdup("");
        } else {
            /* the name stays as the file writes it; the rest of the line is the new value */
            size_t nn = pl.name_end - pl.name_start;
            cut_to = pl.key_line_end;
            insert = malloc(nn + vn + 2);
            if (insert) {
                memcpy(insert, t.data + pl.name_start, nn);
                insert[nn] = '=';
                memcpy(insert + nn + 1, value, vn + 1);
            }
        }
    } else if (!value) {
        free(t.data);
        return 1; /* nothing to remove */
    } else if (pl.section_found) {
        cut_from = cut_to = pl.section_end;
        insert = malloc(kn + vn + 8);
        if (insert)
            sprintf(insert, "%s%s=%s%s", pl.section_end_has_eol ? "" : eol, key, value, eol);
    } else {
        int need_eol = t.len > 0 && t.data[t.len - 1] != '\n';
        cut_from = cut_to = t.len;
        insert = malloc(an + kn + vn + 16);
        if (insert)
            sprintf(insert, "%s[%s]%s%s=%s%s", need_eol ? eol : "", app, eol, key, value, eol);
    }
    if (!insert) { free(t.data); return 0; }

    char *p = unix_path(file);
    FILE *f = p ? fopen(p, "wb") : NULL; /* creates a missing file, not a missing folder */
    free(p);
    int ok = f != NULL;
    if (f) {
        size_t in = strlen(insert);
        if (cut_from && fwrite(t.data, 1, cut_from, f) != cut_from) ok = 0;
        if (in && fwrite(insert, 1, in, f) != in) ok = 0;
        if (t.len > cut_to && fwrite(t.data + cut_to, 1, t.len - cut_to, f) != t.len - cut_to) ok = 0;
        if (fclose(f) != 0) ok = 0;
    }
    free(insert);
    free(t.data);
    return ok;
}
