/* Stand-in for winmm.dll's mciSendStringA (no Windows multimedia here): writes the MCI
   command it was sent to standard error and reports success. */
#include <stdio.h>

int mciSendStringA(const char *lpstrCommand, char *lpstrReturnString, int uReturnLength, void *hwndCallback)
{
    fprintf(stderr, "mciSendString: %s\n", lpstrCommand);
    if (lpstrReturnString != NULL && uReturnLength > 0)
        lpstrReturnString[0] = '\0';
    return 0;
}
