' Detects and opens the attached device on a timer tick, using port settings read from the
' application's INI file. It writes the result into the device-state text and the status bar, then
' enables scanner, magnetic, MICR and ADF features from the option bits the driver returns.
' Finally it sends default print settings. GetDevType sets PR2Model as a side effect, so it must
' run before the model checks that follow it. The icon-strip click handler switches the strip
' between two widths and resizes the layer and settings panels to the space that is left.
Imports Microsoft.VisualBasic.Compatibility

Partial Class frmStart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns its own timer off at the start so a slow open cannot re-enter. Only the no-device
    ''' branch turns the timer back on, so polling continues until a device answers and then stops
    ''' for good, including when a later status or settings call fails.
    ''' </summary>
    Private Sub tmrDevDetection_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrDevDetection.Tick
        Dim Port As String
        Dim ComBaudrate As Integer
        Dim ComParity As String
        Dim ComSize As Integer
        Dim ComStop As Integer
        Dim ind As Short
        Dim compos As POINTAPI 'cursor position
        Dim cursorHwnd As Integer
        Dim l As Integer
        Dim rcdef As Short
        Dim optBtn As System.Windows.Forms.RadioButton

        Dim prsts As Pr2E_Scan.t_bufr 'status

        Cursor = System.Windows.Forms.Cursors.WaitCursor

        tmrDevDetection.Enabled = False

        sbStart.Items("sbINFO").Text = "Detecting device..."
        sbStart.Items("sbREPLY").Text = ""
        sbStart.Refresh()

        'Device detection
        ModeInfo(0).info.Text = GetCustomResource("DEV_STATE_STR") 'Device state
        ' cha is passed ByRef and receives the port name from the INI file, which is "COM1" when
        ' no entry exists.
        Call GetPortSettings(cha, ComBaudrate, ComParity, ComSize, ComStop)
        ModeInfo(0).info.Text = ModeInfo(0).info.Text & vbCrLf & Space(3) & GetCustomResource("DETECTING_STR") & vbCrLf & GetCustomResource("DEV_PORT_SETTINGS_STR")
        ModeInfo(0).info.Text = ModeInfo(0).info.Text & vbCrLf & Space(3) & GetCustomResource("DEV_PORT_STR") & cha
        ModeInfo(0).info.Refresh()
        ' op_out is cleared before each attempt and handed to DrvOpen. The code below reads typ,
        ' optp and pry from it.
        op_out.typ = 0
        op_out.dev = 0
        op_out.optp = 0
        op_out.opts = 0
        op_out.cheq = 0
        op_out.pry = 0
        op_out.strip = 0
        op_out.align = 0

        l = ComBaudrate
        ' Rates of 19200 or more are passed to the driver divided by ten, so 115200 becomes 11520
        ' and 19200 becomes 1920, while 9600 stays 9600.
        If l >= 19200 Then l = l / 10
        op.baud = l
        ' Only the first character's code is kept, so "N" becomes 78. Chr(op.parity) turns it back
        ' into text for display.
        op.parity = Asc(ComParity)
        op.data = ComSize
        op.stop_Renamed = ComStop

        ' The COM branch only reports the settings. The LAN branch replaces cha with "IP_"
        ' followed by the address and port, and any other port name is passed to DrvOpen
        ' unchanged.
        If Microsoft.VisualBasic.Left(cha, 3) = "COM" Then
            ModeInfo(0).info.Text = ModeInfo(0).info.Text & vbCrLf & Space(3) & "baud rate:" & Str(ComBaudrate)
            ModeInfo(0).info.Text = ModeInfo(0).info.Text & vbCrLf & Space(3) & "parity:" & Chr(op.parity)
            ModeInfo(0).info.Text = ModeInfo(0).info.Text & vbCrLf & Space(3) & "data bit:" & Str(op.data)
            ModeInfo(0).info.Text = ModeInfo(0).info.Text & vbCrLf & Space(3) & "stop bit:" & Str(op.stop_Renamed)

        ElseIf cha = "LAN" Then
            'Retrieve Address+Port in cha variable and prefix with IP_
            cha = Space(128)
            ' GetPrivateProfileString returns the number of characters copied into the
            ' space-filled buffer, and the buffer is cut to that length. The port falls back to
            ' "9100", giving for example "IP_<address>,9100".
            l = GetPrivateProfileString("LAN_SETTING", "TCP_ADDR", "", cha, Len(cha), MyPath & My.Application.Info.AssemblyName & ".INI")
            If l > 0 Then
                cha = Microsoft.VisualBasic.Left(cha, l)
            End If
            Port = Space(128)
            l = GetPrivateProfileString("LAN_SETTING", "TCP_PORT", "9100", Port, Len(Port), MyPath & My.Application.Info.AssemblyName & ".INI")
            If l > 0 Then
                Port = Microsoft.VisualBasic.Left(Port, l)
            End If

            cha = "IP_" & cha & "," & Port
        End If

        op.Mode = 0
        ' A return code of zero means a device answered. Any other value goes to Demo_Getrc to
        ' produce the reply text.
        rc = DrvOpen(cha, op, op_out)

        sbStart.Items("sbREPLY").Text = Demo_Getrc(rc)
        'device detected
        If rc = 0 Then

            sbStart.Items("sbINFO").Text = GetCustomResource("DEV_DET_STR")
            sbStart.Refresh()

            PrType = op_out.typ

            'Set default printer settings
            set1.doc = 64
            set1.CPI = 60
            set1.qua = 0
            set1.lpi = 0
            set1.line = 140
            ' PrType comes from op_out.typ, so the step default depends on the detected type.
            If PrType = PR_TYPE.PR50TYPE Then
                set1.step_Renamed = 70 'In 1/10 of millimeters, set to 7mm default
            Else
                set1.step_Renamed = 43 'In 1/10 of millimeters
            End If
            set1.mar = 0
            set1.inp = 1
            set1.out = 1

            ' The status is read before the device panel is filled. If CheckCommErr reports an
            ' error, the handler returns with the timer still off, so detection is not retried.
            rcdef = Pr2E_Scan.PrtGetstatus(cha, prsts)
            If CheckCommErr(rcdef) Then
                Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If

            ' GetDevType is called here and sets PR2Model, which the If on the next-but-one line
            ' depends on. Keep this call ahead of that check.
            ModeInfo(0).info.Text = Replace(ModeInfo(0).info.Text, GetCustomResource("DETECTING_STR"), GetCustomResource("DEV_DET_STR")) & vbCrLf & GetCustomResource("DEV_TYPE_STR") & vbCrLf & Space(3) & GetDevType()
            ModeInfo(0).info.Text = ModeInfo(0).info.Text & vbCrLf & GetCustomResource("DEV_OPT_STR") & vbCrLf & Space(3) & GetDevOpt()

            If PR2Model = PR2_MODEL.PR2M_PR2E Or PR2Model = PR2_MODEL.PR2M_PR2PLUS Then
                'Retrieve Cursor Position
                GetCursorPos(compos)
                ' The window under the mouse is recorded so an icon currently under the cursor
                ' goes through SelPicIcon instead of getting its plain bitmap.
                cursorHwnd = WindowFromPoint(compos.X, compos.Y)

                ' Option bits are &H4 ADF, &H40 scanner, &H1 magnetic and &H80 MICR. GetDevOpt
                ' tests the same bits as 4, 64, 1 and 128.
                If op_out.optp And &H4 Then 'ADF
                    frmADF.Enabled = True
                End If

                If op_out.optp And &H40 Then 'SCANNER
                    If PR2Model = PR2_MODEL.PR2M_PR2PLUS Then
                        ' A PR2 PLUS offers 200, 300 and 600 with 300 as the default. Other models
                        ' get only 200.
                        ScanDefRes = "300"

                        'Setup Combobox
                        cmbResolution.Items.Add("200")
                        cmbResolution.Items.Add(ScanDefRes)
                        cmbResolution.Items.Add("600")

                        ' Only the first C24 option in each group is enabled, because Exit For
                        ' stops the search there.
                        For Each optBtn In optFColor
                            If optBtn.Tag = "C24" Then
                                optBtn.Enabled = True
                                Exit For
                            End If
                        Next

                        For Each optBtn In optRColor
                            If optBtn.Tag = "C24" Then
                                optBtn.Enabled = True
                                Exit For
                            End If
                        Next

                        For Each optBtn In optFCIS
                            Select Case optBtn.Tag
                                Case "RG"
                                    optBtn.Text = "Red+Green+Blue"
                                Case "IR"
                                    optBtn.Text = "Blue"
                            End Select
                        Next

                        For Each optBtn In optRCIS
                            Select Case optBtn.Tag
                                Case "RG"
                                    optBtn.Text = "Red+Green+Blue"
                                Case "IR"
                                    optBtn.Text = "Blue"
                            End Select
                        Next

                        frmFMovement.Visible = True
                        frmRMovement.Visible = True
                    Else
                        ScanDefRes = "200"

                        'Setup Combobox
                        cmbResolution.Items.Add(ScanDefRes)
                    End If

                    ' The buffer is 32 null characters, and only the l characters written are
                    ' kept. ScanDefRes is the fallback when the INI has no RESOLUTION entry.
                    Port = StrDup(32, vbNullChar)
                    l = GetPrivateProfileString("SCAN_SETTINGS", "RESOLUTION", ScanDefRes, Port, Len(Port), MyPath & My.Application.Info.AssemblyName & ".INI")
                    Port = Microsoft.VisualBasic.Left(Port, l)

                    'Setup the resolution combo
                    Do
                        For ind = 0 To cmbResolution.Items.Count - 1
                            If VB6.GetItemString(cmbResolution, ind) = Port Then
                                cmbResolution.SelectedIndex = ind
                                Exit Do
                            End If
                        Next

                        Port = ScanDefRes
                    Loop

                    'check for Transparente Media Activated=1, Disabled=0
                    User_Transparent = GetPrivateProfileInt("SCAN_SETTINGS", "TRANSPARENT", 0, MyPath & My.Application.Info.AssemblyName & ".INI")
                    ' Only a stored value of 1 checks the box, and any other number leaves it
                    ' unchecked. The same rule applies to SLOWMOTION below.
                    If User_Transparent = 1 Then
                        ChkTransparent.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        ChkTransparent.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If

                    'check for Slow Motion Activated=1, Disabled=0
                    User_SlowMotion = GetPrivateProfileInt("SCAN_SETTINGS", "SLOWMOTION", 0, MyPath & My.Application.Info.AssemblyName & ".INI")
                    If User_SlowMotion = 1 Then
                        ChkSlowMotion.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        ChkSlowMotion.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If

                    ' ModeInfo entries 2 and 3 belong to the scanner, 4 to magnetic and 5 to MICR.
                    ' Each enabled icon loads the resource named "bmp" plus its Tag.
                    ModeInfo(2).IconEnabled = True
                    If ModeInfo(2).Icon_Renamed.Handle.ToInt32 <> cursorHwnd Then
                        Dim bmpImg As Bitmap = My.Resources.ResourceManager.GetObject("bmp" & ModeInfo(2).Icon_Renamed.Tag)
                        ModeInfo(2).Icon_Renamed.Image = bmpImg
                        ModeInfo(2).IconPic = ModeInfo(2).Icon_Renamed.Tag
                    Else
                        Call SelPicIcon(picIcon.GetIndex(ModeInfo(2).Icon_Renamed))
                    End If

                    ModeInfo(3).IconEnabled = True
                    If ModeInfo(3).Icon_Renamed.Handle.ToInt32 <> cursorHwnd Then
                        Dim bmpImg As Bitmap = My.Resources.ResourceManager.GetObject("bmp" & ModeInfo(3).Icon_Renamed.Tag)
                        ModeInfo(3).Icon_Renamed.Image = bmpImg
                        ModeInfo(3).IconPic = ModeInfo(3).Icon_Renamed.Tag
                    Else
                        Call SelPicIcon(picIcon.GetIndex(ModeInfo(3).Icon_Renamed))
                    End If
                End If

                If op_out.optp And &H1 Then 'MAGNETIC
                    ModeInfo(4).IconEnabled = True
                    If ModeInfo(4).Icon_Renamed.Handle.ToInt32 <> cursorHwnd Then
                        Dim bmpImg As Bitmap = My.Resources.ResourceManager.GetObject("bmp" & ModeInfo(4).Icon_Renamed.Tag)
                        ModeInfo(4).Icon_Renamed.Image = bmpImg
                        ModeInfo(4).IconPic = ModeInfo(4).Icon_Renamed.Tag
                    Else
                        Call SelPicIcon(picIcon.GetIndex(ModeInfo(4).Icon_Renamed))
                    End If
                End If

                If op_out.optp And &H80 Then 'MICR
                    ModeInfo(5).IconEnabled = True
                    If ModeInfo(5).Icon_Renamed.Handle.ToInt32 <> cursorHwnd Then
                        Dim bmpImg As Bitmap = My.Resources.ResourceManager.GetObject("bmp" & ModeInfo(5).Icon_Renamed.Tag)
                        ModeInfo(5).Icon_Renamed.Image = bmpImg
                        ModeInfo(5).IconPic = ModeInfo(5).Icon_Renamed.Tag
                    Else
                        Call SelPicIcon(picIcon.GetIndex(ModeInfo(5).Icon_Renamed))
                    End If
                End If
            End If

            ' The print defaults are sent only after the option setup. A failure returns early
            ' with the default cursor.
            rcdef = PrtSet(cha, set1)
            If CheckCommErr(rcdef) Then
                Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If

            Cursor = System.Windows.Forms.Cursors.Default
        Else
            sbStart.Items("sbINFO").Text = GetCustomResource("NO_DEV_DET_STR")
            ' The "detecting" line is replaced with the not-detected text and the reply code. The
            ' AppStarting cursor shows that polling continues in the background.
            ModeInfo(0).info.Text = Replace(ModeInfo(0).info.Text, GetCustomResource("DETECTING_STR"), GetCustomResource("NO_DEV_DET_STR") & " (" & Demo_Getrc(rc) & ")")

            tmrDevDetection.Enabled = True
            Cursor = System.Windows.Forms.Cursors.AppStarting
        End If
    End Sub

    ''' <summary>
    ''' Reads the port section of the INI file with the defaults COM1, 9600, "N", 8 and 1. The two
    ''' string values are cut to the length the API reports, and the three numbers come back as
    ''' integers.
    ''' </summary>
    Private Sub GetPortSettings(ByRef TBPort As String, ByRef TBComBaudrate As Integer, ByRef TBComParity As String, ByRef TBComSize As Integer, ByRef TBComStop As Integer)
        Dim l As Integer

        'Get defaults from ini file
        TBPort = Space(128)
        l = GetPrivateProfileString("PORT SETTING", "PORT", "COM1", TBPort, Len(TBPort), MyPath & My.Application.Info.AssemblyName & ".INI")
        If l > 0 Then
            TBPort = Microsoft.VisualBasic.Left(TBPort, l)
        End If
        TBComBaudrate = GetPrivateProfileInt("PORT SETTING", "BAUD", 9600, MyPath & My.Application.Info.AssemblyName & ".INI")
        TBComParity = Space(128)
        l = GetPrivateProfileString("PORT SETTING", "PARITY", "N", TBComParity, Len(TBComParity), MyPath & My.Application.Info.AssemblyName & ".INI")
        If l > 0 Then
            TBComParity = Microsoft.VisualBasic.Left(TBComParity, l)
        End If
        TBComSize = GetPrivateProfileInt("PORT SETTING", "SIZE", 8, MyPath & My.Application.Info.AssemblyName & ".INI")
        TBComStop = GetPrivateProfileInt("PORT SETTING", "STOP", 1, MyPath & My.Application.Info.AssemblyName & ".INI")
    End Sub

    ''' <summary>
    ''' Maps the driver type to a name and records the model in PR2Model. Type 4 gives PR2E, 1 or 7
    ''' gives PR2 PLUS, and anything else gives UNKNOWN.
    ''' </summary>
    Private Function GetDevType() As String
        Select Case op_out.typ
            Case 4
                GetDevType = "PR2E"
                PR2Model = PR2_MODEL.PR2M_PR2E
            Case 1, 7
                GetDevType = "PR2 PLUS"
                PR2Model = PR2_MODEL.PR2M_PR2PLUS
            Case Else
                GetDevType = "UNKNOWN"
                PR2Model = PR2_MODEL.PR2M_UNKNOWN
        End Select
    End Function

    ''' <summary>
    ''' Builds a " - " separated list in a fixed order: Magnetic, MICR, scanner and ADF. For
    ''' example, optp &amp;H45 (1+4+64) with pry 3 gives "Magnetic - Scanner front - ADF". With no
    ''' bits set the result is empty.
    ''' </summary>
    Private Function GetDevOpt() As String
        GetDevOpt = ""
        If op_out.optp And 1 Then GetDevOpt = "Magnetic"
        ' The IIf adds the separator only when something is already in the list.
        If op_out.optp And 128 Then GetDevOpt = GetDevOpt & IIf(GetDevOpt = "", "MICR", " - MICR")
        If op_out.optp And 64 Then
            ' pry chooses the scanner text: 3 front, 4 rear and 5 both sides (FR). Any other value
            ' gives UNKNOWN.
            Select Case op_out.pry
                Case 3
                    GetDevOpt = GetDevOpt & IIf(GetDevOpt = "", "Scanner front", " - Scanner front")
                Case 4
                    GetDevOpt = GetDevOpt & IIf(GetDevOpt = "", "Scanner rear", " - Scanner rear")
                Case 5
                    GetDevOpt = GetDevOpt & IIf(GetDevOpt = "", "Scanner FR", " - Scanner FR")
                Case Else
                    GetDevOpt = GetDevOpt & IIf(GetDevOpt = "", "Scanner UNKNOWN", " - Scanner UNKNOWN")
            End Select
        End If
        If op_out.optp And 4 Then GetDevOpt = GetDevOpt & IIf(GetDevOpt = "", "ADF", " - ADF")
    End Function

    Private Sub tsIcons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsIcons.Click
        Dim i As Short
        Dim TmpCursor As System.Windows.Forms.Cursor

        ' A wait cursor serves as a busy flag, so clicks that arrive during a resize are ignored.
        ' The previous cursor is restored at the end.
        If Cursor Is System.Windows.Forms.Cursors.WaitCursor Then Exit Sub
        TmpCursor = Cursor : Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' Switches between the full width tsIconsW and that width less tbIcons.Width.
        If tsIcons.Width < tsIconsW Then
            tsIcons.Width = tsIconsW
        Else
            tsIcons.Width = tsIconsW - tbIcons.Width
        End If

        '-----------------------
        'Change Layout Size
        '-----------------------
        For i = 0 To 5
            ' Marks all six mode layouts and settings as needing a resize.
            ModeInfo(i).LayerResReq = True
            ModeInfo(i).SettingsResReq = True
        Next i

        For i = picLayer.LBound To picLayer.UBound
            If picLayer.Item(i).Tag = "MAG_REC" Then
                Dim tmp As Integer = GetProp(picLayer.Item(i).Handle.ToInt32, "PrevLeft")
                ' PrevLeft, stored as a window property, adds up how far the panel's left edge
                ' moves. For example, a panel at Left 108 with a new strip width of 60 moves to
                ' 68, so 40 is added.
                tmp = tmp + (picLayer.Item(i).Left - (tsIcons.Width + 8))
                SetProp(picLayer.Item(i).Handle.ToInt32, "PrevLeft", tmp)
            End If
            ' Layers fill the space between the icon strip and tsInfo with 8-pixel margins, and
            ' they leave room for the status bar.
            picLayer.Item(i).SetBounds(tsIcons.Width + 8, 8, ClientRectangle.Width - tsIcons.Width - tsInfo.Width - 16, ClientRectangle.Height - 16 - sbStart.Height)
        Next i
        ' After the loop i is UBound+1, so i-1 is the last layer. The status bar goes directly
        ' below it, and its height is kept because BoundsSpecified leaves Height out.
        sbStart.SetBounds(picLayer.Item(i - 1).Left, picLayer.Item(i - 1).Top + picLayer.Item(i - 1).Height, picLayer.Item(i - 1).Width, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y Or System.Windows.Forms.BoundsSpecified.Width)

        For i = picSettings.LBound To picSettings.UBound
            ' Unlike the layers, every settings panel updates PrevLeft, not only those tagged
            ' MAG_REC.
            Dim tmp As Integer = GetProp(picSettings.Item(i).Handle.ToInt32, "PrevLeft")
            tmp = tmp + (picSettings.Item(i).Left - (tsIcons.Width + 8))
            SetProp(picSettings.Item(i).Handle.ToInt32, "PrevLeft", tmp)
            ' Settings panels use the full height, with no room taken off for the status bar.
            picSettings.Item(i).SetBounds(tsIcons.Width + 8, 8, ClientRectangle.Width - tsIcons.Width - tsInfo.Width - 16, ClientRectangle.Height - 16)
        Next i

        Cursor = TmpCursor
    End Sub
End Class
