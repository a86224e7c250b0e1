/*
 * Stand-in for Jpeg2Pdf.dll, the JPEG-to-PDF library of the scanner toolkit: OL_Jpeg2Pdf really
 * makes a PDF of the JPEG files of a folder, one page per JPEG (name order), each JPEG embedded
 * as it is (/DCTDecode). Calls are journaled to the file named by PR2W32_LOG (default pr2w32.log).
 */
#include "pdfjpeg.h"

/*
 * fileNamePdf: the PDF name, put in dirToSave unless it holds a folder itself; dirToLoad: the
 * folder of the JPEG files; pdfW x pdfH: page size in points (<= 0: A4). Returns 0, -1 when
 * dirToLoad is no folder, -2 when it holds no JPEG, -3 when the PDF cannot be written.
 */
short OL_Jpeg2Pdf(const char *fileNamePdf, const char *dirToSave, const char *dirToLoad, int pdfW, int pdfH)
{
    char load[PATH_MAX], save[PATH_MAX], name[PATH_MAX], pdf[2 * PATH_MAX + 2];
    const char *log = getenv("PR2W32_LOG");
    FILE *f;
    int rc;
    win_path(dirToLoad, load);
    win_path(dirToSave, save);
    win_path(fileNamePdf, name);
    if (strchr(name, '/') || !*save)
        snprintf(pdf, sizeof pdf, "%s", name);
    else
        snprintf(pdf, sizeof pdf, "%s/%s", save, name);
    rc = folder_to_pdf(load, pdf, pdfW > 0 && pdfH > 0 ? pdfW : 595.28, pdfW > 0 && pdfH > 0 ? pdfH : 841.89);
    if ((f = fopen(log && *log ? log : "pr2w32.log", "a"))) {
        fprintf(f, "OL_Jpeg2Pdf(fileNamePdf=\"%s\", dirToSave=\"%s\", dirToLoad=\"%s\", pdfW=%d, pdfH=%d) = %d\n",
                fileNamePdf ? fileNamePdf : "", dirToSave ? dirToSave : "", dirToLoad ? dirToLoad : "", pdfW, pdfH, rc);
        fclose(f);
    }
    return (short)rc;
}
