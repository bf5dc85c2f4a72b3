/* Stand-in for the Windows shell's ShellExecuteA (shell32.dll), which Mono cannot load; the
   program opens its web pages and its mail with it. App.config maps shell32.dll to this library.
   "open" hands the file, address or mailto: line to the desktop's opener, xdg-open. As
   ShellExecute does, it answers above 32 when the opener took it, and an error code otherwise. */
#include <spawn.h>
#include <string.h>
#include <strings.h>
#include <sys/wait.h>

extern char **environ;

#define SE_ERR_FNF 2
#define SE_ERR_NOASSOC 31

int ShellExecuteA(int hwnd, const char *operation, const char *file, const char *parameters,
                  const char *directory, int show)
{
    pid_t pid;
    int status;
    char *argv[] = {"xdg-open", (char *)file, NULL};

    if (file == NULL || (operation != NULL && strcasecmp(operation, "open") != 0))
        return SE_ERR_NOASSOC;
    if (posix_spawnp(&pid, "xdg-open", NULL, NULL, argv, environ) != 0)
        return SE_ERR_FNF;
    if (waitpid(pid, &status, 0) < 0 || !WIFEXITED(status) || WEXITSTATUS(status) != 0)
        return SE_ERR_NOASSOC;
    return 42;
}
