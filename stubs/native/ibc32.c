/* Stand-in for ibc32.dll (a Windows helper library), only the entry point the project calls:
   Ibc32UseTransformFloatInt, behind clsgecls.DataSingleTo4Byte and Data4ByteToSingle.
   Built into libibc32.so, which Mono finds beside the assemblies for "ibc32.dll". */
#include <string.h>

/* direct 0x12 (18): the IEEE single afl[0] becomes its four bytes, in memory order (low byte
   first), one byte in each of aint[0..3]. direct 0x21 (33): the four bytes aint[0..3] become the
   single afl[0]. Mono passes the ByRef arrays as pointers to their first elements' addresses.
   Returns 0, or -1 for any other direction. */
int Ibc32UseTransformFloatInt(int direct, float **afl, int **aint)
{
    unsigned char b[4];
    int i;
    if (direct == 0x12) {
        memcpy(b, &(*afl)[0], 4);
        for (i = 0; i < 4; i++) (*aint)[i] = b[i];
        return 0;
    }
    if (direct == 0x21) {
        for (i = 0; i < 4; i++) b[i] = (unsigned char)(*aint)[i];
        memcpy(&(*afl)[0], b, 4);
        return 0;
    }
    return -1;
}
