/* Stand-in for the Windows GetUserNameA (advapi32.dll): the login name of this machine's user.
 * As on Windows, *size goes in as the buffer's size and comes back as the name's length counting
 * the terminating null; a buffer too small gives 0 and the size needed. */
#include <pwd.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>

int GetUserNameA(char *buffer, int *size)
{
    struct passwd *user = getpwuid(geteuid());
    const char *name = user != NULL ? user->pw_name : getenv("USER");
    int needed;

    if (name == NULL)
        name = "";
    needed = (int)strlen(name) + 1;
    if (buffer == NULL || *size < needed) {
        *size = needed;
        return 0;
    }
    memcpy(buffer, name, needed);
    *size = needed;
    return 1;
}
