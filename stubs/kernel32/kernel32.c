/* Stand-in for kernel32's GetShortPathName, which main_frm.DoUpdate calls: there are no short
   names here, so the path is handed back as it is. Mapped in through the dllmap of RDA.exe.config. */
#include <string.h>

int GetShortPathName(const char *path, char *shortPath, int shortPathLength)
{
    int length = (int)strlen(path);
    if (length >= shortPathLength)
        return length + 1;
    memcpy(shortPath, path, length + 1);
    return length;
}
