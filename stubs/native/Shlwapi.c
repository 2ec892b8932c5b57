/*
 * Stand-in for Windows' Shlwapi AssocQueryString, as FindAssociatedExecutable (MDI_hostForm.ReceiveAndTimers.vb) calls
 * it for ASSOCSTR_EXECUTABLE. Built as libShlwapi.so beside the .exe (stubs/native.targets), where Mono looks for
 * "Shlwapi.dll"; the Declare Auto function is found under its plain name and its strings arrive as UTF-8.
 * It answers the program this Debian machine registers for the extension: the x-www-browser alternative for
 * .htm/.html. Without a buffer it only gives the needed length (with the terminating null); none leaves it untouched.
 */
#include <limits.h>
#include <stdint.h>
#include <string.h>
#include <strings.h>
#include <unistd.h>

#define ASSOCSTR_EXECUTABLE 2
#define S_OK 0u
#define S_FALSE 1u
#define E_POINTER 0x80004003u
#define E_INVALIDARG 0x80070057u
#define ERROR_NO_ASSOCIATION 0x80070483u

/* The alternative that update-alternatives registered for the extension; 0 when there is none. */
static int associated(const char *ext, char *out, size_t size)
{
    ssize_t n;
    if (!ext || (strcasecmp(ext, ".html") != 0 && strcasecmp(ext, ".htm") != 0))
        return 0;
    n = readlink("/etc/alternatives/x-www-browser", out, size - 1);
    if (n <= 0)
        return 0;
    out[n] = '\0';
    return 1;
}

uint32_t AssocQueryString(uint32_t flags, uint32_t str, const char *pszAssoc, const char *pszExtra,
                          char *pszOut, uint32_t *pcchOut)
{
    char exe[PATH_MAX];
    uint32_t need;
    (void)flags;
    (void)pszExtra;
    if (str != ASSOCSTR_EXECUTABLE || !pcchOut)
        return E_INVALIDARG;
    if (!associated(pszAssoc, exe, sizeof exe))
        return ERROR_NO_ASSOCIATION;
    need = (uint32_t)strlen(exe) + 1;
    if (!pszOut) {
        *pcchOut = need;
        return S_FALSE;
    }
    if (*pcchOut < need) {
        *pcchOut = need;
        return E_POINTER;
    }
    memcpy(pszOut, exe, need);
    *pcchOut = need;
    return S_OK;
}
