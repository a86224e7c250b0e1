/*
 * Holds process-wide static fields with no locking: two strings, boolean flags and two
 * pointer-and-length pairs, all shared by any code that reads or writes them.
 */
namespace Midetia.Banking.WrapperPr2
{
    using System;

    public class gPort
    {
        public static string Global;
        public static string PrType;
        public static bool HasMagneticH;
        public static bool HasMagneticV80;
        public static bool HasMagneticV160;
        public static bool HasMicr;
        public static bool HasScanner;
        public static bool HasADF;
        public static bool ScanToMem;
        /// <summary>
        /// Each IntPtr goes with the int field after it; nothing here allocates or frees that
        /// memory.
        /// </summary>
        public static IntPtr pImageF;
        public static int llImageF;
        public static IntPtr pImageR;
        public static int llImageR;
    }
}
