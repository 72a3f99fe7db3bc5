/*
 * Stand-in for winmm.dll (Windows multimedia), which does not exist off Windows.
 * Built by src/VMPROArchiveManager4.vbproj into libwinmm.so beside the exe, where Mono
 * finds it for `Declare ... Lib "winmm.dll"`. Only the one function the program calls.
 *
 * waveOutGetNumDevs: the number of sound playback devices this machine really has,
 * counted as the ALSA playback device nodes /dev/snd/pcmC*D*p.
 */
#include <stddef.h>
#include <glob.h>

long long waveOutGetNumDevs(void)
{
    glob_t found;
    long long count = 0;
    if (glob("/dev/snd/pcmC*D*p", 0, NULL, &found) == 0) {
        count = (long long)found.gl_pathc;
        globfree(&found);
    }
    return count;
}
