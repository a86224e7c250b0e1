/*
 * Drives a document printer with optional MICR reader, magnetic stripe unit, scanner and ADF
 * through the native PR2w32.dll driver, and converts JPEG images to PDF through PR2w32.dll and
 * Jpeg2Pdf.dll. One of the OpenPort overloads must run first. It stores the port name in
 * gPort.Global, opens the driver, decodes the device's type and capability bits into gPort fields,
 * and sends a default form setup through PrtSet. The device methods then pass gPort.Global as the
 * port and mostly return the driver's Int16 status, where 0 is success; GetErrorString turns a
 * status into its name. Scan methods send a setup call before the read call, convert window
 * coordinates from centimetres to pixels at the chosen resolution, and build output file names
 * from a base name plus F/R suffixes.
 */
using System;
using System.IO;
using System.Linq;
using System.Text;
using System.Threading;

namespace Midetia.Banking.WrapperPr2
{
    /// <summary>
    /// The application wrapper class
    /// </summary>
    public class Pr2_Class
    {
        #region private property
        /// <summary>
        /// HAS_* values are 1-based bit positions for BitIsSet on DAT_CONF.int_opts: position n
        /// tests the mask 2^(n-1), so HAS_MAGN tests 1, HAS_ADF tests 4, HAS_SCANNER tests 64 and
        /// HAS_MICR tests 128.
        /// </summary>
        protected internal const int HAS_MAGN = 1;
        protected internal const int HAS_SCANNER = 7;
        protected internal const int HAS_MICR = 8;
        protected internal const int HAS_ADF = 3;

        protected internal const int MAGNETIC = 1; //MagnSetH
        protected internal const int SCANNER_FRONT = 3;
        protected internal const int SCANNER_REAR = 4;
        protected internal const int SCANNER_FRONT_REAR = 5;

        //MagnSetV
        protected internal const int VERT160BPI = 1;
        /// <summary>
        /// OpenPort compares DAT_CONF.strip_type with VERT080BPI and VERT160BPI to set the vertical
        /// stripe flags, and the magnetic read and write methods send VERT080BPI as the density
        /// when the 80 flag is set.
        /// </summary>
        protected internal const int VERT080BPI = 2;

        //PrtPosMetricH
        protected internal const int HORIZONTAL = 3;
        protected internal const int RIGHT = 1;
        protected internal const int LEFT = 2;

        //Printer Type
        protected internal const int PR60TYPE = 2;
        /// <summary>
        /// OpenPort compares DAT_CONF.prtype only with PR2E_PLUS_TYPE and PR2TYPE to fill
        /// gPort.PrType; any other reported type is recorded as "none".
        /// </summary>
        protected internal const int PR2845TYPE = 3;
        protected internal const int PR2TYPE = 4;
        protected internal const int PR6TYPE = 5;
        protected internal const int PR4TYPE = 6;
        protected internal const int PR2E_PLUS_TYPE = 7;

        ////Micr Font
        internal const int MICR_CMC7ALPHA = 0;
        protected internal const int MICR_E13B = 1;
        protected internal const int MICR_CMC7NUM = 2;

        //Port Name length
        protected internal const int MAX_PORT_NAME_LEN = 10;

        //Printer mode
        protected internal const int OLIMODE = 0;
        protected internal const int IBMMODE = 1;

        protected internal const int SC_RESOLUTION_203 = 1;
        protected internal const int SC_RESOLUTION_200 = 2;
        protected internal const int SC_RESOLUTION_300 = 3;
        protected internal const int SC_RESOLUTION_600 = 4;

        /// <summary>
        /// Each scan setup sends SC_AUTOMATIC_EJECT when the caller's AutomaticEject flag is true,
        /// otherwise SC_MANUAL_EJECT.
        /// </summary>
        protected internal const int SC_MANUAL_EJECT = 1;
        protected internal const int SC_AUTOMATIC_EJECT = 2;

        //AcquisitionType Field
        protected internal const int SC_RED = 1;
        protected internal const int SC_GREEN = 2;
        protected internal const int SC_RED_GREEN = 3;
        protected internal const int SC_INFRARED = 4;

        //Extended Acquisition Type Field
        protected internal const int SC_EX_RED = 1;
        protected internal const int SC_EX_GREEN = 2;
        protected internal const int SC_EX_BLUE = 3;
        protected internal const int SC_EX_GREY_RGB = 4;
        protected internal const int SC_EX_COLOR_RGB = 5;
        protected internal const int SC_EX_INFRARED = 6;
        protected internal const int SC_EX_GREY_RGB_INFRARED = 7;
        protected internal const int SC_EX_COLOR_RGB_INFRARED = 8;
        protected internal const int SC_EX_UV = 9;
        protected internal const int SC_EX_GREY_RGB_UV = 10;
        protected internal const int SC_EX_COLOR_RGB_UV = 11;

        /// <summary>
        /// Dots-per-inch factors for turning window coordinates into pixels. ScanPlus,
        /// ScanPlusWindow and ScanPlusEx pick 300 or 600 for those DPI codes and fall back to 200
        /// for every other code, so SCAN_RESOLUTION_203 is not picked by them.
        /// </summary>
        protected internal const int SCAN_RESOLUTION_200 = 200;
        protected internal const int SCAN_RESOLUTION_203 = 203;
        protected internal const int SCAN_RESOLUTION_300 = 300;
        protected internal const int SCAN_RESOLUTION_600 = 600;

        /// <summary>
        /// Pixel limits that clamp the end X and Y of a scan window at each resolution; the generic
        /// MAX_PAGE_WIDTH and MAX_PAGE_HEIGHT equal the 200 dpi pair. As a check, 21 cm at 300 dpi
        /// is 21*10/25.4*300 = 2480.3 pixels, which truncates to MAX_PAGE_WIDTH_300.
        /// </summary>
        protected internal const int MAX_PAGE_WIDTH = 1664;
        protected internal const int MAX_PAGE_HEIGHT = 2338;
        protected internal const int MAX_PAGE_WIDTH_200 = 1664;
        protected internal const int MAX_PAGE_HEIGH_200 = 2338;

        protected internal const int MAX_PAGE_WIDTH_203 = 1680;
        protected internal const int MAX_PAGE_HEIGH_203 = 2376;

        protected internal const int MAX_PAGE_WIDTH_300 = 2480;
        protected internal const int MAX_PAGE_HEIGH_300 = 3507;

        protected internal const int MAX_PAGE_WIDTH_600 = 4960;
        protected internal const int MAX_PAGE_HEIGH_600 = 7015;

        /// <summary>
        /// Passed as the ScanType of ScanReadFull_Plus; ScanFull and ScanFullMem both send
        /// SCAN_FULL_WITH_MEASURE.
        /// </summary>
        protected internal const int SCAN_FULL_WITH_MEASURE = 0;
        protected internal const int SCAN_FULL_WITHOUT_MEASURE = 1;

        /// <summary>
        /// ColorOrder in each SCAN_SET_PLUS is COLOR_ORDER_RGB for 24 bits per pixel and
        /// COLOR_ORDER_GRAY for any other depth.
        /// </summary>
        protected internal const int COLOR_ORDER_GRAY = 1;
        protected internal const int COLOR_ORDER_RGB = 2;
        protected internal const int COLOR_ORDER_BGR = 3;

        /// <summary>
        /// Output-format codes for the driver's read calls. ScanFull sends FILE_BMP and ScanFullMem
        /// MEM_BMP, while ScanPlus, ScanPlusWindow and ScanPlusEx pass the caller's
        /// PR2_OutputFormatType value cast to Int16.
        /// </summary>
        protected internal const int SCAN_OUTPUT_FORMAT_MEM_BMP = 0;
        protected internal const int SCAN_OUTPUT_FORMAT_FILE_BMP = 1;
        protected internal const int SCAN_OUTPUT_FORMAT_MEM_JPEG = 2;
        protected internal const int SCAN_OUTPUT_FORMAT_FILE_JPEG = 3;
        protected internal const int SCAN_OUTPUT_FORMAT_MEM_PDF = 4;
        protected internal const int SCAN_OUTPUT_FORMAT_FILE_PDF = 5;

        protected internal const int PR50TYPE = 1;
        protected internal const int SCAN_FULL = 2;

        //for scanner function
        protected internal const int SCAN_WINDOWS = 1;
        protected internal const int SCAN_A4 = 3;


        //Doc Type to use with PrtSet
        protected internal const int SINGLEDOC = 0x40;
        /// <summary>
        /// Document types for DAT_FORM.doctype; OpenPort and SetPrtSet always send SINGLEDOC.
        /// </summary>
        protected internal const int MULTIDOC = 0x42;
        protected internal const int BOOKV = 0x44;
        protected internal const int BOOKH = 0x46;
        protected internal const int JRNLROLL = 0x4a;

        //CPI define
        protected internal const int CPIDFLT = 0;
        /// <summary>
        /// These are driver codes rather than the CPI figures in their names; OpenPort's default
        /// form sends CPI10.
        /// </summary>
        protected internal const int CPI05 = 9;
        protected internal const int CPI10 = 60;
        protected internal const int CPI12 = 61;
        protected internal const int CPI15 = 3;
        protected internal const int CPI16_6 = 62;
        protected internal const int CPI17_1 = 6;
        protected internal const int CPIPROP = 1;

        //LQ Define
        protected internal const int PRT_DRAFT0 = 0; //Only draft 10cpi
        protected internal const int PRT_HSD = 1; //HSD all CPI
        protected internal const int PRT_DRAFT2 = 2; //DIN 66019-2 all CPI
        protected internal const int PRT_NLQ = 3; //NLQ all CPI
        protected internal const int PRT_NLQ2IT = 6; //NLQ2 out-in 18CPI for Italy
        protected internal const int PRT_DRAFTIT = 7; //Draft out-in 18/36CPI per Italy
        protected internal const int PRT_OCRB = 9; //OCRB all CPI
        protected internal const int PRT_OCRA = 10; //OCRA all CPI
        protected internal const int PRT_NLQ2 = 14; //NLQ2 all CPI
        protected internal const int PRT_VHSD = 15; //VHSD all CPI
        protected internal const int PRT_LQ2 = 17; //LQ2 all CPI
        protected internal const int PRT_NLQ1IT = 18; //NLQ1IT all CPI
        protected internal const int PRT_LQ2IT = 20; //LQ2IT all CPI

        //Scan maximum Width in mm
        protected internal const int MAX_SCAN_WIDTH_MM = 210;

        #endregion

        #region public property
        /// <summary>
        /// True only after an OpenPort overload has opened the driver and applied its default form;
        /// cleared by a successful Close and by the finalizer. No method in this class reads it, so
        /// device calls reach the driver whether or not it is set.
        /// </summary>
        public bool IsOpened;

        #endregion

        #region Pr2.dll imported functions

        #region public functions

        #region Dll Functions
        //Old Printer Driver Functions
        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 DrvOpen([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, ref SETUPPRT PrinterPortConf, ref DAT_CONF OpenDataConf);

        /// <summary>
        /// Same signature as DrvOpen; OpenPort chooses between the two with its Reset flag, and
        /// both receive the DAT_CONF by reference, which OpenPort then decodes.
        /// </summary>
        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 DrvOpenSilent([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, ref SETUPPRT PrinterPortConf, ref DAT_CONF OpenDataConf);

        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 DrvClose([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port);

        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 DrvReset([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port);

        /// <summary>
        /// Applies a DAT_FORM form setup; called at the end of both OpenPort overloads and by
        /// SetPrtSet.
        /// </summary>
        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 PrtSet([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, ref DAT_FORM PrinterSettingConf);

        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 DrvGetUSBPortsList(ref string ppStrArray, Int16 size, ref Int16 NumUsbPorts);

        //Micr Functions
        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 MicrSet([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, ref MICRFORM MicrSetParameter);

        /// <summary>
        /// MICR and magnetic reads fill a StringBuilder buffer; Length goes in by reference as the
        /// buffer size the callers here set, 110 in both.
        /// </summary>
        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 MicrRead([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, System.Text.StringBuilder MicrData, ref UInt16 Length);

        //Magnetic Strip Function
        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 MagnSetH([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, ref MAGNETICFORMH MagnSetParameter);

        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 MagnSetV([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, ref MAGNETICFORMV MagnSetParameter);

        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 MagnRead([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, System.Text.StringBuilder MagneticData, ref UInt16 Length);

        /// <summary>
        /// Length is a UInt16, so WriteMagnetic narrows the string length with a cast before
        /// calling.
        /// </summary>
        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 MagnWrite([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string MagneticData, UInt16 Length);

        //Scanner Function - with measure
        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 ScanSet_Plus([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, ref SCAN_SET_PLUS ScanSetProperty_Plus);

        /// <summary>
        /// Reads a whole page into the files or memory described by SCANNER_FULL_PLUS; the callers
        /// here always send ScanSet_Plus first.
        /// </summary>
        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 ScanReadFull_Plus([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, ref SCANNER_FULL_PLUS m_ScanFullPlus, Int16 ScanType, Int16 OutputFormat);

        /// <summary>
        /// WndNumber and lFlag let ScanPlusWindow read front and rear windows in two calls (2 with
        /// flag 1, then 2 with flag 0); single-window callers pass 1 and 0.
        /// </summary>
        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 ScanRead_Plus([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, ref SCANNER_PLUS m_ScanPlus, ref SCANNER_BMP_PLUS m_ScanBmpPlus, Int16 WndNumber, Int16 OutputFormat, Int32 lFlag);

        // Scanner Function - Ex
        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 ScanSet_PlusEx([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, ref SCAN_SET_PLUS_EX ScanSetProperty_PlusEx);

        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 ScanReadFull_PlusEx([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, ref SCANNER_FULL_PLUS_EX m_ScanFullPlusEx, Int16 OutputFormat);

        /// <summary>
        /// Extended read paired with ScanSet_PlusEx; ScanPlusEx sends the extended setup first and
        /// then this single read.
        /// </summary>
        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 ScanRead_PlusEx([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, ref SCANNER_PLUS_EX m_ScanPlusEx, Int16 OutputFormat);

        //Common Printer Functions
        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 PrtInput([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, Int32 Front);

        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 PrtOutput([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, Int32 Front);

        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 PrtMode([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, Int32 OperatingMode);

        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 PrtWrite([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string PrtBuffer, uint nPrtWritten);

        /// <summary>
        /// With CharSet.Ansi the Char argument is marshalled as one ANSI byte; the class passes 'L'
        /// to both positioning calls.
        /// </summary>
        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 PrtPositionV([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, Char PosType, Int16 nCol);

        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 PrtPositionH([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, Char PosType, Int16 nLine);

        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 PrtCPI([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, Byte CharSize);

        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 PrtLPI([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, Int16 LPIsize);

        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 PrtQuality([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, Int16 Qlty);

        /// <summary>
        /// TxData carries the command text, BUFREAD receives the reply, and RESPINFO describes the
        /// reply the caller expects: first and terminator characters, count and timeout.
        /// </summary>
        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 DrvEscape([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, System.Text.StringBuilder TxData, Int32 timeout, ref BUFREAD Data, ref RESPINFO Resp);

        /// <summary>
        /// Type is a byte here, so SetPrintPosition sends (byte)'L' rather than a Char.
        /// </summary>
        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 PrtPosMetricV([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, Byte Type, Int16 where);

        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 PrtPosMetricH([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, Byte Type, Int16 where);

        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 PrtSetAttrib([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, Int32 Attrib, Int32 Action);

        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 PrtSetSpecialDoc([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, Int32 sp_doctype, Int32 reserved, Int32 Action);

        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 PrtSetChar([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, Int16 CharSet);

        //Document Functions
        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 PrtReadWidth([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, ref uint DocWidth);

        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 PrtReadLeftDistance([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, ref uint DocLeftDistance);

        //Maintenance Functions
        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 MntReadID([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, System.Text.StringBuilder str1, System.Text.StringBuilder str2);

        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 MntWriteID([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string strDeviceID);

        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 MntReadCounter([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, Int16 CounterIndex, ref Int32 ReadData, Int16 reserved);

        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 MntResetCounter([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, Int16 CounterIndex, Int16 reserved);

        /// <summary>
        /// ADF_SetStatus calls this to request a mode and then polls PrtGetADFStatus until the
        /// reported status matches.
        /// </summary>
        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 PrtADF([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, Int32 ADFMode);

        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 PrtSetSorter([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, Int32 FlapPos);

        /// <summary>
        /// Status comes back by reference; ADF_GetStatus and ADF_SetStatus both read it.
        /// </summary>
        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 PrtGetADFStatus([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, ref uint Status);

        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 PrtTestDoc([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, ref uint DocStatus);


        //NewFunction for Pr2 and Pr2 Plus
        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 ScanSetJpegQuality_Plus([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, Int32 JpegQuality);

        /// <summary>
        /// EnableDoubleFeed forwards its four bytes here unchanged.
        /// </summary>
        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 PrtSetupDoubleFeed([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Port, Byte enable, Byte mode, Byte threshold, Byte thickness);


        #endregion

        #region Jpeg2Pdf functions

        /// <summary>
        /// Takes no port, so PR_Jpeg2Pdf does not depend on OpenPort having run.
        /// </summary>
        [System.Runtime.InteropServices.DllImport("PR2w32.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 Jpeg2Pdf([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string JpegFolderPath, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string PdfName, Int32 DocType);

        /// <summary>
        /// Imported from Jpeg2Pdf.dll rather than PR2w32.dll, and also takes no port;
        /// Convert_Jpeg2Pdf forwards to it.
        /// </summary>
        [System.Runtime.InteropServices.DllImport("Jpeg2Pdf.dll", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        private static extern Int16 OL_Jpeg2Pdf([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string FileNamePdf, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string DirToSave, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string DirToLoad, Int32 PdfW, Int32 PdfH);
        #endregion
        #endregion
        #endregion


        #region Local function

        /// <summary>
        /// Tests a 1-based bit position in Value by building the mask 2^(Bit-1) with Math.Pow and
        /// ANDing it with Value. OpenPort uses it to decode DAT_CONF.int_opts with the HAS_*
        /// positions.
        /// </summary>
        private bool BitIsSet(Int64 Value, int Bit)
        {
            // Zero or negative positions are rejected before any mask is built.
            if (Bit <= 0) return false;
            int powerBase = 2;
            if (Bit == SINGLEDOC) powerBase = -2;
            else powerBase = 2;

            // Example with Bit 8: Math.Pow(2, 7) is 128, so Value 0xC4 gives 0xC4 & 128 = 128 > 0
            // and returns true, while Value 0x04 gives 0 and returns false. For the positions used
            // here the double converts exactly to Int64.
            return (((Int64)Math.Pow(powerBase, Bit - 1) & Value) > 0);
        }

        /// <summary>
        /// class contructor
        /// </summary>
        public Pr2_Class()
        {
            // No driver call happens here; the port is opened only by OpenPort.
            IsOpened = false;
        }

        /// <summary>
        /// class destructor
        /// </summary>
        ~Pr2_Class()
        {
            // Only the flag is cleared; no driver call is made, so releasing the port needs an
            // explicit Close.
            IsOpened = false;
        }
        /// <summary>
        /// Read Error String
        /// </summary>
        /// <param name="ErrorCode">ErrorCode to convert in error string </param>
        /// <returns>a string if success or not found</returns>
        public string GetErrorString(Int16 ErrorCode)
        {
            // The Int16 is cast straight to PR2_ErrorCode, which accepts any value, including
            // codes with no enum member; each listed member maps to its own name as text.
            PR2_ErrorCode eError = (PR2_ErrorCode)ErrorCode;
            switch (eError)
            {
                case PR2_ErrorCode.PR_OK: return "PR_OK";
                case PR2_ErrorCode.PR_NO_OPEN: return "PR_NO_OPEN";
                case PR2_ErrorCode.PR_ALR_OPEN: return "PR_ALR_OPEN";
                case PR2_ErrorCode.PR_ABORTED: return "PR_ABORTED";
                case PR2_ErrorCode.PR_NO_MEMORY: return "PR_NO_MEMORY";
                case PR2_ErrorCode.PR_NOT_OWNED: return "PR_NOT_OWNED";
                case PR2_ErrorCode.PR_BIM: return "PR_BIM";
                case PR2_ErrorCode.PR_BUSY: return "PR_BUSY";
                case PR2_ErrorCode.PR_NOT_SET: return "PR_NOT_SET";
                case PR2_ErrorCode.PR_SWITCHED_OFF: return "PR_SWITCHED_OFF";
                case PR2_ErrorCode.PR_NOT_SUPPORTED: return "PR_NOT_SUPPORTED";
                case PR2_ErrorCode.PR_ERR_COMMAPI: return "PR_ERR_COMMAPI";
                case PR2_ErrorCode.PR_BAD_RESPONSE: return "PR_BAD_RESPONSE";
                case PR2_ErrorCode.PR_BAD_PARAMETER: return "PR_BAD_PARAMETER";
                case PR2_ErrorCode.PR_BADBUF: return "PR_BADBUF";
                case PR2_ErrorCode.PR_DOSDEVICE_ERROR: return "PR_DOSDEVICE_ERROR";
                case PR2_ErrorCode.PR_PORT_BUSY: return "PR_PORT_BUSY";
                case PR2_ErrorCode.PR_HUNG: return "PR_HUNG";
                case PR2_ErrorCode.PR_DISCONNECTED: return "PR_DISCONNECTED";
                case PR2_ErrorCode.PR_PAPJAM: return "PR_PAPJAM";
                case PR2_ErrorCode.PR_NULLEN: return "PR_NULLEN";
                case PR2_ErrorCode.PR_NOMAGN: return "PR_NOMAGN";
                case PR2_ErrorCode.PR_ERR_STRIPE: return "PR_ERR_STRIPE";
                case PR2_ErrorCode.PR_ERR_MICR: return "PR_ERR_MICR";
                case PR2_ErrorCode.PR_ERR_CUTTER: return "PR_ERR_CUTTER";
                case PR2_ErrorCode.PR_NOOCR: return "PR_NOOCR";
                case PR2_ErrorCode.PR_NOJRNL: return "PR_NOJRNL";
                case PR2_ErrorCode.PR_NOASF: return "PR_NOASF";
                case PR2_ErrorCode.PR_NOACF: return "PR_NOACF";
                case PR2_ErrorCode.PR_NOSORTERS: return "PR_NOSORTERS";
                case PR2_ErrorCode.PR_NOSCANNER: return "PR_NOSCANNER";
                case PR2_ErrorCode.PR_NOSCANNER_REAR: return "PR_NOSCANNER_REAR";
                case PR2_ErrorCode.PR_NOSCANNER_FRONT: return "PR_NOSCANNER_FRONT";
                case PR2_ErrorCode.PR_NOCHEQUE: return "PR_NOCHEQUE";
                case PR2_ErrorCode.PR_NOBARCODE: return "PR_NOBARCODE";
                case PR2_ErrorCode.PR_NOMICR: return "PR_NOMICR";
                case PR2_ErrorCode.PR_NOBADGE: return "PR_NOBADGE";
                case PR2_ErrorCode.PR_LOCAL: return "PR_LOCAL";
                case PR2_ErrorCode.PR_ERR_LINE: return "PR_ERR_LINE";
                case PR2_ErrorCode.PR_CARTER: return "PR_CARTER";
                case PR2_ErrorCode.PR_STRIPE_NODATA: return "PR_STRIPE_NODATA";
                case PR2_ErrorCode.PR_WRN_EOP: return "PR_WRN_EOP";
                case PR2_ErrorCode.PR_NO_DOC: return "PR_NO_DOC";
                case PR2_ErrorCode.PR_BAD_COMMAND: return "PR_BAD_COMMAND";
                case PR2_ErrorCode.PR_HWERR: return "PR_HWERR";
                case PR2_ErrorCode.PR_TXTIMEOUT: return "PR_TXTIMEOUT";
                case PR2_ErrorCode.PR_RXTIMEOUT: return "PR_RXTIMEOUT";
                case PR2_ErrorCode.PR_ERRTYPE: return "PR_ERRTYPE";
                case PR2_ErrorCode.PR_BADSTRIP: return "PR_BADSTRIP";
                case PR2_ErrorCode.PR_WRN_LOCCART: return "PR_WRN_LOCCART";
                case PR2_ErrorCode.PR_WRN_JOURNAL: return "PR_WRN_JOURNAL";
                case PR2_ErrorCode.PR_WRN_SOF: return "PR_WRN_SOF";
                case PR2_ErrorCode.PR_WRN_DOC: return "PR_WRN_DOC";
                case PR2_ErrorCode.PR_WRN_RECEIPT: return "PR_WRN_RECEIPT";
                case PR2_ErrorCode.PR_BDG_PRESENT: return "PR_BDG_PRESENT";
                case PR2_ErrorCode.PR_DOC_NOT_ALIGNED: return "PR_DOC_NOT_ALIGNED";
                case PR2_ErrorCode.PR_RX_OVERRUN: return "PR_RX_OVERRUN";
                case PR2_ErrorCode.PR_PARITY_ERR: return "PR_PARITY_ERR";
                case PR2_ErrorCode.PR_FRAMING_ERR: return "PR_FRAMING_ERR";
                case PR2_ErrorCode.PR_TX_OVERRUN: return "PR_TX_OVERRUN";
                case PR2_ErrorCode.PR_RX_BREAK: return "PR_RX_BREAK";
                case PR2_ErrorCode.PR_TX_ERR: return "PR_TX_ERR";
                case PR2_ErrorCode.OCR_PROC_ERR: return "OCR_PROC_ERR";
                case PR2_ErrorCode.OCR_BAD_PARAMETER: return "OCR_BAD_PARAMETER";
                default: break;
            }

            // Reached for any code not listed above.
            return "UNKNOWN_ERROR";

        }

        /// <summary>
        /// More function - generic
        /// </summary>
  
        public Int16 Convert_Jpeg2Pdf(string FileNamePdf, string DirToSave, string DirToLoad, Int32 PdfW, Int32 PdfH)
        {
            // Forwards the arguments unchanged to Jpeg2Pdf.dll and returns its status; no gPort
            // state is read.
            return OL_Jpeg2Pdf(FileNamePdf, DirToSave, DirToLoad, PdfW, PdfH);
        }

        public Int16 PR_Jpeg2Pdf(string PathFolder, string Pdfname, Int32 DocType)
        {
            // Forwards unchanged to the PR2w32.dll conversion entry, which also needs no open
            // port.
            return Jpeg2Pdf(PathFolder, Pdfname, DocType);
        }

        #endregion

        #region Device functions

        /// <summary>
        /// Open the device on a USB or named port with the default serial setup
        /// </summary>
        public Int16 OpenPort(string Port, bool Reset)
        {
            // Opens with fixed serial settings of 9600 baud, no parity, 8 data bits and 1 stop
            // bit; the COM overload takes these from the caller instead.
            Int16 res;
            SETUPPRT portSetup = new SETUPPRT();
            DAT_CONF devConf = new DAT_CONF();
            DAT_FORM formSet = new DAT_FORM();

            // The literal "USB" becomes "USB01"; any other name is used unchanged. The result
            // stays in gPort.Global and every later device call goes to that port.
            if (Port == "USB")
                gPort.Global = "USB01";
            else
                gPort.Global = Port;

            // The DAT_CONF fields are zeroed before the open; the open call receives the struct by
            // reference, and its prtype, int_opts and strip_type are decoded below.
            devConf.align_type = 0;
            devConf.cheque_devs = 0;
            devConf.devmode = 0;
            devConf.ext_opts = 0;
            devConf.int_opts = 0;
            devConf.primarydev = 0;
            devConf.prtype = 0;
            devConf.strip_type = 0;

            portSetup.Baud = 9600;
            portSetup.Parity = (byte)'N';
            portSetup.Data = 8;
            portSetup.Stop = 1;
            portSetup.Devmode = 0;

            // Reset true uses DrvOpen and false uses DrvOpenSilent; both get the same setup
            // structs.
            if (Reset)
                res = DrvOpen(gPort.Global, ref portSetup, ref devConf);
            else
                res = DrvOpenSilent(gPort.Global, ref portSetup, ref devConf);

            // On a failed open the driver's code is returned at once, IsOpened stays false and the
            // gPort flags keep their earlier values.
            if (res != 0) return res;

            // These flags are cleared only after a successful open. HasMicr, HasScanner and HasADF
            // are not cleared here and are only ever set to true below, so a true value from an
            // earlier open is kept.
            gPort.HasMagneticH = false;
            gPort.HasMagneticV80 = false;
            gPort.HasMagneticV160 = false;
            gPort.ScanToMem = false;

            string printerType;
            // Only the two known types get names; every other prtype is stored as "none".
            if (devConf.prtype == PR2E_PLUS_TYPE) printerType = "Pr2 Plus";
            else if (devConf.prtype == PR2TYPE) printerType = "Pr2";
            else printerType = "none";
            gPort.PrType = printerType;

            // Example: int_opts 0xC4 (128 + 64 + 4) sets positions 8, 7 and 3, so HasMicr,
            // HasScanner and HasADF all become true.
            if (BitIsSet(devConf.int_opts, HAS_MICR)) gPort.HasMicr = true;
            if (BitIsSet(devConf.int_opts, HAS_SCANNER)) gPort.HasScanner = true;
            if (BitIsSet(devConf.int_opts, HAS_ADF)) gPort.HasADF = true;
            // The horizontal stripe needs both the HAS_MAGN bit and strip_type 3, while the
            // vertical flags depend on strip_type alone, so at most one of the three magnetic
            // flags is set per open.
            if (BitIsSet(devConf.int_opts, HAS_MAGN) && devConf.strip_type == 3) gPort.HasMagneticH = true;
            if (devConf.strip_type == VERT080BPI) gPort.HasMagneticV80 = true;
            if (devConf.strip_type == VERT160BPI) gPort.HasMagneticV160 = true;

            // A default single-document form is sent with PrtSet. SetPrtSet later replaces all of
            // it, using Left_margin 1 and the caller's CPI, quality, LPI, line count and step
            // offset.
            formSet.cutter_pos = 0;
            formSet.doctype = SINGLEDOC;
            formSet.cpi = CPI10;
            formSet.quality = 0;
            formSet.lpi = 0;
            formSet.lineno = 140;
            formSet.step_offset = 43;
            formSet.Left_margin = 0;
            formSet.input_dev = 1;
            formSet.output_dev = 1;

            res = PrtSet(gPort.Global, ref formSet);
            // IsOpened becomes true only when PrtSet also succeeds; if PrtSet fails, the driver
            // open has already happened, yet IsOpened stays false and PrtSet's code is returned.
            if (res == 0) IsOpened = true;
            return res;
        }

        /// <summary>
        /// Open the device on a serial COM port
        /// </summary>
        public Int16 OpenPort(string Port, SERIAL_BAUD sbaud, SERIAL_BITS sbits, SERIAL_PARITY sparity, SERIAL_STOP sstop, bool Reset)
        {
            Int16 res;
            SETUPPRT portSetup = new SETUPPRT();
            DAT_CONF devConf = new DAT_CONF();
            DAT_FORM formSet = new DAT_FORM();

            // The magnetic flags are cleared before any check, so even a call rejected for its
            // port name resets them; ScanToMem is not touched by this overload.
            gPort.HasMagneticH = false;
            gPort.HasMagneticV80 = false;
            gPort.HasMagneticV160 = false;

            // Only names containing "COM" pass, and the check is case-sensitive, so "COM3" is
            // accepted and "com3" is not. A rejected name returns PR_BAD_PARAMETER without a
            // driver call or a change to gPort.Global; a null Port throws NullReferenceException.
            if (!Port.Contains("COM")) return (Int16)PR2_ErrorCode.PR_BAD_PARAMETER;

            gPort.Global = Port;

            devConf.align_type = 0;
            devConf.cheque_devs = 0;
            devConf.devmode = 0;
            devConf.ext_opts = 0;
            devConf.int_opts = 0;
            devConf.primarydev = 0;
            devConf.prtype = 0;
            devConf.strip_type = 0;

            // Enum members go to the driver as raw numbers: baud through int to Int16, and parity,
            // data bits and stop bits as bytes. A baud value above 32767 would wrap in the Int16
            // cast, for example 38400 becomes -27136.
            portSetup.Baud = (Int16)(int)sbaud;
            portSetup.Parity = (byte)sparity;
            portSetup.Data = (byte)sbits;
            portSetup.Stop = (byte)sstop;
            portSetup.Devmode = 0;

            if (Reset)
                res = DrvOpen(gPort.Global, ref portSetup, ref devConf);
            else
                res = DrvOpenSilent(gPort.Global, ref portSetup, ref devConf);

            if (res != 0) return res;

            string printerType;
            if (devConf.prtype == PR2E_PLUS_TYPE) printerType = "Pr2 Plus";
            else if (devConf.prtype == PR2TYPE) printerType = "Pr2";
            else printerType = "none";
            gPort.PrType = printerType;

            // Unlike the USB overload, the ADF bit is not decoded here, so HasADF keeps its
            // earlier value.
            if (BitIsSet(devConf.int_opts, HAS_MICR)) gPort.HasMicr = true;
            if (BitIsSet(devConf.int_opts, HAS_SCANNER)) gPort.HasScanner = true;
            if (BitIsSet(devConf.int_opts, HAS_MAGN) && devConf.strip_type == 3) gPort.HasMagneticH = true;
            if (devConf.strip_type == VERT080BPI) gPort.HasMagneticV80 = true;
            if (devConf.strip_type == VERT160BPI) gPort.HasMagneticV160 = true;

            formSet.cutter_pos = 0;
            formSet.doctype = SINGLEDOC;
            formSet.cpi = CPI10;
            formSet.quality = 0;
            formSet.lpi = 0;
            formSet.lineno = 140;
            formSet.step_offset = 43;
            formSet.Left_margin = 0;
            formSet.input_dev = 1;
            formSet.output_dev = 1;

            // Same default form as the USB overload, with IsOpened set only when it succeeds.
            res = PrtSet(gPort.Global, ref formSet);
            if (res == 0) IsOpened = true;
            return res;
        }

        public bool Close()
        {
            // Closes whichever port gPort.Global names. A non-zero driver code returns false and
            // leaves IsOpened unchanged.
            Int16 res = DrvClose(gPort.Global);
            if (res != 0) return false;
            IsOpened = false;
            return true;
        }

        public Int16 InsertDoc()
        {
            // Uses the same input argument 1 that PrintText sends before printing, and returns the
            // driver status unchanged.
            return PrtInput(gPort.Global, 1);
        }

        public bool Reset()
        {
            // Only success or failure is reported; the driver's code is discarded.
            Int16 res = DrvReset(gPort.Global);
            return res == 0;
        }

        public bool ReadMicr(PR2_MicrFont MicrFont, ref string MicrDataOut)
        {
            MICRFORM micrForm = new MICRFORM();
            Int16 res;
            // The buffer has capacity 110 and its Capacity is passed as the length, so the driver
            // is told it may write up to 110 characters.
            StringBuilder micrData = new StringBuilder(" ", 110);

            // Reading is set up with 3 retries and the caller's font cast to a byte; autom and
            // space_detect are zero.
            micrForm.autom = 0;
            micrForm.font = (byte)MicrFont;
            micrForm.retries = 3;
            micrForm.space_detect = 0;

            res = MicrSet(gPort.Global, ref micrForm);
            // A failed setup returns false with a message in MicrDataOut instead of a code;
            // PR_NOMICR gets its own text.
            if (res != 0)
            {
                if (res == (Int16)PR2_ErrorCode.PR_NOMICR)
                    MicrDataOut = "Micr is not present";
                else
                    MicrDataOut = "Micr set Failure";
                return false;
            }

            UInt16 length = (UInt16)micrData.Capacity;
            res = MicrRead(gPort.Global, micrData, ref length);
            // The bool tells success and MicrDataOut holds either the read text or a message, so
            // callers must check the result before treating the string as MICR data.
            switch (res)
            {
                case 0:
                    MicrDataOut = micrData.ToString();
                    return true;
                // These four driver codes are grouped as unrecoverable; any other non-zero code
                // gets the generic read-failure text.
                case (Int16)PR2_ErrorCode.PR_ERR_COMMAPI:
                case (Int16)PR2_ErrorCode.PR_PAPJAM:
                case (Int16)PR2_ErrorCode.PR_LOCAL:
                case (Int16)PR2_ErrorCode.PR_NO_DOC:
                    MicrDataOut = "UNRECOVERABLE ERROR";
                    break;
                default:
                    MicrDataOut = "Micr read Fallita";
                    break;
            }
            return false;
        }

        public Int16 ScanSet(PR2_ImageBPP ImageBPP, PR2_ScanDPI DPI, PR2_AcquisitionType AcqType, bool AutomaticEject)
        {
            // Sends only the scan setup and reads no document. CisFrontType and CisRearType are
            // fixed at 3, and the DPI and acquisition enums are cast to bytes.
            SCAN_SET_PLUS scanSet = new SCAN_SET_PLUS();

            scanSet.EjectType = AutomaticEject ? (byte)SC_AUTOMATIC_EJECT : (byte)SC_MANUAL_EJECT;
            scanSet.AcquisitionType = (byte)AcqType;
            scanSet.CisFrontType = 3;
            scanSet.CisRearType = 3;
            scanSet.ResolutionType = (byte)DPI;
            // 24 bits per pixel requests RGB order; every other depth requests gray.
            scanSet.ColorOrder = ImageBPP == PR2_ImageBPP.BITS_PER_PIXEL_24 ? (byte)COLOR_ORDER_RGB : (byte)COLOR_ORDER_GRAY;

            return ScanSet_Plus(gPort.Global, ref scanSet);
        }

        public Int16 ScanFull(string nomeFile, PR2_ScanMode ScanMode, PR2_ImageBPP ImageBPP, PR2_ScanDPI DPI, PR2_AcquisitionType AcqType, bool AutomaticEject)
        {
            Int16 res;
            SCAN_SET_PLUS scanSet = new SCAN_SET_PLUS();
            SCANNER_FULL_PLUS scanFull = new SCANNER_FULL_PLUS();

            // File output sets ScanToMem false, and ScanFullMem sets it true.
            gPort.ScanToMem = false;

            // Front fields are filled for SCAN_FRONT and SCAN_FRONT_REAR, and rear fields for
            // SCAN_REAR and SCAN_FRONT_REAR, each with brightness 100 and threshold 128. For any
            // other mode neither block runs and ScanMode keeps its default.
            if (ScanMode == PR2_ScanMode.SCAN_FRONT || ScanMode == PR2_ScanMode.SCAN_FRONT_REAR)
            {
                scanFull.ScanMode = (Int16)ScanMode;
                scanFull.LuminF = 100;
                scanFull.SogliaF = 128;
                scanFull.BitsPerPixelF = (Int16)ImageBPP;
            }
            if (ScanMode == PR2_ScanMode.SCAN_REAR || ScanMode == PR2_ScanMode.SCAN_FRONT_REAR)
            {
                scanFull.ScanMode = (Int16)ScanMode;
                scanFull.LuminR = 100;
                scanFull.SogliaR = 128;
                scanFull.BitsPerPixelR = (Int16)ImageBPP;
            }

            scanSet.EjectType = AutomaticEject ? (byte)SC_AUTOMATIC_EJECT : (byte)SC_MANUAL_EJECT;
            scanSet.AcquisitionType = (byte)AcqType;
            scanSet.CisFrontType = 3;
            scanSet.CisRearType = 3;
            scanSet.ResolutionType = (byte)DPI;
            scanSet.ColorOrder = ImageBPP == PR2_ImageBPP.BITS_PER_PIXEL_24 ? (byte)COLOR_ORDER_RGB : (byte)COLOR_ORDER_GRAY;

            // The setup goes first; if it fails, its code is returned and no read happens.
            res = ScanSet_Plus(gPort.Global, ref scanSet);
            if (res != 0) return res;

            // Both names are built whatever the mode; for example base "doc1" gives "doc1F.bmp"
            // and "doc1R.bmp".
            scanFull.BitmapNameF = nomeFile + "F.bmp";
            scanFull.BitmapNameR = nomeFile + "R.bmp";

            // Uses the measuring full-page scan with BMP file output.
            return ScanReadFull_Plus(gPort.Global, ref scanFull, SCAN_FULL_WITH_MEASURE, SCAN_OUTPUT_FORMAT_FILE_BMP);
        }

        public Int16 ScanFullMem(PR2_ScanMode ScanMode, PR2_ImageBPP ImageBPP, PR2_ScanDPI DPI, PR2_AcquisitionType AcqType, bool AutomaticEject)
        {
            Int16 res;
            SCAN_SET_PLUS scanSet = new SCAN_SET_PLUS();
            SCANNER_FULL_PLUS scanFull = new SCANNER_FULL_PLUS();

            // Set before the scan and left true even when the setup or read fails.
            gPort.ScanToMem = true;

            if (ScanMode == PR2_ScanMode.SCAN_FRONT || ScanMode == PR2_ScanMode.SCAN_FRONT_REAR)
            {
                scanFull.ScanMode = (Int16)ScanMode;
                scanFull.LuminF = 100;
                scanFull.SogliaF = 128;
                scanFull.BitsPerPixelF = (Int16)ImageBPP;
            }
            if (ScanMode == PR2_ScanMode.SCAN_REAR || ScanMode == PR2_ScanMode.SCAN_FRONT_REAR)
            {
                scanFull.ScanMode = (Int16)ScanMode;
                scanFull.LuminR = 100;
                scanFull.SogliaR = 128;
                scanFull.BitsPerPixelR = (Int16)ImageBPP;
            }

            scanSet.EjectType = AutomaticEject ? (byte)SC_AUTOMATIC_EJECT : (byte)SC_MANUAL_EJECT;
            scanSet.AcquisitionType = (byte)AcqType;
            scanSet.CisFrontType = 3;
            scanSet.CisRearType = 3;
            scanSet.ResolutionType = (byte)DPI;
            scanSet.ColorOrder = ImageBPP == PR2_ImageBPP.BITS_PER_PIXEL_24 ? (byte)COLOR_ORDER_RGB : (byte)COLOR_ORDER_GRAY;

            res = ScanSet_Plus(gPort.Global, ref scanSet);
            if (res != 0) return res;

            // Image pointers and lengths start empty before the memory read.
            scanFull.llImageF = 0;
            scanFull.llImageR = 0;
            scanFull.pImageF = IntPtr.Zero;
            scanFull.pImageR = IntPtr.Zero;

            res = ScanReadFull_Plus(gPort.Global, ref scanFull, SCAN_FULL_WITH_MEASURE, SCAN_OUTPUT_FORMAT_MEM_BMP);

            // The pointers and lengths are copied into gPort even when the read fails, so gPort
            // then holds whatever the struct contains after the call.
            gPort.llImageF = scanFull.llImageF;
            gPort.llImageR = scanFull.llImageR;
            gPort.pImageF = scanFull.pImageF;
            gPort.pImageR = scanFull.pImageR;
            return res;
        }

        public Int16 ScanPlus(string nomeFile, PR2_ScanMode ScanMode, PR2_ImageBPP ImageBPP, PR2_ScanDPI DPI, PR2_AcquisitionType AcqType, bool AutomaticEject, float StartX, float StartY, float EndX, float EndY, PR2_OutputFormatType OutputFormat)
        {
            Int16 res;
            int maxHeight, maxWidth, resolution;
            SCANNER_PLUS scanPlus = new SCANNER_PLUS();
            SCAN_SET_PLUS scanSet = new SCAN_SET_PLUS();
            SCANNER_BMP_PLUS bmpPlus = new SCANNER_BMP_PLUS();

            // Both sides default to 8 bits, brightness 100 and threshold 128; the mode blocks
            // below change the depth only for the sides being scanned.
            scanPlus.BitsPerPixelR = 8;
            scanPlus.LuminR = 100;
            scanPlus.SogliaR = 128;
            scanPlus.BitsPerPixelF = 8;
            scanPlus.LuminF = 100;
            scanPlus.SogliaF = 128;

            gPort.ScanToMem = false;

            // JPEG output gives .jpg names and PDF output gives .pdf names; every other format,
            // memory formats included, gives .bmp names.
            if (OutputFormat == PR2_OutputFormatType.SCAN_OUTPUT_FORMAT_FILE_JPEG)
            {
                bmpPlus.BitmapNameF = nomeFile + "F.jpg";
                bmpPlus.BitmapNameR = nomeFile + "R.jpg";
            }
            else if (OutputFormat == PR2_OutputFormatType.SCAN_OUTPUT_FORMAT_FILE_PDF)
            {
                bmpPlus.BitmapNameF = nomeFile + "F.pdf";
                bmpPlus.BitmapNameR = nomeFile + "R.pdf";
            }
            else
            {
                bmpPlus.BitmapNameF = nomeFile + "F.bmp";
                bmpPlus.BitmapNameR = nomeFile + "R.bmp";
            }

            if (ScanMode == PR2_ScanMode.SCAN_FRONT || ScanMode == PR2_ScanMode.SCAN_FRONT_REAR)
            {
                scanPlus.ScanMode = (Int16)ScanMode;
                scanPlus.LuminF = 100;
                scanPlus.SogliaF = 128;
                scanPlus.BitsPerPixelF = (Int16)ImageBPP;
            }
            if (ScanMode == PR2_ScanMode.SCAN_REAR || ScanMode == PR2_ScanMode.SCAN_FRONT_REAR)
            {
                scanPlus.ScanMode = (Int16)ScanMode;
                scanPlus.LuminR = 100;
                scanPlus.SogliaR = 128;
                scanPlus.BitsPerPixelR = (Int16)ImageBPP;
            }

            // Any DPI other than 300 or 600 uses the 200 dpi factor and limits.
            switch (DPI)
            {
                case PR2_ScanDPI.SC_RESOLUTION_300:
                    resolution = SCAN_RESOLUTION_300;
                    maxHeight = MAX_PAGE_HEIGH_300;
                    maxWidth = MAX_PAGE_WIDTH_300;
                    break;
                case PR2_ScanDPI.SC_RESOLUTION_600:
                    resolution = SCAN_RESOLUTION_600;
                    maxHeight = MAX_PAGE_HEIGH_600;
                    maxWidth = MAX_PAGE_WIDTH_600;
                    break;
                default:
                    resolution = SCAN_RESOLUTION_200;
                    maxHeight = MAX_PAGE_HEIGH_200;
                    maxWidth = MAX_PAGE_WIDTH_200;
                    break;
            }

            // Coordinates are multiplied by 10 and divided by 25.4, which treats them as
            // centimetres and turns them into pixels at the chosen dpi. For example StartX 2.54 at
            // 200 dpi gives 2.54*10/25.4*200 = 200 pixels; the int cast truncates any fraction.
            scanPlus.startx = (int)(StartX * 10f / 25.4 * resolution);
            scanPlus.starty = (int)(StartY * 10f / 25.4 * resolution);
            scanPlus.endx = (int)(EndX * 10f / 25.4 * resolution);
            scanPlus.endy = (int)(EndY * 10f / 25.4 * resolution);
            // Only the end coordinates are clamped; for example EndY 30 at 300 dpi gives 3543
            // pixels, cut to 3507. Start values and negative inputs pass through unchanged.
            if (scanPlus.endy > maxHeight) scanPlus.endy = maxHeight;
            if (scanPlus.endx > maxWidth) scanPlus.endx = maxWidth;

            scanSet.EjectType = AutomaticEject ? (byte)SC_AUTOMATIC_EJECT : (byte)SC_MANUAL_EJECT;
            scanSet.AcquisitionType = (byte)AcqType;
            scanSet.CisFrontType = 3;
            scanSet.CisRearType = 3;
            scanSet.ResolutionType = (byte)DPI;
            scanSet.ColorOrder = ImageBPP == PR2_ImageBPP.BITS_PER_PIXEL_24 ? (byte)COLOR_ORDER_RGB : (byte)COLOR_ORDER_GRAY;

            // The setup is sent after the structs are filled but before the read; a setup failure
            // returns without scanning.
            res = ScanSet_Plus(gPort.Global, ref scanSet);
            if (res != 0) return res;

            // Reads one window (WndNumber 1) with lFlag 0, passing the caller's output format as a
            // raw Int16.
            return ScanRead_Plus(gPort.Global, ref scanPlus, ref bmpPlus, 1, (Int16)OutputFormat, 0);
        }

        public bool Eject()
        {
            // The driver result is discarded and true is always returned; Eject(PR2_EjectDev)
            // returns the status instead.
            PrtOutput(gPort.Global, (int)PR2_EjectDev.OSP);
            return true;
        }

        public Int16 Eject(PR2_EjectDev where)
        {
            // Sends the chosen exit as its raw enum value and returns the driver status.
            return PrtOutput(gPort.Global, (int)where);
        }

        public bool PrintText(string Buff, Int16 Ncol, Int16 Nline, byte Cpi, Int16 Qlty, PR2_CHARSET CharSet)
        {
            Int16 res;

            // A negative CharSet or Qlty skips that setting. The results of PrtSetChar, PrtCPI and
            // PrtQuality are overwritten by the next call, so only the input and positioning steps
            // can make the method fail.
            if (CharSet >= 0) res = PrtSetChar(gPort.Global, (Int16)CharSet);
            res = PrtCPI(gPort.Global, Cpi);
            if (Qlty >= 0) res = PrtQuality(gPort.Global, Qlty);

            // The document is inserted before every print; a failure here stops before any
            // positioning or writing.
            res = PrtInput(gPort.Global, 1);
            if (res != 0) return false;

            // The vertical line position is set before the horizontal column, each only when
            // non-negative and each relative to 'L'; a failure in either returns false.
            if (Nline >= 0)
            {
                res = PrtPositionV(gPort.Global, 'L', Nline);
                if (res != 0) return false;
            }
            if (Ncol >= 0)
            {
                res = PrtPositionH(gPort.Global, 'L', Ncol);
                if (res != 0) return false;
            }

            // The length sent is Buff's character count, and the driver's code is reduced to a
            // bool.
            res = PrtWrite(gPort.Global, Buff, (uint)Buff.Length);
            return res == 0;
        }

        public bool PrintFile(string NomeFile)
        {
            string text;
            // The whole file is read into memory. FileStream throws if the file can't be opened,
            // and StreamReader decodes with its default UTF-8 with byte-order-mark detection.
            using (FileStream fs = new FileStream(NomeFile, FileMode.Open, FileAccess.Read))
            using (StreamReader reader = new StreamReader(fs))
            {
                text = reader.ReadToEnd();
            }

            // Unlike PrintText, no PrtInput call is made before writing, and no charset, CPI or
            // position is set.
            Int16 res = PrtWrite(gPort.Global, text, (uint)text.Length);
            if (res != 0) return false;

            // After a successful write the document is ejected to OSP; the eject result is ignored
            // and true is returned.
            PrtOutput(gPort.Global, (int)PR2_EjectDev.OSP);
            return true;
        }

        public Int16 ReadMagnetic(PR2_MagneticStripeType StripeType, UInt16 width, ref string MagneticData)
        {
            Int16 res;
            // 110 is both the StringBuilder capacity and the length passed by reference to
            // MagnRead.
            UInt16 length = 110;
            StringBuilder magnData = new StringBuilder(" ", length);

            // Needs a magnetic flag recorded by OpenPort; with none, PR_NOMAGN is returned without
            // any driver call.
            if (!gPort.HasMagneticH && !gPort.HasMagneticV80 && !gPort.HasMagneticV160) return (Int16)PR2_ErrorCode.PR_NOMAGN;

            // Horizontal setup takes precedence when HasMagneticH is set; otherwise MagnSetV is
            // used with density VERT080BPI for the 80 flag and 0 for the 160 flag.
            if (gPort.HasMagneticH)
            {
                // The setup uses 16 retries and zero displacement, end sentinel and duplication;
                // the caller's width and stripe type go to the driver as given.
                MAGNETICFORMH magnH = new MAGNETICFORMH();
                magnH.retries = 16;
                magnH.displacement = 0;
                magnH.EndOfSentinel = 0;
                magnH.width = width;
                magnH.duplication = 0;
                magnH.type = (Int16)StripeType;
                res = MagnSetH(gPort.Global, ref magnH);
            }
            else
            {
                MAGNETICFORMV magnV = new MAGNETICFORMV();
                magnV.density = gPort.HasMagneticV80 ? (byte)VERT080BPI : (byte)0;
                magnV.retries = 16;
                res = MagnSetV(gPort.Global, ref magnV);
            }
            // Setup and read failures both return the driver's code and leave MagneticData
            // unchanged; success returns 0.
            if (res != 0) return res;

            res = MagnRead(gPort.Global, magnData, ref length);
            if (res != 0) return res;

            MagneticData = magnData.ToString();
            return 0;
        }

        public Int16 WriteMagnetic(PR2_MagneticStripeType StripeType, UInt16 width, string buffer)
        {
            Int16 res;
            // The length is narrowed to UInt16 without a check, so 65536 characters become 0 and
            // are rejected below, and 65537 become 1.
            UInt16 length = (UInt16)buffer.Length;

            // An empty buffer is rejected before the capability check, so it returns
            // PR_BAD_PARAMETER even on a device with no stripe unit.
            if (length == 0) return (Int16)PR2_ErrorCode.PR_BAD_PARAMETER;
            if (!gPort.HasMagneticH && !gPort.HasMagneticV80 && !gPort.HasMagneticV160) return (Int16)PR2_ErrorCode.PR_NOMAGN;

            // Same setup choice and values as ReadMagnetic; the write runs only after the setup
            // succeeds.
            if (gPort.HasMagneticH)
            {
                MAGNETICFORMH magnH = new MAGNETICFORMH();
                magnH.retries = 16;
                magnH.displacement = 0;
                magnH.EndOfSentinel = 0;
                magnH.width = width;
                magnH.duplication = 0;
                magnH.type = (Int16)StripeType;
                res = MagnSetH(gPort.Global, ref magnH);
            }
            else
            {
                MAGNETICFORMV magnV = new MAGNETICFORMV();
                magnV.density = gPort.HasMagneticV80 ? (byte)VERT080BPI : (byte)0;
                magnV.retries = 16;
                res = MagnSetV(gPort.Global, ref magnV);
            }
            if (res != 0) return res;

            return MagnWrite(gPort.Global, buffer, length);
        }

        public Int16 SendEscape(StringBuilder Buffer, int timeout, uint ByteToRead, ref string Answer)
        {
            Int16 res;
            BUFREAD readBuffer = new BUFREAD();
            RESPINFO respInfo = new RESPINFO();

            // RESPINFO asks for ByteToRead characters with no first or terminator character. Its
            // own timeout is fixed at 1000, while the caller's timeout goes as a separate
            // DrvEscape argument.
            respInfo.first_char = 0;
            respInfo.terminator_char = 0;
            respInfo.expected_chars = ByteToRead;
            respInfo.timeout = 1000u;

            res = DrvEscape(gPort.Global, Buffer, timeout, ref readBuffer, ref respInfo);
            // Answer is updated only when the call succeeds and exactly ByteToRead bytes came
            // back, so a shorter reply can still return 0 while leaving Answer unchanged.
            if (res == 0 && readBuffer.LenData == ByteToRead)
                Answer = readBuffer.BufRead;
            return res;
        }

        public Int16 SetPrintPosition(PR2_Position Pos, Int16 where)
        {
            // HORIZONTAL uses PrtPosMetricH and any other PR2_Position value uses PrtPosMetricV;
            // both send 'L' as a byte along with the caller's value unchanged.
            if (Pos == PR2_Position.HORIZONTAL)
                return PrtPosMetricH(gPort.Global, (byte)'L', where);
            return PrtPosMetricV(gPort.Global, (byte)'L', where);
        }

        public Int16 SetLinePosition(Int16 Nline)
        {
            // Same line-positioning call that PrintText makes, without inserting the document or
            // setting the column.
            return PrtPositionV(gPort.Global, 'L', Nline);
        }

        public Int16 SetLPI(Int16 lpi)
        {
            // The LPI value goes to the driver unchanged.
            return PrtLPI(gPort.Global, lpi);
        }

        public Int16 SetCPI(PR2_CPI CPI)
        {
            // The enum value is sent as the raw CPI byte code, like the CPI* constants.
            return PrtCPI(gPort.Global, (byte)CPI);
        }

        public Int16 SetQuality(PR2_QUALITY QUALITY)
        {
            // The enum is narrowed to a byte before PrtQuality, which takes an Int16, so only its
            // low 8 bits reach the driver.
            return PrtQuality(gPort.Global, (byte)QUALITY);
        }

        public Int16 Print(string buffer)
        {
            uint length = (uint)buffer.Length;
            // An empty string returns PR_BAD_PARAMETER without a driver call; unlike PrintText, no
            // insertion or positioning happens.
            if (length == 0) return (Int16)PR2_ErrorCode.PR_BAD_PARAMETER;
            return PrtWrite(gPort.Global, buffer, length);
        }

        public Int16 SetAttribute(PR2_Attributes Attrib, PR2_Action Action)
        {
            // SETATTRIBUTE maps to 0 and every other action to 1, whereas SetSpecialDoc passes the
            // action's raw enum value.
            int action = Action == PR2_Action.SETATTRIBUTE ? 0 : 1;
            return PrtSetAttrib(gPort.Global, (int)Attrib, action);
        }

        public Int16 SetSpecialDoc(PR2_DocType doctype, int reserved, PR2_Action Action)
        {
            // All three values reach the driver unchanged.
            return PrtSetSpecialDoc(gPort.Global, (int)doctype, reserved, (int)Action);
        }

        public Int16 SetPrtSet(PR2_CPI CPI, PR2_QUALITY QUALITY, Int16 LPI, Int16 LINENO, Int16 TOF)
        {
            // A full form is built on every call, so settings not passed in are reset to these
            // fixed values: single document, cutter 0, Left_margin 1, input and output device 1.
            DAT_FORM formSet = new DAT_FORM();

            formSet.cutter_pos = 0;
            formSet.doctype = SINGLEDOC;
            formSet.cpi = (byte)CPI;
            formSet.quality = (byte)QUALITY;
            formSet.lpi = LPI;
            formSet.lineno = LINENO;
            formSet.step_offset = TOF;
            formSet.Left_margin = 1;
            formSet.input_dev = 1;
            formSet.output_dev = 1;

            return PrtSet(gPort.Global, ref formSet);
        }

        public Int16 ReadDocWidth(ref uint pDocWidth)
        {
            // The output is zeroed first, so it reads 0 rather than the caller's old value if the
            // driver does not write it.
            pDocWidth = 0;
            return PrtReadWidth(gPort.Global, ref pDocWidth);
        }

        public Int16 ReadDocLeftDistance(ref uint pDocLeftDistance)
        {
            // Same zero-then-read pattern as ReadDocWidth.
            pDocLeftDistance = 0;
            return PrtReadLeftDistance(gPort.Global, ref pDocLeftDistance);
        }

        public Int16 GetDocStatus(ref uint pDocStatus)
        {
            // Same zero-then-read pattern; the raw status word is returned to the caller without
            // decoding.
            pDocStatus = 0;
            return PrtTestDoc(gPort.Global, ref pDocStatus);
        }

        public Int16 ScanPlusWindow(string nomeFile, PR2_ScanMode ScanMode, PR2_ImageBPP ImageBPP, PR2_ScanDPI DPI, PR2_AcquisitionType AcqType, bool AutomaticEject, float StartX_Front, float StartY_Front, float EndX_Front, float EndY_Front, float StartX_Rear, float StartY_Rear, float EndX_Rear, float EndY_Rear, PR2_OutputFormatType OutputFormat)
        {
            Int16 res;
            int maxHeight, maxWidth, resolution;
            // Front and rear each get their own SCANNER_PLUS, while one SCANNER_BMP_PLUS carries
            // both file names across the reads.
            SCANNER_PLUS scanFront = new SCANNER_PLUS();
            SCANNER_PLUS scanRear = new SCANNER_PLUS();
            SCAN_SET_PLUS scanSet = new SCAN_SET_PLUS();
            SCANNER_BMP_PLUS bmpPlus = new SCANNER_BMP_PLUS();

            scanSet.EjectType = AutomaticEject ? (byte)SC_AUTOMATIC_EJECT : (byte)SC_MANUAL_EJECT;
            scanSet.AcquisitionType = (byte)AcqType;
            scanSet.CisFrontType = 3;
            scanSet.CisRearType = 3;
            scanSet.ResolutionType = (byte)DPI;
            scanSet.ColorOrder = ImageBPP == PR2_ImageBPP.BITS_PER_PIXEL_24 ? (byte)COLOR_ORDER_RGB : (byte)COLOR_ORDER_GRAY;

            // Unlike ScanPlus, the setup is sent before anything else, so it is applied even when
            // the mode later turns out to be invalid.
            res = ScanSet_Plus(gPort.Global, ref scanSet);
            if (res != 0) return res;

            switch (DPI)
            {
                case PR2_ScanDPI.SC_RESOLUTION_300:
                    resolution = SCAN_RESOLUTION_300;
                    maxHeight = MAX_PAGE_HEIGH_300;
                    maxWidth = MAX_PAGE_WIDTH_300;
                    break;
                case PR2_ScanDPI.SC_RESOLUTION_600:
                    resolution = SCAN_RESOLUTION_600;
                    maxHeight = MAX_PAGE_HEIGH_600;
                    maxWidth = MAX_PAGE_WIDTH_600;
                    break;
                default:
                    resolution = SCAN_RESOLUTION_200;
                    maxHeight = MAX_PAGE_HEIGH_200;
                    maxWidth = MAX_PAGE_WIDTH_200;
                    break;
            }

            // .jpg for file JPEG, .pdf for file PDF, and .bmp for every other format.
            string extension;
            if (OutputFormat == PR2_OutputFormatType.SCAN_OUTPUT_FORMAT_FILE_JPEG) extension = ".jpg";
            else if (OutputFormat == PR2_OutputFormatType.SCAN_OUTPUT_FORMAT_FILE_PDF) extension = ".pdf";
            else extension = ".bmp";

            if (ScanMode == PR2_ScanMode.SCAN_FRONT || ScanMode == PR2_ScanMode.SCAN_FRONT_REAR)
            {
                // The front struct gets the literal ScanMode 0 and the rear struct 1 instead of
                // the caller's mode; the front struct also receives the rear depth, brightness and
                // threshold.
                scanFront.ScanMode = 0;
                scanFront.LuminF = 100;
                scanFront.SogliaF = 128;
                scanFront.BitsPerPixelF = (Int16)ImageBPP;
                scanFront.BitsPerPixelR = (Int16)ImageBPP;
                scanFront.LuminR = 100;
                scanFront.SogliaR = 128;
                // Same centimetre-to-pixel conversion and end clamping as ScanPlus; for example
                // EndX_Front 25 at 200 dpi gives 1968 pixels, clamped to 1664.
                scanFront.startx = (int)(StartX_Front * 10f / 25.4 * resolution);
                scanFront.starty = (int)(StartY_Front * 10f / 25.4 * resolution);
                scanFront.endx = (int)(EndX_Front * 10f / 25.4 * resolution);
                scanFront.endy = (int)(EndY_Front * 10f / 25.4 * resolution);
                if (scanFront.endy > maxHeight) scanFront.endy = maxHeight;
                if (scanFront.endx > maxWidth) scanFront.endx = maxWidth;
                // Image pointers and lengths are cleared before the read.
                scanFront.pImageF = IntPtr.Zero;
                scanFront.llImageF = 0;
                scanFront.pImageR = IntPtr.Zero;
                scanFront.llImageR = 0;
                bmpPlus.BitmapNameF = nomeFile + "F" + extension;
            }
            if (ScanMode == PR2_ScanMode.SCAN_REAR || ScanMode == PR2_ScanMode.SCAN_FRONT_REAR)
            {
                scanRear.ScanMode = 1;
                scanRear.LuminR = 100;
                scanRear.SogliaR = 128;
                scanRear.BitsPerPixelR = (Int16)ImageBPP;
                scanRear.startx = (int)(StartX_Rear * 10f / 25.4 * resolution);
                scanRear.starty = (int)(StartY_Rear * 10f / 25.4 * resolution);
                scanRear.endx = (int)(EndX_Rear * 10f / 25.4 * resolution);
                scanRear.endy = (int)(EndY_Rear * 10f / 25.4 * resolution);
                if (scanRear.endy > maxHeight) scanRear.endy = maxHeight;
                if (scanRear.endx > maxWidth) scanRear.endx = maxWidth;
                scanRear.pImageR = IntPtr.Zero;
                scanRear.llImageR = 0;
                bmpPlus.BitmapNameR = nomeFile + "R" + extension;
            }

            // Single-side modes read once with window count 1 and flag 0.
            if (ScanMode == PR2_ScanMode.SCAN_FRONT)
            {
                res = ScanRead_Plus(gPort.Global, ref scanFront, ref bmpPlus, 1, (Int16)OutputFormat, 0);
            }
            else if (ScanMode == PR2_ScanMode.SCAN_REAR)
            {
                res = ScanRead_Plus(gPort.Global, ref scanRear, ref bmpPlus, 1, (Int16)OutputFormat, 0);
            }
            else if (ScanMode == PR2_ScanMode.SCAN_FRONT_REAR)
            {
                // Front-rear reads twice with window count 2: the front with flag 1, then the rear
                // with flag 0. A PR_PAPJAM from the first read still lets the rear read run, and
                // the second read's code is returned.
                res = ScanRead_Plus(gPort.Global, ref scanFront, ref bmpPlus, 2, (Int16)OutputFormat, 1);
                if (res != 0 && res != (Int16)PR2_ErrorCode.PR_PAPJAM) return res;
                res = ScanRead_Plus(gPort.Global, ref scanRear, ref bmpPlus, 2, (Int16)OutputFormat, 0);
            }
            else
            {
                // Any other mode returns PR_BAD_PARAMETER after the setup has already been sent.
                return (Int16)PR2_ErrorCode.PR_BAD_PARAMETER;
            }
            return res;
        }

        public Int16 Mnt_ReadId(ref string String1Out, ref string String2Out)
        {
            // Each buffer has capacity 12 and is passed to the driver without a separate length.
            StringBuilder id1 = new StringBuilder(" ", 12);
            StringBuilder id2 = new StringBuilder(" ", 12);

            Int16 res = MntReadID(gPort.Global, id1, id2);
            if (res != 0)
            {
                // On failure both outputs become twelve question marks and the driver's code is
                // returned.
                String1Out = String2Out = "????????????";
                return res;
            }
            String1Out = id1.ToString();
            String2Out = id2.ToString();
            return res;
        }

        public Int16 Mnt_WriteId(string DeviceId)
        {
            return MntWriteID(gPort.Global, DeviceId);
        }

        public Int16 Mnt_ReadCounter(Int16 Index1, ref int Dati, Int16 Index2)
        {
            int counter = 0;
            // Index1 is the counter index and Index2 fills the reserved argument; Dati changes
            // only on success.
            Int16 res = MntReadCounter(gPort.Global, Index1, ref counter, Index2);
            if (res != 0) return res;
            Dati = counter;
            return res;
        }

        public Int16 Mnt_ResetCounter(Int16 Index1, Int16 Index2)
        {
            // Index2 again fills the reserved argument; the status is returned unchanged.
            return MntResetCounter(gPort.Global, Index1, Index2);
        }

        public Int16 ADF_SetStatus(int Status)
        {
            Int16 res;
            Int16 retries = 0;
            uint adfStatus = 0;

            // Requests the ADF mode, then polls PrtGetADFStatus until the status equals Status,
            // sleeping 1 second after each mismatch. At most 10 polls run, so a mode that never
            // appears blocks the calling thread about 10 seconds and still returns 0 from the last
            // poll.
            res = PrtADF(gPort.Global, Status);
            if (res == 0)
            {
                do
                {
                    res = PrtGetADFStatus(gPort.Global, ref adfStatus);
                    // A polling error ends the loop and is returned. The uint-to-int comparison
                    // widens both sides, so a negative Status never matches.
                    if (res != 0 || adfStatus == Status) break;
                    Thread.Sleep(1000);
                    retries++;
                } while (retries < 10);
            }
            return res;
        }

        public Int16 ADF_FlapPos(int Pos)
        {
            // The flap position goes to the driver as the raw int.
            return PrtSetSorter(gPort.Global, Pos);
        }

        public Int16 ADF_GetStatus(ref uint Status)
        {
            // Zeroed first, like the document reads, before the driver fills it.
            Status = 0;
            return PrtGetADFStatus(gPort.Global, ref Status);
        }

        public Int16 SetJpegQuality(int Quality)
        {
            // The quality value goes to the driver unchanged; it affects later JPEG scan output.
            return ScanSetJpegQuality_Plus(gPort.Global, Quality);
        }

        public Int16 EnableDoubleFeed(byte enable, byte mode, byte threshold, byte thickness)
        {
            // All four bytes reach the driver unchanged.
            return PrtSetupDoubleFeed(gPort.Global, enable, mode, threshold, thickness);
        }

        public Int16 ScanPlusEx(string nomeFile, PR2_ScanMode ScanMode, PR2_ImageBPP ImageBPP, PR2_ScanDPI DPI, PR2_AcquisitionType AcqType, bool AutomaticEject, float StartX, float StartY, float EndX, float EndY, PR2_OutputFormatType OutputFormat, int ExtImgType)
        {
            Int16 res;
            int maxHeight, maxWidth, resolution;
            SCANNER_PLUS_EX scanPlusEx = new SCANNER_PLUS_EX();
            SCAN_SET_PLUS_EX scanSetEx = new SCAN_SET_PLUS_EX();

            // The extended setup carries Version 1 and a single CisType instead of separate front
            // and rear CIS types.
            scanSetEx.Version = 1;
            scanSetEx.EjectType = AutomaticEject ? (byte)SC_AUTOMATIC_EJECT : (byte)SC_MANUAL_EJECT;
            scanSetEx.AcquisitionType = (byte)AcqType;
            scanSetEx.ResolutionType = (byte)DPI;

            // CisType combines depth and ExtImgType: 24 bits gives a color RGB type and any other
            // depth a gray one. ExtImgType 0 adds nothing, 1 adds infrared, and any other value
            // adds UV; for example 8 bits with ExtImgType 2 gives SC_EX_GREY_RGB_UV.
            if (ImageBPP == PR2_ImageBPP.BITS_PER_PIXEL_24)
            {
                if (ExtImgType == 0) scanSetEx.CisType = SC_EX_COLOR_RGB;
                else if (ExtImgType == 1) scanSetEx.CisType = SC_EX_COLOR_RGB_INFRARED;
                else scanSetEx.CisType = SC_EX_COLOR_RGB_UV;
            }
            else
            {
                if (ExtImgType == 0) scanSetEx.CisType = SC_EX_GREY_RGB;
                else if (ExtImgType == 1) scanSetEx.CisType = SC_EX_GREY_RGB_INFRARED;
                else scanSetEx.CisType = SC_EX_GREY_RGB_UV;
            }

            res = ScanSet_PlusEx(gPort.Global, ref scanSetEx);
            if (res != 0) return res;

            // Brightness and threshold match the other scan methods, and one depth covers both
            // sides.
            scanPlusEx.BrightnessFront = scanPlusEx.BrightnessRear = 100;
            scanPlusEx.ThresholdFront = scanPlusEx.ThresholdRear = 128;
            scanPlusEx.ScanMode = (Int16)ScanMode;
            scanPlusEx.BitsPerPixel = (Int16)ImageBPP;

            // ScanToMem is cleared for every output format, memory formats included.
            gPort.ScanToMem = false;

            // Only the three file formats get an extension; any other format leaves it empty.
            string extension = "";
            if (OutputFormat == PR2_OutputFormatType.SCAN_OUTPUT_FORMAT_FILE_BMP) extension = ".bmp";
            else if (OutputFormat == PR2_OutputFormatType.SCAN_OUTPUT_FORMAT_FILE_JPEG) extension = ".jpg";
            else if (OutputFormat == PR2_OutputFormatType.SCAN_OUTPUT_FORMAT_FILE_PDF) extension = ".pdf";

            // A file format builds six names, a plain, _IR and _UV name for each side. For example
            // base "doc1" with JPEG gives "doc1F.jpg", "doc1R_IR.jpg" and "doc1F_UV.jpg". Other
            // formats pass empty names.
            if (extension.Length > 0)
            {
                scanPlusEx.ImageNameFront = nomeFile + "F" + extension;
                scanPlusEx.ImageNameRear = nomeFile + "R" + extension;
                scanPlusEx.IR_ImageNameFront = nomeFile + "F_IR" + extension;
                scanPlusEx.IR_ImageNameRear = nomeFile + "R_IR" + extension;
                scanPlusEx.UV_ImageNameFront = nomeFile + "F_UV" + extension;
                scanPlusEx.UV_ImageNameRear = nomeFile + "R_UV" + extension;
            }
            else
            {
                scanPlusEx.ImageNameFront = "";
                scanPlusEx.ImageNameRear = "";
                scanPlusEx.IR_ImageNameFront = "";
                scanPlusEx.IR_ImageNameRear = "";
                scanPlusEx.UV_ImageNameFront = "";
                scanPlusEx.UV_ImageNameRear = "";
            }

            switch (DPI)
            {
                case PR2_ScanDPI.SC_RESOLUTION_300:
                    resolution = SCAN_RESOLUTION_300;
                    maxHeight = MAX_PAGE_HEIGH_300;
                    maxWidth = MAX_PAGE_WIDTH_300;
                    break;
                case PR2_ScanDPI.SC_RESOLUTION_600:
                    resolution = SCAN_RESOLUTION_600;
                    maxHeight = MAX_PAGE_HEIGH_600;
                    maxWidth = MAX_PAGE_WIDTH_600;
                    break;
                default:
                    resolution = SCAN_RESOLUTION_200;
                    maxHeight = MAX_PAGE_HEIGH_200;
                    maxWidth = MAX_PAGE_WIDTH_200;
                    break;
            }

            // Same centimetre-to-pixel conversion and end clamping as ScanPlus.
            scanPlusEx.dwStartX = (int)(StartX * 10f / 25.4 * resolution);
            scanPlusEx.dwStartY = (int)(StartY * 10f / 25.4 * resolution);
            scanPlusEx.dwEndX = (int)(EndX * 10f / 25.4 * resolution);
            scanPlusEx.dwEndY = (int)(EndY * 10f / 25.4 * resolution);
            if (scanPlusEx.dwEndY > maxHeight) scanPlusEx.dwEndY = maxHeight;
            if (scanPlusEx.dwEndX > maxWidth) scanPlusEx.dwEndX = maxWidth;

            // A single extended read covers every side the mode asks for, and its status is
            // returned directly.
            return ScanRead_PlusEx(gPort.Global, ref scanPlusEx, (Int16)OutputFormat);
        }

        #endregion
    }
}
