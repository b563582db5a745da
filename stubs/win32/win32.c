/* Stand-in for the Windows DLLs user32, gdi32 and kernel32: the ten functions that Fwhm declares,
 * done over Xlib against the X server the program runs on. Window handles are X windows and a DC
 * is the drawable's own id. Mapped in by the dllmap of src/App.config. */
#include <X11/Xlib.h>
#include <X11/Xutil.h>
#include <X11/keysym.h>
#include <poll.h>
#include <pthread.h>
#include <stdint.h>
#include <stdlib.h>
#include <string.h>

typedef struct { int32_t x, y; } POINT;

static Display *dpy; /* the calls of the program's own thread */

static Display *display(void)
{
    if (!dpy)
        dpy = XOpenDisplay(NULL);
    return dpy;
}

int GetCursorPos(POINT *p)
{
    Window root, child;
    int wx, wy;
    unsigned int mask;
    XQueryPointer(display(), DefaultRootWindow(dpy), &root, &child, &p->x, &p->y, &wx, &wy, &mask);
    return 1;
}

int GetDesktopWindow(void) { return (int)DefaultRootWindow(display()); }

int GetDC(int hwnd) { return hwnd; }

int ReleaseDC(int hwnd, int hdc) { return 1; }

/* The program only copies 1:1, so the size of the source is that of the destination. */
int StretchBlt(int hdc, int x, int y, int w, int h, int src, int xs, int ys, int ws, int hs, int rop)
{
    XGCValues v;
    v.subwindow_mode = IncludeInferiors;
    v.graphics_exposures = False;
    GC gc = XCreateGC(display(), (Drawable)hdc, GCSubwindowMode | GCGraphicsExposures, &v);
    XCopyArea(dpy, (Drawable)src, (Drawable)hdc, gc, xs, ys, w, h, x, y);
    XFreeGC(dpy, gc);
    XFlush(dpy);
    return 1;
}

/* COLORREF: red in the low byte, then green and blue; CLR_INVALID outside the drawable. */
uint32_t GetPixel(int hdc, int x, int y)
{
    Window root;
    int gx, gy;
    unsigned int w, h, border, depth;
    XGetGeometry(display(), (Drawable)hdc, &root, &gx, &gy, &w, &h, &border, &depth);
    if (x < 0 || y < 0 || x >= (int)w || y >= (int)h)
        return 0xFFFFFFFF;
    XImage *img = XGetImage(dpy, (Drawable)hdc, x, y, 1, 1, AllPlanes, ZPixmap);
    if (!img) /* not viewable, as when the form is minimized */
        return 0xFFFFFFFF;
    unsigned long p = XGetPixel(img, 0, 0);
    XDestroyImage(img);
    return ((p >> 16) & 0xFF) | (p & 0xFF00) | ((p & 0xFF) << 16);
}

/* A string-atom table of the process, ids from 0xC000 up. */
#define ATOMS 64
static char *atoms[ATOMS];

uint16_t GlobalAddAtomA(const char *name)
{
    int slot = -1;
    for (int i = 0; i < ATOMS; i++) {
        if (atoms[i] && strcmp(atoms[i], name) == 0)
            return 0xC000 + i;
        if (!atoms[i] && slot < 0)
            slot = i;
    }
    if (slot < 0)
        return 0;
    atoms[slot] = strdup(name);
    return 0xC000 + slot;
}

uint16_t GlobalDeleteAtom(uint16_t atom)
{
    int i = atom - 0xC000;
    if (i >= 0 && i < ATOMS && atoms[i]) {
        free(atoms[i]);
        atoms[i] = NULL;
        return 0;
    }
    return atom;
}

/* Hotkeys: grabs on the root window with a connection of their own, whose thread posts
 * WM_HOTKEY to the registering window through Mono's _SWF_PostMessageAtom client message. */
#define HOTKEYS 16
static struct { Window hwnd; int id; KeyCode code; unsigned int mods, fs, vk; } keys[HOTKEYS];
static Display *hdpy;
static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;
static int (*previous)(Display *, XErrorEvent *);
static int failed;

static int on_error(Display *d, XErrorEvent *e)
{
    if (d != hdpy)
        return previous(d, e);
    failed = 1;
    return 0;
}

/* Errors of this connection are caught between trap and untrap, which returns nonzero when one
 * came; the handler is one per process and Mono's is put back after. */
static void trap(void)
{
    XSync(hdpy, False);
    failed = 0;
    previous = XSetErrorHandler(on_error);
}

static int untrap(void)
{
    XSync(hdpy, False);
    XSetErrorHandler(previous);
    return failed;
}

static void *listen_keys(void *unused)
{
    struct pollfd fd = { ConnectionNumber(hdpy), POLLIN, 0 };
    for (;;) {
        poll(&fd, 1, 100);
        pthread_mutex_lock(&lock);
        while (XPending(hdpy)) {
            XEvent e;
            XNextEvent(hdpy, &e);
            if (e.type != KeyPress)
                continue;
            /* End the grab that the press began, so that the releases of the keys reach the
             * focused window as they do on Windows. */
            XUngrabKeyboard(hdpy, e.xkey.time);
            unsigned int mods = e.xkey.state & (ShiftMask | ControlMask | Mod1Mask);
            trap();
            for (int i = 0; i < HOTKEYS; i++) {
                if (!keys[i].hwnd || keys[i].code != e.xkey.keycode || keys[i].mods != mods)
                    continue;
                XEvent m = { 0 };
                m.xclient.type = ClientMessage;
                m.xclient.window = keys[i].hwnd;
                m.xclient.message_type = XInternAtom(hdpy, "_SWF_PostMessageAtom", False);
                m.xclient.format = 32;
                m.xclient.data.l[0] = keys[i].hwnd;
                m.xclient.data.l[1] = 0x312; /* WM_HOTKEY */
                m.xclient.data.l[2] = keys[i].id;
                m.xclient.data.l[3] = keys[i].fs | (keys[i].vk << 16);
                XSendEvent(hdpy, keys[i].hwnd, False, 0, &m);
            }
            untrap();
        }
        pthread_mutex_unlock(&lock);
    }
    return NULL;
}

static KeySym keysym(int vk)
{
    if (vk >= 'A' && vk <= 'Z')
        return XK_a + vk - 'A';
    if (vk >= '0' && vk <= '9')
        return XK_0 + vk - '0';
    if (vk >= 0x70 && vk <= 0x7B)
        return XK_F1 + vk - 0x70;
    return NoSymbol;
}

int RegisterHotKey(void *hwnd, int id, int fs, int vk)
{
    int slot = -1;
    pthread_mutex_lock(&lock);
    if (!hdpy && (hdpy = XOpenDisplay(NULL))) {
        pthread_t t;
        pthread_create(&t, NULL, listen_keys, NULL);
        pthread_detach(t);
    }
    for (int i = 0; hdpy && i < HOTKEYS && slot < 0; i++)
        if (!keys[i].hwnd)
            slot = i;
    KeySym sym = keysym(vk);
    if (slot >= 0 && sym != NoSymbol) {
        unsigned int mods = (fs & 1 ? Mod1Mask : 0) | (fs & 2 ? ControlMask : 0) | (fs & 4 ? ShiftMask : 0);
        KeyCode code = XKeysymToKeycode(hdpy, sym);
        trap();
        XGrabKey(hdpy, code, mods, DefaultRootWindow(hdpy), False, GrabModeAsync, GrabModeAsync);
        if (!untrap()) {
            keys[slot].hwnd = (Window)hwnd;
            keys[slot].id = id;
            keys[slot].code = code;
            keys[slot].mods = mods;
            keys[slot].fs = fs;
            keys[slot].vk = vk;
        } else
            slot = -1;
    } else
        slot = -1;
    pthread_mutex_unlock(&lock);
    return slot >= 0;
}

int UnregisterHotKey(void *hwnd, int id)
{
    int done = 0;
    pthread_mutex_lock(&lock);
    for (int i = 0; i < HOTKEYS; i++) {
        if (keys[i].hwnd != (Window)hwnd || keys[i].id != id)
            continue;
        XUngrabKey(hdpy, keys[i].code, keys[i].mods, DefaultRootWindow(hdpy));
        XSync(hdpy, False);
        keys[i].hwnd = 0;
        done = 1;
    }
    pthread_mutex_unlock(&lock);
    return done;
}
