/*
 * Stands in for user32.dll (and shell32.dll's SHGetFileInfo) on Linux, where the program runs on
 * Mono with the X11 WinForms driver. Built as libuser32.so (Makefile); user32.config maps the
 * "user32" and "shell32.dll" imports to it.
 *
 * Window messages. Under Mono's X11 driver a window handle (Control.Handle) is the id of the
 * control's X window, and the driver takes an X ClientMessage of type "_SWF_PostMessageAtom" as a
 * posted message: data.l[0] is the handle the message is dispatched to, l[1] the message, l[2]
 * wParam, l[3] lParam. PostMessageA sends such an event to the window (from any process).
 *
 * SendMessageA waits until the window has handled the message, as on Windows, when the window is
 * another process's and says it answers: the receiving program marks the window with the property
 * U32_ANSWERS_SENT_MESSAGES (its process id, set through SetPropA by SentMessageTarget.vb, which
 * also wraps the form's window target). The message then goes with SENT_MESSAGE_FLAG in the message
 * number and this process's reply window in wParam; SentMessageTarget takes both out again, lets
 * the form handle the message and posts the result back to the reply window (wParam = the window
 * that handled it, lParam = the result), which ends the wait here. The wait also ends when the
 * window is destroyed. Only a message whose wParam is 0 can carry the reply window; any other
 * message, and every message to a window that does not answer, is posted and SendMessageA returns
 * 0 once the X server has taken it. A zero handle, a missing display or a window that does not
 * exist give 0 (FALSE), as a failed call does on Windows.
 *
 * DrawTextA and SHGetFileInfo have no counterpart here: they report failure (0) and write nothing.
 */
#include <X11/Xlib.h>
#include <X11/Xatom.h>
#include <pthread.h>
#include <stdint.h>
#include <string.h>
#include <unistd.h>

typedef void *HWND;
typedef unsigned int UINT;
typedef uintptr_t WPARAM;
typedef intptr_t LPARAM;
typedef intptr_t LRESULT;
typedef int BOOL;

#define EXPORT __attribute__((visibility("default")))

/* Set in the message number of a message that waits for an answer (SentMessageTarget.vb). */
#define SENT_MESSAGE_FLAG 0x40000000u

static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;
static Display *display;
static int display_failed;
static Atom post_atom;
static Atom answers_atom;
static Window reply_window;
static Window watched_window;
static int x_error;
static XErrorHandler previous_handler;

/* Errors of this connection are noted (a window that is gone gives BadWindow); errors of any other
 * connection in the process (Mono's own) go on to the handler that was there before. */
static int on_x_error(Display *d, XErrorEvent *e)
{
    if (d == display) {
        x_error = e->error_code;
        return 0;
    }
    return previous_handler ? previous_handler(d, e) : 0;
}

/* Takes the lock and opens this process's own X connection on first use; 0 when there is no
 * display. Every successful begin() is closed by end(). */
static int begin(void)
{
    pthread_mutex_lock(&lock);
    if (!display && !display_failed) {
        display = XOpenDisplay(NULL);
        if (!display) {
            display_failed = 1;
        } else {
            post_atom = XInternAtom(display, "_SWF_PostMessageAtom", False);
            answers_atom = XInternAtom(display, "U32_ANSWERS_SENT_MESSAGES", False);
        }
    }
    if (!display) {
        pthread_mutex_unlock(&lock);
        return 0;
    }
    x_error = 0;
    previous_handler = XSetErrorHandler(on_x_error);
    return 1;
}

/* Waits until the X server has handled every request made so far; 1 when none of them failed. */
static int end(void)
{
    int ok;

    XSync(display, False);
    ok = x_error == 0;
    XSetErrorHandler(previous_handler);
    pthread_mutex_unlock(&lock);
    return ok;
}

static void send_message_event(Window window, long message, long wparam, long lparam)
{
    XEvent event;

    memset(&event, 0, sizeof event);
    event.xclient.type = ClientMessage;
    event.xclient.window = window;
    event.xclient.message_type = post_atom;
    event.xclient.format = 32;
    event.xclient.data.l[0] = (long)window;
    event.xclient.data.l[1] = message;
    event.xclient.data.l[2] = wparam;
    event.xclient.data.l[3] = lparam;
    XSendEvent(display, window, False, NoEventMask, &event);
}

/* The process id stored on the window by a program that answers sent messages; 0 when the window
 * has none (or does not exist). */
static long answering_process(Window window)
{
    Atom type;
    int format;
    unsigned long count, after;
    unsigned char *data = NULL;
    long pid = 0;

    if (XGetWindowProperty(display, window, answers_atom, 0, 1, False, XA_CARDINAL, &type, &format,
                           &count, &after, &data) == Success && data) {
        if (type == XA_CARDINAL && format == 32 && count == 1)
            pid = ((long *)data)[0];
        XFree(data);
    }
    return pid;
}

/* Posts the message with this process's reply window in wParam and waits for the answer (the
 * result) or for the window's end (0). */
static LRESULT send_and_wait(Window window, UINT message, LPARAM lparam)
{
    XEvent event;

    if (!reply_window)
        reply_window = XCreateWindow(display, DefaultRootWindow(display), 0, 0, 1, 1, 0, 0,
                                     InputOnly, CopyFromParent, 0, NULL);
    if (watched_window != window) {
        XSelectInput(display, window, StructureNotifyMask);
        watched_window = window;
    }
    send_message_event(window, (long)(message | SENT_MESSAGE_FLAG), (long)reply_window, (long)lparam);
    XSync(display, False);
    while (!x_error) {
        XNextEvent(display, &event);
        if (event.type == ClientMessage && event.xclient.window == reply_window &&
            event.xclient.message_type == post_atom && (UINT)event.xclient.data.l[1] == message &&
            (Window)event.xclient.data.l[2] == window)
            return (LRESULT)event.xclient.data.l[3];
        if (event.type == DestroyNotify && event.xdestroywindow.window == window)
            break;
    }
    return 0;
}

EXPORT LRESULT SendMessageA(HWND hWnd, UINT Msg, WPARAM wParam, LPARAM lParam)
{
    Window window = (Window)(uintptr_t)hWnd;
    LRESULT result = 0;
    long pid;

    if (!window || !begin())
        return 0;
    pid = answering_process(window);
    if (!x_error) {
        if (pid != 0 && pid != (long)getpid() && wParam == 0 && Msg < 0x10000)
            result = send_and_wait(window, Msg, lParam);
        else
            send_message_event(window, (long)Msg, (long)wParam, (long)lParam);
    }
    end();
    return result;
}

EXPORT BOOL PostMessageA(HWND hWnd, UINT Msg, WPARAM wParam, LPARAM lParam)
{
    Window window = (Window)(uintptr_t)hWnd;

    if (!window || !begin())
        return 0;
    send_message_event(window, (long)Msg, (long)wParam, (long)lParam);
    return end();
}

/* A window property of Windows is kept as an X property of the same name (one CARDINAL). */
EXPORT BOOL SetPropA(HWND hWnd, const char *lpString, void *hData)
{
    Window window = (Window)(uintptr_t)hWnd;
    long value = (long)(intptr_t)hData;

    if (!window || !lpString || !begin())
        return 0;
    XChangeProperty(display, window, XInternAtom(display, lpString, False), XA_CARDINAL, 32,
                    PropModeReplace, (unsigned char *)&value, 1);
    return end();
}

EXPORT int DrawTextA(void *hdc, const char *lpchText, int cchText, void *lprc, UINT format)
{
    return 0;
}

EXPORT uintptr_t SHGetFileInfo(const char *pszPath, unsigned int dwFileAttributes, void *psfi,
                               UINT cbFileInfo, UINT uFlags)
{
    return 0;
}
