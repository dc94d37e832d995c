/*
 * Stand-in for the Windows DLLs user32 and shell32.dll that MainForm declares, built off Windows only.
 * There is no window to find, raise or activate here, so GetDesktopWindow, FindWindowA,
 * SetActiveWindow and SetWindowPos only answer success. ShellExecuteA does the real work: it
 * starts the program lpFile with the arguments in lpParameters, without waiting.
 */
#include <spawn.h>
#include <stdint.h>
#include <stdlib.h>
#include <string.h>

extern char **environ;

intptr_t GetDesktopWindow(void) { return 1; }

intptr_t FindWindowA(const char *lpClassName, const char *lpWindowName) { return 1; }

intptr_t SetActiveWindow(intptr_t hWnd) { return hWnd; }

int SetWindowPos(intptr_t hWnd, intptr_t hWndInsertAfter, int x, int y, int cx, int cy, int wFlags) { return 1; }

/* A copy of path with "\" turned into "/", as MONO_IOMAP does for the program's own paths. */
static char *unix_path(const char *path)
{
    char *copy = strdup(path ? path : "");
    for (char *c = copy; *c; c++)
        if (*c == '\\')
            *c = '/';
    return copy;
}

/*
 * Splits a command line in place into at most max arguments, as a Windows program's start-up code
 * does: blanks outside double quotes separate them, and the quotes are dropped.
 */
static int split_arguments(char *line, char **argv, int max)
{
    int argc = 0;
    char *out = line;
    char *c = line;
    while (argc < max) {
        while (*c == ' ' || *c == '\t')
            c++;
        if (!*c)
            break;
        argv[argc++] = out;
        int quoted = 0;
        for (; *c && (quoted || (*c != ' ' && *c != '\t')); c++) {
            if (*c == '"')
                quoted = !quoted;
            else
                *out++ = *c;
        }
        if (*c)
            c++;
        *out++ = '\0';
    }
    return argc;
}

/* Returns 42 when the program started, and 2 (file not found) when it could not. */
int ShellExecuteA(intptr_t hwnd, const char *lpOperation, const char *lpFile, const char *lpParameters,
                  const char *lpDirectory, int nShowCmd)
{
    char *file = unix_path(lpFile);
    char *parameters = unix_path(lpParameters);
    char *argv[64] = {file};
    argv[1 + split_arguments(parameters, argv + 1, 62)] = NULL;
    pid_t pid;
    int failed = posix_spawn(&pid, file, NULL, NULL, argv, environ);
    free(file);
    free(parameters);
    return failed ? 2 : 42;
}
