/* Stand-in for the two Windows DLL functions that Automatic System Cleaner calls: MoveFileExA
   (kernel32) and SHEmptyRecycleBin (shell32). Built twice, as libkernel32.so and libshell32.so,
   which is where Mono looks for those DLLs. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

static void slashes(char *path)
{
    for (; *path; path++)
        if (*path == '\\')
            *path = '/';
}

/* No restart comes here (the restart is the host's), so a delayed move is made at once.
   Nonzero on success, 0 on failure, as Windows returns. */
long MoveFileExA(const char *oldName, const char *newName, long flags)
{
    char *from = strdup(oldName), *to = strdup(newName);
    int ok;
    (void)flags;
    slashes(from);
    slashes(to);
    ok = rename(from, to) == 0;
    free(from);
    free(to);
    return ok;
}

/* Empties this machine's recycle bin, the freedesktop Trash, through trash-cli.
   0 (S_OK) on success. */
int SHEmptyRecycleBin(int hwnd, const char *rootPath, int flags)
{
    (void)hwnd;
    (void)rootPath;
    (void)flags;
    return system("trash-empty") == 0 ? 0 : 1;
}
