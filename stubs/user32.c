/* Stand-in for the user32 functions the program declares (a native Windows DLL, so this one
 * part is C), built into libuser32.so beside the program. Callarama's windows are plain files
 * in the folder that CALLARAMA_WINDOWS names (the temporary folder where it is unset): a window
 * exists while its file does, and each message posted to it is appended as "msg wParam lParam". */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>

static char windows[16][256]; /* titles of the windows found; a handle is its index + 1 */
static int found;

static void window_file(char *path, size_t size, const char *title)
{
    const char *dir = getenv("CALLARAMA_WINDOWS");
    if (!dir || !*dir) dir = getenv("TMPDIR");
    if (!dir || !*dir) dir = "/tmp";
    snprintf(path, size, "%s/%s", dir, title);
}

/* The same id for the same name in every process, in the range of registered messages. */
intptr_t RegisterWindowMessageA(const char *name)
{
    unsigned hash = 5381;
    if (!name || !*name) return 0;
    while (*name) hash = hash * 33 + (unsigned char)*name++;
    return 0xC000 + hash % 0x4000;
}

intptr_t FindWindowA(const char *class_name, const char *title)
{
    char path[4096];
    int i;
    (void)class_name;
    if (!title) return 0;
    window_file(path, sizeof path, title);
    if (access(path, F_OK) != 0) return 0;
    for (i = 0; i < found; i++)
        if (strcmp(windows[i], title) == 0) return i + 1;
    if (found == 16) return 0;
    snprintf(windows[found], sizeof windows[found], "%s", title);
    return ++found;
}

intptr_t PostMessageA(intptr_t hwnd, intptr_t msg, int wParam, int lParam)
{
    char path[4096];
    FILE *f;
    if (hwnd < 1 || hwnd > found) return 0;
    window_file(path, sizeof path, windows[hwnd - 1]);
    if (access(path, F_OK) != 0) return 0;
    f = fopen(path, "a");
    if (!f) return 0;
    fprintf(f, "%ld %d %d\n", (long)msg, wParam, lParam);
    fclose(f);
    return 1;
}

/* No window manager stands behind this stand-in to drag a window: nothing is done. */
int ReleaseCapture(void)
{
    return 1;
}

intptr_t SendMessageA(intptr_t hwnd, int msg, int wParam, int lParam)
{
    (void)hwnd; (void)msg; (void)wParam; (void)lParam;
    return 0;
}
