Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports Microsoft.Win32
Module PublicFunc
    '==========================================================================================================
    ' Purpose:    Add custom resource manually for extraction by the Compiler
    '
    ' Arguments:  ResourceName = Literal name of custom resource
    '
    ' Returns:    Specified custom resource in string form
    '==========================================================================================================
    Public Function GetCustomResource(ByRef ResourceName As String) As String
        ' Stays empty on every failure path below. Callers get "" both for a missing resource and
        ' for any failed API step, after a message naming the step and the last DLL error.
        Dim ResourceData As String = ""
        Dim hResourceInfo As IntPtr
        Dim hResourceLoad As IntPtr
        Dim hResourceLoc As IntPtr
        Dim hMemory As IntPtr
        Dim ResourceSize As Integer

        'Search and find a resource in a specified Win32 module.
        hResourceInfo = PublicVar.FindResource(PublicVar.hLangLibInst, ResourceName, "CUSTOM")
        ' Zero means the language library holds no resource of that name under type "CUSTOM".
        If hResourceInfo = IntPtr.Zero Then
            ShowMsg("Error " & Err.LastDllError & " finding resource.", My.Forms.frmStart)
            Return ResourceData
        End If

        'Load the specified Win32 resource.
        'A resource in the loaded module will be checked first unless an alternate module is specified.
        hResourceLoad = PublicVar.LoadResource(PublicVar.hLangLibInst, hResourceInfo)
        If hResourceLoad = IntPtr.Zero Then
            ShowMsg("Error " & Err.LastDllError & " loading resource.", My.Forms.frmStart)
            Return ResourceData
        End If

        'Retrieve a pointer to the global memory block containing the specified Win32 resource data.
        hResourceLoc = PublicVar.LockResource(hResourceLoad)
        If hResourceLoc = IntPtr.Zero Then
            ShowMsg("Error " & Err.LastDllError & " locking resource.", My.Forms.frmStart)
            Return ResourceData
        End If

        'Get the size (length) in bytes of the resource.
        ResourceSize = PublicVar.SizeofResource(PublicVar.hLangLibInst, hResourceInfo)
        If ResourceSize = 0 Then
            ShowMsg("Error " & Err.LastDllError & " getting size of resource.", My.Forms.frmStart)
            Return ResourceData
        End If

        'Retrieve the data from the resource.
        ResourceData = Space(ResourceSize)
        hMemory = PublicVar.lstrcpyn(ResourceData, hResourceLoc, ResourceSize + 1)
        If hMemory = IntPtr.Zero Then
            ShowMsg("Error " & Err.LastDllError & " copying resource data.", My.Forms.frmStart)
        End If
        Return ResourceData
    End Function

    '=======================================================================================================
    'Purpose:    Allow common procedure for all forms when displaying messages to the User.
    '            Passes both the string message to be displayed as well as the form that initiates
    '            the error message.  This allows procedure to invoke that form's help file.
    '            By passing MsgStyle, an additional button (e.g. vbAbortRetryIgnore, etc) may be specified 
    '            on the frmMsg form.
    'Arguments: Msg = String message to be displayed to the User
    '           OwnerForm = Form that wishes to display the Msg
    '           MsgStyle = Optional styles to control the dipslay of buttons/icons in the frmMsg
    '              form (e.g. vb_YesNo, VB_Critical)
    'Returns:   Which button (int) preessed
    '=======================================================================================================
    Public Function ShowMsg(ByRef Msg As String, ByRef OwnerForm As System.Windows.Forms.Form, Optional ByRef MsgStyle As MsgBoxStyle = MsgBoxStyle.OkOnly) As MsgBoxResult
        Dim msgForm As frmMsg

        ' A fresh frmMsg per call keeps one message's style and result out of the next.
        msgForm = New frmMsg()
        msgForm.MsgStyle = MsgStyle
        msgForm.Msg = Msg
        ' Shown modally, so MsgResult is read only after the user has closed
        ' it.
        Compatibility.VB6.ShowForm(msgForm, Compatibility.VB6.FormShowConstants.Modal, OwnerForm)
        ShowMsg = msgForm.MsgResult
        msgForm = Nothing
    End Function

    ' Find Twain Window (used in frmTwain)
    Public Function EnumThreadWndProc(ByVal hWnd As IntPtr, ByVal lParam As Integer) As Integer
        If hWnd = CType(PublicVar.GetForegroundWindow(), IntPtr) Then
            PublicVar.TwainWndFound = True
        End If

        ' Returning nonzero tells the enumeration to go on through the remaining thread windows.
        EnumThreadWndProc = 1
    End Function
    Delegate Function EnumThreadDelegate(ByVal hWnd As IntPtr, ByVal lParam As Integer) As Integer

    Public Function EnableShutdownPrivledges() As Boolean
        Dim hProcess As Integer
        Dim hToken As Integer
        Dim LocalUid As PublicVar.LUID
        Dim PrevTokenPriv As PublicVar.TOKEN_PRIVILEGES

        ' Each failed step shows its own message box and leaves the result False.
        EnableShutdownPrivledges = False
        hProcess = PublicVar.GetCurrentProcess() 'initialize our pseudo handle to our current process

        If hProcess Then 'got a good handle?
            ' TOKEN_ADJUST_PRIVILEGES is the access needed to change the token's privileges.
            If PublicVar.OpenProcessToken(hProcess, PublicVar.TOKEN_ADJUST_PRIVILEGES, hToken) Then 'opening our token was successful
                ' A null system name looks the privilege up on the local machine.
                If PublicVar.LookupPrivilegeValue(vbNullString, "SeShutdownPrivilege", LocalUid) Then  'get the locally unique id
                    With PrevTokenPriv
                        .Initialize()
                        .PrivilegeCount = 1
                        .Privileges(0).pLuid = LocalUid  'add shutdown privileges
                        .Privileges(0).Attributes = PublicVar.SE_PRIVILEGE_ENABLED
                        EnableShutdownPrivledges = True
                    End With
                Else
                    MsgBox("LookupPrivilegeValue failed.")
                End If
            Else
                MsgBox("OpenProcessToken failed.")
            End If
        Else
            MsgBox("GetCurrentProcess failed.")
        End If
    End Function

    Public Function OSVersion() As PublicVar.OS_VERSION
        Dim version As PublicVar.OS_VERSION = PublicVar.OS_VERSION.OS_UNKNOWN
        Dim vi As PublicVar.OSVERSIONINFO
        ' GetVersionEx rejects the structure unless its size field is set first.
        vi.dwOSVersionInfoSize = Len(vi)
        If PublicVar.GetVersionEx(vi) Then
            ' Platform 1 is the 9x family, told apart by minor version. Platform 2 is NT, told
            ' apart by major and minor version.
            If vi.dwPlatformId = PublicVar.VER_PLATFORM_WIN32s Then
                version = PublicVar.OS_VERSION.OS_W32
            ElseIf vi.dwPlatformId = PublicVar.VER_PLATFORM_WIN32_WINDOWS And vi.dwMinorVersion = 0 Then
                version = PublicVar.OS_VERSION.OS_W95
            ElseIf vi.dwPlatformId = PublicVar.VER_PLATFORM_WIN32_WINDOWS And vi.dwMinorVersion = 10 Then
                version = PublicVar.OS_VERSION.OS_W98
            ElseIf vi.dwPlatformId = PublicVar.VER_PLATFORM_WIN32_WINDOWS And vi.dwMinorVersion = 90 Then
                version = PublicVar.OS_VERSION.OS_WME
            ElseIf vi.dwPlatformId = PublicVar.VER_PLATFORM_WIN32_NT And vi.dwMajorVersion < 5 Then
                version = PublicVar.OS_VERSION.OS_WNT
            ElseIf vi.dwPlatformId = PublicVar.VER_PLATFORM_WIN32_NT And vi.dwMajorVersion = 5 And vi.dwMinorVersion = 0 Then
                version = PublicVar.OS_VERSION.OS_W2K
            ElseIf vi.dwPlatformId = PublicVar.VER_PLATFORM_WIN32_NT And vi.dwMajorVersion = 5 And vi.dwMinorVersion = 1 Then
                version = PublicVar.OS_VERSION.OS_WXP
            End If
        End If
        ' Anything not matched above, such as NT 6.1 or 5.2, stays OS_UNKNOWN, as does a failed
        ' GetVersionEx call.
        Return version
    End Function

End Module
