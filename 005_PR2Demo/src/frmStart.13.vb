' Builds the read-only settings summary shown for a scan mode, together with the two helpers it
' depends on. InfoUpdate reads the program's INI file (MyPath plus the assembly name plus ".INI")
' through GetPrivateProfileString and GetPrivateProfileInt. It turns each stored code into the
' caption of the radio button whose Tag matches, then appends label and value pairs to
' ModeInfo(ModeIdx).info.Text. Every append goes through FormatText, which measures the current
' last line on picFrameInfo and either continues that line or wraps to a new indented one.
' FindControl resolves per-tab frame captions by name anywhere under the form, and mouse movement
' over a picIcon array element forwards its index to SelPicIcon.
Option Strict Off
Option Explicit On
Partial Friend Class frmStart
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region 
	
	''' <summary>
	''' Rebuilds the info text for one ModeInfo entry in a fixed order: scan area, scan mode,
	''' resolution, the MICR type for MICR_REC, a Color/CIS/Movement/Threshold/Brightness block per
	''' tab of tsAdvSettings, and finally fixed preview settings. The scan-area assignment does not
	''' include the old text, so it replaces whatever was there; each later step extends it.
	''' </summary>
	Private Sub InfoUpdate(ByRef ModeIdx As Short)
        Dim Mode, Temp, KeyName, KeyValue, DefString As String
		Dim i As Short
        ' Loop variable of every caption lookup; after Exit For it still refers to the matched
        ' button, whose Text is then read.
        Dim RadioCtrl As RadioButton
        ' Holds whichever radio array the current tab's Tag selects for the color, CIS and
        ' movement lookups.
        Dim RadioArrayCtrl As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
        Dim nSize As Integer
		
        Mode = ModeInfo(ModeIdx).Name_Renamed

        ' Only IMG_ACQ, OPT_REC and MICR_REC get a summary; any other mode name jumps to the end
        ' label and leaves its info text untouched.
        If Mode = "IMG_ACQ" OrElse Mode = "OPT_REC" Then
        ElseIf Mode = "MICR_REC" Then
        Else
            GoTo next_mode_info
        End If

        ' When a crop rectangle is enabled and visible for the currently selected acquisition tab,
        ' the area is reported as a selection instead of the INI value.
        If MouseCropEnabled(tsImgAcq.SelectedIndex) And ZBRect(tsImgAcq.SelectedIndex).Visible Then
            ModeInfo(ModeIdx).info.Text = FormatText(frmScanArea.Text & ":", "Selected area", ModeInfo(ModeIdx).info.Width)
        Else
            'Read from INI file the Scan Area
            Temp = StrDup(32, vbNullChar)
            ' Temp is a 32-character null buffer that the API fills; here KeyName holds the
            ' section, DefString the key and KeyValue the default returned when the key is absent.
            KeyName = "SCAN_SETTINGS"
            DefString = "SCAN_AREA_MODE"
            KeyValue = "FP"
            nSize = Len(Temp)
            ' The return value is the count of characters copied without the terminating null, so
            ' the Left call cuts off the unused buffer tail; longer stored values come back
            ' truncated to 31 characters.
            nSize = GetPrivateProfileString(KeyName, DefString, KeyValue, Temp, nSize, MyPath & My.Application.Info.AssemblyName & ".INI")
            Temp = Microsoft.VisualBasic.Left(Temp, nSize)
            ' Picks the scan-area radio button whose Tag equals the stored code; its caption is
            ' what the summary shows.
            For Each RadioCtrl In optScanAreaMode
                If RadioCtrl.Tag = Temp Then Exit For
            Next RadioCtrl
            ModeInfo(ModeIdx).info.Text = FormatText(frmScanArea.Text & ":", RadioCtrl.Text, ModeInfo(ModeIdx).info.Width)

            ' U selects a user-defined rectangle, so left, width, top and height from section
            ' SCAN_RECT are listed on lines indented by six spaces, with defaults 0, 10, 0 and 10;
            ' Str puts a leading space before non-negative numbers, so a stored 5 shows as ": 5".
            If Temp = "U" Then
                'User area:SCAN_RECT=
                'UPGRADE_WARNING: Couldn't resolve default property of object ModeInfo.info. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                ModeInfo(ModeIdx).info.Text = ModeInfo(ModeIdx).info.Text & vbCrLf & Space(6) & lblL.Text & ":" & Str(GetPrivateProfileInt("SCAN_RECT", "L", 0, MyPath & My.Application.Info.AssemblyName & ".INI")) & vbCrLf & Space(6) & lblW.Text & ":" & Str(GetPrivateProfileInt("SCAN_RECT", "W", 10, MyPath & My.Application.Info.AssemblyName & ".INI")) & vbCrLf & Space(6) & lblT.Text & ":" & Str(GetPrivateProfileInt("SCAN_RECT", "T", 0, MyPath & My.Application.Info.AssemblyName & ".INI")) & vbCrLf & Space(6) & lblH.Text & ":" & Str(GetPrivateProfileInt("SCAN_RECT", "H", 10, MyPath & My.Application.Info.AssemblyName & ".INI"))
            End If
        End If

        'Read from INI file the Scan Mode
        Temp = StrDup(32, vbNullChar)
        ' Scan mode follows the same buffer pattern with default FR, and the matching optScanMode
        ' caption is appended on a new line.
        KeyName = "SCAN_SETTINGS"
        DefString = "SCAN_MODE"
        KeyValue = "FR"
        nSize = Len(Temp)
        nSize = GetPrivateProfileString(KeyName, DefString, KeyValue, Temp, nSize, MyPath & My.Application.Info.AssemblyName & ".INI")
        Temp = Microsoft.VisualBasic.Left(Temp, nSize)
        For Each RadioCtrl In optScanMode
            If RadioCtrl.Tag = Temp Then Exit For
        Next RadioCtrl
        'UPGRADE_WARNING: Couldn't resolve default property of object ModeInfo.info. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        ModeInfo(ModeIdx).info.Text = FormatText(ModeInfo(ModeIdx).info.Text & vbCrLf & frmScanMode.Text & ":", RadioCtrl.Text, ModeInfo(ModeIdx).info.Width)

        'Read from INI file the Resolution
        Temp = StrDup(32, vbNullChar)
        ' Resolution is shown as the raw stored string rather than mapped through radio buttons;
        ' its default is ScanDefRes.
        KeyName = "SCAN_SETTINGS"
        DefString = "RESOLUTION"
        KeyValue = ScanDefRes
        nSize = Len(Temp)
        nSize = GetPrivateProfileString(KeyName, DefString, KeyValue, Temp, nSize, MyPath & My.Application.Info.AssemblyName & ".INI")
        Temp = Microsoft.VisualBasic.Left(Temp, nSize)
        'UPGRADE_WARNING: Couldn't resolve default property of object ModeInfo.info. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        ModeInfo(ModeIdx).info.Text = FormatText(ModeInfo(ModeIdx).info.Text & vbCrLf & frmResolution.Text & ":", Temp, ModeInfo(ModeIdx).info.Width)

        ' Only MICR_REC adds the MICR type, read from its own MICR_REC section with default CMC7.
        If ModeInfo(ModeIdx).Name_Renamed = "MICR_REC" Then
            Temp = StrDup(32, vbNullChar)
            'Read MICR type from INI
            KeyName = "MICR_REC"
            DefString = "MICR_TYPE"
            KeyValue = "CMC7"
            nSize = Len(Temp)
            nSize = GetPrivateProfileString(KeyName, DefString, KeyValue, Temp, nSize, MyPath & My.Application.Info.AssemblyName & ".INI")
            Temp = Microsoft.VisualBasic.Left(Temp, nSize)
            For Each RadioCtrl In optMICRType
                If RadioCtrl.Tag = Temp Then Exit For
            Next RadioCtrl
            'UPGRADE_WARNING: Couldn't resolve default property of object ModeInfo.info. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            ModeInfo(ModeIdx).info.Text = FormatText(ModeInfo(ModeIdx).info.Text & vbCrLf & frmMICRType.Text & ":", RadioCtrl.Text, ModeInfo(ModeIdx).info.Width)
        End If

        'Update Color settings
        For i = 0 To tsAdvSettings.TabCount - 1
            'UPGRADE_WARNING: Couldn't resolve default property of object ModeInfo.info. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            ModeInfo(ModeIdx).info.Text = ModeInfo(ModeIdx).info.Text & vbCrLf & tsAdvSettings.TabPages(i).Text & ":" & vbCrLf & Space(3) & FindControl(Me, "frm" & tsAdvSettings.TabPages(i).Tag & "Color").Text & ":"
            '--------- Color ------------------------------------------------------
            KeyName = tsAdvSettings.TabPages(i).Tag & "_COLOR"
            ' Inside this loop the variable roles shift: KeyValue carries the section
            ' SCAN_SETTINGS, KeyName the per-tab key built from the Tag (F_COLOR for Tag F), and
            ' DefString the default, here G16.
            Temp = StrDup(32, vbNullChar)
            KeyValue = "SCAN_SETTINGS"
            DefString = "G16"
            nSize = Len(Temp)
            nSize = GetPrivateProfileString(KeyValue, KeyName, DefString, Temp, nSize, MyPath & My.Application.Info.AssemblyName & ".INI")
            Temp = Microsoft.VisualBasic.Left(Temp, nSize)
            ' The tab Tag chooses the F or R radio array, and the loop below finds the caption for
            ' the stored code in it.
            Select Case tsAdvSettings.TabPages(i).Tag
                Case "F" : RadioArrayCtrl = optFColor
                Case "R" : RadioArrayCtrl = optRColor
                Case Else
                    RadioArrayCtrl = Nothing
            End Select
            For Each RadioCtrl In RadioArrayCtrl
                If RadioCtrl.Tag = Temp Then Exit For
            Next
            'UPGRADE_WARNING: Couldn't resolve default property of object ModeInfo.info. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            ModeInfo(ModeIdx).info.Text = FormatText(ModeInfo(ModeIdx).info.Text, RadioCtrl.Text, ModeInfo(ModeIdx).info.Width)
            'UPGRADE_WARNING: Couldn't resolve default property of object ModeInfo.info. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            ModeInfo(ModeIdx).info.Text = ModeInfo(ModeIdx).info.Text & vbCrLf & Space(3) & FindControl(Me, "frm" & tsAdvSettings.TabPages(i).Tag & "CIS").Text & ":"
            '--------- CIS --------------------------------------------------------
            KeyName = tsAdvSettings.TabPages(i).Tag & "_CIS"
            ' CIS uses the same lookup with key Tag_CIS and default RG; its label is the frame
            ' named frm plus Tag plus CIS.
            Temp = StrDup(32, vbNullChar)
            KeyValue = "SCAN_SETTINGS"
            DefString = "RG"
            nSize = Len(Temp)
            nSize = GetPrivateProfileString(KeyValue, KeyName, DefString, Temp, nSize, MyPath & My.Application.Info.AssemblyName & ".INI")
            Temp = Microsoft.VisualBasic.Left(Temp, nSize)
            Select Case tsAdvSettings.TabPages(i).Tag
                Case "F" : RadioArrayCtrl = optFCIS
                Case "R" : RadioArrayCtrl = optRCIS
                Case Else
                    RadioArrayCtrl = Nothing
            End Select
            For Each RadioCtrl In RadioArrayCtrl
                If RadioCtrl.Tag = Temp Then Exit For
            Next
            'UPGRADE_WARNING: Couldn't resolve default property of object ModeInfo.info. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            ModeInfo(ModeIdx).info.Text = FormatText(ModeInfo(ModeIdx).info.Text, RadioCtrl.Text, ModeInfo(ModeIdx).info.Width)
            'UPGRADE_WARNING: Couldn't resolve default property of object ModeInfo.info. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            ModeInfo(ModeIdx).info.Text = ModeInfo(ModeIdx).info.Text & vbCrLf & Space(3) & FindControl(Me, "frm" & tsAdvSettings.TabPages(i).Tag & "Movement").Text & ":"
            '--------- Movement ----------------------------------------------------------------
            KeyName = tsAdvSettings.TabPages(i).Tag & "_MOVEMENT"
            ' Movement uses key Tag_MOVEMENT and default RV.
            Temp = StrDup(32, vbNullChar)
            KeyValue = "SCAN_SETTINGS"
            DefString = "RV"
            nSize = Len(Temp)
            nSize = GetPrivateProfileString(KeyValue, KeyName, DefString, Temp, nSize, MyPath & My.Application.Info.AssemblyName & ".INI")
            Temp = Microsoft.VisualBasic.Left(Temp, nSize)
            Select Case tsAdvSettings.TabPages(i).Tag
                Case "F" : RadioArrayCtrl = optFMovement
                Case "R" : RadioArrayCtrl = optRMovement
                Case Else
                    RadioArrayCtrl = Nothing
            End Select
            For Each RadioCtrl In RadioArrayCtrl
                If RadioCtrl.Tag = Temp Then Exit For
            Next
            'UPGRADE_WARNING: Couldn't resolve default property of object ModeInfo.info. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            ModeInfo(ModeIdx).info.Text = FormatText(ModeInfo(ModeIdx).info.Text, RadioCtrl.Text, ModeInfo(ModeIdx).info.Width)
            ' Threshold and brightness are numeric, read with GetPrivateProfileInt with defaults
            ' 128 and 100, and labelled by frames such as frmFThreshold and frmFBrightness for Tag
            ' F.
            KeyName = tsAdvSettings.TabPages(i).Tag & "_THRESHOLD"
            'UPGRADE_WARNING: Couldn't resolve default property of object ModeInfo.info. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            ModeInfo(ModeIdx).info.Text = FormatText(ModeInfo(ModeIdx).info.Text & vbCrLf & Space(3) & FindControl(Me, "frm" & tsAdvSettings.TabPages(i).Tag & "Threshold").Text & ":", Str(GetPrivateProfileInt("SCAN_SETTINGS", KeyName, 128, MyPath & My.Application.Info.AssemblyName & ".INI")), ModeInfo(ModeIdx).info.Width)
            KeyName = tsAdvSettings.TabPages(i).Tag & "_BRIGHTNESS"
            'UPGRADE_WARNING: Couldn't resolve default property of object ModeInfo.info. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            ModeInfo(ModeIdx).info.Text = FormatText(ModeInfo(ModeIdx).info.Text & vbCrLf & Space(3) & FindControl(Me, "frm" & tsAdvSettings.TabPages(i).Tag & "Brightness").Text & ":", Str(GetPrivateProfileInt("SCAN_SETTINGS", KeyName, 100, MyPath & My.Application.Info.AssemblyName & ".INI")), ModeInfo(ModeIdx).info.Width)
        Next i

        'UPGRADE_WARNING: Couldn't resolve default property of object ModeInfo.info. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        ModeInfo(ModeIdx).info.Text = FormatText(ModeInfo(ModeIdx).info.Text & vbCrLf & vbCrLf & cmdPreview.Text & " settings:" & vbCrLf & Space(3), optScanAreaMode(1).Text, ModeInfo(ModeIdx).info.Width)
        'UPGRADE_WARNING: Couldn't resolve default property of object ModeInfo.info. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        ModeInfo(ModeIdx).info.Text = FormatText(ModeInfo(ModeIdx).info.Text & vbCrLf & Space(3), "200 DPI", ModeInfo(ModeIdx).info.Width)

        ' The preview block is fixed rather than read from the INI: the second scan-area option
        ' caption, 200 DPI, and a color code chosen by model, C24 on PR2PLUS and BW otherwise,
        ' shown as its optFColor caption.
        If PR2Model = PR2_MODEL.PR2M_PR2PLUS Then
            Temp = "C24"
        Else
            Temp = "BW"
        End If
        For Each RadioCtrl In optFColor
            If RadioCtrl.Tag = Temp Then Exit For
        Next
        ' Temp is reused to carry the caption rather than the code.
        Temp = RadioCtrl.Text
        'UPGRADE_WARNING: Couldn't resolve default property of object ModeInfo.info. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        ModeInfo(ModeIdx).info.Text = FormatText(ModeInfo(ModeIdx).info.Text & vbCrLf & Space(3), Temp, ModeInfo(ModeIdx).info.Width)
' Jump target for unsupported modes; nothing follows it, so those modes keep their previous text.
next_mode_info: 
	End Sub
	
	''' <summary>
	''' Searches a control tree for a control with the given name: first the direct children through
	''' the name indexer, then depth-first inside each child that has children. It returns the first
	''' hit in collection order, or Nothing if no control anywhere below has that name.
	''' </summary>
	Private Function FindControl(ByRef ContainerCtrl As Control, ByVal CtrlName As String) As Control
        Dim tmpRetCtrl As Control

        tmpRetCtrl = Nothing

        ' The ControlCollection string indexer returns Nothing rather than throwing when no child
        ' has this name, which lets the recursive search take over.
        tmpRetCtrl = ContainerCtrl.Controls.Item(CtrlName)
        If tmpRetCtrl Is Nothing Then
            For Each CtrlV As Control In ContainerCtrl.Controls
                If CtrlV.HasChildren Then
                    tmpRetCtrl = FindControl(CtrlV, CtrlName)
                    ' An empty Then branch keeps looking in the next child while this subtree
                    ' found nothing; the first match ends the loop.
                    If tmpRetCtrl Is Nothing Then
                    Else
                        Exit For
                    End If
                End If
            Next
        End If
        FindControl = tmpRetCtrl
    End Function
	
	''' <summary>
	''' Appends NewStr to TxtStr, either after one space on the current last line or on a new line
	''' indented by three spaces. The choice depends on whether the combined last line, measured
	''' with picFrameInfo's font, is narrower than TextMaxW, which every caller passes as the info
	''' control's width.
	''' </summary>
	Private Function FormatText(ByRef TxtStr As String, ByRef NewStr As String, ByRef TextMaxW As Single) As String
		Dim ff As Integer
		Dim LastLine As String
		
		' InStrRev gives the 1-based position of the last CR LF, or 0 when there is none.
		ff = InStrRev(TxtStr, vbCrLf)
		'In TxtStr there is not vbCrLf so set ff to the first char position
		If ff <= 0 Then ff = -1
        ' Skipping two characters past the CR LF isolates the last line. For "Mode: A" & vbCrLf &
        ' "Res:" the pair sits at 8, and Mid from 10 gives "Res:"; with no break, ff is -1, so Mid
        ' starts at 1 and takes the whole string.
        LastLine = Mid(TxtStr, ff + 2)
		Using g As System.Drawing.Graphics = picFrameInfo.CreateGraphics
			' Only the last line is measured because earlier lines are already laid out; the test
			' is strict, so a line exactly TextMaxW wide wraps.
			If g.MeasureString(LastLine & Space(1) & NewStr, picFrameInfo.Font).Width < TextMaxW Then
				FormatText = TxtStr & Space(1) & NewStr
			Else
				' On wrap the value starts a new line with three spaces, matching the indentation
				' used for entries under a tab heading.
				FormatText = TxtStr & vbCrLf & Space(3) & NewStr
			End If
		End Using
	End Function
	
	Private Sub picIcon_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picIcon.MouseMove
		' GetIndex turns the sending icon of the picIcon control array into its index, so moving
		' over any icon selects that icon through SelPicIcon.
		Dim Index As Short = picIcon.GetIndex(eventSender)
		SelPicIcon(Index)
	End Sub
	
End Class
