/* Stands in for the entry points of kernel32, user32, shell32, uxtheme and gdi32: built as
   libkernel32.so, libuser32.so, libShell32.so, libuxtheme.so and libgdi32.so, it hands each call to
   the VB module of that name in WinApi.dll beside it, through Mono's embedding API (the mono
   executable exports it). */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <limits.h>
#include <stdint.h>
#include <stdlib.h>
#include <string.h>

void *mono_domain_get(void);
void *mono_get_root_domain(void);
void *mono_thread_attach(void *domain);
void *mono_domain_assembly_open(void *domain, const char *name);
void *mono_assembly_get_image(void *assembly);
void *mono_class_from_name(void *image, const char *name_space, const char *name);
void *mono_class_get_method_from_name(void *klass, const char *name, int param_count);
void *mono_runtime_invoke(void *method, void *obj, void **params, void **exc);
void *mono_object_unbox(void *obj);
void *mono_threads_enter_gc_unsafe_region(void **stackdata);
void mono_threads_exit_gc_unsafe_region(void *cookie, void **stackdata);

static int call(const char *module, const char *name, int n, void **args)
{
    static void *domain, *image;
    static char path[PATH_MAX];
    void *stackdata, *cookie = mono_threads_enter_gc_unsafe_region(&stackdata);
    void *d = mono_domain_get(), *exc = NULL, *r;
    Dl_info info;
    int result;

    if (!d)
        d = mono_get_root_domain();
    mono_thread_attach(d);
    if (d != domain) {
        if (!path[0] && dladdr((void *)call, &info) && realpath(info.dli_fname, path))
            strcpy(strrchr(path, '/') + 1, "WinApi.dll");
        image = mono_assembly_get_image(mono_domain_assembly_open(d, path));
        domain = d;
    }
    r = mono_runtime_invoke(mono_class_get_method_from_name(mono_class_from_name(image, "WinApi", module), name, n),
                            NULL, args, &exc);
    result = exc || !r ? 0 : *(int32_t *)mono_object_unbox(r);
    mono_threads_exit_gc_unsafe_region(cookie, &stackdata);
    return result;
}

int GetPrivateProfileStringW(void *app, void *key, void *def, void *buf, int size, void *file)
{
    void *a[] = { &app, &key, &def, &buf, &size, &file };
    return call("Kernel32", "GetPrivateProfileString", 6, a);
}

int WritePrivateProfileStringW(void *app, void *key, void *value, void *file)
{
    void *a[] = { &app, &key, &value, &file };
    return call("Kernel32", "WritePrivateProfileString", 4, a);
}

intptr_t SendMessage(void *hwnd, int msg, intptr_t wparam, intptr_t lparam)
{
    void *a[] = { &hwnd, &msg, &wparam, &lparam };
    return call("User32", "SendMessage", 4, a);
}

int SendMessageA(void *hwnd, int msg, int wparam, int lparam)
{
    return SendMessage(hwnd, msg, wparam, lparam);
}

int LockWindowUpdate(void *hwnd)
{
    void *a[] = { &hwnd };
    return call("User32", "LockWindowUpdate", 1, a);
}

int SHEmptyRecycleBinW(void *hwnd, void *root, int flags)
{
    void *a[] = { &hwnd, &root, &flags };
    return call("Shell32", "SHEmptyRecycleBin", 3, a);
}

int SetWindowTheme(void *hwnd, void *app, void *idlist)
{
    void *a[] = { &hwnd, &app, &idlist };
    return call("UxTheme", "SetWindowTheme", 3, a);
}

int DeleteObject(void *obj)
{
    void *a[] = { &obj };
    return call("Gdi32", "DeleteObject", 1, a);
}
