' Reads communication settings from an INI file, opens the configured printer port (serial,
' parallel, USB or TCP), sends an ANSI-encoded command, optionally reads a reply, then closes the
' port. PortWR drives the whole exchange. It calls GetPortSettings, picks a connection type from
' the first three letters of the port name, and reports each stage on frmStart's status bar, using
' GetErrMsg to turn a PortCommError into text. GetCustomResource returns a string resource from
' the module in hLangLibInst, falling back to the caller's default, and reports its failures
' through the modal frmMsg dialog shown by ShowMsg.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports System.Runtime.InteropServices
Imports Midetia.NETPortComm


Module PublicFunc
    ''' <summary>
    ''' Fills the ByRef arguments from the "PORT SETTING" section of the file named MyPath &amp;
    ''' assembly name &amp; ".INI", using COM1, 9600, N, 8 and 1 when a key is absent. TCP_Addr and
    ''' TCP_Port are read from "LAN_SETTING" only when the port is "LAN"; otherwise the caller's
    ''' values are left untouched.
    ''' </summary>
    Sub GetPortSettings(ByRef TBPort As String, ByRef TBComBaudrate As Integer, ByRef TBComParity As String, ByRef TBComSize As Integer, ByRef TBComStop As Integer, ByRef TCP_Addr As String, ByRef TCP_Port As String)
        Dim Erc As Integer
        Dim strApplicationName, strKeyString, StrOrig As String
        '
        TBPort = Space(128)
        strApplicationName = "PORT SETTING"
        strKeyString = "PORT"
        StrOrig = "COM1"
        Erc = GetPrivateProfileString(strApplicationName, strKeyString, StrOrig, TBPort, Len(TBPort), MyPath & My.Application.Info.AssemblyName & ".INI")
        ' Cuts off the padding: for "COM3" the call returns 4 and Left keeps "COM3".
        If Erc > 0 Then TBPort = Left(TBPort, Erc)
        ' The comparison is exact and case-sensitive, so a value of "lan" skips the TCP keys here.
        If TBPort = "LAN" Then
            TCP_Addr = Space(128)
            TCP_Port = Space(128)
            '
            strApplicationName = "LAN_SETTING"
            strKeyString = "TCP_ADDR"
            StrOrig = "10.250.66.100"
            Erc = GetPrivateProfileString(strApplicationName, strKeyString, StrOrig, TCP_Addr, Len(TCP_Addr), MyPath & My.Application.Info.AssemblyName & ".INI")
            If Erc > 0 Then TCP_Addr = Left(TCP_Addr, Erc)
            '
            strApplicationName = "LAN_SETTING"
            strKeyString = "TCP_PORT"
            StrOrig = "9100"
            Erc = GetPrivateProfileString(strApplicationName, strKeyString, StrOrig, TCP_Port, Len(TCP_Port), MyPath & My.Application.Info.AssemblyName & ".INI")
            If Erc > 0 Then TCP_Port = Left(TCP_Port, Erc)
        End If
        strApplicationName = "PORT SETTING"
        strKeyString = "BAUD"
        ' Erc is reused as the integer default, which GetPrivateProfileInt returns when the key is
        ' missing.
        Erc = 9600
        TBComBaudrate = GetPrivateProfileInt(strApplicationName, strKeyString, Erc, MyPath & My.Application.Info.AssemblyName & ".INI")
        TBComParity = Space(128)
        strApplicationName = "PORT SETTING"
        strKeyString = "PARITY"
        StrOrig = "N"
        Erc = GetPrivateProfileString(strApplicationName, strKeyString, StrOrig, TBComParity, Len(TBComParity), MyPath & My.Application.Info.AssemblyName & ".INI")
        If Erc > 0 Then TBComParity = Left(TBComParity, Erc)
        strApplicationName = "PORT SETTING"
        strKeyString = "SIZE"
        Erc = 8
        TBComSize = GetPrivateProfileInt(strApplicationName, strKeyString, Erc, MyPath & My.Application.Info.AssemblyName & ".INI")
        strApplicationName = "PORT SETTING"
        strKeyString = "STOP"
        Erc = 1
        TBComStop = GetPrivateProfileInt(strApplicationName, strKeyString, Erc, MyPath & My.Application.Info.AssemblyName & ".INI")
    End Sub

    ''' <summary>
    ''' Maps a PortCommError to its enum name after the prefix "Printer answer: ", so ERROR_OPEN
    ''' gives "Printer answer: ERROR_OPEN".
    ''' </summary>
    Function GetErrMsg(ByRef ErrCode As PortCommError) As String
        Dim Buff As String
        Select Case ErrCode
            Case PortCommError.SUCCESS
                Buff = "SUCCESS"
            Case PortCommError.ERROR_WRITE
                Buff = "ERROR_WRITE"
            Case PortCommError.ERROR_READ_TIMEOUT
                Buff = "ERROR_READ_TIMEOUT"
            Case PortCommError.ERROR_READ
                Buff = "ERROR_READ"
            Case PortCommError.ERROR_PARAM
                Buff = "ERROR_PARAM"
            Case PortCommError.ERROR_OPEN
                Buff = "ERROR_OPEN"
            Case PortCommError.ERROR_NO_MEMORY
                Buff = "ERROR_NO_MEMORY"
            Case PortCommError.ERROR_GENERIC
                Buff = "ERROR_GENERIC"
            Case PortCommError.ERROR_DEVICE_OFF
                Buff = "ERROR_DEVICE_OFF"
            Case PortCommError.ERROR_DEVICE_NOT_FOUND
                Buff = "ERROR_DEVICE_NOT_FOUND"
            Case PortCommError.ERROR_ALREADY_OPEN
                Buff = "ERROR_ALREADY_OPEN"
            ' An unlisted code leaves Buff unset, so the result is just the prefix.
            Case Else
        End Select
        GetErrMsg = "Printer answer: " & Buff
    End Function

    ''' <summary>
    ''' Looks up a resource of type "CUSTOM" named ResourceName in the module held in hLangLibInst
    ''' and returns its bytes as an ANSI string. StrOrig is returned unchanged when no module is
    ''' loaded or when finding, loading, locking or sizing fails, and each of those failures also
    ''' shows the Win32 error code in a dialog over frmStart.
    ''' </summary>
    Function GetCustomResource(ByRef ResourceName As String, ByVal StrOrig As String) As String
        Dim ResHandle, ResBuffHandle, ResString, Ret2 As IntPtr
        Dim ResSize As Integer
        GetCustomResource = StrOrig

        If hLangLibInst = IntPtr.Zero Then Exit Function

        ResHandle = FindResource(hLangLibInst, ResourceName, "CUSTOM")
        If ResHandle = IntPtr.Zero Then
            ShowMsg("Error " & Err.LastDllError & " finding resource.", frmStart)
            Exit Function
        End If

        ResBuffHandle = LoadResource(hLangLibInst, ResHandle)
        If ResBuffHandle = IntPtr.Zero Then
            ShowMsg("Error " & Err.LastDllError & " loading resource.", frmStart)
            Exit Function
        End If

        ResString = LockResource(ResBuffHandle)
        If ResString = IntPtr.Zero Then
            ShowMsg("Error " & Err.LastDllError & " locking resource.", frmStart)
            Exit Function
        End If

        ResSize = SizeofResource(hLangLibInst, ResHandle)
        If ResSize = 0 Then
            ShowMsg("Error " & Err.LastDllError & " getting size of resource.", frmStart)
            Exit Function
        End If

        ' lstrcpyn copies at most iMaxLength - 1 characters and then a terminator, so ResSize + 1
        ' lets all ResSize bytes into this ResSize-space buffer; copying stops early at a zero
        ' byte.
        GetCustomResource = Space(ResSize)
        Ret2 = lstrcpyn(GetCustomResource, ResString, ResSize + 1)
        If Ret2 = IntPtr.Zero Then
            ShowMsg("Error " & Err.LastDllError & " copying resource data.", frmStart)
        End If
    End Function

    ''' <summary>
    ''' Shows Msg in a modal frmMsg owned by OwnerForm with the requested button style, and returns
    ''' the choice that frmMsg stores in MsgResult once it closes.
    ''' </summary>
    Function ShowMsg(ByRef Msg As String, ByRef OwnerForm As Form, Optional ByRef MsgStyle As MsgBoxStyle = MsgBoxStyle.OkOnly) As MsgBoxResult
        Dim frm As New frmMsg
        frm.MsgStyle = MsgStyle
        frm.Msg = Msg
        VB6.ShowForm(frm, VB6.FormShowConstants.Modal, OwnerForm)
        ShowMsg = frm.MsgResult
        ' Repaints the owner after the modal dialog has closed over it.
        OwnerForm.Refresh()
        frm = Nothing
    End Function

    ''' <summary>
    ''' Performs one complete exchange with the device: read settings, open, write WriteBuff if it
    ''' is non-empty, read into ReadBuff when ReadCycle is True, then close. Each step runs only if
    ''' the previous one succeeded, and the result is the status of the last step attempted. The
    ''' caller gets no byte count, so the zeros left at the end of ReadBuff mark the unused part.
    ''' </summary>
    Function PortWR(ByRef WriteBuff As String, ByRef ReadBuff() As Byte, ByVal ReadCycle As Boolean) As PortCommError
        Dim nPort As NETPortClass = New NETPortClass
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(Globalization.CultureInfo.CurrentCulture.TextInfo.ANSICodePage)
        Dim writeBytes As Byte()
        Dim BytesRead As UInteger
        Dim BytesWrite As UInteger
        Dim x, Baud, Size, Stop_ As Integer
        Dim Parity, TBPort, TCP_Addr, TCP_Port As String
        Dim tBaud As SERIAL_BAUD
        Dim tParity As SERIAL_PARITY
        Dim tSize As SERIAL_BITS
        Dim tStop_ As SERIAL_STOP
        PortWR = PortCommError.SUCCESS
        frmStart.sbStart.Items!sbINFO.Text = "Detecting device..."
        frmStart.sbStart.Items!sbREPLY.Text = ""
        frmStart.sbStart.Refresh()
        ' Busy-waits about 0.1 seconds. Timer counts seconds since midnight, so across midnight
        ' the difference turns negative and the wait ends at once.
        Dim StartTime As Single = CSng(DateAndTime.Timer)
        Do
        Loop While DateAndTime.Timer - StartTime < 0.1
        GetPortSettings(TBPort, Baud, Parity, Size, Stop_, TCP_Addr, TCP_Port)
        Dim CommTimeout As Integer
        ' The LAN timeout of 20000 is four times the 5000 used for the other port types; the value
        ' is passed to both WritePort and ReadPort.
        If TBPort = "LAN" Then
            CommTimeout = 20000
        Else
            CommTimeout = 5000
        End If

        frmStart.sbStart.Items!sbINFO.Text = "Opening device port..."
        frmStart.sbStart.Items!sbREPLY.Text = ""
        frmStart.sbStart.Refresh()
        ' Only the first three characters pick the connection type, so "COM10" selects COM while
        ' the full name still goes to OpenPort.
        Select Case Left$(TBPort, 3)
            Case "COM"
                ' Baud rates outside this list leave tBaud at SERIAL_BAUD's zero value; likewise,
                ' parity letters other than N, E or O leave tParity at its zero value.
                Select Case Baud
                    Case 115200
                        tBaud = SERIAL_BAUD.S_BAUD_115200
                    Case 57600
                        tBaud = SERIAL_BAUD.S_BAUD_57600
                    Case 38400
                        tBaud = SERIAL_BAUD.S_BAUD_38400
                    Case 19200
                        tBaud = SERIAL_BAUD.S_BAUD_19200
                    Case 9600
                        tBaud = SERIAL_BAUD.S_BAUD_9600
                    Case 4800
                        tBaud = SERIAL_BAUD.S_BAUD_4800
                    Case 2400
                        tBaud = SERIAL_BAUD.S_BAUD_2400
                    Case 1200
                        tBaud = SERIAL_BAUD.S_BAUD_1200
                End Select
                Select Case Parity
                    Case "N"
                        tParity = SERIAL_PARITY.S_NOPARITY
                    Case "E"
                        tParity = SERIAL_PARITY.S_EVENPARITY
                    Case "O"
                        tParity = SERIAL_PARITY.S_ODDPARITY
                End Select
                Select Case Size
                    Case 8
                        tSize = SERIAL_BITS.S_BITS_8
                    Case 7
                        tSize = SERIAL_BITS.S_BITS_7
                End Select
                Select Case Stop_
                    Case 1
                        tStop_ = SERIAL_STOP.S_ONESTOPBIT
                    Case 2
                        tStop_ = SERIAL_STOP.S_TWOSTOPBITS
                End Select
                PortWR = nPort.OpenPort(TBPort, tBaud, tParity, Size, tStop_, SERIAL_FLOWCONTROL.S_FLOW_NONE, True)
            Case "LPT"
                PortWR = nPort.OpenPort(TBPort)
            Case "USB"
                ' Tries the device identifiers in this order, moving on only while the result is
                ' ERROR_DEVICE_OFF; any other result, success or error, ends the chain.
                PortWR = nPort.OpenPort(TBPort, "0001")
                If PortWR = PortCommError.ERROR_DEVICE_OFF Then
                    PortWR = nPort.OpenPort(TBPort, "0030")
                    If PortWR = PortCommError.ERROR_DEVICE_OFF Then
                        PortWR = nPort.OpenPort(TBPort, "0031")
                        If PortWR = PortCommError.ERROR_DEVICE_OFF Then
                            PortWR = nPort.OpenPort(TBPort, "0037")
                        End If
                    End If
                End If
            Case "LAN"
                ' CInt throws if TCP_PORT in the INI is not numeric; the default "9100" converts
                ' to 9100.
                PortWR = nPort.OpenPort(TCP_Addr, CInt(TCP_Port), ADDR_FAMILY.S_SOCKET_STREAM, SOCKET_TYPE.S_IPPROTO_TCP)
        End Select
        frmStart.sbStart.Items!sbREPLY.Text = GetErrMsg(PortWR)
        frmStart.sbStart.Refresh()
        If PortWR = PortCommError.SUCCESS Then
            ' An empty WriteBuff skips the write and goes straight to the optional read, with
            ' PortWR still holding the open result.
            If Len(WriteBuff) > 0 Then
                frmStart.sbStart.Items!sbINFO.Text = "Writing..."
                frmStart.sbStart.Items!sbREPLY.Text = ""
                frmStart.sbStart.Refresh()
                ' The buffer is encoded in the ANSI code page that Chr uses, one byte per character,
                ' so Chr(200) goes out as the byte 200.
                writeBytes = enc.GetBytes(CStr(WriteBuff))
                PortWR = nPort.WritePort(writeBytes.Length, BytesWrite, writeBytes, CommTimeout)
                frmStart.sbStart.Items!sbREPLY.Text = GetErrMsg(PortWR)
                frmStart.sbStart.Refresh()
            End If
            If PortWR = PortCommError.SUCCESS Then
                If ReadCycle Then
                    frmStart.sbStart.Items!sbINFO.Text = "Reading..."
                    frmStart.sbStart.Items!sbREPLY.Text = ""
                    frmStart.sbStart.Refresh()
                    ' ReadBuff must already be allocated when ReadCycle is True, because LBound
                    ' fails on an unallocated array. Zeroing it first keeps bytes from a previous
                    ' call out of the reply.
                    For x = LBound(ReadBuff) To UBound(ReadBuff)
                        ReadBuff(x) = 0
                    Next
                    ' Asks for up to the full buffer length; BytesRead receives the count but is
                    ' not passed back to the caller.
                    PortWR = nPort.ReadPort(ReadBuff.Length, BytesRead, ReadBuff, CommTimeout)
                    frmStart.sbStart.Items!sbREPLY.Text = GetErrMsg(PortWR)
                    frmStart.sbStart.Refresh()
                End If
            End If
            frmStart.sbStart.Items!sbINFO.Text = ""
            ' The port is closed only after a successful open; when the open fails, nothing is
            ' closed.
            nPort.ClosePort()
        Else
            frmStart.sbStart.Items!sbINFO.Text = "OpenPort Error"
        End If
    End Function
End Module
