/*
 * Stand-in for user32.dll, which Help calls to bring the open guide's window forward
 * (ShowWindow, SetForegroundWindow). Under Mono on Linux the window manager, a host program,
 * raises windows; these answer as Windows does for a window that is there. The build makes
 * libuser32.so of it and MelviVik.exe.config maps user32.dll to that.
 */
int ShowWindow(void *hwnd, int nCmdShow)
{
    (void)hwnd;
    (void)nCmdShow;
    return 1;
}

int SetForegroundWindow(void *hwnd)
{
    (void)hwnd;
    return 1;
}
