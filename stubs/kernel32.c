/*
 * Stand-in for the two Windows profile calls of kernel32 that GRP.vb declares
 * (GetPrivateProfileStringA, WritePrivateProfileStringA), which have no library under Mono.
 * Built as libkernel32.so, the name Mono looks for with Lib "kernel32". It is C because P/Invoke
 * loads only native code. The INI work is handed on to GLib's GKeyFile; values are kept raw.
 */
#include <glib.h>
#include <string.h>

/* GRP passes "<exe folder>\Config.ini": the backslash is a folder separator here. */
static gchar *unix_path(const char *lpFileName)
{
    gchar *path = g_strdup(lpFileName);
    for (gchar *p = path; *p; p++)
        if (*p == '\\')
            *p = '/';
    return path;
}

static GKeyFile *load(const gchar *path)
{
    GKeyFile *file = g_key_file_new();
    g_key_file_load_from_file(file, path, G_KEY_FILE_KEEP_COMMENTS, NULL);
    return file;
}

unsigned int GetPrivateProfileStringA(const char *lpAppName, const char *lpKeyName,
                                      const char *lpDefault, char *lpReturnedString,
                                      unsigned int nSize, const char *lpFileName)
{
    gchar *path = unix_path(lpFileName);
    GKeyFile *file = load(path);
    gchar *value = g_key_file_get_value(file, lpAppName, lpKeyName, NULL);
    const char *found = value ? value : lpDefault;
    size_t count = 0;
    if (nSize > 0) {
        count = strlen(found);
        if (count > nSize - 1)
            count = nSize - 1;
        memcpy(lpReturnedString, found, count);
        lpReturnedString[count] = '\0';
    }
    g_free(value);
    g_key_file_free(file);
    g_free(path);
    return (unsigned int)count;
}

unsigned int WritePrivateProfileStringA(const char *lpAppName, const char *lpKeyName,
                                        const char *lpString, const char *lpFileName)
{
    gchar *path = unix_path(lpFileName);
    GKeyFile *file = load(path);
    g_key_file_set_value(file, lpAppName, lpKeyName, lpString);
    gboolean saved = g_key_file_save_to_file(file, path, NULL);
    g_key_file_free(file);
    g_free(path);
    return saved ? 1 : 0;
}
