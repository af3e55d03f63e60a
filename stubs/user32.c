/* Stand-in for Windows' user32, which these machines lack: exactly keybd_event and
 * GetKeyState, over one keyboard state held here. A key press (no KEYEVENTF_KEYUP)
 * toggles that key's lock bit, as on Windows; GetKeyState returns it in the low bit.
 * Built with gcc as libuser32.so beside NumLockOn.exe (see src/NumLockOn.vbproj). */

#define KEYEVENTF_KEYUP 2

static short key_state[256];

void keybd_event(unsigned char bVk, unsigned char bScan, int dwFlags, int dwExtraInfo)
{
    if (!(dwFlags & KEYEVENTF_KEYUP))
        key_state[bVk] ^= 1;
}

short GetKeyState(int nVirtKey)
{
    return key_state[nVirtKey & 0xff];
}
