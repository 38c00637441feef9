/* Stand-in for winmm.dll's PlaySound (Windows only), the one entry point the project calls.
   It hands the sound file to a Debian player (aplay from alsa-utils, else paplay from
   pulseaudio-utils) found on PATH, and returns the failure (0) when there is none.
   Built into libwinmm.so, which Mono finds beside the assemblies for "winmm.dll". */
#include <spawn.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>
#include <sys/wait.h>

#define SND_ASYNC 0x1
#define SND_FILENAME 0x20000

extern char **environ;

/* 1 when an executable named name is in one of PATH's folders. */
static int on_path(const char *name)
{
    const char *path = getenv("PATH");
    char dir[4096];
    while (path && *path) {
        size_t n = strcspn(path, ":");
        if (n > 0 && n + strlen(name) + 2 < sizeof dir) {
            memcpy(dir, path, n);
            dir[n] = '/';
            strcpy(dir + n + 1, name);
            if (access(dir, X_OK) == 0) return 1;
        }
        path += n;
        if (*path == ':') path++;
    }
    return 0;
}

/* Plays the file pszSound (SND_FILENAME); with SND_ASYNC it returns once the player has started,
   otherwise when it has finished. Returns 1 on success, 0 on failure. */
int PlaySound(const char *pszSound, int hmod, int fdwSound)
{
    static const char *players[] = { "aplay", "paplay" };
    const char *player = NULL;
    char *argv[3];
    pid_t pid;
    int i, status;
    (void)hmod;
    if (!pszSound || !(fdwSound & SND_FILENAME) || access(pszSound, R_OK) != 0) return 0;
    for (i = 0; i < 2 && !player; i++)
        if (on_path(players[i])) player = players[i];
    if (!player) return 0;
    argv[0] = (char *)player;
    argv[1] = (char *)pszSound;
    argv[2] = NULL;
    if (posix_spawnp(&pid, player, NULL, NULL, argv, environ) != 0) return 0;
    if (fdwSound & SND_ASYNC) return 1;
    if (waitpid(pid, &status, 0) < 0) return 0;
    return WIFEXITED(status) && WEXITSTATUS(status) == 0;
}
