/* STAND-IN for user32's SendMessageA where Windows isn't there (Mono on Linux). frmSearch calls
   it only to stop and restart the redraw of a panel while its lists are refilled; this one
   accepts the call and returns 0, as a window that handled WM_SETREDRAW does. The build compiles
   it to libuser32.so beside the library, where Mono looks for "user32". */
int SendMessageA(void *hWnd, int wMsg, int wParam, int lParam)
{
    return 0;
}
