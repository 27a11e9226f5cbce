/* Stand-in for the two kernel32.dll INI functions that Utility/INI.vb calls on Windows
   (GetPrivateProfileStringA, GetPrivateProfileIntA), for hosts without Windows. Sections and keys
   match without regard to case and the first match wins, as on Windows; libinih does the parsing.
   Mono maps kernel32.dll onto its own runtime, so this library is loaded with LD_PRELOAD (README). */
#include <ini.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

struct lookup { const char *section, *key; char *value; };

static int match(void *user, const char *section, const char *key, const char *value)
{
    struct lookup *l = user;
    if (!l->value && !strcasecmp(section, l->section) && !strcasecmp(key, l->key))
        l->value = strdup(value);
    return 1;
}

/* The value of key in section, to be freed by the caller, or NULL when the file or key is absent. */
static char *find(const char *section, const char *key, const char *file)
{
    struct lookup l = { section, key, NULL };
    if (section && key && file) ini_parse(file, match, &l);
    return l.value;
}

unsigned int GetPrivateProfileStringA(const char *section, const char *key, const char *def,
                                      char *buffer, unsigned int size, const char *file)
{
    char *value = find(section, key, file);
    const char *text = value ? value : def ? def : "";
    size_t n = strlen(text);
    if (size == 0) n = 0;
    else {
        if (n > size - 1) n = size - 1;
        memcpy(buffer, text, n);
        buffer[n] = '\0';
    }
    free(value);
    return (unsigned int)n;
}

unsigned int GetPrivateProfileIntA(const char *section, const char *key, int def, const char *file)
{
    char *value = find(section, key, file);
    int result = value ? atoi(value) : def;
    free(value);
    return (unsigned int)result;
}
