/* Stand-in for the Windows shell's hand-off of an address to the default browser, which Debian's
   Mono 6.8 lost: Process.Start(url) looks the address up as a program, then finds xdg-open on
   PATH and gives up without running it. Preloaded into mono, this library lets that look-up find
   a path that holds "://" as a regular executable, and at execve runs the first xdg-open on PATH
   with the address, from its scheme on. Every other path goes to libc unchanged. */
#define _GNU_SOURCE
#include <ctype.h>
#include <dlfcn.h>
#include <string.h>
#include <sys/stat.h>
#include <unistd.h>

/* The address in a path such as "/work/http://host/page", or NULL where it holds none. */
static const char *address(const char *path) {
    const char *scheme = path ? strstr(path, "://") : NULL;
    if (scheme == NULL) return NULL;
    while (scheme > path && (isalnum((unsigned char)scheme[-1]) || strchr("+-.", scheme[-1]))) scheme--;
    return scheme;
}

int access(const char *path, int mode) {
    static int (*real)(const char *, int);
    if (address(path)) return 0;
    if (real == NULL) real = dlsym(RTLD_NEXT, "access");
    return real(path, mode);
}

int stat(const char *path, struct stat *buf) {
    static int (*real)(const char *, struct stat *);
    if (address(path)) {
        memset(buf, 0, sizeof *buf);
        buf->st_mode = S_IFREG | 0755;
        return 0;
    }
    if (real == NULL) real = dlsym(RTLD_NEXT, "stat");
    return real(path, buf);
}

int execve(const char *path, char *const argv[], char *const envp[]) {
    static int (*real)(const char *, char *const[], char *const[]);
    const char *url = address(path);
    if (url) {
        char *const browser[] = {"xdg-open", (char *)url, NULL};
        return execvpe("xdg-open", browser, envp);
    }
    if (real == NULL) real = dlsym(RTLD_NEXT, "execve");
    return real(path, argv, envp);
}
