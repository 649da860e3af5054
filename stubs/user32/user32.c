/* Stand-in for the three user32 functions AVR Audio Guard declares, for machines without
   Windows. Built into libuser32.so beside the exe, where Mono looks first. Each returns
   success; SendMessageTimeoutA writes the message and parameters it got to stderr. */
#include <stdint.h>
#include <stdio.h>

int RegisterHotKey(void *hwnd, int id, int fsModifiers, int vk)
{
    return 1;
}

int UnregisterHotKey(void *hwnd, int id)
{
    return 1;
}

intptr_t SendMessageTimeoutA(void *hwnd, int msg, int wParam, int lParam, int fuFlags, int uTimeout, intptr_t *result)
{
    fprintf(stderr, "SendMessageTimeoutA hWnd=0x%lX msg=0x%X wParam=0x%X lParam=%d fuFlags=0x%X uTimeout=%d\n",
            (unsigned long)(uintptr_t)hwnd, msg, wParam, lParam, fuFlags, uTimeout);
    fflush(stderr);
    if (result)
        *result = 0;
    return 1;
}
