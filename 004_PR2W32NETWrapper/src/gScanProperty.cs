/*
 * Holds scan settings in static fields shared across the process; nothing here assigns them, so
 * each starts at its default.
 */
using System;
using Midetia.Banking.WrapperPr2;

namespace PR2W32_NETWrapper
{
    public class gScanProperty
    {
    public static Int16 Format_Type;
    public static PR2_ScanDPI DPI;
    public static PR2_ScanMode Scan_Mode;
    public static  PR2_ImageBPP Scan_Img_Type;
    public static PR2_AcquisitionType Acquisition_Type;
    
    }
}
