/* Native stand-in for Windows' user32.dll, so the program can run under Mono on Linux.
 * Build: gcc -shared -fPIC -o libuser32.DLL.so stubs/user32.c
 * (Mono looks for libuser32.DLL.so when code asks for "user32.DLL".)
 * Both functions do nothing. */
void ReleaseCapture(void) {}
void SendMessage(void *hWnd, int wMsg, int wParam, int lParam)
{
    (void)hWnd; (void)wMsg; (void)wParam; (void)lParam;
}
