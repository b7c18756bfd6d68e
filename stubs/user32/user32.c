/* A plain stand-in for Windows' "user32" keyboard call, which can't run here: built into libuser32.so
 * beside the program, it sends the key to the X server through XTest. See README. */
#include <X11/Xlib.h>
#include <X11/keysym.h>
#include <X11/extensions/XTest.h>

#define VK_SNAPSHOT 44
#define KEYEVENTF_KEYUP 2

void keybd_event(unsigned char vk, unsigned char scan, int flags, int extra)
{
	Display *display = XOpenDisplay(NULL);
	if (display == NULL)
		return;
	/* Digits and capital letters share their codes with X's keysyms. */
	KeySym sym = vk == VK_SNAPSHOT ? XK_Print : vk;
	KeyCode code = XKeysymToKeycode(display, sym);
	/* Windows repeats no key sent this way, but the X server repeats a key held down, so a key-down
	 * is sent as a press and its release. */
	if (code != 0) {
		if (!(flags & KEYEVENTF_KEYUP))
			XTestFakeKeyEvent(display, code, True, CurrentTime);
		XTestFakeKeyEvent(display, code, False, CurrentTime);
	}
	XCloseDisplay(display);
}
