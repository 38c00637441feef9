/* Stand-in for ConvertAgent.dll, the document-to-fax converter clsFaxFile calls (InitAgent, SetPageHeader,
   SetPageFooter, ConvertDoc, GetTiffPageCount, CleanAgent). It hands the work on to Debian's tools: PDF through
   Ghostscript, plain text through Ghostscript's gslp.ps (no heading), pictures and TIFF through ImageMagick, office documents
   through LibreOffice when it is installed (else they fail), and writes a G4 fax TIFF with the page header and
   footer drawn by ImageMagick. Built into libConvertAgent.so beside the program. */
#include "handon.h"

static char header[1024], footer[1024];

/* Type, wait time and registration are taken as given; the stand-in has no trial mode to lift. */
int InitAgent(int aType, int aWaitTime, const char *RegName, const char *RegCode)
{
    (void)aType; (void)aWaitTime; (void)RegName; (void)RegCode;
    return 0;
}

int SetPageHeader(const char *szContent)
{
    snprintf(header, sizeof header, "%s", szContent ? szContent : "");
    return 0;
}

int SetPageFooter(const char *szContent)
{
    snprintf(footer, sizeof footer, "%s", szContent ? szContent : "");
    return 0;
}

int CleanAgent(void)
{
    header[0] = footer[0] = 0;
    return 0;
}

static int pdf_to_tif(char *pdf, char *out)
{
    char arg[4200];
    snprintf(arg, sizeof arg, "-sOutputFile=%s", out);
    char *argv[] = { "gs", "-q", "-dNOPAUSE", "-dBATCH", "-dSAFER", "-sDEVICE=tiffg4", "-r204x196", arg, pdf, NULL };
    return run(argv);
}

/* Converts SFile into the fax TIFF DFile; 0 on success, -1 when the document cannot be converted. */
int ConvertDoc(const char *SFile, const char *DFile)
{
    char src[4096], dst[4096], ext[16], permit[4200], dir[] = "/tmp/convertagentXXXXXX";
    int rc;
    unix_path(src, SFile, sizeof src);
    unix_path(dst, DFile, sizeof dst);
    path_ext(src, ext, sizeof ext);
    if (access(src, R_OK) != 0) return -1;
    unlink(dst);
    if (strcmp(ext, "pdf") == 0)
        rc = pdf_to_tif(src, dst);
    else if (strcmp(ext, "txt") == 0)
    {
        snprintf(permit, sizeof permit, "--permit-file-read=%s", src);
        char out[4200];
        snprintf(out, sizeof out, "-sOutputFile=%s", dst);
        char *argv[] = { "gs", "-q", "-dNOPAUSE", "-dBATCH", "-dSAFER", permit, "-sDEVICE=tiffg4", "-r204x196", out,
                         "--", "gslp.ps", "-B", src, NULL };
        rc = run(argv);
    }
    else if (!strcmp(ext, "tif") || !strcmp(ext, "tiff") || !strcmp(ext, "bmp") || !strcmp(ext, "jpg")
             || !strcmp(ext, "jpeg") || !strcmp(ext, "gif") || !strcmp(ext, "png"))
    {
        char *argv[] = { "convert", src, "-background", "white", "-alpha", "remove", "-alpha", "off",
                         "-resize", "1728x", "-monochrome", "-compress", "Group4", dst, NULL };
        rc = run(argv);
    }
    else
    {
        /* Office documents: LibreOffice makes a PDF in a temporary folder, Ghostscript the TIFF. */
        char pdf[4200], *base = strrchr(src, '/'), *dot;
        if (!mkdtemp(dir)) return -1;
        char *argv[] = { "soffice", "--headless", "--convert-to", "pdf", "--outdir", dir, src, NULL };
        snprintf(pdf, sizeof pdf, "%s/%s", dir, base ? base + 1 : src);
        dot = strrchr(pdf, '.');
        if (dot && dot > pdf + strlen(dir)) strcpy(dot, ".pdf");
        rc = run(argv) == 0 && access(pdf, R_OK) == 0 ? pdf_to_tif(pdf, dst) : -1;
        unlink(pdf);
        rmdir(dir);
    }
    if (rc != 0 || access(dst, R_OK) != 0) return -1;
    if (header[0] || footer[0])
    {
        char *argv[] = { "convert", dst, "-pointsize", "20", "-gravity", "NorthWest",
                         "-annotate", "+10+5", header, "-gravity", "SouthWest", "-annotate", "+10+5", footer,
                         "-monochrome", "-compress", "Group4", dst, NULL };
        if (run(argv) != 0) return -1;
    }
    return 0;
}

/* The number of pages (image directories) of a TIFF, read from its directory chain; -1 if it is no TIFF. */
int GetTiffPageCount(const char *szFileName)
{
    char path[4096];
    unsigned char b[8];
    int count = 0, le;
    unix_path(path, szFileName, sizeof path);
    FILE *f = fopen(path, "rb");
    if (!f) return -1;
    if (fread(b, 1, 8, f) != 8 || !((b[0] == 'I' && b[1] == 'I') || (b[0] == 'M' && b[1] == 'M'))) { fclose(f); return -1; }
    le = b[0] == 'I';
#define U16(p) (le ? (p)[0] | (p)[1] << 8 : (p)[0] << 8 | (p)[1])
#define U32(p) (le ? (unsigned long)(p)[0] | (unsigned long)(p)[1] << 8 | (unsigned long)(p)[2] << 16 | (unsigned long)(p)[3] << 24 \
                   : (unsigned long)(p)[0] << 24 | (unsigned long)(p)[1] << 16 | (unsigned long)(p)[2] << 8 | (unsigned long)(p)[3])
    unsigned long off = U32(b + 4);
    while (off != 0 && count < 10000)
    {
        if (fseek(f, (long)off, SEEK_SET) != 0 || fread(b, 1, 2, f) != 2) break;
        unsigned entries = U16(b);
        if (fseek(f, (long)entries * 12, SEEK_CUR) != 0 || fread(b, 1, 4, f) != 4) { count++; break; }
        count++;
        off = U32(b);
    }
    fclose(f);
    return count;
}
