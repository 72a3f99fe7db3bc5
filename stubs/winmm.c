/*
 * Stand-in for winmm.dll (Windows multimedia), which does not exist off Windows.
 * Built by src/VMPROArchiveManager4.vbproj into libwinmm.so beside the exe, where Mono
 * finds it for `Declare ... Lib "winmm.dll"`. Only the one function the program calls.
 *
 * waveOutGetNumDevs: the number of sound playback devices this machine really has,
 * counted as the ALSA playback device nodes /dev/snd/pcmC*D*p. The environment variable
 * WINMM_SOUND_DEVICES, when set, is the pattern of those nodes instead (the tests point it
 * at folders of their own).
 */
#include <stddef.h>
#include <stdlib.h>
#include <glob.h>

unsigned int waveOutGetNumDevs(void)
{
    glob_t found;
    unsigned int count = 0;
    const char *pattern = getenv("WINMM_SOUND_DEVICES");
    if (pattern == NULL)
        pattern = "/dev/snd/pcmC*D*p";
    if (glob(pattern, 0, NULL, &found) == 0) {
        count = (unsigned int)found.gl_pathc;
        globfree(&found);
    }
    return count;
}
