/*
 * Stand-in for median32.dll, the native helper FrmTop declares (median_arr, add) and the
 * 実験2 tab's Button44 calls. Built as libmedian32stub.so; src/App.config maps median32.dll onto it.
 *
 * median_arr: a 3x3 median over the w x h buffer of 32-bit ARGB pixels at ptr, in place, taken
 * separately for R, G and B as Module1.func_median_arr32 does: only inner pixels change, the
 * one-pixel border keeps its colour, alpha becomes 255. Returns the number of pixels whose colour the median changed.
 * add: returns a + b.
 */
#include <stdint.h>
#include <stdlib.h>
#include <string.h>

static int median9(int *v)
{
    /* insertion sort of the nine values, the fifth is the median */
    for (int i = 1; i < 9; i++) {
        int x = v[i], j = i - 1;
        while (j >= 0 && v[j] > x) {
            v[j + 1] = v[j];
            j--;
        }
        v[j + 1] = x;
    }
    return v[4];
}

int median_arr(uint32_t *ptr, int w, int h)
{
    if (ptr == NULL || w < 3 || h < 3)
        return 0;
    size_t n = (size_t)w * (size_t)h;
    uint32_t *src = malloc(n * sizeof(uint32_t));
    if (src == NULL)
        return 0;
    memcpy(src, ptr, n * sizeof(uint32_t));
    int count = 0;
    for (int y = 1; y < h - 1; y++) {
        for (int x = 1; x < w - 1; x++) {
            int r[9], g[9], b[9], k = 0;
            for (int dy = -1; dy <= 1; dy++) {
                for (int dx = -1; dx <= 1; dx++) {
                    uint32_t c = src[(size_t)(y + dy) * w + (x + dx)];
                    r[k] = (c >> 16) & 0xFF;
                    g[k] = (c >> 8) & 0xFF;
                    b[k] = c & 0xFF;
                    k++;
                }
            }
            uint32_t m = 0xFF000000u | ((uint32_t)median9(r) << 16) |
                         ((uint32_t)median9(g) << 8) | (uint32_t)median9(b);
            if ((m & 0xFFFFFFu) != (src[(size_t)y * w + x] & 0xFFFFFFu))
                count++;
            ptr[(size_t)y * w + x] = m;
        }
    }
    free(src);
    return count;
}

int add(int a, int b)
{
    return a + b;
}
