/* Stand-in for Windows' user32.dll: the calls the menu bar makes, built as libuser32.so.
   Each call writes one line to stderr naming itself and its arguments. */
#include <X11/Xlib.h>
#include <stdint.h>
#include <stdio.h>
#include <string.h>

typedef struct { int32_t left, top, right, bottom; } RECT;

enum { SM_CXSCREEN, SM_CYSCREEN };
enum { SW_HIDE = 0 };
enum { GR_GDIOBJECTS, GR_USEROBJECTS };
#define PROGMAN 0x10010     /* the desktop window's handle */

/* libgdiplus, whose image handles Mono's Icon.FromHandle takes as icons. */
int GdipCreateBitmapFromScan0(int, int, int, int, void *, void **);
int GdipCreateHICONFromBitmap(void *, void **);
int GdipDisposeImage(void *);

static int progmanVisible = 1;
static uint32_t icons;      /* icons made by CreateIcon and not yet destroyed */

/* Takes 32-bit ARGB pixels; the AND mask is left out, since the alpha channel masks them. */
void *CreateIcon(void *instance, int32_t width, int32_t height, uint8_t planes, uint8_t bitsPixel,
                 const uint8_t *andBits, const uint8_t *xorBits)
{
    void *bmp = NULL, *icon = NULL;
    fprintf(stderr, "CreateIcon(%d, %d, %d, %d)\n", width, height, planes, bitsPixel);
    if (bitsPixel != 32 || GdipCreateBitmapFromScan0(width, height, width * 4, 0x26200A, (void *)xorBits, &bmp))
        return NULL;
    if (GdipCreateHICONFromBitmap(bmp, &icon) == 0) icons++;
    GdipDisposeImage(bmp);
    return icon;
}

int32_t DestroyIcon(void *icon)
{
    fprintf(stderr, "DestroyIcon(%p)\n", icon);
    if (!icon || GdipDisposeImage(icon)) return 0;
    icons--;
    return 1;
}

/* Icons are user objects; this process holds no GDI objects of its own. */
uint32_t GetGuiResources(intptr_t process, uint32_t flags)
{
    fprintf(stderr, "GetGuiResources(%ld, %u)\n", (long)process, flags);
    return flags == GR_USEROBJECTS ? icons : 0;
}

int32_t FindWindowExA(int32_t parent, int32_t after, const char *cls, const char *title)
{
    fprintf(stderr, "FindWindowExA(%d, %d, \"%s\", \"%s\")\n", parent, after, cls ? cls : "", title ? title : "");
    return cls && strcmp(cls, "Progman") == 0 ? PROGMAN : 0;
}

/* Returns whether the window was visible before, as Windows does. */
int32_t ShowWindow(int32_t hwnd, int32_t cmd)
{
    int32_t was;
    fprintf(stderr, "ShowWindow(%d, %d)\n", hwnd, cmd);
    if (hwnd != PROGMAN) return 0;
    was = progmanVisible;
    progmanVisible = cmd != SW_HIDE;
    return was;
}

int32_t SetRect(RECT *rc, int32_t left, int32_t top, int32_t right, int32_t bottom)
{
    fprintf(stderr, "SetRect(%d, %d, %d, %d)\n", left, top, right, bottom);
    rc->left = left; rc->top = top; rc->right = right; rc->bottom = bottom;
    return 1;
}

int32_t GetSystemMetrics(int32_t index)
{
    static Display *display;
    fprintf(stderr, "GetSystemMetrics(%d)\n", index);
    if (!display && !(display = XOpenDisplay(NULL))) return 0;
    switch (index) {
    case SM_CXSCREEN: return DisplayWidth(display, DefaultScreen(display));
    case SM_CYSCREEN: return DisplayHeight(display, DefaultScreen(display));
    default: return 0;
    }
}

int32_t SetWindowPos(int32_t hwnd, int32_t after, int32_t x, int32_t y, int32_t cx, int32_t cy, int32_t flags)
{
    fprintf(stderr, "SetWindowPos(%d, %d, %d, %d, %d, %d, 0x%x)\n", hwnd, after, x, y, cx, cy, flags);
    return 1;
}
