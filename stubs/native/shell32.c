/* Stand-in for shell32.dll's SHGetFileInfoA (no Windows shell here): hands back a blank
   icon of the size asked, as a GDI+ bitmap, which is what Mono's Icon.FromHandle takes. */
#include <stddef.h>

typedef struct {
    void *hIcon;
    int iIcon;
    int dwAttributes;
    char szDisplayName[260];
    char szTypeName[80];
} SHFILEINFOA;

int GdipCreateBitmapFromScan0(int width, int height, int stride, int format, void *scan0, void **bitmap);

#define SHGFI_ICON 0x100
#define SHGFI_SMALLICON 0x1
#define PIXELFORMAT_32BPP_ARGB 0x26200A

int SHGetFileInfoA(const char *pszPath, int dwFileAttributes, SHFILEINFOA *psfi, int cbFileInfo, int uFlags)
{
    int size = (uFlags & SHGFI_SMALLICON) ? 16 : 32;
    void *bitmap = NULL;
    if (!(uFlags & SHGFI_ICON) || GdipCreateBitmapFromScan0(size, size, 0, PIXELFORMAT_32BPP_ARGB, NULL, &bitmap) != 0)
        return 0;
    psfi->hIcon = bitmap;
    return 1;
}
