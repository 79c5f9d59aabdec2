/* Stand-in for the Windows shell: an LD_PRELOAD library for Mono, whose Process.Start with
   UseShellExecute refuses files without an execute bit and has no shell to open them with.
   For files ending .bat, .html or .txt only, it lets them pass Mono's execute-permission check
   and, when Mono executes one, runs instead the batch stand-in bat.sh (.bat) or xdg-open. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <string.h>
#include <strings.h>
#include <unistd.h>

static const char *shell_ext(const char *path)
{
	const char *dot = path ? strrchr(path, '.') : NULL;
	if (dot && (!strcasecmp(dot, ".bat") || !strcasecmp(dot, ".html") || !strcasecmp(dot, ".txt")))
		return dot;
	return NULL;
}

int access(const char *path, int mode)
{
	int (*real)(const char *, int) = dlsym(RTLD_NEXT, "access");
	if (shell_ext(path))
		mode &= ~X_OK;
	return real(path, mode);
}

int execve(const char *path, char *const argv[], char *const envp[])
{
	int (*real)(const char *, char *const[], char *const[]) = dlsym(RTLD_NEXT, "execve");
	const char *ext = shell_ext(path);
	if (ext && !strcasecmp(ext, ".bat")) {
		char *const batch[] = {"sh", BAT_SH, (char *)path, NULL};
		return real("/bin/sh", batch, envp);
	}
	if (ext) {
		char *const open[] = {"xdg-open", (char *)path, NULL};
		return real("/usr/bin/xdg-open", open, envp);
	}
	return real(path, argv, envp);
}
