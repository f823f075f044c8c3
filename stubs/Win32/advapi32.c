/* Stands in for the Windows advapi32.dll function that the parts call through Declare (GetUserNameA).
   Built to libadvapi32.so beside the programs, where Mono finds it for Lib "advapi32.dll". */
#include <pwd.h>
#include <stdint.h>
#include <string.h>
#include <unistd.h>

/* The login name of the process's user, null-terminated. The caller passes its count as a 16-bit
   number: in, the buffer's size; out, the characters written with the null, or the size needed. */
int GetUserNameA(char *buf, int16_t *size)
{
    struct passwd *pw = getpwuid(geteuid());
    int n;
    if (pw == NULL) return 0;
    n = (int)strlen(pw->pw_name) + 1;
    if (*size < n) { *size = (int16_t)n; return 0; }
    memcpy(buf, pw->pw_name, (size_t)n);
    *size = (int16_t)n;
    return 1;
}
