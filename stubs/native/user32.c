/* Stand-in for the User32.dll calls of the program (Mono loads it as libUser32.dll.so).
 * RegisterHotKey/UnregisterHotKey keep the table of registered hot keys and grab each key on the
 * root window of an X connection of their own; a thread of the stand-in reads that connection and,
 * when a registered key is pressed, delivers WM_HOTKEY to the registered window the way Mono's
 * X11 driver takes a posted message: a ClientMessage of its atom _SWF_PostMessageAtom sent to the
 * window, holding hwnd, message, wParam (the id) and lParam (virtual key << 16 | modifiers).
 * GetForegroundWindow/GetWindowRect answer from the X server: the focused window and its place
 * on the screen. */
#include <X11/Xlib.h>
#include <X11/keysym.h>
#include <poll.h>
#include <pthread.h>
#include <stdint.h>

typedef struct { int32_t left, top, right, bottom; } RECT;
typedef struct { void *hwnd; int32_t id; int32_t modifiers; int32_t vk; } HOTKEY;

#define WM_HOTKEY 0x312
static HOTKEY hotkeys[64];
static int hotkey_count = 0;
static Display *keys_display = NULL;
static pthread_mutex_t keys_lock = PTHREAD_MUTEX_INITIALIZER;

/* Windows' MOD_ALT, MOD_CONTROL, MOD_SHIFT, MOD_WIN as X modifier masks */
static unsigned int x_modifiers(int32_t modifiers) {
    return (modifiers & 1 ? Mod1Mask : 0) | (modifiers & 2 ? ControlMask : 0) |
           (modifiers & 4 ? ShiftMask : 0) | (modifiers & 8 ? Mod4Mask : 0);
}

/* VK_F1..VK_F24; other keys are not grabbed */
static KeyCode x_keycode(int32_t vk) {
    return vk >= 0x70 && vk <= 0x87 ? XKeysymToKeycode(keys_display, XK_F1 + (vk - 0x70)) : 0;
}

/* the key with and without Caps Lock and Num Lock */
static void grab(HOTKEY *h, int on) {
    static const unsigned int locks[] = {0, LockMask, Mod2Mask, LockMask | Mod2Mask};
    KeyCode code = keys_display ? x_keycode(h->vk) : 0;
    if (!code) return;
    for (int i = 0; i < 4; i++)
        if (on)
            XGrabKey(keys_display, code, x_modifiers(h->modifiers) | locks[i], DefaultRootWindow(keys_display), False, GrabModeAsync, GrabModeAsync);
        else
            XUngrabKey(keys_display, code, x_modifiers(h->modifiers) | locks[i], DefaultRootWindow(keys_display));
    XFlush(keys_display);
}

static void post_hotkey(HOTKEY *h) {
    XEvent e = {0};
    e.xclient.type = ClientMessage;
    e.xclient.window = (Window)(uintptr_t)h->hwnd;
    e.xclient.message_type = XInternAtom(keys_display, "_SWF_PostMessageAtom", False);
    e.xclient.format = 32;
    e.xclient.data.l[0] = (long)(uintptr_t)h->hwnd;
    e.xclient.data.l[1] = WM_HOTKEY;
    e.xclient.data.l[2] = h->id;
    e.xclient.data.l[3] = (long)h->vk << 16 | h->modifiers;
    XSendEvent(keys_display, e.xclient.window, False, NoEventMask, &e);
    XFlush(keys_display);
}

static void *read_keys(void *unused) {
    struct pollfd fd = {ConnectionNumber(keys_display), POLLIN, 0};
    for (;;) {
        poll(&fd, 1, 200);
        pthread_mutex_lock(&keys_lock);
        while (XPending(keys_display)) {
            XEvent e;
            XNextEvent(keys_display, &e);
            if (e.type != KeyPress) continue;
            unsigned int state = e.xkey.state & (Mod1Mask | ControlMask | ShiftMask | Mod4Mask);
            for (int i = 0; i < hotkey_count; i++)
                if (hotkeys[i].hwnd && x_keycode(hotkeys[i].vk) == e.xkey.keycode &&
                    x_modifiers(hotkeys[i].modifiers) == state)
                    post_hotkey(&hotkeys[i]);
        }
        pthread_mutex_unlock(&keys_lock);
    }
    return NULL;
}

int32_t RegisterHotKey(void *hwnd, int32_t id, int32_t modifiers, int32_t vk) {
    int32_t done = 0;
    pthread_mutex_lock(&keys_lock);
    if (!keys_display && (keys_display = XOpenDisplay(NULL))) {
        pthread_t reader;
        pthread_create(&reader, NULL, read_keys, NULL);
    }
    for (int i = 0; i < hotkey_count; i++)
        if (hotkeys[i].modifiers == modifiers && hotkeys[i].vk == vk)
            goto end; /* the combination is already claimed */
    if (hotkey_count == 64) goto end;
    hotkeys[hotkey_count] = (HOTKEY){hwnd, id, modifiers, vk};
    grab(&hotkeys[hotkey_count++], 1);
    done = 1;
end:
    pthread_mutex_unlock(&keys_lock);
    return done;
}

int32_t UnregisterHotKey(void *hwnd, int32_t id) {
    int32_t done = 0;
    pthread_mutex_lock(&keys_lock);
    for (int i = 0; i < hotkey_count; i++)
        if (hotkeys[i].hwnd == hwnd && hotkeys[i].id == id) {
            grab(&hotkeys[i], 0);
            hotkeys[i] = hotkeys[--hotkey_count];
            done = 1;
            break;
        }
    pthread_mutex_unlock(&keys_lock);
    return done;
}

void *GetForegroundWindow(void) {
    Display *d = XOpenDisplay(NULL);
    if (!d) return 0;
    Window w; int revert;
    XGetInputFocus(d, &w, &revert);
    XCloseDisplay(d);
    return (w == None || w == PointerRoot) ? 0 : (void *)(uintptr_t)w;
}

int32_t GetWindowRect(void *hwnd, RECT *rect) {
    Display *d = XOpenDisplay(NULL);
    if (!d) return 0;
    Window w = hwnd ? (Window)(uintptr_t)hwnd : DefaultRootWindow(d), child;
    XWindowAttributes a;
    int x, y, ok = XGetWindowAttributes(d, w, &a) &&
                   XTranslateCoordinates(d, w, DefaultRootWindow(d), 0, 0, &x, &y, &child);
    if (ok) *rect = (RECT){x, y, x + a.width, y + a.height};
    XCloseDisplay(d);
    return ok;
}
