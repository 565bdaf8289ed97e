/* Stand-in for the two Windows DLL calls that src/Functions.vb declares, built as
   libadvapi32.so and libkernel32.so so that Mono finds them beside FlashBack.exe. */
#include <pwd.h>
#include <string.h>
#include <unistd.h>

/* advapi32 GetUserNameA: the current user's name, NUL-ended; *size is the buffer's
   length in and the characters written, NUL included, out. */
int GetUserNameA(char *buffer, int *size)
{
    struct passwd *user = getpwuid(geteuid());
    int needed;

    if (user == NULL)
        return 0;
    needed = (int)strlen(user->pw_name) + 1;
    if (needed > *size) {
        *size = needed;
        return 0;
    }
    memcpy(buffer, user->pw_name, needed);
    *size = needed;
    return 1;
}

/* kernel32 GetLogicalDriveStringsA: the drive roots as NUL-separated strings ending in
   a double NUL; here the one root "/". Returns the length written, the last NUL left out. */
int GetLogicalDriveStringsA(int length, char *buffer)
{
    static const char roots[] = "/\0";

    if (length < (int)sizeof roots)
        return (int)sizeof roots;
    memcpy(buffer, roots, sizeof roots);
    return (int)sizeof roots - 1;
}
