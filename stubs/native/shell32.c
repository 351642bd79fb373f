/* Stand-in for the Windows shell's ShellExecuteA (shell32.dll): hands the file or address to the
 * browser command named by the BROWSER environment variable (default xdg-open; words split on
 * blanks, the file added as the last argument) and returns a value above 32 when the command was
 * started, 2 (file not found) when it could not be. */
#include <pthread.h>
#include <spawn.h>
#include <stdint.h>
#include <stdlib.h>
#include <string.h>
#include <sys/wait.h>

extern char **environ;

static void *reap(void *pid)
{
    waitpid((pid_t)(intptr_t)pid, NULL, 0);
    return NULL;
}

int ShellExecuteA(int hwnd, const char *operation, const char *file, const char *parameters,
                  const char *directory, int showCmd)
{
    const char *browser = getenv("BROWSER");
    char command[1024];
    char *argv[18];
    int argc = 0;
    pid_t pid;
    pthread_t reaper;

    if (browser == NULL || *browser == '\0')
        browser = "xdg-open";
    strncpy(command, browser, sizeof command - 1);
    command[sizeof command - 1] = '\0';
    for (char *word = strtok(command, " \t"); word != NULL && argc < 16; word = strtok(NULL, " \t"))
        argv[argc++] = word;
    argv[argc++] = (char *)file;
    argv[argc] = NULL;

    if (posix_spawnp(&pid, argv[0], NULL, NULL, argv, environ) != 0)
        return 2;
    if (pthread_create(&reaper, NULL, reap, (void *)(intptr_t)pid) == 0)
        pthread_detach(reaper);
    return 42;
}
