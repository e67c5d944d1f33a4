/* Stand-in for the webcam: Video for Windows' avicap32 and user32's SendMessageA, with only
 * what iCam.vb calls. It is no device and no renderer: no preview is drawn, and its frames are
 * blank pictures. Built as libavicap32.so and libuser32.so, which Mono loads for iCam's
 * Declare statements from LD_LIBRARY_PATH.
 * The devices are named by PROCAM_STUB_CAMERAS, names separated by ';' (unset: one device,
 * "Stand-in camera"). */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>

#define WM_USER 0x400
#define FRAME_WIDTH 160
#define FRAME_HEIGHT 120
#define FRAME_BYTES (FRAME_WIDTH * FRAME_HEIGHT * 3)

static int window;             /* handle of the capture window, 0 before there is one */
static int connected = -1;     /* index of the connected device */
static int rate = 15;          /* milliseconds between frames */
static int recording;
static struct timespec recordStart;

/* Copies the name of device index into name (at most size bytes); returns 0 where there is none. */
static int deviceName(int index, char *name, int size) {
    const char *list = getenv("PROCAM_STUB_CAMERAS");
    if (!list) list = "Stand-in camera";
    for (int i = 0; *list; ) {
        size_t length = strcspn(list, ";");
        if (length > 0 && i++ == index) {
            if (name && size > 0) snprintf(name, size, "%.*s", (int)length, list);
            return 1;
        }
        list += length + (list[length] == ';');
    }
    return 0;
}

int capGetDriverDescriptionA(short index, char *name, int cbName, char *ver, int cbVer) {
    if (!deviceName(index, name, cbName)) return 0;
    if (ver && cbVer > 0) snprintf(ver, cbVer, "1.0");
    return 1;
}

int capCreateCaptureWindowA(const char *title, int style, int x, int y, int width, short height,
                            int parent, int id) {
    connected = -1;
    recording = 0;
    return ++window;
}

static void put16(FILE *f, int v) { fputc(v & 0xFF, f); fputc((v >> 8) & 0xFF, f); }
static void put32(FILE *f, unsigned v) { put16(f, v & 0xFFFF); put16(f, v >> 16); }
static void putTag(FILE *f, const char *tag) { fwrite(tag, 1, 4, f); }

static unsigned char pixels[FRAME_BYTES]; /* a blank frame */

static void putBitmapInfo(FILE *f) {
    put32(f, 40); put32(f, FRAME_WIDTH); put32(f, FRAME_HEIGHT); put16(f, 1); put16(f, 24);
    put32(f, 0); put32(f, FRAME_BYTES); put32(f, 2835); put32(f, 2835); put32(f, 0); put32(f, 0);
}

static int saveDib(const char *path) {
    FILE *f = fopen(path, "wb");
    if (!f) return 0;
    fwrite("BM", 1, 2, f);
    put32(f, 54 + FRAME_BYTES); put32(f, 0); put32(f, 54);
    putBitmapInfo(f);
    fwrite(pixels, 1, FRAME_BYTES, f);
    return fclose(f) == 0;
}

/* An uncompressed AVI of count frames, each shown for rate milliseconds. */
static int saveAvi(const char *path, int count) {
    FILE *f = fopen(path, "wb");
    if (!f) return 0;
    unsigned chunk = 8 + FRAME_BYTES, movi = 4 + count * chunk, idx = 16 * count;
    unsigned hdrl = 4 + 64 + 12 + 64 + 48;
    putTag(f, "RIFF"); put32(f, 4 + 8 + hdrl + 8 + movi + 8 + idx); putTag(f, "AVI ");
    putTag(f, "LIST"); put32(f, hdrl); putTag(f, "hdrl");
    putTag(f, "avih"); put32(f, 56);
    put32(f, rate * 1000); put32(f, FRAME_BYTES * 1000 / rate); put32(f, 0); put32(f, 0x10);
    put32(f, count); put32(f, 0); put32(f, 1); put32(f, chunk);
    put32(f, FRAME_WIDTH); put32(f, FRAME_HEIGHT); for (int i = 0; i < 4; i++) put32(f, 0);
    putTag(f, "LIST"); put32(f, 4 + 64 + 48); putTag(f, "strl");
    putTag(f, "strh"); put32(f, 56); putTag(f, "vids"); putTag(f, "DIB ");
    put32(f, 0); put32(f, 0); put32(f, 0); put32(f, rate * 1000); put32(f, 1000000);
    put32(f, 0); put32(f, count); put32(f, chunk); put32(f, 0xFFFFFFFF); put32(f, 0);
    put16(f, 0); put16(f, 0); put16(f, FRAME_WIDTH); put16(f, FRAME_HEIGHT);
    putTag(f, "strf"); put32(f, 40); putBitmapInfo(f);
    putTag(f, "LIST"); put32(f, movi); putTag(f, "movi");
    for (int i = 0; i < count; i++) {
        putTag(f, "00db"); put32(f, FRAME_BYTES); fwrite(pixels, 1, FRAME_BYTES, f);
    }
    putTag(f, "idx1"); put32(f, idx);
    for (int i = 0; i < count; i++) {
        putTag(f, "00db"); put32(f, 0x10); put32(f, 4 + i * chunk); put32(f, FRAME_BYTES);
    }
    return fclose(f) == 0;
}

static long elapsedMs(void) {
    struct timespec now;
    clock_gettime(CLOCK_MONOTONIC, &now);
    return (now.tv_sec - recordStart.tv_sec) * 1000 + (now.tv_nsec - recordStart.tv_nsec) / 1000000;
}

int SendMessageA(int hwnd, int msg, short wParam, const char *lParam) {
    if (hwnd == 0 || hwnd != window) return 0;
    if (msg == WM_USER + 10) {                       /* DRIVER_CONNECT */
        if (!deviceName(wParam, NULL, 0)) return 0;
        connected = wParam;
        return 1;
    }
    if (connected < 0) return 0;
    switch (msg) {
    case WM_USER + 11:                               /* DRIVER_DISCONNECT */
        connected = -1;
        recording = 0;
        return 1;
    case WM_USER + 52:                               /* SET_PREVIEWRATE */
        if (wParam <= 0) return 0;
        rate = wParam;
        return 1;
    case WM_USER + 50:                               /* SET_PREVIEW */
        return 1;
    case WM_USER + 25:                               /* FILE_SAVEDIB */
        return lParam && saveDib(lParam);
    case WM_USER + 62:                               /* SEQUENCE */
        clock_gettime(CLOCK_MONOTONIC, &recordStart);
        recording = 1;
        return 1;
    case WM_USER + 23: {                             /* FILE_SAVEAS */
        if (!recording || !lParam) return 0;
        long count = elapsedMs() / rate;
        if (!saveAvi(lParam, count < 1 ? 1 : (int)count)) return 0;
        recording = 0;
        return 1;
    }
    }
    return 0;
}
