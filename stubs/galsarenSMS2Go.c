/* Stand-in for the SMS forwarder galsarenSMS2Go.exe that the main window's Activate starts. It
   forwards nothing: it keeps running until /log.lg, into which the main window writes "2" when
   Activate is cleared, holds "2", then empties that file and ends. */
#include <stdio.h>
#include <string.h>
#include <unistd.h>

#define STOP_FILE "/log.lg"

int main(void)
{
    for (;;) {
        char content[3] = "";
        FILE *file = fopen(STOP_FILE, "r");
        if (file) {
            if (!fgets(content, sizeof content, file))
                content[0] = 0;
            fclose(file);
        }
        if (strcmp(content, "2") == 0) {
            file = fopen(STOP_FILE, "w");
            if (file)
                fclose(file);
            return 0;
        }
        usleep(200000);
    }
}
