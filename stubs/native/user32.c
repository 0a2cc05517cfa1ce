/* Stand-in for the Windows user32.dll members that the add-in reaches (there is no Windows here).
   Mono maps "user32"/"user32.dll" to this libuser32.so placed beside the assemblies. */
#include <dlfcn.h>

typedef void *(*XOpenDisplayFn)(const char *);
typedef unsigned char (*XKeysymToKeycodeFn)(void *, unsigned long);
typedef int (*XQueryKeymapFn)(void *, char *);

/* Shift (16), Ctrl (17) and Alt (18) as the keyboard of the X display ($DISPLAY) holds them now: the high bit
   is set while the left or right key is down. Other keys, or no display, answer "not down".
   libX11 is loaded at run time. */
short GetKeyState(int nVirtKey)
{
    static int tried;
    static void *dpy;
    static XKeysymToKeycodeFn code;
    static XQueryKeymapFn query;
    /* the keysyms Shift_L, Control_L, Alt_L */
    unsigned long sym = nVirtKey == 16 ? 0xffe1 : nVirtKey == 17 ? 0xffe3 : nVirtKey == 18 ? 0xffe9 : 0;
    char keys[32];
    int i;
    if (!tried) {
        void *x11 = dlopen("libX11.so.6", RTLD_LAZY);
        XOpenDisplayFn open = x11 ? (XOpenDisplayFn)dlsym(x11, "XOpenDisplay") : 0;
        tried = 1;
        if (open && (dpy = open(0))) {
            code = (XKeysymToKeycodeFn)dlsym(x11, "XKeysymToKeycode");
            query = (XQueryKeymapFn)dlsym(x11, "XQueryKeymap");
        }
    }
    if (!dpy || !sym) return 0;
    query(dpy, keys);
    for (i = 0; i < 2; i++) { /* the right key's keysym follows the left's */
        unsigned char k = code(dpy, sym + i);
        if (k && (keys[k / 8] & (1 << (k % 8)))) return (short)0x8000;
    }
    return 0;
}
