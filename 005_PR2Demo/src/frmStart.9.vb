' Sets up and tears down the main window of a device demo: Load runs once per start, and Resize
' and FormClosed act on the state Load leaves behind. Load exits early if another process with the
' same name is running. Otherwise it reads INI settings, cursors and a language library from the
' start-up folder, binds the six ModeInfo entries to their controls by Tag, lays out the panels
' and turns on device detection. The frmStartLoaded flag, set near the end of Load, keeps Resize
' idle until then. The "PrevLeft" window properties set in Load are removed in FormClosed.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmStart
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Steps run in order. Later placements read Left, Top, Width and Height of controls placed
	''' earlier, so moving a step can shift every control after it.
	''' </summary>
	Private Sub frmStart_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim tmpIcon As System.Drawing.Bitmap
        Dim i As Short
        Dim k1 As Short
        Dim hCursor As IntPtr
        Dim tmpStr As String
        Dim tmpLen As Integer
        Dim X As Integer

        ' GetProcessesByName includes this process, so an upper bound above 0 means at least one
        ' other copy is running, and this one closes without loading anything.
        If UBound(Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)) > 0 Then
            Me.Close()
            Exit Sub
        End If

		MyPath = System.Windows.Forms.Application.StartupPath
		' File names are appended directly to MyPath, so it must end with a path separator.
		If MyPath.EndsWith(IO.Path.DirectorySeparatorChar) = False Then
			MyPath = MyPath & IO.Path.DirectorySeparatorChar
		End If
		Me.Text = My.Application.Info.Title

		' Escape, carriage return and line feed kept in shared fields for use elsewhere.
		e = Chr(27)
		cr = Chr(13)
		lf = Chr(10)

        ZBPen = New Pen(Color.Red, 1.0)
        ZBPen.DashStyle = Drawing2D.DashStyle.Dot

		' Each of the three cursors falls back to Cursors.No when the .cur file is missing or
		' unreadable, which LoadCursorFromFile reports as a zero handle. CustomCursor is therefore
		' always filled.
		tmpStr = MyPath & "ZOOM_IN.cur"
		hCursor = LoadCursorFromFile(tmpStr)
        If Not hCursor.Equals(IntPtr.Zero) Then
            CustomCursor.ZoomIn = New Cursor(hCursor)
        Else
            CustomCursor.ZoomIn = Cursors.No
		End If

		tmpStr = MyPath & "ZOOM_OUT.cur"
		hCursor = LoadCursorFromFile(tmpStr)
        If Not hCursor.Equals(IntPtr.Zero) Then
            CustomCursor.ZoomOut = New Cursor(hCursor)
        Else
            CustomCursor.ZoomOut = Cursors.No
		End If

		tmpStr = MyPath & "ZOOM_SEL.cur"
		hCursor = LoadCursorFromFile(tmpStr)
        If Not hCursor.Equals(IntPtr.Zero) Then
            CustomCursor.ZoomSel = New Cursor(hCursor)
        Else
            CustomCursor.ZoomSel = Cursors.No
		End If

        ZoomMode = ZOOM_MODE.ZoomSel

        ' GetPrivateProfileString needs a writable buffer, here 128 NULs. It returns the number of
        ' characters copied, so Left cuts off the unused NULs. A missing key gives the default
        ' shown.
        tmpStr = StrDup(128, Chr(0))
        tmpLen = GetPrivateProfileString("SETTINGS", "ADMIN", "xxxxxx", tmpStr, Len(tmpStr), MyPath & My.Application.Info.AssemblyName & ".INI")
        FInfo.Admin = VB.Left(tmpStr, tmpLen)

        tmpStr = StrDup(128, Chr(0))
        tmpLen = GetPrivateProfileString("SETTINGS", "DEBUG", "0", tmpStr, Len(tmpStr), MyPath & My.Application.Info.AssemblyName & ".INI")
        FInfo.Debug = VB.Left(tmpStr, tmpLen)

        tmpStr = StrDup(128, Chr(0))
        tmpLen = GetPrivateProfileString("SETTINGS", "TRACE", "0", tmpStr, Len(tmpStr), MyPath & My.Application.Info.AssemblyName & ".INI")
        FInfo.Trace = VB.Left(tmpStr, tmpLen)

        ' Masking the UI language with &H3FF keeps only the primary language ID. &H10 loads
        ' ITALang.dll, and any other value loads USALang.dll. The library handle is released in
        ' FormClosed.
        X = GetUserDefaultUILanguage() And &H3FF
        If X = &H10 Then
            UserPrimaryLangID = &H10
            hLangLibInst = LoadLibrary(MyPath & "ITALang.dll")
        Else
            UserPrimaryLangID = &H9
            hLangLibInst = LoadLibrary(MyPath & "USALang.dll")

        End If

        ' One entry per tsImgAcq tab for zoom rectangle, scale, minimum scale and crop state. The
        ' document lists start empty, with a count of zero.
        ReDim AcqImgLoad(tsImgAcq.TabCount - 1, 0)
        ReDim AcqDocsThumbs(0)
        ReDim AcqDocsStr(0)
        AcqDocsCount = 0

        ReDim ZBRect(tsImgAcq.TabCount - 1)
        ReDim fScale(tsImgAcq.TabCount - 1)
        ReDim fScaleMin(tsImgAcq.TabCount - 1)
        ReDim MouseCropEnabled(tsImgAcq.TabCount - 1)
        ' Six modes, indexes 0 to 5. The loops below and in Resize assume this count. Mode 0
        ' (START) is active and shows its layer. Only DOC_PRINT has its icon enabled at start.
        ReDim ModeInfo(5)

        ModeInfo(0).Name_Renamed = "START"
        ModeInfo(0).LayerVisible = True
        ActiveModeIdx = 0

        ModeInfo(1).Name_Renamed = "DOC_PRINT"
        ModeInfo(1).IconEnabled = True
        ModeInfo(2).Name_Renamed = "IMG_ACQ"
        ModeInfo(3).Name_Renamed = "OPT_REC"
        ModeInfo(4).Name_Renamed = "MAG_REC"
        ModeInfo(5).Name_Renamed = "MICR_REC"

        tsIconsW = tsIcons.Width
        tsInfoW = tsInfo.Width
        Me.BackColor = ColorTranslator.FromOle(RGB(203, 198, 194))
        tbInfo.BackColor = ColorTranslator.FromOle(RGB(252, 252, 253))
        picFrameInfo.BackColor = ColorTranslator.FromOle(RGB(252, 252, 253))

        ' The panel is as high as the info tab once Resize makes tsInfo as high as the window,
        ' which autoscaling to the system's font and dpi may make lower than the designer's 590.
        picFrameInfo.SetBounds(0, 0, tbInfo.ClientRectangle.Width, Me.ClientRectangle.Height - tsInfo.Height + tbInfo.Height)

        picLogo.SetBounds((picFrameInfo.ClientRectangle.Width - picLogo.Width) / 2, 26, 0, 0, BoundsSpecified.Location)
        tmpIcon = My.Resources.ResourceManager.GetObject("bmpLOGO")
        picLogo.Image = tmpIcon

        lblSettings.Text = GetCustomResource("SETTINGS_STR")

        For i = 0 To sbStart.Items.Count - 1
            sbStart.Items(i).BackColor = ColorTranslator.FromOle(RGB(252, 252, 253))
        Next

        ' Binds each mode to its controls. The icon must match the Tag exactly, while info label,
        ' layer and settings panel only need a Tag that contains the mode name. The first match
        ' wins. A mode with no layer or settings panel keeps its ResReq flags False.
        For i = 0 To 5
            For k1 = picIcon.LBound To picIcon.UBound
                If ModeInfo(i).Name_Renamed = picIcon(k1).Tag Then
                    ModeInfo(i).Icon_Renamed = picIcon(k1)

                    ' A disabled mode gets the "bmp<Tag>_GRAY" resource, and IconPic records which
                    ' of the two images is shown.
                    If ModeInfo(i).IconEnabled = False Then
                        tmpIcon = My.Resources.ResourceManager.GetObject("bmp" & picIcon(k1).Tag & "_GRAY")
                        picIcon(k1).Image = tmpIcon
                        ModeInfo(i).IconPic = picIcon(k1).Tag & "_GRAY"
                    Else
                        tmpIcon = My.Resources.ResourceManager.GetObject("bmp" & picIcon(k1).Tag)
                        picIcon(k1).Image = tmpIcon
                        ModeInfo(i).IconPic = picIcon(k1).Tag
                    End If
                    Exit For
                End If
            Next

            For k1 = lblInfo.LBound To lblInfo.UBound
                If InStr(1, lblInfo(k1).Tag, ModeInfo(i).Name_Renamed) Then
                    ModeInfo(i).info = lblInfo(k1)
                    Exit For
                End If
            Next

            For k1 = picLayer.LBound To picLayer.UBound
                If InStr(1, picLayer(k1).Tag, ModeInfo(i).Name_Renamed) Then
                    ModeInfo(i).Layer = picLayer(k1)
                    ModeInfo(i).LayerResReq = True
                    Exit For
                End If
            Next

            For k1 = picSettings.LBound To picSettings.UBound
                If InStr(1, picSettings(k1).Tag, ModeInfo(i).Name_Renamed) Then
                    ModeInfo(i).Settings = picSettings(k1)
                    ModeInfo(i).SettingsResReq = True
                    Exit For
                End If
            Next

        Next

        lblSettings.ForeColor = ColorTranslator.FromOle(RGB(236, 0, 5))
        lblSettings.SetBounds((picFrameInfo.ClientRectangle.Width - lblSettings.Width) / 2, picFrameInfo.ClientRectangle.Height - lblSettings.Height - 20, 0, 0, BoundsSpecified.Location)
        lblSettings.Enabled = False

        For i = lblInfo.LBound To lblInfo.UBound
            lblInfo(i).BackColor = System.Drawing.Color.Transparent
            ' Info labels fill the space between the logo and lblSettings. Example: logo at 26
            ' with height 100 and lblSettings.Top = 500 gives (500 − 126 − 34) / 1.16 ≈ 293.
            lblInfo(i).SetBounds(2, picLogo.Top + picLogo.Height + 4, picFrameInfo.ClientRectangle.Width - 4, (lblSettings.Top - picLogo.Top - picLogo.Height - 4 - 20 - 10) / 1.16)
        Next

        ModeInfo(0).info.Visible = True

        lblHelp.BackColor = System.Drawing.Color.Transparent
        ' lblHelp sits 10 below the start info label and is one sixth of its height or less. A 293
        ' label gives CInt(293 / 6.25) = 47.
        lblHelp.SetBounds(ModeInfo(0).info.Left, ModeInfo(0).info.Top + ModeInfo(0).info.Height + 10, _
                           ModeInfo(0).info.Width, CInt(ModeInfo(0).info.Height / 6.25))

        tbIcons.BackColor = ColorTranslator.FromOle(RGB(252, 252, 253))

        For i = picLayer.LBound To picLayer.UBound
            picLayer(i).BackColor = ColorTranslator.FromOle(RGB(252, 252, 253))
        Next

        pnlThumbs.BackColor = ColorTranslator.FromOle(RGB(252, 252, 253))

        ' Reading Handle creates the window if needed. The property is removed again in
        ' FormClosed.
        SetProp(frmPassbookRun.Parent.Handle.ToInt32, "PrevLeft", 0)
        ' Spreads the two frames so the left gap, the middle gap and the right gap are equal.
        ' Parent width 600 with two 150-wide frames puts Read at 300 / 3 = 100 and Write at 600 −
        ' 150 − 100 = 350, leaving a gap of 100 each time.
        frmMagRead.SetBounds((frmMagRead.Parent.ClientRectangle.Width - frmMagRead.Width - frmMagWrite.Width) / 3, 0, 0, 0, BoundsSpecified.X)
        frmMagWrite.SetBounds(frmMagWrite.Parent.ClientRectangle.Width - frmMagWrite.Width - frmMagRead.Left, 0, 0, 0, BoundsSpecified.X)
        frmPassbookRun.SetBounds((frmPassbookRun.Parent.ClientRectangle.Width - frmPassbookRun.Width) / 2, 0, 0, 0, BoundsSpecified.X)

        For Each pic As PictureBox In picPassbook
            pic.BackColor = ColorTranslator.FromOle(RGB(252, 252, 253))
            ' Each passbook picture loads the resource "bmpPB_" plus its Tag. Each document-print
            ' tab below loads "bmp<Tag>_PIC" as its background.
            tmpIcon = My.Resources.ResourceManager.GetObject("bmpPB_" & pic.Tag)
            pic.Image = tmpIcon
        Next

        For i = 0 To tsDocPrint.TabCount - 1
            tmpIcon = My.Resources.ResourceManager.GetObject("bmp" & tsDocPrint.TabPages(i).Tag & "_PIC")
            tsDocPrint.TabPages(i).BackgroundImage = tmpIcon
        Next

        tsDocPrint.SelectedTab = tbBARCODE

        For i = 0 To tsDocPrint.TabCount - 1
            tsDocPrint.TabPages(i).BackColor = ColorTranslator.FromOle(RGB(252, 252, 253))
        Next

        tmpIcon = My.Resources.ResourceManager.GetObject("bmpPR2_PIC")
        picPR2Stretched.Image = tmpIcon

        For i = picSettings.LBound To picSettings.UBound
            SetProp(picSettings(i).Handle.ToInt32, "PrevLeft", 0)
            ' Settings panels span the space between the icon strip and the info strip with an
            ' 8-pixel margin. Resize repeats this sizing.
            picSettings(i).SetBounds(tsIcons.Width + 8, 8, Me.ClientRectangle.Width - tsIcons.Width - tsInfo.Width - 16, Me.ClientRectangle.Height - 16)
            picSettings(i).BackColor = ColorTranslator.FromOle(RGB(252, 252, 253))
        Next

        For i = 0 To tsAdvSettings.TabCount - 1
            tsAdvSettings.TabPages(i).BackColor = ColorTranslator.FromOle(RGB(252, 252, 253))
        Next

        ' frmScanMode is centred using frmScanArea's width, so both frames share the same left
        ' edge. The controls below chain from it, each placed from the bounds of one set earlier.
        frmScanMode.SetBounds((frmScanArea.Parent.ClientRectangle.Width - frmScanArea.Width) / 2, 6, 0, 0, BoundsSpecified.Location)
        frmScanArea.SetBounds(frmScanMode.Left, frmScanMode.Top + frmScanMode.Height + 6, 0, 0, BoundsSpecified.Location)
        tsAdvSettings.SetBounds(frmScanMode.Left, frmScanArea.Top + frmScanArea.Height + 6, 0, 0, BoundsSpecified.Location)
        frmResolution.SetBounds(tsAdvSettings.Left + tsAdvSettings.Width - frmResolution.Width, tsAdvSettings.Top + tsAdvSettings.Height + 6,0, 0, BoundsSpecified.Location)
        frmMICRType.SetBounds(frmResolution.Left - frmMICRType.Width - 6, frmResolution.Top, 0, 0, BoundsSpecified.Location)
        frmADF.SetBounds(tsAdvSettings.Left, frmResolution.Top - 3, 0, 0, BoundsSpecified.Location)
        ChkTransparent.SetBounds(frmADF.Left + frmADF.Width + 12, frmADF.Top + frmADF.Height - ChkTransparent.Height, 0, 0, BoundsSpecified.Location)
        ChkSlowMotion.SetBounds(ChkTransparent.Left + ChkTransparent.Width + 12, ChkTransparent.Top, 0, 0, BoundsSpecified.Location)
        ChkOCRShowAll.SetBounds(ChkSlowMotion.Left + ChkSlowMotion.Width + 12, ChkTransparent.Top, 0, 0, BoundsSpecified.Location)
        ChkDeskew.SetBounds(ChkTransparent.Left, ChkTransparent.Top + ChkTransparent.Height + 6, 0, 0, BoundsSpecified.Location)
        frmMICRPos.SetBounds(frmResolution.Left, frmResolution.Top + frmResolution.Height + 6, 0, 0, BoundsSpecified.Location)

        cmdOK.SetBounds(tsAdvSettings.Left, frmScanArea.Parent.ClientSize.Height - cmdOK.Height - 12, 0, 0, BoundsSpecified.Location)
        cmdCancel.SetBounds(cmdOK.Left + cmdOK.Width + 12, cmdOK.Top, 0, 0, BoundsSpecified.Location)
        cmdApply.SetBounds(cmdCancel.Left + cmdCancel.Width + 12, cmdOK.Top, 0, 0, BoundsSpecified.Location)

        ' The second set of OK, Cancel and Apply buttons copies the first set's positions.
        cmdOK1.SetBounds(cmdOK.Left, cmdOK.Top, 0, 0, BoundsSpecified.Location)
        cmdCancel1.SetBounds(cmdCancel.Left, cmdCancel.Top, 0, 0, BoundsSpecified.Location)
        cmdApply1.SetBounds(cmdApply.Left, cmdApply.Top, 0, 0, BoundsSpecified.Location)

        frmPNS.SetBounds((frmPNS.Parent.ClientRectangle.Width - frmPNS.Width) / 2, (cmdOK1.Top - frmPNS.Height) / 2, 0, 0, BoundsSpecified.Location)
        ' Width and height start at 1, so the area cannot be empty, and left and top start at 0.
        ' Threshold and brightness, front and rear, range over 1 to 255.
        udL.Minimum = 0
        udL.Maximum = 209
        udT.Minimum = 0
        udT.Maximum = 593
        udW.Minimum = 1
        udW.Maximum = 210
        udH.Minimum = 1
        udH.Maximum = 593

        udFThreshold.Minimum = 1
        udFThreshold.Maximum = 255
        udFBrightness.Minimum = 1
        udFBrightness.Maximum = 255
        udRThreshold.Minimum = 1
        udRThreshold.Maximum = 255
        udRBrightness.Minimum = 1
        udRBrightness.Maximum = 255

        For i = picAcqImg.LBound To picAcqImg.UBound
            picAcqImg(i).BackColor = ColorTranslator.FromOle(RGB(252, 252, 253))
        Next

        tbFront.BackColor = ColorTranslator.FromOle(RGB(252, 252, 253))
        tbRear.BackColor = ColorTranslator.FromOle(RGB(252, 252, 253))

        ' Both Apply buttons start disabled.
        cmdApply.Enabled = False
        cmdApply1.Enabled = False

        Dim y As Integer
        Dim h As Short

        y = 0

        ' Stacks icons and their captions down the icon strip, with y as the running top. Caption
        ' height is the line height times the number of lines the text needs at width
        ' tbIcons.Width − 2, rounded up. Text 130 wide in a width of 78 gives 1 plus 1 for the
        ' remainder, so 2 lines.
        For i = picIcon.LBound To picIcon.UBound

            picIcon(i).SetBounds((tbIcons.Width - picIcon(i).Width) / 2, y, 0, 0, BoundsSpecified.Location)
            y = y + picIcon(i).Height + 6

            tmpStr = GetCustomResource(picIcon(i).Tag & "_STR")
            lblIcon(i).Text = tmpStr

            lblIcon(i).BackColor = System.Drawing.Color.Transparent

            Using g As Graphics = Me.CreateGraphics()
                Dim sz As SizeF = g.MeasureString(tmpStr, Me.Font)
                h = sz.Width \ (tbIcons.Width - 2)
                If sz.Width Mod (tbIcons.Width - 2) <> 0 Then h = h + 1

                lblIcon(i).SetBounds(1, y, tbIcons.Width - 2, sz.Height * h)
            End Using
            y = y + lblIcon(i).Height + 18

        Next

        ModeInfo(0).info.Text = GetCustomResource("DEV_STATE_STR")

        ' Passes the index of the picture box that was bound to the DOC_PRINT mode.
        Call SelPicIcon(picIcon.GetIndex(ModeInfo(1).Icon_Renamed))
        udfrmPrintingLine.Value = 2

        ' Must be set before the Resize call below, because Resize does nothing until this flag is
        ' True.
        frmStartLoaded = True

        Call frmStart_Resize(Me, New System.EventArgs())
        ' Under Mono a window made before its container's lands outside it, so the picture boxes'
        ' containers get their windows first, outermost first.
        For Each Container As Control In New Control() {tsImgAcq.Parent, tsImgAcq, tbFront, tbRear}
            ' Reading Handle forces the control's window to be created. The value itself is
            ' discarded.
            Container.Handle.ToInt32()
        Next
        Call mnuSelect_Click(mnuSelect, New System.EventArgs())

        Me.Cursor = Cursors.AppStarting

        ' The timer is turned on last, after all controls and ModeInfo entries are set up.
        tmrDevDetection.Enabled = True

	End Sub

    ''' <summary>
    ''' Stretches both side strips to the full client height. Layers and settings panels are hidden
    ''' and resized, and every mode is flagged as needing a resize.
    ''' </summary>
    Private Sub frmStart_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        Dim i As Short
        If frmStartLoaded = True Then
            ' With the state before this resize, layout is skipped while minimized and also on
            ' the restore from minimized.
            If Me.WindowState <> FormWindowState.Minimized And previousWindowState <> FormWindowState.Minimized Then
                tsIcons.SetBounds(0, 0, tsIcons.Width, Me.ClientRectangle.Height)
                tsInfo.SetBounds(Me.ClientRectangle.Width - tsInfo.Width, 0, tsInfo.Width, Me.ClientRectangle.Height)

                For i = 0 To 5
                    ModeInfo(i).LayerResReq = True
                    ModeInfo(i).SettingsResReq = True
                Next

                For i = picLayer.LBound To picLayer.UBound
                    picLayer(i).Visible = False
                    picLayer(i).SetBounds(tsIcons.Width + 8, 8, Me.ClientRectangle.Width - tsIcons.Width - tsInfo.Width - 16, Me.ClientRectangle.Height - 16 - sbStart.Height)
                Next

                ' After the loop i is one past the upper bound, so i − 1 is the last layer. The
                ' status bar goes right under it in the sbStart.Height gap the layer height left
                ' free.
                sbStart.SetBounds(picLayer(i - 1).Left, picLayer(i - 1).Top + picLayer(i - 1).Height, picLayer(i - 1).Width, 0, (BoundsSpecified.X Or BoundsSpecified.Y) Or BoundsSpecified.Width)

                For i = picSettings.LBound To picSettings.UBound
                    picSettings(i).Visible = False
                    picSettings(i).SetBounds(tsIcons.Width + 8, 8, Me.ClientRectangle.Width - tsIcons.Width - tsInfo.Width - 16, Me.ClientRectangle.Height - 16)
                Next
            End If
            ' Recorded on every resize after loading, including skipped ones, so the next call can
            ' detect a restore from minimized.
            previousWindowState = Me.WindowState
        End If
    End Sub

    Private Sub frmStart_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim i As Short

        ' Removes the "PrevLeft" properties that Load set on the same windows.
        For i = picSettings.LBound To picSettings.UBound
            RemoveProp(picSettings(i).Handle.ToInt32, "PrevLeft")
        Next

        RemoveProp(frmPassbookRun.Parent.Handle.ToInt32, "PrevLeft")

        ' The driver is closed only when cha holds a value, and FreeLibrary then releases the
        ' language library loaded in Load.
        If cha <> "" Then
            Pr2E_Scan.DrvCloseAndRestoreMode(cha)
        End If
        FreeLibrary(hLangLibInst)
    End Sub
End Class
