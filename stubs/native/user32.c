/* Stand-in for the User32.dll calls of the program (Mono loads it as libUser32.dll.so).
 * RegisterHotKey/UnregisterHotKey keep the table of registered hot keys; Windows would then send
 * WM_HOTKEY to the window, which this stand-in cannot do (tests send it to WndProc themselves).
 * GetForegroundWindow/GetWindowRect answer from the X server: the focused window and its place
 * on the screen. */
#include <X11/Xlib.h>
#include <stdint.h>

typedef struct { int32_t left, top, right, bottom; } RECT;
typedef struct { void *hwnd; int32_t id; int32_t modifiers; int32_t vk; } HOTKEY;

static HOTKEY hotkeys[64];
static int hotkey_count = 0;

int32_t RegisterHotKey(void *hwnd, int32_t id, int32_t modifiers, int32_t vk) {
    for (int i = 0; i < hotkey_count; i++)
        if (hotkeys[i].modifiers == modifiers && hotkeys[i].vk == vk)
            return 0; /* the combination is already claimed */
    if (hotkey_count == 64) return 0;
    hotkeys[hotkey_count++] = (HOTKEY){hwnd, id, modifiers, vk};
    return 1;
}

int32_t UnregisterHotKey(void *hwnd, int32_t id) {
    for (int i = 0; i < hotkey_count; i++)
        if (hotkeys[i].hwnd == hwnd && hotkeys[i].id == id) {
            hotkeys[i] = hotkeys[--hotkey_count];
            return 1;
        }
    return 0;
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
