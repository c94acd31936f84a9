/* Stand-in for the Windows API calls that 003_RalnoRex declares (user32.dll: GetLastInputInfo,
 * SetForegroundWindow, FindWindow, IsIconic, ShowWindow, SetParent, SendMessage, GetAsyncKeyState;
 * shell32.dll: ShellExecuteA; winmm.dll: PlaySound), which Windows alone has. A native library
 * that Mono maps those DLLs to through RalnoRex.exe.config (dllmap). Each call does its work on
 * this machine where it can: the last input from the X server's idle time, windows found, raised,
 * shown, hidden, reparented or maximized by their X window id, keys read from the X keyboard,
 * files and folders opened with xdg-open, sounds played with aplay. Where there is nothing to do
 * (no X display, an unknown window, another message) it answers as Windows does then: 0/FALSE.
 * A window handle is the X window id. frmCassaPagamenti's SetForegroundWindow passes its handle
 * ByRef (an address, no window): it gets 0. */
#include <X11/Xlib.h>
#include <X11/Xatom.h>
#include <X11/Xutil.h>
#include <X11/keysym.h>
#include <X11/extensions/scrnsaver.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>
#include <unistd.h>
#include <sys/stat.h>
#include <sys/wait.h>

typedef struct { uint32_t cbSize, dwTime; } LASTINPUTINFO;

static Display *dpy;
static int failed;

static Display *display(void)
{
    if (!dpy) dpy = XOpenDisplay(NULL);
    return dpy;
}

static int on_error(Display *d, XErrorEvent *e) { (void)d; (void)e; failed = 1; return 0; }

/* Runs the X requests of a call with errors (an unknown window) caught, not fatal. */
static int (*begin(void))(Display *, XErrorEvent *) { failed = 0; return XSetErrorHandler(on_error); }
static int end(int (*old)(Display *, XErrorEvent *)) { XSync(dpy, False); XSetErrorHandler(old); return !failed; }

static void net_message(Window w, const char *type, long a, long b, long c)
{
    XEvent ev;
    memset(&ev, 0, sizeof ev);
    ev.xclient.type = ClientMessage;
    ev.xclient.window = w;
    ev.xclient.message_type = XInternAtom(dpy, type, False);
    ev.xclient.format = 32;
    ev.xclient.data.l[0] = a;
    ev.xclient.data.l[1] = b;
    ev.xclient.data.l[2] = c;
    XSendEvent(dpy, DefaultRootWindow(dpy), False, SubstructureRedirectMask | SubstructureNotifyMask, &ev);
}

static void maximize(Window w, long action)   /* _NET_WM_STATE: 0 remove, 1 add */
{
    net_message(w, "_NET_WM_STATE", action, XInternAtom(dpy, "_NET_WM_STATE_MAXIMIZED_VERT", False),
                XInternAtom(dpy, "_NET_WM_STATE_MAXIMIZED_HORZ", False));
}

int GetLastInputInfo(LASTINPUTINFO *p)
{
    XScreenSaverInfo *info;
    struct timespec ts;
    if (!p || !display() || !(info = XScreenSaverAllocInfo())) return 0;
    int ok = XScreenSaverQueryInfo(dpy, DefaultRootWindow(dpy), info);
    clock_gettime(CLOCK_MONOTONIC, &ts);   /* the clock of Environment.TickCount under Mono */
    if (ok) p->dwTime = (uint32_t)(ts.tv_sec * 1000 + ts.tv_nsec / 1000000 - info->idle);
    XFree(info);
    return ok != 0;
}

static Window find(Window w, const char *cls, const char *name)
{
    Window root, parent, *kids = NULL, found = 0;
    unsigned int n = 0;
    char *title = NULL;
    XClassHint hint = { NULL, NULL };
    int name_ok = !name, cls_ok = !cls;
    if (name && XFetchName(dpy, w, &title) && title) { name_ok = strcmp(title, name) == 0; XFree(title); }
    if (cls && XGetClassHint(dpy, w, &hint)) {
        cls_ok = (hint.res_class && strcmp(hint.res_class, cls) == 0) || (hint.res_name && strcmp(hint.res_name, cls) == 0);
        if (hint.res_class) XFree(hint.res_class);
        if (hint.res_name) XFree(hint.res_name);
    }
    if (name_ok && cls_ok && w != DefaultRootWindow(dpy)) return w;
    if (!XQueryTree(dpy, w, &root, &parent, &kids, &n)) return 0;
    for (unsigned int i = 0; i < n && !found; i++) found = find(kids[i], cls, name);
    if (kids) XFree(kids);
    return found;
}

int FindWindow(const char *lpClassName, const char *lpWindowName)
{
    if (!display() || (!lpClassName && !lpWindowName)) return 0;
    int (*old)(Display *, XErrorEvent *) = begin();
    Window w = find(DefaultRootWindow(dpy), lpClassName, lpWindowName);
    end(old);
    return (int)w;
}

int SetForegroundWindow(int hwnd)
{
    if (!display() || !hwnd) return 0;
    int (*old)(Display *, XErrorEvent *) = begin();
    XMapRaised(dpy, (Window)hwnd);
    net_message((Window)hwnd, "_NET_ACTIVE_WINDOW", 2, CurrentTime, 0);
    return end(old);
}

int IsIconic(int hwnd)
{
    Atom type;
    int format, iconic = 0;
    unsigned long n, left;
    unsigned char *data = NULL;
    if (!display() || !hwnd) return 0;
    int (*old)(Display *, XErrorEvent *) = begin();
    Atom wm_state = XInternAtom(dpy, "WM_STATE", False);
    if (XGetWindowProperty(dpy, (Window)hwnd, wm_state, 0, 2, False, wm_state, &type, &format, &n, &left, &data) == Success && data) {
        iconic = n > 0 && ((long *)data)[0] == IconicState;
        XFree(data);
    }
    end(old);
    return iconic;
}

int ShowWindow(int hwnd, int nCmdShow)
{
    XWindowAttributes a;
    if (!display() || !hwnd) return 0;
    int (*old)(Display *, XErrorEvent *) = begin();
    int was_visible = XGetWindowAttributes(dpy, (Window)hwnd, &a) && a.map_state == IsViewable;
    switch (nCmdShow) {
    case 0: XWithdrawWindow(dpy, (Window)hwnd, DefaultScreen(dpy)); break;                 /* SW_HIDE */
    case 2: case 6: case 7: case 11: XIconifyWindow(dpy, (Window)hwnd, DefaultScreen(dpy)); break;
    case 3: XMapRaised(dpy, (Window)hwnd); maximize((Window)hwnd, 1); break;              /* SW_MAXIMIZE */
    default: XMapRaised(dpy, (Window)hwnd); if (nCmdShow == 9) maximize((Window)hwnd, 0); break;
    }
    end(old);
    return was_visible;
}

int SetParent(intptr_t hWndChild, intptr_t hWndNewParent)
{
    Window root, parent = 0, *kids = NULL;
    unsigned int n;
    if (!display() || !hWndChild) return 0;
    int (*old)(Display *, XErrorEvent *) = begin();
    if (XQueryTree(dpy, (Window)hWndChild, &root, &parent, &kids, &n) && kids) XFree(kids);
    XReparentWindow(dpy, (Window)hWndChild, hWndNewParent ? (Window)hWndNewParent : DefaultRootWindow(dpy), 0, 0);
    return end(old) ? (int)parent : 0;
}

int SendMessage(intptr_t hWnd, int Msg, int wParam, int lParam)
{
    (void)lParam;
    if (Msg != 0x112 || !display() || !hWnd) return 0;                                      /* WM_SYSCOMMAND */
    int (*old)(Display *, XErrorEvent *) = begin();
    switch (wParam & 0xFFF0) {
    case 0xF030: maximize((Window)hWnd, 1); break;                                           /* SC_MAXIMIZE */
    case 0xF020: XIconifyWindow(dpy, (Window)hWnd, DefaultScreen(dpy)); break;              /* SC_MINIMIZE */
    case 0xF120: maximize((Window)hWnd, 0); XMapRaised(dpy, (Window)hWnd); break;            /* SC_RESTORE */
    }
    end(old);
    return 0;
}

short GetAsyncKeyState(int vKey)
{
    static const struct { int vk; KeySym ks; } map[] = {
        {0x08, XK_BackSpace}, {0x09, XK_Tab}, {0x0D, XK_Return}, {0x10, XK_Shift_L}, {0x10, XK_Shift_R},
        {0x11, XK_Control_L}, {0x11, XK_Control_R}, {0x12, XK_Alt_L}, {0x12, XK_Alt_R}, {0x1B, XK_Escape},
        {0x20, XK_space}, {0x21, XK_Prior}, {0x22, XK_Next}, {0x23, XK_End}, {0x24, XK_Home},
        {0x25, XK_Left}, {0x26, XK_Up}, {0x27, XK_Right}, {0x28, XK_Down}, {0x2D, XK_Insert},
        {0x2E, XK_Delete}, {0xA0, XK_Shift_L}, {0xA1, XK_Shift_R}, {0xA2, XK_Control_L}, {0xA3, XK_Control_R}};
    char keys[32];
    KeySym ks[2] = {0, 0};
    int vk = vKey & 0xFFFF, n = 0;
    if (!display()) return 0;
    if (vk >= '0' && vk <= '9') ks[n++] = XK_0 + (vk - '0');
    else if (vk >= 'A' && vk <= 'Z') ks[n++] = XK_a + (vk - 'A');
    else if (vk >= 0x60 && vk <= 0x69) ks[n++] = XK_KP_0 + (vk - 0x60);
    else if (vk >= 0x70 && vk <= 0x7B) ks[n++] = XK_F1 + (vk - 0x70);
    else for (unsigned int i = 0; i < sizeof map / sizeof map[0] && n < 2; i++) if (map[i].vk == vk) ks[n++] = map[i].ks;
    XQueryKeymap(dpy, keys);
    for (int i = 0; i < n; i++) {
        KeyCode kc = XKeysymToKeycode(dpy, ks[i]);
        if (kc && (keys[kc / 8] & (1 << (kc % 8)))) return (short)0x8000;
    }
    return 0;
}

/* Starts argv apart from the caller (no zombie, no wait), in dir when given. */
static int spawn(const char *dir, char *const argv[])
{
    pid_t pid = fork();
    if (pid < 0) return 0;
    if (pid == 0) {
        setsid();
        if (fork() == 0) {
            if (dir && *dir && chdir(dir) != 0) _exit(127);
            execvp(argv[0], argv);
            _exit(127);
        }
        _exit(0);
    }
    waitpid(pid, NULL, 0);
    return 1;
}

static int on_path(const char *prog)
{
    char cmd[256];
    snprintf(cmd, sizeof cmd, "command -v %s >/dev/null 2>&1", prog);
    return system(cmd) == 0;
}

long long ShellExecuteA(long long hwnd, const char *lpOperation, const char *lpFile, const char *lpParameters,
                        const char *lpDirectory, long long nShowCmd)
{
    struct stat st;
    char path[4096];
    (void)hwnd; (void)nShowCmd;
    if (!lpFile || !*lpFile) return 2;                                                     /* SE_ERR_FNF */
    int url = strstr(lpFile, "://") || strncmp(lpFile, "mailto:", 7) == 0;
    snprintf(path, sizeof path, "%s%s%s", (!url && lpFile[0] != '/' && lpDirectory && *lpDirectory) ? lpDirectory : "",
             (!url && lpFile[0] != '/' && lpDirectory && *lpDirectory) ? "/" : "", lpFile);
    if (!url && stat(path, &st) != 0) return 2;
    const char *op = lpOperation ? lpOperation : "";
    if (*op && strcasecmp(op, "open") && strcasecmp(op, "explore") && strcasecmp(op, "edit") && strcasecmp(op, "print")) return 31;
    if (strcasecmp(op, "print") == 0) {
        char *argv[] = {"lp", path, NULL};
        return on_path("lp") && spawn(lpDirectory, argv) ? 42 : 31;                         /* SE_ERR_NOASSOC */
    }
    if (!url && S_ISREG(st.st_mode) && access(path, X_OK) == 0) {                           /* a program: run it */
        char *argv[] = {"/bin/sh", "-c", "exec \"$0\" $1", path, (char *)(lpParameters ? lpParameters : ""), NULL};
        return spawn(lpDirectory, argv) ? 42 : 2;
    }
    char *argv[] = {"xdg-open", path, NULL};
    return on_path("xdg-open") && spawn(lpDirectory, argv) ? 42 : 31;
}

int PlaySound(const unsigned char *name, int hmod, int flags)
{
    char file[4096] = "/tmp/winapi-sound-XXXXXX";
    (void)hmod;
    if (!name) return 1;                                                                    /* stop: nothing plays */
    if (flags & 4) {                                                                        /* SND_MEMORY: a WAV image */
        uint32_t size;
        memcpy(&size, name + 4, 4);
        int fd = mkstemp(file);
        if (fd < 0) return 0;
        int ok = write(fd, name, size + 8) == (ssize_t)(size + 8);
        close(fd);
        if (!ok) return 0;
    } else {
        snprintf(file, sizeof file, "%s", (const char *)name);
        if (access(file, R_OK) != 0) return 0;                                              /* an alias: no such sound here */
    }
    if (!on_path("aplay")) return 0;
    char *argv[] = {"aplay", "-q", file, NULL};
    if (flags & 1) return spawn(NULL, argv);                                                /* SND_ASYNC */
    pid_t pid = fork();
    if (pid == 0) { execvp(argv[0], argv); _exit(127); }
    int status = 0;
    waitpid(pid, &status, 0);
    return pid > 0 && WIFEXITED(status) && WEXITSTATUS(status) == 0;
}
