/* Stand-in for Windows' shell32.dll: the calls the menu bar makes, built as libshell32.so.
   Each call writes one line to stderr naming itself and its arguments. */
#include <stdint.h>
#include <stdio.h>
#include <string.h>

typedef struct { void *hIcon; int32_t iIcon; uint32_t dwAttributes; char szDisplayName[260]; char szTypeName[80]; } SHFILEINFO;
typedef struct { int32_t left, top, right, bottom; } RECT;
/* APPBARDATA as the VB declaration lays it out: every field 4 bytes. */
typedef struct { int32_t cbSize, hWnd, uCallbackMessage, uEdge; RECT rc; int32_t lParam; } APPBARDATA;

enum { ABM_NEW, ABM_REMOVE, ABM_QUERYPOS, ABM_SETPOS };

/* libgdiplus, whose image handles Mono's Icon.FromHandle takes. */
int GdipCreateBitmapFromScan0(int, int, int, int, void *, void **);
int GdipCreateHICONFromBitmap(void *, void **);
int GdipDisposeImage(void *);

static APPBARDATA bar;      /* the one registered appbar */
static int registered;

intptr_t SHGetFileInfo(const char *path, uint32_t attrs, SHFILEINFO *info, uint32_t size, uint32_t flags)
{
    void *bmp = NULL, *icon = NULL;
    fprintf(stderr, "SHGetFileInfo(\"%s\", 0x%x, %u, 0x%x)\n", path, attrs, size, flags);
    memset(info, 0, sizeof *info);
    /* a blank 16x16 icon, 32 bits ARGB */
    if (GdipCreateBitmapFromScan0(16, 16, 0, 0x26200A, NULL, &bmp) || GdipCreateHICONFromBitmap(bmp, &icon))
        return 0;
    GdipDisposeImage(bmp);
    info->hIcon = icon;
    snprintf(info->szDisplayName, sizeof info->szDisplayName, "%s", strrchr(path, '\\') ? strrchr(path, '\\') + 1 : path);
    return 1;
}

int32_t SHAppBarMessage(uint32_t msg, APPBARDATA *data)
{
    fprintf(stderr, "SHAppBarMessage(%u, hWnd=%d, edge=%d, rc=%d,%d,%d,%d)\n", msg, data->hWnd, data->uEdge,
            data->rc.left, data->rc.top, data->rc.right, data->rc.bottom);
    switch (msg) {
    case ABM_NEW:
        if (registered) return 0;
        registered = 1;
        bar = *data;
        return 1;
    case ABM_REMOVE:
        registered = 0;
        return 1;
    case ABM_QUERYPOS:   /* no other bar holds the edge: the proposal stands */
        return registered;
    case ABM_SETPOS:
        if (!registered) return 0;
        bar.uEdge = data->uEdge;
        bar.rc = data->rc;
        return 1;
    default:
        return registered;
    }
}

int32_t ShellExecuteA(int32_t hwnd, const char *op, const char *file, const char *params, const char *dir, int32_t show)
{
    fprintf(stderr, "ShellExecuteA(%d, \"%s\", \"%s\", \"%s\", \"%s\", %d)\n", hwnd, op ? op : "", file ? file : "",
            params ? params : "", dir ? dir : "", show);
    return 33;
}
