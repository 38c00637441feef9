/* Shared by the document converter stand-ins (ConvertAgent.c, TiffMerge.c, pdf2image.c): they hand the work
   on to Debian's tools (Ghostscript, ImageMagick, libtiff's tools), run with fork/exec so that no text from
   a file name or a page header passes through a shell. Not a stand-in itself: the build compiles only *.c. */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <fcntl.h>
#include <unistd.h>
#include <sys/wait.h>

/* The client passes Windows-style paths ("C:\x" never, but "/usr/share/ZenroRel\faxdir\send\W1.tif"):
   backslashes become slashes. */
static inline void unix_path(char *dst, const char *src, size_t size)
{
    size_t i = 0;
    for (; src && src[i] && i + 1 < size; i++)
        dst[i] = src[i] == '\\' ? '/' : src[i];
    dst[i] = 0;
}

/* The lower-case extension of a path, without the dot ("" when there is none). */
static inline void path_ext(const char *path, char *ext, size_t size)
{
    const char *dot = strrchr(path, '.');
    size_t i = 0;
    if (dot && !strchr(dot, '/'))
        for (dot++; dot[i] && i + 1 < size; i++)
            ext[i] = (char)tolower((unsigned char)dot[i]);
    ext[i] = 0;
}

/* Runs argv[0] (found on PATH) with its output discarded; 0 when it exits with 0. */
static inline int run(char *const argv[])
{
    pid_t pid = fork();
    int status;
    if (pid < 0) return -1;
    if (pid == 0)
    {
        int nul = open("/dev/null", O_WRONLY);
        if (nul >= 0) { dup2(nul, 1); dup2(nul, 2); }
        execvp(argv[0], argv);
        _exit(127);
    }
    if (waitpid(pid, &status, 0) < 0) return -1;
    return WIFEXITED(status) ? WEXITSTATUS(status) : -1;
}
