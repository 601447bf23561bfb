/* Stand-in for the Windows API entry points that ALDAFEN declares (not Windows code): kernel32's INI
 * functions, user32/imm32's IME state, winmm's MIDI out. Mono maps each entry point here with the
 * dllmap/dllentry lines in 002_ALDAFEN/src/App.config.
 *  - GetPrivateProfileStringA / WritePrivateProfileStringA really read and write the INI file
 *    ('\' in the path is taken as '/').
 *  - GetForegroundWindow / ImmGetContext / ImmGetOpenStatus / ImmReleaseContext: no IME, it is closed.
 *  - midiOutOpen / midiOutShortMsg / midiOutClose: succeed and play nothing.
 * Build: gcc -shared -fPIC -o libaldafenwin32.so win32.c */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

#define MAX_LINE 1024

static void unix_path(const char *in, char *out, size_t size)
{
    size_t i;
    for (i = 0; in[i] && i < size - 1; i++)
        out[i] = in[i] == '\\' ? '/' : in[i];
    out[i] = 0;
}

static char *trim(char *s)
{
    char *e;
    while (isspace((unsigned char)*s))
        s++;
    e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1]))
        *--e = 0;
    return s;
}

/* Is line a "[section]" header? Sets *name to the section name. */
static int section_of(char *line, char **name)
{
    char *s = trim(line), *e;
    if (*s != '[' || !(e = strchr(s, ']')))
        return 0;
    *e = 0;
    *name = trim(s + 1);
    return 1;
}

/* Is line "key=value"? Sets *key and *value. */
static int entry_of(char *line, char **key, char **value)
{
    char *eq = strchr(line, '=');
    if (!eq)
        return 0;
    *eq = 0;
    *key = trim(line);
    *value = trim(eq + 1);
    return 1;
}

unsigned int GetPrivateProfileStringA(const char *app, const char *key, const char *def,
                                      char *ret, unsigned int size, const char *file)
{
    char path[4096], line[MAX_LINE], *name, *k, *v;
    const char *found = def ? def : "";
    char value[MAX_LINE];
    int in_section = 0;
    FILE *f;

    if (!ret || size == 0)
        return 0;
    unix_path(file, path, sizeof path);
    if (app && key && (f = fopen(path, "r"))) {
        while (fgets(line, sizeof line, f)) {
            if (section_of(line, &name))
                in_section = strcasecmp(name, app) == 0;
            else if (in_section && entry_of(line, &k, &v) && strcasecmp(k, key) == 0) {
                snprintf(value, sizeof value, "%s", v);
                found = value;
                break;
            }
        }
        fclose(f);
    }
    snprintf(ret, size, "%s", found);
    return (unsigned int)strlen(ret);
}

/* value NULL deletes the key, key NULL deletes the whole section. */
int WritePrivateProfileStringA(const char *app, const char *key, const char *value, const char *file)
{
    char path[4096], line[MAX_LINE], copy[MAX_LINE], *name, *k, *v;
    char *out = NULL;
    size_t len = 0;
    int in_section = 0, seen_section = 0, done = 0;
    FILE *f, *mem;

    if (!app)
        return 0;
    unix_path(file, path, sizeof path);
    mem = open_memstream(&out, &len);
    if ((f = fopen(path, "r"))) {
        while (fgets(line, sizeof line, f)) {
            strcpy(copy, line);
            if (section_of(copy, &name)) {
                if (in_section && !done && key && value) {
                    fprintf(mem, "%s=%s\n", key, value);
                    done = 1;
                }
                in_section = strcasecmp(name, app) == 0;
                seen_section |= in_section;
                if (in_section && !key)
                    continue;
            } else if (in_section) {
                if (!key)
                    continue;
                strcpy(copy, line);
                if (entry_of(copy, &k, &v) && strcasecmp(k, key) == 0) {
                    if (value && !done)
                        fprintf(mem, "%s=%s\n", key, value);
                    done = 1;
                    continue;
                }
            }
            fputs(line, mem);
            if (line[strlen(line) - 1] != '\n')
                fputc('\n', mem);
        }
        fclose(f);
    }
    if (key && value && !done) {
        if (!seen_section)
            fprintf(mem, "[%s]\n", app);
        fprintf(mem, "%s=%s\n", key, value);
    }
    fclose(mem);
    if (!(f = fopen(path, "w"))) {
        free(out);
        return 0;
    }
    fwrite(out, 1, len, f);
    fclose(f);
    free(out);
    return 1;
}

void *GetForegroundWindow(void) { return NULL; }
int ImmGetContext(int hwnd) { (void)hwnd; return 0; }
int ImmGetOpenStatus(int himc) { (void)himc; return 0; }
int ImmReleaseContext(int hwnd, int himc) { (void)hwnd; (void)himc; return 1; }

int midiOutOpen(void **handle, int device, int callback, int instance, int flags)
{
    (void)device; (void)callback; (void)instance; (void)flags;
    *handle = (void *)1;
    return 0;
}
int midiOutShortMsg(void *handle, unsigned int msg) { (void)handle; (void)msg; return 0; }
int midiOutClose(void *handle) { (void)handle; return 1; }
