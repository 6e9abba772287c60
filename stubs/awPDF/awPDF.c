/*
 * awPDF.c - a stand-in for the awPDF conversion library (awPDF.dll) and its conversion server,
 * so that the sample programs can run without either. The "server" is this machine: each job
 * runs in a child process that calls qpdf and LibreOffice (soffice) and then ends.
 *
 * Strings: every input string of the ANSI forms is UTF-8 (NULL means empty); a \ in a path is read
 * as /. The W forms take 0-terminated UTF-16LE input strings (NULL for a missing optional one),
 * convert them to UTF-8 and call their ANSI twins.
 * Output strings of the ANSI forms are char**: the old string is free()d and a malloc'd UTF-8
 * string is set. The W forms set a BSTR the way Mono lays one out (malloc'd block: 4-byte byte
 * length, UTF-16LE text, 2-byte 0; the pointer points to the text).
 *
 * A job: the parent checks the arguments, makes a temporary folder and forks a child in its own
 * process group. The child writes its result into the folder, then copies it to the save name.
 * Tools' stderr goes to <tmp>/stderr.txt (one run at a time); its first line is the error message.
 */
#define _GNU_SOURCE
#include <ctype.h>
#include <dirent.h>
#include <dlfcn.h>
#include <errno.h>
#include <fcntl.h>
#include <ftw.h>
#include <libgen.h>
#include <limits.h>
#include <netdb.h>
#include <signal.h>
#include <stdarg.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/stat.h>
#include <sys/types.h>
#include <sys/wait.h>
#include <unistd.h>

#define EXPORT __attribute__((visibility("default")))

#define LIBRARY_VERSION "1.0.0"
#define SERVER_VERSION "1.0.0"
#define LIBRARY_INTERFACE_VERSION 1
#define SERVER_INTERFACE_VERSION 1
#define MAX_SESSIONS 64

/* Return codes: 0 is success, the rest are this stand-in's own. */
#define AW_OK                    0
#define AW_ERR_NOT_INITIALIZED   8001 /* InitializeLibrary has not been called */
#define AW_ERR_BAD_ARGUMENT      8002 /* an output pointer is NULL */
#define AW_ERR_BAD_SESSION       8003 /* unknown session id */
#define AW_ERR_BAD_HOST          8004 /* host empty or does not resolve */
#define AW_ERR_BAD_PORT          8005 /* port outside 1-65535 */
#define AW_ERR_TOO_MANY_SESSIONS 8006
#define AW_ERR_CONFIG_NOT_FOUND  8007 /* .pcf file missing or unreadable */
#define AW_ERR_CONFIG_SYNTAX     8008 /* a line is not Name=Value, or a bad value */
#define AW_ERR_CONFIG_PASSWORD   8009 /* Security=1 with both passwords empty */
#define AW_ERR_SETTING_WRITE     8010 /* GetServerSetting: name empty or file not writable */
#define AW_ERR_JOB_RUNNING       8011 /* the session's job still runs */
#define AW_ERR_FILE_NOT_FOUND    8012 /* a target file does not exist */
#define AW_ERR_FILE_TOO_LARGE    8013 /* a target file is larger than MaxFileSize */
#define AW_ERR_SAVE_NAME_EMPTY   8014
#define AW_ERR_SAVE_EXISTS       8015 /* save file exists and OverWrite is false */
#define AW_ERR_BAD_RANGE         8016 /* the page range does not parse */
#define AW_ERR_BAD_ANGLE         8017 /* rotate angle is not 90, 180 or 270 */
#define AW_ERR_NO_COMBINE_FILES  8018 /* CombineExecute with an empty list */
#define AW_ERR_START_FAILED      8019 /* temporary folder or fork failed */
#define AW_ERR_NO_JOB            8020 /* CheckStatus: no job started; ConvertCancel: none runs */
#define AW_ERR_JOB_FAILED        8021 /* ErrorCode given with status 8 */
#define AW_ERR_TOOL_FAILED       8022 /* qpdf/soffice --version could not be run */
#define AW_ERR_CANCELLED         8037 /* the job was cancelled and that was already reported */

/* Status numbers as CheckStatus reports them, plus two internal states. */
enum { ST_NONE = -1, ST_GONE = -2, ST_PROCESSING = 4, ST_COMPLETE = 7, ST_ERROR = 8,
       ST_CANCEL_REQUEST = 9, ST_CANCELLED = 10 };

enum { JOB_CONVERT, JOB_COMBINE, JOB_ROTATE, JOB_DELETE, JOB_UNLOCK };

typedef struct { long max_size; int color_mode; int security; } Settings;

typedef struct {
    int used;
    char *host; int port;
    int security; char *owner, *user;  /* from LoadConfigFile */
    char **files; int nfiles;          /* combine list (absolute paths) */
    int state; pid_t pid;              /* pid while state is 4 or 9 */
    char *tmpdir, *save;
    int save_is_input;                 /* the save name is one of the job's targets */
    int errcode; char *errmsg;
} Session;

typedef struct {
    int kind;
    char **in; int nin;
    const char *range, *password; int angle, decrypt;
    int security; const char *owner, *user;
    const char *tmp, *save;
    char *err;                         /* <tmp>/stderr.txt */
} Job;

static int initialized;
#define DEFAULT_SETTINGS { 104857600, 0, 0 }   /* when there is no server.pcf */
static Settings server = DEFAULT_SETTINGS;
static Session sessions[MAX_SESSIONS];

/* ---------- small helpers ---------- */

static char *dupstr(const char *s) { return strdup(s ? s : ""); }

static char *path_of(const char *s)    /* copy with every \ read as / */
{
    char *p = dupstr(s), *c;
    for (c = p; *c; c++) if (*c == '\\') *c = '/';
    return p;
}

static char *join(const char *dir, const char *name)
{
    char *p;
    return asprintf(&p, "%s/%s", dir, name) < 0 ? NULL : p;
}

static int is_pdf(const char *path)
{
    const char *dot = strrchr(path, '.');
    return dot && !strchr(dot, '/') && !strcasecmp(dot, ".pdf");
}

static int rm_entry(const char *p, const struct stat *st, int flag, struct FTW *f)
{
    (void)st; (void)flag; (void)f;
    remove(p);
    return 0;
}

static void rm_tree(const char *dir) { if (dir) nftw(dir, rm_entry, 16, FTW_DEPTH | FTW_PHYS); }

/* First non-blank line of a file, without its line end; NULL if none. */
static char *first_line(const char *path)
{
    FILE *f = fopen(path, "r");
    char *line = NULL; size_t cap = 0;
    if (!f) return NULL;
    while (getline(&line, &cap, f) >= 0) {
        line[strcspn(line, "\r\n")] = 0;
        if (line[strspn(line, " \t")]) { fclose(f); return line; }
    }
    free(line);
    fclose(f);
    return NULL;
}

/* UTF-8 to UTF-16; w needs room for strlen(s) units. Returns the number of units. */
static size_t utf8_to_utf16(const unsigned char *s, uint16_t *w)
{
    size_t k = 0;
    while (*s) {
        unsigned c = *s++; int extra = 0;
        if (c >= 0xF0 && c < 0xF5) { c &= 7; extra = 3; }
        else if (c >= 0xE0 && c < 0xF0) { c &= 15; extra = 2; }
        else if (c >= 0xC2 && c < 0xE0) { c &= 31; extra = 1; }
        else if (c >= 0x80) c = 0xFFFD;
        for (; extra > 0; extra--) {
            if ((*s & 0xC0) != 0x80) { c = 0xFFFD; break; }
            c = c << 6 | (*s++ & 0x3F);
        }
        if (c > 0x10FFFF) c = 0xFFFD;
        if (c >= 0x10000) { c -= 0x10000; w[k++] = 0xD800 | c >> 10; c = 0xDC00 | (c & 0x3FF); }
        w[k++] = c;
    }
    return k;
}

/* A W form's 0-terminated UTF-16LE input as a malloc'd UTF-8 string; NULL stays NULL. */
static char *utf16_to_utf8(const uint16_t *w)
{
    size_t n = 0, k = 0;
    if (!w) return NULL;
    while (w[n]) n++;
    unsigned char *s = malloc(3 * n + 1);
    for (size_t i = 0; i < n; i++) {
        unsigned c = w[i];
        if (c >= 0xD800 && c < 0xDC00 && w[i + 1] >= 0xDC00 && w[i + 1] < 0xE000)
            c = 0x10000 + ((c - 0xD800) << 10) + (w[++i] - 0xDC00);
        if (c < 0x80) { s[k++] = c; continue; }
        int extra = c < 0x800 ? 1 : c < 0x10000 ? 2 : 3;
        s[k++] = "\0\xC0\xE0\xF0"[extra] | c >> (6 * extra);
        while (extra--) s[k++] = 0x80 | (c >> (6 * extra) & 0x3F);
    }
    s[k] = 0;
    return (char *)s;
}

/* Frees a W form's n converted inputs and gives back r, its ANSI twin's result. */
static int free_inputs(int r, char **a, int n)
{
    while (n--) free(a[n]);
    return r;
}

/* Hand a string back: char** (ANSI forms) or BSTR* (W forms). */
static void put_str(void *out, const char *s, int wide)
{
    char **p = out;
    if (!wide) {
        free(*p);
        *p = dupstr(s);
        return;
    }
    if (*p) free(*p - 4);
    char *b = malloc(4 + 2 * strlen(s) + 2);
    uint16_t *w = (uint16_t *)(b + 4);
    size_t n = utf8_to_utf16((const unsigned char *)s, w);
    uint32_t bytes = n * 2;
    memcpy(b, &bytes, 4);
    w[n] = 0;
    *p = b + 4;
}

/* ---------- .pcf files: Name=Value lines; blank lines and lines starting with # or ; skipped ---------- */

static int read_pcf(const char *path, Settings *st)
{
    FILE *f = fopen(path, "r");
    char *line = NULL; size_t cap = 0;
    int r = AW_OK, first = 1;
    if (!f) return AW_ERR_CONFIG_NOT_FOUND;
    while (r == AW_OK && getline(&line, &cap, f) >= 0) {
        char *p = line, *eq, *end, *name, *value;
        if (first && !strncmp(p, "\xEF\xBB\xBF", 3)) p += 3;   /* UTF-8 BOM */
        first = 0;
        p[strcspn(p, "\r\n")] = 0;
        p += strspn(p, " \t");
        if (!*p || *p == '#' || *p == ';') continue;
        if (!(eq = strchr(p, '=')) || eq == p) { r = AW_ERR_CONFIG_SYNTAX; break; }
        for (end = eq; end > p && (end[-1] == ' ' || end[-1] == '\t'); end--) ;
        *end = 0;
        name = p;
        value = eq + 1 + strspn(eq + 1, " \t");
        for (end = value + strlen(value); end > value && (end[-1] == ' ' || end[-1] == '\t'); end--) ;
        *end = 0;
        if (!*name) { r = AW_ERR_CONFIG_SYNTAX; break; }
        long v = strtol(value, &end, 10);
        int known = 1;
        if (!strcasecmp(name, "MaxFileSize")) st->max_size = v;
        else if (!strcasecmp(name, "CADDefaultColorMode")) st->color_mode = v;
        else if (!strcasecmp(name, "Security") && (v == 0 || v == 1)) st->security = v;
        else if (!strcasecmp(name, "Security")) r = AW_ERR_CONFIG_SYNTAX;
        else known = 0;                                        /* other names are kept quiet */
        if (known && (!*value || *end)) r = AW_ERR_CONFIG_SYNTAX;
    }
    free(line);
    fclose(f);
    return r;
}

static int load_server_settings(void)
{
    Dl_info info;
    Settings st = DEFAULT_SETTINGS;
    int r = AW_OK;
    if (dladdr((void *)load_server_settings, &info) && info.dli_fname) {
        char *lib = strdup(info.dli_fname), *pcf = join(dirname(lib), "server.pcf");
        r = read_pcf(pcf, &st);
        if (r == AW_ERR_CONFIG_NOT_FOUND) r = AW_OK;          /* no server.pcf: defaults */
        free(pcf);
        free(lib);
    }
    if (r == AW_OK) server = st;
    return r;
}

/* ---------- running tools ---------- */

static void plain_signals(void)
{
    sigset_t none;
    sigemptyset(&none);
    sigprocmask(SIG_SETMASK, &none, NULL);
    signal(SIGCHLD, SIG_DFL);
    signal(SIGPIPE, SIG_DFL);
    signal(SIGINT, SIG_DFL);
    signal(SIGTERM, SIG_DFL);
}

/* Runs argv and waits. stdout goes to outfd (-1: /dev/null), stderr to errpath (truncated; NULL:
   /dev/null). Returns the exit code, 128+signal, or -1 if it could not be started. */
static int run(char **argv, const char *errpath, int outfd)
{
    int st;
    pid_t p = fork();
    if (p < 0) return -1;
    if (p == 0) {
        int nul = open("/dev/null", O_RDWR);
        int err = errpath ? open(errpath, O_WRONLY | O_CREAT | O_TRUNC, 0600) : nul;
        dup2(nul, 0);
        dup2(outfd >= 0 ? outfd : nul, 1);
        dup2(err, 2);
        close_range(3, ~0U, 0);
        plain_signals();
        execvp(argv[0], argv);
        fprintf(stderr, "%s: %s\n", argv[0], strerror(errno));
        _exit(127);
    }
    while (waitpid(p, &st, 0) < 0)
        if (errno != EINTR) return -1;
    return WIFEXITED(st) ? WEXITSTATUS(st) : 128 + WTERMSIG(st);
}

/* Version number printed by `prog --version`: the first token of its first line that starts
   with a digit. Cached after the first success. */
static const char *tool_version(const char *prog, char *cache, size_t size)
{
    char buf[4096], *argv[] = { (char *)prog, "--version", NULL }, *t;
    int fd[2];
    ssize_t n, len = 0;
    if (*cache) return cache;
    if (pipe(fd) < 0) return NULL;
    run(argv, NULL, fd[1]);
    close(fd[1]);
    while (len < (ssize_t)sizeof buf - 1 && ((n = read(fd[0], buf + len, sizeof buf - 1 - len)) > 0
                                            || (n < 0 && errno == EINTR)))
        if (n > 0) len += n;
    close(fd[0]);
    buf[len] = 0;
    buf[strcspn(buf, "\r\n")] = 0;
    for (t = strtok(buf, " \t"); t; t = strtok(NULL, " \t"))
        if (isdigit((unsigned char)*t)) { snprintf(cache, size, "%s", t); return cache; }
    return NULL;
}

/* ---------- page ranges ---------- */

/* Parses "2, 5-8 15-": numbers and ranges separated by commas and/or spaces. Each item goes to
   out as a pair (from, to); to = 0 means "to the last page". Returns the number of items (0 for
   an empty range, meaning every page) or -1 if it does not parse. out may be NULL. */
static int parse_range(const char *s, int *out)
{
    int n = 0;
    char *end;
    for (s = s ? s : ""; *s; ) {
        if (*s == ',' || isspace((unsigned char)*s)) { s++; continue; }
        if (!isdigit((unsigned char)*s)) return -1;
        long a = strtol(s, &end, 10), b = a;
        s = end;
        if (*s == '-') {
            s++;
            b = 0;
            if (isdigit((unsigned char)*s)) { b = strtol(s, &end, 10); s = end; }
        }
        if (a < 1 || a > 1000000 || (b && (b < a || b > 1000000))) return -1;
        if (*s && *s != ',' && !isspace((unsigned char)*s)) return -1;
        if (out) { out[2 * n] = a; out[2 * n + 1] = b; }
        n++;
    }
    return n;
}

/* The range in qpdf's syntax ("2,5-8,15-z"; "1-z" when empty). The range has parsed. */
static char *qpdf_range(const char *range)
{
    int n = parse_range(range, NULL), *items = malloc(sizeof(int) * 2 * (n + 1)), i, len = 0;
    char *q = malloc(24 * (n + 1));
    parse_range(range, items);
    strcpy(q, "1-z");
    for (i = 0; i < n; i++) {
        int a = items[2 * i], b = items[2 * i + 1];
        len += sprintf(q + len, "%s%d", i ? "," : "", a);
        if (b == 0) len += sprintf(q + len, "-z");
        else if (b != a) len += sprintf(q + len, "-%d", b);
    }
    free(items);
    return q;
}

/* ---------- the job child ---------- */

/* Replace the stderr file with a message of our own; returns -1. */
static int fail(Job *j, const char *fmt, ...)
{
    FILE *f = fopen(j->err, "w");
    va_list ap;
    if (!f) return -1;
    fputs("awPDF: ", f);
    va_start(ap, fmt);
    vfprintf(f, fmt, ap);
    va_end(ap);
    fputc('\n', f);
    fclose(f);
    return -1;
}

/* Runs a tool; 0 on success (qpdf's 3 = warnings only counts as success), else -1 with a message
   in the stderr file. */
static int tool(Job *j, char **argv, int outfd)
{
    int rc = run(argv, j->err, outfd);
    char *msg;
    if (rc == 0 || (rc == 3 && !strcmp(argv[0], "qpdf"))) return 0;
    if ((msg = first_line(j->err))) { free(msg); return -1; }
    return fail(j, "%s failed (exit code %d)", argv[0], rc);
}

/* A PDF of the input: the input itself if it is a PDF, else soffice's conversion in <tmp>/cN. */
static char *to_pdf(Job *j, const char *in, int n)
{
    char name[32], *dir, *url, *env, *p, *found = NULL;
    DIR *d;
    struct dirent *e;
    if (is_pdf(in)) return strdup(in);
    snprintf(name, sizeof name, "c%d", n);
    dir = join(j->tmp, name);
    mkdir(dir, 0700);
    p = url = malloc(3 * strlen(j->tmp) + 1);       /* profile folder as a file:// URL */
    for (const char *c = j->tmp; *c; c++)
        if (isalnum((unsigned char)*c) || strchr("/-._~", *c)) *p++ = *c;
        else p += sprintf(p, "%%%02X", (unsigned char)*c);
    *p = 0;
    if (asprintf(&env, "-env:UserInstallation=file://%s/profile", url) < 0) return NULL;
    char *argv[] = { "soffice", "--headless", env, "--convert-to", "pdf", "--outdir", dir,
                     (char *)in, NULL };
    if (tool(j, argv, -1)) return NULL;
    if ((d = opendir(dir))) {
        while (!found && (e = readdir(d)))
            if (is_pdf(e->d_name)) found = join(dir, e->d_name);
        closedir(d);
    }
    if (!found) fail(j, "soffice could not convert %s", in);
    return found;
}

/* Number of pages of the input (qpdf --show-npages), or -1 with a message. */
static int page_count(Job *j, const char *pwopt)
{
    char *out = join(j->tmp, "npages.txt"), *line, *argv[6];
    int k = 0, fd, n;
    argv[k++] = "qpdf"; argv[k++] = "--show-npages";
    if (pwopt) argv[k++] = (char *)pwopt;
    argv[k++] = j->in[0]; argv[k] = NULL;
    if ((fd = open(out, O_WRONLY | O_CREAT | O_TRUNC, 0600)) < 0) return fail(j, "%s", strerror(errno));
    n = tool(j, argv, fd);
    close(fd);
    if (n) return -1;
    line = first_line(out);
    n = line ? atoi(line) : 0;
    free(line);
    return n > 0 ? n : fail(j, "cannot count the pages of %s", j->in[0]);
}

/* Pages to keep, as a qpdf range ("1-3,7"), or NULL with a message. */
static char *keep_pages(Job *j, const char *pwopt)
{
    int npages = page_count(j, pwopt), n = parse_range(j->range, NULL), i, p, len = 0;
    int *items, start = 0;
    char *del, *keep;
    if (npages < 0) return NULL;
    items = malloc(sizeof(int) * 2 * (n + 1));
    del = calloc(npages + 2, 1);
    keep = malloc((size_t)npages * 24 + 1);
    parse_range(j->range, items);
    if (n == 0) memset(del + 1, 1, npages);
    for (i = 0; i < n; i++) {
        int a = items[2 * i], b = items[2 * i + 1] ? items[2 * i + 1] : npages;
        if (a > npages || b > npages) {
            fail(j, "page %d is out of range (the file has %d pages)", a > npages ? a : b, npages);
            return NULL;
        }
        memset(del + a, 1, b - a + 1);
    }
    for (p = 1; p <= npages + 1; p++) {             /* runs of kept pages; del[npages+1] ends a run */
        if (p <= npages && !del[p] && !start) start = p;
        if ((p > npages || del[p]) && start) {
            len += sprintf(keep + len, len ? ",%d-%d" : "%d-%d", start, p - 1);
            start = 0;
        }
    }
    if (!len) { fail(j, "the range covers every page; at least one page must remain"); return NULL; }
    return keep;
}

static int do_job(Job *j)
{
    char *out = join(j->tmp, "out.pdf"), *res = out, *pwopt = NULL, *keep, **av, *marker;
    char buf[65536];
    int k = 0, i, src, dst;
    ssize_t n;
    if (j->password && *j->password && asprintf(&pwopt, "--password=%s", j->password) < 0) return -1;
    av = malloc(sizeof(char *) * (j->nin + 12));
    av[k++] = "qpdf"; av[k++] = "--warning-exit-0";
    switch (j->kind) {
    case JOB_CONVERT:
        if (!(res = to_pdf(j, j->in[0], 0))) return -1;
        break;
    case JOB_COMBINE:           /* qpdf --empty --pages a.pdf b.pdf ... -- out */
        av[k++] = "--empty"; av[k++] = "--pages";
        for (i = 0; i < j->nin; i++)
            if (!(av[k++] = to_pdf(j, j->in[i], i))) return -1;
        av[k++] = "--";
        break;
    case JOB_ROTATE:            /* qpdf [--password=PW] [--decrypt] --rotate=+ANGLE:RANGE in out */
        if (pwopt) av[k++] = pwopt;
        if (j->decrypt) av[k++] = "--decrypt";
        if (asprintf(&av[k++], "--rotate=+%d:%s", j->angle, qpdf_range(j->range)) < 0) return -1;
        av[k++] = j->in[0];
        break;
    case JOB_DELETE:            /* qpdf [--password=PW] [--decrypt] in --pages . KEEP -- out */
        if (!(keep = keep_pages(j, pwopt))) return -1;
        if (pwopt) av[k++] = pwopt;
        if (j->decrypt) av[k++] = "--decrypt";
        av[k++] = j->in[0]; av[k++] = "--pages"; av[k++] = "."; av[k++] = keep; av[k++] = "--";
        break;
    case JOB_UNLOCK:            /* qpdf --decrypt [--password=PW] in out */
        av[k++] = "--decrypt";
        if (pwopt) av[k++] = pwopt;
        av[k++] = j->in[0];
        break;
    }
    if (j->kind != JOB_CONVERT) {
        av[k++] = out; av[k] = NULL;
        if (tool(j, av, -1)) return -1;
    }
    if ((j->kind == JOB_CONVERT || j->kind == JOB_COMBINE) && j->security) {
        char *enc = join(j->tmp, "enc.pdf");
        /* qpdf refuses a 256-bit file with a user password but no owner password; the user
           password then serves as both. */
        char *ev[] = { "qpdf", "--warning-exit-0", "--encrypt", (char *)j->user,
                       (char *)(*j->owner ? j->owner : j->user), "256", "--", res, enc, NULL };
        if (tool(j, ev, -1)) return -1;
        res = enc;
    }
    /* Copy the result to the save name. The marker tells the parent that from now on the save
       file may hold partial output. */
    marker = join(j->tmp, "placing");
    close(open(marker, O_WRONLY | O_CREAT, 0600));
    if ((src = open(res, O_RDONLY)) < 0) return fail(j, "%s: %s", res, strerror(errno));
    if ((dst = open(j->save, O_WRONLY | O_CREAT | O_TRUNC, 0666)) < 0)
        return fail(j, "cannot write %s: %s", j->save, strerror(errno));
    while ((n = read(src, buf, sizeof buf)) > 0)
        if (write(dst, buf, n) != n) return fail(j, "cannot write %s: %s", j->save, strerror(errno));
    if (n < 0 || close(dst) < 0) return fail(j, "cannot write %s: %s", j->save, strerror(errno));
    return 0;
}

/* ---------- sessions and jobs (parent side) ---------- */

static int get_session(int sid, Session **s)
{
    if (!initialized) return AW_ERR_NOT_INITIALIZED;
    if (sid < 1 || sid > MAX_SESSIONS || !sessions[sid - 1].used) return AW_ERR_BAD_SESSION;
    *s = &sessions[sid - 1];
    return AW_OK;
}

/* The child has ended (wait status st): set the final state and clean up. */
static void finish_job(Session *s, int st)
{
    char *marker = join(s->tmpdir, "placing"), *err = join(s->tmpdir, "stderr.txt");
    int ok = s->state == ST_PROCESSING && WIFEXITED(st) && WEXITSTATUS(st) == 0;
    /* No output from a failed or cancelled job; a target given as save name is kept unless
       the job had begun to overwrite it. */
    if (!ok && (access(marker, F_OK) == 0 || !s->save_is_input)) unlink(s->save);
    if (s->state == ST_CANCEL_REQUEST) s->state = ST_CANCELLED;
    else if (ok) s->state = ST_COMPLETE;
    else {
        s->state = ST_ERROR;
        s->errcode = AW_ERR_JOB_FAILED;
        if (!(s->errmsg = first_line(err))) {
            if (WIFEXITED(st)) asprintf(&s->errmsg, "awPDF: the job failed (exit code %d)", WEXITSTATUS(st));
            else asprintf(&s->errmsg, "awPDF: the job ended abnormally");
        }
    }
    rm_tree(s->tmpdir);
    free(s->tmpdir);
    s->tmpdir = NULL;
    s->pid = 0;
    free(marker);
    free(err);
}

/* Reap the child if it has ended (never blocks). */
static void poll_job(Session *s)
{
    int st = -1;
    pid_t r;
    if (s->state != ST_PROCESSING && s->state != ST_CANCEL_REQUEST) return;
    r = waitpid(s->pid, &st, WNOHANG);
    if (r == s->pid || (r < 0 && errno == ECHILD)) finish_job(s, st);
}

/* End the running job's process group; the job is then being cancelled. */
static void kill_job(Session *s)
{
    killpg(s->pid, SIGKILL);
    s->state = ST_CANCEL_REQUEST;
}

/* Kill a running job and wait for it (Disconnect, Dispose). */
static void stop_job(Session *s)
{
    int st;
    if (s->state != ST_PROCESSING && s->state != ST_CANCEL_REQUEST) return;
    kill_job(s);
    while (waitpid(s->pid, &st, 0) < 0 && errno == EINTR) ;
    finish_job(s, st);
}

static void close_session(Session *s)
{
    int i;
    stop_job(s);
    for (i = 0; i < s->nfiles; i++) free(s->files[i]);
    free(s->files); free(s->host); free(s->owner); free(s->user);
    free(s->save); free(s->errmsg);
    memset(s, 0, sizeof *s);
}

/* Checks a target (path with / separators); on success *abs (if not NULL) is its absolute path. */
static int check_target(const char *path, int check_size, char **abs)
{
    struct stat st;
    if (!*path || stat(path, &st) < 0 || !S_ISREG(st.st_mode)) return AW_ERR_FILE_NOT_FOUND;
    if (check_size && st.st_size > server.max_size) return AW_ERR_FILE_TOO_LARGE;
    if (abs && !(*abs = realpath(path, NULL))) return AW_ERR_FILE_NOT_FOUND;
    return AW_OK;
}

/* Common start of every job: the checks in order, then the temporary folder and the child. */
static int start_job(int sid, Job *j, const char *file, const char *save, int overwrite)
{
    Session *s;
    struct stat a, b;
    char *in = NULL, *out, tmpl[PATH_MAX];
    const char *tmp = getenv("TMPDIR");
    int r = get_session(sid, &s), i, save_is_input = 0;
    pid_t pid;
    if (r) return r;
    poll_job(s);
    if (s->state == ST_PROCESSING || s->state == ST_CANCEL_REQUEST) return AW_ERR_JOB_RUNNING;
    if (j->kind == JOB_COMBINE) {
        if (!s->nfiles) return AW_ERR_NO_COMBINE_FILES;
        for (i = 0; i < s->nfiles; i++)
            if ((r = check_target(s->files[i], 1, NULL))) return r;
        j->in = s->files; j->nin = s->nfiles;
    } else {
        char *p = path_of(file);
        r = check_target(p, 1, &in);
        free(p);
        if (r) return r;
        j->in = &in; j->nin = 1;
    }
    out = path_of(save);
    if (!*out) r = AW_ERR_SAVE_NAME_EMPTY;
    else if (!overwrite && access(out, F_OK) == 0) r = AW_ERR_SAVE_EXISTS;
    else if ((j->kind == JOB_ROTATE || j->kind == JOB_DELETE) && parse_range(j->range, NULL) < 0)
        r = AW_ERR_BAD_RANGE;
    else if (j->kind == JOB_ROTATE && j->angle != 90 && j->angle != 180 && j->angle != 270)
        r = AW_ERR_BAD_ANGLE;
    snprintf(tmpl, sizeof tmpl, "%s/awPDF.XXXXXX", tmp && *tmp ? tmp : "/tmp");
    if (!r && !mkdtemp(tmpl)) r = AW_ERR_START_FAILED;
    if (r) { free(in); free(out); return r; }
    free(s->tmpdir);
    s->tmpdir = realpath(tmpl, NULL);
    j->tmp = s->tmpdir;
    j->save = out;
    j->err = join(s->tmpdir, "stderr.txt");
    j->security = s->security; j->owner = s->owner ? s->owner : ""; j->user = s->user ? s->user : "";
    for (i = 0; i < j->nin && stat(out, &a) == 0; i++)
        if (stat(j->in[i], &b) == 0 && a.st_dev == b.st_dev && a.st_ino == b.st_ino) save_is_input = 1;
    pid = fork();
    if (pid == 0) {
        setpgid(0, 0);
        plain_signals();
        close_range(3, ~0U, 0);
        _exit(do_job(j) ? 1 : 0);
    }
    free(in); free(j->err);
    if (pid < 0) {
        rm_tree(s->tmpdir); free(s->tmpdir); s->tmpdir = NULL; free(out);
        return AW_ERR_START_FAILED;
    }
    setpgid(pid, pid);          /* also here, so that killpg works whichever runs first */
    free(s->save); free(s->errmsg);
    s->save = out; s->errmsg = NULL; s->errcode = 0;
    s->save_is_input = save_is_input;
    s->pid = pid;
    s->state = ST_PROCESSING;
    return AW_OK;
}

/* ---------- exported functions ---------- */

EXPORT int awPDF_InitializeLibrary(void)
{
    int r = load_server_settings();
    if (r == AW_OK) initialized = 1;
    return r;
}

EXPORT int awPDF_DisposeLibrary(void)
{
    int i;
    if (!initialized) return AW_ERR_NOT_INITIALIZED;
    for (i = 0; i < MAX_SESSIONS; i++)
        if (sessions[i].used) close_session(&sessions[i]);
    initialized = 0;
    return AW_OK;
}

EXPORT int awPDF_ConnectServer(const char *host, int port, int *sid)
{
    struct addrinfo hints = { .ai_family = AF_UNSPEC, .ai_socktype = SOCK_STREAM }, *ai;
    int i;
    if (!initialized) return AW_ERR_NOT_INITIALIZED;
    if (!sid) return AW_ERR_BAD_ARGUMENT;
    if (!host || !*host || getaddrinfo(host, NULL, &hints, &ai) != 0) return AW_ERR_BAD_HOST;
    freeaddrinfo(ai);
    if (port < 1 || port > 65535) return AW_ERR_BAD_PORT;
    for (i = 0; i < MAX_SESSIONS && sessions[i].used; i++) ;
    if (i == MAX_SESSIONS) return AW_ERR_TOO_MANY_SESSIONS;
    sessions[i].used = 1;
    sessions[i].host = strdup(host);
    sessions[i].port = port;
    sessions[i].state = ST_NONE;
    *sid = i + 1;
    return AW_OK;
}

EXPORT int awPDF_DisconnectServer(int sid)
{
    Session *s;
    int r = get_session(sid, &s);
    if (!r) close_session(s);
    return r;
}

EXPORT int awPDF_LoadConfigFile(int sid, const char *file, const char *owner, const char *user)
{
    Session *s;
    Settings st = { 0, 0, 0 };
    char *path;
    int r = get_session(sid, &s);
    if (r) return r;
    path = path_of(file);
    r = *path ? read_pcf(path, &st) : AW_ERR_CONFIG_NOT_FOUND;
    free(path);
    if (r) return r;
    if (st.security && (!owner || !*owner) && (!user || !*user)) return AW_ERR_CONFIG_PASSWORD;
    free(s->owner); free(s->user);
    s->security = st.security;
    s->owner = dupstr(owner);
    s->user = dupstr(user);
    return AW_OK;
}

EXPORT int awPDF_ClearConfigFile(int sid)
{
    Session *s;
    int r = get_session(sid, &s);
    if (r) return r;
    free(s->owner); free(s->user);
    s->owner = s->user = NULL;
    s->security = 0;
    return AW_OK;
}

EXPORT int awPDF_ConvertToPDF(int sid, const char *file, const char *save, int overwrite)
{
    Job j = { .kind = JOB_CONVERT };
    return start_job(sid, &j, file, save, overwrite);
}

EXPORT int awPDF_CombineAddFile(int sid, const char *file)
{
    Session *s;
    char *p, *abs = NULL;
    int r = get_session(sid, &s);
    if (r) return r;
    p = path_of(file);
    r = check_target(p, 0, &abs);                   /* the size is checked when the job starts */
    free(p);
    if (r) return r;
    s->files = realloc(s->files, sizeof(char *) * (s->nfiles + 1));
    s->files[s->nfiles++] = abs;
    return AW_OK;
}

EXPORT int awPDF_CombineClearFiles(int sid)
{
    Session *s;
    int r = get_session(sid, &s), i;
    if (r) return r;
    for (i = 0; i < s->nfiles; i++) free(s->files[i]);
    free(s->files);
    s->files = NULL;
    s->nfiles = 0;
    return AW_OK;
}

EXPORT int awPDF_CombineExecute(int sid, const char *save, int overwrite)
{
    Job j = { .kind = JOB_COMBINE };
    return start_job(sid, &j, NULL, save, overwrite);
}

EXPORT int awPDF_RotatePages(int sid, const char *file, const char *save, int overwrite,
                             const char *range, int angle, const char *password, int remove_security)
{
    Job j = { .kind = JOB_ROTATE, .range = range, .angle = angle, .password = password,
              .decrypt = remove_security };
    return start_job(sid, &j, file, save, overwrite);
}

EXPORT int awPDF_DeletePages(int sid, const char *file, const char *save, int overwrite,
                             const char *range, const char *password, int remove_security)
{
    Job j = { .kind = JOB_DELETE, .range = range, .password = password, .decrypt = remove_security };
    return start_job(sid, &j, file, save, overwrite);
}

EXPORT int awPDF_RemoveSecurity(int sid, const char *file, const char *save, int overwrite,
                                const char *password)
{
    Job j = { .kind = JOB_UNLOCK, .password = password };
    return start_job(sid, &j, file, save, overwrite);
}

static int check_status(int sid, int *status, int *queue, int *errcode, void *errmsg, int wide)
{
    Session *s;
    int r = get_session(sid, &s);
    if (r) return r;
    if (!status || !queue || !errcode || !errmsg) return AW_ERR_BAD_ARGUMENT;
    poll_job(s);
    if (s->state == ST_NONE) return AW_ERR_NO_JOB;
    if (s->state == ST_GONE) return AW_ERR_CANCELLED;
    *status = s->state;
    *queue = 0;
    *errcode = s->state == ST_ERROR ? s->errcode : 0;
    put_str(errmsg, s->state == ST_ERROR && s->errmsg ? s->errmsg : "", wide);
    if (s->state == ST_CANCELLED) s->state = ST_GONE;     /* 10 is given once */
    return AW_OK;
}

EXPORT int awPDF_CheckStatus(int sid, int *status, int *queue, int *errcode, char **errmsg)
{ return check_status(sid, status, queue, errcode, errmsg, 0); }

EXPORT int awPDF_ConvertCancel(int sid, int *status)
{
    Session *s;
    int r = get_session(sid, &s);
    if (r) return r;
    if (!status) return AW_ERR_BAD_ARGUMENT;
    poll_job(s);
    if (s->state != ST_PROCESSING && s->state != ST_CANCEL_REQUEST) return AW_ERR_NO_JOB;
    kill_job(s);
    *status = ST_CANCEL_REQUEST;
    return AW_OK;
}

EXPORT int awPDF_GetServerSetting(int sid, const char *save)
{
    Session *s;
    FILE *f;
    char *path;
    int r = get_session(sid, &s);
    if (r) return r;
    path = path_of(save);
    f = *path ? fopen(path, "w") : NULL;
    free(path);
    if (!f) return AW_ERR_SETTING_WRITE;
    fprintf(f, "MaxFileSize=%ld\nCADDefaultColorMode=%d\nSecurity=%d\n",
            server.max_size, server.color_mode, server.security);
    return fclose(f) ? AW_ERR_SETTING_WRITE : AW_OK;
}

/* Session information: kind 0 host, 1 server version, 2 driver (qpdf), 3 CAD (soffice). */
static int get_info(int sid, void *out, int kind, int wide)
{
    static char qpdf[64], soffice[64];
    Session *s;
    const char *v;
    int r = get_session(sid, &s);
    if (r) return r;
    if (!out) return AW_ERR_BAD_ARGUMENT;
    v = kind == 0 ? s->host : kind == 1 ? SERVER_VERSION
      : kind == 2 ? tool_version("qpdf", qpdf, sizeof qpdf)
      : tool_version("soffice", soffice, sizeof soffice);
    if (!v) return AW_ERR_TOOL_FAILED;
    put_str(out, v, wide);
    return AW_OK;
}

static int get_int(int sid, int *out, int v)
{
    Session *s;
    int r = get_session(sid, &s);
    if (r) return r;
    if (!out) return AW_ERR_BAD_ARGUMENT;
    *out = v;
    return AW_OK;
}

EXPORT int awPDF_GetHost(int sid, char **host) { return get_info(sid, host, 0, 0); }
EXPORT int awPDF_GetServerVersion(int sid, char **v) { return get_info(sid, v, 1, 0); }
EXPORT int awPDF_GetServerDriverVersion(int sid, char **v) { return get_info(sid, v, 2, 0); }
EXPORT int awPDF_GetServerCADVersion(int sid, char **v) { return get_info(sid, v, 3, 0); }

EXPORT int awPDF_GetPortNo(int sid, int *port)
{ return get_int(sid, port, sid >= 1 && sid <= MAX_SESSIONS ? sessions[sid - 1].port : 0); }
EXPORT int awPDF_GetMaxFileSize(int sid, int *size) { return get_int(sid, size, (int)server.max_size); }
EXPORT int awPDF_GetServerInterfaceVersion(int sid, int *v)
{ return get_int(sid, v, SERVER_INTERFACE_VERSION); }
EXPORT int awPDF_GetServerCADDefaultColorMode(int sid, int *mode)
{ return get_int(sid, mode, server.color_mode); }

static int library_version(void *v, int wide)
{
    if (!v) return AW_ERR_BAD_ARGUMENT;
    put_str(v, LIBRARY_VERSION, wide);
    return AW_OK;
}

EXPORT int awPDF_GetLibraryVersion(char **v) { return library_version(v, 0); }

EXPORT int awPDF_GetLibraryInterfaceVersion(int *v)
{
    if (!v) return AW_ERR_BAD_ARGUMENT;
    *v = LIBRARY_INTERFACE_VERSION;
    return AW_OK;
}

/* ---------- W forms: the same, with UTF-16LE inputs and BSTR outputs ---------- */

EXPORT int awPDF_ConnectServerW(const uint16_t *host, int port, int *sid)
{
    char *a[1] = { utf16_to_utf8(host) };
    return free_inputs(awPDF_ConnectServer(a[0], port, sid), a, 1);
}
EXPORT int awPDF_LoadConfigFileW(int sid, const uint16_t *file, const uint16_t *owner, const uint16_t *user)
{
    char *a[3] = { utf16_to_utf8(file), utf16_to_utf8(owner), utf16_to_utf8(user) };
    return free_inputs(awPDF_LoadConfigFile(sid, a[0], a[1], a[2]), a, 3);
}
EXPORT int awPDF_ConvertToPDFW(int sid, const uint16_t *file, const uint16_t *save, int overwrite)
{
    char *a[2] = { utf16_to_utf8(file), utf16_to_utf8(save) };
    return free_inputs(awPDF_ConvertToPDF(sid, a[0], a[1], overwrite), a, 2);
}
EXPORT int awPDF_CombineAddFileW(int sid, const uint16_t *file)
{
    char *a[1] = { utf16_to_utf8(file) };
    return free_inputs(awPDF_CombineAddFile(sid, a[0]), a, 1);
}
EXPORT int awPDF_CombineExecuteW(int sid, const uint16_t *save, int overwrite)
{
    char *a[1] = { utf16_to_utf8(save) };
    return free_inputs(awPDF_CombineExecute(sid, a[0], overwrite), a, 1);
}
EXPORT int awPDF_RotatePagesW(int sid, const uint16_t *file, const uint16_t *save, int overwrite,
                              const uint16_t *range, int angle, const uint16_t *password, int remove_security)
{
    char *a[4] = { utf16_to_utf8(file), utf16_to_utf8(save), utf16_to_utf8(range), utf16_to_utf8(password) };
    return free_inputs(awPDF_RotatePages(sid, a[0], a[1], overwrite, a[2], angle, a[3], remove_security), a, 4);
}
EXPORT int awPDF_DeletePagesW(int sid, const uint16_t *file, const uint16_t *save, int overwrite,
                              const uint16_t *range, const uint16_t *password, int remove_security)
{
    char *a[4] = { utf16_to_utf8(file), utf16_to_utf8(save), utf16_to_utf8(range), utf16_to_utf8(password) };
    return free_inputs(awPDF_DeletePages(sid, a[0], a[1], overwrite, a[2], a[3], remove_security), a, 4);
}
EXPORT int awPDF_RemoveSecurityW(int sid, const uint16_t *file, const uint16_t *save, int overwrite,
                                 const uint16_t *password)
{
    char *a[3] = { utf16_to_utf8(file), utf16_to_utf8(save), utf16_to_utf8(password) };
    return free_inputs(awPDF_RemoveSecurity(sid, a[0], a[1], overwrite, a[2]), a, 3);
}
EXPORT int awPDF_GetServerSettingW(int sid, const uint16_t *save)
{
    char *a[1] = { utf16_to_utf8(save) };
    return free_inputs(awPDF_GetServerSetting(sid, a[0]), a, 1);
}
EXPORT int awPDF_CheckStatusW(int sid, int *status, int *queue, int *errcode, void *errmsg)
{ return check_status(sid, status, queue, errcode, errmsg, 1); }
EXPORT int awPDF_GetHostW(int sid, void *host) { return get_info(sid, host, 0, 1); }
EXPORT int awPDF_GetServerVersionW(int sid, void *v) { return get_info(sid, v, 1, 1); }
EXPORT int awPDF_GetServerDriverVersionW(int sid, void *v) { return get_info(sid, v, 2, 1); }
EXPORT int awPDF_GetServerCADVersionW(int sid, void *v) { return get_info(sid, v, 3, 1); }
EXPORT int awPDF_GetLibraryVersionW(void *v) { return library_version(v, 1); }
