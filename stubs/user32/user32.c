/* Stand-in for Windows' user32 on X11: only the functions the program calls through DllImport.
 * Not the program's code. Hotkeys are key grabs on the root window of a connection of its own,
 * served by a listening thread that posts WM_HOTKEY to the registered window through Mono's
 * "_SWF_PostMessageAtom" client message. Built as libuser32.so, which Mono finds for "user32"
 * and "user32.dll" on LD_LIBRARY_PATH. */
#include <X11/Xlib.h>
#include <X11/Xutil.h>
#include <X11/keysym.h>
#include <poll.h>
#include <pthread.h>
#include <stdint.h>
#include <stdlib.h>
#include <string.h>

typedef struct { int32_t left, top, right, bottom; } RECT;
typedef struct { Window hwnd; int id, fsModifiers, vk; KeyCode code; unsigned int mask; } HotKey;

static Display *dpy;
static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;
static pthread_once_t once = PTHREAD_ONCE_INIT;
static HotKey keys[64];
static int nkeys;
/* NumLock and CapsLock must not stop a hotkey, so each grab is made with all their combinations. */
static const unsigned int locks[] = { 0, LockMask, Mod2Mask, LockMask | Mod2Mask };

static void *listen_keys(void *unused)
{
    struct pollfd pfd = { ConnectionNumber(dpy), POLLIN, 0 };
    for (;;) {
        poll(&pfd, 1, 100);
        pthread_mutex_lock(&lock);
        while (XPending(dpy)) {
            XEvent ev;
            XNextEvent(dpy, &ev);
            if (ev.type != KeyPress)
                continue;
            unsigned int state = ev.xkey.state & (ShiftMask | ControlMask | Mod1Mask | Mod4Mask);
            for (int i = 0; i < nkeys; i++) {
                if (keys[i].code != ev.xkey.keycode || keys[i].mask != state)
                    continue;
                XEvent msg = { 0 };
                msg.xclient.type = ClientMessage;
                msg.xclient.window = keys[i].hwnd;
                msg.xclient.message_type = XInternAtom(dpy, "_SWF_PostMessageAtom", False);
                msg.xclient.format = 32;
                msg.xclient.data.l[0] = keys[i].hwnd;
                msg.xclient.data.l[1] = 0x312; /* WM_HOTKEY */
                msg.xclient.data.l[2] = keys[i].id;
                msg.xclient.data.l[3] = keys[i].fsModifiers | (keys[i].vk << 16);
                XSendEvent(dpy, keys[i].hwnd, False, NoEventMask, &msg);
            }
        }
        XFlush(dpy);
        pthread_mutex_unlock(&lock);
    }
    return unused;
}

static void start(void)
{
    pthread_t thread;
    dpy = XOpenDisplay(NULL);
    if (dpy)
        pthread_create(&thread, NULL, listen_keys, NULL);
}

static int open_display(void)
{
    pthread_once(&once, start);
    if (!dpy)
        return 0;
    pthread_mutex_lock(&lock);
    return 1;
}

static void grab(HotKey *k, int on)
{
    for (int i = 0; i < 4; i++) {
        if (on)
            XGrabKey(dpy, k->code, k->mask | locks[i], DefaultRootWindow(dpy), False, GrabModeAsync, GrabModeAsync);
        else
            XUngrabKey(dpy, k->code, k->mask | locks[i], DefaultRootWindow(dpy));
    }
    XSync(dpy, False);
}

int RegisterHotKey(void *hWnd, int id, int fsModifiers, int vk)
{
    KeySym sym = vk == 0x2C ? XK_Print : vk >= 0x60 && vk <= 0x69 ? XK_KP_0 + (vk - 0x60) : NoSymbol;
    if (sym == NoSymbol || !open_display())
        return 0;
    HotKey k = { (Window)hWnd, id, fsModifiers, vk, XKeysymToKeycode(dpy, sym),
                 (fsModifiers & 1 ? Mod1Mask : 0) | (fsModifiers & 2 ? ControlMask : 0) |
                 (fsModifiers & 4 ? ShiftMask : 0) | (fsModifiers & 8 ? Mod4Mask : 0) };
    int ok = k.code && nkeys < 64;
    if (ok) {
        keys[nkeys++] = k;
        grab(&k, 1);
    }
    pthread_mutex_unlock(&lock);
    return ok;
}

int UnregisterHotKey(void *hWnd, int id)
{
    int found = 0;
    if (!open_display())
        return 0;
    for (int i = 0; i < nkeys; i++) {
        if (keys[i].hwnd == (Window)hWnd && keys[i].id == id) {
            grab(&keys[i], 0);
            keys[i--] = keys[--nkeys];
            found = 1;
        }
    }
    pthread_mutex_unlock(&lock);
    return found;
}

/* The child of the root window that holds w: the window manager's frame around a client. */
static Window top_level(Window w)
{
    Window root, parent, *children;
    unsigned int n;
    while (w && XQueryTree(dpy, w, &root, &parent, &children, &n)) {
        if (children)
            XFree(children);
        if (parent == root)
            break;
        w = parent;
    }
    return w;
}

void *GetForegroundWindow(void)
{
    Window focus = 0;
    int revert;
    if (!open_display())
        return NULL;
    XGetInputFocus(dpy, &focus, &revert);
    if (focus == PointerRoot || focus == DefaultRootWindow(dpy))
        focus = None;
    focus = top_level(focus);
    pthread_mutex_unlock(&lock);
    return (void *)focus;
}

void *GetWindowDC(void *hwnd)
{
    return hwnd ? hwnd : (void *)1;
}

int ReleaseDC(void *hwnd, void *hdc)
{
    return hdc != NULL;
}

int GetWindowRect(void *hwnd, RECT *rect)
{
    XWindowAttributes a;
    Window child;
    int x, y, ok = 0;
    if (!hwnd || !open_display())
        return 0;
    if (XGetWindowAttributes(dpy, (Window)hwnd, &a) &&
        XTranslateCoordinates(dpy, (Window)hwnd, a.root, 0, 0, &x, &y, &child)) {
        rect->left = x - a.border_width;
        rect->top = y - a.border_width;
        rect->right = x + a.width + a.border_width;
        rect->bottom = y + a.height + a.border_width;
        ok = 1;
    }
    pthread_mutex_unlock(&lock);
    return ok;
}

static int has_title(Window w, const char *title)
{
    XTextProperty prop;
    char **list;
    int n, same = 0;
    if (XGetWMName(dpy, w, &prop) && prop.value) {
        if (Xutf8TextPropertyToTextList(dpy, &prop, &list, &n) >= Success && n > 0) {
            same = strcmp(list[0], title) == 0;
            XFreeStringList(list);
        }
        XFree(prop.value);
    }
    return same;
}

static Window find_title(Window w, const char *title, int depth)
{
    Window root, parent, *children, found = None;
    unsigned int n;
    if (!XQueryTree(dpy, w, &root, &parent, &children, &n))
        return None;
    for (unsigned int i = 0; i < n && !found; i++)
        found = has_title(children[i], title) ? children[i] : depth < 2 ? find_title(children[i], title, depth + 1) : None;
    if (children)
        XFree(children);
    return found;
}

/* The class name is not looked at: the program only passes a title. */
void *FindWindow(const char *lpClassName, const char *lpWindowName)
{
    Window found;
    if (!lpWindowName || !open_display())
        return NULL;
    found = find_title(DefaultRootWindow(dpy), lpWindowName, 0);
    pthread_mutex_unlock(&lock);
    return (void *)found;
}

int SetForegroundWindow(void *hWnd)
{
    XWindowAttributes a;
    int ok = 0;
    if (!hWnd || !open_display())
        return 0;
    if (XGetWindowAttributes(dpy, (Window)hWnd, &a) && a.map_state == IsViewable) {
        XRaiseWindow(dpy, top_level((Window)hWnd));
        XSetInputFocus(dpy, (Window)hWnd, RevertToParent, CurrentTime);
        XSync(dpy, False);
        ok = 1;
    }
    pthread_mutex_unlock(&lock);
    return ok;
}
