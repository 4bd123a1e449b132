/* Stand-in for the Windows DLLs advapi32 (registry) and shell32 (ShellExecuteA), which Mono
 * does not have. Registry keys are folders and values are files under $HOME/.win32stub/registry;
 * ShellExecuteA hands the target to no program: it writes the verb and target to standard error. */
#include <errno.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>
#include <unistd.h>
#include <dirent.h>

#define MAX_KEYS 256
static char *keys[MAX_KEYS];

static const char *root_name(unsigned int h)
{
    switch (h) {
    case 0x80000000u: return "HKEY_CLASSES_ROOT";
    case 0x80000001u: return "HKEY_CURRENT_USER";
    case 0x80000002u: return "HKEY_LOCAL_MACHINE";
    case 0x80000003u: return "HKEY_USERS";
    case 0x80000004u: return "HKEY_PERFORMANCE_DATA";
    case 0x80000005u: return "HKEY_CURRENT_CONFIG";
    case 0x80000006u: return "HKEY_DYN_DATA";
    }
    return NULL;
}

/* The folder of a key handle, or NULL for an unknown handle. */
static int key_path(unsigned int h, const char *sub, char *out, size_t size)
{
    const char *root = root_name(h);
    const char *home = getenv("HOME");
    size_t n;
    if (root)
        n = snprintf(out, size, "%s/.win32stub/registry/%s", home ? home : ".", root);
    else if (h >= 1 && h <= MAX_KEYS && keys[h - 1])
        n = snprintf(out, size, "%s", keys[h - 1]);
    else
        return 0;
    if (sub && *sub)
        n += snprintf(out + n, size - n, "/%s", sub);
    for (char *p = out; *p; p++)
        if (*p == '\\') *p = '/';
    return n < size;
}

static int new_handle(const char *path, int *result)
{
    for (int i = 0; i < MAX_KEYS; i++)
        if (!keys[i]) {
            keys[i] = strdup(path);
            *result = i + 1;
            return 0;
        }
    return 14; /* ERROR_OUTOFMEMORY */
}

static void value_path(const char *key, const char *name, char *out, size_t size)
{
    snprintf(out, size, "%s/=%s", key, (name && *name) ? name : "@");
}

int RegOpenKeyExA(unsigned int h, const char *sub, int options, int sam, int *result)
{
    char path[4096];
    struct stat st;
    if (!key_path(h, sub, path, sizeof path) || stat(path, &st) != 0 || !S_ISDIR(st.st_mode))
        return 2; /* ERROR_FILE_NOT_FOUND */
    return new_handle(path, result);
}

int RegCreateKeyA(unsigned int h, const char *sub, int *result)
{
    char path[4096];
    if (!key_path(h, sub, path, sizeof path))
        return 6; /* ERROR_INVALID_HANDLE */
    for (char *p = path + 1; *p; p++)
        if (*p == '/') {
            *p = 0;
            mkdir(path, 0700);
            *p = '/';
        }
    if (mkdir(path, 0700) != 0 && errno != EEXIST)
        return 5; /* ERROR_ACCESS_DENIED */
    return new_handle(path, result);
}

int RegCloseKey(unsigned int h)
{
    if (h >= 1 && h <= MAX_KEYS && keys[h - 1]) {
        free(keys[h - 1]);
        keys[h - 1] = NULL;
    }
    return 0;
}

/* A value file holds the 4-byte type followed by the data. */
int RegSetValueExA(unsigned int h, const char *name, int reserved, int type, const unsigned char *data, int size)
{
    char key[4096], path[4200];
    FILE *f;
    if (!key_path(h, NULL, key, sizeof key))
        return 6;
    value_path(key, name, path, sizeof path);
    if (!(f = fopen(path, "wb")))
        return 5;
    fwrite(&type, sizeof type, 1, f);
    if (size > 0 && data)
        fwrite(data, 1, size, f);
    fclose(f);
    return 0;
}

int RegQueryValueExA(unsigned int h, const char *name, int *reserved, int *type, unsigned char *data, int *size)
{
    char key[4096], path[4200];
    FILE *f;
    long length;
    int stored;
    if (!key_path(h, NULL, key, sizeof key))
        return 6;
    value_path(key, name, path, sizeof path);
    if (!(f = fopen(path, "rb")))
        return 2;
    fseek(f, 0, SEEK_END);
    length = ftell(f) - (long)sizeof stored;
    fseek(f, 0, SEEK_SET);
    if (fread(&stored, sizeof stored, 1, f) != 1)
        length = 0;
    if (type)
        *type = stored;
    if (!data || !size || *size < length) {
        if (size)
            *size = (int)length;
        fclose(f);
        return data ? 234 : 0; /* ERROR_MORE_DATA */
    }
    *size = (int)fread(data, 1, length, f);
    fclose(f);
    return 0;
}

int RegDeleteValueA(unsigned int h, const char *name)
{
    char key[4096], path[4200];
    if (!key_path(h, NULL, key, sizeof key))
        return 6;
    value_path(key, name, path, sizeof path);
    return unlink(path) == 0 ? 0 : 2;
}

int RegDeleteKeyA(unsigned int h, const char *sub)
{
    char path[4096], item[4400];
    DIR *dir;
    struct dirent *entry;
    if (!key_path(h, sub, path, sizeof path) || !(dir = opendir(path)))
        return 2;
    while ((entry = readdir(dir)))
        if (entry->d_name[0] == '=') {
            snprintf(item, sizeof item, "%s/%s", path, entry->d_name);
            unlink(item);
        }
    closedir(dir);
    return rmdir(path) == 0 ? 0 : 5;
}

int ShellExecuteA(int hwnd, const char *verb, const char *file, const char *parameters, const char *directory, int show)
{
    fprintf(stderr, "ShellExecute: %s %s\n", verb ? verb : "", file ? file : "");
    fflush(stderr);
    return 42;
}
