/* Stand-in for Windows' gdi32 (AddFontResourceA only), for Mono on Linux: the program's app.config maps
   gdi32 to this library. It hands the font file to fontconfig for this process. */
#include <stdlib.h>
#include <string.h>

int FcConfigAppFontAddFile(void *config, const unsigned char *file);

long AddFontResourceA(const char *fileName)
{
    char *path = strdup(fileName), *c;
    long added;
    for (c = path; *c; c++)
        if (*c == '\\') *c = '/';
    added = FcConfigAppFontAddFile(NULL, (const unsigned char *)path) ? 1 : 0;
    free(path);
    return added;
}
