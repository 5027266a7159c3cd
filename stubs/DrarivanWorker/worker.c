/* Stand-in for the native side of the imaging SDKs, which are Windows DLLs that can't be had:
 * the kernel32 calls that their loader and the bridge's pipes make, and the TwainPRO and
 * NotateXpress workers. Every object keeps the values set on it; the scanner hands back, as
 * pages, the files of the folder that the environment variable DRARIVAN_SCANNER names, in name
 * order. Unlocking always refuses, so the components stay in their evaluation mode.
 * Built with gcc by DrarivanWorker.targets; Mono reaches it through the dllmap in worker.dll.config. */
#include <dirent.h>
#include <dlfcn.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/ioctl.h>
#include <unistd.h>

typedef unsigned short wchar;
typedef struct prop { struct prop *next; char key[64]; double num; char *str; } prop;
typedef struct obj { prop *props; struct obj *parent; void *notify; void *user; } obj;
static obj global_obj;

static obj *O(void *id) { return id ? (obj *)id : &global_obj; }
static obj *new_obj(void *parent) { obj *o = calloc(1, sizeof(obj)); o->parent = parent; return o; }
static void free_obj(obj *o)
{
    while (o && o != &global_obj && o->props) { prop *p = o->props; o->props = p->next; free(p->str); free(p); }
    if (o != &global_obj) free(o);
}
static prop *find(void *id, const char *key, int create)
{
    obj *o = O(id);
    for (prop *p = o->props; p; p = p->next) if (!strcmp(p->key, key)) return p;
    if (!create) return NULL;
    prop *p = calloc(1, sizeof(prop));
    snprintf(p->key, sizeof p->key, "%s", key);
    p->next = o->props; o->props = p;
    return p;
}
static double num(void *id, const char *key, double def) { prop *p = find(id, key, 0); return p ? p->num : def; }
static void setnum(void *id, const char *key, double v) { find(id, key, 1)->num = v; }
static const char *str(void *id, const char *key) { prop *p = find(id, key, 0); return p && p->str ? p->str : ""; }
static void setstr(void *id, const char *key, const char *v) { prop *p = find(id, key, 1); free(p->str); p->str = strdup(v ? v : ""); }

/* Strings that the managed side marshals as UTF-16, kept here as UTF-8. */
static char *u8(const wchar *w)
{
    size_t n = 0; while (w && w[n]) n++;
    char *s = malloc(n * 3 + 1), *q = s;
    for (size_t i = 0; i < n; i++) {
        unsigned c = w[i];
        if (c < 0x80) *q++ = c;
        else if (c < 0x800) { *q++ = 0xC0 | c >> 6; *q++ = 0x80 | (c & 63); }
        else { *q++ = 0xE0 | c >> 12; *q++ = 0x80 | ((c >> 6) & 63); *q++ = 0x80 | (c & 63); }
    }
    *q = 0; return s;
}
static void setwstr(void *id, const char *key, const wchar *w) { char *s = u8(w); setstr(id, key, s); free(s); }
/* A BSTR as Mono frees it: a 4-byte length, then UTF-16 (here ASCII widened) and a terminator. */
static wchar *bstr(const char *s)
{
    size_t n = strlen(s);
    char *b = calloc(1, 4 + n * 2 + 2);
    *(unsigned *)b = n * 2;
    wchar *w = (wchar *)(b + 4);
    for (size_t i = 0; i < n; i++) w[i] = (unsigned char)s[i];
    return w;
}

/* ---- kernel32 ---- */
static void *libs[64];
void *LoadLibrary(const char *path)
{
    void *h = dlopen(path, RTLD_NOW);
    for (int i = 0; h && i < 64; i++) if (!libs[i]) { libs[i] = h; break; }
    return h;
}
int FreeLibrary(void *h)
{
    for (int i = 0; h && i < 64; i++) if (libs[i] == h) { libs[i] = NULL; dlclose(h); return 1; }
    return 0;
}
static unsigned copyout(char *buf, unsigned size, const char *s)
{
    if (size) snprintf(buf, size, "%s", s);
    return strlen(s);
}
unsigned GetSystemDirectory(char *buf, unsigned size) { return copyout(buf, size, "/usr/lib"); }
unsigned GetWindowsDirectory(char *buf, unsigned size) { return copyout(buf, size, "/usr/share"); }
unsigned GetLongPathName(const char *path, char *buf, unsigned size) { return copyout(buf, size, path); }
unsigned GetModuleFileName(void *module, char *buf, unsigned size)
{
    ssize_t n = readlink("/proc/self/exe", buf, size ? size - 1 : 0);
    if (n < 0) n = 0;
    if (size) buf[n] = 0;
    return n;
}
/* Reads key=value under [section] of an ini file; the default when either is missing. */
unsigned GetPrivateProfileString(const char *section, const char *key, const char *def, char *buf, unsigned size, const char *file)
{
    char line[1024], head[256]; int in = 0;
    FILE *f = fopen(file, "r");
    snprintf(head, sizeof head, "[%s]", section);
    while (f && fgets(line, sizeof line, f)) {
        line[strcspn(line, "\r\n")] = 0;
        if (line[0] == '[') { in = !strcasecmp(line, head); continue; }
        char *eq = strchr(line, '=');
        if (in && eq && (size_t)(eq - line) == strlen(key) && !strncasecmp(line, key, eq - line)) { fclose(f); return copyout(buf, size, eq + 1); }
    }
    if (f) fclose(f);
    return copyout(buf, size, def ? def : "");
}
typedef struct { unsigned short arch, reserved; unsigned page; void *min, *max, *mask; unsigned cpus, type, gran; unsigned short level, rev; } SYSTEM_INFO;
void GetNativeSystemInfo(SYSTEM_INFO *si)
{
    memset(si, 0, sizeof *si);
    si->arch = sizeof(void *) == 8 ? 9 : 0; /* AMD64 or Intel */
    si->page = getpagesize();
    si->cpus = sysconf(_SC_NPROCESSORS_ONLN);
}
int PeekNamedPipe(void *fd, void *buf, unsigned size, unsigned *read, unsigned *avail, unsigned *left)
{
    int n = 0;
    if (ioctl((int)(long)fd, FIONREAD, &n) < 0) return 0;
    if (read) *read = 0;
    if (avail) *avail = n;
    if (left) *left = 0;
    return 1;
}

/* ---- shared by the workers ---- */
#define UNLOCK_REFUSED 7300
#define NOT_SUPPORTED 7000
int WorkerCanDestroy(void) { return 1; }

/* ---- TwainPRO worker ---- */
#define GETI(N, D) int WorkerGet##N(void *id, int *v) { *v = (int)num(id, #N, D); return 0; }
#define SETI(N) int WorkerSet##N(void *id, int v) { setnum(id, #N, v); return 0; }
#define GETF(N, D) int WorkerGet##N(void *id, float *v) { *v = (float)num(id, #N, D); return 0; }
#define SETF(N) int WorkerSet##N(void *id, float v) { setnum(id, #N, v); return 0; }
#define GETS(N) int WorkerGet##N(void *id, const char **v) { *v = str(id, #N); return 0; }
#define SETS(N) int WorkerSet##N(void *id, const char *v) { setstr(id, #N, v); return 0; }
#define SETW(N) int WorkerSet##N(void *id, const wchar *v) { setwstr(id, #N, v); return 0; }
#define INTS(N, D) GETI(N, D) SETI(N)

INTS(Debug, 0) INTS(ErrorLevel, 0) INTS(EvaluationMode, 0) INTS(MaxImages, -1) INTS(ShowUI, 1)
INTS(TransferMode, 0) INTS(CaptionLeft, 0) INTS(CaptionTop, 0) INTS(CaptionWidth, 0) INTS(CaptionHeight, 0)
INTS(HAlign, 0) INTS(VAlign, 0) INTS(ShadowText, 0) INTS(ClipCaption, 0) INTS(ForeColor, 0) INTS(EnableExtCaps, 1)
INTS(CloseOnCancel, 0) INTS(Capability, 0) INTS(CapAdvanced, 0) INTS(SaveIFDOffset, 0)
SETI(RunTime) SETI(SaveJPEGLumFactor) SETI(SaveJPEGChromFactor) SETI(SaveJPEGSubSampling) SETI(SaveJPEGProgressive)
SETI(SaveTIFFCompression) SETI(SavePDFCompression) SETI(SavePDFSwapBlackAndWhite) SETI(SaveJBIG2EncodeModeCompression)
SETI(SaveJBIG2FileOrgCompression) SETI(SaveJBIG2InvertedRegion) SETI(SaveJBIG2LoosenessCompression) SETI(SaveMultiPage)
SETI(SaveFileType) SETI(SaveUseIFDOffset) SETI(CapExtInfoCount) SETI(CapExtInfoIndex) SETI(CapTypeOut) SETI(CapNumItemsOut)
SETF(CapValueOut) SETF(CapMinOut) SETF(CapMaxOut)
GETI(IWidth, 0) GETI(IHeight, 0) GETI(IBPP, 0) GETI(IPixelType, 0) GETI(ICompression, 0) GETI(PendingXfers, 0)
GETI(CurrentDataSource, 0) GETI(TwainConditionCode, 0) GETF(IResX, 0) GETF(IResY, 0)
GETS(ProductName) SETS(ProductName) GETS(ProductFamily) SETS(ProductFamily) GETS(Manufacturer) SETS(Manufacturer)
GETS(VersionInfo) SETS(VersionInfo) GETS(TwainConditionDescription) SETS(PICPassword) SETS(CapStringOut)
SETW(DebugLogFile) SETW(FTPUserName) SETW(FTPPassword) SETW(ProxyServer) SETW(Caption)
int WorkerGetDebugLogFile(void *id, wchar **v) { *v = bstr(str(id, "DebugLogFile")); return 0; }
int WorkerGetCaption(void *id, wchar **v) { *v = bstr(str(id, "Caption")); return 0; }

int WorkerInitialize(void **ws, const char *component, int type) { *ws = new_obj(NULL); setstr(*ws, "Component", component); return 0; }
int WorkerInitialize2(void *ws, void **id) { *id = ws; return 0; }
int WorkerDestroyWorkspace(void *ws) { free_obj(ws); return 0; }
int WorkerInitializeTwainPro(void *ws, void **id) { *id = new_obj(ws); return 0; }
int WorkerDestroyTwainPro(void *id) { free_obj(id); return 0; }
int WorkerCreateHelperWindow(void *ws, void **hwnd) { *hwnd = NULL; return 0; }
int WorkerSetAppWindow(void *id, void *hwnd) { O(id)->user = hwnd; return 0; }
int WorkerSetDesignRun(void *id, void *proc, void *user) { return 0; }
int WorkerSetNotify(void *id, void *proc, void *hwnd) { O(id)->notify = proc; return 0; }
int WorkerUnlockRuntime(void *id, int a, int b, int c, int d) { return UNLOCK_REFUSED; }
int WorkerUnlockWeb(void *id, const wchar *code) { return UNLOCK_REFUSED; }
int WorkerOpenSession(void *id) { return 0; }
int WorkerCloseSession(void *id) { return 0; }
int WorkerOpenDSM(void *id) { return 0; }
int WorkerSelectSource(void *id) { return 0; }
int WorkerDisplayUI(void *id) { return 0; }
int WorkerGetExtInfo(void *id) { return 0; }
int WorkerCancelPendingXfers(void *id) { setnum(id, "Cancelled", 1); return 0; }

/* The one data source is there while DRARIVAN_SCANNER names a folder. */
static const char *scanner_dir(void) { const char *d = getenv("DRARIVAN_SCANNER"); return d && *d ? d : NULL; }
int WorkerGetDataSourceCount(void *id, int *v) { *v = scanner_dir() ? 1 : 0; return 0; }
int WorkerGetDataSourceList(void *id, int index, const char **v) { *v = "Stand-in folder scanner"; return index == 0 && scanner_dir() ? 0 : NOT_SUPPORTED; }
int WorkerSetDataSource(void *id, int index) { if (index != 0) return NOT_SUPPORTED; setnum(id, "CurrentDataSource", index); return 0; }

/* Capabilities: every one is supported as a single value, and keeps the value last set. */
static const char *capkey(void *id)
{
    static char key[64];
    int cap = (int)num(id, "Capability", 0);
    if (cap == 100) snprintf(key, sizeof key, "cap.a%d", (int)num(id, "CapAdvanced", 0));
    else snprintf(key, sizeof key, "cap.%d", cap);
    return key;
}
int WorkerGetCapSupported(void *id, int *v) { *v = 1; return 0; }
int WorkerGetCapType(void *id, int *v) { *v = 0; return 0; }
int WorkerGetCapValue(void *id, float *v) { *v = (float)num(id, capkey(id), 0); return 0; }
int WorkerGetCapDefault(void *id, float *v) { *v = 0; return 0; }
int WorkerGetCapMin(void *id, float *v) { *v = 0; return 0; }
int WorkerGetCapMax(void *id, float *v) { *v = 0; return 0; }
int WorkerGetCapStep(void *id, float *v) { *v = 0; return 0; }
int WorkerGetCapNumItems(void *id, int *v) { *v = 0; return 0; }
int WorkerGetCapItem(void *id, int index, float *v) { *v = 0; return NOT_SUPPORTED; }
int WorkerGetCapString(void *id, const char **v) { char k[80]; snprintf(k, sizeof k, "%s.s", capkey(id)); *v = str(id, k); return 0; }
int WorkerGetCapItemString(void *id, int index, const char **v) { *v = ""; return NOT_SUPPORTED; }
int WorkerGetCapDesc(void *id, int index, const char **v) { *v = ""; return 0; }
int WorkerSetCapItemOut(void *id, int index, float v) { return 0; }
int WorkerSetCapOut(void *id)
{
    char k[80];
    const char *key = capkey(id);
    snprintf(k, sizeof k, "%s.s", key);
    setnum(id, key, num(id, "CapValueOut", 0));
    setstr(id, k, str(id, "CapStringOut"));
    return 0;
}
int WorkerGetImageLayout(void *id, float *l, float *t, float *r, float *b)
{
    *l = num(id, "LayoutL", 0); *t = num(id, "LayoutT", 0); *r = num(id, "LayoutR", 8.5); *b = num(id, "LayoutB", 11);
    return 0;
}
int WorkerSetImageLayout(void *id, float l, float t, float r, float b)
{
    setnum(id, "LayoutL", l); setnum(id, "LayoutT", t); setnum(id, "LayoutR", r); setnum(id, "LayoutB", b);
    return 0;
}

/* A session hands each page to the notify callback: 1224 before the transfer, 1225 after it;
 * a callback answering 1 ends the session. */
static int regular(const struct dirent *e) { return e->d_type == DT_REG || e->d_type == DT_UNKNOWN; }
int WorkerStartSession(void *id)
{
    const char *dir = scanner_dir();
    int (*notify)(void *, int, int) = O(id)->notify;
    struct dirent **list;
    if (!dir) return NOT_SUPPORTED;
    int n = scandir(dir, &list, regular, alphasort);
    if (n < 0) return NOT_SUPPORTED;
    int max = (int)num(id, "MaxImages", -1), count = max >= 0 && max < n ? max : n;
    setnum(id, "Cancelled", 0);
    for (int i = 0; i < count && !num(id, "Cancelled", 0); i++) {
        char path[4096];
        snprintf(path, sizeof path, "%s/%s", dir, list[i]->d_name);
        setstr(id, "Page", path);
        setnum(id, "PendingXfers", count - i - 1);
        if (notify && (notify(id, 1224, 0) || notify(id, 1225, 0))) break;
    }
    for (int i = 0; i < n; i++) free(list[i]);
    free(list);
    setstr(id, "Page", "");
    setnum(id, "PendingXfers", 0);
    return 0;
}
/* Saving writes the current page's file as it is. */
int WorkerSaveFile(void *id, const wchar *name)
{
    char buf[65536], *to = u8(name);
    size_t n;
    FILE *in = fopen(str(id, "Page"), "rb"), *out = in ? fopen(to, "wb") : NULL;
    free(to);
    while (out && (n = fread(buf, 1, sizeof buf, in)) > 0) fwrite(buf, 1, n, out);
    if (in) fclose(in);
    if (!out) return NOT_SUPPORTED;
    fclose(out);
    return 0;
}
/* Pixel data and GDI handles of a page are not made by this stand-in. */
int WorkerGethDib(void *id, void **v) { *v = NULL; return NOT_SUPPORTED; }
int WorkerGethImage(void *id, void **v) { *v = NULL; return NOT_SUPPORTED; }
int WorkerGethBitmap(void *id, void **v) { *v = NULL; return NOT_SUPPORTED; }
int WorkerLockBuffer(void *h, void **p, int *size) { *p = NULL; *size = 0; return NOT_SUPPORTED; }
int WorkerUnlockAndFreeBuffer(void *h) { return NOT_SUPPORTED; }
int WorkerDisposeGDIResource(void *id, void *gdi) { return 0; }
int WorkerCopyToClipboard(void *id) { return NOT_SUPPORTED; }
int WorkerCutToClipboard(void *id) { return NOT_SUPPORTED; }
int WorkerSaveSettings(void *id, const wchar *file) { return NOT_SUPPORTED; }
int WorkerLoadSettings(void *id, const wchar *file) { return NOT_SUPPORTED; }
