' Holds program-wide Win32 declarations and shared state used by PublicFunc. These cover kernel32
' calls for loading a language module and reading its resources, INI read and write calls, and
' SendMessage, along with the INI folder, the language module handle and a record of maintenance
' counters.
Option Strict Off
Option Explicit On
Module PublicVar

    ''' <summary>
    ''' Windows primary language identifiers. GetUserDefaultUILanguage returns a full LANGID, and
    ''' its low 10 bits hold the primary language to compare with these.
    ''' </summary>
    Public Const LANG_ENGLISH As Integer = &H9
    Public Const LANG_ITALIAN As Integer = &H10

    Declare Function GetUserDefaultUILanguage Lib "kernel32" () As Short

    Declare Function LoadLibrary Lib "kernel32" Alias "LoadLibraryA" (ByVal lpLibFileName As String) As IntPtr
    Declare Function FreeLibrary Lib "kernel32" (ByVal hLibModule As IntPtr) As Integer

    Declare Function FindResource Lib "kernel32" Alias "FindResourceA" (ByVal hInstance As IntPtr, ByVal lpName As String, ByVal lpType As String) As IntPtr
    Declare Function LoadResource Lib "kernel32" (ByVal hInstance As IntPtr, ByVal hResInfo As IntPtr) As IntPtr
    Declare Function LockResource Lib "kernel32" (ByVal hResData As IntPtr) As IntPtr
    Declare Function SizeofResource Lib "kernel32" (ByVal hInstance As IntPtr, ByVal hResInfo As IntPtr) As Integer
    ''' <summary>
    ''' The "A" aliases take ANSI strings; lstrcpyn copies at most iMaxLength - 1 characters plus a
    ''' terminator into lpString1.
    ''' </summary>
    Declare Function lstrcpyn Lib "kernel32" Alias "lstrcpynA" (ByVal lpString1 As String, ByVal lpString2 As IntPtr, ByVal iMaxLength As Integer) As IntPtr

    ''' <summary>
    ''' Module handle searched by GetCustomResource; a zero value makes it return the caller's
    ''' default text.
    ''' </summary>
    Public hLangLibInst As IntPtr

    Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Declare Function GetPrivateProfileInt Lib "kernel32" Alias "GetPrivateProfileIntA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal nDefault As Integer, ByVal lpFileName As String) As Integer

    Structure T_MAINT_MEM
        Dim nPrintChar As Double
        Dim nPrintCharRib As Double
        Dim nLF As Double
        Dim nInsDoc As Double
        Dim nCoverOpen As Double
        Dim nPaperJam As Double
        Dim nFrontScan As Double
        Dim nBackScan As Double
        Dim tFrontScan As Double
        Dim tBackScan As Double
        Dim nHourOn As Double
        Dim nHourStandBy As Double
        Dim nPowerOn As Double
        Dim nRdMicrCMC7 As Double
        Dim nRdMicrE13B As Double
        Dim nWrRdHMagn As Double
        Dim nWrRdVMagn As Double
        ''' <summary>
        ''' Declared without a size, so it must be ReDim'ed before any element is written.
        ''' </summary>
        Dim Version() As Byte
    End Structure

    ''' <summary>
    ''' Prefixed directly to the INI file name in GetPortSettings, so it must end with a path
    ''' separator.
    ''' </summary>
    Public MyPath As String
    Public MyMaintMem As T_MAINT_MEM

    Public Const ERROR_SUCCESS As Short = 0
    ''' <summary>
    ''' Edit-control message that sets the character shown in place of typed text; it is sent
    ''' through SendMessage with the character in wParam.
    ''' </summary>
    Public Const EM_SETPASSWORDCHAR As Integer = &HCC
    Declare Function SendMessage Lib "user32.dll" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal Msg As UInt32, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
End Module
