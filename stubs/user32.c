/* Stand-in for Windows' user32 MoveWindow, which the launcher calls to place the game's window.
   Built as libuser32.so and found through LD_LIBRARY_PATH; it prints what it was given. */
#include <stdio.h>

int MoveWindow(void *hWnd, int x, int y, int width, int height, int repaint)
{
    printf("MoveWindow %p %d,%d %dx%d repaint=%d\n", hWnd, x, y, width, height, repaint);
    fflush(stdout);
    return 1;
}
