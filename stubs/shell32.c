/* Stand-in for the Windows shell's recycle bin (shell32.dll), built as libshell32.so beside wat4.exe,
   where Mono finds it for "shell32.dll". Only the member the program calls: SHEmptyRecycleBinA empties
   this machine's desktop trash (the freedesktop Trash: $XDG_DATA_HOME/Trash, else
   ~/.local/share/Trash), the contents of its files/ and info/ folders. */
#define _XOPEN_SOURCE 500
#include <ftw.h>
#include <stdio.h>
#include <stdlib.h>

static int remove_entry(const char *path, const struct stat *status, int type, struct FTW *place)
{
    (void)status;
    (void)type;
    /* files/ and info/ themselves stay */
    return place->level > 0 ? remove(path) : 0;
}

int SHEmptyRecycleBinA(int window, const char *root_path, int flags)
{
    static const char *const folders[] = {"files", "info"};
    const char *data = getenv("XDG_DATA_HOME");
    char trash[4096];
    int i;

    (void)window;
    (void)root_path;
    (void)flags;
    for (i = 0; i < 2; i++) {
        if (data != NULL && *data != '\0')
            snprintf(trash, sizeof trash, "%s/Trash/%s", data, folders[i]);
        else
            snprintf(trash, sizeof trash, "%s/.local/share/Trash/%s", getenv("HOME"), folders[i]);
        nftw(trash, remove_entry, 16, FTW_DEPTH | FTW_PHYS);
    }
    return 0;
}
