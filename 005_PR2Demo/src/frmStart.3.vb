' Handles the scanner settings form. Checkbox and combo changes only enable the Apply buttons. The
' Apply handlers write each chosen radio button Tag, spinner text and checkbox state into an INI
' file named after the assembly in MyPath, then refresh the active mode through InfoUpdate. Other
' handlers close the settings view, eject a document through the Prt* calls, load an image file,
' and build a column of clickable thumbnails. AcqDocsCount, AcqDocsStr and AcqDocsThumbs are grown
' together, and each thumbnail's Tag holds its array index for later reloads.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmStart
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' The INI key is prefixed with the Tag of the checked passbook orientation button, so each
	''' orientation keeps its own setting: a Tag of X writes X_NO_MAG_STRIPE.
	''' </summary>
	Private Sub chkNoMagStripe_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkNoMagStripe.CheckStateChanged
		Dim OpticalPath As RadioButton
		For Each OpticalPath In optPassbookHorVert
			If OpticalPath.Checked Then Exit For
		Next OpticalPath
		' CStr of the CheckState enum stores "0" for Unchecked, "1" for Checked or "2" for
		' Indeterminate.
		WritePrivateProfileString("MAG_REC", OpticalPath.Tag & "_NO_MAG_STRIPE", CStr(chkNoMagStripe.CheckState), MyPath & My.Application.Info.AssemblyName & ".INI")
		' Only a fully checked box enables the line-number controls; Indeterminate disables them
		' like Unchecked.
		If chkNoMagStripe.CheckState = CheckState.Checked Then
			frmLineNumber.Enabled = True
			udLineNumber.Enabled = True
		Else
			frmLineNumber.Enabled = False
			udLineNumber.Enabled = False
		End If
	End Sub

	''' <summary>
	''' This and the next few handlers only flag a pending change; nothing reaches the INI file
	''' until cmdApply_Click runs.
	''' </summary>
	Private Sub ChkSlowMotion_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkSlowMotion.CheckStateChanged
		cmdApply.Enabled = True
	End Sub

	Private Sub ChkTransparent_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkTransparent.CheckStateChanged
		cmdApply.Enabled = True
	End Sub
	Private Sub ChkOCRShowAll_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkOCRShowAll.CheckStateChanged
		cmdApply.Enabled = True
	End Sub
	Private Sub Chkdeskew_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkDeskew.CheckStateChanged
		cmdApply.Enabled = True
	End Sub
	Private Sub cmbResolution_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbResolution.SelectedIndexChanged
		cmdApply.Enabled = True
	End Sub
	''' <summary>
	''' Each radio group writes the Tag of its first checked button and stops there; if no button is
	''' checked, no key is written and the file keeps its previous value. Groups in hidden or
	''' disabled frames are skipped the same way.
	''' </summary>
	Private Sub cmdApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApply.Click
		Dim OpticalPath As Control
		Dim RadioButton As RadioButton
		Dim NumericUpDown1 As NumericUpDown
		If frmADF.Enabled Then
			If ChkADF.CheckState = CheckState.Checked Then
				WritePrivateProfileString("SETTINGS", "ADF", "1", MyPath & My.Application.Info.AssemblyName & ".INI")
				' DOUBLE_FEED is written only when ADF is checked; otherwise its old value stays
				' in the file.
				If ChkDoubleFeed.CheckState = CheckState.Checked Then WritePrivateProfileString("SETTINGS", "DOUBLE_FEED", "1", MyPath & My.Application.Info.AssemblyName & ".INI") Else WritePrivateProfileString("SETTINGS", "DOUBLE_FEED", "0", MyPath & My.Application.Info.AssemblyName & ".INI")
			Else
				WritePrivateProfileString("SETTINGS", "ADF", "0", MyPath & My.Application.Info.AssemblyName & ".INI")
			End If
			' Walks the frame's child controls because the sorter buttons are not held in a group
			' array; non-radio controls are ignored.
			For Each OpticalPath In frmADF.Controls
				If TypeOf OpticalPath Is RadioButton Then
					RadioButton = OpticalPath
					If RadioButton.Checked Then
						WritePrivateProfileString("SETTINGS", "SORTER", RadioButton.Tag, MyPath & My.Application.Info.AssemblyName & ".INI")
						Exit For
					End If
				End If
			Next 
		End If
		For Each RadioButton In optScanAreaMode
			If RadioButton.Checked Then
				WritePrivateProfileString("SCAN_SETTINGS", "SCAN_AREA_MODE", RadioButton.Tag, MyPath & My.Application.Info.AssemblyName & ".INI")
				Exit For
			End If
		Next 
		' After Exit For, RadioButton still refers to the checked scan-area button, so the custom
		' rectangle is saved only when that mode's Tag is "U".
		If RadioButton.Tag = "U" Then
			' The spinner's Text is stored rather than its Value, so the file gets exactly the
			' string shown on screen.
			NumericUpDown1 = udL
			WritePrivateProfileString("SCAN_RECT", "L", NumericUpDown1.Text, MyPath & My.Application.Info.AssemblyName & ".INI")
			NumericUpDown1 = udT
			WritePrivateProfileString("SCAN_RECT", "T", NumericUpDown1.Text, MyPath & My.Application.Info.AssemblyName & ".INI")
			NumericUpDown1 = udW
			WritePrivateProfileString("SCAN_RECT", "W", NumericUpDown1.Text, MyPath & My.Application.Info.AssemblyName & ".INI")
			NumericUpDown1 = udH
			WritePrivateProfileString("SCAN_RECT", "H", NumericUpDown1.Text, MyPath & My.Application.Info.AssemblyName & ".INI")
		End If
		For Each RadioButton In optScanMode
			If RadioButton.Checked Then
				WritePrivateProfileString("SCAN_SETTINGS", "SCAN_MODE", RadioButton.Tag, MyPath & My.Application.Info.AssemblyName & ".INI")
				Exit For
			End If
		Next 
		For Each RadioButton In optFColor
			If RadioButton.Checked Then
				WritePrivateProfileString("SCAN_SETTINGS", "F_COLOR", RadioButton.Tag, MyPath & My.Application.Info.AssemblyName & ".INI")
				Exit For
			End If
		Next 
		For Each RadioButton In optFCIS
			If RadioButton.Checked Then
				WritePrivateProfileString("SCAN_SETTINGS", "F_CIS", RadioButton.Tag, MyPath & My.Application.Info.AssemblyName & ".INI")
				Exit For
			End If
		Next 
		' Movement settings are written only while their frame is visible, so a hidden option
		' leaves its stored value untouched.
		If frmFMovement.Visible Then
			For Each RadioButton In optFMovement
				If RadioButton.Checked Then
					WritePrivateProfileString("SCAN_SETTINGS", "F_MOVEMENT", RadioButton.Tag, MyPath & My.Application.Info.AssemblyName & ".INI")
					Exit For
				End If
			Next 
		End If
		NumericUpDown1 = udFThreshold
		WritePrivateProfileString("SCAN_SETTINGS", "F_THRESHOLD", NumericUpDown1.Text, MyPath & My.Application.Info.AssemblyName & ".INI")
		NumericUpDown1 = udFBrightness
		WritePrivateProfileString("SCAN_SETTINGS", "F_BRIGHTNESS", NumericUpDown1.Text, MyPath & My.Application.Info.AssemblyName & ".INI")
		' Any state other than Unchecked, including Indeterminate, is stored as "1".
		If ChkTransparent.CheckState = CheckState.Unchecked Then WritePrivateProfileString("SCAN_SETTINGS", "TRANSPARENT", "0", MyPath & My.Application.Info.AssemblyName & ".INI") Else WritePrivateProfileString("SCAN_SETTINGS", "TRANSPARENT", "1", MyPath & My.Application.Info.AssemblyName & ".INI")
		If ChkSlowMotion.CheckState = CheckState.Unchecked Then WritePrivateProfileString("SCAN_SETTINGS", "SLOWMOTION", "0", MyPath & My.Application.Info.AssemblyName & ".INI") Else WritePrivateProfileString("SCAN_SETTINGS", "SLOWMOTION", "1", MyPath & My.Application.Info.AssemblyName & ".INI")
		For Each RadioButton In optRColor
			If RadioButton.Checked Then
				WritePrivateProfileString("SCAN_SETTINGS", "R_COLOR", RadioButton.Tag, MyPath & My.Application.Info.AssemblyName & ".INI")
				Exit For
			End If
		Next 
		For Each RadioButton In optRCIS
			If RadioButton.Checked Then
				WritePrivateProfileString("SCAN_SETTINGS", "R_CIS", RadioButton.Tag, MyPath & My.Application.Info.AssemblyName & ".INI")
				Exit For
			End If
		Next 
		If frmRMovement.Visible Then
			For Each RadioButton In optRMovement
				If RadioButton.Checked Then
					WritePrivateProfileString("SCAN_SETTINGS", "R_MOVEMENT", RadioButton.Tag, MyPath & My.Application.Info.AssemblyName & ".INI")
					Exit For
				End If
			Next 
		End If
		NumericUpDown1 = udRThreshold
		WritePrivateProfileString("SCAN_SETTINGS", "R_THRESHOLD", NumericUpDown1.Text, MyPath & My.Application.Info.AssemblyName & ".INI")
		NumericUpDown1 = udRBrightness
		WritePrivateProfileString("SCAN_SETTINGS", "R_BRIGHTNESS", NumericUpDown1.Text, MyPath & My.Application.Info.AssemblyName & ".INI")
		' Resolution is stored as the item text that GetItemString returns for the selected index,
		' not as the index itself.
		WritePrivateProfileString("SCAN_SETTINGS", "RESOLUTION", GetItemString(cmbResolution, cmbResolution.SelectedIndex), MyPath & My.Application.Info.AssemblyName & ".INI")
		If frmMICRType.Visible Then
			For Each RadioButton In optMICRType
				If RadioButton.Checked Then
					WritePrivateProfileString("MICR_REC", "MICR_TYPE", RadioButton.Tag, MyPath & My.Application.Info.AssemblyName & ".INI")
					Exit For
				End If
			Next 
		End If
		If frmMICRPos.Visible Then
			For Each RadioButton In optMICRPos
				If RadioButton.Checked Then
					WritePrivateProfileString("MICR_REC", "MICR_POS", RadioButton.Tag, MyPath & My.Application.Info.AssemblyName & ".INI")
					Exit For
				End If
			Next 
		End If
		' OCR_SHOW_ALL is written only when its checkbox is shown for the current recognition
		' type.
		If ChkOCRShowAll.Visible Then
			If ChkOCRShowAll.CheckState = CheckState.Unchecked Then WritePrivateProfileString("OPT_REC", "OCR_SHOW_ALL", "0", MyPath & My.Application.Info.AssemblyName & ".INI") Else WritePrivateProfileString("OPT_REC", "OCR_SHOW_ALL", "1", MyPath & My.Application.Info.AssemblyName & ".INI")
		End If
		If ChkDeskew.CheckState = CheckState.Unchecked Then WritePrivateProfileString("SCAN_SETTINGS", "DESKEW", "0", MyPath & My.Application.Info.AssemblyName & ".INI") Else WritePrivateProfileString("SCAN_SETTINGS", "DESKEW", "1", MyPath & My.Application.Info.AssemblyName & ".INI")
		' Runs after every key is written, so the active mode is refreshed only once the whole set
		' is saved.
		InfoUpdate(ActiveModeIdx)
	End Sub

	''' <summary>
	''' The PNS panel has its own Apply button, and it writes only PNS_SELECTED.
	''' </summary>
	Private Sub cmdApply1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApply1.Click
		Dim OpticalPath As RadioButton
		For Each OpticalPath In optPNS
			If OpticalPath.Checked Then
				WritePrivateProfileString("PNS_SETTINGS", "PNS_SELECTED", OpticalPath.Tag, MyPath & My.Application.Info.AssemblyName & ".INI")
				Exit For
			End If
		Next
	End Sub

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		ModeInfo(ActiveModeIdx).SettingsVisible = False
		ModeInfo(ActiveModeIdx).LayerVisible = True
		' The resize handler is called directly with the layer as sender so the layer is laid out
		' again once it becomes visible.
		Call picLayer_Resize(ModeInfo(ActiveModeIdx).Layer, New System.EventArgs())
	End Sub

	Private Sub cmdCancel1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel1.Click
		' Both cancel buttons share one path so the two panels close the same way.
		Call cmdCancel_Click(cmdCancel, New System.EventArgs())
	End Sub

	Private Sub cmdEject_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEject.Click
		Dim DocPos As Short
		' The cursor doubles as a busy flag: a click that arrives while another operation still
		' shows the wait cursor is ignored.
		If Me.Cursor <> Cursors.Default Then Exit Sub
		Me.Cursor = Cursors.WaitCursor
		' PrtTestDoc reports the document position into DocPos, and every printer call's result is
		' routed through CheckCommErr.
		Call CheckCommErr(PrtTestDoc(cha, DocPos))
		' Ejection runs only when the reported position is neither 0 nor 5; PrtInput(cha, 1) is
		' sent before PrtOutput(cha, 0).
		If Not (DocPos = 0) And Not (DocPos = 5) Then
			sbStart.Items("sbINFO").Text = "Ejecting..."
			' Refreshing forces the "Ejecting..." text to paint before the blocking printer calls
			' start.
			sbStart.Refresh()
			Call CheckCommErr(PrtInput(cha, 1))
			Call CheckCommErr(PrtOutput(cha, 0))
			sbStart.Items("sbINFO").Text = ""
		End If
		Me.Cursor = Cursors.Default
	End Sub

	Private Sub cmdLoad_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLoad.Click
		If Me.Cursor <> Cursors.Default Then Exit Sub
		Me.Cursor = Cursors.WaitCursor
		Acquisition_CDialogOpen.CheckFileExists = True
		Acquisition_CDialogOpen.CheckPathExists = True
		Acquisition_CDialogOpen.ShowReadOnly = False
		Acquisition_CDialogOpen.Filter = "Image Files (*.BMP;*.JPG;*.TIFF;*.PNG)|" & "*.BMP;*.JPG;*.TIFF;*.PNG" & "|All files (*.*)|*.*"
		Acquisition_CDialogOpen.FileName = ""
		If Acquisition_CDialogOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
			' The extension is the text after the last dot, uppercased: "scan.jpeg" gives "JPEG"
			' and is rejected. A name with no dot makes LastIndexOf return -1, so the whole name
			' is compared and rejected.
			Select Case Acquisition_CDialogOpen.FileName.Substring(Acquisition_CDialogOpen.FileName.LastIndexOf(".") + 1).ToUpper
				Case "BMP", "JPG", "TIFF", "PNG"
					' Earlier documents are cleared before the file is loaded into slot 0 of the
					' currently selected acquisition tab.
					Call ClearDocs()
					Call LoadAcqImg(0, CShort(tsImgAcq.SelectedIndex), Acquisition_CDialogOpen.FileName)
					Call InfoUpdate(ActiveModeIdx)
				Case Else
					Call ShowMsg(Acquisition_CDialogOpen.FileName & " is not valid." & vbNewLine & "Please select a valid file type.", Me, MsgBoxStyle.OkOnly)
			End Select
		End If
		Me.Cursor = Cursors.Default
	End Sub

	''' <summary>
	''' Scales the image so its longer side becomes 130 px. A 500x1000 image gives a factor of 0.13,
	''' so w=65 and h=130. Its X is 10+(130-65)/2=42.5, which the implicit Integer conversion rounds
	''' to 42, centering it in the column.
	''' </summary>
	Private Sub AddThumb(ByVal theImage As Bitmap)
		Dim k As Integer
		Dim w As Integer, h As Integer
		Dim ScaleFactor As Single
		If theImage.Width > theImage.Height Then
			ScaleFactor = 130 / theImage.Width
		Else
			ScaleFactor = 130 / theImage.Height
		End If
		h = CInt(ScaleFactor * theImage.Height)
		w = CInt(ScaleFactor * theImage.Width)

		' The count is raised first, and both arrays are resized to it, so the new entry's index
		' is always AcqDocsCount - 1; AcqDocsStr gets a slot here but is not filled.
		AcqDocsCount = AcqDocsCount + 1

		ReDim Preserve AcqDocsStr(AcqDocsCount - 1)
		ReDim Preserve AcqDocsThumbs(AcqDocsCount - 1)

		AcqDocsThumbs(AcqDocsCount - 1) = New PictureBox
		' The red back color shows only through the Padding, so a padded thumbnail appears framed
		' in red as the selected one.
		AcqDocsThumbs(AcqDocsCount -1).BackColor = ColorTranslator.FromOle(RGB(236, 0, 5))
		AcqDocsThumbs(AcqDocsCount -1).SizeMode = PictureBoxSizeMode.StretchImage
		If AcqDocsCount > 1 Then
			' Each thumbnail is stacked 10 px below the bottom of the previous one.
			AcqDocsThumbs(AcqDocsCount - 1).Location = New Point(10 + (130 - w) / 2, _
				10 + AcqDocsThumbs(AcqDocsCount - 2).Location.Y + AcqDocsThumbs(AcqDocsCount - 2).Size.Height)
		Else
			AcqDocsThumbs(AcqDocsCount - 1).Location = New Point(10 + (130 - w) / 2, 10)
		End If
		AcqDocsThumbs(AcqDocsCount - 1).Size = New Size(w, h)
		' The Tag keeps the array index that AcqDocsThumbs_Click uses to reload this document.
		AcqDocsThumbs(AcqDocsCount - 1).Tag = AcqDocsCount - 1
		pnlThumbs.Controls.Add(AcqDocsThumbs(AcqDocsCount - 1))
		AddHandler AcqDocsThumbs(AcqDocsCount - 1).Click, New EventHandler(AddressOf AcqDocsThumbs_Click)
		' The thumbnail image is always 130 px wide, and StretchImage squeezes it into the w by h
		' box.
		AcqDocsThumbs(AcqDocsCount - 1).Image = theImage.GetThumbnailImage(130, h, Nothing, New IntPtr())
		' Clears the frame from every thumbnail before marking the new one, so only one is
		' highlighted at a time.
		For k = 0 To AcqDocsCount - 1
			If AcqDocsThumbs(k).Padding.All > 0 Then
				AcqDocsThumbs(k).Padding = New Padding(0, 0, 0, 0)
				AcqDocsThumbs(k).Refresh()
			End If
		Next
		AcqDocsThumbs(AcqDocsCount - 1).Padding = New Padding(2, 2, 2, 2)
		' AutoScrollPosition reads back negative, so subtracting its Y adds the current offset.
		' With the thumb's bottom at 700, a panel height of 500 and a scroll of -200, the new
		' position is 700-500+10+200=410, which leaves a 10 px margin under the new thumb.
		If AcqDocsThumbs(AcqDocsCount - 1).Location.Y + AcqDocsThumbs(AcqDocsCount - 1).Size.Height + 10 > _
			pnlThumbs.Height Then pnlThumbs.AutoScrollPosition = New Point(pnlThumbs.AutoScrollPosition.X, _
			AcqDocsThumbs(AcqDocsCount - 1).Location.Y + AcqDocsThumbs(AcqDocsCount - 1).Size.Height - pnlThumbs.Height + 10 - pnlThumbs.AutoScrollPosition.Y)
		pnlThumbs.Refresh()
	End Sub

	''' <summary>
	''' Uses late binding on sender, which Option Strict Off allows, and acts only when the clicked
	''' thumbnail is not already selected.
	''' </summary>
	Private Sub AcqDocsThumbs_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		If sender.padding.all <= 0 Then
			Dim k As Integer
			For k = 0 To AcqDocsCount - 1
				If AcqDocsThumbs(k).Padding.All > 0 Then
					AcqDocsThumbs(k).Padding = New Padding(0, 0, 0, 0)
					AcqDocsThumbs(k).Refresh()
				End If
			Next
			sender.Padding = New Padding(2, 2, 2, 2)
			sender.Refresh()

			' The document is chosen by the Tag index with an empty file name, and it is loaded
			' into both index 0 and index 1.
			LoadAcqImg(sender.tag, 0, "")
			LoadAcqImg(sender.tag, 1, "")
			' The status bar shows the AcqDocsStr entry that has the same index as the clicked
			' thumbnail.
			sbStart.Items("sbLAST").Text = AcqDocsStr(sender.tag)
		End If
	End Sub

End Class
