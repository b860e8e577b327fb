/* Stand-in for the phone's coredll.dll, with the calls SMS2Mail makes. The build places it beside
   SMS2Mail.exe under each spelling the code declares. GetFocus and SendMessage set the phone
   keypad's input mode, which has no counterpart here: both return 0. CreateProcess really starts
   the program it is given. */
#define _GNU_SOURCE
#include <errno.h>
#include <fcntl.h>
#include <stdlib.h>
#include <string.h>
#include <sys/types.h>
#include <sys/wait.h>
#include <unistd.h>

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

/* The phone path's backslashes become slashes. A child starts the program and ends at once, so
   that, as on the phone, the program is nobody's child to wait for; its id comes back through a
   pipe, followed by the error when it could not be started. Returns nonzero once the program
   runs, 0 when nothing could be started. */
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
    int report[2];
    if (pipe2(report, O_CLOEXEC) != 0) {
        free(path);
        return 0;
    }
    pid_t child = fork();
    if (child == 0) {
        pid_t program = fork();
        if (program == 0) {
            execv(path, argv);
            int error = errno;
            write(report[1], &error, sizeof error);
            _exit(127);
        }
        write(report[1], &program, sizeof program);
        _exit(0);
    }
    close(report[1]);
    free(path);
    int answer[2];
    ssize_t got = 0, n;
    if (child > 0) {
        while (got < (ssize_t)sizeof answer && (n = read(report[0], (char *)answer + got, sizeof answer - got)) > 0)
            got += n;
        waitpid(child, NULL, 0);
    }
    close(report[0]);
    if (got != sizeof(pid_t) || answer[0] <= 0)
        return 0;
    if (info)
        info->process_id = answer[0];
    return 1;
}
