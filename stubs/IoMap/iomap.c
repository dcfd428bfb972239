/* Stand-in for Windows path handling under Mono (what MONO_IOMAP once did and Mono 6 no longer
 * does for files): preloaded into the program and its tests (LD_PRELOAD), it turns every '\' of
 * a path handed to libc into '/', so the program's "SQLScripts\x.sql", "BarCodes\..." and the
 * like name real folders. Nothing else is changed. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <fcntl.h>
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>
#include <sys/types.h>
#include <dirent.h>
#include <unistd.h>
#include <utime.h>
#include <sys/time.h>

/* A copy of p with '\' turned into '/', in buf; p itself when it has none. */
static const char *map(const char *p, char *buf)
{
    if (!p || !strchr(p, '\\') || strlen(p) >= 4096) return p;
    char *d = buf;
    for (; *p; p++) *d++ = (*p == '\\') ? '/' : *p;
    *d = 0;
    return buf;
}

#define REAL(name) static __typeof__(name) *real; if (!real) real = dlsym(RTLD_NEXT, #name)
#define P1(ret, name, T1) ret name(const char *a, T1 b) { char m[4096]; REAL(name); return real(map(a, m), b); }
#define P0(ret, name) ret name(const char *a) { char m[4096]; REAL(name); return real(map(a, m)); }
#define P2(ret, name) ret name(const char *a, const char *b) { char m[4096], n[4096]; REAL(name); return real(map(a, m), map(b, n)); }
#define AT1(ret, name, T1, T2) ret name(int fd, const char *a, T1 b, T2 c) { char m[4096]; REAL(name); return real(fd, map(a, m), b, c); }

int open(const char *a, int f, ...) { char m[4096]; va_list ap; va_start(ap, f); mode_t md = va_arg(ap, mode_t); va_end(ap); REAL(open); return real(map(a, m), f, md); }
int open64(const char *a, int f, ...) { char m[4096]; va_list ap; va_start(ap, f); mode_t md = va_arg(ap, mode_t); va_end(ap); REAL(open64); return real(map(a, m), f, md); }
int openat(int fd, const char *a, int f, ...) { char m[4096]; va_list ap; va_start(ap, f); mode_t md = va_arg(ap, mode_t); va_end(ap); REAL(openat); return real(fd, map(a, m), f, md); }
int openat64(int fd, const char *a, int f, ...) { char m[4096]; va_list ap; va_start(ap, f); mode_t md = va_arg(ap, mode_t); va_end(ap); REAL(openat64); return real(fd, map(a, m), f, md); }
P1(int, creat, mode_t)
P1(FILE *, fopen, const char *)
P1(FILE *, fopen64, const char *)
P1(int, stat, struct stat *)
P1(int, lstat, struct stat *)
P1(int, stat64, struct stat64 *)
P1(int, lstat64, struct stat64 *)
AT1(int, fstatat, struct stat *, int)
AT1(int, fstatat64, struct stat64 *, int)
int statx(int fd, const char *a, int f, unsigned int mask, struct statx *s) { char m[4096]; REAL(statx); return real(fd, map(a, m), f, mask, s); }
P1(int, access, int)
AT1(int, faccessat, int, int)
/* The runtime creates "a\b\c" as one folder of its parent: make the folders between too. */
int mkdir(const char *a, mode_t md)
{
    char m[4096]; REAL(mkdir);
    const char *p = map(a, m);
    if (p != a)
        for (char *s = m + 1; *s; s++)
            if (*s == '/' && s[1]) { *s = 0; real(m, md); *s = '/'; }
    return real(p, md);
}
P0(int, rmdir)
P0(int, unlink)
P2(int, rename)
P0(DIR *, opendir)
P1(int, chmod, mode_t)
P1(int, utime, const struct utimbuf *)
P1(int, utimes, const struct timeval *)
AT1(int, utimensat, const struct timespec *, int)
P1(char *, realpath, char *)
P2(int, symlink)
P2(int, link)
P1(int, truncate, off_t)
P0(int, chdir)
ssize_t readlink(const char *a, char *b, size_t c) { char m[4096]; REAL(readlink); return real(map(a, m), b, c); }
