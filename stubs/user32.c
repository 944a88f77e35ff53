/* Stand-in for DestroyIcon of Windows' user32, built into libuser32.so: under Mono the HICON that
   Bitmap.GetHicon returns is a libgdiplus image, so destroying the icon frees that image. */
extern int GdipDisposeImage(void *imagem);

int DestroyIcon(void *icone)
{
    return GdipDisposeImage(icone) == 0;
}
