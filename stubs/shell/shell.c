/* Stand-in for Windows' shell opening a page or a folder, as a Mono profiler module (not the
 * program's code). Mono 6.8's own ShellExecuteEx_internal finds the opener on PATH after its first
 * try fails but returns before running it, so Process.Start(address or folder) always throws.
 * When System loads, this re-registers that internal call: Mono's own runs first; when it fails,
 * the opener (xdg-open on PATH; stubs/bin/xdg-open under stubs/desktop) is started, detached, with
 * the start info's file name, and success is reported as Windows' shell does for a page or folder.
 * Loaded with MONO_ENV_OPTIONS=--profile=shell and libmono-profiler-shell.so on LD_LIBRARY_PATH. */
#include <mono/metadata/assembly.h>
#include <mono/metadata/class.h>
#include <mono/metadata/image.h>
#include <mono/metadata/loader.h>
#include <mono/metadata/object.h>
#include <mono/metadata/profiler.h>
#include <mono/utils/mono-error.h>
#include <string.h>
#include <sys/wait.h>
#include <unistd.h>

/* Mono's own takes the start info as a handle (a slot holding the object) and a MonoError. */
typedef MonoBoolean (*ShellExecuteEx)(MonoObject **start_info, void *proc_info, MonoError *error);
static ShellExecuteEx original;

static MonoBoolean shell_execute(MonoObject *start_info, void *proc_info)
{
    MonoError error;
    mono_error_init(&error);
    MonoBoolean done = original(&start_info, proc_info, &error);
    mono_error_cleanup(&error);
    if (done)
        return 1;
    MonoProperty *prop = mono_class_get_property_from_name(mono_object_get_class(start_info), "FileName");
    char *file = mono_string_to_utf8((MonoString *)mono_property_get_value(prop, start_info, NULL, NULL));
    pid_t child = fork();
    if (child == 0) {
        setsid();
        if (fork() == 0)
            execlp("xdg-open", "xdg-open", file, (char *)NULL);
        _exit(0);
    }
    waitpid(child, NULL, 0);
    mono_free(file);
    return 1;
}

static void assembly_loaded(MonoProfiler *prof, MonoAssembly *assembly)
{
    MonoImage *image = mono_assembly_get_image(assembly);
    if (original || strcmp(mono_image_get_name(image), "System") != 0)
        return;
    MonoClass *process = mono_class_from_name(image, "System.Diagnostics", "Process");
    original = (ShellExecuteEx)mono_lookup_internal_call(mono_class_get_method_from_name(process, "ShellExecuteEx_internal", 2));
    mono_dangerous_add_raw_internal_call("System.Diagnostics.Process::ShellExecuteEx_internal", shell_execute);
}

void mono_profiler_init_shell(const char *desc)
{
    mono_profiler_set_assembly_loaded_callback(mono_profiler_create(NULL), assembly_loaded);
}
