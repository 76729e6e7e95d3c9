/* Stand-in for the two user32 calls that let a press on a form's header drag the window.
   Mono has no user32; these do nothing: ReleaseCapture reports success, SendMessage returns 0. */
int ReleaseCapture(void) { return 1; }
long SendMessage(void *hWnd, int msg, long wParam, long lParam) { return 0; }
