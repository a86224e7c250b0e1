' Fills the start form's settings panel from the application's INI file and shows it in place of
' the active mode's normal view. It also keeps the mode icons and the help text current when the
' pointer moves over the settings label. The INI path is always MyPath joined with the assembly
' name and ".INI". Each text value is read by GetPrivateProfileString into a 32-character buffer
' and then matched against the Tag of a radio button or the text of a combo item. A match sets
' that control, and no match leaves it as it was. Which sections are read depends on the name of
' ModeInfo(ActiveModeIdx).
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmStart
	Inherits System.Windows.Forms.Form

	
	''' <summary>
	''' Loads the saved choices for the active mode, then hides the mode's layer and info view,
	''' shows its settings panel and lays it out. A mode name other than START or the four scanner
	''' modes loads nothing but still switches to the settings panel.
	''' </summary>
	Private Sub lblSettings_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblSettings.Click
		
		Dim SectName As String
		Dim KeyName As String
		Dim DefaultValue As String
		Dim Buff As String
		Dim BuffSize As Integer
		Dim Result As Integer
		Dim c As System.Windows.Forms.Control
		Dim op As System.Windows.Forms.RadioButton
		Dim opa As VB6.RadioButtonArray
        Dim i As Short
        Dim iLib As String
		
		Select Case ModeInfo(ActiveModeIdx).Name_Renamed
			Case "START"
				' The buffer is filled with 32 null characters so the API has room to write, and a
				' stored value longer than 31 characters comes back cut short.
				Buff = StrDup(32, Chr(0))
				SectName = "PNS_SETTINGS"
				KeyName = "PNS_SELECTED"
				DefaultValue = "STD"
				BuffSize = Len(Buff)
				iLib = MyPath & My.Application.Info.AssemblyName & ".INI"
				Result = GetPrivateProfileString(SectName, KeyName, DefaultValue, Buff, BuffSize, iLib)
				' The API returns the number of characters copied, not counting the terminating
				' null, so Left trims the unused nulls. For a stored value of BPU, Result is 3 and
				' Buff becomes "BPU".
				Buff = Microsoft.VisualBasic.Left(Buff, Result)
				' Checks the first radio button whose Tag equals the stored name, and with no
				' match no button is changed.
				For	Each op In Me.optPNS
					If op.Tag = Buff Then
						op.Checked = True
						Exit For
					End If
				Next op
				' The controls now match the file, so there is nothing to apply until the user
				' changes something.
				cmdApply1.Enabled = False
			Case "DOC_PRINT", "IMG_ACQ", "OPT_REC", "MICR_REC"
				' ADF, double-feed and sorter values are read only while the ADF frame is enabled,
				' and otherwise these controls keep their current state.
				If frmADF.Enabled Then 
					SectName = "SETTINGS"
					KeyName = "ADF"
                    iLib = MyPath & My.Application.Info.AssemblyName & ".INI"
                    ' GetPrivateProfileInt yields the default 0 when the key is missing, so only
                    ' an explicit 1 checks the box.
                    If GetPrivateProfileInt(SectName, KeyName, 0, iLib) = 1 Then
                        Me.ChkADF.CheckState = System.Windows.Forms.CheckState.Checked

                        SectName = "SETTINGS"
                        KeyName = "DOUBLE_FEED"
                        iLib = MyPath & My.Application.Info.AssemblyName & ".INI"
                        If GetPrivateProfileInt(SectName, KeyName, 0, iLib) = 1 Then
                            Me.ChkDoubleFeed.CheckState = System.Windows.Forms.CheckState.Checked
                        Else
                            Me.ChkDoubleFeed.CheckState = System.Windows.Forms.CheckState.Unchecked
                        End If
                        
                    Else
						' With ADF off, the double-feed box is neither read nor changed.
						Me.ChkADF.CheckState = System.Windows.Forms.CheckState.Unchecked                        
                    End If
                    
                    Buff = StrDup(32, Chr(0))
                    SectName = "SETTINGS"
                    KeyName = "SORTER"
                    DefaultValue = "1"
                    BuffSize = Len(Buff)
                    iLib = MyPath & My.Application.Info.AssemblyName & ".INI"
                    Result = GetPrivateProfileString(SectName, KeyName, DefaultValue, Buff, BuffSize, iLib)
                    Buff = Microsoft.VisualBasic.Left(Buff, Result)
                    ' The sorter radios are found by walking the frame's controls rather than
                    ' through a control array, and any control that is not a radio button is
                    ' skipped.
                    For Each c In Me.frmADF.Controls
                        If TypeOf c Is System.Windows.Forms.RadioButton Then
                            op = c
                            If op.Tag.ToString() = Buff Then
                                op.Checked = True
                                Exit For
                            End If
                        End If
                    Next c
                End If
				
				Buff = StrDup(32, Chr(0))
				SectName = "SCAN_SETTINGS"
				KeyName = "SCAN_AREA_MODE"
				DefaultValue = "FP"
				BuffSize = Len(Buff)
                iLib = MyPath & My.Application.Info.AssemblyName & ".INI"
                Result = GetPrivateProfileString(SectName, KeyName, DefaultValue, Buff, BuffSize, iLib)
				Buff = Microsoft.VisualBasic.Left(Buff, Result)
				For Each op In Me.optScanAreaMode
					If op.Tag = Buff Then
						op.Checked = True
						Exit For
					End If
				Next op
				
				
				' Missing keys give a rectangle at 0,0 with a width and height of 10. A
				' NumericUpDown raises an exception if the value lies outside its Minimum and
				' Maximum.
				Me.udL.Value = GetPrivateProfileInt("SCAN_RECT", "L", 0, MyPath & My.Application.Info.AssemblyName & ".INI")
				Me.udT.Value = GetPrivateProfileInt("SCAN_RECT", "T", 0, MyPath & My.Application.Info.AssemblyName & ".INI")
				Me.udW.Value = GetPrivateProfileInt("SCAN_RECT", "W", 10, MyPath & My.Application.Info.AssemblyName & ".INI")
				Me.udH.Value = GetPrivateProfileInt("SCAN_RECT", "H", 10, MyPath & My.Application.Info.AssemblyName & ".INI")
				
				
				Buff = StrDup(32, Chr(0))
				SectName = "SCAN_SETTINGS"
				KeyName = "SCAN_MODE"
				DefaultValue = "FR"
				BuffSize = Len(Buff)
                iLib = MyPath & My.Application.Info.AssemblyName & ".INI"
                Result = GetPrivateProfileString(SectName, KeyName, DefaultValue, Buff, BuffSize, iLib)
				Buff = Microsoft.VisualBasic.Left(Buff, Result)
				For Each op In Me.optScanMode
					If op.Tag = Buff Then
						op.Checked = True
						Exit For
					End If
				Next op
				
				' One pass runs for each advanced-settings tab, and the tab's Tag prefixes the INI
				' keys and picks the controls. A tab tagged R reads keys such as R_COLOR and R_CIS
				' and fills optRColor, optRCIS and frmRColor.
				For i = 0 To Me.tsAdvSettings.TabCount - 1
					' Here DefaultValue holds the key name and KeyName holds the fallback value.
					' The call below passes them in section, key, default order, so a missing
					' F_COLOR key reads as G256.
					DefaultValue = Me.tsAdvSettings.TabPages(i).Tag & "_COLOR"
					Buff = StrDup(32, Chr(0))
					SectName = "SCAN_SETTINGS"
					KeyName = "G256"
					BuffSize = Len(Buff)
                    iLib = MyPath & My.Application.Info.AssemblyName & ".INI"
                    Result = GetPrivateProfileString(SectName, DefaultValue, KeyName, Buff, BuffSize, iLib)
					Buff = Microsoft.VisualBasic.Left(Buff, Result)                    
					' FindControl looks the frame up by a name built from the tab Tag, for example
					' frmFColor.
					Me.FindControl(Me, "frm" & Me.tsAdvSettings.TabPages(i).Tag & "Color").Enabled = True
					Select Case Me.tsAdvSettings.TabPages(i).Tag
						Case "F"
							opa = Me.optFColor
						Case "R"
							opa = Me.optRColor
						Case Else
							opa = Nothing
					End Select
					For Each op In opa
						If op.Tag = Buff Then
							op.Checked = True
							Exit For
						End If
					Next op
					
					' The CIS choice follows the same pattern, with RG as the fallback.
					DefaultValue = Me.tsAdvSettings.TabPages(i).Tag & "_CIS"
					Buff = StrDup(32, Chr(0))
					SectName = "SCAN_SETTINGS"
					KeyName = "RG"
					BuffSize = Len(Buff)
                    iLib = MyPath & My.Application.Info.AssemblyName & ".INI"
                    Result = GetPrivateProfileString(SectName, DefaultValue, KeyName, Buff, BuffSize, iLib)                    
					Buff = Microsoft.VisualBasic.Left(Buff, Result)                    
					Select Case Me.tsAdvSettings.TabPages(i).Tag
						Case "F"
							opa = Me.optFCIS
						Case "R"
							opa = Me.optRCIS
						Case Else
							opa = Nothing
					End Select
					For Each op In opa
						If op.Tag = Buff Then
							op.Checked = True
							Exit For
						End If
					Next op
					
					DefaultValue = Me.tsAdvSettings.TabPages(i).Tag & "_MOVEMENT"
					
					' With the ADF checked, the movement is forced to FW without reading the file
					' and the front movement frame is disabled. ChkADF is set earlier in this
					' method, so this test sees the value just loaded.
					If Me.ChkADF.CheckState = System.Windows.Forms.CheckState.Checked Then
						Me.frmFMovement.Enabled = False
						Buff = "FW"
					Else
						Me.frmFMovement.Enabled = True
						Buff = StrDup(32, Chr(0))
						SectName = "SCAN_SETTINGS"
						KeyName = "RV"
						BuffSize = Len(Buff)
                        iLib = MyPath & My.Application.Info.AssemblyName & ".INI"
                        Result = GetPrivateProfileString(SectName, DefaultValue, KeyName, Buff, BuffSize, iLib)
						Buff = Microsoft.VisualBasic.Left(Buff, Result)                        
					End If

					Select Case Me.tsAdvSettings.TabPages(i).Tag
						Case "F"
							opa = Me.optFMovement
						Case "R"
							opa = Me.optRMovement
						Case Else
							opa = Nothing
					End Select
					For Each op In opa
						If op.Tag = Buff Then
							op.Checked = True
							Exit For
						End If
					Next op
					
					DefaultValue = Me.tsAdvSettings.TabPages(i).Tag & "_THRESHOLD"
					' Threshold and brightness go to NumericUpDown controls found by name, such as
					' udFThreshold, with fallbacks of 128 and 100.
					CType(Me.FindControl(Me, "ud" & Me.tsAdvSettings.TabPages(i).Tag & "Threshold"), System.Windows.Forms.NumericUpDown).Value = GetPrivateProfileInt("SCAN_SETTINGS", DefaultValue, 128, MyPath & My.Application.Info.AssemblyName & ".INI")
					DefaultValue = Me.tsAdvSettings.TabPages(i).Tag & "_BRIGHTNESS"
					CType(Me.FindControl(Me, "ud" & Me.tsAdvSettings.TabPages(i).Tag & "Brightness"), System.Windows.Forms.NumericUpDown).Value = GetPrivateProfileInt("SCAN_SETTINGS", DefaultValue, 100, MyPath & My.Application.Info.AssemblyName & ".INI")
				Next 
				
				
				Buff = StrDup(32, Chr(0))
				SectName = "SCAN_SETTINGS"
				KeyName = "RESOLUTION"
				BuffSize = Len(Buff)
                iLib = MyPath & My.Application.Info.AssemblyName & ".INI"
                ' The fallback resolution is ScanDefRes. Buff keeps this value through the
                ' check-box reads below until it is matched against the combo items.
                Result = GetPrivateProfileString(SectName, KeyName, ScanDefRes, Buff, BuffSize, iLib)
				Buff = Microsoft.VisualBasic.Left(Buff, Result)
				Me.frmResolution.Enabled = True
				
				
                Me.ChkTransparent.Enabled = True
				' The transparent and slow-motion values are kept in User_Transparent and
				' User_SlowMotion as well as shown in the check boxes.
				User_Transparent = GetPrivateProfileInt("SCAN_SETTINGS", "TRANSPARENT", 0, MyPath & My.Application.Info.AssemblyName & ".INI")    
                Me.ChkSlowMotion.Enabled = True
                User_SlowMotion = GetPrivateProfileInt("SCAN_SETTINGS", "SLOWMOTION", 0, MyPath & My.Application.Info.AssemblyName & ".INI")    

                If User_Transparent = 1 Then
                    Me.ChkTransparent.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    Me.ChkTransparent.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                If User_SlowMotion = 1 Then
                    Me.ChkSlowMotion.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    Me.ChkSlowMotion.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
				
                ' Selects the first combo entry whose text equals the stored resolution, and with
                ' no match the selection is left alone.
                For i = 0 To Me.cmbResolution.Items.Count - 1
                    If VB6.GetItemString(Me.cmbResolution, i) = Buff Then
                        Me.cmbResolution.SelectedIndex = i
                        Exit For
                    End If
                Next

                If GetPrivateProfileInt("SCAN_SETTINGS", "DESKEW", 0, MyPath & My.Application.Info.AssemblyName & ".INI") = 1 Then
                    Me.ChkDeskew.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    Me.ChkDeskew.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

				' The OCR show-all box appears only in the two recognition modes, and its value is
				' read from the OPT_REC section in both.
				Select Case Me.ModeInfo(Me.ActiveModeIdx).Name_Renamed
					Case "OPT_REC", "MICR_REC"
						Me.ChkOCRShowAll.Visible = True
						If GetPrivateProfileInt("OPT_REC", "OCR_SHOW_ALL", 0, MyPath & My.Application.Info.AssemblyName & ".INI") = 1 Then
							Me.ChkOCRShowAll.CheckState = System.Windows.Forms.CheckState.Checked
						Else
							Me.ChkOCRShowAll.CheckState = System.Windows.Forms.CheckState.Unchecked
						End If
						
					Case Else
						Me.ChkOCRShowAll.Visible = False
				End Select
				
				' The MICR frames are hidden in every mode except MICR_REC.
				Select Case Me.ModeInfo(Me.ActiveModeIdx).Name_Renamed
					Case "IMG_ACQ"
						Me.frmMICRType.Visible = False
						Me.frmMICRPos.Visible = False
					Case "OPT_REC", "DOC_PRINT"
						Me.frmMICRType.Visible = False
						Me.frmMICRPos.Visible = False
					Case "MICR_REC"
						Me.frmMICRType.Visible = True
						
						Buff = StrDup(32, Chr(0))
						SectName = "MICR_REC"
						KeyName = "MICR_TYPE"
						DefaultValue = "CMC7"
						BuffSize = Len(Buff)
                        iLib = MyPath & My.Application.Info.AssemblyName & ".INI"
                        Result = GetPrivateProfileString(SectName, KeyName, DefaultValue, Buff, BuffSize, iLib)
                        Buff = Microsoft.VisualBasic.Left(Buff, Result)
						For Each op In Me.optMICRType
							If op.Tag = Buff Then
								op.Checked = True
								Exit For
							End If
						Next op
						
						' The MICR position frame depends on the PNS selection stored under
						' PNS_SETTINGS, the same key the START mode shows.
						Buff = StrDup(32, Chr(0))
						SectName = "PNS_SETTINGS"
						KeyName = "PNS_SELECTED"
						DefaultValue = "STD"
						BuffSize = Len(Buff)
                        iLib = MyPath & My.Application.Info.AssemblyName & ".INI"
                        Result = GetPrivateProfileString(SectName, KeyName, DefaultValue, Buff, BuffSize, iLib)
                        Buff = Microsoft.VisualBasic.Left(Buff, Result)
						' Only the BPU selection shows and loads the MICR position choice, and any
						' other value hides the frame.
						If Buff = "BPU" Then
							Me.frmMICRPos.Visible = True
							Buff = StrDup(32, Chr(0))
							SectName = "MICR_REC"
							KeyName = "MICR_POS"
							DefaultValue = "STD"
							BuffSize = Len(Buff)
                            iLib = MyPath & My.Application.Info.AssemblyName & ".INI"
                            Result = GetPrivateProfileString(SectName, KeyName, DefaultValue, Buff, BuffSize, iLib)
                            Buff = Microsoft.VisualBasic.Left(Buff, Result)                            
							For Each op In Me.optMICRPos
								If op.Tag = Buff Then
									op.Checked = True
									Exit For
								End If
							Next op
						Else
							Me.frmMICRPos.Visible = False
						End If
				End Select
				' Nothing has been changed yet, so Apply starts disabled.
				Me.cmdApply.Enabled = False
		End Select
		
		ModeInfo(ActiveModeIdx).LayerVisible = False
		' Any error raised while hiding the info view is ignored, and normal error handling is
		' restored right after.
		On Error Resume Next
		ModeInfo(ActiveModeIdx).info.Visible = False
		On Error GoTo 0
		ModeInfo(ActiveModeIdx).SettingsVisible = True
		' The resize handler is called directly with the settings panel as sender, so the panel is
		' laid out at once.
		picSettings_Resize(ModeInfo(ActiveModeIdx).Settings, New System.EventArgs())
		' Disabling the label stops a second click from reloading while the panel is already
		' shown.
		lblSettings.Enabled = False
	End Sub
	
	
	''' <summary>
	''' Resets the mode icons to their normal or gray bitmaps and shows the settings help text.
	''' </summary>
	Private Sub lblSettings_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblSettings.MouseMove
		Dim i As Short
		Dim bmp As System.Drawing.Bitmap
		
		' Covers ModeInfo entries 1 through 5 only.
		For i = 1 To 5
			If ModeInfo(i).IconEnabled Then 
				' IconPic records the resource name last shown, so a bitmap is loaded from
				' resources only when the enabled state has changed. An enabled icon with Tag X
				' uses the resource bmpX.
				If ModeInfo(i).IconPic <> ModeInfo(i).Icon_Renamed.Tag Then 
					bmp = CType(My.Resources.ResourceManager.GetObject("bmp" & ModeInfo(i).Icon_Renamed.Tag), System.Drawing.Bitmap)
				CType(ModeInfo(i).Icon_Renamed, System.Windows.Forms.PictureBox).Image = bmp
					ModeInfo(i).IconPic = CStr(ModeInfo(i).Icon_Renamed.Tag)
				End If
			Else
				' A disabled icon uses the same name with _GRAY added, for example bmpX_GRAY.
				If ModeInfo(i).IconPic <> ModeInfo(i).Icon_Renamed.Tag & "_GRAY" Then 
					bmp = CType(My.Resources.ResourceManager.GetObject("bmp" & ModeInfo(i).Icon_Renamed.Tag & "_GRAY"), System.Drawing.Bitmap)
				CType(ModeInfo(i).Icon_Renamed, System.Windows.Forms.PictureBox).Image = bmp
					ModeInfo(i).IconPic = ModeInfo(i).Icon_Renamed.Tag & "_GRAY"
				End If
			End If
		Next 
		lblSettings.ForeColor = System.Drawing.Color.Black
		' The help label shows the settings label text, a colon, a new line and the SETTINGS_HLP
		' resource text.
		lblHelp.Text = lblSettings.Text & ":" & vbNewLine & GetCustomResource("SETTINGS_HLP")
	End Sub
End Class
