/* Stand-in for the functions of the Windows user32.dll that the program calls: a plain table of
 * hotkey registrations (no key is ever pressed here) and SetWindowLongW, which changes nothing
 * and returns 0. Built as libuser32.so beside the program, where Mono finds it. */
#define MAX_HOTKEYS 64

static struct { void *hwnd; int id; } hotkeys[MAX_HOTKEYS];
static int count;

int RegisterHotKey(void *hwnd, int id, int modifiers, int vk)
{
    if (count == MAX_HOTKEYS)
        return 0;
    hotkeys[count].hwnd = hwnd;
    hotkeys[count].id = id;
    count++;
    return 1;
}

int UnregisterHotKey(void *hwnd, int id)
{
    for (int i = 0; i < count; i++)
        if (hotkeys[i].hwnd == hwnd && hotkeys[i].id == id) {
            hotkeys[i] = hotkeys[--count];
            return 1;
        }
    return 0;
}

int SetWindowLongW(void *hwnd, int index, void *value)
{
    return 0;
}
