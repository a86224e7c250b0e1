' Runs the program's main window: on load it ends a second running copy, finds the install INI and
' program folder, and loads an Italian or English language library picked from the user's UI
' language. It then applies one background colour and localized captions to the panels, port
' choices and serial/parallel settings groups, and builds the icon strip from resource bitmaps and
' INI component flags. SelPicIcon keeps each icon's picture in step with its enabled or selected
' state, using PicIconInfo(i).ResPicLoaded to remember which variant is showing. The language
' library handle opened in Load is freed when the form closes, and checking a parity option
' enables Apply.
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.Win32
Imports VB=Microsoft.VisualBasic
Partial Class frmStart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' LAN group boxes; Load only sets their background colour and hides frmLANSettings.
    ''' </summary>
    Public WithEvents frmLANSettings As System.Windows.Forms.GroupBox
    Public WithEvents frmLANPort As System.Windows.Forms.GroupBox
    Public WithEvents frmIPAddress As System.Windows.Forms.GroupBox

    Private Sub frmStart_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim Idx As Short
        Dim componentFlag As Object
        Dim ButName As String
        Dim TmpPicPath As String
        Dim TmpPicIconName As String
        Dim g As System.Drawing.Graphics
        Dim primaryLangId As Integer
        Dim TmpStr As String

        ' GetProcessesByName returns every process with this name, the current one included, so
        ' UBound above 0 means at least two copies; with two running the array has length 2 and
        ' UBound 1, and the newer copy closes itself.
        If UBound(System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess.ProcessName)) > 0 Then
            Me.Close()
        Else

            ' Built from the Program Files folder, not from the folder the program runs in; the
            ' component flags further down are read from this INI.
            InstallToolkitINIPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ProgramFiles) & "\PR2_ToolKit+\InstallToolkit.ini"

            'getting the App path
            MyPath = My.Application.Info.DirectoryPath
            ' Makes sure the folder ends with a backslash so DLL names can be appended directly,
            ' e.g. "C:\App" becomes "C:\App\".
            If VB.Mid(MyPath, VB.Len(MyPath), 1) <> "\" Then MyPath = MyPath & "\"
            Me.Text = My.Application.Info.Title
            'setting up library to load language
            primaryLangId = GetUserDefaultUILanguage() And 1023
            If primaryLangId = LANG_ITALIAN Then
                UserPrimaryLangID = LANG_ITALIAN
                TmpStr = MyPath & "ITALang.dll"
                hLangLibInst = LoadLibrary(TmpStr)
            Else
                ' Any language other than Italian uses the English library.
                UserPrimaryLangID = LANG_ENGLISH
                TmpStr = MyPath & "USALang.dll"
                hLangLibInst = LoadLibrary(TmpStr)
            End If
            ' LoadLibrary returns a zero handle on failure; the message shows Err.LastDllError,
            ' and loading of the form continues either way.
            If hLangLibInst = System.IntPtr.Zero Then
                TmpStr = "Error " & Err.LastDllError & " loading library."
                ShowMsg(TmpStr, Me, MsgBoxStyle.OKOnly)
            End If

            ' set colors
            Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(203, 198, 194))

            ' Captions are looked up by key through GetCustomResource, after the language library
            ' load above.
            lblDevState.Text = GetCustomResource("DEV_STATE_STR")

            picLayer1.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))
            picLayer2.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))
            picLayer3.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))
            picLayer4.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))

            ' Passing BoundsSpecified X + Y changes only the position, so the zero width and
            ' height are ignored; each hidden layer is moved onto picLayer1's top-left corner, and
            ' the layers differ only in which one is visible.
            picLayer2.Visible = False
            picLayer2.SetBounds(picLayer1.Left, picLayer1.Top, 0, 0, System.Windows.Forms.BoundsSpecified.X + System.Windows.Forms.BoundsSpecified.Y)
            picLayer4.Visible = False
            picLayer4.SetBounds(picLayer1.Left, picLayer1.Top, 0, 0, System.Windows.Forms.BoundsSpecified.X + System.Windows.Forms.BoundsSpecified.Y)

            frmPort.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))
            frmPort.Text = GetCustomResource("PRINTER_PORT_STR")

            ' a causa dell'introduzione della USB000, negli ultimi 2 SO il titolo non viene visualizzato correttamnte nel groupbox.
            ' Quindi si riduce la grandezza del titolo se non ci sta

            picLayer3.Font = VB6.FontChangeName(picLayer3.Font, frmPort.Font.Name)
            picLayer3.Font = VB6.FontChangeSize(picLayer3.Font, frmPort.Font.SizeInPoints)
            picLayer3.Font = VB6.FontChangeBold(picLayer3.Font, frmPort.Font.Bold)
            picLayer3.Font = VB6.FontChangeItalic(picLayer3.Font, frmPort.Font.Italic)

            Dim sizeF As System.Drawing.SizeF
            Using gMeasure As System.Drawing.Graphics = Me.picLayer3.CreateGraphics
                ' The extra "H" on each side adds some margin to the caption width before it is
                ' compared with the box width.
                sizeF = gMeasure.MeasureString("H" & frmPort.Text & "H", picLayer3.Font)
            End Using

            ' E.g. a caption measuring 210 px in a 200 px box switches the group box font to 8 pt;
            ' a caption that fits keeps its font size.
            If sizeF.Width >= frmPort.Width Then
                frmPort.Font = VB6.FontChangeSize(frmPort.Font, 8)
            End If


            For Each r As RadioButton In Port
                r.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))
            Next

            cmdApply.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))
            cmdCancel3.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))
            cmdOK3.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))

            ' On OS_WNT, port options whose caption starts with "USB" are hidden.
            If OSVersion() = OS_VERSION.OS_WNT Then
                For Each p As RadioButton In Port
                    If VB.Left(p.Text, 3) = "USB" Then p.Visible = False
                Next
            End If

            frmLANSettings.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))
            frmLANPort.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))
            frmIPAddress.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))

            ' LAN and COM settings groups start hidden; the LPT group keeps its designer
            ' visibility.
            frmLANSettings.Visible = False

            frmCOMSettings.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))
            frmCOMSettings.Text = GetCustomResource("COM_SETTINGS_STR")
            frmCOMSettings.Visible = False

            frmLPTSettings.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))
            frmLPTSettings.Text = GetCustomResource("LPT_SETTINGS_STR")

            chkECP.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))
            chkECP.Text = GetCustomResource("ECP_STR")

            frmBaudRate.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))
            For Each r As RadioButton In BaudRate
                r.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))
            Next

            frmParity.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))
            For Each r As RadioButton In Parity
                r.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))
            Next

            frmDataBit.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))
            For Each r As RadioButton In DataBit
                r.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))
            Next

            frmStopBit.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))
            For Each r As RadioButton In StopBit
                r.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))
            Next

            cmdOK3.Text = GetCustomResource("CMD_OK_STR")
            cmdCancel3.Text = GetCustomResource("CMD_CANCEL_STR")
            cmdApply.Text = GetCustomResource("CMD_APPLY_STR")


            picLayer3.Visible = False
            ' picLayer3 is hidden and moved only after its Graphics has been used for the caption
            ' measurement.
            picLayer3.SetBounds(picLayer1.Left, picLayer1.Top, 0, 0, System.Windows.Forms.BoundsSpecified.X + System.Windows.Forms.BoundsSpecified.Y)

            ' PicIconInfo is sized to the icon array's upper bound so that its indices match the
            ' control indices; it must exist before the loop below and before SelPicIcon.
            ReDim PicIconInfo(picIcon.UBound)

            'loading Logo images
            Dim bmp As System.Drawing.Bitmap
            bmp = My.Resources.ResourceManager.GetObject("bmpLOGO")
            ' One logo bitmap is assigned to every logo picture box.
            For Idx = picLogo.LBound To picLogo.UBound
                picLogo.Item(Idx).Image = bmp
            Next
            ' loading label in the picture icon as transparent
            For Idx = lblHelp.LBound To lblHelp.UBound
                lblHelp.Item(Idx).BackColor = Drawing.Color.Transparent
            Next
            For Idx = picIcon.LBound To picIcon.UBound
                ' SETTINGS has no bitmap resource; it is drawn as text further down. Every other
                ' icon loads "bmp" & Tag, e.g. Tag DEMO loads "bmpDEMO".
                Select Case picIcon.Item(Idx).Tag
                    Case "SETTINGS"
                    Case Else
                        TmpPicPath = "bmp" & picIcon.Item(Idx).Tag
                        bmp = My.Resources.ResourceManager.GetObject(TmpPicPath)
                        picIcon.Item(Idx).Image = bmp
                End Select
                ' ResPicLoaded records which variant is showing: Tag, Tag & "_GRAY" or Tag &
                ' "_SEL". SelPicIcon compares against these to avoid needless redraws.
                PicIconInfo(Idx).ResPicLoaded = picIcon.Item(Idx).Tag

                ' Caption key, e.g. Tag DEMO gives "DEMO_STR".
                ButName = picIcon.Item(Idx).Tag & "_STR"

                TmpPicIconName = GetCustomResource(ButName)

                Select Case picIcon.Item(Idx).Tag
                    Case "SETTINGS"
                        picIcon.Item(Idx).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))

                        picIcon.Item(Idx).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(236, 0, 5))

                        ' SETTINGS gets a new bitmap the size of the control with its caption
                        ' drawn in red; SelPicIcon later redraws onto this same bitmap. Other
                        ' icons show their caption in lblIcon at the same index.
                        picIcon.Item(Idx).Image = New System.Drawing.Bitmap(picIcon.Item(Idx).Width, picIcon.Item(Idx).Height)
                        g = Graphics.FromImage(picIcon.Item(Idx).Image)
                        g.Clear(picIcon.Item(Idx).BackColor)
                        Using brText As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(236, 0, 5)))
                            g.DrawString(TmpPicIconName, picIcon.Item(Idx).Font, brText, 0, 0)
                        End Using
                        g.Dispose()
                    Case Else
                        lblIcon.Item(Idx).Text = TmpPicIconName
                        lblIcon.Item(Idx).BackColor = System.Drawing.Color.Transparent
                End Select

                ' RES_KIT and DEMO are enabled only when their key in the INI COMPONENTS section
                ' is non-zero; a missing key or missing INI reads as 0 and disables them.
                ' SCAN_TO_FILE and SETTINGS are set disabled here, and any other tag is enabled.
                Select Case picIcon.Item(Idx).Tag
                    Case "RES_KIT"
                        componentFlag = GetPrivateProfileInt("COMPONENTS", "ResourceKit", 0, InstallToolkitINIPath)
                        If componentFlag <> 0 Then
                            PicIconInfo(Idx).Enabled_Renamed = True
                        Else
                            PicIconInfo(Idx).Enabled_Renamed = False
                        End If
                    Case "DEMO"
                        componentFlag = GetPrivateProfileInt("COMPONENTS", "Demo", 0, InstallToolkitINIPath)
                        If componentFlag <> 0 Then
                            PicIconInfo(Idx).Enabled_Renamed = True
                        Else
                            PicIconInfo(Idx).Enabled_Renamed = False
                        End If
                    Case "SCAN_TO_FILE", "SETTINGS"
                        PicIconInfo(Idx).Enabled_Renamed = False
                    Case Else
                        PicIconInfo(Idx).Enabled_Renamed = True
                End Select
            Next

            ' Selects the first icon, which paints every icon for its flag and fills the help
            ' label; if that lower bound is 0 or less, this takes the refresh-all branch instead.
            ' Device detection starts only after the icon state is set up.
            Call SelPicIcon(picIcon.LBound)
            tmrDevDetection.Enabled = True
        End If
    End Sub

	''' <summary>
	''' A value of 0 or less repaints every icon as normal or gray from its Enabled flag. A positive
	''' index selects that icon only if it is enabled: the others turn normal or gray, the chosen
	''' one shows its _SEL look and fills the help label. Selecting a disabled icon changes nothing.
	''' </summary>
	Private Sub SelPicIcon(ByRef Idx As Short)
		Dim i As Short
		Dim i1 As Short
		Dim ButName As String
		Dim TmpPicName As String
        Dim bmp As System.Drawing.Bitmap
        Dim g As System.Drawing.Graphics

		' Idx <= 0 means enable/disable all icons.

        If Idx <= 0 Then
            For i = picIcon.LBound To picIcon.UBound
                If PicIconInfo(i).Enabled_Renamed Then
                    ' An enabled icon is repainted only when it currently shows gray; e.g. one
                    ' showing "DEMO_SEL" is left as it is.
                    If PicIconInfo(i).ResPicLoaded = picIcon.Item(i).Tag & "_GRAY" Then
                        Select Case picIcon.Item(i).Tag
                            Case "SETTINGS"
                                picIcon.Item(i).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(236, 0, 5))
                                ButName = picIcon.Item(i).Tag & "_STR"
                                TmpPicName = GetCustomResource(ButName)
                                ' Redraws onto the bitmap made in Load, so that image must already
                                ' be set; the text colour is red when enabled and light gray
                                ' (192,192,192) when disabled.
                                g = System.Drawing.Graphics.FromImage(picIcon.Item(i).Image)
                                g.Clear(picIcon.Item(i).BackColor)
                                Using brText As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(236, 0, 5)))
                                    g.DrawString(TmpPicName, picIcon.Item(i).Font, brText, 0, 0)
                                End Using
                                g.Dispose()
                            Case Else
                                bmp = My.Resources.ResourceManager.GetObject("bmp" & picIcon.Item(i).Tag)
                                picIcon.Item(i).Image = bmp
                        End Select
                        PicIconInfo(i).ResPicLoaded = picIcon.Item(i).Tag
                    End If
                Else
                    ' A disabled icon turns gray unless it already is, which also covers one that
                    ' was showing _SEL.
                    If PicIconInfo(i).ResPicLoaded <> picIcon.Item(i).Tag & "_GRAY" Then
                        Select Case picIcon.Item(i).Tag
                            Case "SETTINGS"
                                picIcon.Item(i).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(192, 192, 192))
                                ButName = picIcon.Item(i).Tag & "_STR"
                                TmpPicName = GetCustomResource(ButName)
                                g = System.Drawing.Graphics.FromImage(picIcon.Item(i).Image)
                                g.Clear(picIcon.Item(i).BackColor)
                                Using brText As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(192, 192, 192)))
                                    g.DrawString(TmpPicName, picIcon.Item(i).Font, brText, 0, 0)
                                End Using
                                g.Dispose()
                            Case Else
                                bmp = My.Resources.ResourceManager.GetObject("bmp" & picIcon.Item(i).Tag & "_GRAY")
                                picIcon.Item(i).Image = bmp
                        End Select
                        PicIconInfo(i).ResPicLoaded = picIcon.Item(i).Tag & "_GRAY"
                    End If
                End If
            Next
        Else
            ' When the target icon is disabled, the whole call leaves every icon unchanged.
            If PicIconInfo(Idx).Enabled_Renamed Then
                For i = picIcon.LBound To picIcon.UBound
                    If i <> Idx Then
                        If PicIconInfo(i).Enabled_Renamed Then
                            ' Redraw is skipped when the plain variant already shows; the icon
                            ' selected before this call reverts here, because its ResPicLoaded
                            ' ends in _SEL.
                            If PicIconInfo(i).ResPicLoaded <> picIcon.Item(i).Tag Then
                                Select Case picIcon.Item(i).Tag
                                    Case "SETTINGS"
                                        picIcon.Item(i).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(236, 0, 5))
                                        ButName = picIcon.Item(i).Tag & "_STR"
                                        TmpPicName = GetCustomResource(ButName)
                                        g = System.Drawing.Graphics.FromImage(picIcon.Item(i).Image)
                                        g.Clear(picIcon.Item(i).BackColor)
                                        Using brText As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(236, 0, 5)))
                                            g.DrawString(TmpPicName, picIcon.Item(i).Font, brText, 0, 0)
                                        End Using
                                        g.Dispose()
                                    Case Else
                                        bmp = My.Resources.ResourceManager.GetObject("bmp" & picIcon.Item(i).Tag)
                                        picIcon.Item(i).Image = bmp
                                End Select
                                PicIconInfo(i).ResPicLoaded = picIcon.Item(i).Tag
                            End If
                        Else
                            If PicIconInfo(i).ResPicLoaded <> picIcon.Item(i).Tag & "_GRAY" Then
                                Select Case picIcon.Item(i).Tag
                                    Case "SETTINGS"
                                        picIcon.Item(i).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(192, 192, 192))
                                        ButName = picIcon.Item(i).Tag & "_STR"
                                        TmpPicName = GetCustomResource(ButName)
                                        g = System.Drawing.Graphics.FromImage(picIcon.Item(i).Image)
                                        g.Clear(picIcon.Item(i).BackColor)
                                        Using brText As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(192, 192, 192)))
                                            g.DrawString(TmpPicName, picIcon.Item(i).Font, brText, 0, 0)
                                        End Using
                                        g.Dispose()
                                    Case Else
                                        bmp = My.Resources.ResourceManager.GetObject("bmp" & picIcon.Item(i).Tag & "_GRAY")
                                        picIcon.Item(i).Image = bmp
                                End Select
                                PicIconInfo(i).ResPicLoaded = picIcon.Item(i).Tag & "_GRAY"
                            End If
                        End If
                    Else
                        ' The chosen icon is always redrawn, even when already selected: SETTINGS
                        ' as black text, others with the "bmp" & Tag & "_SEL" bitmap. TmpPicName
                        ' becomes the help title, taken from the resource for SETTINGS and from
                        ' the icon's label otherwise.
                        Select Case picIcon.Item(i).Tag
                            Case "SETTINGS"
                                ButName = picIcon.Item(i).Tag & "_STR"
                                TmpPicName = GetCustomResource(ButName)
                                g = System.Drawing.Graphics.FromImage(picIcon.Item(i).Image)
                                g.Clear(picIcon.Item(i).BackColor)
                                g.DrawString(TmpPicName, picIcon.Item(i).Font, System.Drawing.Brushes.Black, 0, 0)
                                g.Dispose()
                            Case Else
                                bmp = My.Resources.ResourceManager.GetObject("bmp" & picIcon.Item(i).Tag & "_SEL")
                                picIcon.Item(i).Image = bmp
                                TmpPicName = lblIcon.Item(i).Text
                        End Select
                        ' SETTINGS is also recorded as _SEL, although it is drawn as text.
                        PicIconInfo(i).ResPicLoaded = picIcon.Item(i).Tag & "_SEL"

                        ' Only help labels in the same parent container as the chosen icon get
                        ' text, in the form caption, ":", two carriage returns, then the Tag &
                        ' "_HLP" resource; e.g. DEMO shows its caption, a colon, a blank line,
                        ' then its help. All other help labels are cleared.
                        For i1 = lblHelp.LBound To lblHelp.UBound
                            If picIcon.Item(i).Parent Is lblHelp(i1).Parent Then
                                lblHelp.Item(i1).Text = TmpPicName & ":" & vbCr & vbCr & GetCustomResource(picIcon.Item(i).Tag & "_HLP")
                            Else
                                lblHelp.Item(i1).Text = ""
                            End If
                        Next
                    End If
                Next i
            End If
        End If
	End Sub
	
	Private Sub Form_Terminate_Renamed()
	End Sub
	
    Private Sub frmStart_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Frees the language library handle stored by Load.
        FreeLibrary(hLangLibInst)
    End Sub


    Private Sub Parity_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Parity.CheckedChanged
        ' Parity options fire CheckedChanged both when checked and when unchecked; only the newly
        ' checked one enables Apply.
        If eventSender.Checked Then
            Dim Index As Short = Parity.GetIndex(eventSender)
            cmdApply.Enabled = True
        End If
    End Sub

End Class
