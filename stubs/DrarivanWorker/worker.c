/* Stand-in for the native side of the imaging SDKs, which are Windows DLLs that can't be had:
 * the kernel32 calls that their loader and the bridge's pipes make, and the TwainPRO and
 * NotateXpress workers. Every object keeps the values set on it; the scanner hands back, as
 * pages, the files of the folder that the environment variable DRARIVAN_SCANNER names, in name
 * order; Brand burns the viewers' filled rectangles into the image. Unlocking always refuses, so the
 * components stay in their evaluation mode.
 * Built with gcc by DrarivanWorker.targets; Mono reaches it through the dllmap in worker.dll.config. */
#define _GNU_SOURCE
#include <dirent.h>
#include <math.h>
#include <stdarg.h>
#include <dlfcn.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/ioctl.h>
#include <unistd.h>

typedef unsigned short wchar;
typedef long long ll;
typedef struct prop { struct prop *next; char key[128]; double num; char *str; } prop;
/* An object of a worker: a workspace, device, annotation set, layer, element or group. Its
 * kids are the objects inside it, each under its id. */
typedef struct obj { prop *props; struct obj *parent, *kids, *next; ll id; void *notify; void *user; } obj;
static obj global_obj;

static obj *O(void *id) { return id ? (obj *)id : &global_obj; }
static obj *new_obj(void *parent) { obj *o = calloc(1, sizeof(obj)); o->parent = parent; return o; }
static void free_obj(obj *o)
{
    if (!o || o == &global_obj) return;
    while (o->props) { prop *p = o->props; o->props = p->next; free(p->str); free(p); }
    while (o->kids) { obj *k = o->kids; o->kids = k->next; free_obj(k); }
    free(o);
}
static obj *kid(obj *o, ll id) { for (obj *k = o ? o->kids : NULL; k; k = k->next) if (k->id == id) return k; return NULL; }
static obj *add_kid(obj *o, obj *k, ll id)
{
    obj **p = &o->kids;
    while (*p) p = &(*p)->next;
    k->parent = o; k->id = id; k->next = NULL; *p = k;
    return k;
}
static obj *unlink_kid(obj *o, obj *k)
{
    for (obj **p = &o->kids; *p; p = &(*p)->next) if (*p == k) { *p = k->next; k->next = NULL; return k; }
    return NULL;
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
static void unset(obj *o, const char *key)
{
    for (prop **p = &o->props; *p; p = &(*p)->next) if (!strcmp((*p)->key, key)) { prop *d = *p; *p = d->next; free(d->str); free(d); return; }
}
static obj *copy_obj(obj *o)
{
    obj *c = new_obj(NULL);
    for (prop *p = o->props; p; p = p->next) { prop *q = find(c, p->key, 1); q->num = p->num; q->str = p->str ? strdup(p->str) : NULL; }
    for (obj *k = o->kids; k; k = k->next) add_kid(c, copy_obj(k), k->id);
    return c;
}
/* A key made from a format, for the one call that uses it. */
static const char *k(const char *fmt, ...)
{
    static char b[128];
    va_list a; va_start(a, fmt); vsnprintf(b, sizeof b, fmt, a); va_end(a);
    return b;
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
/* user32's GetSystemMetrics, which the signature forms call to ask whether this is a tablet PC:
 * this machine has one monitor and a three-button mouse, and is no tablet. */
int GetSystemMetrics(int index) { return index == 19 || index == 80 ? 1 : index == 43 ? 3 : 0; }
/* A method of Mono's Windows Forms driver (XplatUI), reached through Mono's embedding API, since
 * Mono's windows are not user32's; and a call of it that answers a handle (0 when it throws). */
static void *xplatui(const char *name, int params)
{
    void *(*image_loaded)(const char *) = dlsym(RTLD_DEFAULT, "mono_image_loaded");
    void *(*class_from_name)(void *, const char *, const char *) = dlsym(RTLD_DEFAULT, "mono_class_from_name");
    void *(*method_from_name)(void *, const char *, int) = dlsym(RTLD_DEFAULT, "mono_class_get_method_from_name");
    void *image = image_loaded ? image_loaded("System.Windows.Forms") : 0;
    void *xplat = image ? class_from_name(image, "System.Windows.Forms", "XplatUI") : 0;
    return xplat ? method_from_name(xplat, name, params) : 0;
}
static void *xplatui_call(void *method, void **args)
{
    void *(*invoke)(void *, void *, void **, void **) = dlsym(RTLD_DEFAULT, "mono_runtime_invoke");
    void *(*unbox)(void *) = dlsym(RTLD_DEFAULT, "mono_object_unbox");
    void *exc = 0, *handle = method && invoke && unbox ? invoke(method, 0, args, &exc) : 0;
    return handle && !exc ? *(void **)unbox(handle) : 0;
}
/* user32's GetFocus, which 006's forms ask on each key: the focused window, as Mono's Windows
 * Forms knows it (XplatUI.GetFocus). */
void *GetFocus(void)
{
    static void *method;
    if (!method) method = xplatui("GetFocus", 0);
    return xplatui_call(method, 0);
}
/* user32's SendMessage to one of Mono's windows, answered by its control's WndProc (XplatUI.SendMessage). */
static void *send_message(void *hwnd, int msg, void *wparam, void *lparam)
{
    static void *method;
    void *args[] = { &hwnd, &msg, &wparam, &lparam };
    if (!method) method = xplatui("SendMessage", 4);
    return xplatui_call(method, args);
}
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

/* ---- NotateXpress worker ----
 * An annotation set holds its layers as kids; a layer holds its elements, in z-order, and under
 * id -1 a holder of its groups. Attribute numbers are the component's (WorkerConstants.cs):
 * 9 counts an element's points, 22 marks it selected, 128 sets its type and 129 reads it. */
#define NX_NOT_FOUND 7002
#define NX_INVALID_LAYER 7006
#define A_POINTS 9
#define A_SELECTED 22
#define U(...) __VA_ARGS__
#define NX(n) ((obj *)(n))
#define LAYER(n, l) kid(NX(n), l)
#define ITEM(n, l, e) kid(LAYER(n, l), e)
#define GROUPS(n, l) (LAYER(n, l) ? (kid(LAYER(n, l), -1) ? kid(LAYER(n, l), -1) : add_kid(LAYER(n, l), new_obj(NULL), -1)) : NULL)
#define GROUP(n, l, g) kid(GROUPS(n, l), g)
/* F keeps, or hands back, a number or a string of object X under the key that the format makes. */
#define NSET(F, P, X, ...) int F(ll n U P) { obj *o = X; if (!o) return NX_NOT_FOUND; setnum(o, k(__VA_ARGS__), v); return 0; }
#define NGET(F, P, X, D, ...) int F(ll n U P) { obj *o = X; if (!o) return NX_NOT_FOUND; *v = num(o, k(__VA_ARGS__), D); return 0; }
#define SSET(F, P, X, ...) int F(ll n U P) { obj *o = X; if (!o) return NX_NOT_FOUND; setstr(o, k(__VA_ARGS__), v); return 0; }
#define SGET(F, P, X, ...) int F(ll n U P) { obj *o = X; *v = NULL; if (!o) return NX_NOT_FOUND; *v = strdup(str(o, k(__VA_ARGS__))); return 0; }
#define NPAIR(N, T, D) NSET(WrkrSet##N, (, T v), NX(n), #N) NGET(WrkrGet##N, (, T *v), NX(n), D, #N)
#define OK(F, P) int F(ll n U P) { return 0; }

int WrkrCreateANotate(void **n) { *n = new_obj(NULL); return 0; }
int WrkrDestroyNotate(ll n) { free_obj(NX(n)); return 0; }
int WrkrSetDesignRun(ll n, void *proc, void *user) { return 0; }
OK(WrkrSetupContextPtr, ()) OK(WrkrForceAllUpdate, ())
/* Brand burns the annotations into the image of the client window, the imaging stand-in's view
 * (stubs/Drarivan.ImagXpressSdk), which hands it over as a packed 32 bpp bottom-up DIB for message
 * 0x7B00 and takes it back for 0x7B01 with the depth as wParam. What is burnt is what the viewers
 * draw: the visible rectangles with an opaque back style, filled with their fill colour (a
 * COLORREF, red in the low byte). The image then takes the depth asked: at 1 bpp each pixel is
 * black or white at mid grey, at 8 bpp grey; other depths keep the colours. */
#define FT_RECTANGLE 4098
#define BACK_OPAQUE 3002
#define NX_NOT_CONNECTED 7100
int WrkrBrand(ll n, int bpp)
{
    void *hwnd = (void *)(ll)num(NX(n), "ClientWindow", 0);
    unsigned *dib = hwnd ? send_message(hwnd, 0x7B00, 0, 0) : NULL;
    if (!dib) return NX_NOT_CONNECTED;
    int w = dib[1], h = dib[2];
    unsigned *px = dib + 10;
    for (obj *layer = NX(n)->kids; layer; layer = layer->next)
        for (obj *e = layer->id > 0 && num(layer, "a21", 1) ? layer->kids : NULL; e; e = e->next) {
            if (e->id <= 0 || num(e, "a128", 0) != FT_RECTANGLE || num(e, "a16", 0) != BACK_OPAQUE || !num(e, "a21", 1)) continue;
            unsigned c = (unsigned)num(e, "a4", 0), argb = 0xFF000000 | (c & 255) << 16 | (c & 0xFF00) | (c >> 16 & 255);
            for (int y = fmax(num(e, "t", 0), 0); y < fmin(num(e, "b", 0), h); y++)
                for (int x = fmax(num(e, "l", 0), 0); x < fmin(num(e, "r", 0), w); x++) px[(h - 1 - y) * w + x] = argb;
        }
    for (int i = 0; i < w * h && (bpp == 1 || bpp == 8); i++) {
        unsigned l = ((px[i] >> 16 & 255) * 299 + (px[i] >> 8 & 255) * 587 + (px[i] & 255) * 114) / 1000;
        px[i] = bpp == 8 ? 0xFF000000 | l << 16 | l << 8 | l : l < 128 ? 0xFF000000 : 0xFFFFFFFF;
    }
    send_message(hwnd, 0x7B01, (void *)(ll)bpp, dib);
    free(dib);
    return 0;
}
int WrkrSetLayersCollectionProc(ll n, void *proc, int user) { NX(n)->notify = proc; return 0; }
#define EVENT(N) int WrkrSet##N##Event(ll n, int slot, void *proc, int user) { setnum(NX(n), k("event%d", slot), (ll)proc); return 0; }
EVENT(Runmode) EVENT(GetLayerPassword) EVENT(UserDraw) EVENT(Stamping) EVENT(CurrentLayerChange) EVENT(ItemChanged)
EVENT(UserGroupCreated) EVENT(UserGroupDestroyed) EVENT(Menu) EVENT(Toolbar) EVENT(LayerRestored) EVENT(Dropped)
EVENT(MappingInput) EVENT(MappingOutput) EVENT(ToolbarClose) EVENT(ToolbarOpen)

NPAIR(AllowPaint, int, 1) NPAIR(AllowUserGrouping, int, 1) NPAIR(Debug, int, 0) NPAIR(ErrorLevel, int, 0)
NPAIR(IsRefuseEvents, int, 0) NPAIR(LargeIcons, int, 0) NPAIR(ToolbarActivated, int, 0) NPAIR(ToolbarHeight, int, 0)
NPAIR(ToolbarWidth, int, 0) NPAIR(Update, int, 1)
NPAIR(DefaultButtonFont, ll, 0) NPAIR(DefaultNoteFont, ll, 0) NPAIR(DefaultRulerFont, ll, 0) NPAIR(DefaultStampFont, ll, 0) NPAIR(DefaultTextFont, ll, 0)
NSET(WrkrSetClientWindow, (, int v), NX(n), "ClientWindow") NSET(WrkrSetClientWindowRuntime, (, int v), NX(n), "ClientWindow")
NSET(WrkrSetPreserveWangLayers, (, int v), NX(n), "PreserveWangLayers") NSET(WrkrSetSaveMapping, (, int v), NX(n), "Mapping")
NSET(WrkrSetSaveUserData, (, int v), NX(n), "SaveUserData") NSET(WrkrSetLoadUserData, (, int v), NX(n), "LoadUserData")
NSET(WrkrSetTIFFAnnotationType, (, int v), NX(n), "AnnotationType")
NGET(WrkrGetToolbarHwnd, (, int *v), NX(n), 0, "ToolbarHwnd")
SSET(WrkrSetDebugLogFile, (, const char *v), NX(n), "DebugLogFile") SGET(WrkrGetDebugLogFile, (, char **v), NX(n), "DebugLogFile")
NSET(WrkrSetDefaultAttribute, (, int a, ll v), NX(n), "def%d", a) NGET(WrkrGetDefaultAttribute, (, int a, ll *v), NX(n), 0, "def%d", a)
SSET(WrkrSetDefaultAttributeString, (, int a, const char *v), NX(n), "def%d", a) SGET(WrkrGetDefaultAttributeString, (, int a, char **v), NX(n), "def%d", a)
NSET(WrkrSetUseCursorType, (, int a, int v), NX(n), "cursor%d", a) NGET(WrkrGetUseCursorType, (, int a, int *v), NX(n), 0, "cursor%d", a)
NSET(WrkrSetUseCustomCursorType, (, int a, int b, int v), NX(n), "cursor%d.%d", a, b) NGET(WrkrGetUseCustomCursorType, (, int a, int b, int *v), NX(n), 0, "cursor%d.%d", a, b)
int WrkrSetImageMappingDimensions(ll n, int w, int h) { setnum(NX(n), "mapw", w); setnum(NX(n), "maph", h); return 0; }
int WrkrGetImageMappingDimensions(ll n, int *w, int *h) { *w = num(NX(n), "mapw", 0); *h = num(NX(n), "maph", 0); return 0; }

/* Tools: defaults on the annotation set, and a layer's own settings. */
NSET(WrkrSetToolDefaultAttribute, (, int t, int a, ll v), NX(n), "tool%d.%d", t, a) NGET(WrkrGetToolDefaultAttribute, (, int t, int a, ll *v), NX(n), 0, "tool%d.%d", t, a)
NSET(WrkrSetToolDefaultAttributeBool, (, int t, int a, int v), NX(n), "tool%d.%d", t, a) NGET(WrkrGetToolDefaultAttributeBool, (, int t, int a, int *v), NX(n), 0, "tool%d.%d", t, a)
SSET(WrkrSetToolDefaultAttributeString, (, int t, int a, const char *v), NX(n), "tool%d.%d", t, a) SGET(WrkrGetToolDefaultAttributeString, (, int t, int a, char **v), NX(n), "tool%d.%d", t, a)
NSET(WrkrSetToolAttributeLong, (, int l, int t, int a, ll v), LAYER(n, l), "tool%d.%d", t, a) NGET(WrkrGetToolAttributeLong, (, int l, int t, int a, ll *v), LAYER(n, l), num(NX(n), k("tool%d.%d", t, a), 0), "tool%d.%d", t, a)
NSET(WrkrSetToolAttributeBool, (, int l, int t, int a, int v), LAYER(n, l), "tool%d.%d", t, a) NGET(WrkrGetToolAttributeBool, (, int l, int t, int a, int *v), LAYER(n, l), num(NX(n), k("tool%d.%d", t, a), 0), "tool%d.%d", t, a)
SSET(WrkrSetToolAttributeString, (, int l, int t, int a, const char *v), LAYER(n, l), "tool%d.%d", t, a) SGET(WrkrGetToolAttributeString, (, int l, int t, int a, char **v), LAYER(n, l), "tool%d.%d", t, a)
NSET(WrkrToolbarSetTool, (, int l, int v), NX(n), "tbtool") NGET(WrkrToolbarGetTool, (, int l, int *v), NX(n), 4096, "tbtool")
NSET(WrkrToolbarSetEnabled, (, int l, int v), NX(n), "tben") NGET(WrkrToolbarGetEnabled, (, int l, int *v), NX(n), 1, "tben")
NSET(WrkrToolbarSetVisible, (, int l, int v), NX(n), "tbvis") NGET(WrkrToolbarGetVisible, (, int l, int *v), NX(n), 0, "tbvis")
NSET(WrkrToolbarSetToolEnabled, (, int l, int t, int v), NX(n), "tben%d", t) NGET(WrkrToolbarGetToolEnabled, (, int l, int t, int *v), NX(n), 1, "tben%d", t)
NSET(WrkrToolbarSetToolVisible, (, int l, int t, int v), NX(n), "tbvis%d", t) NGET(WrkrToolbarGetToolVisible, (, int l, int t, int *v), NX(n), 1, "tbvis%d", t)
SSET(WrkrToolbarSetToolTip, (, int t, const char *v), NX(n), "tbtip%d", t) SGET(WrkrToolbarGetToolTip, (, int t, char **v), NX(n), "tbtip%d", t)
int WrkrToolbarDeleteTool(ll n, int l, int t) { setnum(NX(n), k("tbvis%d", t), 0); return 0; }

/* Menus: an item is kept under its menu, tool and ids. */
#define MK(m, t) "menu%d.%d", m, t
#define MI(m, t, a, b, x) "menu%d.%d.%d.%d" x, m, t, a, b
NSET(WrkrMenuSetEnabled, (, int m, int t, int v), NX(n), MK(m, t)) NGET(WrkrMenuGetEnabled, (, int m, int t, int *v), NX(n), 1, MK(m, t))
int WrkrMenuAddItem(ll n, int m, int t, int a, int b, const char *text, int u1, int u2)
{
    setstr(NX(n), k(MI(m, t, a, b, "")), text);
    setnum(NX(n), k(MI(m, t, a, b, ".en")), 1); setnum(NX(n), k(MI(m, t, a, b, ".vis")), 1);
    return 0;
}
static int menu_item(ll n, int m, int t, int a, int b) { return find(NX(n), k(MI(m, t, a, b, "")), 0) != NULL; }
int WrkrMenuChangeItem(ll n, int m, int t, int a, int b, const char *text, int *v) { if ((*v = menu_item(n, m, t, a, b))) setstr(NX(n), k(MI(m, t, a, b, "")), text); return 0; }
int WrkrMenuDeleteItem(ll n, int m, int t, int a, int b, int *v) { if ((*v = menu_item(n, m, t, a, b))) unset(NX(n), k(MI(m, t, a, b, ""))); return 0; }
SGET(WrkrMenuGetItem, (, int m, int t, int a, int b, char **v), NX(n), MI(m, t, a, b, ""))
NGET(WrkrMenuGetItemChecked, (, int m, int t, int a, int b, int *v), NX(n), 0, MI(m, t, a, b, ".chk"))
NGET(WrkrMenuGetItemEnabled, (, int m, int t, int a, int b, int *v), NX(n), 0, MI(m, t, a, b, ".en"))
NGET(WrkrMenuGetItemVisible, (, int m, int t, int a, int b, int *v), NX(n), 0, MI(m, t, a, b, ".vis"))
static int menu_set(ll n, int m, int t, int a, int b, const char *x, int v, int exclusive)
{
    if (!menu_item(n, m, t, a, b)) return NX_NOT_FOUND;
    for (prop *p = exclusive ? NX(n)->props : NULL; p; p = p->next)
        if (!strncmp(p->key, k(MK(m, t)), strlen(k(MK(m, t)))) && strstr(p->key, x)) p->num = !v;
    setnum(NX(n), k(MI(m, t, a, b, "%s"), x), v);
    return 0;
}
int WrkrMenuSetItemChecked(ll n, int m, int t, int a, int b, int v, int x) { return menu_set(n, m, t, a, b, ".chk", v, x); }
int WrkrMenuSetItemEnabled(ll n, int m, int t, int a, int b, int v, int x) { return menu_set(n, m, t, a, b, ".en", v, x); }
int WrkrMenuSetItemVisible(ll n, int m, int t, int a, int b, int v, int x) { return menu_set(n, m, t, a, b, ".vis", v, x); }
/* Walks the items of a menu in the order they were added; 0, 0 after the last. */
static int menu_walk(ll n, int m, int t, int *a, int *b, int first)
{
    int at = first ? 0 : num(NX(n), k("menucur%d.%d", m, t), 0), count = 0, x, y;
    prop *list[256];
    for (prop *p = NX(n)->props; p && count < 256; p = p->next)
        if (p->str && sscanf(p->key, "menu%*d.%*d.%d.%d", &x, &y) == 2 && !strncmp(p->key, k("menu%d.%d.", m, t), strlen(k("menu%d.%d.", m, t)))) list[count++] = p;
    *a = *b = 0;
    if (at >= count) return 0;
    sscanf(list[count - 1 - at]->key, "menu%*d.%*d.%d.%d", a, b);
    setnum(NX(n), k("menucur%d.%d", m, t), at + 1);
    return 0;
}
int WrkrMenuGetFirstItemID(ll n, int m, int t, int *a, int *b) { return menu_walk(n, m, t, a, b, 1); }
int WrkrMenuGetNextItemID(ll n, int m, int t, int *a, int *b) { return menu_walk(n, m, t, a, b, 0); }

/* User data: key and value pairs of a page, layer, group or element, walked with a cursor. */
static int ud_add(obj *o, const char *key, const char *v) { if (!o) return NX_NOT_FOUND; setstr(o, k("u:%s", key), v); return 0; }
static int ud_del(obj *o, const char *key) { if (!o || !find(o, k("u:%s", key), 0)) return NX_NOT_FOUND; unset(o, k("u:%s", key)); return 0; }
static int ud_find(obj *o, const char *key, char **v)
{
    prop *p = o ? find(o, k("u:%s", key), 0) : NULL;
    *v = p ? strdup(p->str) : NULL;
    return p ? 0 : NX_NOT_FOUND;
}
static int ud_walk(obj *o, int first, char **key, char **v)
{
    int at = first || !o ? 0 : num(o, "ucur", 0), i = 0;
    *key = *v = NULL;
    for (prop *p = o ? o->props : NULL; p; p = p->next)
        if (!strncmp(p->key, "u:", 2) && i++ == at) { *key = strdup(p->key + 2); *v = strdup(p->str); setnum(o, "ucur", at + 1); return 0; }
    return NX_NOT_FOUND;
}
#define USERDATA(F, P, X) \
    int F##Add(ll n U P, const char *key, const char *v) { return ud_add(X, key, v); } \
    int F##Delete(ll n U P, const char *key) { return ud_del(X, key); } \
    int F##Find(ll n U P, const char *key, char **v) { return ud_find(X, key, v); } \
    int F##FindFirst(ll n U P, char **key, char **v) { return ud_walk(X, 1, key, v); } \
    int F##FindNext(ll n U P, char **key, char **v) { return ud_walk(X, 0, key, v); }
USERDATA(WrkrPageUserData, (), NX(n))
USERDATA(WrkrLayerUserData, (, int l), LAYER(n, l))
USERDATA(WrkrGrpUserData, (, int l, int g), GROUP(n, l, g))
USERDATA(WrkrPrgItemUserData, (, int l, ll e), ITEM(n, l, e))
int WrkrElementUserDataAdd(ll n, ll e, const char *key, const char *v) { return ud_add(O((void *)e), key, v); }

/* Layers, in the order they were made; the current one takes new annotations. */
int WrkrCreateLayer(ll n, int *l)
{
    *l = num(NX(n), "lastlayer", 0) + 1;
    setnum(NX(n), "lastlayer", *l);
    add_kid(NX(n), new_obj(NULL), *l);
    setnum(NX(n), "current", *l);
    return 0;
}
int WrkrDeleteLayer(ll n, int l)
{
    obj *o = LAYER(n, l);
    if (!o) return NX_INVALID_LAYER;
    free_obj(unlink_kid(NX(n), o));
    if (num(NX(n), "current", 0) == l) setnum(NX(n), "current", NX(n)->kids ? NX(n)->kids->id : 0);
    return 0;
}
int WrkrSelectLayer(ll n, int l) { if (!LAYER(n, l)) return NX_INVALID_LAYER; setnum(NX(n), "current", l); return 0; }
NGET(WrkrGetCurrentLayer, (, int *v), NX(n), 0, "current")
/* Walks kids from a cursor kept under key; 0 after the last. */
static int walk(obj *o, const char *key, int first, int *id, int (*keep)(obj *))
{
    obj *c = o ? o->kids : NULL;
    if (!first) { c = o ? kid(o, num(o, key, 0)) : NULL; c = c ? c->next : NULL; }
    while (c && (c->id < 0 || (keep && !keep(c)))) c = c->next;
    *id = c ? c->id : 0;
    if (o) setnum(o, key, *id);
    return 0;
}
int WrkrGetFirstLayer(ll n, int *l) { return walk(NX(n), "lcur", 1, l, NULL); }
int WrkrGetNextLayer(ll n, int *l) { return walk(NX(n), "lcur", 0, l, NULL); }
NSET(WrkrSetLayerAttributeBool, (, int l, int a, int v), LAYER(n, l), "a%d", a) NGET(WrkrGetLayerAttributeBool, (, int l, int a, int *v), LAYER(n, l), 0, "a%d", a)
SSET(WrkrSetLayerAttributeString, (, int l, int a, const char *v), LAYER(n, l), "a%d", a) SGET(WrkrGetLayerAttributeString, (, int l, int a, char **v), LAYER(n, l), "a%d", a)
NSET(WrkrSetLayerFont, (, int l, int a, ll v), LAYER(n, l), "font%d", a) NGET(WrkrGetLayerFont, (, int l, int a, ll *v), LAYER(n, l), 0, "font%d", a)
SSET(WrkrSetPassword, (, int l, const char *v), LAYER(n, l), "password") SGET(WrkrGetPassword, (, int l, char **v), LAYER(n, l), "password")
int WrkrCopyLayer(ll n, int l)
{
    obj *o = LAYER(n, l), *clip = kid(NX(n), -2);
    if (!o) return NX_INVALID_LAYER;
    if (clip) free_obj(unlink_kid(NX(n), clip));
    add_kid(NX(n), copy_obj(o), -2);
    return 0;
}
int WrkrIsLayerPasteAvailable(ll n, int *v) { *v = kid(NX(n), -2) != NULL; return 0; }
int WrkrPasteLayer(ll n, int *l)
{
    obj *clip = kid(NX(n), -2);
    *l = 0;
    if (!clip) return NX_NOT_FOUND;
    WrkrCreateLayer(n, l);
    free_obj(unlink_kid(NX(n), LAYER(n, *l)));
    add_kid(NX(n), copy_obj(clip), *l);
    return 0;
}

/* Elements: made on their own, then appended to a layer, where they take the layer's next id. */
int WrkrElementCreate(ll n, ll *e) { *e = (ll)new_obj(NULL); return 0; }
int WrkrElementDestroy(ll n, ll e) { free_obj(O((void *)e)); return 0; }
static obj *append(obj *layer, obj *e, ll *id)
{
    *id = num(layer, "lastitem", 0) + 1;
    setnum(layer, "lastitem", *id);
    return add_kid(layer, e, *id);
}
int WrkrElementLayerAppend(ll n, int l, ll e, ll *id)
{
    obj *layer = LAYER(n, l);
    if (!layer) return NX_INVALID_LAYER;
    append(layer, copy_obj(O((void *)e)), id);
    return 0;
}
static void rect(obj *o, int l, int t, int r, int b) { setnum(o, "l", l); setnum(o, "t", t); setnum(o, "r", r); setnum(o, "b", b); }
int WrkrElementSetBoundingRect(ll n, ll e, int l, int t, int r, int b) { rect(O((void *)e), l, t, r, b); return 0; }
int WrkrElementAddPoint(ll n, ll e, int x, int y)
{
    obj *o = O((void *)e);
    int i = num(o, k("a%d", A_POINTS), 0);
    setnum(o, k("x%d", i), x); setnum(o, k("y%d", i), y); setnum(o, k("a%d", A_POINTS), i + 1);
    return 0;
}
NSET(WrkrElementSetFont, (, ll e, ll v), O((void *)e), "font")
NSET(WrkrPrgSetElementAttributeBool, (, ll e, int a, int v), O((void *)e), "a%d", a)
NSET(WrkrPrgSetElementAttributeLong, (, ll e, int a, ll v), O((void *)e), "a%d", a)
/* The string setter keeps the text it is given; a null pointer empties the attribute. */
int WrkrPrgSetElementAttributeString(ll n, ll e, int a, const char *v) { setstr(O((void *)e), k("a%d", a), v); return 0; }
#define A(a) "a%d", (a) == 129 ? 128 : (a)
NSET(WrkrSetObjectAttributeBool, (, int l, ll e, int a, int v), ITEM(n, l, e), A(a)) NGET(WrkrGetObjectAttributeBool, (, int l, ll e, int a, int *v), ITEM(n, l, e), 0, A(a))
NSET(WrkrSetObjectAttributeLong, (, int l, ll e, int a, ll v), ITEM(n, l, e), A(a)) NGET(WrkrGetObjectAttributeLong, (, int l, ll e, int a, ll *v), ITEM(n, l, e), 0, A(a))
SSET(WrkrSetObjectAttributeString, (, int l, ll e, int a, const char *v), ITEM(n, l, e), A(a)) SGET(WrkrGetObjectAttributeString, (, int l, ll e, int a, char **v), ITEM(n, l, e), A(a))
int WrkrGetObjectAttributeVariant(ll n, int l, ll e, int a, double *v) { obj *o = ITEM(n, l, e); *v = o ? num(o, k(A(a)), 0) : 0; return o ? 0 : NX_NOT_FOUND; }
NSET(WrkrPrgSetItemFont, (, int l, ll e, ll v), ITEM(n, l, e), "font") NGET(WrkrPrgGetItemFont, (, int l, ll e, ll *v), ITEM(n, l, e), 0, "font")
int WrkrPrgSetItemRect(ll n, int l, ll e, int a, int t, int r, int b) { obj *o = ITEM(n, l, e); if (!o) return NX_NOT_FOUND; rect(o, a, t, r, b); return 0; }
int WrkrPrgGetItemRect(ll n, int l, ll e, int *a, int *t, int *r, int *b)
{
    obj *o = ITEM(n, l, e);
    if (!o) return NX_NOT_FOUND;
    *a = num(o, "l", 0); *t = num(o, "t", 0); *r = num(o, "r", 0); *b = num(o, "b", 0);
    return 0;
}
NSET(WrkrPrgSetItemPoint, (, int l, ll e, int i, int v), ITEM(n, l, e), "x%d", i)
int WrkrPrgGetItemPoint(ll n, int l, ll e, int i, int *x, int *y)
{
    obj *o = ITEM(n, l, e);
    if (!o || i >= num(o, k("a%d", A_POINTS), 0)) return NX_NOT_FOUND;
    *x = num(o, k("x%d", i), 0); *y = num(o, k("y%d", i), 0);
    return 0;
}
/* A ruler measures the line from its first point to its last, or across its rectangle. */
int WrkrPrgGetRulerLength(ll n, int l, ll e, float *v)
{
    obj *o = ITEM(n, l, e);
    if (!o) return NX_NOT_FOUND;
    int c = num(o, k("a%d", A_POINTS), 0);
    double dx = c > 1 ? num(o, k("x%d", c - 1), 0) - num(o, "x0", 0) : num(o, "r", 0) - num(o, "l", 0);
    double dy = c > 1 ? num(o, k("y%d", c - 1), 0) - num(o, "y0", 0) : num(o, "b", 0) - num(o, "t", 0);
    *v = sqrt(dx * dx + dy * dy);
    return 0;
}
static int selected(obj *o) { return num(o, k("a%d", A_SELECTED), 0) != 0; }
int WrkrPrgGetFirstItem(ll n, int l, int *e) { return walk(LAYER(n, l), "icur", 1, e, NULL); }
int WrkrPrgGetNextItem(ll n, int l, int *e) { return walk(LAYER(n, l), "icur", 0, e, NULL); }
int WrkrPrgGetFirstSelected(ll n, int l, int *e) { return walk(LAYER(n, l), "scur", 1, e, selected); }
int WrkrPrgGetNextSelected(ll n, int l, int *e) { return walk(LAYER(n, l), "scur", 0, e, selected); }
ll WrkrGetIsSelection(ll n, int l, int *v)
{
    *v = 0;
    for (obj *o = LAYER(n, l) ? LAYER(n, l)->kids : NULL; o; o = o->next) if (o->id > 0 && selected(o)) *v = 1;
    return LAYER(n, l) ? 0 : NX_INVALID_LAYER;
}
int WrkrPrgSelectAll(ll n, int l, int v)
{
    for (obj *o = LAYER(n, l) ? LAYER(n, l)->kids : NULL; o; o = o->next) if (o->id > 0) setnum(o, k("a%d", A_SELECTED), v);
    return LAYER(n, l) ? 0 : NX_INVALID_LAYER;
}
ll WrkrPrgDeleteItem(ll n, int l, ll e) { obj *o = ITEM(n, l, e); if (!o) return NX_NOT_FOUND; free_obj(unlink_kid(LAYER(n, l), o)); return 0; }
/* The selected elements of a layer, taken out in z-order. */
static int take_selected(obj *layer, obj **out, int max)
{
    int c = 0;
    for (obj *o = layer ? layer->kids : NULL, *next; o && c < max; o = next) { next = o->next; if (o->id > 0 && selected(o)) out[c++] = unlink_kid(layer, o); }
    return c;
}
int WrkrDeleteElementSelected(ll n, int l) { obj *s[1024]; int c = take_selected(LAYER(n, l), s, 1024); while (c) free_obj(s[--c]); return LAYER(n, l) ? 0 : NX_INVALID_LAYER; }
int WrkrCopyElement(ll n, int l)
{
    obj *clip = kid(NX(n), -3);
    if (!LAYER(n, l)) return NX_INVALID_LAYER;
    if (clip) free_obj(unlink_kid(NX(n), clip));
    clip = add_kid(NX(n), new_obj(NULL), -3);
    for (obj *o = LAYER(n, l)->kids; o; o = o->next) if (o->id > 0 && selected(o)) add_kid(clip, copy_obj(o), o->id);
    return 0;
}
int WrkrCutElement(ll n, int l) { int r = WrkrCopyElement(n, l); return r ? r : WrkrDeleteElementSelected(n, l); }
ll WrkrIsElementPasteAvailable(ll n, int *v) { *v = kid(NX(n), -3) && kid(NX(n), -3)->kids; return 0; }
int WrkrPasteElement(ll n, int l)
{
    ll id;
    if (!LAYER(n, l)) return NX_INVALID_LAYER;
    for (obj *o = kid(NX(n), -3) ? kid(NX(n), -3)->kids : NULL; o; o = o->next) append(LAYER(n, l), copy_obj(o), &id);
    return 0;
}
/* Z-order: the first kid is drawn first, at the back. */
static int restack(obj *layer, int front)
{
    obj *s[1024];
    int c = take_selected(layer, s, 1024);
    if (!layer) return NX_INVALID_LAYER;
    for (int i = 0; i < c; i++) {
        if (front) add_kid(layer, s[i], s[i]->id);
        else { s[c - 1 - i]->next = layer->kids; layer->kids = s[c - 1 - i]; }
    }
    return 0;
}
int WrkrBringToFrontElement(ll n, int l) { return restack(LAYER(n, l), 1); }
int WrkrSendToBackElement(ll n, int l) { return restack(LAYER(n, l), 0); }
/* Reverses the order of the selected elements among their places: their contents trade places
 * pairwise, so the list links stay as they are. */
int WrkrReverse(ll n, int l)
{
    obj *s[1024];
    int c = 0;
    if (!LAYER(n, l)) return NX_INVALID_LAYER;
    for (obj *o = LAYER(n, l)->kids; o && c < 1024; o = o->next) if (o->id > 0 && selected(o)) s[c++] = o;
    for (int i = 0; i < c / 2; i++) {
        obj t = *s[i], *a = s[i], *b = s[c - 1 - i];
        a->props = b->props; a->kids = b->kids; a->id = b->id;
        b->props = t.props; b->kids = t.kids; b->id = t.id;
    }
    return 0;
}
static int nudge(ll n, int l, ll e, int up)
{
    obj *layer = LAYER(n, l), *o = ITEM(n, l, e), **p;
    if (!o) return NX_NOT_FOUND;
    if (up && o->next) { obj *nx = o->next; unlink_kid(layer, o); o->next = nx->next; nx->next = o; }
    else if (!up && layer->kids != o) {
        for (p = &layer->kids; (*p)->next != o; p = &(*p)->next) ;
        obj *prev = *p; prev->next = o->next; o->next = prev; *p = o;
    }
    return 0;
}
int WrkrNudgeUp(ll n, int l, ll e) { return nudge(n, l, e, 1); }
int WrkrNudgeDn(ll n, int l, ll e) { return nudge(n, l, e, 0); }

/* Groups of a layer: each keeps the ids of its elements as "m<id>". */
int WrkrGrpCreateGroup(ll n, int l, const char *name, int user, int *g)
{
    obj *gs = GROUPS(n, l);
    *g = 0;
    if (!gs) return NX_INVALID_LAYER;
    *g = num(gs, "lastgroup", 0) + 1;
    setnum(gs, "lastgroup", *g);
    obj *o = add_kid(gs, new_obj(NULL), *g);
    setstr(o, "name", name); setnum(o, "userlong", user);
    return 0;
}
int WrkrGrpDestroyGroup(ll n, int l, int g) { obj *o = GROUP(n, l, g); if (!o) return NX_NOT_FOUND; free_obj(unlink_kid(GROUPS(n, l), o)); return 0; }
int WrkrGrpGetFirstGroupID(ll n, int l, int *g) { return walk(GROUPS(n, l), "gcur", 1, g, NULL); }
int WrkrGrpGetNextGroupID(ll n, int l, int *g) { return walk(GROUPS(n, l), "gcur", 0, g, NULL); }
int WrkrGrpAddItem(ll n, int l, int g, ll e) { obj *o = GROUP(n, l, g); if (!o || !ITEM(n, l, e)) return NX_NOT_FOUND; setnum(o, k("m%lld", e), 1); return 0; }
int WrkrGrpRemoveItem(ll n, int l, int g, ll e) { obj *o = GROUP(n, l, g); if (!o) return NX_NOT_FOUND; unset(o, k("m%lld", e)); return 0; }
static int member(obj *g, obj *e) { return g && e->id > 0 && find(g, k("m%lld", e->id), 0) != NULL; }
static obj *walk_group;
static int in_walk_group(obj *e) { return member(walk_group, e); }
int WrkrGrpGetFirstItem(ll n, int l, int g, int *e) { walk_group = GROUP(n, l, g); return walk(LAYER(n, l), "mcur", 1, e, in_walk_group); }
int WrkrGrpGetNextItem(ll n, int l, int g, int *e) { walk_group = GROUP(n, l, g); return walk(LAYER(n, l), "mcur", 0, e, in_walk_group); }
int WrkrPrgGetItemGroupID(ll n, int l, ll e, int *g)
{
    obj *o = ITEM(n, l, e);
    *g = 0;
    for (obj *gr = o && GROUPS(n, l) ? GROUPS(n, l)->kids : NULL; gr; gr = gr->next) if (member(gr, o)) { *g = gr->id; break; }
    return o ? 0 : NX_NOT_FOUND;
}
SSET(WrkrGrpSetName, (, int l, int g, const char *v), GROUP(n, l, g), "name") SGET(WrkrGrpGetName, (, int l, int g, char **v), GROUP(n, l, g), "name")
NSET(WrkrGrpSetUserLong, (, int l, int g, int v), GROUP(n, l, g), "userlong") NGET(WrkrGrpGetUserLong, (, int l, int g, int *v), GROUP(n, l, g), 0, "userlong")
SSET(WrkrGrpSetUserString, (, int l, int g, const char *v), GROUP(n, l, g), "userstring") SGET(WrkrGrpGetUserString, (, int l, int g, char **v), GROUP(n, l, g), "userstring")
NSET(WrkrGrpSetYoked, (, int l, int g, int v), GROUP(n, l, g), "yoked") NGET(WrkrGrpGetYoked, (, int l, int g, int *v), GROUP(n, l, g), 0, "yoked")
/* A group is selected when each of its elements is. */
int WrkrGrpSetSelected(ll n, int l, int g, int v)
{
    obj *gr = GROUP(n, l, g);
    if (!gr) return NX_NOT_FOUND;
    for (obj *o = LAYER(n, l)->kids; o; o = o->next) if (member(gr, o)) setnum(o, k("a%d", A_SELECTED), v);
    return 0;
}
int WrkrGrpGetSelected(ll n, int l, int g, int *v)
{
    obj *gr = GROUP(n, l, g);
    int any = 0;
    *v = 1;
    if (!gr) return NX_NOT_FOUND;
    for (obj *o = LAYER(n, l)->kids; o; o = o->next) if (member(gr, o)) { any = 1; *v &= selected(o); }
    *v &= any;
    return 0;
}
/* The rectangle around a group's elements; setting it moves them by the change of its corner. */
int WrkrGrpGetRect(ll n, int l, int g, int *a, int *t, int *r, int *b)
{
    obj *gr = GROUP(n, l, g);
    int any = 0;
    if (!gr) return NX_NOT_FOUND;
    *a = *t = *r = *b = 0;
    for (obj *o = LAYER(n, l)->kids; o; o = o->next) if (member(gr, o)) {
        int ol = num(o, "l", 0), ot = num(o, "t", 0), or_ = num(o, "r", 0), ob = num(o, "b", 0);
        if (!any || ol < *a) *a = ol;
        if (!any || ot < *t) *t = ot;
        if (!any || or_ > *r) *r = or_;
        if (!any || ob > *b) *b = ob;
        any = 1;
    }
    return 0;
}
int WrkrGrpSetRect(ll n, int l, int g, int a, int t, int r, int b)
{
    int a0, t0, r0, b0;
    int rc = WrkrGrpGetRect(n, l, g, &a0, &t0, &r0, &b0);
    if (rc) return rc;
    for (obj *o = LAYER(n, l)->kids; o; o = o->next) if (member(GROUP(n, l, g), o))
        rect(o, num(o, "l", 0) + a - a0, num(o, "t", 0) + t - t0, num(o, "r", 0) + a - a0, num(o, "b", 0) + t - t0);
    return 0;
}
/* Invert flips a group top to bottom and mirror left to right, within its rectangle. */
static int flip(ll n, int l, int g, int vertical)
{
    int a, t, r, b;
    int rc = WrkrGrpGetRect(n, l, g, &a, &t, &r, &b);
    if (rc) return rc;
    for (obj *o = LAYER(n, l)->kids; o; o = o->next) if (member(GROUP(n, l, g), o)) {
        int c = num(o, k("a%d", A_POINTS), 0);
        if (vertical) rect(o, num(o, "l", 0), t + b - num(o, "b", 0), num(o, "r", 0), t + b - num(o, "t", 0));
        else rect(o, a + r - num(o, "r", 0), num(o, "t", 0), a + r - num(o, "l", 0), num(o, "b", 0));
        for (int i = 0; i < c; i++) {
            const char *key = vertical ? k("y%d", i) : k("x%d", i);
            setnum(o, key, (vertical ? t + b : a + r) - num(o, key, 0));
        }
    }
    return 0;
}
int WrkrGrpInvert(ll n, int l, int g) { return flip(n, l, g, 1); }
int WrkrGrpMirror(ll n, int l, int g) { return flip(n, l, g, 0); }

/* Saving annotations to files or streams is not done by this stand-in. */
int WrkrStoreAnnotation(ll n, const char *file, int a, int b) { return NOT_SUPPORTED; }
int WrkrRetrieveAnnotation(ll n, const char *file) { return NOT_SUPPORTED; }
int WrkrSaveStream(ll n, void *out) { return NOT_SUPPORTED; }
int WrkrLoadStream(ll n, void *in) { return NOT_SUPPORTED; }
int WrkrSaveLayerStream(ll n, int l, void *out) { return NOT_SUPPORTED; }
int WrkrLoadLayerStream(ll n, int *l, void *in) { *l = 0; return NOT_SUPPORTED; }

/* ---- gdi32 ---- */
int DeleteObject(void *h) { return 1; }
