/*
 * Stand-in for KERNEL32.DLL's INI calls, which Form1.vb and fmSN.vb declare and which no Windows
 * DLL can answer here. Loaded with LD_PRELOAD: Debian's Mono maps kernel32.dll to __Internal, so
 * these symbols answer the Declares. The INI files are read and written by iniparser, which keeps
 * section and key names in lower case; like Windows, names match whatever their case.
 */
#include <limits.h>
#include <stdio.h>
#include <string.h>
#include <unistd.h>
#include <iniparser/iniparser.h>

/* Like Windows, '\' in a path is a separator. */
static void unix_path(const char *file, char *path)
{
    char *p;

    snprintf(path, PATH_MAX, "%s", file);
    for (p = path; *p; p++)
        if (*p == '\\')
            *p = '/';
}

static dictionary *load(const char *path)
{
    return access(path, F_OK) == 0 ? iniparser_load(path) : NULL;
}

/* Copies the key's value, or the default, cut to size - 1 characters; returns the count copied. */
int GetPrivateProfileStringA(const char *section, const char *key, const char *def, char *buffer,
                             int size, const char *file)
{
    char path[PATH_MAX], entry[1024];
    dictionary *ini;
    const char *value;
    int length;

    if (size <= 0)
        return 0;
    unix_path(file, path);
    snprintf(entry, sizeof entry, "%s:%s", section, key);
    ini = load(path);
    value = ini ? iniparser_getstring(ini, entry, def) : def;
    length = (int)strlen(value);
    if (length > size - 1)
        length = size - 1;
    memcpy(buffer, value, length);
    buffer[length] = '\0';
    if (ini)
        iniparser_freedict(ini);
    return length;
}

/* Sets the key in the section, creating the file or the section when missing. */
int WritePrivateProfileStringA(const char *section, const char *key, const char *value,
                               const char *file)
{
    char path[PATH_MAX], entry[1024];
    dictionary *ini;
    FILE *out;
    int ok;

    unix_path(file, path);
    ini = load(path);
    if (!ini)
        ini = dictionary_new(0);
    if (!iniparser_find_entry(ini, section))
        iniparser_set(ini, section, NULL);
    snprintf(entry, sizeof entry, "%s:%s", section, key);
    ok = iniparser_set(ini, entry, value) == 0 && (out = fopen(path, "w")) != NULL;
    if (ok) {
        iniparser_dump_ini(ini, out);
        fclose(out);
    }
    iniparser_freedict(ini);
    return ok;
}
