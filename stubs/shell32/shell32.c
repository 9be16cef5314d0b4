/* Stand-in for shell32.dll's ExtractIconA, built as libshell32.so beside Toolbox.exe for Mono.
   A file that is not an executable, DLL or icon file (Linux programs among them) gives 1, as
   Windows' ExtractIcon does. Icons inside an .exe, .dll or .ico could not come back as a handle
   through the Integer that the Toolbox's Declare returns on 64-bit Mono: those and missing files
   yield no icon (0). */
#include <stdio.h>

int ExtractIconA(int hInst, const char *lpszExeFileName, int nIconIndex)
{
    unsigned char head[4] = {0};
    FILE *file = fopen(lpszExeFileName, "rb");

    if (file == NULL)
        return 0;
    fread(head, 1, sizeof head, file);
    fclose(file);
    if ((head[0] == 'M' && head[1] == 'Z') || (head[0] == 0 && head[1] == 0 && head[2] == 1 && head[3] == 0))
        return 0;
    return 1;
}
