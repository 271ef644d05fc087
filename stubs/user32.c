/* Stand-in for the two USER32.DLL calls the forms make to grey out the close box
   (GetSystemMenu, RemoveMenu). Mono has no USER32; src/App.config maps USER32.DLL here.
   There is no system menu to change, so both calls just answer. */
void *GetSystemMenu(void *hWnd, int bRevert) { (void)bRevert; return hWnd; }
int RemoveMenu(void *hMenu, int nPosition, int wFlags) { (void)hMenu; (void)nPosition; (void)wFlags; return 1; }
