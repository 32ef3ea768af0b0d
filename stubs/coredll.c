/*
 * Stand-in for the device's coredll.dll (Windows CE), built as libcoredll.so so that Mono
 * finds it for <DllImport("coredll.dll")>. It holds only the four functions the program calls:
 *  - RegCreateKeyExW / RegCloseKey: open a key by its path and hand back a handle, then free it.
 *  - RegQueryValueExW: answers the value Owner of \ControlPanel\Owner from the environment
 *    variable OWNER_NAME, as the device's owner record (UTF-16, name field of 36 characters
 *    padded with nulls). Unset or empty means no owner was entered: the value is absent.
 *  - CreateProcess: starts the named program found on PATH with the command line as its one
 *    argument, the device's backslashes turned into slashes.
 */
#include <spawn.h>
#include <stdint.h>
#include <stdlib.h>
#include <string.h>

#define ERROR_SUCCESS 0
#define ERROR_FILE_NOT_FOUND 2
#define ERROR_INVALID_HANDLE 6
#define ERROR_MORE_DATA 234
#define REG_BINARY 3
#define MAX_KEYS 16
#define KEY_PATH 260
#define OWNER_NAME_CHARS 36

extern char **environ;

static uint16_t open_keys[MAX_KEYS][KEY_PATH];
static int key_in_use[MAX_KEYS];

static int same_text(const uint16_t *wide, const char *ascii)
{
    while (*ascii && *wide == (uint16_t)*ascii) { wide++; ascii++; }
    return *wide == 0 && *ascii == 0;
}

static uint16_t *key_path(int32_t hKey)
{
    if (hKey < 1 || hKey > MAX_KEYS || !key_in_use[hKey - 1]) return NULL;
    return open_keys[hKey - 1];
}

int32_t RegCreateKeyExW(int32_t hKey, const uint16_t *lpSubKey, int32_t Reserved, const uint16_t *lpClass,
                        int32_t dwOptions, int32_t samDesired, int32_t lpSecurityAttributes,
                        int32_t *phkResult, int32_t *lpdwDisposition)
{
    for (int i = 0; i < MAX_KEYS; i++) {
        if (key_in_use[i]) continue;
        int n = 0;
        while (lpSubKey && lpSubKey[n] && n < KEY_PATH - 1) { open_keys[i][n] = lpSubKey[n]; n++; }
        open_keys[i][n] = 0;
        key_in_use[i] = 1;
        *phkResult = i + 1;
        if (lpdwDisposition) *lpdwDisposition = 2; /* REG_OPENED_EXISTING_KEY */
        return ERROR_SUCCESS;
    }
    return ERROR_INVALID_HANDLE;
}

int32_t RegCloseKey(int32_t hKey)
{
    if (!key_path(hKey)) return ERROR_INVALID_HANDLE;
    key_in_use[hKey - 1] = 0;
    return ERROR_SUCCESS;
}

/* Decodes the UTF-8 owner name into the fixed, null-padded name field. */
static void owner_record(const char *name, uint16_t *field)
{
    const unsigned char *s = (const unsigned char *)name;
    int n = 0;
    memset(field, 0, OWNER_NAME_CHARS * sizeof(uint16_t));
    while (*s && n < OWNER_NAME_CHARS) {
        uint32_t c = *s++;
        int more = c >= 0xF0 ? 3 : c >= 0xE0 ? 2 : c >= 0xC0 ? 1 : 0;
        if (more) c &= 0x3F >> more;
        while (more-- && (*s & 0xC0) == 0x80) c = (c << 6) | (*s++ & 0x3F);
        if (c > 0xFFFF) {
            if (n + 1 >= OWNER_NAME_CHARS) break;
            c -= 0x10000;
            field[n++] = (uint16_t)(0xD800 | (c >> 10));
            c = 0xDC00 | (c & 0x3FF);
        }
        field[n++] = (uint16_t)c;
    }
}

int32_t RegQueryValueExW(int32_t hKey, const uint16_t *lpValueName, int32_t lpReserved, int32_t *lpType,
                         void *lpData, int32_t *lpcbData)
{
    uint16_t *path = key_path(hKey);
    const char *name = getenv("OWNER_NAME");
    if (!path) return ERROR_INVALID_HANDLE;
    if (!same_text(path, "\\ControlPanel\\Owner") || !lpValueName || !same_text(lpValueName, "Owner")
        || !name || !*name)
        return ERROR_FILE_NOT_FOUND;

    int32_t size = OWNER_NAME_CHARS * sizeof(uint16_t);
    if (lpType) *lpType = REG_BINARY;
    if (!lpData) { *lpcbData = size; return ERROR_SUCCESS; }
    if (*lpcbData < size) { *lpcbData = size; return ERROR_MORE_DATA; }
    owner_record(name, (uint16_t *)lpData);
    *lpcbData = size;
    return ERROR_SUCCESS;
}

int32_t CreateProcess(const char *imageName, const char *cmdLine, void *lpProcessAttributes,
                      void *lpThreadAttributes, int32_t boolInheritHandles, int32_t dwCreationFlags,
                      void *lpEnvironment, void *lpCurrentDir, void *si, void *pi)
{
    char *argument = strdup(cmdLine ? cmdLine : "");
    char *argv[] = { (char *)imageName, argument, NULL };
    pid_t child;
    for (char *c = argument; *c; c++) if (*c == '\\') *c = '/';
    int failed = posix_spawnp(&child, imageName, NULL, NULL, argv, environ);
    free(argument);
    return failed ? 0 : 1;
}
