/* Stand-in for the Windows window-menu calls (user32.dll): there is no system menu here, so
 * GetSystemMenu finds none and DeleteMenu deletes nothing. */
int GetSystemMenu(int hwnd, int revert)
{
    return 0;
}

int DeleteMenu(int menu, int position, int flags)
{
    return 0;
}
