/* Stand-in for the Windows shell's shell32.dll, which this machine lacks: eTunes calls
 * ShellExecuteEx with the verb "properties" to show a song file's properties. This stand-in
 * shows nothing; it reports the verb and the file it was asked to show on standard output and
 * returns success. Build: gcc -shared -fPIC -o libshell32.so shell32.c */
#include <stdio.h>

/* Laid out as eTunes.vb declares SHELLEXECUTEINFO: Integer fields are 32-bit, Strings are
 * pointers to the ANSI text the marshaller makes. */
struct shellexecuteinfo {
    int cbSize;
    int fMask;
    int hwnd;
    const char *lpVerb;
    const char *lpFile;
    const char *lpParameters;
    const char *lpDirectory;
    int nShow;
    int hInstApp;
    int lpIDList;
    const char *lpClass;
    int hkeyClass;
    int dwHotKey;
    int hIcon;
    int hProcess;
};

int ShellExecuteEx(struct shellexecuteinfo *info)
{
    printf("ShellExecuteEx: %s %s\n", info->lpVerb ? info->lpVerb : "", info->lpFile ? info->lpFile : "");
    fflush(stdout);
    return 1;
}
