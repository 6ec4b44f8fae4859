/* Stand-in for gdi32.dll: BitBlt with SRCCOPY. Under Mono, Graphics.GetHdc hands out libgdiplus's graphics object,
   which begins with its backend kind and its cairo context; the copy is made with cairo (already loaded by libgdiplus). */
#include <dlfcn.h>
#include <stddef.h>

typedef struct { int backend; void *ct; } Gfx;   /* head of libgdiplus's GpGraphics; backend 0 is cairo */

int BitBlt(void *dst, int x, int y, int w, int h, void *src, int xs, int ys, int rop) {
    static void *lib;
    Gfx *d = dst, *s = src;
    if (rop != 0xCC0020 || !d || !s || d->backend != 0 || s->backend != 0 || !d->ct || !s->ct) return 0;
    if (!lib && !(lib = dlopen("libcairo.so.2", RTLD_NOW | RTLD_NOLOAD)) && !(lib = dlopen("libcairo.so.2", RTLD_NOW))) return 0;
#define F(r, n, a) r (*n) a = (r (*) a) dlsym(lib, #n)
    F(void *, cairo_get_target, (void *)); F(void, cairo_surface_flush, (void *)); F(void, cairo_save, (void *));
    F(void, cairo_restore, (void *)); F(void, cairo_identity_matrix, (void *)); F(void, cairo_reset_clip, (void *));
    F(void, cairo_set_operator, (void *, int)); F(void, cairo_set_source_surface, (void *, void *, double, double));
    F(void, cairo_rectangle, (void *, double, double, double, double)); F(void, cairo_fill, (void *));
    if (!cairo_get_target || !cairo_fill) return 0;
    void *from = cairo_get_target(s->ct);
    cairo_surface_flush(from);
    cairo_save(d->ct); cairo_identity_matrix(d->ct); cairo_reset_clip(d->ct);
    cairo_set_operator(d->ct, 1);                         /* CAIRO_OPERATOR_SOURCE */
    cairo_set_source_surface(d->ct, from, x - xs, y - ys);
    cairo_rectangle(d->ct, x, y, w, h); cairo_fill(d->ct);
    cairo_restore(d->ct);
    cairo_surface_flush(cairo_get_target(d->ct));
    return 1;
}
