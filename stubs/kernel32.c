/* Stand-in for kernel32, the Windows loader: only LoadLibraryA and FreeLibrary, the two calls
   LicenseRequest makes. A handle is the library's file held open; the program only checks that
   the library is there. */
#include <fcntl.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>

int LoadLibraryA(const char *fileName)
{
    char *path = strdup(fileName);
    char *c;
    int fd;

    for (c = path; *c; c++)
        if (*c == '\\')
            *c = '/';
    fd = open(path, O_RDONLY);
    free(path);
    return fd + 1; /* no file (-1) gives 0 */
}

int FreeLibrary(int hLibModule)
{
    return hLibModule != 0 && close(hLibModule - 1) == 0;
}
