/*
 * Stand-in for Windows' user32.dll, which Mono cannot have. Mono finds this library as
 * libuser32.so for DllImport("user32.dll"). It exports only DestroyIcon, the one call that
 * frmDetails makes. Built by src/TXTEVTVWR.vbproj and copied beside the exe.
 */

extern int GdipDisposeImage(void *image);

/*
 * Releases an icon handle made by Bitmap.GetHicon. Under Mono that handle is a libgdiplus image,
 * so releasing it is GdipDisposeImage. Non-zero on success, as the Windows call returns.
 */
int DestroyIcon(void *handle)
{
    return GdipDisposeImage(handle) == 0;
}
