' Declares the user32 clipboard functions, with handles and format codes passed as 32-bit
' Integers, and two standard format codes; Win32 expects a caller to open the clipboard before
' reading or writing it and to close it afterwards.
Option Strict Off
Option Explicit On 
Module ClipboardModule
	
	'-- Clipboard Formats
	
	Public Declare Function GetClipboardData Lib "user32" (ByVal wFormat As Integer) As Integer
	
	Public Declare Function SetClipboardData Lib "user32" (ByVal wFormat As Integer, ByVal hMem As Integer) As Integer
	
	Public Declare Function EmptyClipboard Lib "user32" () As Integer
	
	Public Declare Function OpenClipboard Lib "user32" (ByVal hWnd As Integer) As Integer
	
	Public Declare Function CloseClipboard Lib "user32" () As Integer
	
	Public Declare Function IsClipboardFormatAvailable Lib "user32" (ByVal wFormat As Integer) As Integer
	
	''' <summary>
	''' Format 2 carries a device-dependent bitmap handle, and format 8 carries a memory block
	''' holding a device-independent bitmap.
	''' </summary>
	Public Const CF_BITMAP As Short = 2
	Public Const CF_DIB As Short = 8
	
End Module
