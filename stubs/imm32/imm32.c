/* Stand-in for Windows' imm32.dll (input method manager), which FrmMdi.ChangeControlIme calls and Mono
   lacks: no input method is present, so there is no context and nothing is switched. */
void *ImmGetContext(void *hwnd) { return 0; }
int ImmGetOpenStatus(void *himc) { return 0; }
int ImmSetOpenStatus(void *himc, int open) { return 0; }
int ImmGetConversionStatus(void *himc, int *conversion, int *sentence) { return 0; }
int ImmSimulateHotKey(void *hwnd, int hotkey) { return 0; }
int ImmReleaseContext(void *hwnd, void *himc) { return 1; }
