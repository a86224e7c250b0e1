' Settings page of a form: it reads port parameters from groups of radio buttons, checks that a
' device opens with them, and on success saves them to several INI files. cmdApply_Click drives
' the flow. It builds a port string (a COM name, the fixed "USB01", or "IP_address,port"), fills a
' T_open through LoadT_open, and opens and then closes the device as a probe. It then calls
' WritePortSettingsToINI or WritePortSettingsToForeignINI for each target file. cmdApply.Enabled
' serves as the "changes pending" flag: the change handlers set it, and cmdOK3_Click reads it
' after applying to decide whether to leave the page.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.Win32
Partial Friend Class frmStart
    Inherits System.Windows.Forms.Form

    Public WithEvents _Port_14 As System.Windows.Forms.RadioButton
    Public WithEvents _Port_15 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' TCP port for a LAN connection; Apply fills it with 9100 when it is blank.
    ''' </summary>
    Public WithEvents txtLANPort As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Address placed between "IP_" and the comma in the LAN port string.
    ''' </summary>
    Public WithEvents txtIPAddress As System.Windows.Forms.TextBox

    '---------------------------------------------------------------------------------------------------------------------
    Private Sub BaudRate_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BaudRate.CheckedChanged

        ' CheckedChanged also fires on the button being unchecked, so only the newly checked one
        ' goes on to mark changes pending.
        If Not eventSender.Checked Then Exit Sub
        Dim Index As Short = BaudRate.GetIndex(eventSender)

        ' Marks settings as pending; cmdOK3_Click runs Apply only while this is enabled.
        cmdApply.Enabled = True

    End Sub


    ''' <summary>
    ''' Fills the driver open structure. Rates of 19200 and above are stored divided by 10 (38400
    ''' becomes 3840) because CShort(38400) would overflow a Short (max 32767). Parity is the
    ''' character code of the first letter ("N" gives 78), so TBComParity must not be empty.
    ''' </summary>
    Private Sub LoadT_open(ByRef op As T_open, ByVal TBComBaudrate As Integer, ByVal TBComParity As String, ByVal TBComSize As Integer, ByVal TBComStop As Integer)
        If TBComBaudrate >= 19200 Then
            op.baud = CShort(TBComBaudrate / 10)
        Else
            op.baud = CShort(TBComBaudrate)
        End If
        op.Parity = Asc(TBComParity)
        op.data = TBComSize
        op.stop_Renamed = TBComStop
    End Sub


    ''' <summary>
    ''' Writes the same keys as WritePortSettingsToINI, but stores parity and stop bits as numeric
    ''' codes rather than the letter and bit count. A failed write shows a message and the remaining
    ''' keys are still written.
    ''' </summary>
    Private Sub WritePortSettingsToForeignINI(ByVal TBPort As String, ByVal TBComBaudrate As Integer, ByVal TBComParity As String, ByVal TBComSize As Integer, ByVal TBComStop As Integer, ByVal INIPath As String)

        Dim index, ret As Integer
        Dim keyname As String
        Dim valuename As String
        Dim value As String

        Dim parity_setting As Byte
        Dim stop_setting As Byte

        ' Any port string containing "IP_" is treated as a LAN connection and split into address
        ' and port.
        If TBPort.IndexOf("IP_") >= 0 Then
            index = TBPort.IndexOf(",")

            keyname = "PORT SETTING"
            valuename = "PORT"
            value = "LAN"
            ' WritePrivateProfileString returns 0 when the write fails.
            ret = WritePrivateProfileString(keyname, valuename, value, INIPath)
            If ret = 0 Then
                PublicFunc.ShowMsg("Error writing ""PORT"" value to " & INIPath, Me, MsgBoxStyle.OkOnly)
            End If

            keyname = "LAN_SETTING"
            valuename = "TCP_ADDR"
            value = TBPort.Substring(3, TBPort.IndexOf(",") - 3)
            ret = WritePrivateProfileString(keyname, valuename, value, INIPath)
            If ret = 0 Then
                PublicFunc.ShowMsg("Error writing ""PORT"" value to " & INIPath, Me, MsgBoxStyle.OkOnly)
            End If

            keyname = "LAN_SETTING"
            valuename = "TCP_PORT"
            ' Everything after the comma, "9100" in the example above.
            value = TBPort.Substring(TBPort.IndexOf(",") + 1)
            ret = WritePrivateProfileString(keyname, valuename, value, INIPath)
            If ret = 0 Then
                PublicFunc.ShowMsg("Error writing ""PORT"" value to " & INIPath, Me, MsgBoxStyle.OkOnly)
            End If
        Else
            keyname = "PORT SETTING"
            valuename = "PORT"
            ret = WritePrivateProfileString(keyname, valuename, TBPort, INIPath)
            If ret = 0 Then
                PublicFunc.ShowMsg("Error writing ""PORT"" value to " & INIPath, Me, MsgBoxStyle.OkOnly)
            End If
        End If

        keyname = "PORT SETTING"
        valuename = "BAUD"
        ' The full rate is written here, not the divided value LoadT_open puts in T_open.
        value = TBComBaudrate.ToString
        ret = WritePrivateProfileString(keyname, valuename, value, INIPath)
        If ret = 0 Then
            PublicFunc.ShowMsg("Error writing ""BAUD"" value to " & INIPath, Me, MsgBoxStyle.OkOnly)
        End If

        ' N, O and E map to 0, 1 and 2. Any other letter leaves the Byte at its default of 0.
        Select Case TBComParity
            Case "N"
                parity_setting = 0
            Case "O"
                parity_setting = 1
            Case "E"
                parity_setting = 2
        End Select

        keyname = "PORT SETTING"
        valuename = "PARITY"
        value = parity_setting.ToString
        ret = WritePrivateProfileString(keyname, valuename, value, INIPath)
        If ret = 0 Then
            PublicFunc.ShowMsg("Error writing ""PARITY"" value to " & INIPath, Me, MsgBoxStyle.OkOnly)
        End If

        keyname = "PORT SETTING"
        valuename = "SIZE"
        value = TBComSize.ToString
        ret = WritePrivateProfileString(keyname, valuename, value, INIPath)
        If ret = 0 Then
            PublicFunc.ShowMsg("Error writing ""SIZE"" value to " & INIPath, Me, MsgBoxStyle.OkOnly)
        End If

        ' One stop bit is written as 0 and two as 2; any other count leaves 0.
        Select Case TBComStop
            Case 1
                stop_setting = 0
            Case 2
                stop_setting = 2
        End Select

        keyname = "PORT SETTING"
        valuename = "STOP"
        value = stop_setting.ToString
        ret = WritePrivateProfileString(keyname, valuename, value, INIPath)
        If ret = 0 Then
            PublicFunc.ShowMsg("Error writing ""STOP"" value to " & INIPath, Me, MsgBoxStyle.OkOnly)
        End If


    End Sub

    ''' <summary>
    ''' Own-format writer: the port is split the same way as in the foreign writer, but parity is
    ''' stored as its letter and stop bits as their count.
    ''' </summary>
    Private Sub WritePortSettingsToINI(ByVal TBPort As String, ByVal TBComBaudrate As Integer, ByVal TBComParity As String, ByVal TBComSize As Integer, ByVal TBComStop As Integer, ByVal INIPath As String)
        Dim index, ret As Integer
        Dim keyname As String
        Dim valuename As String
        Dim value As String


        If TBPort.IndexOf("IP_") >= 0 Then
            index = TBPort.IndexOf(",")
            keyname = "PORT SETTING"
            valuename = "PORT"
            value = "LAN"
            ret = WritePrivateProfileString(keyname, valuename, value, INIPath)
            If ret = 0 Then
                PublicFunc.ShowMsg("Error writing ""PORT"" value to " & INIPath, Me, MsgBoxStyle.OkOnly)
            End If

            keyname = "LAN_SETTING"
            valuename = "TCP_ADDR"
            value = TBPort.Substring(3, TBPort.IndexOf(",") - 3)
            ret = WritePrivateProfileString(keyname, valuename, value, INIPath)
            If ret = 0 Then
                PublicFunc.ShowMsg("Error writing ""PORT"" value to " & INIPath, Me, MsgBoxStyle.OkOnly)
            End If

            keyname = "LAN_SETTING"
            valuename = "TCP_PORT"
            value = TBPort.Substring(TBPort.IndexOf(",") + 1)
            ret = WritePrivateProfileString(keyname, valuename, value, INIPath)
            If ret = 0 Then
                PublicFunc.ShowMsg("Error writing ""PORT"" value to " & INIPath, Me, MsgBoxStyle.OkOnly)
            End If
        Else
            keyname = "PORT SETTING"
            valuename = "PORT"
            ret = WritePrivateProfileString(keyname, valuename, TBPort, INIPath)
            If ret = 0 Then
                PublicFunc.ShowMsg("Error writing ""PORT"" value to " & INIPath, Me, MsgBoxStyle.OkOnly)
            End If
        End If

        keyname = "PORT SETTING"
        valuename = "BAUD"
        value = TBComBaudrate.ToString
        ret = WritePrivateProfileString(keyname, valuename, value, INIPath)
        If ret = 0 Then
            PublicFunc.ShowMsg("Error writing ""BAUD"" value to " & INIPath, Me, MsgBoxStyle.OkOnly)
        End If

        keyname = "PORT SETTING"
        valuename = "PARITY"
        ret = WritePrivateProfileString(keyname, valuename, TBComParity, INIPath)
        If ret = 0 Then
            PublicFunc.ShowMsg("Error writing ""PARITY"" value to " & INIPath, Me, MsgBoxStyle.OkOnly)
        End If

        keyname = "PORT SETTING"
        valuename = "SIZE"
        value = TBComSize.ToString
        ret = WritePrivateProfileString(keyname, valuename, value, INIPath)
        If ret = 0 Then
            PublicFunc.ShowMsg("Error writing ""SIZE"" value to " & INIPath, Me, MsgBoxStyle.OkOnly)
        End If

        keyname = "PORT SETTING"
        valuename = "STOP"
        value = TBComStop.ToString
        ret = WritePrivateProfileString(keyname, valuename, value, INIPath)
        If ret = 0 Then
            PublicFunc.ShowMsg("Error writing ""STOP"" value to " & INIPath, Me, MsgBoxStyle.OkOnly)
        End If

    End Sub

    ''' <summary>
    ''' Applies the settings. The device is opened once as a test, and the files are written only if
    ''' that open succeeds.
    ''' </summary>
    Private Sub cmdApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApply.Click

        ' The wait cursor works as a re-entrancy guard, since cmdOK3_Click can also call this
        ' handler.
        If (Me.Cursor Is Windows.Forms.Cursors.WaitCursor) Then Exit Sub
        Me.Cursor = Windows.Forms.Cursors.WaitCursor
        ' Apply stays disabled after a successful apply, which tells cmdOK3_Click it may leave the
        ' page. It is re-enabled only on failure.
        cmdApply.Enabled = False

        ' Each group falls back to a default (9600, N, 8, 1, COM1) when none of its buttons is
        ' checked.
        Dim TBComBaudrate As Integer = 9600
        Dim r As RadioButton
        For Each r In BaudRate
            If r.Checked Then
                TBComBaudrate = CInt(r.Text)
                Exit For
            End If
        Next

        Dim TBComParity As String = "N"
        For Each r In Parity
            If r.Checked Then
                ' Parity comes from the button's Tag, not its Text, so the Tag must hold the
                ' letter N, O or E.
                TBComParity = CStr(r.Tag)
                Exit For
            End If
        Next

        Dim TBComSize As Integer = 8
        For Each r In DataBit
            If r.Checked Then
                TBComSize = CInt(r.Text)
                Exit For
            End If
        Next

        Dim TBComStop As Integer = 1
        For Each r In StopBit
            If r.Checked Then
                TBComStop = CInt(r.Text)
                Exit For
            End If
        Next

        Dim TBPort As String = "COM1"
        For Each r In Port
            If r.Checked Then
                TBPort = r.Text
                Exit For
            End If
        Next
        ' Any button labelled USB maps to the single name "USB01".
        If VB.Left(TBPort, 3) = "USB" Then
            TBPort = "USB01"
        ElseIf VB.Left(TBPort, 3) = "LAN" Then
            If txtLANPort.Text = "" Then
                txtLANPort.Text = "9100"
                txtLANPort.Refresh()
            End If
            TBPort = "IP_" & txtIPAddress.Text & "," & txtLANPort.Text
        End If

        Dim op As T_open
        Dim cfg As T_open_out
        ' The output configuration is zeroed before it is passed to the open call.
        cfg.typ = 0
        cfg.dev = 0
        cfg.optp = 0
        cfg.opts = 0
        cfg.cheq = 0
        cfg.pry = 0
        cfg.strip = 0
        cfg.align = 0
        LoadT_open(op, TBComBaudrate, TBComParity, TBComSize, TBComStop)
        op.mode = 0

        'see if the setting works
        Dim result As Integer = PublicVar.DrvOpenSilent(TBPort, op, cfg)

        ' Zero means the device opened. It is closed right away, because this open only tests the
        ' settings.
        If result = 0 Then
            'close the device
            PublicVar.DrvCloseAndRestoreMode(TBPort)

            'the setting works, save the setting to PR2ToolBox.INI
            WritePortSettingsToINI(TBPort, TBComBaudrate, TBComParity, TBComSize, TBComStop, PublicVar.MyPath & My.Application.Info.AssemblyName & ".INI")

            Dim componentInstalled As Boolean
            ' A nonzero value marks the component as installed; a missing key reads as 0.
            componentInstalled = PublicVar.GetPrivateProfileInt("COMPONENTS", "Demo", 0, InstallToolkitINIPath)
            If componentInstalled Then
                Dim S1 As String
                Dim ret As Integer
                ' The 200-space buffer receives the path. ret is the number of characters copied,
                ' so Left drops the unused padding.
                S1 = Space(200)
                ret = PublicVar.GetPrivateProfileString("COMPONENTS", "DemoInstallPath", "", S1, Len(S1), InstallToolkitINIPath)
                ' A return of 0 means the install-path key is missing or empty, so nothing is
                ' written for this component.
                If ret > 0 Then
                    S1 = VB.Left(S1, ret)
                    S1 += "\PR2Demo.INI"
                    'save the setting to PR2Demo.INI
                    WritePortSettingsToINI(TBPort, TBComBaudrate, TBComParity, TBComSize, TBComStop, S1)
                Else
                    PublicFunc.ShowMsg("KeyName ""DemoInstallPath"" error.", Me, MsgBoxStyle.OkOnly)
                End If
            End If

            componentInstalled = PublicVar.GetPrivateProfileInt("COMPONENTS", "ResourceKit", 0, InstallToolkitINIPath)
            If componentInstalled Then
                Dim ret As Integer
                Dim installPath As String
                installPath = Space(200)
                ret = PublicVar.GetPrivateProfileString("COMPONENTS", "ResourceKitInstallPath", "", installPath, Len(installPath), InstallToolkitINIPath)
                If ret > 0 Then
                    ' Serial or USB settings go to all four component files. A LAN setting goes
                    ' only to the Flash and Setup+ files plus the maintenance INI, so the other
                    ' two keep their previous port.
                    installPath = VB.Left(installPath, ret)

                    'save the setting to Flash_micr\flash_micr.ini
                    If TBPort.IndexOf("IP_") < 0 Then
                        WritePortSettingsToForeignINI(TBPort, TBComBaudrate, TBComParity, TBComSize, TBComStop, installPath & "\Flash_micr\flash_micr.ini")
                    End If

                    'save the setting to Macro\macro.ini
                    If TBPort.IndexOf("IP_") < 0 Then
                        WritePortSettingsToForeignINI(TBPort, TBComBaudrate, TBComParity, TBComSize, TBComStop, installPath & "\Macro\macro.ini")
                    End If

                    'save the setting to Flash\flash.ini
                    WritePortSettingsToForeignINI(TBPort, TBComBaudrate, TBComParity, TBComSize, TBComStop, installPath & "\Flash\flash.ini")

                    'save the setting to Setup+\setup.ini
                    WritePortSettingsToForeignINI(TBPort, TBComBaudrate, TBComParity, TBComSize, TBComStop, installPath & "\Setup+\setup.ini")

                    'save the setting to PR2MaintTool.INI
                    WritePortSettingsToINI(TBPort, TBComBaudrate, TBComParity, TBComSize, TBComStop, installPath & "\MAINT\PR2MaintTool.INI")
                Else
                    PublicFunc.ShowMsg("KeyName ""ResourceKitInstallPath"" error.", Me, MsgBoxStyle.OkOnly)
                End If
            End If

        Else
            ' Nothing is saved on failure. Apply is re-enabled and the cursor restored here
            ' because the early exit skips the reset at the end.
            PublicFunc.ShowMsg(PublicFunc.GetCustomResource("ERR_DEV_NOT_FOUND_STR"), Me, MsgBoxStyle.OkOnly)
            cmdApply.Enabled = True
            Me.Cursor = Windows.Forms.Cursors.Default
            Exit Sub
        End If

        'check ECP
        If chkECPPrevVal <> chkECP.CheckState Then
            Dim key As String
            ' The registry path depends on the detected OS version.
            If PublicFunc.OSVersion() = PublicVar.OS_VERSION.OS_WXP Then
                key = "SYSTEM\CurrentControlSet\Services\Parport\Parameters\"
            Else
                key = "SYSTEM\CurrentControlSet\Services\Parallel\Parameters\"
            End If

            If chkECP.CheckState = CheckState.Checked Then
            Else
                PublicFunc.ShowMsg("Error while creating """ & key & """ key!!", Me, MsgBoxStyle.OkOnly)
                chkECP.CheckState = CheckState.Unchecked
            End If
        End If

        ' A state that still differs is recorded as the new baseline and the user is offered a
        ' reboot.
        If chkECPPrevVal <> chkECP.CheckState Then
            chkECPPrevVal = chkECP.CheckState
            If PublicFunc.ShowMsg(PublicFunc.GetCustomResource("PC_RESTART_?"), Me, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim ret As Integer
                ' ExitWindowsEx needs the shutdown privilege to be enabled first, and it returns 0
                ' on failure.
                PublicFunc.EnableShutdownPrivledges()
                ret = PublicVar.ExitWindowsEx(PublicVar.EWX_REBOOT, 0)
                If ret = 0 Then
                    MsgBox("ExitWindowsEx failed.")
                Else
                    ' UnloadReq tells cmdOK3_Click not to touch the panels after the form closes.
                    UnloadReq = True
                    Close()
                    Exit Sub
                End If
            End If
        End If

        ' Lets the device detection timer restart when the user leaves this page through OK or
        ' Cancel.
        tmrDevDetectionPrevEn = True
        Me.Cursor = Windows.Forms.Cursors.Default

    End Sub
    ''' <summary>
    ''' Leaves the settings page without applying and restores the detection timer to its remembered
    ''' state.
    ''' </summary>
    Private Sub cmdCancel3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel3.Click
        'back to form1
        picLayer1.Visible = True
        picLayer3.Visible = False

        'enable device state detection
        lblDevState.Enabled = True
        tmrDevDetection.Enabled = tmrDevDetectionPrevEn
        If tmrDevDetection.Enabled = True Then
            'this will enable the detection if it was previously running
            lblDevState.Text = PublicFunc.GetCustomResource("DEV_STATE_STR")
        End If
    End Sub
    ''' <summary>
    ''' Returns from the fourth panel to the first.
    ''' </summary>
    Private Sub cmdCancel4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel4.Click
        'back to form1
        picLayer1.Visible = True
        picLayer4.Visible = False
    End Sub

    Private Sub cmdOK3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK3.Click
        ' Pending changes are applied first; a direct call skips Apply's own enable check.
        If cmdApply.Enabled = True Then cmdApply_Click(cmdApply, New EventArgs())

        If UnloadReq = False Then
            ' Apply is disabled here only if nothing was pending or the apply succeeded. After a
            ' failed probe it is enabled again, so the page stays open for correction.
            If cmdApply.Enabled = False Then
                'back to form1
                picLayer1.Visible = True
                picLayer3.Visible = False

                'enable device state detection
                lblDevState.Enabled = True
                tmrDevDetection.Enabled = tmrDevDetectionPrevEn
                If tmrDevDetection.Enabled = True Then
                    'this will enable the detection if it was previously running
                    lblDevState.Text = PublicFunc.GetCustomResource("DEV_STATE_STR")
                End If
            End If
        End If
    End Sub


    Private Sub DataBit_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DataBit.CheckedChanged

        ' Same single-fire check as the baud rate handler.
        If Not eventSender.Checked Then Exit Sub
        Dim Index As Short = DataBit.GetIndex(eventSender)

        cmdApply.Enabled = True

    End Sub


    Private Sub chkECP_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkECP.CheckStateChanged
        ' Any ECP change marks settings pending; Apply compares the new state against
        ' chkECPPrevVal.
        cmdApply.Enabled = True
    End Sub
End Class
