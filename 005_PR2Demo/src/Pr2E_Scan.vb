' Declares the pr2w32.dll entry points that drive the printer and its scanner, magnetic, MICR and
' barcode units. It also declares the structures those calls read or fill by reference, and holds
' one shared module-level instance of each. Every pr2w32.dll call here except DrvGetUSBPortsList
' takes a channel string first and returns a Short code; Getrc and Demo_Getrc turn that code into
' text, and the other Get functions turn status values and bit masks into labels. Getin reads
' op_out, so its output follows whatever DrvOpen or DrvOpenSilent last wrote there. Getshow copies
' one of ten result fields from the late-bound scamem object into the late-bound fin form, and
' that late binding needs Option Strict off.
Option Strict Off
Option Explicit On
Module Pr2E_Scan
	'
	' Pr2E : (Scan Object) Declare and constants for Visual Basic Version 6.0
	'
	'***************************************************************
	'                     OS DEPENDENT STRUCTURE
	'***************************************************************
	'
	'usb:
	Public Const MAX_USB_PORTS As Short = 10
	''' <summary>
	''' USB_PORT_NAME_LEN feeds both the VBFixedString length and the marshaled SizeConst of
	''' UsbPortName, so changing it changes the inline name size the DLL sees. MAX_USB_PORTS fixes
	''' the port table at 10 entries in the same way.
	''' </summary>
	Public Const USB_PORT_NAME_LEN As Short = 6
	''' <summary>
	''' One port entry: the name is marshaled inline as six characters, one byte each under the ANSI
	''' default for structures, so an entry is 6 bytes and holds no pointer.
	''' </summary>
	Public Structure t_usbinfo
		<VBFixedString(USB_PORT_NAME_LEN), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=USB_PORT_NAME_LEN)> Public UsbPortName() As Char
	End Structure
	''' <summary>
	''' Port table filled by DrvGetUSBPortsList: a count byte followed directly by MAX_USB_PORTS
	''' inline entries. VBFixedArray(MAX_USB_PORTS - 1) gives an upper bound of 9, which is 10
	''' elements and matches SizeConst:=10. With byte-aligned 6-byte entries the block is 1 + 10 × 6
	''' = 61 bytes.
	''' </summary>
	Public Structure t_usbportsinfo
		Public NumUsbPorts As Byte
		<VBFixedArray(MAX_USB_PORTS - 1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=MAX_USB_PORTS)> Public usbinfo() As t_usbinfo
		''' <summary>
		''' A Structure's array field starts as Nothing, so this has to run before the table is
		''' used. It sizes only the outer table; each entry's UsbPortName array is left unallocated.
		''' </summary>
		Public Sub Initialize()
			' Upper bound 9, so indexes 0 through 9: ten entries, matching SizeConst.
			ReDim usbinfo(MAX_USB_PORTS - 1)
		End Sub
	End Structure
	'**************************************************************
	'
	'************* DRIVER ENTRY ROUTINES
	Declare Function DrvGetUSBPortsList Lib "pr2w32.dll" (ByRef ui As t_usbportsinfo) As Short
	'
	Public Structure T_open
		''' <summary>
		''' Line settings passed by reference to DrvOpen and DrvOpenSilent. A Short followed by four
		''' Bytes marshals as 6 bytes with no padding.
		''' </summary>
		Public baud As Short
		Public parity As Byte
		Public data As Byte
		Public stop_Renamed As Byte
		Public Mode As Byte
	End Structure
	''' <summary>
	''' Device description written back through the ByRef out argument of DrvOpen and DrvOpenSilent:
	''' eight Integers, 32 bytes. Getin reads its pry field through the module-level op_out, so what
	''' is stored there at that moment decides what Getin reports for bit 64.
	''' </summary>
	Public Structure T_open_out
		Public typ As Integer
		Public dev As Integer
		Public optp As Integer
		Public opts As Integer
		Public cheq As Integer
		Public pry As Integer
		Public strip As Integer
		Public align As Integer
	End Structure
	''' <summary>
	''' cha is a ByVal String with no charset modifier, so the Declare default sends it as an ANSI
	''' string. ope and out both go by reference. DrvOpenSilent has the same signature.
	''' </summary>
	Declare Function DrvOpen Lib "pr2w32.dll" (ByVal cha As String, ByRef ope As T_open, ByRef out As T_open_out) As Short
	'
	Declare Function DrvOpenSilent Lib "pr2w32.dll" (ByVal cha As String, ByRef ope As T_open, ByRef out As T_open_out) As Short
	'
	Declare Function DrvCloseAndRestoreMode Lib "pr2w32.dll" (ByVal cha As String) As Short
	'
	Declare Function DrvClose Lib "pr2w32.dll" (ByVal cha As String) As Short
	'
	Declare Function PrtSetSpecialDoc Lib "pr2w32.dll" (ByVal cha As String, ByVal att As Integer, ByVal reserved As Integer, ByVal set1 As Integer) As Short
	Declare Function PrtADF Lib "pr2w32.dll" (ByVal cha As String, ByVal mode As Integer) As Short
	Declare Function PrtSetupDoubleFeed Lib "pr2w32.dll" (ByVal cha As String, ByVal Enable As Byte, ByVal Mode As Byte, ByVal Threshold As Byte, ByVal PaperThickness As Byte) As Short
	''' <summary>
	''' The two values, 0 and 1, accepted by name for PrtSetSorter's SorterPosition.
	''' </summary>
	Public Const SET_Sorter1 As Integer = 0
	Public Const SET_Sorter2 As Integer = 1
	Declare Function PrtSetSorter Lib "pr2w32.dll" (ByVal cha As String, ByVal SorterPosition As Integer) As Short
	''' <summary>
	''' Names for 0 and 1 of the ADF state. PrtGetADFStatus returns its result through ADFstatus by
	''' reference, not as the function value, which stays the usual Short code.
	''' </summary>
	Public Const ADF_Disabled As Integer = 0
	Public Const ADF_Enabled As Integer = 1
	Declare Function PrtGetADFStatus Lib "pr2w32.dll" (ByVal cha As String, ByRef ADFstatus As Integer) As Short
	'
	Public Structure t_esc
		Public fcha As Byte
		Public lcha As Byte
		Public ncha As Integer
		Public tim As Integer
	End Structure
	''' <summary>
	''' Fixed reply buffer used by the escape calls and PrtGetstatus: a 4-byte ll followed by 2100
	''' characters inline, 2104 bytes in all. ll is a separate field and is not tied to the array's
	''' length.
	''' </summary>
	Public Structure t_bufr
		Public ll As Integer
		<VBFixedString(2100), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=2100)> Public buf() As Char
	End Structure
	''' <summary>
	''' Four names for two exports. DrvEscape1 and DrvEscape2 both call DrvEscape; DrvEscape3 and
	''' DrvEscape4 both call DrvEscapeEx, which takes an extra ll. The odd-numbered form passes a
	''' t_bufr by reference, and the even-numbered form passes a plain Integer by value in that same
	''' slot.
	''' </summary>
	Public Declare Function DrvEscape1 Lib "pr2w32.dll" Alias "DrvEscape" (ByVal cha As String, ByVal char_Renamed As String, ByVal tim As Integer, ByRef buf As t_bufr, ByRef esc As t_esc) As Short
	Public Declare Function DrvEscape2 Lib "pr2w32.dll" Alias "DrvEscape" (ByVal cha As String, ByVal char_Renamed As String, ByVal tim As Integer, ByVal buf As Integer, ByRef esc As t_esc) As Short
	Public Declare Function DrvEscape3 Lib "pr2w32.dll" Alias "DrvEscapeEx" (ByVal cha As String, ByVal char_Renamed As String, ByVal ll As Integer, ByVal tim As Integer, ByRef buf As t_bufr, ByRef esc As t_esc) As Short
	Public Declare Function DrvEscape4 Lib "pr2w32.dll" Alias "DrvEscapeEx" (ByVal cha As String, ByVal char_Renamed As String, ByVal ll As Integer, ByVal tim As Integer, ByVal buf As Integer, ByRef esc As t_esc) As Short
	'
	Declare Function CreateSolidBrush Lib "gdi32" (ByVal crColor As Integer) As Integer

	''' <summary>
	''' bru is an Integer brush handle such as the one CreateSolidBrush returns, and hWnd is the
	''' window to draw in. Both handles are declared 32-bit Integer.
	''' </summary>
	Declare Function DrvProgressBar Lib "pr2w32.dll" (ByVal cha As String, ByVal hWnd As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal w As Integer, ByVal h As Integer, ByVal bru As Integer) As Short
	Declare Function DrvReset Lib "pr2w32.dll" (ByVal cha As String) As Short
	'
	Public Structure t_set
		''' <summary>
		''' Print settings passed by reference to PrtSet. doc and CPI are Bytes at offsets 0 and 1,
		''' so the seven Short fields start at offset 2 and the structure marshals as 16 bytes.
		''' </summary>
		Public doc As Byte
		Public CPI As Byte
		Public qua As Short
		Public lpi As Short
		Public line As Short
		Public step_Renamed As Short
		Public mar As Short
		Public inp As Short
		Public out As Short
	End Structure
	Declare Function PrtSet Lib "pr2w32.dll" (ByVal cha As String, ByRef se As t_set) As Short
	'
	'************* DEV  DEPENDENT ENTRY ROUTINES (DDRR)
	'
	Public Structure t_scset
		''' <summary>
		''' Scanner settings for ScanSet, five Bytes with no padding. t_scset_PLUS repeats these
		''' fields in the same order and appends ColorOrder, so the two agree on their first five
		''' bytes and ScanSet_Plus receives six.
		''' </summary>
		Public EjectType As Byte
		Public AcquisitionType As Byte
		Public CisFrontType As Byte
		Public CisRearType As Byte
		Public ResolutionType As Byte
	End Structure
	Declare Function ScanSet Lib "pr2w32.dll" (ByVal cha As String, ByRef scset As t_scset) As Short
	'
	Public Structure t_scset_PLUS
		Public EjectType As Byte
		Public AcquisitionType As Byte
		Public CisFrontType As Byte
		Public CisRearType As Byte
		Public ResolutionType As Byte
		Public ColorOrder As Byte
	End Structure
	Declare Function ScanSet_Plus Lib "pr2w32.dll" Alias "ScanSet_Plus" (ByVal cha As String, ByRef scset As t_scset_PLUS) As Short
	'
	Public Const FRONT_SLOT As Integer = 1
	Public Const SORTER1_SLOT As Integer = 8
	Public Const REAR_SLOT As Integer = 7
	Public Const SORTER2_SLOT As Integer = 9
	Declare Function PrtSetAttrib Lib "pr2w32.dll" (ByVal cha As String, ByVal att As Integer, ByVal set1 As Integer) As Short
	Declare Function PrtSetChar Lib "pr2w32.dll" (ByVal cha As String, ByVal p1 As Integer) As Short
	Declare Function PrtInput Lib "pr2w32.dll" (ByVal cha As String, ByVal inp As Integer) As Short
	Declare Function PrtSetPins Lib "pr2w32.dll" (ByVal cha As String, ByVal pi As Integer) As Short
	Declare Function PrtOutput Lib "pr2w32.dll" (ByVal cha As String, ByVal out As Integer) As Short
	Declare Function PrtMode Lib "pr2w32.dll" (ByVal cha As String, ByVal md As Integer) As Short
	Declare Function PrtPositionV Lib "pr2w32.dll" (ByVal cha As String, ByVal ty As Byte, ByVal num As Short) As Short
	Declare Function PrtPositionH Lib "pr2w32.dll" (ByVal cha As String, ByVal ty As Byte, ByVal num As Short) As Short
	Declare Function PrtPosMetricV Lib "pr2w32.dll" (ByVal cha As String, ByVal ty As Byte, ByVal num As Short) As Short
	Declare Function PrtPosMetricH Lib "pr2w32.dll" (ByVal cha As String, ByVal ty As Byte, ByVal num As Short) As Short
	''' <summary>
	''' str_Renamed is forced to LPStr, a null-terminated ANSI pointer, and ll carries a count
	''' alongside it. MagnWrite and BarWrite use the same string marshaling.
	''' </summary>
	Declare Function PrtWrite Lib "pr2w32.dll" (ByVal cha As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)> ByVal str_Renamed As String, ByVal ll As Integer) As Short
	Declare Function PrtWriteBmp Lib "pr2w32.dll" (ByVal cha As String, ByVal str_Renamed As String) As Short
	'
	Public Structure t_panel
		Public Mode As Byte
		Public oper As Byte
	End Structure
	Declare Function PrtPanel Lib "pr2w32.dll" (ByVal cha As String, ByRef pan As t_panel) As Short
	'
	Public Structure t_graf
		''' <summary>
		''' Mixed sizes add padding under default sequential layout: ty at offset 0, ll aligned to
		''' offset 4, and sp at offset 8. The whole structure rounds up to 12 bytes.
		''' </summary>
		Public ty As Byte
		Public ll As Integer
		Public sp As Byte
	End Structure
	Declare Function PrtGraph Lib "pr2w32.dll" (ByVal cha As String, ByRef ima As t_graf) As Short
	Declare Function PrtClearbim Lib "pr2w32.dll" (ByVal cha As String) As Short
	''' <summary>
	''' The reply lands in a t_bufr, the same type the escape calls use.
	''' </summary>
	Declare Function PrtGetstatus Lib "pr2w32.dll" (ByVal cha As String, ByRef buf As t_bufr) As Short
	'
	Public Structure t_down
		''' <summary>
		''' Parameters for PrtDownload. VBFixedArray(11) means twelve Integer slots, indexes 0 to
		''' 11, and these exist only once Initialize has run; before that, byt is Nothing.
		''' </summary>
		Public old As Byte
		Public ali As Integer
		<VBFixedArray(11)> Public byt() As Integer
		Public Sub Initialize()
			ReDim byt(11)
		End Sub
	End Structure
	Declare Function PrtDownload Lib "pr2w32.dll" (ByVal cha As String, ByRef par As t_down) As Short
	'
	Public Structure t_read
		Public len_Renamed As Integer
		Public wid As Integer
	End Structure
	Declare Function PrtRead Lib "pr2w32.dll" (ByVal cha As String, ByRef size As t_read) As Short
	Declare Function PrtCPI Lib "pr2w32.dll" (ByVal cha As String, ByVal CPI As Byte) As Short
	Declare Function PrtQuality Lib "pr2w32.dll" (ByVal cha As String, ByVal qua As Short) As Short
	Declare Function PrtLPI Lib "pr2w32.dll" (ByVal cha As String, ByVal lpi As Short) As Short
	Declare Function PrtPrintMacro Lib "pr2w32.dll" (ByVal cha As String, ByVal m_id As Short) As Short
	Declare Function PrtEscJ Lib "pr2w32.dll" (ByVal cha As String, ByVal escj As Integer) As Short
	'
	Public Structure t_fw
		''' <summary>
		''' Three 8-character fields filled by PrtGetRelease, laid out inline as 24 bytes.
		''' </summary>
		<VBFixedString(8), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=8)> Public a() As Char
		<VBFixedString(8), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=8)> Public b() As Char
		<VBFixedString(8), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=8)> Public c() As Char
	End Structure
	Declare Function PrtGetRelease Lib "pr2w32.dll" (ByVal cha As String, ByRef fw As t_fw) As Short
	''' <summary>
	''' st comes back by reference and is decoded by GetTestDocMsg against the document-state
	''' constants below.
	''' </summary>
	Declare Function PrtTestDoc Lib "pr2w32.dll" (ByVal cha As String, ByRef st As Short) As Short
	'
	Public Const DOCABSENT As Short = 0 'Document absent
	Public Const DOCREADY As Short = 2 'Document ready
	Public Const ADF_DOCPRESENT As Short = 4 'document present
	Public Const ADF_DOCPRESENT_PR_DOCEJECTED As Short = 5 'document present / printed and ejected
	Public Const ADF_DOCPRESENT_PR_DOCREADY As Short = 6 'document present / printed / Not ejected
	Public Const ADF_DOCPRESENT_PR_DOCPRESENT As Short = 7 'document present / printing
	Public Const ADF_DOUBLE_FEED As Short = 10 'Double feed
	Public Structure t_vert
		Public ret As Byte
		Public den As Byte
	End Structure
	Declare Function MagnSetV Lib "pr2w32.dll" (ByVal cha As String, ByRef mv As t_vert) As Short
	'
	Public Structure t_hor
		''' <summary>
		''' Five Bytes then a Short: wi is aligned to offset 6, leaving one padding byte, so
		''' MagnSetH receives 8 bytes.
		''' </summary>
		Public ty As Byte
		Public di As Byte
		Public du As Byte
		Public re As Byte
		Public eos As Byte
		Public wi As Short
	End Structure
	Declare Function MagnSetH Lib "pr2w32.dll" (ByVal cha As String, ByRef mh As t_hor) As Short
	''' <summary>
	''' Unlike PrtWrite, the length here is a Short, so a count above 32767 cannot be passed.
	''' </summary>
	Declare Function MagnWrite Lib "pr2w32.dll" (ByVal cha As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)> ByVal str_Renamed As String, ByVal ll As Short) As Short
	'
	Public Structure t_readm
		Public ll As Short
	End Structure
	''' <summary>
	''' The string goes in by value, and the length travels in the ll field of a t_readm passed by
	''' reference. micrread has the same shape.
	''' </summary>
	Declare Function MagnRead Lib "pr2w32.dll" (ByVal cha As String, ByVal str_Renamed As String, ByRef ll As t_readm) As Short
	'
	Public Structure t_setmi
		Public re As Byte
		Public fo As Byte
		Public sd As Byte
		Public aut As Byte
	End Structure
	''' <summary>
	''' Alias gives the exported name in its exact case, MicrSet. Export lookup is case-sensitive
	''' even though Visual Basic names are not.
	''' </summary>
	Declare Function micrset Lib "pr2w32.dll" Alias "MicrSet" (ByVal cha As String, ByRef micr As t_setmi) As Short
	'
	Declare Function micrread Lib "pr2w32.dll" Alias "MicrRead" (ByVal cha As String, ByVal str_Renamed As String, ByRef ll As t_readm) As Short
	'
	Public Structure t_setwr
		Public ty As Byte
		Public he As Byte
		Public wi As Byte
		Public ba As Byte
	End Structure
	Declare Function BarSetWr Lib "pr2w32.dll" (ByVal cha As String, ByRef barw As t_setwr) As Short
	Declare Function BarWrite Lib "pr2w32.dll" (ByVal cha As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)> ByVal dat As String) As Short
	Public Const Scan_Front As Short = 0
	Public Const Scan_Rear As Short = 1
	Public Const SCAN_FRONT_REAR As Short = 2
	''' <summary>
	''' Four Integers then an 80-character name inline: 16 + 80 = 96 bytes.
	''' </summary>
	Public Structure t_wiw
		Public sx As Integer
		Public sy As Integer
		Public ex As Integer
		Public ey As Integer
		<VBFixedString(80), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=80)> Public Name() As Char
	End Structure
	''' <summary>
	''' Same four Integers, then two 512-character names inline: 16 + 1024 = 1040 bytes.
	''' </summary>
	Public Structure t_wiwFR
		Public sx As Integer
		Public sy As Integer
		Public ex As Integer
		Public ey As Integer
		<VBFixedString(512), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=512)> Public nameF() As Char
		<VBFixedString(512), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=512)> Public nameR() As Char
	End Structure
	''' <summary>
	''' t_wiwFR plus a trailing Short at offset 1040. The size rounds up to 1044 for Integer
	''' alignment, so this is not interchangeable with t_wiwFR.
	''' </summary>
	Public Structure t_wiwFR_EX
		Public sx As Integer
		Public sy As Integer
		Public ex As Integer
		Public ey As Integer
		<VBFixedString(512), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=512)> Public nameF() As Char
		<VBFixedString(512), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=512)> Public nameR() As Char
		Public NumLinesWritten As Short
	End Structure
	''' <summary>
	''' Block for ScanRead: three Integers, then the whole t_wiw inline, 12 + 96 = 108 bytes, with
	''' the name inside the same block.
	''' </summary>
	Public Structure t_rdsca
		Public sc As Integer
		Public lu As Integer
		Public so As Integer
		Public fin As t_wiw
	End Structure
	''' <summary>
	''' Block for ScanReadFR: seven Integers, then t_wiwFR inline, 28 + 1040 = 1068 bytes.
	''' </summary>
	Public Structure t_rdscaFR
		Public scF As Integer
		Public luF As Integer
		Public soF As Integer
		Public scR As Integer
		Public luR As Integer
		Public soR As Integer
		Public Mode As Integer
		Public fin As t_wiwFR
	End Structure
	''' <summary>
	''' Same as t_rdscaFR but embedding t_wiwFR_EX, so 28 + 1044 = 1072 bytes. Array_rdscaFR_EX
	''' holds nine of these.
	''' </summary>
	Public Structure t_rdscaFR_EX
		Public scF As Integer
		Public luF As Integer
		Public soF As Integer
		Public scR As Integer
		Public luR As Integer
		Public soR As Integer
		Public Mode As Integer
		Public fin As t_wiwFR_EX
	End Structure
	''' <summary>
	''' Names kept apart from the numeric block: ScanRead_Plus takes this as its own ByRef argument,
	''' two 512-character buffers, 1024 bytes.
	''' </summary>
	Public Structure t_rdscaFR_BmpName_PLUS
		<VBFixedString(512), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=512)> Public nameF() As Char
		<VBFixedString(512), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=512)> Public nameR() As Char
	End Structure
	''' <summary>
	''' Numeric block for ScanRead_Plus: seventeen Integers, 68 bytes. pImageF and pImageR are
	''' declared Integer, so they are 32 bits wide here, unlike the IntPtr fields of
	''' t_rdscaFR_FULL_PLUS.
	''' </summary>
	Public Structure t_rdscaFR_PLUS
		Public BitsPerPixelF As Integer
		Public LuminF As Integer
		Public SogliaF As Integer
		Public BitsPerPixelR As Integer
		Public LuminR As Integer
		Public SogliaR As Integer
		Public ScanMode As Integer
		Public sx As Integer
		Public sy As Integer
		Public ex As Integer
		Public ey As Integer
		Public pImageF As Integer
		Public llImageF As Integer
		Public pImageR As Integer
		Public llImageR As Integer
		Public NumLinesRead As Integer
		Public ReplyCode As Integer
	End Structure
	''' <summary>
	''' Block for ScanReadFullPaperFR: fourteen Integers (56 bytes) followed by two 512-character
	''' names inline, 1080 bytes. Its names start at offset 56, the same offset t_rdscaFR_FULL_PLUS
	''' states explicitly.
	''' </summary>
	Public Structure t_rdscaFR_FULL
		Public grayscaleF As Integer
		Public LuminF As Integer
		Public SogliaF As Integer
		Public grayscaleR As Integer
		Public LuminR As Integer
		Public SogliaR As Integer
		Public ScanMode As Integer
		Public Width As Integer
		Public Height As Integer
		Public reserved As Integer
		Public pImageF As Integer
		Public llImageF As Integer
		Public pImageR As Integer
		Public llImageR As Integer
		<VBFixedString(512), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=512)> Public BitmapNameF() As Char
		<VBFixedString(512), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=512)> Public BitmapNameR() As Char
	End Structure
	''' <summary>
	''' The stated offsets follow from sequential packing with 4-byte IntPtr. Ten Integers take 40
	''' bytes, and pImageF, llImageF, pImageR and llImageR add 4 each, giving 56 for nameF. 56 + 512
	''' one-byte ANSI characters gives 568 for nameR. With 8-byte IntPtr the fields before nameF
	''' would no longer end at 56.
	''' </summary>
	Public Structure t_rdscaFR_FULL_PLUS
		Public BitsPerPixelF As Integer
		Public LuminF As Integer
		Public SogliaF As Integer
		Public BitsPerPixelR As Integer
		Public LuminR As Integer
		Public SogliaR As Integer
		Public ScanMode As Integer
		Public Width As Integer
		Public Height As Integer
		Public Reserved As Integer
		Public pImageF As IntPtr
		Public llImageF As Integer
		Public pImageR As IntPtr
		Public llImageR As Integer
		<VBFixedString(512), System.Runtime.InteropServices.FieldOffset(56), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=512)> Public nameF() As Char
		<VBFixedString(512), System.Runtime.InteropServices.FieldOffset(568), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=512)> Public nameR() As Char
	End Structure
	''' <summary>
	''' t_mem1 through t_mem9 share one layout, six Integers or 24 bytes. t_scamem1 through
	''' t_scamem9 each put three Integers in front of one of them, 36 bytes.
	''' </summary>
	Public Structure t_mem1
		Public sx As Integer
		Public sy As Integer
		Public ex As Integer
		Public ey As Integer
		Public hw As Integer
		Public llimg As Integer
	End Structure
	Public Structure t_mem2
		Public sx As Integer
		Public sy As Integer
		Public ex As Integer
		Public ey As Integer
		Public hw As Integer
		Public llimg As Integer
	End Structure
	Public Structure t_mem3
		Public sx As Integer
		Public sy As Integer
		Public ex As Integer
		Public ey As Integer
		Public hw As Integer
		Public llimg As Integer
	End Structure
	Public Structure t_mem4
		Public sx As Integer
		Public sy As Integer
		Public ex As Integer
		Public ey As Integer
		Public hw As Integer
		Public llimg As Integer
	End Structure
	Public Structure t_mem5
		Public sx As Integer
		Public sy As Integer
		Public ex As Integer
		Public ey As Integer
		Public hw As Integer
		Public llimg As Integer
	End Structure
	Public Structure t_mem6
		Public sx As Integer
		Public sy As Integer
		Public ex As Integer
		Public ey As Integer
		Public hw As Integer
		Public llimg As Integer
	End Structure
	Public Structure t_mem7
		Public sx As Integer
		Public sy As Integer
		Public ex As Integer
		Public ey As Integer
		Public hw As Integer
		Public llimg As Integer
	End Structure
	Public Structure t_mem8
		Public sx As Integer
		Public sy As Integer
		Public ex As Integer
		Public ey As Integer
		Public hw As Integer
		Public llimg As Integer
	End Structure
	Public Structure t_mem9
		Public sx As Integer
		Public sy As Integer
		Public ex As Integer
		Public ey As Integer
		Public hw As Integer
		Public llimg As Integer
	End Structure
	
	Public Structure t_scamem1
		Public sc As Integer
		Public lu As Integer
		Public so As Integer
		Public fin As Pr2E_Scan.t_mem1
	End Structure
	Public Structure t_scamem2
		Public sc As Integer
		Public lu As Integer
		Public so As Integer
		Public fin As Pr2E_Scan.t_mem2
	End Structure
	Public Structure t_scamem3
		Public sc As Integer
		Public lu As Integer
		Public so As Integer
		Public fin As Pr2E_Scan.t_mem3
	End Structure
	Public Structure t_scamem4
		Public sc As Integer
		Public lu As Integer
		Public so As Integer
		Public fin As Pr2E_Scan.t_mem4
	End Structure
	Public Structure t_scamem5
		Public sc As Integer
		Public lu As Integer
		Public so As Integer
		Public fin As Pr2E_Scan.t_mem5
	End Structure
	Public Structure t_scamem6
		Public sc As Integer
		Public lu As Integer
		Public so As Integer
		Public fin As Pr2E_Scan.t_mem6
	End Structure
	Public Structure t_scamem7
		Public sc As Integer
		Public lu As Integer
		Public so As Integer
		Public fin As Pr2E_Scan.t_mem7
	End Structure
	Public Structure t_scamem8
		Public sc As Integer
		Public lu As Integer
		Public so As Integer
		Public fin As Pr2E_Scan.t_mem8
	End Structure
	Public Structure t_scamem9
		Public sc As Integer
		Public lu As Integer
		Public so As Integer
		Public fin As Pr2E_Scan.t_mem9
	End Structure
	'
	Declare Function ScanRead Lib "pr2w32.dll" (ByVal cha As String, ByVal wn As Integer, ByRef rd As t_rdsca, ByVal fl As Integer) As Short
	''' <summary>
	''' ScanReadFR passes the whole t_rdscaFR, names included, by reference. ScanReadFullPaperFR has
	''' no wn argument.
	''' </summary>
	Declare Function ScanReadFR Lib "pr2w32.dll" (ByVal cha As String, ByVal wn As Integer, ByRef rd As t_rdscaFR, ByVal fl As Integer) As Short
	Declare Function ScanReadFullPaperFR Lib "pr2w32.dll" (ByVal cha As String, ByRef rd As t_rdscaFR_FULL, ByVal fl As Integer) As Short
	''' <summary>
	''' Takes the Array_rdscaFR_EX wrapper rather than a single t_rdscaFR_EX, and has no fl
	''' argument.
	''' </summary>
	Declare Function ScanReadFR_EX Lib "pr2w32.dll" (ByVal cha As String, ByVal wn As Integer, ByRef rd As Array_rdscaFR_EX) As Short
	''' <summary>
	''' Splits its output across two references, the numeric t_rdscaFR_PLUS and the name block
	''' t_rdscaFR_BmpName_PLUS, plus three Integers by value.
	''' </summary>
	Declare Function ScanRead_Plus Lib "pr2w32.dll" (ByVal cha As String, ByRef rd As t_rdscaFR_PLUS, ByRef rdName As t_rdscaFR_BmpName_PLUS, ByVal fl As Integer, ByVal p4 As Integer, ByVal p5 As Integer) As Short
	Declare Function ScanReadFull_Plus Lib "pr2w32.dll" (ByVal cha As String, ByRef rd As t_rdscaFR_FULL_PLUS, ByVal fl As Integer, ByVal p3 As Integer) As Short
	''' <summary>
	''' All nine aliases reach the one ScanReadMem export. Their structure types differ only in
	''' name, so each marshals identically and the DLL receives the same 36-byte layout whichever
	''' alias is used.
	''' </summary>
	Declare Function ScanReadMem1 Lib "pr2w32.dll" Alias "ScanReadMem" (ByVal cha As String, ByVal wn As Integer, ByRef mem As t_scamem1, ByVal fl As Integer) As Short
	Declare Function ScanReadMem2 Lib "pr2w32.dll" Alias "ScanReadMem" (ByVal cha As String, ByVal wn As Integer, ByRef mem As t_scamem2, ByVal fl As Integer) As Short
	Declare Function ScanReadMem3 Lib "pr2w32.dll" Alias "ScanReadMem" (ByVal cha As String, ByVal wn As Integer, ByRef mem As t_scamem3, ByVal fl As Integer) As Short
	Declare Function ScanReadMem4 Lib "pr2w32.dll" Alias "ScanReadMem" (ByVal cha As String, ByVal wn As Integer, ByRef mem As t_scamem4, ByVal fl As Integer) As Short
	Declare Function ScanReadMem5 Lib "pr2w32.dll" Alias "ScanReadMem" (ByVal cha As String, ByVal wn As Integer, ByRef mem As t_scamem5, ByVal fl As Integer) As Short
	Declare Function ScanReadMem6 Lib "pr2w32.dll" Alias "ScanReadMem" (ByVal cha As String, ByVal wn As Integer, ByRef mem As t_scamem6, ByVal fl As Integer) As Short
	Declare Function ScanReadMem7 Lib "pr2w32.dll" Alias "ScanReadMem" (ByVal cha As String, ByVal wn As Integer, ByRef mem As t_scamem7, ByVal fl As Integer) As Short
	Declare Function ScanReadMem8 Lib "pr2w32.dll" Alias "ScanReadMem" (ByVal cha As String, ByVal wn As Integer, ByRef mem As t_scamem8, ByVal fl As Integer) As Short
	Declare Function ScanReadMem9 Lib "pr2w32.dll" Alias "ScanReadMem" (ByVal cha As String, ByVal wn As Integer, ByRef mem As t_scamem9, ByVal fl As Integer) As Short
	'
	Public cha As String
	''' <summary>
	''' Module-wide return code. Getrc and Demo_Getrc each take a ByRef parameter also named rc,
	''' which hides this field inside them; they read only their argument.
	''' </summary>
	Public rc As Short
	Public num_pins As Short
	Public chars As String
	Public cr As String
	Public e As String
	Public lf As String
	''' <summary>
	''' The same value that Getrc names PR_NO_DOC and that Demo_Getrc shows as Document Absent.
	''' </summary>
	Public Const PR_NO_DOC As Short = 815 '(815) Document Absent
	''' <summary>
	''' One shared instance of each structure. Structure fields start zeroed and their arrays start
	''' as Nothing. The arrays in UsbPortsInfo, down and Vett_rdscaFR_EX stay Nothing until their
	''' Initialize runs, and the fixed character arrays stay Nothing until assigned.
	''' </summary>
	Public UsbPortsInfo As t_usbportsinfo
	Public op As T_open
	Public op_out As T_open_out
	Public bufr As t_bufr
	Public esc As t_esc
	Public set1 As t_set
	Public scset As t_scset
	Public scsetplus As t_scset_PLUS
	Public pan1 As t_panel
	Public graf As t_graf
	Public down As t_down
	Public size As t_read
	Public fw As t_fw
	Public magnv As t_vert
	Public magnh As t_hor
	Public ream As t_readm
	Public miset As t_setmi
	Public barwr As t_setwr
	Public rdsca As t_rdsca
	Public rdscaFR As t_rdscaFR
	Public rdscaFR_EX As t_rdscaFR_EX
	Public rdscaFR_FULL As t_rdscaFR_FULL
	Public rdscaFR_PLUS As t_rdscaFR_PLUS
	Public rdscaFR_BmpName_PLUS As t_rdscaFR_BmpName_PLUS
	Public rdscaFR_FULL_PLUS As t_rdscaFR_FULL_PLUS
	Public Vett_rdscaFR_EX As Array_rdscaFR_EX
	Public num_fin As Short
	'
	Public Structure Array_rdscaFR_EX
		''' <summary>
		''' Nine t_rdscaFR_EX entries, upper bound 8, used by ScanReadFR_EX. Initialize creates the
		''' entries but not each entry's own name arrays.
		''' </summary>
		<VBFixedArray(8)> Public Wnd_rdscaFR_EX() As t_rdscaFR_EX
		Public Sub Initialize()
			ReDim Wnd_rdscaFR_EX(8)
		End Sub
	End Structure
	''' <summary>
	''' One global per t_scamem type, matching the nine ScanReadMem aliases. These are distinct from
	''' the late-bound scamem that Getshow reads.
	''' </summary>
	Public scamem1 As t_scamem1
	Public scamem2 As t_scamem2
	Public scamem3 As t_scamem3
	Public scamem4 As t_scamem4
	Public scamem5 As t_scamem5
	Public scamem6 As t_scamem6
	Public scamem7 As t_scamem7
	Public scamem8 As t_scamem8
	Public scamem9 As t_scamem9

	'*****************************************************************************
	Public Function Getrc(ByRef rc As Short) As String
		' Maps a driver return code to its symbolic name by exact match. The cases are not in
		' numeric order, but each value appears once, so order does not matter. A code with no
		' case, such as 618, returns Nothing. Example: 815 gives PR_NO_DOC.
		Select Case rc
			Case 0
				Getrc = "PR_OK"
			Case 1
				Getrc = "OPERATOR1"
			Case 2
				Getrc = "OPERATOR2"
			Case 600
				Getrc = "PR_NO_OPEN"
			Case 601
				Getrc = "PR_ALR_OPEN"
			Case 602
				Getrc = "PR_ABORTED"
			Case 603
				Getrc = "PR_NO_MEMORY"
			Case 604
				Getrc = "PR_NOT_OWNED"
			Case 605
				Getrc = "PR_BIM"
			Case 606
				Getrc = "PR_BUSY"
			Case 607
				Getrc = "PR_NOT_SET"
			Case 608
				Getrc = "PR_SWITCHED_OFF"
			Case 609
				Getrc = "PR_NOT_SUPPORTED"
			Case 650
				Getrc = "PR_ERR_COMMAPI"
			Case 651
				Getrc = "PR_BAD_RESPONSE"
			Case 652
				Getrc = "PR_BAD_PARAMETER"
			Case 653
				Getrc = "PR_BADBUF"
			Case 662
				Getrc = "PR_RX_OVERRUN"
			Case 663
				Getrc = "PR_PARITY_ERR"
			Case 664
				Getrc = "PR_FRAMING_ERR"
			Case 665
				Getrc = "PR_TX_OVERRUN"
			Case 666
				Getrc = "PR_RX_BREAK"
			Case 667
				Getrc = "PR_TX_ERR"
			Case 710
				Getrc = "PR_HUNG"
			Case 711
				Getrc = "PR_DISCONNECTED"
			Case 680
				Getrc = "PR_BADASPI"
			Case 681
				Getrc = "PR_NOWINMODE"
			Case 682
				Getrc = "PR_NOASPI"
			Case 683
				Getrc = "PR_ASPIKO"
			Case 713
				Getrc = "PR_PAPJAM"
			Case 714
				Getrc = "PR_ERR_MICR"
			Case 715
				Getrc = "PR_ERR_CUTTER"
			Case 800
				Getrc = "PR_NULLEN"
			Case 801
				Getrc = "PR_NOMAGN"
			Case 802
				Getrc = "PR_ERR_STRIPE"
			Case 803
				Getrc = "PR_NOOCR"
			Case 804
				Getrc = "PR_NOJRNL"
			Case 805
				Getrc = "PR_NOASF"
			Case 806
				Getrc = "PR_NOACF"
			Case 799
				Getrc = "PR_NOSORTERS"
			Case 807
				Getrc = "PR_NOSCANNER"
			Case 808
				Getrc = "PR_NOCHEQUE"
			Case 798
				Getrc = "PR_NOBARCODE"
			Case 797
				Getrc = "PR_NOMICR"
			Case 809
				Getrc = "PR_NOBADGE"
			Case 810
				Getrc = "PR_LOCAL"
			Case 811
				Getrc = "PR_ERR_LINE"
			Case 812
				Getrc = "PR_CARTER"
			Case 813
				Getrc = "PR_STRIPE_NODATA"
			Case 814
				Getrc = "PR_WRN_EOP"
			Case 815
				Getrc = "PR_NO_DOC"
			Case 816
				Getrc = "PR_BAD_COMMAND"
			Case 817
				Getrc = "PR_HWERR"
			Case 819
				Getrc = "PR_TXTIMEOUT"
			Case 820
				Getrc = "PR_RXTIMEOUT"
			Case 821
				Getrc = "PR_ERRTYPE"
			Case 822
				Getrc = "PR_BADSTRIP"
			Case 830
				Getrc = "PR_WRN_LOCCART"
			Case 831
				Getrc = "PR_WRN_JOURNAL"
			Case 832
				Getrc = "PR_WRN_SOF"
			Case 833
				Getrc = "PR_WRN_DOC"
			Case 834
				Getrc = "PR_WRN_RECEIPT"
			Case 840
				Getrc = "PR_BDG_PRESENT"
			Case 900
				Getrc = "CHQ_WRN_MAGN"
			Case 901
				Getrc = "CHQ_WRN_TAPEND"
			Case 902
				Getrc = "CHQ_WRN_LOCCART"
			Case 903
				Getrc = "CHQ_WRN_DOC"
			Case 909
				Getrc = "CHQ_ERR_OCR"
			Case 910
				Getrc = "CHQ_ERR_MISC"
			Case 911
				Getrc = "CHQ_ERR_STRIPE"
			Case 912
				Getrc = "CHQ_ERR_TAPEND"
			Case 913
				Getrc = "CHQ_BADTAPE"
			Case 914
				Getrc = "CHQ_HWERR"
			Case 915
				Getrc = "CHQ_ERR_LINE"
			Case 916
				Getrc = "CHQ_LOCAL"
			Case 917
				Getrc = "CHQ_CARTER"
			Case 918
				Getrc = "CHQ_NO_DOC"
			Case 919
				Getrc = "CHQ_INPJAM"
			Case 920
				Getrc = "CHQ_INTJAM"
			Case 921
				Getrc = "CHQ_OUTJAM"
			Case 930
				Getrc = "CHQ_NO_FRONTOPTRD"
			Case 931
				Getrc = "CHQ_NO_REAROPTRD"
			Case 932
				Getrc = "CHQ_NO_FRONTOPTWR"
			Case 933
				Getrc = "CHQ_NO_FRONTMAGNRD"
			Case 934
				Getrc = "CHQ_NO_FRONTMAGNWR"
			Case 935
				Getrc = "CHQ_NO_FRONTGRAPRD"
			Case 936
				Getrc = "CHQ_NO_REARGRAPRD"
			Case 937
				Getrc = "CHQ_NO_FRONTGRAPWR"
			Case 938
				Getrc = "CHQ_NO_REARGRAPWR"
			Case 940
				Getrc = "CHQ_NOT_SET"
			Case 950
				Getrc = "PR_BAD_SHAREMODE"
			Case 951
				Getrc = "PR_NOT_SHARED"
			Case 952
				Getrc = "PR_SHARED"
			Case 953
				Getrc = "PR_ALR_SHARED"
			Case 954
				Getrc = "PR_ALR_ASSIGNED"
			Case 955
				Getrc = "PR_ALL_ASSIGNED"
			Case 956
				Getrc = "PR_ALR_WAITED"
			Case 960
				Getrc = "PR_BAD_REMOTE"
		End Select
	End Function
	'*************************************************************************************
	Public Function Demo_Getrc(ByRef rc As Short) As String
		' Same mapping, with user-facing wording for some codes and extra cases that Getrc lacks:
		' 654, 655 and 1000 to 1002. The other codes keep a symbolic name. Several codes share one
		' text: 600 and 650 both give Comunication Error, and 819 and 820 both give Timeout Error,
		' so the text alone cannot tell them apart.
		Select Case rc
			Case 0
				Demo_Getrc = "OK"
			Case 1
				Demo_Getrc = "OPERATOR1"
			Case 2
				Demo_Getrc = "OPERATOR2"
			Case 600
				Demo_Getrc = "Comunication Error"
			Case 601
				Demo_Getrc = "Link Already Open"
			Case 602
				Demo_Getrc = "PR_ABORTED"
			Case 603
				Demo_Getrc = "PR_NO_MEMORY"
			Case 604
				Demo_Getrc = "PR_NOT_OWNED"
			Case 605
				Demo_Getrc = "PR_BIM"
			Case 606
				Demo_Getrc = "PR_BUSY"
			Case 607
				Demo_Getrc = "PR_NOT_SET"
			Case 608
				Demo_Getrc = "Printer Switched Off"
			Case 609
				Demo_Getrc = "PR_NOT_SUPPORTED"
			Case 650
				Demo_Getrc = "Comunication Error"
			Case 651
				Demo_Getrc = "Bad Response"
			Case 652
				Demo_Getrc = "Bad Parameter"
			Case 653
				Demo_Getrc = "PR_BADBUF"
			Case 654
				Demo_Getrc = "DosDevice Error"
			Case 655
				Demo_Getrc = "Port Busy"
			Case 662
				Demo_Getrc = "PR_RX_OVERRUN"
			Case 663
				Demo_Getrc = "PR_PARITY_ERR"
			Case 664
				Demo_Getrc = "PR_FRAMING_ERR"
			Case 665
				Demo_Getrc = "PR_TX_OVERRUN"
			Case 666
				Demo_Getrc = "PR_RX_BREAK"
			Case 667
				Demo_Getrc = "PR_TX_ERR"
			Case 710
				Demo_Getrc = "PR_HUNG"
			Case 711
				Demo_Getrc = "Printer Disconnected"
			Case 680
				Demo_Getrc = "PR_BADASPI"
			Case 681
				Demo_Getrc = "PR_NOWINMODE"
			Case 682
				Demo_Getrc = "PR_NOASPI"
			Case 683
				Demo_Getrc = "PR_ASPIKO"
			Case 713
				Demo_Getrc = "Error Paper Jam"
			Case 714
				Demo_Getrc = "PR_ERR_MICR"
			Case 715
				Demo_Getrc = "PR_ERR_CUTTER"
			Case 800
				Demo_Getrc = "PR_NULLEN"
			Case 801
				Demo_Getrc = "PR_NOMAGN"
			Case 802
				Demo_Getrc = "Error Magnetic Stripe"
			Case 803
				Demo_Getrc = "PR_NOOCR"
			Case 804
				Demo_Getrc = "PR_NOJRNL"
			Case 805
				Demo_Getrc = "PR_NOADF"
			Case 806
				Demo_Getrc = "PR_NOACF"
			Case 799
				Demo_Getrc = "PR_NOSORTERS"
			Case 807
				Demo_Getrc = "PR_NOSCANNER"
			Case 808
				Demo_Getrc = "PR_NOCHEQUE"
			Case 798
				Demo_Getrc = "PR_NOBARCODE"
			Case 797
				Demo_Getrc = "MICR Device Absent"
			Case 809
				Demo_Getrc = "PR_NOBADGE"
			Case 810
				Demo_Getrc = "PR_LOCAL"
			Case 811
				Demo_Getrc = "PR_ERR_LINE"
			Case 812
				Demo_Getrc = "PR_CARTER"
			Case 813
				Demo_Getrc = "No data present" ' was PR_STRIPE_NODATA
			Case 814
				Demo_Getrc = "End of Paper" ' was PR_WRN_EOP
			Case 815
				Demo_Getrc = "Document Absent" ' was PR_NO_DOC
			Case 816
				Demo_Getrc = "Bad Command"
			Case 817
				Demo_Getrc = "PR_HWERR"
			Case 819
				Demo_Getrc = "Timeout Error" ' was PR_TXTIMEOUT
			Case 820
				Demo_Getrc = "Timeout Error" ' was PR_RXTIMEOUT
			Case 821
				Demo_Getrc = "PR_ERRTYPE"
			Case 822
				Demo_Getrc = "PR_BADSTRIP"
			Case 830
				Demo_Getrc = "PR_WRN_LOCCART"
			Case 831
				Demo_Getrc = "PR_WRN_JOURNAL"
			Case 832
				Demo_Getrc = "PR_WRN_SOF"
			Case 833
				Demo_Getrc = "PR_WRN_DOC"
			Case 834
				Demo_Getrc = "PR_WRN_RECEIPT"
			Case 840
				Demo_Getrc = "PR_BDG_PRESENT"
			Case 900
				Demo_Getrc = "CHQ_WRN_MAGN"
			Case 901
				Demo_Getrc = "CHQ_WRN_TAPEND"
			Case 902
				Demo_Getrc = "CHQ_WRN_LOCCART"
			Case 903
				Demo_Getrc = "CHQ_WRN_DOC"
			Case 909
				Demo_Getrc = "CHQ_ERR_OCR"
			Case 910
				Demo_Getrc = "CHQ_ERR_MISC"
			Case 911
				Demo_Getrc = "CHQ_ERR_STRIPE"
			Case 912
				Demo_Getrc = "CHQ_ERR_TAPEND"
			Case 913
				Demo_Getrc = "CHQ_BADTAPE"
			Case 914
				Demo_Getrc = "CHQ_HWERR"
			Case 915
				Demo_Getrc = "CHQ_ERR_LINE"
			Case 916
				Demo_Getrc = "CHQ_LOCAL"
			Case 917
				Demo_Getrc = "CHQ_CARTER"
			Case 918
				Demo_Getrc = "CHQ_NO_DOC"
			Case 919
				Demo_Getrc = "CHQ_INPJAM"
			Case 920
				Demo_Getrc = "CHQ_INTJAM"
			Case 921
				Demo_Getrc = "CHQ_OUTJAM"
			Case 930
				Demo_Getrc = "CHQ_NO_FRONTOPTRD"
			Case 931
				Demo_Getrc = "CHQ_NO_REAROPTRD"
			Case 932
				Demo_Getrc = "CHQ_NO_FRONTOPTWR"
			Case 933
				Demo_Getrc = "CHQ_NO_FRONTMAGNRD"
			Case 934
				Demo_Getrc = "CHQ_NO_FRONTMAGNWR"
			Case 935
				Demo_Getrc = "CHQ_NO_FRONTGRAPRD"
			Case 936
				Demo_Getrc = "CHQ_NO_REARGRAPRD"
			Case 937
				Demo_Getrc = "CHQ_NO_FRONTGRAPWR"
			Case 938
				Demo_Getrc = "CHQ_NO_REARGRAPWR"
			Case 940
				Demo_Getrc = "CHQ_NOT_SET"
			Case 950
				Demo_Getrc = "PR_BAD_SHAREMODE"
			Case 951
				Demo_Getrc = "PR_NOT_SHARED"
			Case 952
				Demo_Getrc = "PR_SHARED"
			Case 953
				Demo_Getrc = "PR_ALR_SHARED"
			Case 954
				Demo_Getrc = "PR_ALR_ASSIGNED"
			Case 955
				Demo_Getrc = "PR_ALL_ASSIGNED"
			Case 956
				Demo_Getrc = "PR_ALR_WAITED"
			Case 960
				Demo_Getrc = "PR_BAD_REMOTE"
			Case 1000
				Demo_Getrc = "Success"
			Case 1001
				Demo_Getrc = "Error"
			Case 1002
				Demo_Getrc = "Close Comunication"
		End Select
		' The prefix is added whatever matched. For an unknown code the function value is still
		' Nothing, which concatenates as an empty string, so the result is just "Printer answer:
		' ".
		Demo_Getrc = "Printer answer: " & Demo_Getrc
	End Function
	'*****************************************************************************
	Public Function GetTestDocMsg(ByVal st As Short) As String

		' Matches st against the document-state constants. Values 1, 3, 8 and 9 have no case, so
		' for them only the prefix added after the Select remains; for example, st = 3 gives
		' "Printer answer: ".
		Select Case st
			Case DOCABSENT
				GetTestDocMsg = "Document absent"
			Case DOCREADY
				GetTestDocMsg = "Document ready"
			Case ADF_DOCPRESENT
				GetTestDocMsg = "Document present"
			Case ADF_DOCPRESENT_PR_DOCEJECTED
				GetTestDocMsg = "ADF_DOCPRESENT_PR_DOCEJECTED"
			Case ADF_DOCPRESENT_PR_DOCREADY
				GetTestDocMsg = "ADF_DOCPRESENT_PR_DOCREADY"
			Case ADF_DOCPRESENT_PR_DOCPRESENT
				GetTestDocMsg = "ADF_DOCPRESENT_PR_DOCPRESENT"
			Case ADF_DOUBLE_FEED
				GetTestDocMsg = "Double feed"
		End Select
		GetTestDocMsg = "Printer answer: " & GetTestDocMsg

	End Function
	'************************************
	'
	Public Function Getty(ByRef ty As Integer) As String
		' Labels for 1 to 4; any other value returns Nothing. The ByRef argument is only read.
		Select Case ty
			Case 1
				Getty = "PR50TYPE"
			Case 2
				Getty = "PR60TYPE"
			Case 3
				Getty = "PR2845TYPE"
			Case 4
				Getty = "PR2TYPE"
		End Select
	End Function

	'************************************
	Public Function Getmo(ByRef mo As Integer) As String
		' Only 0 and 1 have labels; other values return Nothing.
		Select Case mo
			Case 0
				Getmo = "OLIMODE"
			Case 1
				Getmo = "IBMMODE"
		End Select
	End Function

	'************************************
	Public Function Getst(ByRef st As Integer) As String
		' Labels for 1 to 3; other values return Nothing.
		Select Case st
			Case 1
				Getst = "VERT160BPI"
			Case 2
				Getst = "VERT080BPI"
			Case 3
				Getst = "HORIZONTAL"
		End Select
	End Function

	'************************************
	Public Function Getal(ByRef al As Integer) As String
		' Only 1 and 2 have labels; other values return Nothing.
		Select Case al
			Case 1
				Getal = "RIGHT"
			Case 2
				Getal = "LEFT"
		End Select
	End Function

	'************************************
	Public Function Getpr(ByRef pr As Integer) As String
		' Values 3 to 5 end in a comma and space because Getin appends this result directly into
		' its list. Unmatched values return Nothing.
		Select Case pr
			Case 1
				Getpr = "MAGNETIC"
			Case 2
				Getpr = "OPTICAL"
			Case 3
				Getpr = "Scanner Front , "
			Case 4
				Getpr = "Scanner Rear , "
			Case 5
				Getpr = "Scanner FR , "
		End Select
	End Function

	'************************************
	Public Function Getin(ByRef i As Integer) As String
		' Builds a list from bit flags, one label per set bit from 1 to 128, in ascending bit
		' order. Bits above 128 are ignored, and 0 returns Nothing. Bit 64 appends Getpr of
		' op_out.pry rather than a fixed label, so that part depends on the module's op_out, not
		' on the argument. Example: i = 65 with op_out.pry = 3 gives "Magnetic ,  Scanner Front ,
		' ".
		If (i And 1) <> 0 Then Getin = "Magnetic ,  "
		If (i And 2) <> 0 Then Getin = Getin & "Journal ,  "
		If (i And 4) <> 0 Then Getin = Getin & "Ocr ,  "
		If (i And 8) <> 0 Then Getin = Getin & "Badge ,  "
		If (i And 16) <> 0 Then Getin = Getin & "Bar Reader ,  "
		If (i And 32) <> 0 Then Getin = Getin & "Mark Reader ,  "
		' With Option Strict off, + between the String and the boxed String from Getpr is resolved
		' at run time as concatenation.
		If (i And 64) <> 0 Then Getin = Getin + CObj(Getpr(op_out.pry))
		If (i And 128) <> 0 Then Getin = Getin & "Micr ,  "
	End Function

	'************************************
	Public Function Getex(ByRef ex As Integer) As String
		' Same pattern over four bits; bits above 8 are ignored. Example: ex = 5 gives "HAS_ASF
		' HAS_SRT1  ".
		If (ex And 1) <> 0 Then Getex = "HAS_ASF  "
		If (ex And 2) <> 0 Then Getex = Getex & "HAS_ACF  "
		If (ex And 4) <> 0 Then Getex = Getex & "HAS_SRT1  "
		If (ex And 8) <> 0 Then Getex = Getex & "HAS_SRT2  "
	End Function

	
	'************************************
	Public Function Getch(ByRef ch As Integer) As String
		' Nine bits, 1 to 256, each label ending in two spaces. Example: ch = 3 gives
		' "FRONT_OPT_RD  REAR_OPT_RD  ".
		If (ch And 1) <> 0 Then Getch = "FRONT_OPT_RD  "
		If (ch And 2) <> 0 Then Getch = Getch & "REAR_OPT_RD  "
		If (ch And 4) <> 0 Then Getch = Getch & "FRONT_MAGN_RD  "
		If (ch And 8) <> 0 Then Getch = Getch & "FRONT_GRAPH_RD  "
		If (ch And 16) <> 0 Then Getch = Getch & "REAR_GRAPH_RD  "
		If (ch And 32) <> 0 Then Getch = Getch & "FRONT_OPT_WR  "
		If (ch And 64) <> 0 Then Getch = Getch & "FRONT_MAGN_WR  "
		If (ch And 128) <> 0 Then Getch = Getch & "FRONT_GRAPH_WR  "
		If (ch And 256) <> 0 Then Getch = Getch & "REAR_GRAPH_WR  "
	End Function

	'************************************
	Public Function Gettr(ByRef tr As Byte) As String
		' Labels for 0 to 3; 4 and above return Nothing.
		Select Case tr
			Case 0
				Gettr = "TRACK_NOTVALID"
			Case 1
				Gettr = "TRACK_EMPTY"
			Case 2
				Gettr = "TRACK_BAD"
			Case 3
				Gettr = "TRACK_OK"
		End Select
	End Function

	'************************************
	'
	Public Function Gettype_Renamed(ByVal typ As Short) As String
		' Only 0, 5 and 7 have labels. Getshow appends this label after the numeric field_type, so
		' any other type shows the number alone.
		Select Case typ
			Case 0
				Gettype_Renamed = "BARCODE"
			Case 7
				Gettype_Renamed = "CODELINE"
			Case 5
				Gettype_Renamed = "IMPORTO"
		End Select
	End Function

	'************************************
	' The ICR result that Getshow reads and the form it fills, set where the result is fetched,
	' and the field shown last.
	Public scamem, fin As Object
	Public ind_campo As Short
	''' <summary>
	''' Works only through side effects. For ind 1 to 10 it reads the matching infoN member of
	''' scamem and writes eight fields of fin. Both are Object, so every member name is resolved at
	''' run time, and a missing member fails only when its case runs. The function's own value is
	''' never assigned, so callers get Nothing.
	''' </summary>
	Public Function Getshow(ByRef ind As Short) As Object
		Dim s As String
		Dim idx As Object
		' Each case repeats the same steps against a different infoN. A change to what is shown
		' has to be made in all ten cases to keep them consistent.
		Select Case ind
			Case 1
				fin.id_cam.Text = scamem.info1.field_id
				s = Space(20)
				' The numeric field_type becomes text by implicit conversion; cases 4 and 5 use
				' CStr for the same result. Example: field_type 7 shows in ty_cam as "7
				' CODELINE".
				s = scamem.info1.field_type
				fin.ty_cam.Text = s & "  " & Gettype_Renamed(scamem.info1.field_type)
				fin.ll_cam.Text = scamem.info1.string_lenght
				fin.lin_count.Text = scamem.info1.line_count
				fin.lin_num.Text = scamem.info1.Line_Number
				' idx is an Object holding the case's index. It is shown in fin.ind and copied to
				' ind_campo after the Select.
				idx = 1
				fin.ind.Text = idx
				fin.str_read.Text = scamem.info1.string_read
				fin.str_rej.Text = scamem.info1.string_reject
			Case 2
				fin.id_cam.Text = scamem.info2.field_id
				s = Space(20)
				s = scamem.info2.field_type
				fin.ty_cam.Text = s & "  " & Gettype_Renamed(scamem.info2.field_type)
				fin.ll_cam.Text = scamem.info2.string_lenght
				fin.lin_count.Text = scamem.info2.line_count
				fin.lin_num.Text = scamem.info2.Line_Number
				idx = 2
				fin.ind.Text = idx
				fin.str_read.Text = scamem.info2.string_read
				fin.str_rej.Text = scamem.info2.string_reject
			Case 3
				fin.id_cam.Text = scamem.info3.field_id
				s = Space(20)
				s = scamem.info3.field_type
				fin.ty_cam.Text = s & "  " & Gettype_Renamed(scamem.info3.field_type)
				fin.ll_cam.Text = scamem.info3.string_lenght
				fin.lin_count.Text = scamem.info3.line_count
				fin.lin_num.Text = scamem.info3.Line_Number
				idx = 3
				fin.ind.Text = idx
				fin.str_read.Text = scamem.info3.string_read
				fin.str_rej.Text = scamem.info3.string_reject
			Case 4
				fin.id_cam.Text = scamem.info4.field_id
				s = Space(20)
				s = CStr(scamem.info4.field_type)
				fin.ty_cam.Text = s & "  " & Gettype_Renamed(scamem.info4.field_type)
				fin.ll_cam.Text = scamem.info4.string_lenght
				fin.lin_count.Text = scamem.info4.line_count
				fin.lin_num.Text = scamem.info4.Line_Number
				idx = 4
				fin.ind.Text = idx
				fin.str_read.Text = scamem.info4.string_read
				fin.str_rej.Text = scamem.info4.string_reject
			Case 5
				fin.id_cam.Text = scamem.info5.field_id
				s = Space(20)
				s = CStr(scamem.info5.field_type)
				fin.ty_cam.Text = s & "  " & Gettype_Renamed(scamem.info5.field_type)
				fin.ll_cam.Text = scamem.info5.string_lenght
				fin.lin_count.Text = scamem.info5.line_count
				fin.lin_num.Text = scamem.info5.Line_Number
				idx = 5
				fin.ind.Text = idx
				fin.str_read.Text = scamem.info5.string_read
				fin.str_rej.Text = scamem.info5.string_reject
			Case 6
				fin.id_cam.Text = scamem.info6.field_id
				s = Space(20)
				s = scamem.info6.field_type
				fin.ty_cam.Text = s & "  " & Gettype_Renamed(scamem.info6.field_type)
				fin.ll_cam.Text = scamem.info6.string_lenght
				fin.lin_count.Text = scamem.info6.line_count
				fin.lin_num.Text = scamem.info6.Line_Number
				idx = 6
				fin.ind.Text = idx
				fin.str_read.Text = scamem.info6.string_read
				fin.str_rej.Text = scamem.info6.string_reject
			Case 7
				fin.id_cam.Text = scamem.info7.field_id
				s = Space(20)
				s = scamem.info7.field_type
				fin.ty_cam.Text = s & "  " & Gettype_Renamed(scamem.info7.field_type)
				fin.ll_cam.Text = scamem.info7.string_lenght
				fin.lin_count.Text = scamem.info7.line_count
				fin.lin_num.Text = scamem.info7.Line_Number
				idx = 7
				fin.ind.Text = idx
				fin.str_read.Text = scamem.info7.string_read
				fin.str_rej.Text = scamem.info7.string_reject
			Case 8
				fin.id_cam.Text = scamem.info8.field_id
				s = Space(20)
				s = scamem.info8.field_type
				fin.ty_cam.Text = s & "  " & Gettype_Renamed(scamem.info8.field_type)
				fin.ll_cam.Text = scamem.info8.string_lenght
				fin.lin_count.Text = scamem.info8.line_count
				fin.lin_num.Text = scamem.info8.Line_Number
				idx = 8
				fin.ind.Text = idx
				fin.str_read.Text = scamem.info8.string_read
				fin.str_rej.Text = scamem.info8.string_reject
			Case 9
				fin.id_cam.Text = scamem.info9.field_id
				s = Space(20)
				s = scamem.info9.field_type
				fin.ty_cam.Text = s & "  " & Gettype_Renamed(scamem.info9.field_type)
				fin.ll_cam.Text = scamem.info9.string_lenght
				fin.lin_count.Text = scamem.info9.line_count
				fin.lin_num.Text = scamem.info9.Line_Number
				idx = 9
				fin.ind.Text = idx
				fin.str_read.Text = scamem.info9.string_read
				fin.str_rej.Text = scamem.info9.string_reject
			Case 10
				fin.id_cam.Text = scamem.info10.field_id
				s = Space(20)
				s = scamem.info10.field_type
				fin.ty_cam.Text = s & "  " & Gettype_Renamed(scamem.info10.field_type)
				fin.ll_cam.Text = scamem.info10.string_lenght
				fin.lin_count.Text = scamem.info10.line_count
				fin.lin_num.Text = scamem.info10.Line_Number
				idx = 10
				fin.ind.Text = idx
				fin.str_read.Text = scamem.info10.string_read
				fin.str_rej.Text = scamem.info10.string_reject
		End Select
		' Runs for every ind. For an ind outside 1 to 10, idx is still Nothing and converts to 0,
		' so ind_campo becomes 0 while the form keeps its previous contents.
		ind_campo = idx
	End Function

End Module
