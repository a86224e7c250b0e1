/*
 * Declares TWAIN protocol constants and the data structures exchanged with the data source
 * manager. Every structure uses 2-byte packing, so field offsets follow the layout the TWAIN C
 * headers give. The enums name the data groups, the data argument types, messages, return and
 * condition codes, capability ids and file formats. TwCapability joins the enums to native memory:
 * it builds a one-value container that a capability call can point to, in the same layout as
 * TW_ONEVALUE.
 */
using System;
using System.Runtime.InteropServices;

namespace TwainLib {
    // Definizioni del protocollo TWAIN (valori dello standard, strutture con Pack=2 come twain.h).
    public enum TwainCommand {
        Not = -1,
        Null = 0,
        TransferReady = 1,
        CloseRequest = 2,
        CloseOk = 3,
        DeviceEvent = 4,
        Id_err = 5
    }

    [Flags]
    public enum TwDG : int {
        Control = 0x0001,
        Image = 0x0002
    }

    /// <summary>
    /// These values are OR-ed into TwIdentity.SupportedGroups: control, image and the MICR flag
    /// together give 0x20000003.
    /// </summary>
    [Flags]
    public enum TwGroups : int {
        DG_CONTROL = 0x0001,
        DG_IMAGE = 0x0002,
        // Flag TWAIN 2 dell'applicazione (DF_APP2): con esso il driver consegna anche la riga MICR.
        DF_MICRENABLED = 0x20000000
    }

    /// <summary>
    /// Tells a manager call which structure its data pointer refers to. The image-group arguments
    /// are numbered from 0x0101 and the control ones below 0x0100.
    /// </summary>
    public enum TwDAT : short {
        Capability = 0x0001,
        Event = 0x0002,
        Identity = 0x0003,
        Parent = 0x0004,
        PendingXfers = 0x0005,
        SetupMemXfer = 0x0006,
        SetupFileXfer = 0x0007,
        Status = 0x0008,
        UserInterface = 0x0009,
        ImageInfo = 0x0101,
        ImageLayout = 0x0102,
        ImageMemXfer = 0x0103,
        ImageNativeXfer = 0x0104,
        ImageFileXfer = 0x0105,
        ExtImageInfo = 0x010b
    }

    public enum TwMSG : short {
        NULL = 0x0000,
        Get = 0x0001,
        GetDefault = 0x0003,
        Set = 0x0006,
        Reset = 0x0007,
        QuerySupport = 0x0008,
        XFERREADY = 0x0101,
        CLOSEDSREQ = 0x0102,
        CLOSEDSOK = 0x0103,
        DEVICEEVENT = 0x0104,
        OpenDSM = 0x0301,
        CloseDSM = 0x0302,
        OpenDS = 0x0401,
        CloseDS = 0x0402,
        UserSelect = 0x0403,
        /// <summary>
        /// Has the same value as UserSelect. Both names compile to 0x0403, so turning the value
        /// into text may yield either name.
        /// </summary>
        USERSELECT = 0x0403,
        DisableDS = 0x0501,
        EnableDS = 0x0502,
        EnableDSUIOnly = 0x0503,
        ProcessEvent = 0x0601,
        EndXfer = 0x0701
    }

    /// <summary>
    /// After Failure or CheckStatus, the details come from a Status call into TwStatus, whose
    /// ConditionCode holds a TwCC value.
    /// </summary>
    public enum TwRC : short {
        SUCCESS = 0,
        Failure = 1,
        CheckStatus = 2,
        Cancel = 3,
        DSEvent = 4,
        NotDSEvent = 5,
        XferDone = 6,
        EndOfList = 7,
        InfoNotSupported = 8,
        DataNotAvailable = 9
    }

    public enum TwCC : short {
        Success = 0,
        Bummer = 1,
        CapUnsupported = 13
    }

    public enum TwOn : short {
        ENUMERATION = 4,
        ONEVALUE = 5
    }

    public enum TwType : short {
        INT16 = 1,
        BOOL = 6
    }

    public enum TwCap : short {
        XFERCOUNT = 0x0001,
        SCANMODE = 0x0103,                // ICAP_XFERMECH
        CAP_FEEDERENABLED = 0x1002,
        FEEDERLOADED = 0x1003,
        CAP_AUTOFEED = 0x1007,
        FEEDPAGE = 0x1009,
        CAP_DEVICEONLINE = 0x100f,
        CAP_ENABLEDSUIONLY = 0x1036,
        CAP_MICRENABLED = 0x1058
    }

    /// <summary>
    /// Globale.FileType stores these same numbers, which are also the numbering of
    /// DAT_SETUPFILEXFER.Format.
    /// </summary>
    public enum TwFF : short {
        TIFF = 0,
        BMP = 2,
        JFIF = 4
    }

    /// <summary>
    /// These flags combine in TW_MEMORY.Flags: AppOwns together with Pointer gives 0x0009.
    /// </summary>
    [Flags]
    public enum TwMF : short {
        AppOwns = 0x0001,
        Pointer = 0x0008
    }

    public enum TwPixelType : short {
        RGB = 2
    }

    [StructLayout(LayoutKind.Sequential, Pack = 2, CharSet = CharSet.Ansi)]
    public struct TwVersion {
        public short MajorNum;
        public short MinorNum;
        public short Language;
        public short Country;
        /// <summary>
        /// Info is a fixed 34-byte ANSI field, so at most 33 characters fit before the terminating
        /// zero. The whole struct takes 42 bytes.
        /// </summary>
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 34)]
        public string Info;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 2, CharSet = CharSet.Ansi)]
    public class TwIdentity {
        public int Id;
        public TwVersion Version;
        public short ProtocolMajor;
        public short ProtocolMinor;
        public int SupportedGroups;
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 34)]
        public string Manufacturer;
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 34)]
        public string ProductFamily;
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 34)]
        public string ProductName;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 2)]
    public class TwStatus {
        public short ConditionCode;
        public short Reserved;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 2)]
    public class TwUserInterface {
        public short ShowUI;
        public short ModalUI;
        public IntPtr ParentHand;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 2)]
    public struct TwEvent {
        /// <summary>
        /// EventPtr points to the window message handed to the source. Message comes back holding a
        /// TwMSG value, such as XFERREADY, when the event belongs to TWAIN.
        /// </summary>
        public IntPtr EventPtr;
        public short Message;
    }

    /// <summary>
    /// A fixed-point number equal to Whole + Frac/65536. For example, Whole 200 with Frac 32768
    /// gives 200.5.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 2)]
    public struct TwFix32 {
        public short Whole;
        public ushort Frac;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 2)]
    public struct TW_FRAME {
        public TwFix32 Left;
        public TwFix32 Top;
        public TwFix32 Right;
        public TwFix32 Bottom;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 2)]
    public struct TW_IMAGELAYOUT {
        public TW_FRAME Frame;
        public int DocumentNumber;
        public int PageNumber;
        public int FrameNumber;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 2)]
    public class TwImageInfo {
        public TwFix32 XResolution;
        public TwFix32 YResolution;
        public int ImageWidth;
        public int ImageLength;
        public short SamplesPerPixel;
        [MarshalAs(UnmanagedType.ByValArray, SizeConst = 8)]
        public short[] BitsPerSample = new short[8];
        public short BitsPerPixel;
        public short Planar;
        public short PixelType;
        public short Compression;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 2)]
    public struct TW_INFO {
        public short InfoID;
        public short ItemType;
        public short NumItems;
        public short ReturnCode;
        public IntPtr Item;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 2)]
    public class TwEXImageInfo {
        public int NumInfos;
        public TW_INFO Info;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 2)]
    public class TwPendingXfers {
        public short Count;
        /// <summary>
        /// With Pack=2, EOJ starts at offset 2 right after Count, so the struct is 6 bytes.
        /// </summary>
        public int EOJ;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 2, CharSet = CharSet.Ansi)]
    public class DAT_SETUPFILEXFER {
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 256)]
        public string Filename;
        /// <summary>
        /// Holds one of the TwFF numbers.
        /// </summary>
        public short Format;
        public short VRefNum;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 2)]
    public class DAT_SETUPMEMXFER {
        public int MinBufSize;
        public int MaxBufSize;
        public int Preferred;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 2)]
    public struct TW_MEMORY {
        public int Flags;
        public int Length;
        public IntPtr TheMem;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 2)]
    public class DAT_IMAGEMEMXFER {
        public short Compression;
        /// <summary>
        /// Compression is a short, so under Pack=2 the int fields start at offset 2 rather than 4.
        /// </summary>
        public int BytesPerRow;
        public int Columns;
        public int Rows;
        public int XOffset;
        public int YOffset;
        public int BytesWritten;
        public TW_MEMORY Memory;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 2)]
    public struct TW_ONEVALUE {
        public short ItemType;
        public uint Item;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 2)]
    public struct TW_ENUMERATION {
        public short ItemType;
        public int NumItems;
        public int CurrentIndex;
        public int DefaultIndex;
    }

    // Capacità con un contenitore TW_ONEVALUE in memoria globale; per un Get la sorgente lo
    // sostituisce con il proprio.
    [StructLayout(LayoutKind.Sequential, Pack = 2)]
    public class TwCapability {
        public short Cap;
        public short ConType;
        public IntPtr Handle;

        /// <summary>
        /// Sets the item type to INT16. Pass TwType.BOOL for on/off capabilities such as
        /// CAP_FEEDERENABLED.
        /// </summary>
        public TwCapability(TwCap cap, short sval) : this(cap, sval, TwType.INT16) {
        }

        public TwCapability(TwCap cap, short sval, TwType type) {
            Cap = (short) cap;
            ConType = (short) TwOn.ONEVALUE;
            // Six bytes are enough for the TW_ONEVALUE header: a 2-byte item type plus a 4-byte
            // value.
            Handle = Twain.GlobalAlloc(0, 6);
            IntPtr pv = Twain.GlobalLock(Handle);
            Marshal.WriteInt16(pv, 0, (short) type);
            // The short is sign-extended into the 4-byte slot: sval -1 is written as 0xFFFFFFFF
            // and sval 1 as 0x00000001.
            Marshal.WriteInt32(pv, 2, (int) sval);
            Twain.GlobalUnlock(Handle);
        }
    }
}
