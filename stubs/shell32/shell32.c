/* Stand-in for shell32.dll's ExtractIconA, built as libshell32.so beside Toolbox.exe for Mono.
   Linux programs hold no icon resources, and an icon handle could not come back through the
   Integer that the Toolbox's Declare returns on 64-bit Mono: every file yields no icon (0). */
int ExtractIconA(int hInst, const char *lpszExeFileName, int nIconIndex)
{
    return 0;
}
