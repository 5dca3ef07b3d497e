/* Stand-in, on this machine, for the one call the program makes into Windows' user32.dll:
 * LoadCursorFromFile. Mono finds it as libuser32.so beside the program. It does not draw the file's
 * own image: for a file that holds a Windows cursor (a .cur, whose header reads 0, 0, 2, 0, or an
 * animated .ani, a "RIFF" file) it gives back X11's standard arrow cursor, made on its own
 * connection to the display, which Mono's Cursor accepts; for any other file it returns 0, as the
 * real call returns NULL. */
#include <stdio.h>
#include <string.h>
#include <X11/Xlib.h>
#include <X11/cursorfont.h>

/* Kept open: X frees a connection's cursors when the connection closes. */
static Display *display;

unsigned long LoadCursorFromFile(const char *path)
{
    char name[4096];
    unsigned char head[4];
    size_t length = 0;
    FILE *file;

    /* The program writes Windows paths: its backslashes are read as slashes. */
    for (; path[length] && length < sizeof name - 1; length++)
        name[length] = path[length] == '\\' ? '/' : path[length];
    name[length] = 0;
    file = fopen(name, "rb");
    if (!file)
        return 0;
    length = fread(head, 1, sizeof head, file);
    fclose(file);
    if (length < 4 || (memcmp(head, "\0\0\2\0", 4) != 0 && memcmp(head, "RIFF", 4) != 0))
        return 0;
    if (!display && !(display = XOpenDisplay(NULL)))
        return 0;
    Cursor cursor = XCreateFontCursor(display, XC_left_ptr);
    XFlush(display);
    return cursor;
}
