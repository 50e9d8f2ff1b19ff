/* Stand-in for Windows' user32.dll (see the README), built as libuser32.so, which Mono finds for
   DllImport("user32.dll") in a folder named by LD_LIBRARY_PATH. It has the two functions the
   program imports for its window drag (Form1_MouseDown), with the program's signatures. Each
   prints its call on standard output; nothing moves, the window manager is not rebuilt. */
#include <stdint.h>
#include <stdio.h>

void ReleaseCapture(void)
{
    printf("user32: ReleaseCapture\n");
    fflush(stdout);
}

void *SendMessage(void *hWnd, int msg, int wParam, int lParam)
{
    printf("user32: SendMessage %ld &H%X &H%X %d\n", (long)(intptr_t)hWnd, msg, wParam, lParam);
    fflush(stdout);
    return 0;
}
