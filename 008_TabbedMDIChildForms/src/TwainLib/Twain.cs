/*
 * Drives a TWAIN scanner through the data source manager library and turns what the scanner sends
 * into image handles, files or Bitmaps. The instance keeps the application identity (appid), the
 * source identity (srcds), the parent window handle and an unmanaged event buffer, and every call
 * passes the first two. A zero appid.Id marks a closed manager, and Select, Setup and OpenDs then
 * call Init first. The usual order is Init, then Select or OpenDs, then capability setters, then
 * Acquire. PassMessage, fed window messages, then reports TransferReady, which leads to one of the
 * three Transfer methods, and CloseSrc or Finish ends the session. Switches in
 * TabbedMDIChildForms.Globale control MICR reading, debug logging and output file naming.
 */
using System;
using System.IO;
using System.Drawing;
using System.Drawing.Imaging;
using System.Runtime.InteropServices;
using System.Drawing.Printing;
using System.Collections;
using System.Windows.Forms;

namespace TwainLib {
/// <summary>
/// All state lives in the instance, so each instance has its own manager session and its own
/// source.
/// </summary>
public class Twain {
    /*<subsection name="Inserire costanti ed enumerazioni">*/
    private const short CountryUSA = 1;
    /// <summary>
    /// Country and language codes written into appid.Version by the constructor.
    /// </summary>
    private const short LanguageUSA = 13;
    public struct Point {
        public int ProvaEvento;
        public short Message;
    }
    /*</subsection>*/
    /*<subsection name="Funzioni della DLL TWAIN">*/
    [DllImport("TWAINDSM.dll", EntryPoint="#1")]
    private static extern TwRC DSMparent(
        [In, Out]  TwIdentity origin,
        IntPtr zeroptr,
        TwDG dg,
        TwDAT dat,
        TwMSG msg,
        ref IntPtr refptr);

    /// <summary>
    /// Every import here binds the same export, ordinal 1 of the manager library, which is the
    /// single TWAIN entry point. The overloads differ only in how the last data argument is
    /// marshalled, one per data type used below. The second argument is the destination:
    /// IntPtr.Zero when the call targets the manager itself, srcds when it targets the source.
    /// </summary>
    [DllImport("TWAINDSM.dll", EntryPoint="#1")]
    private static extern TwRC DSMident(
        [In, Out] TwIdentity origin,
        IntPtr zeroptr,
        TwDG dg,
        TwDAT dat,
        TwMSG msg,
        [In, Out] TwIdentity idds);

    /// <summary>
    /// Status query sent to the manager; MicrEnable uses it to read the condition code after a
    /// failed capability set.
    /// </summary>
    [DllImport("TWAINDSM.dll", EntryPoint="#1")]
    private static extern TwRC DSMstatus(
        [In, Out]TwIdentity origin,
        IntPtr zeroptr,
        TwDG dg,
        TwDAT dat,
        TwMSG msg,
        [In, Out] TwStatus dsmstat);

    /// <summary>
    /// Used with EnableDS, EnableDSUIOnly and DisableDS; the TwUserInterface carries ShowUI,
    /// ModalUI and the parent window.
    /// </summary>
    [DllImport("TWAINDSM.dll", EntryPoint="#1")]
    private static extern TwRC DSuserif(
        [In, Out] TwIdentity origin,
        [In, Out] TwIdentity dest,
        TwDG dg,
        TwDAT dat,
        TwMSG msg,
        TwUserInterface guif);

    /// <summary>
    /// The event is passed by ref so the source can write its reply into evt.Message, which
    /// PassMessage then reads.
    /// </summary>
    [DllImport("TWAINDSM.dll", EntryPoint="#1")]
    private static extern TwRC DSevent(
        [In, Out] TwIdentity origin,
        [In, Out] TwIdentity dest,
        TwDG dg,
        TwDAT dat,
        TwMSG msg,
        ref TwEvent evt);

    [DllImport("TWAINDSM.dll", EntryPoint="#1")]
    private static extern TwRC DSstatus(
        [In, Out] TwIdentity origin,
        [In] TwIdentity dest,
        TwDG dg,
        TwDAT dat,
        TwMSG msg,
        [In, Out] TwStatus dsmstat);

    /// <summary>
    /// On Get and QuerySupport the source fills the capability's Handle with a container. Callers
    /// read that container through GlobalLock, cast it to TW_ONEVALUE or TW_ENUMERATION, and then
    /// call GlobalUnlock.
    /// </summary>
    [DllImport("TWAINDSM.dll", EntryPoint="#1")]
    private static extern TwRC DScap(
        [In, Out] TwIdentity origin,
        [In] TwIdentity dest,
        TwDG dg,
        TwDAT dat,
        TwMSG msg,
        [In, Out] TwCapability capa);

    /// <summary>
    /// Called before every transfer; the memory path later uses its ImageLength, PixelType and
    /// SamplesPerPixel to build the Bitmap.
    /// </summary>
    [DllImport("TWAINDSM.dll", EntryPoint="#1")]
    private static extern TwRC DSiinf(
        [In, Out] TwIdentity origin,
        [In] TwIdentity dest,
        TwDG dg,
        TwDAT dat,
        TwMSG msg,
        [In, Out] TwImageInfo imginf);

    /// <summary>
    /// Shared by native and file transfers. For native transfers the source writes the image handle
    /// into hbitmap, and TransferPictures returns that handle.
    /// </summary>
    [DllImport("TWAINDSM.dll", EntryPoint="#1")]
    private static extern TwRC DSixfer(
        [In, Out] TwIdentity origin,
        [In] TwIdentity dest,
        TwDG dg,
        TwDAT dat,
        TwMSG msg,
        ref IntPtr hbitmap);

    /// <summary>
    /// With EndXfer the source writes the count of images still pending into pxfr.Count; with Reset
    /// it drops any that remain.
    /// </summary>
    [DllImport("TWAINDSM.dll", EntryPoint="#1")]
    private static extern TwRC DSpxfer(
        [In, Out] TwIdentity origin,
        [In] TwIdentity dest,
        TwDG dg,
        TwDAT dat,
        TwMSG msg,
        [In, Out] TwPendingXfers pxfr);

    /// <summary>
    /// Sets the file name and format the source uses for the next file transfer.
    /// </summary>
    [DllImport("TWAINDSM.dll", EntryPoint="#1")]
    private static extern TwRC DSpSetxfer(
        [In, Out] TwIdentity origin,
        [In] TwIdentity dest,
        TwDG dg,
        TwDAT dat,
        TwMSG msg,
        [In, Out] DAT_SETUPFILEXFER Setup);

    /// <summary>
    /// With Get, the source reports its buffer sizes; TransferMemoryPictures allocates MaxBufSize
    /// bytes from this reply.
    /// </summary>
    [DllImport("TWAINDSM.dll", EntryPoint="#1")]
    private static extern TwRC DSpSetMemXfer(
        [In, Out] TwIdentity origin,
        [In] TwIdentity dest,
        TwDG dg,
        TwDAT dat,
        TwMSG msg,
        [In, Out] DAT_SETUPMEMXFER Setup);

    /// <summary>
    /// Each Get fills one strip into Xfer.Memory and reports BytesWritten and Columns; the return
    /// code says whether more strips follow.
    /// </summary>
    [DllImport("TWAINDSM.dll", EntryPoint="#1")]
    private static extern TwRC DSixferMem(
        [In, Out] TwIdentity origin,
        [In] TwIdentity dest,
        TwDG dg,
        TwDAT dat,
        TwMSG msg,
        [In, Out] DAT_IMAGEMEMXFER Xfer);

    /// <summary>
    /// Extended image info request; the caller supplies the TW_INFO entries and any buffer their
    /// Item points to.
    /// </summary>
    [DllImport("TWAINDSM.dll", EntryPoint="#1")]
    private static extern TwRC DSeiinf(
        [In, Out] TwIdentity origin,
        [In] TwIdentity dest,
        TwDG dg,
        TwDAT dat,
        TwMSG msg,
        [In, Out] TwEXImageInfo extimginf);

    /// <summary>
    /// The layout is passed by ref so the source can read the frame set by SetPagelayout.
    /// </summary>
    [DllImport("TWAINDSM.dll", EntryPoint="#1")]
    private static extern TwRC DSMEImgLay(
        [In, Out] TwIdentity origin,
        [In] TwIdentity dest,
        TwDG dg,
        TwDAT dat,
        TwMSG msg,
        ref TW_IMAGELAYOUT ImageLayout);
    /*</subsection>*/
    /*<subsection name="Definizioni struct">*/
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    internal struct WINMSG {
        /// <summary>
        /// Same field order as the Win32 MSG structure, with the cursor position split into x and
        /// y. PassMessage fills it from a WinForms Message and copies it into the buffer at
        /// evtmsg.EventPtr, which is where the source inspects the message.
        /// </summary>
        public IntPtr  hwnd;
        public   int   message;
        public IntPtr  wParam;
        public IntPtr lParam;
        public   int   time;
        public   int         x;
        public   int         y;
    }
    /*</subsection>*/
    /*<subsection name="Depositare lo stato">*/
    private IntPtr                hwnd;
    /// <summary>
    /// The manager writes the identity Id on OpenDSM; this code treats a zero Id as "manager not
    /// open" and resets it to zero on failure or Finish.
    /// </summary>
    private TwIdentity           appid;
    /// <summary>
    /// Filled by GetDefault, UserSelect or OpenDS. A zero Id makes the transfer methods and
    /// PassMessage return early.
    /// </summary>
    private TwIdentity           srcds;
    /// <summary>
    /// EventPtr points to an unmanaged buffer the size of WINMSG, allocated once in the constructor
    /// and reused for every message.
    /// </summary>
    private TwEvent              evtmsg;
    /// <summary>
    /// Staging copy of the current window message; it is marshalled into evtmsg.EventPtr before
    /// each ProcessEvent.
    /// </summary>
    private WINMSG              winmsg;
    /*</subsection>*/
    /*<subsection name=”Funzioni della DLL Kernel”>*/
    [DllImport("kernel32.dll", ExactSpelling=true)]
    internal static extern IntPtr GlobalAlloc(int flags, int size);

    /// <summary>
    /// GlobalLock and GlobalUnlock bracket every read of a capability container. GlobalAlloc and
    /// GlobalFree provide the buffers for memory transfers and MICR text.
    /// </summary>
    [DllImport("kernel32.dll", ExactSpelling=true)]
    internal static extern IntPtr GlobalLock(IntPtr handle);

    [DllImport("kernel32.dll", ExactSpelling=true)]
    internal static extern bool GlobalUnlock(IntPtr handle);

    [DllImport("kernel32.dll", ExactSpelling=true)]
    internal static extern IntPtr GlobalFree(IntPtr handle);

    /// <summary>
    /// Returns the cursor position of the last message, with x in the low 16 bits and y in the high
    /// 16 bits; PassMessage splits it.
    /// </summary>
    [DllImport("user32.dll", ExactSpelling=true)]
    private static extern int GetMessagePos();

    [DllImport("user32.dll", ExactSpelling=true)]
    private static extern int GetMessageTime();

    /// <summary>
    /// Used only by ScreenBitDepth, together with CreateDC and DeleteDC.
    /// </summary>
    [DllImport("gdi32.dll", ExactSpelling=true)]
    private static extern int GetDeviceCaps(IntPtr hDC, int nIndex);

    [DllImport("gdi32.dll",   CharSet=System.Runtime.InteropServices.CharSet.Auto)]
    private static extern IntPtr CreateDC(
        string szdriver,
        string szdevice,
        string szoutput,
        IntPtr devmode);

    [DllImport("gdi32.dll",   ExactSpelling=true)]
    private static extern bool DeleteDC(IntPtr hdc);

    /*</subsection>*/
    /*<subsection name=”parametri e valori predefiniti”>*/
    public Twain() {
        appid = new TwIdentity();
        appid.Id                    = 0;
        appid.Version.MajorNum      = 1;
        appid.Version.MinorNum      = 800;
        appid.Version.Language      = LanguageUSA;
        appid.Version.Country       = CountryUSA;
        appid.Version.Info          = "Scan2File 2.00";
        // The application declares that it handles the image and control data groups.
        appid.SupportedGroups =    (int) (TwGroups.DG_IMAGE | TwGroups.DG_CONTROL);
        // The global TWAIN 2.0 switch chooses the protocol version reported to the manager. Only
        // the 2.0 branch also adds the MICR flag to the supported groups.
        if (!Sca2File_Global.g_bTWAIN20)
        {
            appid.ProtocolMajor = 1;
            appid.ProtocolMinor = 9;
        }
        else
        {
            appid.ProtocolMajor = 2;
            appid.ProtocolMinor = 0;
            appid.SupportedGroups |= (int) TwGroups.DF_MICRENABLED;
        }
        appid.Manufacturer        = "Midetia";
        appid.ProductFamily    = "Printer";
        appid.ProductName        = "Pr2_ADF-Scan2File";
        // srcds starts with Id 0, so nothing is treated as a source until the manager fills it.
        srcds                    = new TwIdentity();
        srcds.Id                 = 0;
        // The buffer is sized from WINMSG's marshalled size, so the StructureToPtr call in
        // PassMessage fits. It is freed only by the finalizer.
        evtmsg.EventPtr          = Marshal.AllocHGlobal(Marshal.SizeOf(winmsg));
    }
    /// <summary>
    /// The finalizer releases the event buffer. It does not close the source or the manager;
    /// CloseSrc and Finish do that.
    /// </summary>
    ~Twain() {
        Marshal.FreeHGlobal(evtmsg.EventPtr);
    }
    /*</subsection>*/
    /*<subsection name=”Ruta di debug”>*/
    public void DebugWrite(string message){
        // Logging happens only when DebugFileEnable equals 1. Each call opens the file in append
        // mode, writes one line and closes it. The file name is relative, so the file lands in the
        // current working directory. The hh field is the 12-hour clock, so 14:05:09 is written as
        // 02.05.09.
        if (TabbedMDIChildForms.Globale.DebugFileEnable == 1) {
            string logLine = DateTime.Now.ToString("dd/MM/yy hh.mm.ss") + "---Twainlib - " + message;
            TextWriter logWriter = new StreamWriter("Scan2FileDBG.txt", true);
            logWriter.WriteLine( logLine);
            logWriter.Close();
        }
    }
    /// <summary>
    /// Sets CAP_MICRENABLED to 1 as a BOOL on the open source. A failure is only reported, by
    /// writing the manager's condition code to the console; Acquire carries on either way.
    /// </summary>
    public void MicrEnable() {
        TwCapability  cap = new TwCapability(TwCap.CAP_MICRENABLED, (short) 1, TwType.BOOL);
        TwRC rc = DScap( appid, srcds, TwDG.Control, TwDAT.Capability, TwMSG.Set, cap);
        if(TwRC.SUCCESS != rc) {
            TwStatus status = new TwStatus();
            // The status query goes to the manager (zero destination), not to the source, so the
            // condition code is the manager's.
            rc = DSMstatus(appid, IntPtr.Zero,
                       TwDG.Control, TwDAT.Status, TwMSG.Get, status);
            Console.WriteLine((int) status.ConditionCode);
        }
    }

    /// <summary>
    /// Closes the manager with the given window handle. appid.Id and the source are left as they
    /// are, unlike Finish.
    /// </summary>
    public void Exit(IntPtr hwndp) {
        DebugWrite("Close DSM");
        TwRC res;
        res = DSMparent(appid,IntPtr.Zero,
             TwDG.Control,   TwDAT.Parent, TwMSG.CloseDSM, ref hwndp);
    }
    /*</subsection>*/
    /*<subsection name=”Protocollo Twain”>*/
    public void Init(IntPtr hwndp) {
        // OpenDSM takes the parent window handle by reference. Only when it succeeds is the
        // default source identity loaded into srcds.
        DebugWrite("OpenDSM");
        TwRC res;
        res = DSMparent(appid,IntPtr.Zero, 
             TwDG.Control,   TwDAT.Parent, TwMSG.OpenDSM, ref hwndp);
        if(res == TwRC.SUCCESS) {
                res = DSMident(appid, IntPtr.Zero,
                TwDG.Control, TwDAT.Identity, TwMSG.GetDefault, srcds);

            if(res == TwRC.SUCCESS) {
                // hwnd is stored only after both calls succeed, so a later Init(hwnd) retry can
                // pass IntPtr.Zero if no Init has succeeded before.
                hwnd = hwndp; // Memorizzare una maniglia per quando avvia la sorgente
                DebugWrite("OpenDSM success");
            } else {
                // If no default source can be obtained, the DSM is closed again and appid.Id reset,
                // so the instance is not left half-initialised.
                res = DSMparent(appid,IntPtr.Zero,
                       TwDG.Control,   TwDAT.Parent, TwMSG.CloseDSM, ref hwndp);
                // Resetting appid.Id is what makes Select, Setup and OpenDs treat the manager as
                // closed and retry Init.
                appid.Id = 0;
                DebugWrite("OpenDSM KO - CloseDSM");
            }
        }
    }
    
    public int Select() { // Chiamare questa funzione per visualizzare la casella di dialogo per la selezione della sorgente.
        DebugWrite("Twain Select");
        TwRC  res;
        // If the manager is closed, Init is retried with the stored hwnd; a second zero Id means
        // that retry failed, and -1 is returned.
        if(appid.Id == 0) {
            Init(hwnd);           // Inizializzare Twain se necessario
            if(appid.Id == 0) {
                return -1;
            } // Finisci se l'inizializzazione fallisce
        }
        // UserSelect shows the manager's selection dialog and writes the chosen identity into
        // srcds.
        res = DSMident(appid, IntPtr.Zero, 
               TwDG.Control, TwDAT.Identity, TwMSG.UserSelect, srcds);
        DebugWrite(@"Twain Select - Identity UserSelect") ;
        return (int) res;                                 // 0 quando va bene, 1 in caso di errore
    }

    /// <summary>
    /// Sets the scan frame from (0,0) to (Larghezza, Lunghezza) in whole units of the source's
    /// current unit, with all fractional parts zero. Example: 8 and 11 give a frame with
    /// Right.Whole 8 and Bottom.Whole 11. It returns -1 on failure and otherwise the TwRC success
    /// value cast to int. The source is not closed on failure.
    /// </summary>
    public int SetPagelayout(short Larghezza, short Lunghezza) {
		DebugWrite("SetPageLayout");
		TW_FRAME       framex = new TW_FRAME();
		framex.Left.Whole = 0;
		framex.Left.Frac  = 0;
		framex.Top.Whole = 0;
		framex.Top.Frac  = 0;
		framex.Right.Whole = Larghezza;
		framex.Right.Frac  = 0;
		framex.Bottom.Whole =  Lunghezza;
		framex.Bottom.Frac  = 0;
        TW_IMAGELAYOUT  Pagelayout = new TW_IMAGELAYOUT() ;
        Pagelayout.Frame = framex;
		// The layout is passed by ref to match the import; the frame set above is what the source
		// reads.
		TwRC rc = DSMEImgLay(appid, srcds, TwDG.Image,  TwDAT.ImageLayout, TwMSG.Set, ref Pagelayout);
		if(TwRC.SUCCESS != rc) { 
            DebugWrite("SetPageLayout -Ffail"); 
			return -1;
		}
		return (int)rc;
	}

    /// <summary>
    /// Requests one extended image info item with the given InfoID. The reply stays in the local
    /// imageinfo and is not returned; a failed request closes the source.
    /// </summary>
    public void getPictureInfo() {
        TwEXImageInfo   imageinfo = new TwEXImageInfo();
        TW_INFO         infomy = new TW_INFO();
        infomy.InfoID             = 18048;
        infomy.ItemType           = 0;
        infomy.NumItems           = 1;
        infomy.ReturnCode         = 0;
        imageinfo.Info            = infomy;
        TwRC rc = DSeiinf(appid, srcds, TwDG.Image, TwDAT.ExtImageInfo, TwMSG.Get, imageinfo);
        if(rc != TwRC.SUCCESS) { 
            CloseSrc();
        }
}

    public int Setup() { // Chiamare questa funzione per visualizzare la finestra di dialogo Impostazione sorgente.
        DebugWrite("Setup");
        TwRC   res;
        TwCapability  cap;
        TwUserInterface  guif;
        // Any open source is closed first, so the OpenDS below starts from a closed source.
        CloseSrc();      // Chiudere l'origine se è aperta
        if(appid.Id == 0) {
            Init(hwnd);           // Inizializzare Twain se necessario
            if(appid.Id == 0) {
                return -1;
            } // Finire se l'inizializzazione fallisce
        }
        // Aprire l'origine
        DebugWrite("Setup - OpenDS");
        // Opening the source identity held in srcds, which was set by Init or Select.
        res = DSMident(appid, IntPtr.Zero, TwDG.Control, 
                         TwDAT.Identity, TwMSG.OpenDS, srcds);
        if(res != TwRC.SUCCESS) {
            DebugWrite("OpenDS fail ");
            return -1;
        }

        // Getting CAP_ENABLEDSUIONLY acts as a support check: if the source cannot answer, it is
        // closed and -1 returned.
        cap = new TwCapability(TwCap.CAP_ENABLEDSUIONLY, (short) 1);
        res = DScap(appid, srcds, TwDG.Control, TwDAT.Capability, TwMSG.Get, cap);

        if(res != TwRC.SUCCESS) {
            CloseSrc();
            return -1;
        }

        // Mostra interfaccia utente
        guif            = new TwUserInterface();
        guif.ShowUI     = 1;  // 1 for true, 0 for false
        guif.ModalUI    = 1;  // 1 for true, 0 for false
        guif.ParentHand = hwnd;
        // EnableDSUIOnly shows the source's own settings dialog as a modal child of hwnd without
        // starting a scan. Success returns the result code and leaves the source open.
        res             = DSuserif(appid, srcds, TwDG.Control, 
                           TwDAT.UserInterface, TwMSG.EnableDSUIOnly, guif);
        if(res != TwRC.SUCCESS) {
            CloseSrc();
            return (int) res;
        }

        return (int) res;
    }

    /// <summary>
    /// Asks the source, with QuerySupport, which operations it allows on cap, and reads the answer
    /// as a TW_ONEVALUE. An Item of zero means no operation is supported and returns
    /// CapUnsupported; any nonzero value returns Success. If the query itself fails, the source is
    /// closed and Bummer returned.
    /// </summary>
    private TwCC CapSupported(TwCap cap){
        DebugWrite("CapSupported");
        TwRC      res;
        TwCapability  cap1 = new TwCapability(cap, (short)   1,TwType.BOOL);
        res = DScap(appid, srcds, TwDG.Control, TwDAT.Capability, TwMSG.QuerySupport, cap1);
        if(res != TwRC.SUCCESS) {
            CloseSrc();
            return TwCC.Bummer;
        }
        // The container handle is locked only for this read and unlocked on both return paths
        // below.
        TW_ONEVALUE item = (TW_ONEVALUE) Marshal.PtrToStructure(GlobalLock(cap1.Handle), typeof(TW_ONEVALUE));
        uint conditionCode = item.Item;
        if(conditionCode == 0) { 
            GlobalUnlock(cap1.Handle);            
            return TwCC.CapUnsupported;
        }
        GlobalUnlock(cap1.Handle);            
        return TwCC.Success;
    }
    
    /// <summary>
    /// Checks that CAP_AUTOFEED is supported before setting it. If it is not, the source is closed
    /// and the CapUnsupported code returned as an int. Otherwise AutoFeedEnable is written as a
    /// BOOL, for example 1 to turn auto feed on, and the raw TwRC of the set is returned.
    /// </summary>
    public int ADF_autofeed(short AutoFeedEnable) {
        DebugWrite("ADF_autofeed");
        TwCapability  cap1;
        TwRC  res;
        TwCC rc = CapSupported(TwCap.CAP_AUTOFEED);
        if ( rc != TwCC.Success ) {
            CloseSrc();
            return (int)TwCC.CapUnsupported; // autofeed non supportata
        }        
        cap1 = new TwCapability(TwCap.CAP_AUTOFEED, AutoFeedEnable, TwType.BOOL);
        res = DScap(appid, srcds, TwDG.Control, TwDAT.Capability, TwMSG.Set, cap1);
        return (int) res;
    }

    /// <summary>
    /// Opens the source and prepares it for Acquire: it initialises the manager if needed, opens
    /// the source and checks CAP_DEVICEONLINE, then sets the transfer mechanism. It returns -1 when
    /// init, open or the online query fails, and 23 when the device reports offline. Otherwise it
    /// returns the TwRC of the mechanism set.
    /// </summary>
    public int OpenDs(short ScanMode) {
        DebugWrite("OpenDS");
        TwCapability  cap;
        TwRC  res;
        // Aprire l'origine se necessario
        if(appid.Id == 0) {
            Init(hwnd);           // Inizializzare Twain se necessario
            if(appid.Id == 0) {
                return -1;
            } // Finisci se l'inizializzazione fallisce
        }
        // Aprire l'origine
        res = DSMident(appid, IntPtr.Zero, TwDG.Control, TwDAT.Identity, TwMSG.OpenDS, srcds);
        if(res != TwRC.SUCCESS) {
            return -1;
        }
        // The container is mapped as TW_ENUMERATION and its CurrentIndex is taken as the online
        // flag. A zero returns 23 and leaves the source open.
        cap = new TwCapability(TwCap.CAP_DEVICEONLINE, (short) 0);
        res = DScap(appid, srcds, TwDG.Control, TwDAT.Capability, TwMSG.Get, cap);
        if(res != TwRC.SUCCESS) {
            CloseSrc();
            DebugWrite("OpenDS - CAP_DEVICEONLINE failed");
            return -1;
        }
        TW_ENUMERATION pEnum = new TW_ENUMERATION();       
        pEnum = (TW_ENUMERATION) Marshal.PtrToStructure(GlobalLock(cap.Handle), typeof(TW_ENUMERATION));
        int onlinecod = pEnum.CurrentIndex;
        GlobalUnlock(cap.Handle);
        if (onlinecod == 0) {
            DebugWrite("OpenDS - CAP_DEVICEONLINE - Device OFF");
            return 23;
        }
        cap = new TwCapability(TwCap.SCANMODE, ScanMode);                // Impostare il meccanismo di trasferimento. 0 : NATIVE, 1 : FILE, 2 : MEMORY;

        res = DScap(appid, srcds, TwDG.Control, TwDAT.Capability, TwMSG.Set, cap);
        return (int) res;
    }

    /// <summary>
    /// After checking support for CAP_FEEDERENABLED, it reads the capability's current value with
    /// Get and returns it as an int. It also raises Globale.ADF_process. Unsupported returns the
    /// CapUnsupported code and a failed Get returns -1; both close the source.
    /// </summary>
    public int ADF_enable() {
        DebugWrite("ADF_Enable");
        TwRC   rc,res;
        TwCapability cap;
        TwCC conditionCode = CapSupported(TwCap.CAP_FEEDERENABLED);
        if(conditionCode != TwCC.Success) {
            CloseSrc();
            return (int)TwCC.CapUnsupported; // FEEDERENABLED non supportata
        }
        
        cap        = new TwCapability(TwCap.CAP_FEEDERENABLED, (short) 1, TwType.BOOL);
        res        = DScap(appid, srcds, TwDG.Control, TwDAT.Capability, TwMSG.Get, cap);
        if(TwRC.SUCCESS != res) {
                CloseSrc();
                return -1;
        }
        TW_ONEVALUE item1 = (TW_ONEVALUE) Marshal.PtrToStructure(GlobalLock(cap.Handle), typeof(TW_ONEVALUE));
        uint itemFeederEnable = item1.Item;
        GlobalUnlock(cap.Handle);            

        TabbedMDIChildForms.Globale.ADF_process = true;
        return (int)itemFeederEnable;
    }

    /// <summary>
    /// Reads FEEDERLOADED and returns -1 if the Get fails. Otherwise the container type decides the
    /// read: an ENUMERATION gives its CurrentIndex, and anything else is read as a ONEVALUE Item.
    /// Example: a ONEVALUE holding 1 returns 1. The source stays open in every case.
    /// </summary>
    public int CheckPaperPresent() {        
        DebugWrite("capFederLoad");
        int      id=0;
        TwCapability  cap        = new TwCapability(TwCap.FEEDERLOADED,   (short) 0);
        TwRC res = DScap(appid, srcds, TwDG.Control, TwDAT.Capability, TwMSG.Get, cap);
        if(TwRC.SUCCESS != res) { 
            return -1; // non supportato
        } 
        if( cap.ConType == (short) TwOn.ENUMERATION ) {
            TW_ENUMERATION pEnum = new TW_ENUMERATION();       
            pEnum = (TW_ENUMERATION) Marshal.PtrToStructure(GlobalLock(cap.Handle), typeof(TW_ENUMERATION));
            id = pEnum.CurrentIndex;
            GlobalUnlock(cap.Handle);
        } else { // One_value
            TW_ONEVALUE item1 = (TW_ONEVALUE) Marshal.PtrToStructure(GlobalLock(cap.Handle), typeof(TW_ONEVALUE));
            id = (int) item1.Item;
            GlobalUnlock(cap.Handle);            
        }
        return id;        
    }

    /// <summary>
    /// Issues a Get on FEEDPAGE and returns its TwRC as an int; the container the source fills is
    /// not read.
    /// </summary>
    public int FeedPage() {
        TwRC res;
        TwCapability   cap = new TwCapability(TwCap.FEEDPAGE, (short) 0);
        res = DScap(appid, srcds, TwDG.Control, TwDAT.Capability, TwMSG.Get, cap);
        return (int)res;
    }

    /// <summary>
    /// Starts a scan on a source already opened by OpenDs. It turns MICR on when the global switch
    /// asks for it, sets the transfer count, and enables the source without its dialog. Success
    /// returns 0, and the images then arrive through PassMessage reporting TransferReady. Any
    /// failure closes the source.
    /// </summary>
    public int Acquire(bool MultiImage) {
        TwRC   rc,res;
        TwCapability  cap;
        TwUserInterface  guif;
        short transferCount=1;
        
        if (TabbedMDIChildForms.Globale.MicrEnable) {
            MicrEnable();
        }
        // Impostare l'indicatore multi-immagine.
        if (MultiImage) {
            // A transfer count of -1 lets the source deliver as many images as it has, while 1
            // stops after one image.
            transferCount = -1;
        }
        cap        = new TwCapability(TwCap.XFERCOUNT, transferCount);
        res        = DScap(appid, srcds, TwDG.Control, TwDAT.Capability, TwMSG.Set, cap);
        if(TwRC.SUCCESS != res) {
            CloseSrc();
            return -1;
        }
        // Abilitare la sorgente senza interfaccia utente. Utilizzare
        // la variabile guif per controllarla.
        guif            = new TwUserInterface();
        guif.ShowUI     = 0;  // 1 for true, 0 for false
        guif.ModalUI    = 1;  // 1 for true, 0 for false
        guif.ParentHand = hwnd;
        DebugWrite("Acquire - EnableDS");
        res             = DSuserif(appid, srcds, TwDG.Control, TwDAT.UserInterface, TwMSG.EnableDS, guif);
        if (TwRC.SUCCESS != res) {
           CloseSrc();

           // This switch runs only when EnableDS did not succeed, and each code maps to its own
           // number, for example Cancel to 3. Codes not listed fall to 1, the same as Failure.
           switch (res)
           {
               case TwRC.Failure: return 1;
               case TwRC.CheckStatus: return 2;
               case TwRC.Cancel: return 3;
               case TwRC.DSEvent: return 4;
               case TwRC.NotDSEvent: return 5;
               case TwRC.XferDone: return 6;
               case TwRC.EndOfList: return 7;
               case TwRC.InfoNotSupported: return 8;
               case TwRC.DataNotAvailable: return 9;
               default: return 1;
           }
        }
        return 0;
    }
    /*</subsection>*/
    /*<subsection name=”Trasferimento delle immagini”>*/
    public ArrayList TransferPictures() {
        // Recupera le immagini memorizzate in pending transfer e le salva in ArrayList
        DebugWrite("TransferPicture");
        // Native transfer loop. Each pass reads ImageInfo, takes one image handle, records MICR
        // text and ends the transfer, and the loop stops when no images are pending. The list
        // holds the handles received so far. On any failure the source is closed and that partial
        // list returned.
        ArrayList  pics = new ArrayList();
        TwRC       rc;
        IntPtr hbitmap = IntPtr.Zero;
        TwPendingXfers   pendingXfer = new TwPendingXfers();
        // With no source identity the list comes back empty and no call reaches the source.
        if (srcds.Id == 0) {            
            return pics;
        }
        do { // finché non ci sono più immagini disponibili
            // Count and hbitmap are cleared each pass, so the loop test reads only what this
            // pass's EndXfer wrote.
            pendingXfer.Count = 0;
            hbitmap = IntPtr.Zero;

            TwImageInfo imgInfo = new TwImageInfo();
            rc = DSiinf(appid, srcds, TwDG.Image, TwDAT.ImageInfo, TwMSG.Get, imgInfo);
            if (TwRC.SUCCESS != rc)
            {
                DebugWrite("TransferPicture - DSiinf KO");
                CloseSrc();
                return pics;
            }
            // Only XferDone is accepted here; any other result, such as Cancel, ends the loop
            // without adding this image.
            rc = DSixfer(appid, srcds, TwDG.Image, TwDAT.ImageNativeXfer, TwMSG.Get, ref hbitmap);
            if (TwRC.XferDone != rc)
            {
                DebugWrite("TransferPicture - DSixfer KO");
                CloseSrc();
                return pics;
            }

            #region MICR
            // An empty string is added when MICR is off or the query fails. When the query
            // succeeds, text is added only if NumItems is at least 1.
            if (TabbedMDIChildForms.Globale.MicrEnable)
            {
                TwEXImageInfo imageinfo = new TwEXImageInfo();
                TW_INFO infomy = new TW_INFO();
                infomy.InfoID = 4675;
                infomy.ItemType = 0;
                infomy.NumItems = 0;
                infomy.ReturnCode = 0;
                // A 256-byte global block is locked and passed as Item so the source can write the
                // MICR text there. The string is then read as ANSI from whatever address Item
                // holds after the call.
                IntPtr hdl = GlobalAlloc(0, 256);
                IntPtr pdl = GlobalLock(hdl);
                infomy.Item = pdl;
                imageinfo.NumInfos = 1;
                imageinfo.Info = infomy;
                rc = DSeiinf(appid, srcds, TwDG.Image, TwDAT.ExtImageInfo, TwMSG.Get, imageinfo);
                if (rc != TwRC.SUCCESS)
                {
                    TabbedMDIChildForms.Globale.MicrData.Add("");
                }
                else
                {
                    if (imageinfo.Info.NumItems >= 1)
                        TabbedMDIChildForms.Globale.MicrData.Add(Marshal.PtrToStringAnsi(imageinfo.Info.Item));
                    GlobalUnlock(hdl);
                }
            }
            else
                TabbedMDIChildForms.Globale.MicrData.Add("");
            #endregion

            // Get Pending XFers count -
            rc = DSpxfer(appid, srcds, TwDG.Control, 
                   TwDAT.PendingXfers, TwMSG.EndXfer, pendingXfer);
            // EndXfer writes the number of images still pending. A failure closes the source, and
            // the image just taken is not added to the list.
            if (TwRC.SUCCESS != rc) {
                DebugWrite("TransferPicture - DSpxfer KO");
                CloseSrc();
                return pics;
            }
            // The handle is added only after EndXfer succeeded, so every entry in pics belongs to
            // a completed transfer.
            pics.Add(hbitmap);
        } while (pendingXfer.Count != 0);
        // Reset discards anything still pending once the loop ends; its result is not checked.
        DSpxfer(appid, srcds, TwDG.Control, TwDAT.PendingXfers, TwMSG.Reset, pendingXfer);
        return pics;
    }

    /// <summary>
    /// File transfer loop: each image is written by the source straight to disk under a name built
    /// here. It returns true when the loop ends normally and false on a missing source or any
    /// failed step, which also closes the source. pics is local, so callers learn only the
    /// true/false result.
    /// </summary>
    public bool TransferFilePictures() {
        DebugWrite("TransferFilePicture");
        int counter = 0;
        ArrayList pics = new ArrayList();
        TwRC rc;
        IntPtr hbitmap = IntPtr.Zero;
        TwPendingXfers pendingXfer = new TwPendingXfers();
        DAT_SETUPFILEXFER setuppic = new DAT_SETUPFILEXFER();
        // The base name is folder, a backslash, the file name and a 24-hour timestamp. Example:
        // folder F and name N give F\N followed by the timestamp, and each image then adds _0, _1
        // and so on plus an extension.
        string nomefile = TabbedMDIChildForms.Globale.DesiredFolderName + @"\"
                    + TabbedMDIChildForms.Globale.DesiredFileName + DateTime.Now.ToString("dd-MM-yy_HH-mm-ss");
        setuppic.Format = (short)TabbedMDIChildForms.Globale.FileType;
        setuppic.VRefNum = 0;
        setuppic.Filename = nomefile;

        // Returning before any call to the source; setuppic built above is simply dropped.
        if (srcds.Id == 0) {            
            return false;
        }
     
        do { // finché non ci sono più immagini disponibili
            pendingXfer.Count = 0;
            hbitmap = IntPtr.Zero;   

            // Only BMP, JFIF and TIFF get a numbered name with an extension. For any other file
            // type the name stays as it was, so every image of the batch gets the same base name
            // with no extension.
            switch ((short)TabbedMDIChildForms.Globale.FileType) {
                case (short)TwFF.BMP: setuppic.Filename = nomefile + "_" + counter.ToString() + ".bmp";
                                       break;
                case (short)TwFF.JFIF: setuppic.Filename = nomefile + "_" + counter.ToString() + ".jpg";
                                       break;
                case (short)TwFF.TIFF: setuppic.Filename = nomefile + "_" + counter.ToString() + ".tiff";
                                       break;
            }                     
            TwImageInfo imgInfo = new TwImageInfo();
            rc = DSiinf(appid, srcds, TwDG.Image, TwDAT.ImageInfo, TwMSG.Get, imgInfo);
            if (TwRC.SUCCESS != rc) {
                DebugWrite("TransferPicture - DSiinf KO");
                CloseSrc();
                return false;
            }
            
            // The file name and format must be set on the source before each file transfer.
            rc = DSpSetxfer(appid, srcds, TwDG.Control, 
                            TwDAT.SetupFileXfer, TwMSG.Set, setuppic);
            if (TwRC.SUCCESS != rc)
            {
                DebugWrite("TransferPicture - DSpSetxfer KO");
                CloseSrc();
                return false;
            }
            // The file is written by the source during this call; XferDone is the only accepted
            // result.
            rc = DSixfer(appid, srcds, TwDG.Image, TwDAT.ImageFileXfer, TwMSG.Get, ref hbitmap);
            if (TwRC.XferDone != rc)
            {
                DebugWrite("TransferPicture - DSixfer KO");
                CloseSrc();
                return false;
            }

            #region MICR
            if (TabbedMDIChildForms.Globale.MicrEnable) {
                TwEXImageInfo imageinfo = new TwEXImageInfo();
                TW_INFO infomy = new TW_INFO();
                infomy.InfoID       = 4675;
                infomy.ItemType     = 0;
                infomy.NumItems     = 0;
                infomy.ReturnCode   = 0;
                // Same MICR read as in TransferPictures, with a 128-byte buffer for the text.
                IntPtr hdl = GlobalAlloc(0, 128);
                IntPtr pdl = GlobalLock(hdl);
                infomy.Item         = pdl;
                imageinfo.NumInfos   = 1;
                imageinfo.Info       = infomy;
                rc = DSeiinf(appid, srcds, TwDG.Image, TwDAT.ExtImageInfo, TwMSG.Get, imageinfo);
                if (rc != TwRC.SUCCESS) { 
                    TabbedMDIChildForms.Globale.MicrData.Add("");
                } else {
                    if (imageinfo.Info.NumItems >= 1)
                        TabbedMDIChildForms.Globale.MicrData.Add(Marshal.PtrToStringAnsi(imageinfo.Info.Item));
                    GlobalUnlock(hdl);         
                }
            } else
                TabbedMDIChildForms.Globale.MicrData.Add("");
            #endregion

            // Get Pending XFers count -
            rc = DSpxfer(appid, srcds, TwDG.Control, 
                   TwDAT.PendingXfers, TwMSG.EndXfer, pendingXfer);
            if (TwRC.SUCCESS != rc) {
                DebugWrite("TransferPicture - DSpxfer KO");
                CloseSrc();
                return false;
            }
            pics.Add(hbitmap);
            // counter advances only after a completed image, so file suffixes run 0, 1, 2 in
            // transfer order.
            counter++;
        } while (pendingXfer.Count != 0);
        // Reset drops any images left pending after the loop.
        rc = DSpxfer(appid, srcds, TwDG.Control, TwDAT.PendingXfers, TwMSG.Reset, pendingXfer);
        return true;        
    }

    /// <summary>
    /// Memory transfer loop. For each image it asks the source for its buffer size and allocates
    /// one buffer of MaxBufSize bytes. It then collects the strips into that buffer one after
    /// another and turns the buffer into a Bitmap. Failures free the current buffer, close the
    /// source and return the Bitmaps built so far.
    /// </summary>
    public ArrayList TransferMemoryPictures()
    {
        // Recupera le immagini memorizzate in pending transfer e le salva in ArrayList

        DebugWrite("TransferMemoryPictures");
        int counter = 0;
        ArrayList pics = new ArrayList();
        IntPtr hBuffer = IntPtr.Zero;
        TwRC rc;
        TwPendingXfers pendingXfer = new TwPendingXfers();
        DAT_SETUPMEMXFER setuppic = new DAT_SETUPMEMXFER();
        DAT_IMAGEMEMXFER imagepic = new DAT_IMAGEMEMXFER();
        TW_MEMORY memoria = new TW_MEMORY();
        imagepic.Memory = new TW_MEMORY();

        if (srcds.Id == 0)
        {
            return pics;
        }

        do // finché non ci sono più immagini disponibili
        {
            pendingXfer.Count = 0;
            TwImageInfo imgInfo = new TwImageInfo();
            rc = DSiinf(appid, srcds, TwDG.Image, TwDAT.ImageInfo, TwMSG.Get, imgInfo);
            if (TwRC.SUCCESS != rc)
            {
                DebugWrite("TransferMemoryPictures - DSiinf KO");
                CloseSrc();
                return pics;
            }
            // Get fills setuppic.MaxBufSize, which sizes both the global buffer and the byte count
            // handed to the Bitmap conversion.
            rc = DSpSetMemXfer(appid, srcds, TwDG.Control, TwDAT.SetupMemXfer, TwMSG.Get, setuppic);
            // AppOwns with Pointer tells the source that the application owns the memory and that
            // TheMem is a direct address, not a handle.
            memoria.Flags = (short)TwMF.AppOwns | (short)TwMF.Pointer;
            memoria.Length = setuppic.MaxBufSize;
            hBuffer = GlobalAlloc(0x0000, setuppic.MaxBufSize);
            IntPtr imagedata = GlobalLock(hBuffer);
            memoria.TheMem = imagedata;
            imagepic.Memory = memoria;

            // SUCCESS means a strip was written and more follow, XferDone means the image is
            // complete, and any other code aborts.
            do
            {
                rc = DSixferMem(appid, srcds, TwDG.Image, TwDAT.ImageMemXfer, TwMSG.Get, imagepic);
                if (TwRC.XferDone != rc)
                    if (TwRC.SUCCESS != rc)
                    {
                        DebugWrite("TransferMemoryPictures - DSixfer KO");
                        GlobalUnlock(hBuffer);
                        GlobalFree(hBuffer);
                        CloseSrc();
                        return pics;
                    }
                    else
                    {
                        // The next strip is placed right after the bytes already written, in what
                        // is left of the buffer.
                        IntPtr nextStrip = new IntPtr(memoria.TheMem.ToInt64() + imagepic.BytesWritten);
                        memoria.TheMem = nextStrip;
                        // Example: with MaxBufSize 65536 and a first strip of 16384 bytes, TheMem
                        // moves forward 16384 bytes and Length drops to 49152.
                        memoria.Length -= imagepic.BytesWritten;
                        imagepic.Memory = memoria;
                    }

            } while (TwRC.SUCCESS == rc);

            #region MICR
            // Same MICR read as in the other transfer loops, with a 128-byte buffer.
            if (TabbedMDIChildForms.Globale.MicrEnable)
            {
                TwEXImageInfo imageinfo = new TwEXImageInfo();
                TW_INFO infomy = new TW_INFO();
                infomy.InfoID = 4675;
                infomy.ItemType = 0;
                infomy.NumItems = 0;
                infomy.ReturnCode = 0;
                IntPtr hdl = GlobalAlloc(0, 128);
                IntPtr pdl = GlobalLock(hdl);
                infomy.Item = pdl;
                imageinfo.NumInfos = 1;
                imageinfo.Info = infomy;
                rc = DSeiinf(appid, srcds, TwDG.Image, TwDAT.ExtImageInfo, TwMSG.Get, imageinfo);
                if (rc != TwRC.SUCCESS)
                {
                    TabbedMDIChildForms.Globale.MicrData.Add("");
                }
                else
                {
                    if (imageinfo.Info.NumItems >= 1)
                        TabbedMDIChildForms.Globale.MicrData.Add(Marshal.PtrToStringAnsi(imageinfo.Info.Item));
                    GlobalUnlock(hdl);
                }
            }
            else
                TabbedMDIChildForms.Globale.MicrData.Add("");
            #endregion

            // Get Pending XFers count -
            rc = DSpxfer(appid, srcds, TwDG.Control, TwDAT.PendingXfers, TwMSG.EndXfer, pendingXfer);
            if (TwRC.SUCCESS != rc)
            {
                DebugWrite("TransferMemoryPictures - DSpxfer KO");
                GlobalUnlock(hBuffer);
                GlobalFree(hBuffer);
                CloseSrc();
                return pics;
            }
            // The Bitmap is built from imagedata, the start of the buffer, not the advanced strip
            // pointer. Its height comes from ImageInfo and its width from the Columns of the last
            // strip.
            Bitmap img = CreateBitmapFromRawDataBuffer(imagedata,
                                                       setuppic.MaxBufSize,
                                                       imgInfo.ImageLength,
                                                       imagepic.Columns,
                                                       imgInfo.PixelType,
                                                       imgInfo.SamplesPerPixel);
            pics.Add(img);
            counter++;

            // The Bitmap holds its own copy of the bytes, so the global buffer can be released
            // once it is built.
            GlobalUnlock(hBuffer);
            GlobalFree(hBuffer);

        } while (pendingXfer.Count != 0);
        // Reset drops any images still pending after the loop.
        rc = DSpxfer(appid, srcds, TwDG.Control, TwDAT.PendingXfers, TwMSG.Reset, pendingXfer);
        return pics;
    }

    /// <summary>
    /// Meant to be called for each window message while a source is enabled. It wraps the message
    /// in the TWAIN event buffer, lets the source process it, and turns the source's reply into a
    /// TwainCommand. With no source identity, Id_err is returned without calling the source.
    /// </summary>
    public TwainCommand PassMessage(ref Message m, ref short EventMessage) {
        if (srcds.Id == 0)       
            return TwainCommand.Id_err;
        int pos = GetMessagePos();
        winmsg.hwnd          = m.HWnd;
        winmsg.message       = m.Msg;
        winmsg.wParam        = m.WParam;
        winmsg.lParam        = m.LParam;
        winmsg.time          = GetMessageTime();
        // The casts to short keep each coordinate's sign. Example: x 100 and y 200 give pos
        // 13107300, where (short)pos is 100 and pos >> 16 is 200.
        winmsg.x             = (short)(pos);
        winmsg.y             = (short)(pos >> 16);
        
        // fDeleteOld is false, which suits WINMSG because it holds only numbers and IntPtrs, with
        // nothing in the buffer to release.
        Marshal.StructureToPtr(winmsg, evtmsg.EventPtr, false);
        // Message is cleared so a reply left over from an earlier call cannot be read back as this
        // one's.
        evtmsg.Message = 0;

        TwRC rc = DSevent(appid, srcds, TwDG.Control, TwDAT.Event, TwMSG.ProcessEvent, ref evtmsg);
        // EventMessage is written before the NotDSEvent check, so callers see it even when Not is
        // returned.
        EventMessage = evtmsg.Message;
        // NotDSEvent means the window message was not for the source and the caller should handle
        // it normally.
        if(rc == TwRC.NotDSEvent) { return TwainCommand.Not; }
        // XFERREADY starts a transfer, and the three close codes all become CloseRequest.
        // CLOSEDSOK and DEVICEEVENT have their own results, and every other value, including
        // USERSELECT, becomes Null.
        switch(EventMessage) {
        case (short) TwMSG.XFERREADY:
            return TwainCommand.TransferReady;
            
        case (short) TwMSG.CLOSEDSREQ:
        case (short) TwMSG.CloseDSM:
        case (short) TwMSG.CloseDS:
            return TwainCommand.CloseRequest;
            
        case (short) TwMSG.CLOSEDSOK:
            return TwainCommand.CloseOk;
            
        case (short) TwMSG.DEVICEEVENT:
            return TwainCommand.DeviceEvent;
        case (short) TwMSG.NULL:
            return TwainCommand.Null;
        case (short) TwMSG.USERSELECT:
            return TwainCommand.Null;
        }
        return TwainCommand.Null;
    }
    
    /// <summary>
    /// Only disables the source, leaving it open so it can be enabled again; CloseSrc also closes
    /// it.
    /// </summary>
    public void CloseDs() {
        if(srcds.Id != 0) {                 // Verificare che l'indentity del sorgente esista.

            TwUserInterface  guif = new TwUserInterface();
            DSuserif(appid, srcds, TwDG.Control, TwDAT.UserInterface,
                                    TwMSG.DisableDS, guif);     // Dsiabilita la sorgente
        }
    }
     
    /// <summary>
    /// Disables, then closes, the source, and ignores both results. srcds.Id is not changed here.
    /// </summary>
    public void CloseSrc() {
        DebugWrite("CloseSrc");
        if(srcds.Id != 0) {                 // Verificare che l'indentity del sorgente esista.

            TwUserInterface  guif = new TwUserInterface();
            DSuserif(appid, srcds, TwDG.Control, TwDAT.UserInterface,
                                    TwMSG.DisableDS, guif);     // Dsiabilita la sorgente
           
            DSMident(appid, IntPtr.Zero, TwDG.Control, 
                     TwDAT.Identity, TwMSG.CloseDS, srcds);    // Chiude la sorgente
        }
    }
    /// <summary>
    /// Closes the source and then the manager, using the hwnd stored by Init. Clearing appid.Id
    /// afterwards makes the next Select, Setup or OpenDs initialise again.
    /// </summary>
    public void Finish() {
        DebugWrite("Close DSM");        
        CloseSrc();

        // Chiudere il gestore dell'origine
        if(appid.Id != 0) {
            DSMparent(appid, IntPtr.Zero, TwDG.Control, 
                                      TwDAT.Parent, TwMSG.CloseDSM, ref hwnd);
        }       
        appid.Id = 0; // Setting state to NONE
    }
    /*</subsection>*/
    /*<subsection name=”Metodi e proprietà della classe”>*/
    private unsafe Bitmap CreateBitmapFromRawDataBuffer(IntPtr img,
            int lenght, int height, int width, int PixelType, int SamplesPerPixel) {

        // lenght bytes are copied into the bitmap in a single block, cut to Stride times height
        // of the bitmap created below.
        byte[] rawdataBuffer = new byte[lenght];
        // The buffer is copied to managed memory first, so the bitmap no longer depends on the
        // caller's global block.
        Marshal.Copy(img, rawdataBuffer, 0, lenght);
        System.Drawing.Size imgSize = new System.Drawing.Size(width, height);
        PixelFormat pixFormat;
        Bitmap img_r;
        // Pixel type 0 (black and white) becomes a 1-bit bitmap and type 2 (RGB) a 24-bit one.
        // Type 1 (grey), type 3 and any unknown type become 8-bit indexed with a grey palette.
        switch (PixelType) {
            // Pixel type 0 gives a 1-bit image; its default palette is left unchanged.
            case 0:
            pixFormat = PixelFormat.Format1bppIndexed;
            img_r = new Bitmap(imgSize.Width, imgSize.Height, pixFormat);
            break;
            case 2: 
            pixFormat = PixelFormat.Format24bppRgb;
            img_r = new Bitmap(imgSize.Width, imgSize.Height, pixFormat);
            break;
            case 1:
            case 3:
            default:
            pixFormat = PixelFormat.Format8bppIndexed;
            img_r = new Bitmap(imgSize.Width, imgSize.Height, pixFormat);
            // Gray scale palette.
            ColorPalette imgPalette = img_r.Palette;
            // Each of the 256 entries i is set to the grey (i, i, i), so index values map straight
            // to brightness.
            for (int i = 0; i <= 255; i++) {
                imgPalette.Entries[i] = Color.FromArgb(i, i, i);
            } img_r.Palette = imgPalette;
            break;
        }
    
        Rectangle imgRectangle = new Rectangle(0, 0, img_r.Width, img_r.Height);
        BitmapData raw_img_rw = img_r.LockBits(imgRectangle, ImageLockMode.WriteOnly, img_r.PixelFormat);
        // The copy is one block of min(buffer length, Stride × Height) bytes. Example: width 100
        // at 8 bpp and height 50 copies 5000 bytes out of a 65536-byte buffer. Rows line up only
        // when the source's row length equals Stride; width 101 at 8 bpp gives Stride 104.
        System.Runtime.InteropServices.Marshal.Copy(rawdataBuffer,0, raw_img_rw.Scan0, Math.Min(rawdataBuffer.Length, raw_img_rw.Stride * img_r.Height));
        int raw_stride = raw_img_rw.Stride;
        IntPtr scan0 = raw_img_rw.Scan0;
        
        // tuning
        if (PixelType == (int) TwPixelType.RGB) {
            // The raw pointer is used only between LockBits and UnlockBits, while the bits are
            // held at Scan0.
            byte* p = (byte*)(void*)scan0;
            int nOffset = raw_stride - raw_img_rw.Width * SamplesPerPixel;
            byte red,blue,green;
            for(int y=0;y < raw_img_rw.Height; ++y)
            {
                for(int x=0; x < raw_img_rw.Width; ++x)
                {
                    blue = p[0];
                    green = p[1];
                    red = p[2];
                    p[0] = red;
                    p[1] = green;
                    p[2] = blue;
                    p += 3;
                }
                p += nOffset;
            }
        }
        
        // Unlocking writes the changed bits back into the Bitmap before it is returned.
        img_r.UnlockBits(raw_img_rw);
        return img_r;
    }

    /// <summary>
    /// Opens a device context for the display and multiplies the GetDeviceCaps values for indices
    /// 12 and 14. It deletes the context before returning the product. It is static and does not
    /// depend on any TWAIN state.
    /// </summary>
    public static int ScreenBitDepth {
        get {
            IntPtr screenDC = CreateDC("DISPLAY", null, null, IntPtr.Zero);
            int bitDepth = GetDeviceCaps(screenDC, 12);
            bitDepth *= GetDeviceCaps(screenDC, 14);
            DeleteDC(screenDC);
            return bitDepth;
        }
    }
    /*</subsection>*/
} // classe Twain
} // namespace esterno
