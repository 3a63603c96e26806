/* Stand-in for Windows' user32 over X11 (Xlib), built as libuser32.so beside kiru.exe and
 * korosulist.exe. It holds only the calls the two programs make: EnumWindows, GetWindowText,
 * FindWindowA and PostMessageA (WM_CLOSE). A window handle is the X window id; the top-level
 * windows are the root window's children. */
#include <stdint.h>
#include <string.h>
#include <X11/Xlib.h>
#include <X11/Xatom.h>
#include <X11/Xutil.h>

typedef int (*EnumWindowsProc)(void *hWnd, int lParam);

static Display *display;
static XErrorHandler previous_handler;

/* A window may be gone between listing and reading: its X errors are ignored. */
static int ignore_error(Display *d, XErrorEvent *e)
{
	return 0;
}

static Display *begin(void)
{
	if (!display)
		display = XOpenDisplay(NULL);
	if (display)
		previous_handler = XSetErrorHandler(ignore_error);
	return display;
}

static void end(void)
{
	XSync(display, False);
	XSetErrorHandler(previous_handler);
}

/* The title as UTF-8 (_NET_WM_NAME, else WM_NAME), cut to size bytes with its end; its length. */
static int window_title(Window w, char *buffer, int size)
{
	Atom type;
	int format, count, length = 0;
	unsigned long items, after;
	unsigned char *value = NULL;
	XTextProperty text;
	char **list;

	if (size <= 0)
		return 0;
	if (XGetWindowProperty(display, w, XInternAtom(display, "_NET_WM_NAME", False), 0, 65536, False,
			XInternAtom(display, "UTF8_STRING", False), &type, &format, &items, &after, &value) == Success
			&& value && format == 8 && items > 0) {
		length = items < (unsigned long)size - 1 ? (int)items : size - 1;
		memcpy(buffer, value, length);
	} else if (XGetWMName(display, w, &text) && text.value) {
		if (Xutf8TextPropertyToTextList(display, &text, &list, &count) >= Success && count > 0 && list) {
			strncpy(buffer, list[0], size - 1);
			buffer[size - 1] = '\0';
			length = strlen(buffer);
			XFreeStringList(list);
		}
		XFree(text.value);
	}
	if (value)
		XFree(value);
	buffer[length] = '\0';
	return length;
}

/* The root window's children, to be freed with XFree. */
static Window *top_level_windows(unsigned int *count)
{
	Window root, parent, *children = NULL;

	if (!XQueryTree(display, DefaultRootWindow(display), &root, &parent, &children, count))
		*count = 0;
	return children;
}

int EnumWindows(EnumWindowsProc callback, int lParam)
{
	unsigned int count, i;
	Window *windows;

	if (!begin())
		return 0;
	windows = top_level_windows(&count);
	end();
	for (i = 0; i < count; i++)
		if (!callback((void *)(uintptr_t)windows[i], lParam))
			break;
	if (windows)
		XFree(windows);
	return 1;
}

int GetWindowText(void *hWnd, char *lpString, int nMaxCount)
{
	int length;

	if (!begin())
		return 0;
	length = window_title((Window)(uintptr_t)hWnd, lpString, nMaxCount);
	end();
	return length;
}

void *FindWindowA(const char *lpClassName, const char *lpWindowName)
{
	char title[4096];
	unsigned int count, i;
	Window *windows, found = 0;

	if (!lpWindowName || !begin())
		return NULL;
	windows = top_level_windows(&count);
	for (i = 0; i < count && !found; i++)
		if (window_title(windows[i], title, sizeof title) && strcmp(title, lpWindowName) == 0)
			found = windows[i];
	if (windows)
		XFree(windows);
	end();
	return (void *)(uintptr_t)found;
}

/* WM_CLOSE is sent as the window manager's close box: WM_PROTOCOLS with WM_DELETE_WINDOW. */
void *PostMessageA(void *hWnd, void *wMsg, void *wParam, void *lParam)
{
	XEvent event;
	Status sent;

	if ((uintptr_t)wMsg != 0x10 || !begin())
		return NULL;
	memset(&event, 0, sizeof event);
	event.xclient.type = ClientMessage;
	event.xclient.window = (Window)(uintptr_t)hWnd;
	event.xclient.message_type = XInternAtom(display, "WM_PROTOCOLS", False);
	event.xclient.format = 32;
	event.xclient.data.l[0] = XInternAtom(display, "WM_DELETE_WINDOW", False);
	event.xclient.data.l[1] = CurrentTime;
	sent = XSendEvent(display, event.xclient.window, False, NoEventMask, &event);
	end();
	return (void *)(uintptr_t)(sent != 0);
}
