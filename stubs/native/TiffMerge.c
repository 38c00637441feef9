/* Stand-in for TiffMerge.dll (clsFaxFile.CallTiffMerge): appends the pages of one TIFF to another through
   libtiff's tiffcp. Built into libTiffMerge.so beside the program. */
#include "handon.h"

/* Writes strNewTiff with the pages of strHeadTiff followed by those of strMainTiff; 0 on success. */
int TiffMerge(const char *strHeadTiff, const char *strMainTiff, const char *strNewTiff)
{
    char head[4096], main_[4096], out[4096];
    unix_path(head, strHeadTiff, sizeof head);
    unix_path(main_, strMainTiff, sizeof main_);
    unix_path(out, strNewTiff, sizeof out);
    char *argv[] = { "tiffcp", head, main_, out, NULL };
    return run(argv) == 0 ? 0 : -1;
}
