/* Stand-in for the two functions of Windows' user32 that the scheduler's screens call to drag
 * their borderless windows (ReleaseCapture, then SendMessage with WM_NCLBUTTONDOWN). There is no
 * Windows window manager here to take the message: both succeed and do nothing, so the window
 * stays where it is. Mono finds this library through the dllmap in EventScheduler.dll.config. */
#include <stdint.h>

int ReleaseCapture(void) { return 1; }

int SendMessage(intptr_t hWnd, int msg, int wParam, int lParam) { return 0; }
