/* Stand-in for the Windows DLLs user32, gdi32, dwmapi, kernel32, advapi32 and shell32 under Mono:
   each function is exported under the Windows name and forwards to a Shared function of
   WindowsHost.Win32 (WindowsHost.dll beside this library) through Mono's embedding API, or reports
   success where Windows would have no visible effect here. src/app.config maps the DLL names here. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdint.h>
#include <stdio.h>
#include <string.h>

typedef void MonoDomain, MonoAssembly, MonoImage, MonoMethod, MonoMethodDesc, MonoObject;
extern MonoDomain *mono_domain_get(void), *mono_get_root_domain(void);
extern void *mono_thread_attach(MonoDomain *);
extern MonoAssembly *mono_domain_assembly_open(MonoDomain *, const char *);
extern MonoImage *mono_assembly_get_image(MonoAssembly *);
extern MonoMethodDesc *mono_method_desc_new(const char *, int);
extern MonoMethod *mono_method_desc_search_in_image(MonoMethodDesc *, MonoImage *);
extern void mono_method_desc_free(MonoMethodDesc *);
extern MonoObject *mono_runtime_invoke(MonoMethod *, void *, void **, MonoObject **);
extern void *mono_object_unbox(MonoObject *);
extern void *mono_threads_enter_gc_unsafe_region(void **);
extern void mono_threads_exit_gc_unsafe_region(void *, void **);

static MonoMethod *find(MonoDomain *domain, const char *name)
{
    Dl_info info;
    char path[4096], desc[256];
    dladdr((void *)find, &info);
    snprintf(path, sizeof path, "%s", info.dli_fname);
    char *slash = strrchr(path, '/');
    snprintf(slash ? slash + 1 : path, sizeof path - (slash ? slash + 1 - path : 0), "WindowsHost.dll");
    MonoAssembly *assembly = mono_domain_assembly_open(domain, path);
    if (!assembly) return NULL;
    snprintf(desc, sizeof desc, "WindowsHost.Win32:%s", name);
    MonoMethodDesc *d = mono_method_desc_new(desc, 1);
    MonoMethod *m = mono_method_desc_search_in_image(d, mono_assembly_get_image(assembly));
    mono_method_desc_free(d);
    return m;
}

/* The P/Invoke left the thread in GC-safe mode: it must enter GC-unsafe mode to call managed code. */
static int64_t call(const char *name, void **args)
{
    void *stack;
    MonoDomain *domain = mono_domain_get();
    if (!domain) { domain = mono_get_root_domain(); mono_thread_attach(domain); }
    void *cookie = mono_threads_enter_gc_unsafe_region(&stack);
    MonoMethod *m = find(domain, name);
    MonoObject *exc = NULL, *r = m ? mono_runtime_invoke(m, NULL, args, &exc) : NULL;
    int64_t result = r && !exc ? *(int32_t *)mono_object_unbox(r) : 0;
    mono_threads_exit_gc_unsafe_region(cookie, &stack);
    return result;
}

/* user32 */
int GetForegroundWindow(void) { return call("GetForegroundWindow()", NULL); }
int GetWindowRect(int h, void *rect) { void *a[] = {&h, &rect}; return call("GetWindowRect(int,intptr)", a); }
int SetWindowPos(int h, int after, int x, int y, int cx, int cy, int flags)
{ void *a[] = {&h, &x, &y, &cx, &cy, &flags}; return call("SetWindowPos(int,int,int,int,int,int)", a); }
int GetWindowTextLengthA(intptr_t hwnd) { int h = hwnd; void *a[] = {&h}; return call("GetWindowTextLength(int)", a); }
int GetWindowTextA(intptr_t hwnd, char *buf, int cch)
{ int h = hwnd; void *a[] = {&h, &buf, &cch}; return call("GetWindowText(int,intptr,int)", a); }
int GetClassNameA(int h, char *buf, int n) { void *a[] = {&h, &buf, &n}; return call("GetClassName(int,intptr,int)", a); }
int SendMessageA(intptr_t hwnd, int msg, int wparam, char *lparam)
{ int h = hwnd; void *a[] = {&h, &msg, &wparam, &lparam}; return call("SendMessage(int,int,int,intptr)", a); }
int GetWindowLongA(int h, int index) { void *a[] = {&h, &index}; return call("GetWindowLong(int,int)", a); }
int SetWindowLongA(int h, int index, int value) { void *a[] = {&h, &index, &value}; return call("SetWindowLong(int,int,int)", a); }
int SetWindowRgn(int h, int rgn, int redraw) { void *a[] = {&h, &rgn}; return call("SetWindowRgn(int,int)", a); }
int64_t GetLastInputInfo(void *info) { void *a[] = {&info}; return call("GetLastInputInfo(intptr)", a); }
int ExitWindowsEx(int flags, int reason) { void *a[] = {&flags, &reason}; return call("ExitWindowsEx(int,int)", a); }
int ReleaseCapture(void) { return 1; }
int SetLayeredWindowAttributes(int h, int key, unsigned char alpha, int flags) { return 1; }
void keybd_event(unsigned char vk, unsigned char scan, int flags, int extra) { }

/* gdi32 */
int CreateRoundRectRgn(int x1, int y1, int x2, int y2, int w, int h)
{ void *a[] = {&x1, &y1, &x2, &y2, &w, &h}; return call("CreateRoundRectRgn(int,int,int,int,int,int)", a); }

/* dwmapi: there is no compositor under Xvfb */
int DwmIsCompositionEnabled(int *enabled) { *enabled = 0; return 0; }
int DwmExtendFrameIntoClientArea(intptr_t h, void *margins) { return 0; }

/* kernel32 and advapi32: the shutdown privilege is always granted */
intptr_t GetCurrentProcess(void) { return -1; }
int CloseHandle(intptr_t h) { return 1; }
int OpenProcessToken(intptr_t process, int access, intptr_t *token) { *token = 1; return 1; }
int LookupPrivilegeValue(char *host, char *name, int64_t *luid) { *luid = 19; return 1; }
int LookupPrivilegeValueA(char *host, char *name, int64_t *luid) { return LookupPrivilegeValue(host, name, luid); }
int AdjustTokenPrivileges(intptr_t token, int disable, void *state, int len, void *prev, void *prevlen) { return 1; }

/* shell32 */
int ShellExecuteA(int h, char *op, char *file, char *params, char *dir, int show)
{ void *a[] = {&op, &file}; return call("ShellExecute(intptr,intptr)", a); }
