/* Stand-in for the kernel32/user32 functions that LorroNex declares. Mono maps kernel32.dll
   and user32.dll to this library (LorroNex.dll.config); it answers from this machine:
   processor architecture and count, language ids from the locale, module and procedure
   lookups through dlopen/dlsym, a window's bounds through X11. PrintWindow leaves the
   picture blank. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/utsname.h>
#include <unistd.h>

typedef struct {
    uint16_t wProcessorArchitecture, wReserved;
    uint32_t dwPageSize;
    void *lpMinimumApplicationAddress, *lpMaximumApplicationAddress;
    uintptr_t dwActiveProcessorMask;
    uint32_t dwNumberOfProcessors, dwProcessorType, dwAllocationGranularity;
    uint16_t wProcessorLevel, wProcessorRevision;
} SYSTEM_INFO;

typedef struct { int32_t left, top, right, bottom; } RECT;

void *GetCurrentProcess(void) { return (void *)(intptr_t)-1; }

int IsWow64Process(void *process, int *wow64) { *wow64 = 0; return 1; }

/* kernel32 and user32 are this library; other names are looked up among loaded libraries. */
void *GetModuleHandleA(const char *name)
{
    Dl_info info;
    char lib[256];
    if (name == NULL) return dlopen(NULL, RTLD_LAZY);
    if (!strncasecmp(name, "kernel32", 8) || !strncasecmp(name, "user32", 6)) {
        if (!dladdr((void *)GetModuleHandleA, &info)) return NULL;
        return dlopen(info.dli_fname, RTLD_LAZY | RTLD_NOLOAD);
    }
    snprintf(lib, sizeof lib, "%s", name);
    char *dot = strrchr(lib, '.');
    if (dot && !strcasecmp(dot, ".dll")) strcpy(dot, ".so");
    return dlopen(lib, RTLD_LAZY | RTLD_NOLOAD);
}

void *GetProcAddress(void *module, const char *name) { return module ? dlsym(module, name) : NULL; }

static void fill_system_info(SYSTEM_INFO *si)
{
    struct utsname u;
    long n = sysconf(_SC_NPROCESSORS_ONLN);
    memset(si, 0, sizeof *si);
    uname(&u);
    if (!strcmp(u.machine, "x86_64")) si->wProcessorArchitecture = 9;
    else if (!strcmp(u.machine, "ia64")) si->wProcessorArchitecture = 6;
    else if (u.machine[0] == 'i' && !strcmp(u.machine + 2, "86")) si->wProcessorArchitecture = 0;
    else if (!strcmp(u.machine, "aarch64")) si->wProcessorArchitecture = 12;
    else if (!strncmp(u.machine, "arm", 3)) si->wProcessorArchitecture = 5;
    else si->wProcessorArchitecture = 0xFFFF;
    si->dwPageSize = (uint32_t)sysconf(_SC_PAGESIZE);
    si->lpMinimumApplicationAddress = (void *)(uintptr_t)0x10000;
    si->lpMaximumApplicationAddress = (void *)(uintptr_t)(sizeof(void *) == 8 ? 0x7ffffffeffffULL : 0x7ffeffffUL);
    si->dwNumberOfProcessors = (uint32_t)n;
    si->dwActiveProcessorMask = n >= (long)(8 * sizeof(uintptr_t)) ? ~(uintptr_t)0 : ((uintptr_t)1 << n) - 1;
    si->dwAllocationGranularity = 65536;
}

void GetNativeSystemInfo(SYSTEM_INFO *si) { fill_system_info(si); }
void GetSystemInfo(SYSTEM_INFO *si) { fill_system_info(si); }

/* Locale name (ll_CC) to a Windows language id; an unknown country takes the language's
   default sublanguage, an unknown or "C" locale the invariant id 0x7F. */
static uint16_t lang_id(const char *locale)
{
    static const struct { const char *name; uint16_t id; } full[] = {
        {"en_US", 0x0409}, {"en_GB", 0x0809}, {"en_AU", 0x0C09}, {"en_CA", 0x1009}, {"en_IE", 0x1809},
        {"en_NZ", 0x1409}, {"en_ZA", 0x1C09}, {"en_IN", 0x4009}, {"de_AT", 0x0C07}, {"de_CH", 0x0807},
        {"fr_BE", 0x080C}, {"fr_CA", 0x0C0C}, {"fr_CH", 0x100C}, {"es_MX", 0x080A}, {"pt_BR", 0x0416},
        {"pt_PT", 0x0816}, {"zh_CN", 0x0804}, {"zh_TW", 0x0404}, {"nl_BE", 0x0813}, {"it_CH", 0x0810}};
    static const struct { const char *name; uint16_t primary; } lang[] = {
        {"ar", 0x01}, {"bg", 0x02}, {"ca", 0x03}, {"zh", 0x04}, {"cs", 0x05}, {"da", 0x06}, {"de", 0x07},
        {"el", 0x08}, {"en", 0x09}, {"es", 0x0A}, {"fi", 0x0B}, {"fr", 0x0C}, {"he", 0x0D}, {"hu", 0x0E},
        {"is", 0x0F}, {"it", 0x10}, {"ja", 0x11}, {"ko", 0x12}, {"nl", 0x13}, {"nb", 0x14}, {"pl", 0x15},
        {"pt", 0x16}, {"ro", 0x18}, {"ru", 0x19}, {"hr", 0x1A}, {"sk", 0x1B}, {"sv", 0x1D}, {"th", 0x1E},
        {"tr", 0x1F}, {"uk", 0x22}, {"vi", 0x2A}, {"hi", 0x39}};
    size_t i;
    if (locale == NULL || strlen(locale) < 2) return 0x7F;
    for (i = 0; i < sizeof full / sizeof *full; i++)
        if (!strncmp(locale, full[i].name, 5)) return full[i].id;
    for (i = 0; i < sizeof lang / sizeof *lang; i++)
        if (!strncmp(locale, lang[i].name, 2) && (locale[2] == '_' || locale[2] == '.' || locale[2] == 0))
            return (uint16_t)(0x0400 | lang[i].primary);
    return 0x7F;
}

static const char *env_locale(const char *category)
{
    const char *names[] = {"LC_ALL", category, "LANG"};
    for (int i = 0; i < 3; i++) {
        const char *v = names[i] ? getenv(names[i]) : NULL;
        if (v && *v) return v;
    }
    return NULL;
}

uint16_t GetUserDefaultLangID(void) { return lang_id(env_locale("LC_TIME")); }

/* The system locale is the LANG of /etc/default/locale, else the environment's. */
uint32_t GetSystemDefaultLCID(void)
{
    static char buf[128];
    FILE *f = fopen("/etc/default/locale", "r");
    if (f) {
        while (fgets(buf, sizeof buf, f))
            if (!strncmp(buf, "LANG=", 5)) {
                fclose(f);
                char *v = buf + 5;
                if (*v == '"') v++;
                return lang_id(v);
            }
        fclose(f);
    }
    return lang_id(env_locale(NULL));
}

/* Window bounds: a Mono window handle is an X11 window; its top-level ancestor gives the
   outer bounds in screen coordinates. Xlib is loaded on first use. */
typedef unsigned long XID;
static void *display;
static void *(*pOpenDisplay)(const char *);
static int (*pQueryTree)(void *, XID, XID *, XID *, XID **, unsigned *);
static int (*pGetGeometry)(void *, XID, XID *, int *, int *, unsigned *, unsigned *, unsigned *, unsigned *);
static int (*pTranslate)(void *, XID, XID, int, int, int *, int *, XID *);
static int (*pFree)(void *);

int GetWindowRect(void *hwnd, RECT *rect)
{
    XID w = (XID)(uintptr_t)hwnd, root, parent, *children, child;
    unsigned n, width, height, border, depth;
    int x, y;
    if (display == NULL) {
        void *x11 = dlopen("libX11.so.6", RTLD_LAZY);
        if (x11 == NULL) return 0;
        pOpenDisplay = dlsym(x11, "XOpenDisplay");
        pQueryTree = dlsym(x11, "XQueryTree");
        pGetGeometry = dlsym(x11, "XGetGeometry");
        pTranslate = dlsym(x11, "XTranslateCoordinates");
        pFree = dlsym(x11, "XFree");
        if ((display = pOpenDisplay(NULL)) == NULL) return 0;
    }
    for (;;) {
        if (!pQueryTree(display, w, &root, &parent, &children, &n)) return 0;
        if (children) pFree(children);
        if (parent == root || parent == 0) break;
        w = parent;
    }
    if (!pGetGeometry(display, w, &root, &x, &y, &width, &height, &border, &depth)) return 0;
    if (!pTranslate(display, w, root, 0, 0, &x, &y, &child)) return 0;
    rect->left = x;
    rect->top = y;
    rect->right = x + (int)width;
    rect->bottom = y + (int)height;
    return 1;
}

/* Draws nothing: the picture stays blank. */
int PrintWindow(void *hwnd, void *hdc, unsigned flags) { return 1; }
