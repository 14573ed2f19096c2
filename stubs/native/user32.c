/* Stand-in for user32.dll's DestroyIcon (no Windows here): the icons that the shell32
   stand-in hands out are GDI+ bitmaps, so destroying one disposes that bitmap. */
int GdipDisposeImage(void *image);

int DestroyIcon(void *hIcon)
{
    return hIcon != 0 && GdipDisposeImage(hIcon) == 0;
}
