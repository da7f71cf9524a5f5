/*
 * Stand-in for user32.dll's system menu, as Form1 calls it, for Mono off Windows, where X11
 * windows have no system menu. Built as libuser32.dll.so. It keeps one menu of seven items and
 * the enabled state of each; EnableMenuItem by position returns the item's previous state.
 */

#define MF_BYPOSITION 0x400
#define MENU_ITEMS 7

static int menu_state[MENU_ITEMS];

void *GetSystemMenu(void *hwnd, int revert)
{
    (void)hwnd;
    if (revert) {
        for (int i = 0; i < MENU_ITEMS; i++)
            menu_state[i] = 0;
        return 0;
    }
    return menu_state;
}

int GetMenuItemCount(void *menu)
{
    return menu == menu_state ? MENU_ITEMS : -1;
}

int EnableMenuItem(void *menu, int item, int flags)
{
    int previous;
    if (menu != menu_state || !(flags & MF_BYPOSITION) || item < 0 || item >= MENU_ITEMS)
        return -1;
    previous = menu_state[item];
    menu_state[item] = flags & 3;
    return previous;
}

int DrawMenuBar(void *hwnd)
{
    return hwnd != 0;
}
