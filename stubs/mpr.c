/* Stand-in for Windows' mpr.dll: WNetGetUserA, built as libmpr.so.
   It writes one line to stderr naming the call and its arguments. */
#include <pwd.h>
#include <stdint.h>
#include <stdio.h>
#include <string.h>
#include <unistd.h>

#define ERROR_MORE_DATA 234

/* Copies the login name and one NUL into buffer, never past *length bytes. */
int32_t WNetGetUserA(const char *name, char *buffer, int32_t *length)
{
    struct passwd *pw = getpwuid(geteuid());
    const char *user = pw ? pw->pw_name : "";
    int32_t need = (int32_t)strlen(user) + 1;
    fprintf(stderr, "WNetGetUserA(\"%s\", %d)\n", name ? name : "", *length);
    if (need > *length) {
        *length = need;
        return ERROR_MORE_DATA;
    }
    memcpy(buffer, user, need);
    return 0;
}
