/* Stand-in for the phone's aygshell.dll, of which SoundPlayer calls SndOpen, SndPlayAsync,
   SndClose and SndStop: it opens the sound file, says on stderr which file it plays, and
   returns. Mono finds it as libaygshell.so beside the program. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define S_OK 0
#define E_FAIL 0x80004005

typedef struct {
    FILE *file;
    char name[4096];
} sound;

int SndOpen(const char *pszSoundFile, sound **phSound)
{
    FILE *file = fopen(pszSoundFile, "rb");
    *phSound = NULL;
    if (file == NULL) {
        fprintf(stderr, "aygshell: cannot open %s\n", pszSoundFile);
        return E_FAIL;
    }
    *phSound = calloc(1, sizeof(sound));
    (*phSound)->file = file;
    strncpy((*phSound)->name, pszSoundFile, sizeof((*phSound)->name) - 1);
    return S_OK;
}

int SndPlayAsync(sound *hSound, int dwFlags)
{
    if (hSound == NULL)
        return E_FAIL;
    fprintf(stderr, "aygshell: playing %s\n", hSound->name);
    fflush(stderr);
    return S_OK;
}

int SndClose(sound *hSound)
{
    if (hSound == NULL)
        return E_FAIL;
    fclose(hSound->file);
    free(hSound);
    return S_OK;
}

int SndStop(int soundScope, sound *hSound)
{
    return S_OK;
}
