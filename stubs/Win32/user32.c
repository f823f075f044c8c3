/* Stands in for the Windows user32.dll functions that the parts call through Declare/DllImport.
   Built to libuser32.so beside the programs, where Mono finds it for Lib "user32". Window handles
   are the X11 windows of Mono's Windows Forms (a control's Handle is its X window), reached through
   a connection of this library's own to the same display. The keyboard layout is US English. */
#include <stdint.h>
#include <string.h>
#include <X11/Xlib.h>
#include <X11/Xutil.h>
#include <X11/XKBlib.h>
#include <X11/keysym.h>

typedef struct { int32_t x, y; } POINT;

static Display *display(void)
{
    static Display *d;
    if (d == NULL) d = XOpenDisplay(NULL);
    return d;
}

/* A bad window must not end the process: X errors are caught while this library talks to X. */
static int failed;
static int (*previous)(Display *, XErrorEvent *);
static int on_error(Display *d, XErrorEvent *e) { (void)d; (void)e; failed = 1; return 0; }
static void trap(void) { failed = 0; previous = XSetErrorHandler(on_error); }
static int untrap(Display *d) { XSync(d, False); XSetErrorHandler(previous); return !failed; }

/* ---- windows ---- */

int GetDesktopWindow(void)
{
    Display *d = display();
    return d ? (int)DefaultRootWindow(d) : 0;
}

/* Maps points from one window's client area to another's; 0 stands for the screen. Returns the
   horizontal offset in the low word and the vertical one in the high word, 0 on failure. */
int MapWindowPoints(intptr_t from, intptr_t to, POINT *points, uint32_t count)
{
    Display *d = display();
    Window root, child;
    int dx = 0, dy = 0, ok;
    uint32_t i;
    if (d == NULL) return 0;
    root = DefaultRootWindow(d);
    trap();
    ok = XTranslateCoordinates(d, from ? (Window)from : root, to ? (Window)to : root, 0, 0, &dx, &dy, &child);
    if (!untrap(d) || !ok) return 0;
    for (i = 0; i < count; i++) { points[i].x += dx; points[i].y += dy; }
    return (dx & 0xFFFF) | (dy & 0xFFFF) << 16;
}

/* The window under the root that holds w, where the window manager's name and class are kept. */
static Window top_level(Display *d, Window w)
{
    Window root, parent, *children;
    unsigned int n;
    while (XQueryTree(d, w, &root, &parent, &children, &n)) {
        if (children) XFree(children);
        if (parent == root || parent == 0) return w;
        w = parent;
    }
    return 0;
}

int GetClassNameA(int hwnd, char *buf, int size)
{
    Display *d = display();
    XClassHint hint = { NULL, NULL };
    Window top;
    int n = 0;
    if (d == NULL || size <= 0) return 0;
    trap();
    top = top_level(d, (Window)(unsigned int)hwnd);
    if (top && XGetClassHint(d, top, &hint) && hint.res_class) {
        n = (int)strlen(hint.res_class);
        if (n > size - 1) n = size - 1;
        memcpy(buf, hint.res_class, (size_t)n);
        buf[n] = 0;
    }
    if (hint.res_name) XFree(hint.res_name);
    if (hint.res_class) XFree(hint.res_class);
    return untrap(d) ? n : 0;
}

/* The top-most top-level window whose class and title match (NULL matches any). */
int FindWindowA(const char *cls, const char *title)
{
    Display *d = display();
    Window root, parent, *children = NULL, found = 0;
    unsigned int n = 0;
    if (d == NULL) return 0;
    trap();
    if (XQueryTree(d, DefaultRootWindow(d), &root, &parent, &children, &n)) {
        while (n-- > 0 && !found) {
            XClassHint hint = { NULL, NULL };
            char *name = NULL;
            int match = 1;
            if (title) match = XFetchName(d, children[n], &name) && name && strcmp(name, title) == 0;
            if (match && cls) match = XGetClassHint(d, children[n], &hint) && hint.res_class && strcmp(hint.res_class, cls) == 0;
            if (match) found = children[n];
            if (name) XFree(name);
            if (hint.res_name) XFree(hint.res_name);
            if (hint.res_class) XFree(hint.res_class);
        }
        if (children) XFree(children);
    }
    untrap(d);
    return (int)found;
}

int SetForegroundWindow(int hwnd)
{
    Display *d = display();
    if (d == NULL) return 0;
    trap();
    XRaiseWindow(d, (Window)(unsigned int)hwnd);
    XSetInputFocus(d, (Window)(unsigned int)hwnd, RevertToParent, CurrentTime);
    return untrap(d);
}

#define WM_SETREDRAW 0x000B
#define WM_CLOSE 0x0010

/* WM_CLOSE asks the window to close, as its window manager's close button does. Other messages
   (WM_SETREDRAW among them) have no counterpart for Mono's windows and are left to it. */
int SendMessageA(int hwnd, int msg, int wparam, void *lparam)
{
    Display *d = display();
    XEvent e;
    (void)wparam; (void)lparam;
    if (d == NULL || msg != WM_CLOSE) return 0;
    memset(&e, 0, sizeof e);
    e.xclient.type = ClientMessage;
    e.xclient.window = (Window)(unsigned int)hwnd;
    e.xclient.message_type = XInternAtom(d, "WM_PROTOCOLS", False);
    e.xclient.format = 32;
    e.xclient.data.l[0] = (long)XInternAtom(d, "WM_DELETE_WINDOW", False);
    e.xclient.data.l[1] = CurrentTime;
    trap();
    XSendEvent(d, e.xclient.window, False, NoEventMask, &e);
    untrap(d);
    return 0;
}

int SendMessage(intptr_t hwnd, int msg, int wparam, int lparam)
{
    return SendMessageA((int)hwnd, msg, wparam, (void *)(intptr_t)lparam);
}

/* ---- keyboard ---- */

int GetKeyboardLayout(int thread) { (void)thread; return 0x04090409; }

/* The virtual-key code in the low byte and the shift state (1 shift, 2 ctrl) in the high byte. */
short VkKeyScanExA(unsigned char ch, int layout)
{
    static const char shifted_digits[] = ")!@#$%^&*(";
    static const char oem[] = ";=,-./`[\\]'", oem_shifted[] = ":+<_>?~{|}\"";
    static const unsigned char oem_vk[] = { 0xBA, 0xBB, 0xBC, 0xBD, 0xBE, 0xBF, 0xC0, 0xDB, 0xDC, 0xDD, 0xDE };
    const char *p;
    (void)layout;
    if (ch >= 'a' && ch <= 'z') return (short)(ch - 'a' + 'A');
    if (ch >= 'A' && ch <= 'Z') return (short)(0x100 | ch);
    if (ch >= '0' && ch <= '9') return ch;
    if (ch && (p = strchr(shifted_digits, ch))) return (short)(0x100 | ('0' + (p - shifted_digits)));
    if (ch && (p = strchr(oem, ch))) return oem_vk[p - oem];
    if (ch && (p = strchr(oem_shifted, ch))) return (short)(0x100 | oem_vk[p - oem_shifted]);
    switch (ch) {
    case ' ': return 0x20;
    case '\t': return 0x09;
    case '\r': return 0x0D;
    case '\n': return 0x20D;
    case '\b': return 0x08;
    case 0x1B: return 0x1B;
    }
    if (ch >= 1 && ch <= 26) return (short)(0x200 | (ch - 1 + 'A'));
    return -1;
}

static KeySym vk_keysym(int vk)
{
    if ((vk >= 'A' && vk <= 'Z') || (vk >= '0' && vk <= '9')) return (KeySym)(vk >= 'A' ? vk + 32 : vk);
    switch (vk) {
    case 0x08: return XK_BackSpace;
    case 0x09: return XK_Tab;
    case 0x0D: return XK_Return;
    case 0x10: return XK_Shift_L;
    case 0x11: return XK_Control_L;
    case 0x12: return XK_Alt_L;
    case 0x14: return XK_Caps_Lock;
    case 0x1B: return XK_Escape;
    case 0x20: return XK_space;
    case 0x90: return XK_Num_Lock;
    case 0x91: return XK_Scroll_Lock;
    }
    return NoSymbol;
}

/* Bit 0x8000 while the key is down; bit 1 while Caps, Num or Scroll Lock is on. */
int GetKeyState(int vk)
{
    Display *d = display();
    const char *indicator = vk == 0x14 ? "Caps Lock" : vk == 0x90 ? "Num Lock" : vk == 0x91 ? "Scroll Lock" : NULL;
    KeySym sym = vk_keysym(vk);
    char keys[32];
    int state = 0;
    if (d == NULL) return 0;
    if (indicator) {
        Bool on = False;
        if (XkbGetNamedIndicator(d, XInternAtom(d, indicator, False), NULL, &on, NULL, NULL) && on) state |= 1;
    }
    if (sym != NoSymbol) {
        KeyCode code = XKeysymToKeycode(d, sym);
        XQueryKeymap(d, keys);
        if (code && (keys[code / 8] & (1 << (code % 8)))) state |= 0x8000;
    }
    return (short)state;
}
