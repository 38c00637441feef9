/* Stand-in for udll.dll, the driver of the client's USB key (clsZenroRel.CheckDirectory).
   No such device exists here, so the stand-in reports that no key is present; the client then keeps
   its data on the hard disk. Built into libudll.so, which Mono finds beside the program. */

/* A handle for the device object; 1 stands for the one object this stand-in hands out. */
int UDLL_CreateCUSBDevice(void)
{
    return 1;
}

/* 0: no key is plugged in. */
int UDLL_DeviceExist(int aobj)
{
    (void)aobj;
    return 0;
}

/* No key, so no drive letter: returns 0 (False) and leaves aDev as it was. */
int UDLL_GetDriveLetter(int aobj, int aType, unsigned short *aDev)
{
    (void)aobj; (void)aType; (void)aDev;
    return 0;
}

int UDLL_DestroyCUSBDevice(int aobj)
{
    (void)aobj;
    return 0;
}
