' Gathers the program's shared declarations: Windows constants and interop structures, Declare
' bindings into kernel32, user32, shell32 and advapi32, bindings into the pr2w32.dll printer
' driver, and a few module-level variables that other code reads and writes. Callers use these in
' fixed chains. One loads a library into hLangLibInst and pulls resources from it. Another opens
' the process token and looks up a privilege before rebooting. Structures whose first field is a
' size must have it set before they are passed to Windows. Being a Module, every member is
' reachable unqualified from anywhere in the project.
Option Strict Off
Option Explicit On
Module PublicVar
	
	''' <summary>
	''' Windows primary language IDs. A LANGID such as GetUserDefaultUILanguage returns keeps the
	''' primary language in its low 10 bits, so &amp;H410 And &amp;H3FF gives &amp;H10, which
	''' matches LANG_ITALIAN.
	''' </summary>
	Public Const LANG_ENGLISH As Integer = 9
	Public Const LANG_ITALIAN As Integer = &H10
	

	
    'High=Adjust Section
    
    Private Const DIFFERENCE As Short = 11
    
    'Each lang has a different Adjust value to work with other lang of
    'this same group.
	
	Public MyPath As String
	
	''' <summary>
	''' Registry access rights are combined with Or when a key is opened. REG_SZ and REG_DWORD tell
	''' whether a value holds a string or a 32-bit number.
	''' </summary>
	Public Const KEY_QUERY_VALUE As Integer = 1
	Public Const KEY_SET_VALUE As Integer = 2
	
	Public Const REG_OPTION_NON_VOLATILE As Short = 0
	Public Const REG_SZ As Short = 1
	Public Const REG_DWORD As Short = 4
	
	Public Const ERROR_SUCCESS As Short = 0
	
	''' <summary>
	''' Win32 returns ERROR_MORE_DATA when the caller's buffer is too small for the value, so the
	''' read has to be repeated with a larger buffer.
	''' </summary>
	Public Const ERROR_MORE_DATA As Short = 234
	Public Const ERROR_BADKEY As Short = 1010
	
	''' <summary>
	''' Predefined root key handle. Its high bit is set, so the Integer is negative.
	''' </summary>
	Public Const HKEY_LOCAL_MACHINE As Integer = &H80000002
	
	Public Const ERROR_BAD_FORMAT As Short = 11
	
	''' <summary>
	''' ShellExecute reports failure with a return value of 32 or less, and these codes, with
	''' ERROR_BAD_FORMAT, name the failure. Any value above 32 means the launch succeeded.
	''' </summary>
	Public Const SE_ERR_FNF As Short = 2
	Public Const SE_ERR_PNF As Short = 3
	Public Const SE_ERR_ACCESSDENIED As Short = 5
	Public Const SE_ERR_OOM As Short = 8
	Public Const SE_ERR_DLLNOTFOUND As Short = 32
	Public Const SE_ERR_SHARE As Short = 26
	Public Const SE_ERR_ASSOCINCOMPLETE As Short = 27
	Public Const SE_ERR_DDETIMEOUT As Short = 28
	Public Const SE_ERR_DDEFAIL As Short = 29
	Public Const SE_ERR_DDEBUSY As Short = 30
	Public Const SE_ERR_NOASSOC As Short = 31
	
	Public Const VER_PLATFORM_WIN32_NT As Short = 2
	Public Const VER_PLATFORM_WIN32_WINDOWS As Short = 1
	Public Const VER_PLATFORM_WIN32s As Short = 0
	
	Public Const NORMAL_PRIORITY_CLASS As Integer = &H20
	''' <summary>
	''' Results of WaitForSingleObject. WAIT_OBJECT_0 means the handle was signalled, for example a
	''' process has ended. WAIT_ABANDONED = 0 + 128 = 128 means an abandoned mutex. WAIT_TIMEOUT
	''' means dwMilliseconds ran out first.
	''' </summary>
	Public Const WAIT_OBJECT_0 As Decimal = 0
	Public Const WAIT_ABANDONED As Decimal = WAIT_OBJECT_0 + 128
	Public Const STATUS_WAIT_0 As Integer = &H0
	Public Const STATUS_ABANDONED_WAIT_0 As Integer = &H80
	'NT only
	Public Const STATUS_TIMEOUT As Integer = &H102
	Public Const STATUS_USER_APC As Integer = &HC0
	Public Const WAIT_TIMEOUT As Integer = STATUS_TIMEOUT
	Public Const WAIT_IO_COMPLETION As Integer = STATUS_USER_APC
	
	''' <summary>
	''' Insert-after values and placement flags for windows. The flags combine with Or, so
	''' SWP_NOSIZE Or SWP_NOMOVE = 3 keeps size and position while only the z-order changes.
	''' </summary>
	Public Const HWND_TOPMOST As Short = -1
	Public Const HWND_NOTOPMOST As Short = -2
	
	Public Const SWP_NOSIZE As Integer = &H1
	Public Const SWP_NOMOVE As Integer = &H2
	Public Const SWP_SHOWWINDOW As Integer = &H40
	Public Const SWP_HIDEWINDOW As Integer = &H80
	
	Public Const ANYSIZE_ARRAY As Short = 1
	
	''' <summary>
	''' TOKEN_ADJUST_PRIVILEGES Or TOKEN_QUERY = &amp;H28 is the access mask for opening the process
	''' token. SE_PRIVILEGE_ENABLED goes into LUID_AND_ATTRIBUTES.Attributes to switch a privilege
	''' on.
	''' </summary>
	Public Const TOKEN_ADJUST_PRIVILEGES As Integer = &H20
	Public Const TOKEN_QUERY As Integer = &H8
	Public Const SE_PRIVILEGE_ENABLED As Integer = &H2
	
	Public Const EWX_REBOOT As Short = 2
	Public Const SW_SHOWNORMAL As Short = 1
	


    ''' <summary>
    ''' Locally unique identifier that LookupPrivilegeValue fills in for a privilege name.
    ''' </summary>
    Public Structure LUID
		Dim LowPart As Integer
		Dim HighPart As Integer
	End Structure
    Public Structure LUID_AND_ATTRIBUTES
		Dim pLuid As LUID
		Dim Attributes As Integer
	End Structure
    Public Structure TOKEN_PRIVILEGES
        Dim PrivilegeCount As Integer
        ''' <summary>
        ''' VBFixedArray(1) gives bounds 0 to 1, which is two elements. The array is Nothing in a
        ''' new structure until Initialize runs, so call Initialize before filling Privileges.
        ''' </summary>
        <VBFixedArray(ANYSIZE_ARRAY)> Dim Privileges() As LUID_AND_ATTRIBUTES
        Public Sub Initialize()
            ReDim Privileges(ANYSIZE_ARRAY)
        End Sub
    End Structure
    
	
    ''' <summary>
    ''' Values rise with the OS generation, so ordered comparisons such as &gt;= OS_W2K work.
    ''' OS_UNKNOWN stays below all of them.
    ''' </summary>
    Public Enum OS_VERSION
        OS_UNKNOWN = -1
        OS_W32 = 0
        OS_W95 = 1
        OS_W98 = 2
        OS_WME = 3
        OS_WNT = 4
        OS_W2K = 5
        OS_WXP = 6
    End Enum
    Public Structure OSVERSIONINFO
        ''' <summary>
        ''' Set this to the structure's marshalled size before calling GetVersionEx, which fails
        ''' otherwise. Afterwards dwPlatformId can be compared with the VER_PLATFORM_ constants.
        ''' </summary>
        Dim dwOSVersionInfoSize As Integer
        Dim dwMajorVersion As Integer
        Dim dwMinorVersion As Integer
        Dim dwBuildNumber As Integer
        Dim dwPlatformId As Integer
        <VBFixedString(128), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=128)> Dim szCSDVersion() As Char
    End Structure
    

    Public Structure POINTAPI
		Dim X As Integer
		Dim Y As Integer
	End Structure
    
	
    ''' <summary>
    ''' CreateProcessA fills this in. hProcess can be waited on with WaitForSingleObject, and both
    ''' handles need CloseHandle once they are no longer used.
    ''' </summary>
    Structure PROCESS_INFORMATION
		Dim hProcess As Integer
		Dim hThread As Integer
		Dim dwProcessID As Integer
		Dim dwThreadId As Integer
	End Structure
	
    Public Structure STARTUPINFO
        ''' <summary>
        ''' cb must hold the structure size before STARTUPINFO is passed to CreateProcessA.
        ''' </summary>
        Dim cb As Integer
        Dim lpReserved As String
        Dim lpDesktop As String
        Dim lpTitle As String
        Dim dwX As Integer
        Dim dwY As Integer
        Dim dwXSize As Integer
        Dim dwYSize As Integer
        Dim dwXCountChars As Integer
        Dim dwYCountChars As Integer
        Dim dwFillAttribute As Integer
        Dim dwFlags As Integer
        Dim wShowWindow As Short
        Dim cbReserved2 As Short
        Dim lpReserved2 As Integer
        Dim hStdInput As Integer
        Dim hStdOutput As Integer
        Dim hStdError As Integer
    End Structure
    
    Public Enum RES_TYPES
        RT_FIRST = 1
        RT_CURSOR = 1
        RT_BITMAP = 2
        RT_ICON = 3
        RT_MENU = 4
        RT_DIALOG = 5
        RT_STRING = 6
        RT_FONTDIR = 7
        RT_FONT = 8
        RT_ACCELERATOR = 9
        RT_RCDATA = 10
        RT_MESSAGETABLE = 11
        RT_GROUP_CURSOR = 12
        RT_GROUP_ICON = 14
        RT_VERSION = 16
        RT_LAST = 16
    End Enum
	
	''' <summary>
	''' Module handle returned by LoadLibrary, used by FindResource, LoadResource and
	''' SizeofResource. The pointer from LockResource stays valid only while the library is loaded,
	''' so copy the data out before FreeLibrary.
	''' </summary>
	Public hLangLibInst As IntPtr
	
	Public TwainWndFound As Boolean
	
	Public UserPrimaryLangID As Short
	
	''' <summary>
	''' T_open is passed ByRef to DrvOpenSilent together with a T_open_out, so the driver can read
	''' from and write back into both structures.
	''' </summary>
	Public Structure T_open
		Dim baud As Short
        Dim Parity As Byte
        Dim data As Byte
        Dim stop_Renamed As Byte
        Dim mode As Byte
	End Structure
    Public Structure T_open_out
        Dim typ As Integer
        Dim dev As Integer
        Dim optp As Integer
        Dim opts As Integer
        Dim cheq As Integer
        Dim pry As Integer
        Dim strip As Integer
        Dim align As Integer
    End Structure


    Public Structure t_bufr
        Dim ll As Integer
        ''' <summary>
        ''' The 2100-char array is marshalled inline, which gives the structure a fixed size that
        ''' PrtGetstatus can write into.
        ''' </summary>
        <VBFixedString(2100), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=2100)> Dim Buf() As Char
    End Structure

    ''' <summary>
    ''' Fills lpszReturnBuffer with section names, each ended by a null, and ends the list with a
    ''' second null. The string must be pre-sized, and a return of nSize - 2 means it was too short.
    ''' </summary>
    Public Declare Function GetPrivateProfileSectionNames Lib "kernel32.dll" Alias "GetPrivateProfileSectionNamesA" (ByVal lpszReturnBuffer As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' ByVal String buffers are written in place, so lpReturnedString must already hold nSize
    ''' characters. The return value is the count copied, not counting the trailing null.
    ''' </summary>
    Public Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Public Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Public Declare Function GetPrivateProfileInt Lib "kernel32" Alias "GetPrivateProfileIntA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal nDefault As Integer, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' These take raw pointers as Integer. StrLen measures the ANSI string at lpString so StrCpy
    ''' can copy it into a VB string already sized to that length.
    ''' </summary>
    Public Declare Function StrLen Lib "kernel32" Alias "lstrlenA" (ByVal lpString As Integer) As Integer
    Public Declare Function StrCpy Lib "kernel32" Alias "lstrcpyA" (ByVal lpString1 As String, ByVal lpString2 As Integer) As Integer

	''' <summary>
	''' Copies at most iMaxLength - 1 characters plus a null from a raw pointer, such as the one
	''' LockResource returns.
	''' </summary>
	Public Declare Function lstrcpyn Lib "kernel32" Alias "lstrcpynA" (ByVal lpString1 As String, ByVal lpString2 As IntPtr, ByVal iMaxLength As Integer) As IntPtr
    Public Declare Function LoadLibrary Lib "kernel32" Alias "LoadLibraryA" (ByVal lpLibFileName As String) As IntPtr
    Public Declare Function FreeLibrary Lib "kernel32" (ByVal hLibModule As IntPtr) As Integer
    Public Declare Function FindResource Lib "kernel32" Alias "FindResourceA" (ByVal hInstance As IntPtr, ByVal lpName As String, ByVal lpType As String) As IntPtr
    Public Declare Function LoadResource Lib "kernel32" (ByVal hInstance As IntPtr, ByVal hResInfo As IntPtr) As IntPtr
    Public Declare Function LockResource Lib "kernel32" (ByVal hResData As IntPtr) As IntPtr
    Public Declare Function SizeofResource Lib "kernel32" (ByVal hInstance As IntPtr, ByVal hResInfo As IntPtr) As Integer
    Public Declare Function EnumResourceNames Lib "kernel32" Alias "EnumResourceNamesA" (ByVal hModule As Integer, ByVal lpType As PublicVar.RES_TYPES, ByVal lpEnumFunc As Integer, ByVal lParam As Integer) As Integer
    Public Declare Function EnumResourceTypes Lib "kernel32" Alias "EnumResourceTypesA" (ByVal hModule As Integer, ByVal lpEnumFunc As Integer, ByVal lParam As Integer) As Integer
	Public Declare Function GetUserDefaultUILanguage Lib "kernel32" () As Short
    Public Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpParameters As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
    Public Declare Function GetVersionEx Lib "kernel32" Alias "GetVersionExA" (ByRef lpVersionInformation As OSVERSIONINFO) As Integer
	''' <summary>
	''' All three driver calls take the same cha string first. Their structures go ByRef so the
	''' driver can write results back into them.
	''' </summary>
	Public Declare Function DrvOpenSilent Lib "pr2w32.dll" (ByVal cha As String, ByRef ope As PublicVar.T_open, ByRef out As PublicVar.T_open_out) As Short
	Public Declare Function DrvCloseAndRestoreMode Lib "pr2w32.dll" (ByVal cha As String) As Short
	Public Declare Function PrtGetstatus Lib "pr2w32.dll" (ByVal cha As String, ByRef Buf As PublicVar.t_bufr) As Short
	Public Declare Function WaitForSingleObject Lib "kernel32" (ByVal hHandle As Integer, ByVal dwMilliseconds As Integer) As Integer
	Public Declare Function CreateProcessA Lib "kernel32" (<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpApplicationName As String, ByVal lpCommandLine As String, ByVal lpProcessAttributes As Integer, ByVal lpThreadAttributes As Integer, ByVal bInheritHandles As Integer, ByVal dwCreationFlags As Integer, ByVal lpEnvironment As Integer, ByVal lpCurrentDirectory As String, ByRef lpStartupInfo As PublicVar.STARTUPINFO, ByRef lpProcessInformation As PublicVar.PROCESS_INFORMATION) As Integer
	Public Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer
	Public Declare Function IsWindowEnabled Lib "user32" (ByVal hwnd As Integer) As Integer
	''' <summary>
	''' Calls the delegate for each top-level window of the thread until it returns False. lParam is
	''' passed through to each call unchanged.
	''' </summary>
	Public Declare Function EnumThreadWindows Lib "user32" (ByVal dwThreadId As Integer, ByVal lpfn As PublicFunc.EnumThreadDelegate, ByVal lParam As Integer) As Integer
	Public Declare Function GetForegroundWindow Lib "user32" () As Integer
	Public Declare Function WindowFromPoint Lib "user32" (ByVal xPoint As Integer, ByVal yPoint As Integer) As Integer
	''' <summary>
	''' Fills a POINTAPI in screen coordinates, the form WindowFromPoint expects.
	''' </summary>
	Public Declare Function GetCursorPos Lib "user32" (ByRef lpPoint As PublicVar.POINTAPI) As Integer
	Public Declare Function GetCurrentProcess Lib "kernel32" () As Integer
	Public Declare Function OpenProcessToken Lib "advapi32.dll" (ByVal ProcessHandle As Integer, ByVal DesiredAccess As Integer, ByRef TokenHandle As Integer) As Integer
	Public Declare Function LookupPrivilegeValue Lib "advapi32.dll" Alias "LookupPrivilegeValueA" (<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpSystemName As String, ByVal lpName As String, ByRef lpLuid As PublicVar.LUID) As Integer
	''' <summary>
	''' A reboot through EWX_REBOOT needs the shutdown privilege enabled in the process token first,
	''' which is why the token constants and LookupPrivilegeValue sit alongside this call.
	''' </summary>
	Public Declare Function ExitWindowsEx Lib "user32" (ByVal uFlags As Integer, ByVal dwReserved As Integer) As Integer
	
End Module
