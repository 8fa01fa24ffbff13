/* Stand-in for SACOMSW.DLL, the Windows driver of the USB relay board, which
   with the board itself cannot be had here. It models one board whose input
   is wired to its relay; its ID switch is the environment variable SACOMSW_ID
   (0 when unset). Build: gcc -shared -fPIC -o SACOMSW.DLL sacomsw.c */
#include <stdlib.h>

static int opened;
static unsigned char relay;

static int board_id(void)
{
    const char *id = getenv("SACOMSW_ID");
    return id ? atoi(id) : 0;
}

short Sacomsw_Device_Open(short Id)
{
    if (Id != board_id())
        return 6;
    if (opened)
        return 3;
    opened = 1;
    relay = 0;
    return 0;
}

void Sacomsw_Device_Close(short Id)
{
    if (Id == board_id())
        opened = 0;
}

short Sacomsw_Out(short Id, unsigned char OnOff)
{
    if (!opened || Id != board_id())
        return 7;
    relay = OnOff;
    return 0;
}

short Sacomsw_In(short Id, unsigned char *OnOff)
{
    if (!opened || Id != board_id())
        return 7;
    *OnOff = relay;
    return 0;
}
