/* Stand-in for the Win32 gdi32.dll DeleteObject that 005's cls_Cursor_Creator calls on the bitmap handles
   of Bitmap.GetHbitmap. Under Mono such a handle is a libgdiplus image, so deleting it disposes that image
   (GdipDisposeImage in the libgdiplus already loaded); answers nonzero on success, 0 otherwise, as Windows does.
   Mono's own config sends "gdi32.dll" to libgdiplus, which has no DeleteObject: dllmap.config maps it here. */
#include <dlfcn.h>

int DeleteObject(void *hObject)
{
    void *gdiplus = dlopen("libgdiplus.so.0", RTLD_LAZY | RTLD_NOLOAD);
    int (*GdipDisposeImage)(void *) = gdiplus ? (int (*)(void *))dlsym(gdiplus, "GdipDisposeImage") : 0;
    int ok = hObject && GdipDisposeImage && GdipDisposeImage(hObject) == 0;
    if (gdiplus) dlclose(gdiplus);
    return ok;
}
