/* Stand-in for the game's system\Game.exe, so that the launcher can start, find and end it.
   It appends its command line to Game.log beside itself, makes the Game.ini and User.ini that
   the game makes on its first start in the save folder ($HOME/Harry Potter II) when either is
   missing, then runs until it is ended, or for 60 seconds at most. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>
#include <sys/stat.h>

static void make_ini(const char *folder, const char *name, const char *text)
{
    char path[4096];
    snprintf(path, sizeof path, "%s/%s", folder, name);
    if (access(path, F_OK) == 0)
        return;
    FILE *f = fopen(path, "w");
    if (f) {
        fputs(text, f);
        fclose(f);
    }
}

int main(int argc, char **argv)
{
    char self[4096], log[4200], saves[4096];
    ssize_t n = readlink("/proc/self/exe", self, sizeof self - 1);
    self[n > 0 ? n : 0] = 0;
    char *slash = strrchr(self, '/');
    if (slash)
        *slash = 0;
    snprintf(log, sizeof log, "%s/Game.log", self);
    FILE *f = fopen(log, "a");
    if (f) {
        for (int i = 1; i < argc; i++)
            fprintf(f, i > 1 ? " %s" : "%s", argv[i]);
        fputc('\n', f);
        fclose(f);
    }

    snprintf(saves, sizeof saves, "%s/Harry Potter II", getenv("HOME") ? getenv("HOME") : ".");
    mkdir(saves, 0755);
    make_ini(saves, "Game.ini",
             "[WinDrv.WindowsClient]\r\nWindowedViewportX=640\r\nWindowedViewportY=480\r\n\r\n"
             "[D3DDrv.D3DRenderDevice]\r\nUseFullscreen=True\r\n\r\n"
             "[HGame.baseConsole]\r\nbDebugMode=False\r\n");
    make_ini(saves, "User.ini", "[Engine.PlayerPawn]\r\nDefaultFOV=90\r\n");

    sleep(60);
    return 0;
}
