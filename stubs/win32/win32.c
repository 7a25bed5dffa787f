/* Stand-in for the Windows DLL functions that CommSendPlus calls: kernel32's
   GetPrivateProfileStringA and GetPrivateProfileIntA (IniFileHandler) and winmm's
   timeGetTime (CommSend.Wait). Built as libwinmm.so: preloaded into the program's Mono
   process (LD_PRELOAD) for kernel32, found by name on LD_LIBRARY_PATH for winmm.
   It also stands in for the null-modem cable's modem lines on a pseudo-terminal:
   the TIOCM ioctls that a pty refuses are answered from bits kept per descriptor. */
#define _GNU_SOURCE
#include <ctype.h>
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/ioctl.h>
#include <sys/stat.h>
#include <sys/sysmacros.h>
#include <time.h>

static char *trim(char *s)
{
    char *e;
    while (isspace((unsigned char)*s)) s++;
    e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1])) *--e = '\0';
    return s;
}

/* Finds key in [app] of file; copies its trimmed value into out (size n). Returns 1 if found. */
static int ini_find(const char *app, const char *key, char *out, size_t n, const char *file)
{
    char line[4096], *s, *eq, *end;
    int in_app = 0, found = 0;
    FILE *f = fopen(file, "r");
    if (!f) return 0;
    while (!found && fgets(line, sizeof line, f)) {
        s = trim(line);
        if (*s == '[') {
            end = strchr(s, ']');
            if (end) *end = '\0';
            in_app = strcasecmp(trim(s + 1), app) == 0;
        } else if (in_app && (eq = strchr(s, '=')) != NULL) {
            *eq = '\0';
            if (strcasecmp(trim(s), key) == 0) {
                snprintf(out, n, "%s", trim(eq + 1));
                found = 1;
            }
        }
    }
    fclose(f);
    return found;
}

unsigned int GetPrivateProfileStringA(const char *app, const char *key, const char *def,
                                      char *buf, unsigned int size, const char *file)
{
    char value[4096];
    if (size == 0) return 0;
    if (!ini_find(app, key, value, sizeof value, file)) {
        snprintf(value, sizeof value, "%s", def ? def : "");
        trim(value);
    }
    snprintf(buf, size, "%s", value);
    return (unsigned int)strlen(buf);
}

unsigned int GetPrivateProfileIntA(const char *app, const char *key, int def, const char *file)
{
    char value[4096];
    if (!ini_find(app, key, value, sizeof value, file)) return (unsigned int)def;
    return (unsigned int)strtol(value, NULL, 10);
}

/* Milliseconds of a monotonic clock, a DWORD as Windows gives it. */
unsigned int timeGetTime(void)
{
    struct timespec t;
    clock_gettime(CLOCK_MONOTONIC, &t);
    return (unsigned int)(t.tv_sec * 1000 + t.tv_nsec / 1000000);
}

static int line_bits[1024];

int ioctl(int fd, unsigned long req, ...)
{
    static int (*real_ioctl)(int, unsigned long, void *);
    struct stat st;
    va_list ap;
    void *arg;
    int ret, *bits;
    va_start(ap, req);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl) real_ioctl = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");
    ret = real_ioctl(fd, req, arg);
    if (ret == -1 && errno == ENOTTY && fd >= 0 && fd < 1024
        && (req == TIOCMGET || req == TIOCMSET || req == TIOCMBIS || req == TIOCMBIC)
        && fstat(fd, &st) == 0 && S_ISCHR(st.st_mode)
        && major(st.st_rdev) >= 136 && major(st.st_rdev) <= 143) {
        bits = (int *)arg;
        if (req == TIOCMGET) *bits = line_bits[fd];
        else if (req == TIOCMSET) line_bits[fd] = *bits;
        else if (req == TIOCMBIS) line_bits[fd] |= *bits;
        else line_bits[fd] &= ~*bits;
        return 0;
    }
    return ret;
}
