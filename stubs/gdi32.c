/* Stand-in for gdi32's BitBlt, the Windows DLL that this machine lacks.
 * Under Mono an HDC from Graphics.GetHdc is libgdiplus's graphics object, whose cairo_t
 * follows an int as its second field. The pixels of source and destination are combined
 * bit by bit for the three raster operations that Module1.vb declares, clipped to both. */
#include <cairo.h>
#include <cairo-xlib.h>
#include <stdint.h>

#define SRCCOPY 0x00CC0020
#define SRCAND 0x008800C6
#define SRCPAINT 0x00EE0086

typedef struct { int backend; cairo_t *ct; } Graphics;

static int size_of(cairo_surface_t *s, int *width, int *height)
{
    switch (cairo_surface_get_type(s)) {
    case CAIRO_SURFACE_TYPE_IMAGE:
        *width = cairo_image_surface_get_width(s);
        *height = cairo_image_surface_get_height(s);
        return 1;
    case CAIRO_SURFACE_TYPE_XLIB:
        *width = cairo_xlib_surface_get_width(s);
        *height = cairo_xlib_surface_get_height(s);
        return 1;
    default:
        return 0;
    }
}

/* Narrows [from, to) of the blit's own offsets to where pos + offset lies in [0, limit). */
static void clip(int pos, int limit, int *from, int *to)
{
    if (*from < -pos) *from = -pos;
    if (*to > limit - pos) *to = limit - pos;
}

/* Copies width x height pixels from (x, y) of source to (toX, toY) of target. */
static void copy(cairo_surface_t *target, int toX, int toY, cairo_surface_t *source, int x, int y,
                 int width, int height)
{
    cairo_t *ct = cairo_create(target);
    cairo_set_operator(ct, CAIRO_OPERATOR_SOURCE);
    cairo_set_source_surface(ct, source, toX - x, toY - y);
    cairo_rectangle(ct, toX, toY, width, height);
    cairo_fill(ct);
    cairo_destroy(ct);
    cairo_surface_flush(target);
}

int BitBlt(Graphics *hdc, int x, int y, int width, int height,
           Graphics *hdcSrc, int xSrc, int ySrc, int rop)
{
    cairo_surface_t *dest, *src, *destPixels, *srcPixels;
    int destWidth, destHeight, srcWidth, srcHeight, left = 0, top = 0, right = width, bottom = height;

    if (rop != SRCCOPY && rop != SRCAND && rop != SRCPAINT)
        return 0;
    dest = cairo_get_target(hdc->ct);
    src = cairo_get_target(hdcSrc->ct);
    if (!size_of(dest, &destWidth, &destHeight) || !size_of(src, &srcWidth, &srcHeight))
        return 0;
    clip(x, destWidth, &left, &right);
    clip(y, destHeight, &top, &bottom);
    clip(xSrc, srcWidth, &left, &right);
    clip(ySrc, srcHeight, &top, &bottom);
    if (left >= right || top >= bottom)
        return 1;
    width = right - left;
    height = bottom - top;

    destPixels = cairo_image_surface_create(CAIRO_FORMAT_ARGB32, width, height);
    srcPixels = cairo_image_surface_create(CAIRO_FORMAT_ARGB32, width, height);
    copy(destPixels, 0, 0, dest, x + left, y + top, width, height);
    copy(srcPixels, 0, 0, src, xSrc + left, ySrc + top, width, height);
    for (int row = 0; row < height; row++) {
        uint32_t *from = (uint32_t *) (cairo_image_surface_get_data(srcPixels) + row * cairo_image_surface_get_stride(srcPixels));
        uint32_t *to = (uint32_t *) (cairo_image_surface_get_data(destPixels) + row * cairo_image_surface_get_stride(destPixels));
        for (int col = 0; col < width; col++) {
            if (rop == SRCCOPY) to[col] = from[col];
            else if (rop == SRCAND) to[col] &= from[col];
            else to[col] |= from[col];
        }
    }
    cairo_surface_mark_dirty(destPixels);
    copy(dest, x + left, y + top, destPixels, 0, 0, width, height);
    cairo_surface_destroy(destPixels);
    cairo_surface_destroy(srcPixels);
    return 1;
}
