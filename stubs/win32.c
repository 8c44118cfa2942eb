/* Stand-in for the Windows DLL functions that Automatic System Cleaner calls: MoveFileExA and
   GetWindowsDirectoryA (kernel32), and SHEmptyRecycleBin (shell32). Built twice, as
   libkernel32.so and libshell32.so, which is where Mono looks for those DLLs. */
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
int MoveFileExA(const char *oldName, const char *newName, unsigned flags)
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

/* The Windows folder: the one that windir names, as on Windows, else C:\Windows on the drive
   that stands for C:. The length copied, or the size needed when the buffer is too small. */
unsigned GetWindowsDirectoryA(char *buffer, unsigned size)
{
    const char *dir = getenv("windir");
    size_t length;
    if (!dir)
        dir = "C:\\Windows";
    length = strlen(dir);
    if (length >= size)
        return length + 1;
    strcpy(buffer, dir);
    return length;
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
