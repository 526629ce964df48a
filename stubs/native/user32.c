/* STAND-IN for the Windows host's user32.dll (built as libuser32.so beside the program; Mono finds
 * it for "user32" and "user32.dll"). There is no Windows window manager here: menu bitmaps,
 * posted messages, window subclassing and keyboard hooks do nothing. RegisterWindowMessage hands
 * out one id per name, from 0xC000, within this process. */
#include <stdint.h>
#include <stdlib.h>
#include <string.h>

static char *names[0x3FFF];
static int count;

static int register_name(const char *name)
{
    int i;
    if (name == NULL) return 0;
    for (i = 0; i < count; i++)
        if (strcmp(names[i], name) == 0) return 0xC000 + i;
    if (count == 0x3FFF) return 0;
    names[count] = strdup(name);
    return 0xC000 + count++;
}

int RegisterWindowMessage(const char *name) { return register_name(name); }
int RegisterWindowMessageA(const char *name) { return register_name(name); }

/* UTF-16 name: kept as UTF-8, so the A and W forms of one name get the same id. */
int RegisterWindowMessageW(const uint16_t *name)
{
    char buf[1024];
    size_t n = 0;
    if (name == NULL) return 0;
    for (; *name && n < sizeof buf - 4; name++) {
        uint16_t c = *name;
        if (c < 0x80) buf[n++] = (char)c;
        else if (c < 0x800) { buf[n++] = (char)(0xC0 | c >> 6); buf[n++] = (char)(0x80 | (c & 0x3F)); }
        else { buf[n++] = (char)(0xE0 | c >> 12); buf[n++] = (char)(0x80 | (c >> 6 & 0x3F)); buf[n++] = (char)(0x80 | (c & 0x3F)); }
    }
    buf[n] = 0;
    return register_name(buf);
}

/* No Windows message queue: nothing is posted (FALSE). */
int PostMessage(intptr_t hWnd, int msg, intptr_t wParam, intptr_t lParam) { return 0; }
int PostMessageW(intptr_t hWnd, int msg, intptr_t wParam, intptr_t lParam) { return 0; }

/* Menus drawn by Mono take no bitmaps from here (FALSE). */
int SetMenuItemBitmaps(intptr_t hMenu, intptr_t pos, int flags, intptr_t hUnchecked, intptr_t hChecked) { return 0; }

/* Keyboard hook: a dummy handle; no key ever reaches the hook procedure here. */
intptr_t SetWindowsHookEx(int idHook, void *proc, intptr_t hMod, int threadId) { return 1; }
intptr_t CallNextHookEx(intptr_t hHook, int nCode, intptr_t wParam, intptr_t lParam) { return 0; }
int UnhookWindowsHookEx(intptr_t hHook) { return 1; }

/* Window subclassing (DirectRec.vb): there is no window procedure to read or replace. */
int GetWindowLongA(intptr_t hWnd, int index) { return 0; }
int SetWindowLongA(intptr_t hWnd, int index, void *value) { return 0; }
intptr_t CallWindowProcA(intptr_t proc, intptr_t hWnd, int msg, int wParam, int lParam) { return 0; }
