/* Stand-in for kernel32.dll: Linux has no 8.3 names, so a path is its own short form. */
#include <string.h>
#include <unistd.h>

int GetShortPathName(const unsigned short *longPath, unsigned short *shortPath, int bufferLength)
{
    int length = 0;
    while (longPath[length])
        length++;
    char path[length + 1];
    for (int i = 0; i <= length; i++)
        path[i] = longPath[i];
    if (access(path, F_OK))
        return 0;
    if (bufferLength <= length)
        return length + 1;
    memcpy(shortPath, longPath, 2 * length + 2);
    return length;
}
