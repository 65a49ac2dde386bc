/* Stand-in for the few calls the program makes to Windows' user32.dll, for Mono on X11.
 * Built as libuser32.so beside JPGcapture.exe; JPGcapture.exe.config maps "user32" to it.
 * RegisterHotKey grabs the key on the root window and, when it is pressed, posts WM_HOTKEY to
 * the window through Mono's own posted-message ClientMessage; GetForegroundWindow and
 * GetWindowRect answer from X's input focus and window geometry. */
#include <X11/Xlib.h>
#include <pthread.h>
#include <unistd.h>

#define WM_HOTKEY 0x312
#define MAX_HOTKEYS 16

typedef struct { int left, top, right, bottom; } RECT;

static Display *dpy;
static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;
static struct { Window hwnd; int id; KeyCode code; unsigned int mods; } keys[MAX_HOTKEYS];
static int nkeys;
static int (*old_handler)(Display *, XErrorEvent *);
static int refused;

static int on_error(Display *d, XErrorEvent *e)
{
    if (d == dpy) { refused = 1; return 0; }
    return old_handler ? old_handler(d, e) : 0;
}

static void *listen_keys(void *unused)
{
    XEvent ev;
    for (;;) {
        pthread_mutex_lock(&lock);
        while (XPending(dpy)) {
            XNextEvent(dpy, &ev);
            if (ev.type != KeyPress) continue;
            for (int i = 0; i < nkeys; i++) {
                if (keys[i].code != ev.xkey.keycode || keys[i].mods != (ev.xkey.state & (ShiftMask | ControlMask | Mod1Mask))) continue;
                XEvent msg = {0};
                msg.xclient.type = ClientMessage;
                msg.xclient.window = keys[i].hwnd;
                msg.xclient.message_type = XInternAtom(dpy, "_SWF_PostMessageAtom", False);
                msg.xclient.format = 32;
                msg.xclient.data.l[0] = keys[i].hwnd;
                msg.xclient.data.l[1] = WM_HOTKEY;
                msg.xclient.data.l[2] = keys[i].id;
                msg.xclient.data.l[3] = (ev.xkey.keycode << 16) | keys[i].mods;
                XSendEvent(dpy, keys[i].hwnd, False, 0, &msg);
                XFlush(dpy);
            }
        }
        pthread_mutex_unlock(&lock);
        usleep(10000);
    }
    return unused;
}

static Display *open_display(void)
{
    if (!dpy) {
        pthread_t t;
        dpy = XOpenDisplay(NULL);
        if (dpy) pthread_create(&t, NULL, listen_keys, NULL);
    }
    return dpy;
}

/* fsModifiers: MOD_ALT 1, MOD_CONTROL 2, MOD_SHIFT 4; vk: the keysyms of A-Z equal the VK codes */
int RegisterHotKey(Window hwnd, int id, unsigned int fsModifiers, unsigned int vk)
{
    int ok = 0;
    pthread_mutex_lock(&lock);
    if (open_display() && nkeys < MAX_HOTKEYS) {
        unsigned int mods = (fsModifiers & 1 ? Mod1Mask : 0) | (fsModifiers & 2 ? ControlMask : 0) | (fsModifiers & 4 ? ShiftMask : 0);
        KeyCode code = XKeysymToKeycode(dpy, vk);
        /* Mono sets its own error handler when WinForms starts: set ours for this call alone. */
        refused = 0;
        old_handler = XSetErrorHandler(on_error);
        XGrabKey(dpy, code, mods, DefaultRootWindow(dpy), False, GrabModeAsync, GrabModeAsync);
        XSync(dpy, False);
        XSetErrorHandler(old_handler);
        if (code && !refused) {
            keys[nkeys].hwnd = hwnd;
            keys[nkeys].id = id;
            keys[nkeys].code = code;
            keys[nkeys].mods = mods;
            nkeys++;
            ok = 1;
        }
    }
    pthread_mutex_unlock(&lock);
    return ok;
}

int UnregisterHotKey(Window hwnd, int id)
{
    int ok = 0;
    pthread_mutex_lock(&lock);
    for (int i = 0; i < nkeys; i++) {
        if (keys[i].hwnd != hwnd || keys[i].id != id) continue;
        XUngrabKey(dpy, keys[i].code, keys[i].mods, DefaultRootWindow(dpy));
        XFlush(dpy);
        keys[i] = keys[--nkeys];
        ok = 1;
        break;
    }
    pthread_mutex_unlock(&lock);
    return ok;
}

/* The top-level window (child of the root) that has the input focus; the root window when none. */
Window GetForegroundWindow(void)
{
    Window focus = 0, root = 0, parent, *children;
    unsigned int n;
    int revert;
    pthread_mutex_lock(&lock);
    if (open_display()) {
        root = DefaultRootWindow(dpy);
        XGetInputFocus(dpy, &focus, &revert);
        if (focus == None || focus == PointerRoot) focus = root;
        while (focus != root && XQueryTree(dpy, focus, &root, &parent, &children, &n)) {
            if (children) XFree(children);
            if (parent == root) break;
            focus = parent;
        }
    }
    pthread_mutex_unlock(&lock);
    return focus;
}

/* The window's rectangle on the screen, its border included. */
int GetWindowRect(Window hwnd, RECT *r)
{
    XWindowAttributes a;
    Window child;
    int x, y, ok = 0;
    pthread_mutex_lock(&lock);
    if (open_display() && XGetWindowAttributes(dpy, hwnd, &a)
        && XTranslateCoordinates(dpy, hwnd, a.root, 0, 0, &x, &y, &child)) {
        r->left = x - a.border_width;
        r->top = y - a.border_width;
        r->right = x + a.width + a.border_width;
        r->bottom = y + a.height + a.border_width;
        ok = 1;
    }
    pthread_mutex_unlock(&lock);
    return ok;
}
