/* Stand-in for the Windows user32.dll functions that the programs declare (LockWindowUpdate,
   SetCursorPos, mouse_event, HideCaret, SetKeyboardState, GetAsyncKeyState), built as
   libuser32.so beside the exes, where Mono finds it for "user32". Windows' window locking,
   caret, cursor and synthetic input are not there under X: those calls succeed without effect.
   GetAsyncKeyState answers from the X server's keyboard state. */
#include <X11/Xlib.h>
#include <X11/keysym.h>

int LockWindowUpdate(void *hWnd) { return 1; }
int SetCursorPos(int x, int y) { return 1; }
void mouse_event(int flags, int dx, int dy, int buttons, int extra) { }
int HideCaret(int hWnd) { return 1; }
int SetKeyboardState(unsigned char *keyState) { return 1; }

static KeySym keysym_of(int vk)
{
    if ((vk >= '0' && vk <= '9') || (vk >= 'A' && vk <= 'Z')) return vk | 0x20;
    switch (vk) {
    case 0x08: return XK_BackSpace;  case 0x09: return XK_Tab;       case 0x0D: return XK_Return;
    case 0x10: case 0xA0: return XK_Shift_L;                          case 0xA1: return XK_Shift_R;
    case 0x11: case 0xA2: return XK_Control_L;                        case 0xA3: return XK_Control_R;
    case 0x1B: return XK_Escape;     case 0x20: return XK_space;     case 0x21: return XK_Page_Up;
    case 0x22: return XK_Page_Down;  case 0x23: return XK_End;       case 0x24: return XK_Home;
    case 0x25: return XK_Left;       case 0x26: return XK_Up;        case 0x27: return XK_Right;
    case 0x28: return XK_Down;
    }
    if (vk >= 0x70 && vk <= 0x7B) return XK_F1 + (vk - 0x70);
    return NoSymbol;
}

/* The high bit (0x8000) is set while the key is down. */
short GetAsyncKeyState(int vk)
{
    static Display *display;
    char keys[32];
    KeySym sym = keysym_of(vk);
    KeyCode code;
    if (sym == NoSymbol) return 0;
    if (!display) display = XOpenDisplay(0);
    if (!display) return 0;
    code = XKeysymToKeycode(display, sym);
    XQueryKeymap(display, keys);
    return code && (keys[code / 8] & (1 << (code % 8))) ? (short)0x8000 : 0;
}
