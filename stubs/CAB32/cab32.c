/* Stand-in for CAB32.DLL (a Windows CAB archiver DLL), as libCAB32.so for Mono.
 * Only the functions the program calls: CabGetVersion, CabGetRunning, CabCheckArchive and Cab
 * with the extract command "-x <archive> <folder>\ <files>". The archive work is done by libmspack.
 * Strings arrive as UTF-8; '\' in paths is taken as a folder separator. */
#include <mspack.h>
#include <errno.h>
#include <fnmatch.h>
#include <iconv.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>
#include <time.h>
#include <utime.h>

#define VERSION 100  /* this stand-in's own version number, as 1.00 */

static int running;

unsigned short CabGetVersion(void) { return VERSION; }

int CabGetRunning(void) { return running; }

/* Whether the file is a CAB archive (mode is not used). */
int CabCheckArchive(const char *file, int mode)
{
    struct mscab_decompressor *d = mspack_create_cab_decompressor(NULL);
    struct mscabd_cabinet *cab;
    int ok;
    (void)mode;
    if (!d) return 0;
    cab = d->open(d, (char *)file);
    ok = cab != NULL;
    if (cab) d->close(d, cab);
    mspack_destroy_cab_decompressor(d);
    return ok;
}

static void slashes(char *s) { for (; *s; s++) if (*s == '\\') *s = '/'; }

/* Splits the command line into words; double quotes group words with spaces. */
static int split(const char *cmd, char **argv, int max)
{
    int n = 0;
    while (*cmd && n < max) {
        char *w, *o;
        int q = 0;
        while (*cmd == ' ' || *cmd == '\t') cmd++;
        if (!*cmd) break;
        w = o = malloc(strlen(cmd) + 1);
        for (; *cmd && (q || (*cmd != ' ' && *cmd != '\t')); cmd++)
            if (*cmd == '"') q = !q; else *o++ = *cmd;
        *o = 0;
        argv[n++] = w;
    }
    return n;
}

static int mkdirs(char *path)  /* makes every folder of path, as mkdir -p */
{
    char *p;
    for (p = path + 1; *p; p++)
        if (*p == '/') {
            *p = 0;
            if (mkdir(path, 0777) && errno != EEXIST) { *p = '/'; return -1; }
            *p = '/';
        }
    return mkdir(path, 0777) && errno != EEXIST ? -1 : 0;
}

/* The name of a file in the archive as a UTF-8 relative path: names not marked UTF-8 are in
 * the Windows (Japanese) code page CP932; '\' becomes '/', and ".." or leading '/' are dropped. */
static char *member_name(const struct mscabd_file *f)
{
    size_t len = strlen(f->filename), inl = len, outl = len * 3 + 1;
    char *name = calloc(1, outl), *in = f->filename, *out = name, *s, *d;
    iconv_t cd = (f->attribs & MSCAB_ATTRIB_UTF_NAME) ? (iconv_t)-1 : iconv_open("UTF-8", "CP932");
    if (cd == (iconv_t)-1 || iconv(cd, &in, &inl, &out, &outl) == (size_t)-1)
        strcpy(name, f->filename);
    if (cd != (iconv_t)-1) iconv_close(cd);
    slashes(name);
    for (s = d = name; *s;) {
        char *e = strchr(s, '/');
        size_t n = e ? (size_t)(e - s) : strlen(s);
        if (n && !(n == 2 && s[0] == '.' && s[1] == '.')) {
            if (d != name) *d++ = '/';
            memmove(d, s, n);
            d += n;
        }
        s += n + (e != NULL);
    }
    *d = 0;
    return name;
}

static int wanted(const char *name, char **pats, int npats)
{
    int i;
    if (npats == 0) return 1;
    for (i = 0; i < npats; i++)
        if (fnmatch(pats[i], name, 0) == 0) return 1;
    return 0;
}

static int extract(const char *archive, const char *folder, char **pats, int npats)
{
    struct mscab_decompressor *d = mspack_create_cab_decompressor(NULL);
    struct mscabd_cabinet *cab;
    struct mscabd_file *f;
    int err = 0;
    if (!d) return 1;
    if (!(cab = d->open(d, (char *)archive))) { mspack_destroy_cab_decompressor(d); return 1; }
    for (f = cab->files; f && !err; f = f->next) {
        char *name = member_name(f), *path, *slash;
        if (*name && wanted(name, pats, npats)) {
            path = malloc(strlen(folder) + strlen(name) + 2);
            strcpy(path, folder);
            if (*path && path[strlen(path) - 1] != '/') strcat(path, "/");
            strcat(path, name);
            slash = strrchr(path, '/');
            *slash = 0;
            if ((*path && mkdirs(path)) || (*slash = '/', d->extract(d, f, path) != MSPACK_ERR_OK))
                err = 1;
            else {
                struct tm tm = {0};
                struct utimbuf ut;
                tm.tm_year = f->date_y - 1900; tm.tm_mon = f->date_m - 1; tm.tm_mday = f->date_d;
                tm.tm_hour = f->time_h; tm.tm_min = f->time_m; tm.tm_sec = f->time_s; tm.tm_isdst = -1;
                ut.actime = ut.modtime = mktime(&tm);
                utime(path, &ut);
            }
            free(path);
        }
        free(name);
    }
    d->close(d, cab);
    mspack_destroy_cab_decompressor(d);
    return err;
}

/* Runs a command line; only "-x <archive> [<folder>\] [<files>...]" (extract keeping the
 * archive's folders) is known. Returns 0 on success, non-zero on failure. szOutput is not filled. */
int Cab(int hwnd, const char *cmdline, char *out, int size)
{
    char *argv[256], *archive = NULL, *folder = NULL;
    int argc, i, first = 0, ret;
    (void)hwnd; (void)out; (void)size;
    if (!cmdline) return 1;
    argc = split(cmdline, argv, 256);
    if (argc == 0 || strcmp(argv[0], "-x") != 0) ret = 1;
    else {
        for (i = 1; i < argc; i++) slashes(argv[i]);
        if (argc > 1) archive = argv[1];
        if (argc > 2 && argv[2][0] && argv[2][strlen(argv[2]) - 1] == '/') folder = argv[2];
        first = folder ? 3 : 2;
        running = 1;
        ret = !archive ? 1 : extract(archive, folder ? folder : "./", argv + first, argc - first > 0 ? argc - first : 0);
        if (folder && ret == 0) mkdirs(folder);
        running = 0;
    }
    for (i = 0; i < argc; i++) free(argv[i]);
    return ret;
}
