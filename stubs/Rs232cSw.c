/* Stand-in for the Windows DLL RS232cSw.dll and the switch on the port:
   COM port n is the file COMn in $RS232CSW_DIR (else the current folder),
   and RtsOnOff writes the RTS line's state into it. */
#include <stdio.h>
#include <stdlib.h>
#include <unistd.h>

static FILE *port;

void EndDll(void)
{
    if (port) fclose(port);
    port = NULL;
}

int InitDll(int hWnd, int ComNo)
{
    char path[4096];
    const char *dir = getenv("RS232CSW_DIR");
    EndDll();
    snprintf(path, sizeof path, "%s/COM%d", dir ? dir : ".", ComNo);
    port = fopen(path, "r+");
    return port != NULL;
}

void RtsOnOff(int Pin)
{
    if (!port) return;
    rewind(port);
    ftruncate(fileno(port), 0);
    fputs(Pin ? "RTS on\n" : "RTS off\n", port);
    fflush(port);
}
