/* Stand-in for Windows' winmm.dll, which this machine does not have: there is no sound device to
 * drive. Mono finds it as libwinmm.so on LD_LIBRARY_PATH. mciSendStringA writes each MCI command
 * string to standard error, so a run shows what would be played, and returns 0 (success). */
#include <stdio.h>

int mciSendStringA(const char *command, char *returnString, int returnLength, int callback)
{
    fprintf(stderr, "winmm: %s\n", command);
    return 0;
}
