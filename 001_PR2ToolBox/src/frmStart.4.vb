' Handlers for the start form's icon menu, its port settings panel and its device detection timer.
' Clicking an enabled icon does one of four things: it opens a document, switches panels, fills
' the port panel from the application INI, or reads an install folder from the toolkit INI and
' runs a tool as a child process. While the tool runs, the form waits for it to exit and hides
' once the tool's window appears. GetPortSettings reads the "PORT SETTING" values and is shared by
' the port panel and the detection timer, which opens the configured port silently and enables or
' greys the Scan2File and Settings icons. tmrDevDetectionPrevEn carries the timer's enabled state
' across a tool launch so it can be put back afterwards.
#Region "Imports"
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.VisualBasic.CompilerServices
Imports System
Imports System.Runtime.InteropServices
Imports System.Security
Imports System.Threading
#End Region

Partial Friend Class frmStart
    Inherits System.Windows.Forms.Form

#Region "Menu_Icon_MouseMove"
    ''' <summary>
    ''' Each icon's Tag picks the action. Cases that end in Exit Sub act in place, and the rest only
    ''' set seldir (folder with trailing backslash) and Path (executable name) for the shared launch
    ''' code after the Select.
    ''' </summary>
    Private Sub picIcon_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picIcon.Click

        Dim Index As Short = picIcon.GetIndex(eventSender)
        Dim Path As String
        Dim CmdStr As String
        Dim rc As Integer
        Dim bufr As String
        Dim rdo As RadioButton
        Dim SelPort As String
        Dim TBComBaudrate As Integer
        Dim TBComParity As String
        Dim TBComSize As Integer
        Dim TBComStop As Integer
        Dim Proces As PROCESS_INFORMATION
        Dim StartInfo As STARTUPINFO
        Dim IPAddress As String
        Dim seldir As String
        Dim file As String
        Dim section As String
        Dim key As String

        ' Clicks on disabled icons do nothing at all, so the Tag is never looked at.
        If PicIconInfo(Index).Enabled_Renamed = True Then
            Select Case picIcon(Index).Tag
                Case "PRG_MANUAL" 'Program Guide
                    LaunchApp(MyPath & "PrgMan.pdf")
                    Exit Sub
                Case "SCAN_PRG_MAN" 'Scanner Program Manual
                    LaunchApp(MyPath & "PrgManScan.pdf")
                    Exit Sub
                Case "USER_MANUAL" 'User Manual
                    LaunchApp(MyPath & "UserMan.pdf")
                    Exit Sub
                Case "RES_KIT" 'Resource Kit
                    picLayer4.Visible = True
                    picLayer1.Visible = False
                    Exit Sub
                Case "SETUP"
                    seldir = VB.Space(200)
                    file = "COMPONENTS"
                    section = "ResourceKitInstallPath"
                    key = ""
                    ' The call copies the value into the 200-space buffer and returns how many
                    ' characters it wrote. Because the default is empty, a missing key returns 0
                    ' and takes the error branch.
                    rc = GetPrivateProfileString(file, section, key, seldir, Len(seldir), InstallToolkitINIPath)
                    If rc > 0 Then
                        ' The buffer is cut to the returned length before the subfolder is added.
                        ' For example, a value "C:\Kit" gives rc = 6, and seldir becomes
                        ' "C:\Kit\Setup+\".
                        seldir = VB.Left(seldir, rc)
                        seldir = seldir & "\Setup+\"
                        Path = "Set_up.exe"
                    Else
                        key = "KeyName " & Chr(34) & "ResourceKitInstallPath" & Chr(34) & " error."
                        PublicFunc.ShowMsg(key, Me, MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                Case "MACRO" 'Macro
                    seldir = VB.Space(200)
                    section = "COMPONENTS"
                    file = "ResourceKitInstallPath"
                    key = ""
                    ' Same ResourceKitInstallPath lookup as the SETUP case; only the subfolder and
                    ' executable differ.
                    rc = GetPrivateProfileString(section, file, key, seldir, Len(seldir), InstallToolkitINIPath)
                    If rc > 0 Then
                        seldir = VB.Left(seldir, rc)
                        seldir = seldir & "\Macro\"
                        Path = "macro.exe"
                    Else
                        key = "KeyName " & Chr(34) & "ResourceKitInstallPath" & Chr(34) & " error."
                        PublicFunc.ShowMsg(key, Me, MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                Case "MAINT" 'Maintenance Tool
                    seldir = VB.Space(200)
                    section = "COMPONENTS"
                    file = "ResourceKitInstallPath"
                    key = ""
                    rc = GetPrivateProfileString(section, file, key, seldir, Len(seldir), InstallToolkitINIPath)
                    If rc > 0 Then
                        seldir = VB.Left(seldir, rc)
                        seldir = seldir & "\MAINT\"
                        Path = "PR2MaintTool.exe"
                    Else
                        key = "KeyName " & Chr(34) & "ResourceKitInstallPath" & Chr(34) & " error."
                        PublicFunc.ShowMsg(key, Me, MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                Case "PRINTER_FW" 'Printer Flash
                    seldir = VB.Space(200)
                    section = "COMPONENTS"
                    file = "ResourceKitInstallPath"
                    key = ""
                    rc = GetPrivateProfileString(section, file, key, seldir, Len(seldir), InstallToolkitINIPath)
                    If rc > 0 Then
                        seldir = VB.Left(seldir, rc)
                        seldir = seldir & "\Flash\"
                        Path = "FLASH.exe"
                    Else
                        key = "KeyName " & Chr(34) & "ResourceKitInstallPath" & Chr(34) & " error."
                        PublicFunc.ShowMsg(key, Me, MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                Case "MICR_FW" 'Micr Flash
                    seldir = VB.Space(200)
                    section = "COMPONENTS"
                    file = "ResourceKitInstallPath"
                    key = ""
                    rc = GetPrivateProfileString(section, file, key, seldir, Len(seldir), InstallToolkitINIPath)
                    If rc > 0 Then
                        seldir = VB.Left(seldir, rc)
                        seldir = seldir & "\Flash_micr\"
                        Path = "FLASH_MICR.exe"
                    Else
                        key = "KeyName " & Chr(34) & "ResourceKitInstallPath" & Chr(34) & " error."
                        PublicFunc.ShowMsg(key, Me, MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                Case "DEMO"
                    seldir = VB.Space(200)
                    section = "COMPONENTS"
                    ' This case reads its own DemoInstallPath key, and the tool sits directly in
                    ' that folder with no subfolder added.
                    file = "DemoInstallPath"
                    key = ""
                    rc = GetPrivateProfileString(section, file, key, seldir, Len(seldir), InstallToolkitINIPath)
                    If rc > 0 Then
                        seldir = VB.Left(seldir, rc)
                        seldir = seldir & "\"
                        Path = "PR2Demo.exe"
                    Else
                        key = "KeyName " & Chr(34) & "DemoInstallPath" & Chr(34) & " error."
                        PublicFunc.ShowMsg(key, Me, MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If

                Case "SCAN_TO_FILE" 'Scan to File
                    seldir = VB.Space(200)
                    section = "COMPONENTS"
                    file = "Scan2FileInstallPath"
                    key = ""
                    rc = GetPrivateProfileString(section, file, key, seldir, Len(seldir), InstallToolkitINIPath)
                    If rc > 0 Then
                        seldir = VB.Left(seldir, rc)
                        seldir = seldir & "\"
                        Path = "Scan2File.exe"
                    Else
                        key = "KeyName " & Chr(34) & "Scan2FileInstallPath" & Chr(34) & " error."
                        PublicFunc.ShowMsg(key, Me, MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                Case "SETTINGS"
                    key = "UpdateProfileList error."
                    PublicFunc.ShowMsg(key, Me, MsgBoxStyle.OkOnly)
                    Exit Sub
                Case "PRINTER_PORT"
                    ' The detection timer's state is saved and the timer stopped while the port
                    ' panel is shown, so a detection tick cannot run over the settings being
                    ' edited.
                    tmrDevDetectionPrevEn = tmrDevDetection.Enabled
                    tmrDevDetection.Enabled = False
                    lblDevState.Enabled = False
                    Call GetPortSettings(SelPort, TBComBaudrate, TBComParity, TBComSize, TBComStop)
                    ' A saved port such as "USB001" does not match any radio text, so any port
                    ' starting with "USB" selects the button labelled "USB".
                    If VB.Left(SelPort, 3) <> "USB" Then
                        For Each rdo In Port
                            If rdo.Text = SelPort Then
                                rdo.Checked = True
                                Exit For
                            End If
                        Next rdo
                    Else
                        For Each rdo In Port
                            If rdo.Text = "USB" Then
                                rdo.Checked = True
                            End If
                        Next rdo
                    End If
                    If SelPort = "LAN" Then
                        IPAddress = VB.Space(128)
                        section = "LAN_SETTING"
                        file = "TCP_ADDR"
                        key = ""
                        ' The LAN address and port come from the "LAN_SETTING" section of the
                        ' application's own INI.
                        rc = GetPrivateProfileString(section, file, key, IPAddress, Len(IPAddress), MyPath & My.Application.Info.AssemblyName & ".INI")
                        If rc > 0 Then
                            IPAddress = VB.Left(IPAddress, rc)
                        End If
                        txtIPAddress.Text = IPAddress
                        IPAddress = VB.Space(128)
                        section = "LAN_SETTING"
                        file = "TCP_PORT"
                        ' The default "9100" is returned when TCP_PORT is missing, so the port box
                        ' is then filled with 9100.
                        key = "9100"
                        rc = GetPrivateProfileString(section, file, key, IPAddress, Len(IPAddress), MyPath & My.Application.Info.AssemblyName & ".INI")
                        If rc > 0 Then
                            IPAddress = VB.Left(IPAddress, rc)
                        End If
                        txtLANPort.Text = IPAddress
                    End If
                    ' Radio texts must convert with CInt. If no button matches the saved rate, the
                    ' earlier selection stays.
                    For Each rdo In BaudRate
                        If CInt(rdo.Text) = TBComBaudrate Then
                            rdo.Checked = True
                            Exit For
                        End If
                    Next rdo
                    For Each rdo In Parity
                        ' Parity is matched on the radio's Tag (for example "N"), not on its
                        ' visible text.
                        If rdo.Tag = TBComParity Then
                            rdo.Checked = True
                            Exit For
                        End If
                    Next rdo
                    For Each rdo In DataBit
                        If CInt(rdo.Text) = TBComSize Then
                            rdo.Checked = True
                            Exit For
                        End If
                    Next rdo
                    For Each rdo In StopBit
                        If CInt(rdo.Text) = TBComStop Then
                            rdo.Checked = True
                            Exit For
                        End If
                    Next rdo
                    If OSVersion() = OS_VERSION.OS_WXP Then
                        bufr = "SYSTEM\CurrentControlSet\Services\Parport\Parameters\"
                    Else
                        bufr = "SYSTEM\CurrentControlSet\Services\Parallel\Parameters\"
                    End If
                    ' chkECPPrevVal records the starting check state so a later change can be
                    ' compared against it.
                    chkECP.CheckState = System.Windows.Forms.CheckState.Checked
                    chkECPPrevVal = chkECP.CheckState
                    ' Apply is disabled only after the radios are set, because checking them above
                    ' raises CheckedChanged, which enables Apply.
                    cmdApply.Enabled = False
                    picLayer3.Visible = True
                    picLayer1.Visible = False
                    Exit Sub
            End Select
            ' The timer is stopped for the whole time the child tool runs and is put back in its
            ' former state once it exits.
            tmrDevDetectionPrevEn = tmrDevDetection.Enabled
            tmrDevDetection.Enabled = False
            ' STARTUPINFO.cb must hold the structure size before CreateProcessA is called.
            StartInfo.cb = Len(StartInfo)
            ' The path is quoted so spaces in the install folder survive. For example,
            ' "C:\Kit\Macro\" and "macro.exe" give "C:\Kit\Macro\macro.exe" /tb, with the /tb
            ' switch outside the quotes.
            CmdStr = Chr(34) & seldir & Path & Chr(34) & " /tb"
            ' It runs at NORMAL_PRIORITY_CLASS, and handles are not inherited. The tool's own
            ' folder is its working directory, so it can find files beside itself.
            rc = CreateProcessA(vbNullString, CmdStr, 0, 0, 0, NORMAL_PRIORITY_CLASS, 0&, seldir, StartInfo, Proces)
            If rc Then
                TwainWndFound = False
                ' The form polls until the child exits, pumping messages so it stays responsive.
                ' Until the window is found, each pass enumerates the child's main thread windows.
                Do
                    If TwainWndFound = False Then
                        ' EnumThreadWndProc is the callback that sets TwainWndFound. Once it has
                        ' been set, the enumeration stops and the form hides until the tool ends.
                        EnumThreadWindows(Proces.dwThreadId, AddressOf EnumThreadWndProc, 0)
                        If TwainWndFound Then
                            Me.Hide()
                        End If
                    End If
                    Application.DoEvents()
                    ' A 100 ms wait returns WAIT_TIMEOUT while the process is still alive, and any
                    ' other result ends the loop.
                    rc = WaitForSingleObject(Proces.hProcess, 100)
                Loop Until rc <> WAIT_TIMEOUT
                Me.Show()
                tmrDevDetection.Enabled = tmrDevDetectionPrevEn
                ' Both handles from CreateProcessA belong to this code and are closed once the
                ' process has ended.
                CloseHandle(Proces.hThread)
                CloseHandle(Proces.hProcess)
            Else
                ' LastDllError holds the Win32 error code left by the failed CreateProcessA call.
                bufr = "Error " & CStr(VB.Err.LastDllError) & " creating process " & seldir & Path
                PublicFunc.ShowMsg(bufr, Me, MsgBoxStyle.OkOnly)
            End If
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Moving over an icon highlights it through SelPicIcon, using the control array index of the
    ''' icon under the mouse.
    ''' </summary>
    Private Sub picIcon_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picIcon.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        Dim Index As Short = picIcon.GetIndex(eventSender)

        SelPicIcon(Index)
    End Sub

    ''' <summary>
    ''' ShellExecute opens the target with its associated application. Any return of 32 or less is
    ''' an error code, which is shown as a message.
    ''' </summary>
    Private Function LaunchApp(ByVal URL As String) As Integer
        '--- start a web site or some other app defined by URL
        Dim Result As Integer
        Dim Msg As String
        '   Try to execute URL
        Result = ShellExecute(0, "open", URL, vbNullString, vbNullString, SW_SHOWNORMAL)
        '   If something went wrong, show the error.
        If Result <= 32 Then
            ' Codes without a specific case show "Unknown error.".
            Select Case Result
                Case SE_ERR_FNF
                    Msg = "File " & URL & " was not found."
                Case SE_ERR_PNF
                    Msg = "The specified path was not found."
                Case SE_ERR_ACCESSDENIED
                    Msg = "The operating system denied access to the specified file."
                Case SE_ERR_OOM
                    Msg = "There was not enough memory to complete the operation."
                Case SE_ERR_DLLNOTFOUND
                    Msg = "The specified dynamic-link library was not found."
                Case SE_ERR_SHARE
                    Msg = "A sharing violation occurred."
                Case SE_ERR_ASSOCINCOMPLETE
                    Msg = "The file name association is incomplete or invalid."
                Case SE_ERR_DDETIMEOUT
                    Msg = "The DDE transaction could not be completed because the request timed out."
                Case SE_ERR_DDEFAIL
                    Msg = "The DDE transaction failed."
                Case SE_ERR_DDEBUSY
                    Msg = "The DDE transaction could not be completed because other DDE transactions were being processed."
                Case SE_ERR_NOASSOC
                    Msg = "There is no application associated with the given file name extension. (or you attempted to print a file that is not printable)."
                Case ERROR_BAD_FORMAT
                    Msg = "The .exe file is invalid."
                Case Else
                    Msg = "Unknown error."
            End Select
            PublicFunc.ShowMsg(Msg, Me, MsgBoxStyle.OkOnly)
        End If
        ' The raw ShellExecute result is returned either way, so callers can test for a value
        ' above 32 to detect success.
        LaunchApp = Result
    End Function

    ''' <summary>
    ''' The settings frames set the help text on mouse move. Moving onto the bare panel clears it,
    ''' so help shows only while the pointer is over a frame.
    ''' </summary>
    Private Sub picLayer3_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picLayer3.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)

        lblHelp(1).Text = ""
    End Sub
#End Region
#Region "Menu_Control_Panels"

    Private Sub Port_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Port.CheckedChanged
        Dim rec As String

        ' CheckedChanged fires for the button being cleared as well as the one being set, so only
        ' the newly checked one is handled.
        If eventSender.Checked Then
            Dim Index As Short = Port.GetIndex(eventSender)
            cmdApply.Enabled = True
            ' The panel is picked from the first three characters of the radio text, so "COM3"
            ' becomes "COM". "USB" and any other prefix hide all three settings frames.
            rec = VB.Left(Port(Index).Text, 3)
            Select Case rec
                Case "COM"
                    frmLPTSettings.Visible = False
                    frmLANSettings.Visible = False
                    frmCOMSettings.Visible = True
                Case "LPT"
                    frmCOMSettings.Visible = False
                    frmLANSettings.Visible = False
                    frmLPTSettings.Visible = True
                Case "LAN"
                    frmLPTSettings.Visible = False
                    frmCOMSettings.Visible = False
                    frmLANSettings.Visible = True
                Case Else
                    frmLPTSettings.Visible = False
                    frmCOMSettings.Visible = False
                    frmLANSettings.Visible = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Any change of stop bits marks the settings as changed by enabling Apply.
    ''' </summary>
    Private Sub StopBit_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles StopBit.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Short = StopBit.GetIndex(eventSender)
            cmdApply.Enabled = True
        End If
    End Sub


#End Region
#Region "TimerControl"

    ''' <summary>
    ''' One detection pass. It shows "detecting", tries to open the configured port silently, and
    ''' updates the Scan2File and Settings icons from the result.
    ''' </summary>
    Private Sub tmrDevDetection_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrDevDetection.Tick

        Dim W_Status As T_bufr
        Dim X As Short
        Dim IndexPrtMan As Short
        Dim IndexScn2File As Short
        Dim IndexSettings As Short
        Dim iconUnderPointer As Short
        Dim Port As String
        Dim windowUnderPointer As Integer
        Dim TOpen As T_open
        Dim rdo As RadioButton
        Dim pos As POINTAPI
        Dim RtrnBufr As String
        Dim TOpenOut As T_open_out
        Dim W_State As Short
        Dim PortLast As Short
        Dim tickStart As Single
        Dim WindowHandle As IntPtr
        Dim section As String
        Dim keyName As String
        Dim defaultValue As String

        ' The timer is stopped at once so DoEvents in the wait loop cannot re-enter this handler.
        ' It is switched back on only when no device answers.
        tmrDevDetection.Enabled = False

        lblDevState.Text = GetCustomResource("DEV_STATE_STR") & GetCustomResource("DETECTING_STR")
        lblDevState.Refresh()
        ' tickStart marks the start of the tick for the minimum wait below. The window under the cursor
        ' is recorded so SelPicIcon can redraw whichever icon the pointer is over.
        tickStart = VB.Timer
        GetCursorPos(pos)
        windowUnderPointer = WindowFromPoint(pos.X, pos.Y)

        ' iconUnderPointer stays -1 when the pointer is not over any icon.
        iconUnderPointer = -1
        ' The loop finds the indexes of the tagged icons. If a tag is absent, its index stays 0.
        For X = picIcon.LBound To picIcon.UBound
            Select Case picIcon(X).Tag
                Case "SCAN_PRG_MAN"
                    IndexPrtMan = X
                Case "SCAN_TO_FILE"
                    IndexScn2File = X
                Case "SETTINGS"
                    IndexSettings = X
            End Select
            ' A control's handle is compared with the window under the cursor to find which icon,
            ' if any, the pointer is over.
            WindowHandle = picIcon(X).Handle
            If WindowHandle.ToInt32 = windowUnderPointer Then
                iconUnderPointer = X
            End If
        Next
        For Each rdo In BaudRate
            If CInt(rdo.Text) = 38400 Then
                Exit For
            End If
        Next rdo

        ' The port name and the T_open fields come from the saved port settings.
        GetPortSettingsTO(Port, TOpen)
        With TOpenOut
            .typ = 0
            .dev = 0
            .optp = 0
            .opts = 0
            .cheq = 0
            .pry = 0
            .strip = 0
            .align = 0
        End With
        ' T_open's mode is set to 0 after LoadT_open has filled the other fields.
        TOpen.mode = 0
        If Port = "LAN" Then
            Port = Space(128)
            section = "LAN_SETTING"
            keyName = "TCP_ADDR"
            defaultValue = ""
            PortLast = GetPrivateProfileString(section, keyName, defaultValue, Port, Len(Port), MyPath & My.Application.Info.AssemblyName & ".INI")
            If PortLast > 0 Then
                Port = VB.Left(Port, PortLast)
            End If
            RtrnBufr = Space(128)
            section = "LAN_SETTING"
            keyName = "TCP_PORT"
            defaultValue = "9100"
            PortLast = GetPrivateProfileString(section, keyName, defaultValue, RtrnBufr, Len(RtrnBufr), MyPath & My.Application.Info.AssemblyName & ".INI")
            If PortLast > 0 Then
                RtrnBufr = VB.Left(RtrnBufr, PortLast)
            End If
            Port = "IP_" & Port & "," & RtrnBufr
        End If
        ' A return of 0 means the open succeeded. TOpenOut then holds the device's type and option
        ' flags.
        W_State = DrvOpenSilent(Port, TOpen, TOpenOut)
        ' The tick lasts at least 0.5 s, measured from tickStart, so the "detecting" text stays
        ' visible. Messages keep being processed during the wait.
        Do
            Application.DoEvents()
        Loop Until VB.Timer - tickStart >= 0.5

        ' Status is read only after a successful open, and every success path closes the port
        ' through DrvCloseAndRestoreMode.
        If W_State = 0 Then
            PrtGetstatus(Port, W_Status)
            lblDevState.Text = GetCustomResource("DEV_STATE_STR") & GetCustomResource("DEV_DET_STR")

            ' Scan2File is offered only for device type 4 or 7 with bit 64 set in optp, for
            ' example optp = 65 passes. The INI Scan2File flag must also be nonzero.
            If (TOpenOut.typ = 4 Or TOpenOut.typ = 7) AndAlso (TOpenOut.optp And 64) <> 0 Then
                section = "COMPONENTS"
                keyName = "Scan2File"
                If GetPrivateProfileInt(section, keyName, 0, InstallToolkitINIPath) Then
                    PicIconInfo(IndexScn2File).Enabled_Renamed = True
                    SelPicIcon(iconUnderPointer)
                    DrvCloseAndRestoreMode(Port)
                    ' On this path the timer stays stopped and Scan2File remains enabled.
                    Exit Sub
                End If
            End If
            DrvCloseAndRestoreMode(Port)
        Else
            lblDevState.Text = GetCustomResource("DEV_STATE_STR") & GetCustomResource("NO_DEV_DET_STR")
            ' With no device found, detection keeps polling on the next tick.
            tmrDevDetection.Enabled = True
        End If

        ' In every other outcome both icons are disabled.
        PicIconInfo(IndexScn2File).Enabled_Renamed = False
        PicIconInfo(IndexSettings).Enabled_Renamed = False
        ' An icon is redrawn only when its loaded picture is not already its "_GRAY" resource,
        ' which avoids redrawing on every tick.
        If PicIconInfo(IndexScn2File).ResPicLoaded <> picIcon(IndexScn2File).Tag & "_GRAY" Or PicIconInfo(IndexSettings).ResPicLoaded <> picIcon(IndexSettings).Tag & "_GRAY" Then
            SelPicIcon(iconUnderPointer)
        End If

    End Sub

    ''' <summary>
    ''' Reads the saved port settings and loads them straight into a T_open for the driver.
    ''' </summary>
    Private Sub GetPortSettingsTO(ByRef Port As String, ByRef TOpen As T_open)
        Dim BAUD As Integer
        Dim Parity As String
        Dim SIZE As Integer
        Dim STOP_Renamed As Integer

        Call GetPortSettings(Port, BAUD, Parity, SIZE, STOP_Renamed)
        Call LoadT_open(TOpen, BAUD, Parity, SIZE, STOP_Renamed)
    End Sub

    ''' <summary>
    ''' Each value comes from the "PORT SETTING" section of the application's INI. If a key is
    ''' missing, the defaults are COM1, 9600 baud, parity "N", 8 data bits and 1 stop bit.
    ''' </summary>
    Private Sub GetPortSettings(ByRef TBPort As String, ByRef TBComBaudrate As Integer, ByRef TBComParity As String, ByRef TBComSize As Integer, ByRef TBComStop As Integer)
        Dim PortLast As Integer
        Dim section As String
        Dim keyName As String
        Dim defaultValue As String

        TBPort = Space(128)
        section = "PORT SETTING"
        keyName = "PORT"
        defaultValue = "COM1"
        ' A string read is cut to the returned length so the caller gets no trailing buffer
        ' spaces.
        PortLast = GetPrivateProfileString(section, keyName, defaultValue, TBPort, Len(TBPort), MyPath & My.Application.Info.AssemblyName & ".INI")
        If PortLast > 0 Then
            TBPort = VB.Left(TBPort, PortLast)
        End If
        section = "PORT SETTING"
        keyName = "BAUD"
        TBComBaudrate = GetPrivateProfileInt(section, keyName, 9600, MyPath & My.Application.Info.AssemblyName & ".INI")
        TBComParity = Space(128)
        section = "PORT SETTING"
        keyName = "PARITY"
        defaultValue = "N"
        PortLast = GetPrivateProfileString(section, keyName, defaultValue, TBComParity, Len(TBComParity), MyPath & My.Application.Info.AssemblyName & ".INI")
        If PortLast > 0 Then
            TBComParity = VB.Left(TBComParity, PortLast)
        End If
        section = "PORT SETTING"
        keyName = "SIZE"
        TBComSize = GetPrivateProfileInt(section, keyName, 8, MyPath & My.Application.Info.AssemblyName & ".INI")
        section = "PORT SETTING"
        keyName = "STOP"
        TBComStop = GetPrivateProfileInt(section, keyName, 1, MyPath & My.Application.Info.AssemblyName & ".INI")

    End Sub


    ''' <summary>
    ''' The form hides as soon as something disables it. The timer is switched off first, so it acts
    ''' only once.
    ''' </summary>
    Private Sub tmrHideDisabledWnd_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrHideDisabledWnd.Tick
        If IsWindowEnabled(Me.Handle.ToInt32) = 0 Then
            tmrHideDisabledWnd.Enabled = False
            Me.Hide()
        End If
    End Sub

#End Region
    Private Sub frmPort_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles frmPort.MouseMove

        ' The port frame's help combines the frame caption with the resource text "DEV_PORT_HLP".
        lblHelp(1).Text = frmPort.Text & ":" & vbCr & vbCr & GetCustomResource("DEV_PORT_HLP")

    End Sub

    Private Sub frmCOMSettings_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles frmCOMSettings.MouseMove
        lblHelp(1).Text = "COM settings"
    End Sub

    Private Sub frmLPTSettings_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles frmLPTSettings.MouseMove
        lblHelp(1).Text = "LPT settings"
    End Sub

    Private Sub frmLANSettings_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles frmLANSettings.MouseMove
        lblHelp(1).Text = "LAN settings"
    End Sub

    Private Sub txtIPAddress_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIPAddress.KeyPress

        ' The address box accepts only digits, Backspace and "."; any other key beeps and is
        ' swallowed.
        If Not IsNumeric(e.KeyChar) And Asc(e.KeyChar) <> System.Windows.Forms.Keys.Back And CStr(e.KeyChar) <> "." Then
            Beep()
            e.Handled = True
        End If

    End Sub

    Private Sub txtLANPort_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLANPort.KeyPress

        ' The LAN port box accepts only digits and Backspace.
        If Not IsNumeric(e.KeyChar) And Asc(e.KeyChar) <> System.Windows.Forms.Keys.Back Then
            Beep()
            e.Handled = True
        End If
    End Sub
End Class
