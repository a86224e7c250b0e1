using Midetia.Banking.WrapperPr2;

namespace PR2W32_NETWrapper
{
    /// <summary>
    /// Static fields form one program-wide setting set; unassigned fields keep zero defaults.
    /// </summary>
    public class gScanPropertyLad
    {
        //variabile per il formato del filmato 
        public static short Format_Type;
        //variabili per la scansione della busta
        public static PR2_ScanDPI DPI;
        public static PR2_ScanMode Scan_Mode;
        public static PR2_ImageBPP Scan_Img_Type;
        //variabili per la scansione del documento
        public static PR2_AcquisitionType Acquisition_Type;
    }
}
