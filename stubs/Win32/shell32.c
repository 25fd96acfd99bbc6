/* Stand-in for shell32's SHGetFileInfo under Mono (dllmap.config maps it here; stubs/Stubs.targets builds it next to
   each part as libshell32stub.so). There are no shell icons here: asked for an icon (SHGFI_ICON), it hands back a
   plain white 16x16 one and returns 1; otherwise it returns 0 and fills nothing. Under Mono's libgdiplus an HICON is a
   GpBitmap*, which Icon.FromHandle copies, so one bitmap is made once and kept (DestroyIcon does nothing). */
#include <dlfcn.h>
#include <stdint.h>

#define SHGFI_ICON 0x100
#define PixelFormat32bppARGB 0x26200A

typedef int (*GdipCreateBitmapFromScan0_t)(int width, int height, int stride, int format, void *scan0, void **bitmap);

static void *icon;
static uint32_t pixels[16 * 16]; /* 32bpp ARGB, kept: the bitmap uses this memory */

/* info points at SHFILEINFO, whose first field is hIcon; the rest is left as the caller set it. */
intptr_t SHGetFileInfo(const void *path, uint32_t attributes, void **info, uint32_t size, uint32_t flags)
{
    if (!(flags & SHGFI_ICON) || !info)
        return 0;
    if (!icon) {
        for (int i = 0; i < 16 * 16; i++)
            pixels[i] = 0xFFFFFFFF;
        void *gdiplus = dlopen("libgdiplus.so.0", RTLD_LAZY);
        GdipCreateBitmapFromScan0_t create = gdiplus ? (GdipCreateBitmapFromScan0_t)dlsym(gdiplus, "GdipCreateBitmapFromScan0") : 0;
        if (!create || create(16, 16, 16 * 4, PixelFormat32bppARGB, pixels, &icon) != 0)
            return 0;
    }
    *info = icon;
    return 1;
}
