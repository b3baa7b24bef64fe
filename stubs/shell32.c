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

/* user32, which makes the icons; the caller destroys each with DestroyIcon. */
void *CreateIcon(void *, int32_t, int32_t, uint8_t, uint8_t, const uint8_t *, const uint8_t *);

static APPBARDATA bar;      /* the one registered appbar */
static int registered;

intptr_t SHGetFileInfo(const char *path, uint32_t attrs, SHFILEINFO *info, uint32_t size, uint32_t flags)
{
    static uint8_t mask[16 * 16 / 8], pixels[16 * 16 * 4];     /* transparent */
    fprintf(stderr, "SHGetFileInfo(\"%s\", 0x%x, %u, 0x%x)\n", path, attrs, size, flags);
    memset(info, 0, sizeof *info);
    /* a blank 16x16 icon, 32 bits ARGB */
    if (!(info->hIcon = CreateIcon(NULL, 16, 16, 1, 32, mask, pixels)))
        return 0;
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
