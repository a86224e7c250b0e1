' Declares the native entry points of EasyView.dll for the rest of the program to call, and each
' of them returns an Integer. All but EasyView_Init, EasyView_Create and EasyView_Free take an
' Instance Integer as their first argument, so per-instance calls identify their target by that
' value. String parameters are declared ByVal As String, which a Declare statement marshals as
' ANSI character pointers.
Option Strict Off
Option Explicit On
Module EasyViewFunc

	
	' Modulo per la descrizione delle funzioni implementate dall'interfaccia
	' Easyview.OCX
	Public Declare Function EasyView_Init Lib "EasyView.dll" (ByVal UseActiveX As Integer) As Integer
    ''' <summary>
    ''' Takes no arguments, so its Integer return value is its only output.
    ''' </summary>
    Public Declare Function EasyView_Create Lib "EasyView.dll" () As Integer
    Public Declare Function EasyView_Process Lib "EasyView.dll" (ByVal Instance As Integer, ByVal Command_Renamed As String) As Integer
    Public Declare Function EasyView_SetFormPath Lib "EasyView.dll" (ByVal Instance As Integer, ByVal FormPath As String) As Integer
    Public Declare Function EasyView_LoadForm Lib "EasyView.dll" (ByVal Instance As Integer, ByVal FormName As String) As Integer
    Public Declare Function EasyView_UnloadForm Lib "EasyView.dll" (ByVal Instance As Integer, ByVal FormName As String) As Integer
    Public Declare Function EasyView_SetFormName Lib "EasyView.dll" (ByVal Instance As Integer, ByVal FormName As String) As Integer
    Public Declare Function EasyView_SetAnalizeMode Lib "EasyView.dll" (ByVal Instance As Integer, ByVal Mode As Integer) As Integer
    Public Declare Function EasyView_Open Lib "EasyView.dll" (ByVal Instance As Integer, ByVal FilePath As String) As Integer
    Public Declare Function EasyView_Crop Lib "EasyView.dll" (ByVal Instance As Integer, ByVal CropValue As Integer) As Integer
    Public Declare Function EasyView_Analize Lib "EasyView.dll" (ByVal Instance As Integer, ByVal Mode As Integer) As Integer
    ''' <summary>
    ''' Result is a caller-supplied string, and MaxSize is passed beside it as a length limit.
    ''' EasyView_GetErrorString below uses the same pairing and adds the error code to look up.
    ''' </summary>
    Public Declare Function EasyView_GetResult Lib "EasyView.dll" (ByVal Instance As Integer, ByVal Result As String, ByVal MaxSize As Integer) As Integer
    Public Declare Function EasyView_Destroy Lib "EasyView.dll" (ByVal Instance As Integer) As Integer
    Public Declare Function EasyView_Free Lib "EasyView.dll" () As Integer
    Public Declare Function EasyView_Save Lib "EasyView.dll" (ByVal Instance As Integer) As Integer
    Public Declare Function EasyView_SetImageName Lib "EasyView.dll" (ByVal Instance As Integer, ByVal FilePath As String) As Integer
    ''' <summary>
    ''' The bitmap is passed as a plain 32-bit Integer value, not as a .NET Bitmap object.
    ''' </summary>
    Public Declare Function EasyView_PutBitmap Lib "EasyView.dll" (ByVal Instance As Integer, ByVal Bitmap As Integer) As Integer
    Public Declare Function EasyView_GetErrorString Lib "EasyView.dll" (ByVal Instance As Integer, ByVal ErrCode As Integer, ByVal Result As String, ByVal MaxSize As Integer) As Integer
    Public Declare Function EasyView_SetCompMode Lib "EasyView.dll" (ByVal Instance As Integer, ByVal CompMode As Integer) As Integer

End Module
