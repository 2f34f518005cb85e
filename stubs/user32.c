/* Stand-in for user32.dll's PostMessage, which clsShutdown uses to send keys to a window.
 * Built as libuser32.so and found through LD_LIBRARY_PATH. It posts nothing: it prints one
 * line a call with the window handle, the message and the key code. */
#include <stdio.h>
#include <stdint.h>

int PostMessage(void *hwnd, int msg, intptr_t wparam, intptr_t lparam)
{
    printf("PostMessage hwnd=%p msg=%s key=%ld\n", hwnd,
           msg == 0x100 ? "WM_KEYDOWN" : msg == 0x101 ? "WM_KEYUP" : "other", (long)wparam);
    fflush(stdout);
    return 1;
}
