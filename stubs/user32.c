/*
 * Stand-in for Windows' user32.dll, built as libuser32.so, which Mono loads for
 * `Declare ... Lib "user32"`. It holds only what the program calls: RegisterHotKey and
 * UnregisterHotKey. A hotkey is a key grab on the X display; a press is posted to the
 * registering window as WM_HOTKEY through the client message that Mono's X11 driver turns
 * into a posted message (type _SWF_PostMessageAtom, data: hWnd, message, wParam, lParam).
 */
#include <X11/Xlib.h>
#include <X11/keysym.h>
#include <poll.h>
#include <pthread.h>

#define MOD_ALT 0x1
#define MOD_CONTROL 0x2
#define MOD_SHIFT 0x4
#define WM_HOTKEY 0x312
#define MAX_HOTKEYS 64

typedef struct {
    int used, hWnd, id, fsModifiers, vk;
    KeyCode code;
    unsigned int mask;
} HotKey;

static Display *dpy;
static HotKey hotkeys[MAX_HOTKEYS];
static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;
static XErrorHandler host_handler;
static int refused;
/* Caps Lock and Num Lock do not change a hotkey, so each one is grabbed with them too. */
static const unsigned int lock_masks[] = { 0, LockMask, Mod2Mask, LockMask | Mod2Mask };

static int on_error(Display *d, XErrorEvent *e)
{
    if (d != dpy)
        return host_handler(d, e);
    if (e->error_code == BadAccess)
        refused = 1;
    return 0;
}

static void grab(HotKey *k, int on)
{
    for (int i = 0; i < 4; i++) {
        if (on)
            XGrabKey(dpy, k->code, k->mask | lock_masks[i], DefaultRootWindow(dpy), True,
                     GrabModeAsync, GrabModeAsync);
        else
            XUngrabKey(dpy, k->code, k->mask | lock_masks[i], DefaultRootWindow(dpy));
    }
}

static void post_hotkey(HotKey *k)
{
    XEvent ev = { 0 };
    ev.xclient.type = ClientMessage;
    ev.xclient.window = (Window)(unsigned int)k->hWnd;
    ev.xclient.message_type = XInternAtom(dpy, "_SWF_PostMessageAtom", False);
    ev.xclient.format = 32;
    ev.xclient.data.l[0] = (unsigned int)k->hWnd;
    ev.xclient.data.l[1] = WM_HOTKEY;
    ev.xclient.data.l[2] = k->id;
    ev.xclient.data.l[3] = (k->fsModifiers & 0xFFFF) | (k->vk << 16);
    XSendEvent(dpy, ev.xclient.window, False, NoEventMask, &ev);
    XFlush(dpy);
}

static void *listen_keys(void *unused)
{
    struct pollfd fd = { ConnectionNumber(dpy), POLLIN, 0 };
    (void)unused;
    for (;;) {
        poll(&fd, 1, 100);
        pthread_mutex_lock(&lock);
        while (XPending(dpy)) {
            XEvent ev;
            XNextEvent(dpy, &ev);
            if (ev.type != KeyPress)
                continue;
            unsigned int mask = ev.xkey.state & (ShiftMask | ControlMask | Mod1Mask);
            for (int i = 0; i < MAX_HOTKEYS; i++)
                if (hotkeys[i].used && hotkeys[i].code == ev.xkey.keycode && hotkeys[i].mask == mask)
                    post_hotkey(&hotkeys[i]);
        }
        pthread_mutex_unlock(&lock);
    }
    return NULL;
}

int RegisterHotKey(int hWnd, int id, int fsModifiers, int vk)
{
    HotKey k = { 1, hWnd, id, fsModifiers, vk, 0, 0 };
    int slot = -1;
    pthread_t thread;

    pthread_mutex_lock(&lock);
    if (!dpy) {
        dpy = XOpenDisplay(NULL);
        if (dpy && pthread_create(&thread, NULL, listen_keys, NULL) == 0)
            pthread_detach(thread);
    }
    for (int i = 0; i < MAX_HOTKEYS && slot < 0; i++)
        if (!hotkeys[i].used)
            slot = i;
    if (dpy && slot >= 0 && vk >= 'A' && vk <= 'Z') {
        k.code = XKeysymToKeycode(dpy, XK_a + (vk - 'A'));
        k.mask = (fsModifiers & MOD_ALT ? Mod1Mask : 0) | (fsModifiers & MOD_CONTROL ? ControlMask : 0) |
                 (fsModifiers & MOD_SHIFT ? ShiftMask : 0);
        refused = 0;
        host_handler = XSetErrorHandler(on_error);
        grab(&k, 1);
        XSync(dpy, False);
        if (refused)
            grab(&k, 0);
        else
            hotkeys[slot] = k;
        XSync(dpy, False);
        XSetErrorHandler(host_handler);
    } else {
        refused = 1;
    }
    pthread_mutex_unlock(&lock);
    return !refused;
}

int UnregisterHotKey(int hWnd, int id)
{
    int found = 0;

    pthread_mutex_lock(&lock);
    for (int i = 0; i < MAX_HOTKEYS; i++) {
        if (hotkeys[i].used && hotkeys[i].hWnd == hWnd && hotkeys[i].id == id) {
            grab(&hotkeys[i], 0);
            hotkeys[i].used = 0;
            found = 1;
        }
    }
    if (found)
        XFlush(dpy);
    pthread_mutex_unlock(&lock);
    return found;
}
