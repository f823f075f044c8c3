/* Stands in for the Windows shell32.dll function that the parts call through Declare (ShellExecuteA).
   Built to libshell32.so beside the programs, where Mono finds it for Lib "shell32.dll". */
#include <spawn.h>
#include <stdint.h>
#include <strings.h>
#include <unistd.h>

extern char **environ;

/* "open" hands the file to the desktop's opener (xdg-open). Returns more than 32 on success,
   2 when the file is missing, 31 when nothing can open it. */
int ShellExecuteA(int hwnd, const char *op, const char *file, const char *params, const char *dir, int show)
{
    char *argv[3];
    pid_t pid;
    (void)hwnd; (void)params; (void)dir; (void)show;
    if (file == NULL || access(file, F_OK) != 0) return 2;
    if (op != NULL && strcasecmp(op, "open") != 0) return 31;
    argv[0] = "xdg-open"; argv[1] = (char *)file; argv[2] = NULL;
    return posix_spawnp(&pid, "xdg-open", NULL, NULL, argv, environ) == 0 ? 42 : 31;
}
