Option Strict Off
Option Explicit On
''' <summary>
''' Declarations the test bench needs beyond Pr2E_Scan: the newer driver calls and their
''' structures, the per-slot scan buffers, the Windows memory and file calls used to save
''' memory scans, and the ICR engine's entry points.
''' </summary>
Module Pr2E_Bench

	''' <summary>Folder where the bench writes and looks for its image files.</summary>
	Public ApplicationData As String = System.IO.Path.GetDirectoryName(GetType(Pr2E_Bench).Assembly.Location)

	Public Enum DPI_OF_SCANNER
		DPI_100 = 1
		DPI_150 = 2
		DPI_200_300 = 3
		DPI_400 = 4
	End Enum
	Public Scanner_DPI As DPI_OF_SCANNER

	Declare Function DrvOpenUSB Lib "pr2w32.dll" (ByVal cha As String) As Short

	' Document width and left distance, in steps of 1/240 inch.
	Public Structure t_val
		Public val As Integer
	End Structure
	Public DocWidth As t_val
	Public DocLeftDistance As t_val
	Declare Function PrtReadWidth Lib "pr2w32.dll" (ByVal cha As String, ByRef wi As t_val) As Short
	Declare Function PrtReadLeftDistance Lib "pr2w32.dll" (ByVal cha As String, ByRef di As t_val) As Short

	' Maintenance: IDs (12 chars each) and counters.
	Public Structure t_long
		Public ll As Integer
	End Structure
	Public plong As t_long
	Declare Function MntReadID Lib "pr2w32.dll" (ByVal cha As String, ByVal FactoryID As String, ByVal DeviceID As String) As Short
	Declare Function MntReadCounter Lib "pr2w32.dll" (ByVal cha As String, ByVal index As Short, ByRef value As t_long, ByVal reserved As Short) As Short
	Declare Function MntResetCounter Lib "pr2w32.dll" (ByVal cha As String, ByVal index As Short, ByVal reserved As Short) As Short

	Declare Function ScanSetOverscan_Plus Lib "pr2w32.dll" (ByVal cha As String, ByVal reserved As Integer, ByVal overscan As Integer) As Short
	Declare Function ScanSetJpegQuality_Plus Lib "pr2w32.dll" (ByVal cha As String, ByVal quality As Integer) As Short

	Public Structure t_scset_PLUS_EX
		Public Version As Byte
		Public EjectType As Byte
		Public AcquisitionType As Byte
		Public CisType As Byte
		Public ResolutionType As Byte
	End Structure
	Public scsetplusex As t_scset_PLUS_EX
	Declare Function ScanSet_PlusEx Lib "pr2w32.dll" (ByVal cha As String, ByRef scset As t_scset_PLUS_EX) As Short

	''' <summary>
	''' Window scan with visible, infrared and ultraviolet images. Names are 512 chars each; the
	''' image pointers come back as handles that GlobalLock accepts.
	''' </summary>
	Public Structure t_rdscaFR_PLUS_EX
		Public ScanMode As Integer
		Public BitsPerPixel As Integer
		Public BrightnessFront As Integer
		Public ThresholdFront As Integer
		Public BrightnessRear As Integer
		Public ThresholdRear As Integer
		Public dwStartX As Integer
		Public dwStartY As Integer
		Public dwEndX As Integer
		Public dwEndY As Integer
		<VBFixedString(512), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=512)> Public ImageNameFront() As Char
		<VBFixedString(512), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=512)> Public ImageNameRear() As Char
		<VBFixedString(512), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=512)> Public IR_ImageNameFront() As Char
		<VBFixedString(512), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=512)> Public IR_ImageNameRear() As Char
		<VBFixedString(512), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=512)> Public UV_ImageNameFront() As Char
		<VBFixedString(512), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=512)> Public UV_ImageNameRear() As Char
		Public pImageFront As IntPtr
		Public pImageRear As IntPtr
		Public pIR_ImageFront As IntPtr
		Public pIR_ImageRear As IntPtr
		Public pUV_ImageFront As IntPtr
		Public pUV_ImageRear As IntPtr
		Public dwImageSizeFront As Integer
		Public dwImageSizeRear As Integer
		Public dwIR_ImageSizeFront As Integer
		Public dwIR_ImageSizeRear As Integer
		Public dwUV_ImageSizeFront As Integer
		Public dwUV_ImageSizeRear As Integer
	End Structure
	''' <summary>Full-paper scan with visible, infrared and ultraviolet images; width and height come back.</summary>
	Public Structure t_rdscaFR_FULL_PLUS_EX
		Public ScanMode As Integer
		Public BitsPerPixel As Integer
		Public BrightnessFront As Integer
		Public ThresholdFront As Integer
		Public BrightnessRear As Integer
		Public ThresholdRear As Integer
		Public dwImageWidth As Integer
		Public dwImageHeight As Integer
		<VBFixedString(512), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=512)> Public ImageNameFront() As Char
		<VBFixedString(512), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=512)> Public ImageNameRear() As Char
		<VBFixedString(512), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=512)> Public IR_ImageNameFront() As Char
		<VBFixedString(512), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=512)> Public IR_ImageNameRear() As Char
		<VBFixedString(512), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=512)> Public UV_ImageNameFront() As Char
		<VBFixedString(512), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=512)> Public UV_ImageNameRear() As Char
		Public pImageFront As IntPtr
		Public pImageRear As IntPtr
		Public pIR_ImageFront As IntPtr
		Public pIR_ImageRear As IntPtr
		Public pUV_ImageFront As IntPtr
		Public pUV_ImageRear As IntPtr
		Public dwImageSizeFront As Integer
		Public dwImageSizeRear As Integer
		Public dwIR_ImageSizeFront As Integer
		Public dwIR_ImageSizeRear As Integer
		Public dwUV_ImageSizeFront As Integer
		Public dwUV_ImageSizeRear As Integer
	End Structure
	Public rdscanf_PLUS_EX As t_rdscaFR_PLUS_EX
	Public rdscanf_FULL_PLUS_EX As t_rdscaFR_FULL_PLUS_EX
	' The last argument is the output format: 0 MEM_BMP, 1 FILE_BMP, 2 MEM_JPEG, 3 FILE_JPEG,
	' 4 MEM_PDF, 5 FILE_PDF.
	Declare Function ScanRead_PlusEx Lib "pr2w32.dll" (ByVal cha As String, ByRef rd As t_rdscaFR_PLUS_EX, ByVal fmt As Integer) As Short
	Declare Function ScanReadFull_PlusEx Lib "pr2w32.dll" (ByVal cha As String, ByRef rd As t_rdscaFR_FULL_PLUS_EX, ByVal fmt As Integer) As Short

	' Front and rear window scan to memory: hwF/hwR are the memory handles, llimgF/llimgR their
	' byte counts.
	Public Structure t_memFR
		Public sx As Integer
		Public sy As Integer
		Public ex As Integer
		Public ey As Integer
		Public hwF As Integer
		Public llimgF As Integer
		Public hwR As Integer
		Public llimgR As Integer
	End Structure
	Public Structure t_scamemFR
		Public scF As Integer
		Public luF As Integer
		Public soF As Integer
		Public scR As Integer
		Public luR As Integer
		Public soR As Integer
		Public ScanMode As Integer
		Public fin As t_memFR
	End Structure
	Public scamem1FR, scamem2FR, scamem3FR, scamem4FR, scamem5FR, scamem6FR, scamem7FR, scamem8FR, scamem9FR As t_scamemFR
	Declare Function ScanReadMemFR Lib "pr2w32.dll" (ByVal cha As String, ByVal wn As Integer, ByRef mem As t_scamemFR, ByVal fl As Integer) As Short
	Declare Function ScanReadMemFullPaperFR Lib "pr2w32.dll" (ByVal cha As String, ByRef rd As t_rdscaFR_FULL, ByVal fl As Integer) As Short

	' One window per slot for ScanRead_Plus (up to nine documents).
	Public rdscaFR_PLUS1, rdscaFR_PLUS2, rdscaFR_PLUS3, rdscaFR_PLUS4, rdscaFR_PLUS5, rdscaFR_PLUS6, rdscaFR_PLUS7, rdscaFR_PLUS8, rdscaFR_PLUS9 As t_rdscaFR_PLUS
	Public rdscaFR_BmpName_PLUS1, rdscaFR_BmpName_PLUS2, rdscaFR_BmpName_PLUS3, rdscaFR_BmpName_PLUS4, rdscaFR_BmpName_PLUS5, rdscaFR_BmpName_PLUS6, rdscaFR_BmpName_PLUS7, rdscaFR_BmpName_PLUS8, rdscaFR_BmpName_PLUS9 As t_rdscaFR_BmpName_PLUS

	' pageSize: 1 = A4, 2 = Letter.
	Declare Function Jpeg2Pdf Lib "pr2w32.dll" (ByVal JpegFolder As String, ByVal PdfName As String, ByVal pageSize As Integer) As Short

	' Saving memory scans to files.
	Public Const GENERIC_WRITE As Integer = &H40000000
	Public Const CREATE_ALWAYS As Integer = 2
	Public Const FILE_ATTRIBUTE_NORMAL As Integer = &H80
	Public Const INVALID_HANDLE_VALUE As Integer = -1
	Declare Function GlobalLock Lib "kernel32" (ByVal hMem As Integer) As Integer
	Declare Function GlobalUnlock Lib "kernel32" (ByVal hMem As Integer) As Integer
	Declare Function GlobalFree Lib "kernel32" (ByVal hMem As Integer) As Integer
	Declare Function CreateFile Lib "kernel32" Alias "CreateFileA" (ByVal lpFileName As String, ByVal dwDesiredAccess As Integer, ByVal dwShareMode As Integer, ByVal lpSecurityAttributes As Integer, ByVal dwCreationDisposition As Integer, ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As Integer) As Integer
	Declare Function WriteFile Lib "kernel32" (ByVal hFile As Integer, ByVal lpBuffer As Integer, ByVal nNumberOfBytesToWrite As Integer, ByRef lpNumberOfBytesWritten As Integer, ByVal lpOverlapped As Integer) As Integer
	Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer

	' ICR engine: ICRXI_Init reads the configuration file (Nothing = the default ICRXI.INI, so the
	' name goes as a plain pointer that may be null).
	Declare Function ICRXI_Init Lib "ICRXI" (<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)> ByVal IniFile As String) As Short
	Public Structure t_icrinfo
		Public field_count As Short
	End Structure
	Public info As t_icrinfo
	' One field of the engine's current result; the result holds the first ten fields.
	Public Structure t_icrfield
		Public field_id As Short
		Public field_type As Short
		Public string_lenght As Short
		Public line_count As Short
		Public Line_Number As Short
		<VBFixedString(256), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=256)> Public string_read As String
		<VBFixedString(256), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=256)> Public string_reject As String
	End Structure
	Public Structure t_icrresult
		Public info1, info2, info3, info4, info5, info6, info7, info8, info9, info10 As t_icrfield
	End Structure
	Declare Function ICRXI_GetCurrentResult Lib "ICRXI" (ByRef info As t_icrinfo, ByRef result As t_icrresult) As Short

	''' <summary>
	''' Channel "loop" in the scanner settings: sends every resolution in turn to each USB port
	''' the driver lists and shows the replies.
	''' </summary>
	Public Sub test_loop()
		Dim i, r As Short
		Dim port, s As String
		UsbPortsInfo.Initialize()
		rc = DrvGetUSBPortsList(UsbPortsInfo)
		s = "DrvGetUSBPortsList " & rc & "  " & Getrc(rc) & vbCrLf
		For i = 0 To UsbPortsInfo.NumUsbPorts - 1
			port = New String(UsbPortsInfo.usbinfo(i).UsbPortName).TrimEnd(Chr(0), " "c)
			For r = 1 To 4
				scset.ResolutionType = r
				rc = ScanSet(port, scset)
				s = s & port & " ResolutionType " & r & ": " & rc & "  " & Getrc(rc) & vbCrLf
			Next r
		Next i
		MsgBox(s, , "test_loop")
	End Sub
	''' <summary>
	''' The image of a file, copied into memory: the file is not held open while the image shows,
	''' and no stream has to stay open behind it.
	''' </summary>
	Public Function ImageCopy(ByVal fileName As String) As Image
		Using src As Image = Image.FromFile(fileName)
			Return New Bitmap(src)
		End Using
	End Function

	''' <summary>The image read from the stream, copied into memory; the stream is closed.</summary>
	Public Function ImageCopy(ByVal stream As System.IO.Stream) As Image
		Try
			Using src As Image = Image.FromStream(stream)
				Return New Bitmap(src)
			End Using
		Finally
			stream.Close()
		End Try
	End Function

	''' <summary>Shows the file's image in the viewer and frees the one shown before.</summary>
	Public Sub ShowBitmap(ByVal fileName As String)
		Dim old As Image = visua.Image1.Image
		visua.Image1.Image = ImageCopy(fileName)
		If old IsNot Nothing Then old.Dispose()
	End Sub
End Module
