/* Stand-in for the Windows kernel32 functions the VB code calls (INI files, console Ctrl+C) under Mono on Linux. */
#include <ctype.h>
#include <signal.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/types.h>

/* ---- INI files ---- */

static char *trim(char *s)
{
    char *e;
    while (*s == ' ' || *s == '\t') s++;
    e = s + strlen(s);
    while (e > s && (e[-1] == ' ' || e[-1] == '\t' || e[-1] == '\r' || e[-1] == '\n')) e--;
    *e = 0;
    return s;
}

/* Section name of a "[name]" line copied into out, or 0 when the line is not a header. */
static int header_name(const char *line, char *out, size_t outsz)
{
    char tmp[1024];
    char *s, *close;
    strncpy(tmp, line, sizeof tmp - 1);
    tmp[sizeof tmp - 1] = 0;
    s = trim(tmp);
    if (*s != '[') return 0;
    close = strchr(s, ']');
    if (!close) return 0;
    *close = 0;
    strncpy(out, trim(s + 1), outsz - 1);
    out[outsz - 1] = 0;
    return 1;
}

/* 1 when the line is "key = value" for the given key; *valpos gets the offset of the text after '='. */
static int key_matches(const char *line, const char *key, size_t *valpos)
{
    char tmp[1024];
    char *eq, *k;
    char want[1024];
    strncpy(tmp, line, sizeof tmp - 1);
    tmp[sizeof tmp - 1] = 0;
    eq = strchr(tmp, '=');
    if (!eq) return 0;
    *eq = 0;
    k = trim(tmp);
    strncpy(want, key, sizeof want - 1);
    want[sizeof want - 1] = 0;
    if (strcasecmp(k, trim(want)) != 0) return 0;
    if (valpos) *valpos = (size_t)(eq - tmp) + 1;
    return 1;
}

/* Mono passes "ANSI" strings as UTF-8, so the count returned is in characters (what the VB side
   gets back), not bytes, and a cut never splits a character. */
static size_t copy_out(const char *src, char *buf, int size)
{
    size_t n, i, chars = 0;
    if (!buf || size <= 0) return 0;
    n = strlen(src);
    if (n > (size_t)size - 1) {
        n = (size_t)size - 1;
        while (n > 0 && ((unsigned char)src[n] & 0xC0) == 0x80) n--;
    }
    memcpy(buf, src, n);
    buf[n] = 0;
    for (i = 0; i < n; i++)
        if (((unsigned char)buf[i] & 0xC0) != 0x80) chars++;
    return chars;
}

int GetPrivateProfileStringA(const char *app, const char *key, const char *def,
                             char *buf, int size, const char *file)
{
    FILE *f;
    char line[1024], name[1024], defcopy[4096];
    int insec = 0;
    size_t vp, n;

    f = fopen(file, "r");
    if (f) {
        while (fgets(line, sizeof line, f)) {
            if (header_name(line, name, sizeof name)) {
                char a[1024];
                strncpy(a, app, sizeof a - 1);
                a[sizeof a - 1] = 0;
                insec = strcasecmp(name, trim(a)) == 0;
            } else if (insec && key_matches(line, key, &vp)) {
                fclose(f);
                return (int)copy_out(trim(line + vp), buf, size);
            }
        }
        fclose(f);
    }
    /* As on Windows, trailing blanks of the default are dropped. */
    strncpy(defcopy, def ? def : "", sizeof defcopy - 1);
    defcopy[sizeof defcopy - 1] = 0;
    n = strlen(defcopy);
    while (n > 0 && defcopy[n - 1] == ' ') defcopy[--n] = 0;
    return (int)copy_out(defcopy, buf, size);
}

/* VB passes Declare strings in and out, and Mono copies back as many bytes as the string had
   characters; an ANSI call hands back each character outside the code page as '?', so the
   value is rewritten that way once written (a cut UTF-8 character would make Mono throw). */
static void ansi_back(const char *arg)
{
    char *s = (char *)arg, *d = (char *)arg;
    for (; *s; s++)
        if (((unsigned char)*s & 0xC0) != 0x80) *d++ = ((unsigned char)*s & 0x80) ? '?' : *s;
    *d = 0;
}

int WritePrivateProfileStringA(const char *app, const char *key, const char *value, const char *file)
{
    FILE *f;
    char **lines = NULL;
    int n = 0, cap = 0, i, s = -1, e, found = -1, last;
    char line[1024], name[1024], a[1024];
    int ok;

    strncpy(a, app, sizeof a - 1);
    a[sizeof a - 1] = 0;

    f = fopen(file, "r");
    if (f) {
        while (fgets(line, sizeof line, f)) {
            size_t len = strlen(line);
            while (len && (line[len - 1] == '\n' || line[len - 1] == '\r')) line[--len] = 0;
            if (n == cap) {
                cap = cap ? cap * 2 : 64;
                lines = realloc(lines, cap * sizeof *lines);
            }
            lines[n++] = strdup(line);
        }
        fclose(f);
    }

    for (i = 0; i < n; i++)
        if (header_name(lines[i], name, sizeof name) && strcasecmp(name, trim(a)) == 0) { s = i; break; }
    e = n;
    if (s >= 0)
        for (i = s + 1; i < n; i++)
            if (header_name(lines[i], name, sizeof name)) { e = i; break; }

    f = fopen(file, "w");
    if (!f) {
        for (i = 0; i < n; i++) free(lines[i]);
        free(lines);
        return 0;
    }

    if (s >= 0) {
        last = s;
        for (i = s + 1; i < e; i++) {
            if (found < 0 && key_matches(lines[i], key, NULL)) found = i;
            if (*trim(strcpy(line, lines[i]))) last = i;
        }
    } else {
        last = -1;
    }

    /* Lines end in LF, as in the settings.ini each profile starts from. */
    for (i = 0; i < n; i++) {
        if (i == found) fprintf(f, "%s=%s\n", key, value);     /* replaced */
        else fprintf(f, "%s\n", lines[i]);
        if (i == last && found < 0) fprintf(f, "%s=%s\n", key, value);
    }
    if (s < 0) fprintf(f, "[%s]\n%s=%s\n", app, key, value);

    ok = fclose(f) == 0;
    for (i = 0; i < n; i++) free(lines[i]);
    free(lines);
    ansi_back(value);
    return ok ? 1 : 0;
}

/* ---- console: Ctrl+C to an attached process ---- */

static int attached_pid = 0;

int AttachConsole(int pid)
{
    if (pid > 0 && kill((pid_t)pid, 0) == 0) {
        attached_pid = pid;
        return 1;
    }
    return 0;
}

int FreeConsole(void)
{
    attached_pid = 0;
    return 1;
}

int GenerateConsoleCtrlEvent(int event, int group)
{
    (void)group;
    if ((event == 0 || event == 1) && attached_pid > 0)
        return kill((pid_t)attached_pid, SIGINT) == 0 ? 1 : 0;
    return 0;
}

int SetConsoleCtrlHandler(void *handler, int add)
{
    (void)handler;
    (void)add;
    return 1;
}
