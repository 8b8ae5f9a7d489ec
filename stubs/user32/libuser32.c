/* Stand-in for Windows' user32.dll under Mono on Linux (not the real library).
   LockWindowUpdate and GetDesktopWindow only answer non-zero: Mono paints by itself.
   SendMessageA hands each call to User32Stub.User32.SendMessageA in User32Stub.dll,
   which sits beside this file, through Mono's embedding API. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <string.h>

typedef void *MonoPtr;
extern MonoPtr mono_domain_get(void);
extern MonoPtr mono_domain_assembly_open(MonoPtr domain, const char *name);
extern MonoPtr mono_assembly_get_image(MonoPtr assembly);
extern MonoPtr mono_class_from_name(MonoPtr image, const char *name_space, const char *name);
extern MonoPtr mono_class_get_method_from_name(MonoPtr klass, const char *name, int param_count);
extern MonoPtr mono_runtime_invoke(MonoPtr method, MonoPtr obj, void **params, MonoPtr *exc);
extern void *mono_object_unbox(MonoPtr obj);

static MonoPtr method;

int SendMessageA(int hwnd, int msg, int wParam, int lParam)
{
    if (!method) {
        /* The path of this file, found from a static of its own: SendMessageA may resolve to
           the one in Mono's libMonoSupportW. */
        Dl_info info;
        char path[4096];
        if (!dladdr((void *)&method, &info) || strlen(info.dli_fname) > sizeof path - 32)
            return 0;
        strcpy(path, info.dli_fname);
        char *slash = strrchr(path, '/');
        strcpy(slash ? slash + 1 : path, "User32Stub.dll");
        MonoPtr assembly = mono_domain_assembly_open(mono_domain_get(), path);
        if (!assembly)
            return 0;
        MonoPtr klass = mono_class_from_name(mono_assembly_get_image(assembly), "User32Stub", "User32");
        method = klass ? mono_class_get_method_from_name(klass, "SendMessageA", 4) : 0;
        if (!method)
            return 0;
    }
    void *args[4] = { &hwnd, &msg, &wParam, &lParam };
    MonoPtr exc = 0;
    MonoPtr result = mono_runtime_invoke(method, 0, args, &exc);
    return result && !exc ? *(int *)mono_object_unbox(result) : 0;
}

int LockWindowUpdate(int hwnd)
{
    return 1;
}

int GetDesktopWindow(void)
{
    return 1;
}
