/* Stand-in for the Windows user32.dll, built as libuser32.so beside the program so that Mono
   finds it. Only the functions the program calls are here; each appends its name and arguments
   to the log that WINAPI_STUB_LOG names and reports success. */
#include <stdarg.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>

static void stub_log(const char *format, ...)
{
    const char *path = getenv("WINAPI_STUB_LOG");
    FILE *log;
    va_list args;
    if (path == NULL || (log = fopen(path, "a")) == NULL)
        return;
    va_start(args, format);
    vfprintf(log, format, args);
    va_end(args);
    fputc('\n', log);
    fclose(log);
}

int SetCursorPos(int x, int y)
{
    stub_log("SetCursorPos %d %d", x, y);
    return 1;
}

void mouse_event(uint32_t flags, uint32_t dx, uint32_t dy, int32_t data, intptr_t extra)
{
    stub_log("mouse_event %u %u %u %d", flags, dx, dy, data);
}

int SetForegroundWindow(intptr_t hwnd)
{
    stub_log("SetForegroundWindow %ld", (long)hwnd);
    return 1;
}

int ShowWindowAsync(intptr_t hwnd, int show)
{
    stub_log("ShowWindowAsync %ld %d", (long)hwnd, show);
    return 1;
}

int ShowWindow(intptr_t hwnd, int show)
{
    stub_log("ShowWindow %ld %d", (long)hwnd, show);
    return 1;
}

/* Declared Auto: Mono passes the strings as UTF-8. No window is known here, so the handle is 0. */
intptr_t FindWindow(const char *class_name, const char *window_name)
{
    stub_log("FindWindow %s %s", class_name ? class_name : "(null)", window_name ? window_name : "(null)");
    return 0;
}
