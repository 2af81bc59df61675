/* Stand-in for the gamepad and winmm.dll's joyGetPosEx: there is no gamepad here.
   Built as libwinmm.so, which Mono loads for Lib "winmm.dll". The stick, buttons and hat
   are read on each call from the plain text file that JOYSTICK names: nine integers,
   dwXpos dwYpos dwZpos dwTpos dwUpos dwVpos dwButtons dwButtonNumber dwPOV. A dwSize that
   isn't the size of JOYINFOEX is refused. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define JOYERR_NOERROR 0
#define JOYERR_PARMS 165
#define JOYERR_UNPLUGGED 167

typedef struct {
    int dwSize, dwFlags;
    int values[9];
    int dwReserved1, dwReserved2;
} JOYINFOEX;

int joyGetPosEx(int uJoyID, JOYINFOEX *pji)
{
    int values[9];
    const char *path = getenv("JOYSTICK");
    FILE *file;
    int count = 0;

    if (pji->dwSize != sizeof *pji)
        return JOYERR_PARMS;
    file = path && uJoyID == 0 ? fopen(path, "r") : NULL;
    if (file == NULL)
        return JOYERR_UNPLUGGED;
    while (count < 9 && fscanf(file, "%d", &values[count]) == 1)
        count++;
    fclose(file);
    if (count < 9)
        return JOYERR_UNPLUGGED;
    memcpy(pji->values, values, sizeof values);
    return JOYERR_NOERROR;
}
