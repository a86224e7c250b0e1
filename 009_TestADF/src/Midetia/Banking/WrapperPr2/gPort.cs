/*
 * Holds process-wide static fields for a device's type and capabilities (magnetic, MICR, scanner,
 * ADF, scan-to-memory) and unmanaged pointers with lengths for a front and a rear image; nothing
 * in this class sets or reads them.
 */
using System;

namespace Midetia.Banking.WrapperPr2
{
    public class gPort
    {

        public static String Global;
        public static String PrType;
        public static Boolean HasMagneticH;
        public static Boolean HasMagneticV80;
        public static Boolean HasMagneticV160;
        public static Boolean HasMicr;
        public static Boolean HasScanner;
        public static Boolean HasADF;
        public static Boolean ScanToMem;

        // Immagini fronte retro
        public static IntPtr pImageF = IntPtr.Zero;
        public static int llImageF;
        public static IntPtr pImageR = IntPtr.Zero;
        public static int llImageR;

        public gPort() { }
    }
}
