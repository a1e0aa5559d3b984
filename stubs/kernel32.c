/* Stands in for the Windows kernel32 INI functions GetPrivateProfileStringA, GetPrivateProfileIntA and WritePrivateProfileStringA (declared in src/EditIniFile.vb); built as libkernel32.so beside ixvizo.exe. */
/* Strings arrive as UTF-8 (mono's marshalling) and files are kept as UTF-8; sections and keys match ignoring
   ASCII case and surrounding blanks; '\' in file paths is read as '/'. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

typedef struct {
    long hdr, ins, stop;   /* section: header line start, insert point after its last non-blank line, end */
    long key, keyend, next; /* key line: start, end of its text, start of the next line */
    const char *kname; long klen;
    const char *val; long vlen;
} Hit;

/* Guard for inputs declared as a plain VB "ByVal s As String" (EditIniFile passes them as LPStr): mono rebuilds
   such a string after the call from the first N bytes of its UTF-8 buffer, N = its length in UTF-16 units, and
   throws on a cut UTF-8 character ("Partial byte sequence"). So each input is left as N ASCII bytes, '?' for each
   non-ASCII character. */
static void settle(const char *cs)
{
    unsigned char *r = (unsigned char *)cs, *w = (unsigned char *)cs;
    if (!cs) return;
    while (*r) {
        if (*r < 0x80) { *w++ = *r++; continue; }
        *w++ = '?';
        if (*r >= 0xF0) *w++ = '?';   /* a surrogate pair in UTF-16 */
        r++;
        while ((*r & 0xC0) == 0x80) r++;
    }
    *w = 0;
}

static char *fix_path(const char *p)
{
    char *s = strdup(p), *c;
    for (c = s; *c; c++) if (*c == '\\') *c = '/';
    return s;
}

static char *load(const char *path, long *len)
{
    FILE *f = fopen(path, "rb");
    char *b;
    *len = 0;
    if (!f) return NULL;
    fseek(f, 0, SEEK_END); *len = ftell(f); fseek(f, 0, SEEK_SET);
    if (*len < 0) *len = 0;
    b = malloc(*len + 1);
    *len = (long)fread(b, 1, *len, f);
    b[*len] = 0;
    fclose(f);
    return b;
}

static int blank(char c) { return c == ' ' || c == '\t' || c == '\r'; }

static void trim(const char **s, long *n)
{
    while (*n > 0 && blank(**s)) { (*s)++; (*n)--; }
    while (*n > 0 && blank((*s)[*n - 1])) (*n)--;
}

static int same(const char *a, long n, const char *name)
{
    long m = (long)strlen(name);
    trim(&name, &m);
    return n == m && strncasecmp(a, name, n) == 0;
}

/* Finds section sec (and key within it, if key is not NULL) in buffer b of length n. */
static void scan(const char *b, long n, const char *sec, const char *key, Hit *h)
{
    long p = 0, e, nx, tl;
    int in = 0;
    const char *t;
    memset(h, 0, sizeof *h);
    h->hdr = h->key = -1;
    if (n >= 3 && memcmp(b, "\xEF\xBB\xBF", 3) == 0) p = 3;
    while (p < n) {
        for (e = p; e < n && b[e] != '\n'; e++) ;
        nx = e < n ? e + 1 : n;
        t = b + p; tl = e - p;
        trim(&t, &tl);
        if (tl > 0 && t[0] == '[') {
            if (in) { h->stop = p; return; }
            {
                const char *nm = t + 1; long nl = tl - 1;
                const char *cb = memchr(nm, ']', nl);
                if (cb) nl = cb - nm;
                trim(&nm, &nl);
                if (h->hdr < 0 && same(nm, nl, sec)) { in = 1; h->hdr = p; h->ins = nx; }
            }
        } else if (in && tl > 0) {
            h->ins = nx;
            if (key && h->key < 0 && t[0] != ';') {
                const char *eq = memchr(t, '=', tl);
                const char *k = t; long kl = eq ? eq - t : tl;
                trim(&k, &kl);
                if (same(k, kl, key)) {
                    h->key = p; h->keyend = e; h->next = nx; h->kname = k; h->klen = kl;
                    if (e > p && b[e - 1] == '\r') h->keyend = e - 1;
                    h->val = eq ? eq + 1 : t + tl;
                    h->vlen = eq ? t + tl - (eq + 1) : 0;
                    trim(&h->val, &h->vlen);
                    if (h->vlen >= 2 && (h->val[0] == '"' || h->val[0] == '\'') && h->val[h->vlen - 1] == h->val[0]) {
                        h->val++; h->vlen -= 2;
                    }
                }
            }
        }
        p = nx;
    }
    h->stop = n;
}

/* Looks the value up; returns a malloc'd copy or NULL when file, section or key is missing. */
static char *lookup(const char *sec, const char *key, const char *file, long *vlen)
{
    long n; Hit h; char *r = NULL;
    char *path = fix_path(file), *b = load(path, &n);
    free(path);
    if (!b) return NULL;
    scan(b, n, sec, key, &h);
    if (h.key >= 0) {
        r = malloc(h.vlen + 1);
        memcpy(r, h.val, h.vlen); r[h.vlen] = 0;
        *vlen = h.vlen;
    }
    free(b);
    return r;
}

unsigned int GetPrivateProfileStringA(const char *sec, const char *key, const char *def,
                                      char *ret, unsigned int size, const char *file)
{
    long vl = 0, n;
    char *v = NULL;
    const char *src;
    if (!ret || size == 0) return 0;
    if (sec && key && file) v = lookup(sec, key, file, &vl);
    if (v) src = v;
    else {
        src = def ? def : "";
        vl = (long)strlen(src);
        while (vl > 0 && src[vl - 1] == ' ') vl--;
    }
    n = vl;
    if (n > (long)size - 1) {
        n = size - 1;
        while (n > 0 && ((unsigned char)src[n] & 0xC0) == 0x80) n--; /* don't cut a UTF-8 character */
    }
    memcpy(ret, src, n);
    ret[n] = 0;
    free(v);
    settle(sec); settle(key); settle(def); settle(file);
    return (unsigned int)n;
}

unsigned int GetPrivateProfileIntA(const char *sec, const char *key, int def, const char *file)
{
    long vl = 0;
    char *v = (sec && key && file) ? lookup(sec, key, file, &vl) : NULL;
    long r;
    settle(sec); settle(key); settle(file);
    if (!v) return (unsigned int)def;
    if ((v[0] == '0') && (v[1] == 'x' || v[1] == 'X')) r = strtol(v + 2, NULL, 16);
    else r = strtol(v, NULL, 10);
    free(v);
    return (unsigned int)r;
}

/* Writes b[0..a) + ins + b[z..n) to path. */
static int save(const char *path, const char *b, long a, const char *ins, long z, long n)
{
    FILE *f = fopen(path, "wb");
    int ok;
    if (!f) return 0;
    fwrite(b, 1, a, f);
    fwrite(ins, 1, strlen(ins), f);
    fwrite(b + z, 1, n - z, f);
    ok = ferror(f) == 0;
    return fclose(f) == 0 && ok;
}

int WritePrivateProfileStringA(const char *sec, const char *key, const char *val, const char *file)
{
    long n, need;
    Hit h;
    char *path, *b, *ins;
    int ok = 1;
    if (!sec || !file) { settle(sec); settle(key); settle(val); settle(file); return 0; }
    path = fix_path(file);
    b = load(path, &n);
    if (!b) b = calloc(1, 1);
    scan(b, n, sec, key, &h);
    need = (long)strlen(sec) + (key ? (long)strlen(key) : 0) + (val ? (long)strlen(val) : 0) + 16;
    ins = malloc(need);
    if (!key) {                       /* NULL key: delete the section */
        if (h.hdr >= 0) ok = save(path, b, h.hdr, "", h.stop, n);
    } else if (!val) {                /* NULL value: delete the key */
        if (h.key >= 0) ok = save(path, b, h.key, "", h.next, n);
    } else if (h.key >= 0) {          /* replace the key's line, keep its name and line end */
        snprintf(ins, need, "%.*s=%s", (int)h.klen, h.kname, val);
        ok = save(path, b, h.key, ins, h.keyend, n);
    } else if (h.hdr >= 0) {          /* add the key at the end of the section */
        snprintf(ins, need, "%s%s=%s\r\n", (h.ins > 0 && b[h.ins - 1] != '\n') ? "\r\n" : "", key, val);
        ok = save(path, b, h.ins, ins, h.ins, n);
    } else {                          /* add section and key at the end of the file */
        snprintf(ins, need, "%s[%s]\r\n%s=%s\r\n", (n > 0 && b[n - 1] != '\n') ? "\r\n" : "", sec, key, val);
        ok = save(path, b, n, ins, n, n);
    }
    free(ins); free(b); free(path);
    settle(sec); settle(key); settle(val); settle(file);
    return ok;
}
