/* Stand-in for Windows' shell32.dll and ole32.dll, built as libshell32.so and
   libole32.so: the three calls that Module1 declares. The Favorites folder is
   $HOME/Favorites. */
#include <stdio.h>
#include <stdlib.h>
#include <sys/stat.h>

#define CSIDL_FAVORITES 6

int SHGetSpecialFolderLocation(int hwndOwner, int nFolder, int *pidl)
{
    if (nFolder != CSIDL_FAVORITES)
        return 1;
    *pidl = CSIDL_FAVORITES;
    return 0;
}

int SHGetPathFromIDListA(int pidl, char *pszPath)
{
    const char *home = getenv("HOME");
    if (pidl != CSIDL_FAVORITES || home == NULL)
        return 0;
    if (snprintf(pszPath, 255, "%s/Favorites", home) >= 255)
        return 0;
    mkdir(pszPath, 0777);
    return 1;
}

void CoTaskMemFree(int pv)
{
}
