/* Stand-in for KERNEL32.dll's GetDriveType (no Windows drives here): an existing folder is
   a fixed drive, anything else has no root directory. */
#include <sys/stat.h>

#define DRIVE_NO_ROOT_DIR 1
#define DRIVE_FIXED 3

int GetDriveType(const char *lpRootPathName)
{
    struct stat st;
    if (lpRootPathName != 0 && stat(lpRootPathName, &st) == 0 && S_ISDIR(st.st_mode))
        return DRIVE_FIXED;
    return DRIVE_NO_ROOT_DIR;
}
