Option Strict Off
Option Explicit On
''' <summary>
''' Demo-wide declarations that PublicVar and PublicFunc (shared with the ToolBox) do not hold.
''' </summary>
Module DemoPublic

	Public Const EscChar As String = ChrW(27)

	' Mouse selection on the acquired image, in scanner pixels, used once by the next scan.
	Public bMouse_Crop As Boolean
	Public X1, Y1, X2, Y2 As Integer

	Public Enum DOC_FEEDER_TYPE
		ADF_RESET = 0
		ADF_SET = 1
	End Enum

	' Sides read by the scanner, as the SCAN_MODE setting gives them (F, R, FR).
	Public Enum SCAN_MODE_TYPE
		PR_SINGLE_FRONT = 1
		PR_SINGLE_REAR = 2
		PR_DUPLEX = 3
	End Enum

	Public Declare Function SetProp Lib "user32" Alias "SetPropA" (ByVal hwnd As Integer, ByVal lpString As String, ByVal hData As Integer) As Integer
	Public Declare Function GetProp Lib "user32" Alias "GetPropA" (ByVal hwnd As Integer, ByVal lpString As String) As Integer
	Public Declare Function RemoveProp Lib "user32" Alias "RemovePropA" (ByVal hwnd As Integer, ByVal lpString As String) As Integer

	' Shows the driver's answer when a call failed; returns rc, so zero means no error.
	Public Function CheckCommErr(ByVal rc As Short) As Short
		If rc <> 0 Then ShowMsg(Demo_Getrc(rc), My.Forms.frmStart)
		Return rc
	End Function

End Module
