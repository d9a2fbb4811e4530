/* Stand-in for winmm.dll, the Windows multimedia library, which Mono on Linux lacks.
   It drives no sound device: each call writes one line, naming the function and what it
   was given, to the file named by WINMM_LOG, else to standard error. */
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>

static void say(const char *format, ...)
{
    const char *name = getenv("WINMM_LOG");
    FILE *log = name ? fopen(name, "a") : stderr;
    va_list args;
    if (!log)
        return;
    va_start(args, format);
    vfprintf(log, format, args);
    va_end(args);
    fputc('\n', log);
    if (log != stderr)
        fclose(log);
}

/* Returns 1 (TRUE), or 0 when the named file can't be opened. With no file name it stops
   the sound that plays. */
int sndPlaySoundA(const char *file, unsigned flags)
{
    FILE *sound;
    if (!file || !*file) {
        say("sndPlaySoundA stop flags=%u", flags);
        return 1;
    }
    say("sndPlaySoundA %s flags=%u", file, flags);
    sound = fopen(file, "rb");
    if (!sound)
        return 0;
    fclose(sound);
    return 1;
}

int mciSendStringA(const char *command, char *answer, unsigned length, int window)
{
    say("mciSendStringA %s", command);
    return 0;
}
