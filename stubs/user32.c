/* Stand-in for the two user32 calls the toolbar makes; Windows' window manager is not here.
   SetParent re-parents nothing and SetWindowPos moves nothing; both report success. */
void *SetParent(void *child, void *parent) { return parent; }

int SetWindowPos(int hwnd, int insertAfter, int x, int y, int cx, int cy, int flags) { return 1; }
