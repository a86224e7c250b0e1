/*
 * Declares the structures and codes exchanged with the driver behind Pr2_Class. The structs are
 * sequential, so their field order and field sizes fix the native layout. The enums cover scan
 * settings, feeder and document states and error codes. Unlike the TWAIN definitions, no Pack
 * value is given, so each field sits at its natural alignment. Pointer fields also change size
 * with the process: 4 bytes in a 32-bit process and 8 in a 64-bit one. ADFTest1 casts PR2_State
 * and PR2_DocStatus to compare driver replies, and it passes the scan enums to Pr2_Class.
 */
using System;
using System.Runtime.InteropServices;

namespace Midetia.Banking.WrapperPr2
{
    // Driver structures, field for field as the driver lays them out (T_open, T_open_out, t_set,
    // t_setmi, t_hor, t_vert, t_scset_PLUS, t_rdscaFR_*, t_bufr, t_esc).

    [StructLayout(LayoutKind.Sequential)]
    public struct SETUPPRT
    {
        /// <summary>
        /// Baud is 2 bytes and the four following bytes need no padding, so the struct is 6 bytes.
        /// </summary>
        public Int16 Baud;
        public byte Parity;
        public byte Data;
        public byte Stop;
        public byte Devmode;
    }

    [StructLayout(LayoutKind.Sequential)]
    public struct DAT_CONF
    {
        /// <summary>
        /// Eight 4-byte fields make 32 bytes. Reordering them changes what the driver reads at each
        /// offset.
        /// </summary>
        public int prtype;
        public int devmode;
        public int int_opts;
        public int ext_opts;
        public int cheque_devs;
        public int primarydev;
        public int strip_type;
        public int align_type;
    }

    [StructLayout(LayoutKind.Sequential)]
    public struct DAT_FORM
    {
        /// <summary>
        /// Two bytes and then eight Int16 values make 18 bytes with no padding, because every Int16
        /// starts on an even offset.
        /// </summary>
        public byte doctype;
        public byte cpi;
        public Int16 quality;
        public Int16 lpi;
        public Int16 lineno;
        public Int16 step_offset;
        public Int16 Left_margin;
        public Int16 input_dev;
        public Int16 output_dev;
        public Int16 cutter_pos;
    }

    [StructLayout(LayoutKind.Sequential)]
    public struct MICRFORM
    {
        public byte retries;
        public byte font;
        public byte space_detect;
        public byte autom;
    }

    [StructLayout(LayoutKind.Sequential)]
    public struct MAGNETICFORMH
    {
        /// <summary>
        /// The write-only type property is not a field, so it does not change the layout. It keeps
        /// only the low byte, so setting 258 stores 2 in ty.
        /// </summary>
        public byte ty;
        public byte displacement;
        public byte duplication;
        public byte retries;
        public byte EndOfSentinel;
        /// <summary>
        /// One padding byte after EndOfSentinel puts width at offset 6, so the struct is 8 bytes.
        /// </summary>
        public UInt16 width;
        // The stripe type travels in the first byte.
        public Int16 type { set { ty = (byte)value; } }
    }

    [StructLayout(LayoutKind.Sequential)]
    public struct MAGNETICFORMV
    {
        public byte retries;
        public byte density;
    }

    [StructLayout(LayoutKind.Sequential)]
    public struct SCAN_SET_PLUS
    {
        public byte EjectType;
        public byte AcquisitionType;
        public byte CisFrontType;
        public byte CisRearType;
        public byte ResolutionType;
        public byte ColorOrder;
    }

    [StructLayout(LayoutKind.Sequential)]
    public struct SCAN_SET_PLUS_EX
    {
        /// <summary>
        /// This carries the same kind of settings as SCAN_SET_PLUS, but it starts with a Version
        /// byte and has a single CisType instead of separate front and rear types. It takes 5
        /// bytes.
        /// </summary>
        public byte Version;
        public byte EjectType;
        public byte AcquisitionType;
        public byte CisType;
        public byte ResolutionType;
    }

    [StructLayout(LayoutKind.Sequential)]
    public struct SCANNER_PLUS
    {
        /// <summary>
        /// Eleven ints take 44 bytes. So pImageF lands at offset 44 in a 32-bit process but at 48
        /// in a 64-bit one, where 4 padding bytes keep the pointer 8-aligned.
        /// </summary>
        public int BitsPerPixelF;
        public int LuminF;
        public int SogliaF;
        public int BitsPerPixelR;
        public int LuminR;
        public int SogliaR;
        public int ScanMode;
        public int startx;
        public int starty;
        public int endx;
        public int endy;
        public IntPtr pImageF;
        public int llImageF;
        public IntPtr pImageR;
        public int llImageR;
        public int NumLinesRead;
        public int ReplyCode;
    }

    [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Ansi)]
    public struct SCANNER_BMP_PLUS
    {
        /// <summary>
        /// Each name is a 512-byte ANSI buffer holding up to 511 characters plus the terminating
        /// zero. Text after the first zero is not read back.
        /// </summary>
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 512)] public string BitmapNameF;
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 512)] public string BitmapNameR;
    }

    [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Ansi)]
    public struct SCANNER_FULL_PLUS
    {
        /// <summary>
        /// Ten ints take 40 bytes, a multiple of 8, so pImageF is at offset 40 whatever the pointer
        /// size.
        /// </summary>
        public int BitsPerPixelF;
        public int LuminF;
        public int SogliaF;
        public int BitsPerPixelR;
        public int LuminR;
        public int SogliaR;
        public int ScanMode;
        public int Width;
        public int Height;
        public int Reserved;
        public IntPtr pImageF;
        public int llImageF;
        public IntPtr pImageR;
        public int llImageR;
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 512)] public string BitmapNameF;
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 512)] public string BitmapNameR;
    }

    [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Ansi)]
    public struct SCANNER_PLUS_EX
    {
        /// <summary>
        /// Ten ints and six 512-byte names come to 3112 bytes, a multiple of 8, so the six pointers
        /// start there in both 32-bit and 64-bit processes. Fields declared together on one line
        /// keep their left-to-right order.
        /// </summary>
        public int ScanMode;
        public int BitsPerPixel;
        public int BrightnessFront;
        public int ThresholdFront;
        public int BrightnessRear;
        public int ThresholdRear;
        public int dwStartX;
        public int dwStartY;
        public int dwEndX;
        public int dwEndY;
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 512)] public string ImageNameFront;
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 512)] public string ImageNameRear;
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 512)] public string IR_ImageNameFront;
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 512)] public string IR_ImageNameRear;
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 512)] public string UV_ImageNameFront;
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 512)] public string UV_ImageNameRear;
        public IntPtr pImageFront, pImageRear, pIR_ImageFront, pIR_ImageRear, pUV_ImageFront, pUV_ImageRear;
        public int dwImageSizeFront, dwImageSizeRear, dwIR_ImageSizeFront, dwIR_ImageSizeRear, dwUV_ImageSizeFront, dwUV_ImageSizeRear;
    }

    [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Ansi)]
    public struct SCANNER_FULL_PLUS_EX
    {
        /// <summary>
        /// Same scheme as SCANNER_PLUS_EX, but with image width and height in place of the four
        /// window coordinates. The pointers therefore start at 3104 bytes.
        /// </summary>
        public int ScanMode;
        public int BitsPerPixel;
        public int BrightnessFront;
        public int ThresholdFront;
        public int BrightnessRear;
        public int ThresholdRear;
        public int dwImageWidth;
        public int dwImageHeight;
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 512)] public string ImageNameFront;
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 512)] public string ImageNameRear;
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 512)] public string IR_ImageNameFront;
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 512)] public string IR_ImageNameRear;
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 512)] public string UV_ImageNameFront;
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 512)] public string UV_ImageNameRear;
        public IntPtr pImageFront, pImageRear, pIR_ImageFront, pIR_ImageRear, pUV_ImageFront, pUV_ImageRear;
        public int dwImageSizeFront, dwImageSizeRear, dwIR_ImageSizeFront, dwIR_ImageSizeRear, dwUV_ImageSizeFront, dwUV_ImageSizeRear;
    }

    [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Ansi)]
    public struct BUFREAD
    {
        public int LenData;
        /// <summary>
        /// The text field is 2100 bytes, and ByValTStr conversion ends the string at the first zero
        /// byte.
        /// </summary>
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 2100)] public string BufRead;
    }

    [StructLayout(LayoutKind.Sequential)]
    public struct RESPINFO
    {
        /// <summary>
        /// Two bytes, then two padding bytes, put expected_chars at offset 4 and timeout at offset
        /// 8, for 12 bytes in all.
        /// </summary>
        public byte first_char;
        public byte terminator_char;
        public uint expected_chars;
        public uint timeout;
    }

    /// <summary>
    /// These are resolution selectors, not dots per inch: 300 dpi is code 3.
    /// </summary>
    public enum PR2_ScanDPI { SC_RESOLUTION_203 = 1, SC_RESOLUTION_200 = 2, SC_RESOLUTION_300 = 3, SC_RESOLUTION_600 = 4 }

    public enum PR2_ScanMode { SCAN_FRONT = 0, SCAN_REAR = 1, SCAN_FRONT_REAR = 2 }

    /// <summary>
    /// Here each value equals the bit depth itself, for example 24 for BITS_PER_PIXEL_24.
    /// </summary>
    public enum PR2_ImageBPP { BITS_PER_PIXEL_1 = 1, BITS_PER_PIXEL_4 = 4, BITS_PER_PIXEL_8 = 8, BITS_PER_PIXEL_24 = 24 }

    // Paper direction of each side: 1 both forward ... 4 both reverse.
    public enum PR2_AcquisitionType { SC_REAR_FORWARD_FRONT_FORWARD = 1, SC_REAR_REVERSE_FRONT_REVERSE = 4 }

    public enum PR2_OutputFormatType
    {
        /// <summary>
        /// Even values are memory outputs and odd values the matching file outputs: MEM_JPEG is 2
        /// and FILE_JPEG is 3.
        /// </summary>
        SCAN_OUTPUT_FORMAT_MEM_BMP = 0, SCAN_OUTPUT_FORMAT_FILE_BMP = 1, SCAN_OUTPUT_FORMAT_MEM_JPEG = 2,
        SCAN_OUTPUT_FORMAT_FILE_JPEG = 3, SCAN_OUTPUT_FORMAT_MEM_PDF = 4, SCAN_OUTPUT_FORMAT_FILE_PDF = 5
    }

    public enum PR2_QUALITY { }

    public enum PR2_CPI { }

    public enum PR2_MagneticStripeType { }

    public enum PR2_Attributes { }

    public enum PR2_Action { CLEARATTRIBUTE = 0, SETATTRIBUTE = 1 }

    public enum PR2_Position { HORIZONTAL = 3 }

    public enum PR2_MicrFont { MICR_CMC7ALPHA = 0, MICR_E13B = 1, MICR_CMC7NUM = 2 }

    // Output slots of PrtOutput: 1 front, 8 the feeder's stacker.
    public enum PR2_EjectDev { OSP = 1, ADF_MPS = 8 }

    // Special documents of PrtSetSpecialDoc.
    public enum PR2_DocType { TRANSPARENT_BORDER = 1, SLOW_MOTION = 2, IGNORE_JAM = 3 }

    public enum PR2_CHARSET { International1 = 1 }

    /// <summary>
    /// Matches PR_OK. ADFTest1 treats any nonzero reply as an error.
    /// </summary>
    public enum PR2_ReturnValues { PR2_SUCCESS = 0 }

    /// <summary>
    /// ADFTest1 compares ADF_GetStatus replies with ENABLED and sends one of these values to
    /// ADF_SetStatus.
    /// </summary>
    public enum PR2_State { DISABLED = 0, ENABLED = 1 }

    // PrtTestDoc answers: 1 a sheet at the slot sensor, 4 sheets in the feeder, 5 to 7 feeder
    // and printer both busy, 10 double feed.
    public enum PR2_DocStatus
    {
        DOCUMENT_IN_SLOT_SENSOR = 1, DOCUMENT_PRESENT = 4, DOCUMENT_LONG = 5, DOCUMENT_SHORT = 6,
        DOCUMENT_IN_CONNECTOR = 7, DOCUMENT_THICK = 10
    }

    public enum PR2_ErrorCode
    {
        /// <summary>
        /// 0 is success. The driver's codes run from 600 to 841, and the OCR codes are 1000 and
        /// 1001.
        /// </summary>
        PR_OK = 0, PR_NO_OPEN = 600, PR_ALR_OPEN = 601, PR_ABORTED = 602, PR_NO_MEMORY = 603, PR_NOT_OWNED = 604,
        PR_BIM = 605, PR_BUSY = 606, PR_NOT_SET = 607, PR_SWITCHED_OFF = 608, PR_NOT_SUPPORTED = 609,
        PR_ERR_COMMAPI = 650, PR_BAD_RESPONSE = 651, PR_BAD_PARAMETER = 652, PR_BADBUF = 653,
        PR_DOSDEVICE_ERROR = 654, PR_PORT_BUSY = 655, PR_RX_OVERRUN = 662, PR_PARITY_ERR = 663,
        PR_FRAMING_ERR = 664, PR_TX_OVERRUN = 665, PR_RX_BREAK = 666, PR_TX_ERR = 667, PR_HUNG = 710,
        PR_DISCONNECTED = 711, PR_PAPJAM = 713, PR_ERR_MICR = 714, PR_ERR_CUTTER = 715, PR_NOMICR = 797,
        PR_NOBARCODE = 798, PR_NOSORTERS = 799, PR_NULLEN = 800, PR_NOMAGN = 801, PR_ERR_STRIPE = 802,
        PR_NOOCR = 803, PR_NOJRNL = 804, PR_NOASF = 805, PR_NOACF = 806, PR_NOSCANNER = 807, PR_NOCHEQUE = 808,
        PR_NOBADGE = 809, PR_LOCAL = 810, PR_ERR_LINE = 811, PR_CARTER = 812, PR_STRIPE_NODATA = 813,
        PR_WRN_EOP = 814, PR_NO_DOC = 815, PR_BAD_COMMAND = 816, PR_HWERR = 817, PR_TXTIMEOUT = 819,
        PR_RXTIMEOUT = 820, PR_ERRTYPE = 821, PR_BADSTRIP = 822, PR_NOSCANNER_REAR = 823,
        PR_NOSCANNER_FRONT = 824, PR_WRN_LOCCART = 830, PR_WRN_JOURNAL = 831, PR_WRN_SOF = 832,
        PR_WRN_DOC = 833, PR_WRN_RECEIPT = 834, PR_BDG_PRESENT = 840, PR_DOC_NOT_ALIGNED = 841,
        OCR_PROC_ERR = 1000, OCR_BAD_PARAMETER = 1001
    }

    public enum SERIAL_BAUD { }

    public enum SERIAL_BITS { }

    public enum SERIAL_PARITY { }

    public enum SERIAL_STOP { }
}
