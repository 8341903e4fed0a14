/* Stand-in for shell32.dll's ExtractIconA, which Windows alone has; Mono loads this library as
 * libshell32.so for DllImport("shell32.dll"). It reads .ico files only, and an .ico file is one
 * icon, as the shell counts it: index -1 gives 1, index 0 an icon handle made by libgdiplus (the
 * handle that Icon.FromHandle takes) of the file's image at the large icon size, 32x32, or else of
 * the image nearest to it; any other index gives 0; a file that is not an icon gives 1. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <stdint.h>

typedef struct { unsigned int version; void *debug_callback; int suppress_thread; int suppress_codecs; } StartupInput;
extern int GdiplusStartup(uintptr_t *token, const StartupInput *input, void *output);
extern int GdipCreateBitmapFromFile(const uint16_t *filename, void **bitmap);
extern int GdipCreateHICONFromBitmap(void *bitmap, void **hicon);
extern int GdipDisposeImage(void *image);

static unsigned int read16(const unsigned char *p) { return p[0] | p[1] << 8; }
static unsigned int read32(const unsigned char *p) { return read16(p) | read16(p + 2) << 16; }

/* libgdiplus loads the first image of a file, so the chosen one is copied alone into a temp .ico. */
static void *load_icon(FILE *ico, const unsigned char *entry)
{
    unsigned int size = read32(entry + 8), offset = read32(entry + 12);
    unsigned char header[22] = { 0, 0, 1, 0, 1, 0 };
    char name[] = "/tmp/extracticonXXXXXX";
    uint16_t wname[sizeof name];
    void *bitmap = NULL, *hicon = NULL;
    unsigned char *data = malloc(size);
    int fd = mkstemp(name);
    FILE *out = fd < 0 ? NULL : fdopen(fd, "wb");

    memcpy(header + 6, entry, 12);
    header[18] = 22;
    if (data && out && fseek(ico, offset, SEEK_SET) == 0 && fread(data, 1, size, ico) == size) {
        fwrite(header, 1, sizeof header, out);
        fwrite(data, 1, size, out);
    }
    if (out)
        fclose(out);
    for (size_t i = 0; i < sizeof name; i++)
        wname[i] = (unsigned char)name[i];
    if (GdipCreateBitmapFromFile(wname, &bitmap) == 0) {
        GdipCreateHICONFromBitmap(bitmap, &hicon);
        GdipDisposeImage(bitmap);
    }
    if (fd >= 0)
        remove(name);
    free(data);
    return hicon;
}

void *ExtractIconA(int hInst, const char *file, int index)
{
    static uintptr_t token;
    unsigned char header[6], entry[16], best[16];
    void *result = (void *)1;
    FILE *ico = fopen(file, "rb");

    (void)hInst;
    if (!token) {
        StartupInput input = { 1, NULL, 0, 0 };
        GdiplusStartup(&token, &input, NULL);
    }
    if (!ico)
        return result;
    if (fread(header, 1, 6, ico) == 6 && read16(header) == 0 && read16(header + 2) == 1) {
        unsigned int count = read16(header + 4), distance = ~0u;
        /* A width of 0 in the directory stands for 256. */
        for (unsigned int i = 0; i < count && fread(entry, 1, 16, ico) == 16; i++) {
            int width = entry[0] ? entry[0] : 256;
            if ((unsigned int)abs(width - 32) < distance) {
                distance = abs(width - 32);
                memcpy(best, entry, 16);
            }
        }
        if (index == -1)
            result = (void *)1;
        else if (index == 0 && distance != ~0u)
            result = load_icon(ico, best);
        else
            result = NULL;
    }
    fclose(ico);
    return result;
}
