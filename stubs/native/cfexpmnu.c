/* Stand-in for cfexpmnu.dll, the Windows shell's context-menu helper: no shell menu here, so
   it writes the path it was given to standard error and reports success. */
#include <stdio.h>

int DoExplorerMenu(void *hWnd, const char *sFilePath, int x, int y)
{
    fprintf(stderr, "DoExplorerMenu: %s\n", sFilePath);
    return 1;
}
