/* Stand-in for the phone's coredll.dll, with the calls SMS2Mail makes. The build places it beside
   SMS2Mail.exe under each spelling the code declares. GetFocus and SendMessage set the phone
   keypad's input mode, which has no counterpart here: both return 0. CreateProcess really starts
   the program it is given. */
#include <spawn.h>
#include <stdlib.h>
#include <string.h>
#include <sys/types.h>

extern char **environ;

/* The phone's PROCESS_INFORMATION, as frm_main.ProcessInfo lays it out. */
struct process_info {
    void *process;
    void *thread;
    int process_id;
    int thread_id;
};

void *GetFocus(void)
{
    return 0;
}

int SendMessage(void *window, int message, int wparam, int lparam)
{
    return 0;
}

/* The phone path's backslashes become slashes; returns nonzero once the program runs, 0 when
   nothing could be started. */
int CreateProcess(const char *image_name, const char *command_line, void *process_attributes,
                  void *thread_attributes, int inherit_handles, int creation_flags,
                  void *environment, void *current_directory, unsigned char *startup_info,
                  struct process_info *info)
{
    char *path = strdup(image_name);
    for (char *c = path; *c; c++)
        if (*c == '\\')
            *c = '/';
    char *argv[] = { path, NULL };
    pid_t pid;
    int failed = posix_spawn(&pid, path, NULL, NULL, argv, environ);
    free(path);
    if (failed)
        return 0;
    if (info)
        info->process_id = pid;
    return 1;
}
