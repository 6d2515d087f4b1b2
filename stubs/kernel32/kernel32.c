/*
 * Stand-in for Windows' kernel32 GetPrivateProfileString (the wide function that
 * FreightDataGridView declares with Declare Auto): reads a value, or a section's key names,
 * from an INI file. Mono hands the strings in as UTF-8 and the buffer as the raw bytes of the
 * caller's Byte array; the answer is written as the wide function writes it, in UTF-16LE.
 * - key given: its value (outer quotes dropped), or the default (NULL is "") when missing;
 *   the text ends with a null.
 * - key NULL: the section's key names, each ended by a null, one more null at the end.
 * A NULL section (no caller passes one) gives the default or an empty list.
 * Sections and keys are found whatever their case. The file is read as code page 932, as
 * Japanese Windows reads it (UTF-8 or UTF-16LE with a byte-order mark also), and "\" in its
 * path is taken as "/". nSize is the buffer's size in characters, as the wide function takes it,
 * so no more than nSize characters are written. Returns the characters written, not counting
 * the last null (nSize - 1, or nSize - 2 for a list, when the buffer is too small).
 * Built by build.sh into libkernel32.so; CLP5500.exe.config maps kernel32.dll to it.
 */
#include <iconv.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

typedef unsigned short wchar16;

/* Converts len bytes of in from one encoding to a new null-ended buffer; NULL on failure. */
static char *convert(const char *to, const char *from, const char *in, size_t len, size_t *outlen)
{
    iconv_t cd = iconv_open(to, from);
    size_t size = len * 4 + 4, left = size;
    char *out, *dst, *src = (char *)in;

    if (cd == (iconv_t)-1)
        return NULL;
    out = dst = calloc(1, size);
    if (out && iconv(cd, &src, &len, &dst, &left) == (size_t)-1) {
        free(out);
        out = NULL;
    }
    iconv_close(cd);
    if (out && outlen)
        *outlen = size - left;
    return out;
}

/* The whole file as UTF-8 text, or NULL when it cannot be read. */
static char *read_ini(const char *name)
{
    char *path = strdup(name), *p, *data, *text = NULL;
    FILE *f;
    long len;

    for (p = path; *p; p++)
        if (*p == '\\')
            *p = '/';
    f = fopen(path, "rb");
    free(path);
    if (!f)
        return NULL;
    fseek(f, 0, SEEK_END);
    len = ftell(f);
    fseek(f, 0, SEEK_SET);
    data = calloc(1, len + 2);
    if (data && fread(data, 1, len, f) == (size_t)len) {
        if (len >= 2 && (unsigned char)data[0] == 0xFF && (unsigned char)data[1] == 0xFE)
            text = convert("UTF-8", "UTF-16LE", data + 2, len - 2, NULL);
        else if (len >= 3 && memcmp(data, "\xEF\xBB\xBF", 3) == 0)
            text = strdup(data + 3);
        else if (!(text = convert("UTF-8", "CP932", data, len, NULL)))
            text = strdup(data);
    }
    free(data);
    fclose(f);
    return text;
}

static char *trim(char *s)
{
    char *e;

    while (*s == ' ' || *s == '\t')
        s++;
    e = s + strlen(s);
    while (e > s && (e[-1] == ' ' || e[-1] == '\t' || e[-1] == '\r'))
        *--e = '\0';
    return s;
}

/* Compares two strings ignoring the case of ASCII letters. */
static int same(const char *a, const char *b)
{
    for (; *a && *b; a++, b++) {
        char x = (*a >= 'a' && *a <= 'z') ? *a - 32 : *a;
        char y = (*b >= 'a' && *b <= 'z') ? *b - 32 : *b;
        if (x != y)
            return 0;
    }
    return *a == *b;
}

/* Writes UTF-8 text as UTF-16LE at buf[pos], at most max characters; returns how many, and
   the text's whole length in *full. */
static unsigned int put(unsigned char *buf, unsigned int pos, unsigned int max, const char *text,
                        unsigned int *full)
{
    size_t bytes = 0;
    char *wide = convert("UTF-16LE", "UTF-8", text, strlen(text), &bytes);
    unsigned int n = wide ? (unsigned int)(bytes / sizeof(wchar16)) : 0;

    *full = n;
    if (n > max)
        n = max;
    if (n)
        memcpy(buf + pos * sizeof(wchar16), wide, n * sizeof(wchar16));
    free(wide);
    return n;
}

static void put_null(unsigned char *buf, unsigned int pos)
{
    buf[pos * 2] = buf[pos * 2 + 1] = 0;
}

unsigned int GetPrivateProfileString(const char *lpAppName, const char *lpKeyName,
                                     const char *lpDefault, unsigned char *lpReturnedString,
                                     unsigned int nSize, const char *lpFileName)
{
    unsigned int cap = nSize, used = 0, n, full;
    char *text, *line, *next, *eq, *key, *value = NULL, *def;
    int in_section = 0;

    if (!lpReturnedString || cap == 0 || (!lpKeyName && cap < 2))
        return 0;
    text = (lpAppName && lpFileName) ? read_ini(lpFileName) : NULL;

    for (line = text; line && *line && !(lpKeyName && value); line = next) {
        next = strchr(line, '\n');
        next = next ? (*next = '\0', next + 1) : line + strlen(line);
        line = trim(line);
        if (*line == '[') {
            if ((eq = strchr(line, ']')))
                *eq = '\0';
            in_section = same(trim(line + 1), lpAppName);
            continue;
        }
        if (!in_section || *line == '\0' || *line == ';')
            continue;
        eq = strchr(line, '=');
        if (eq)
            *eq = '\0';
        key = trim(line);
        if (lpKeyName == NULL) {
            /* Each name leaves room for its null and the last one; a name that does not fit
               is cut short and followed by two nulls. */
            n = put(lpReturnedString, used, used + 2 <= cap ? cap - 2 - used : 0, key, &full);
            if (n < full || used + 2 > cap) {
                put_null(lpReturnedString, cap - 2);
                put_null(lpReturnedString, cap - 1);
                free(text);
                return cap - 2;
            }
            put_null(lpReturnedString, used + n);
            used += n + 1;
        } else if (same(key, lpKeyName)) {
            value = eq ? trim(eq + 1) : "";
            n = strlen(value);
            if (n >= 2 && (value[0] == '"' || value[0] == '\'') && value[n - 1] == value[0]) {
                value[n - 1] = '\0';
                value++;
            }
        }
    }

    if (lpKeyName == NULL) {
        /* The list ends with one more null (an empty list is two nulls). */
        put_null(lpReturnedString, used);
        if (used == 0 && cap >= 2)
            put_null(lpReturnedString, 1);
    } else {
        def = strdup(lpDefault ? lpDefault : "");
        used = put(lpReturnedString, 0, cap - 1, value ? value : trim(def), &full);
        put_null(lpReturnedString, used);
        free(def);
    }
    free(text);
    return used;
}
