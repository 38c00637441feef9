/* Stand-in for pdf2image.dll (clsFaxFile.PdfToTif / ConvertPDFToImage): renders a PDF into a multi-page
   TIFF through Ghostscript. Built into libpdf2image.so beside the program. */
#include "handon.h"

/* The registration code is taken as given; the stand-in has no trial mode to lift. */
void PDFToImageSetCode(const char *szRegcode)
{
    (void)szRegcode;
}

/* Converts pages firstPage..lastPage (-1: all) of the PDF at the given resolution; the device follows the
   bit count and compression (1 bit: 3 G3, 4 G4, 5 LZW, 0x8005 PackBits; 8 bits grey; else colour).
   Returns 0 on success. */
int PDFToImageConverter(const char *szPDFFileName, const char *szOutputName, const char *szUserPassword,
                        const char *szOwnPassword, int xresolution, int yresolution, int bitcount,
                        int compression, int quality, int grayscale, int multipage, int firstPage, int lastPage)
{
    char pdf[4096], out[4200], res[64], first[48], last[48], pw[512];
    char *argv[16];
    int n = 0;
    (void)szOwnPassword; (void)quality; (void)multipage;
    unix_path(pdf, szPDFFileName, sizeof pdf);
    snprintf(out, sizeof out, "-sOutputFile=");
    unix_path(out + strlen(out), szOutputName, sizeof out - strlen(out));
    snprintf(res, sizeof res, "-r%dx%d", xresolution > 0 ? xresolution : 200, yresolution > 0 ? yresolution : 200);
    argv[n++] = "gs"; argv[n++] = "-q"; argv[n++] = "-dNOPAUSE"; argv[n++] = "-dBATCH"; argv[n++] = "-dSAFER";
    if (bitcount == 1)
        argv[n++] = compression == 3 ? "-sDEVICE=tiffg3" : compression == 5 ? "-sDEVICE=tifflzw"
                  : compression == 0x8005 ? "-sDEVICE=tiffpack" : "-sDEVICE=tiffg4";
    else
        argv[n++] = bitcount == 8 || grayscale ? "-sDEVICE=tiffgray" : "-sDEVICE=tiff24nc";
    argv[n++] = res;
    if (firstPage > 0) { snprintf(first, sizeof first, "-dFirstPage=%d", firstPage); argv[n++] = first; }
    if (lastPage > 0) { snprintf(last, sizeof last, "-dLastPage=%d", lastPage); argv[n++] = last; }
    if (szUserPassword && *szUserPassword) { snprintf(pw, sizeof pw, "-sPDFPassword=%s", szUserPassword); argv[n++] = pw; }
    argv[n++] = out;
    argv[n++] = pdf;
    argv[n] = NULL;
    return run(argv) == 0 && access(out + 13, F_OK) == 0 ? 0 : -1;
}
