Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Partial Friend Class frmStart
	Inherits System.Windows.Forms.Form

	Private Sub SetScanVar()
		Dim tmpADFStatus As Integer
		Dim ModStr, KeyVal As String
		Dim Default_Renamed As Integer

		Dim RetVal As Integer
		Dim sSectionName As String
		Dim sKeyName As String
		Dim sDefault As String
		Dim sReturnedString As String
		Dim lBufferLength As Integer
		Dim FileName As String

		Dim AreaMode As String
		Dim ScaleRes As Single
		Dim activedoc As Integer
		'controlla risoluzione scanner
		sReturnedString = Space(32)
		sSectionName = "SCAN_SETTINGS"
		sKeyName = "RESOLUTION"
		sDefault = ScanDefRes
		lBufferLength = Len(sReturnedString)
		FileName = PublicVar.MyPath & My.Application.Info.AssemblyName & ".INI"
		RetVal = GetPrivateProfileString(sSectionName, sKeyName, sDefault, sReturnedString, lBufferLength, FileName)
		' GetPrivateProfileString returns the count of characters copied, so this trims the space
		' padding. Values longer than the 32-character buffer arrive truncated and match no case
		' below.
		sReturnedString = VB.Left(sReturnedString, RetVal)

		' Any other value leaves Sca_Resolution as it was. ScaleRes is pixels per cm (dpi / 2.54),
		' for example 300 / 2.54 = 118.11024.
		Select Case sReturnedString
			Case "200"
				Sca_Resolution = RESOLUTION_200
				ScaleRes = 78.74016 '200DPI/pix*cm
			Case "203"
				Sca_Resolution = RESOLUTION_203
				ScaleRes = 79.92126 '203DPI/pix*cm
			Case "300"
				Sca_Resolution = RESOLUTION_300
				ScaleRes = 118.11024 '300DPI/pix*cm
			Case "600"
				Sca_Resolution = RESOLUTION_600
				ScaleRes = 236.22047 '600DPI/pix*cm
		End Select

		'controlla modo
		sReturnedString = Space(32)
		FileName = PublicVar.MyPath & My.Application.Info.AssemblyName & ".INI"
		sSectionName = "SCAN_SETTINGS"
		sKeyName = "SCAN_MODE"
		sDefault = "FR"
		lBufferLength = Len(sReturnedString)
		RetVal = GetPrivateProfileString(sSectionName, sKeyName, sDefault, sReturnedString, lBufferLength, FileName)
		sReturnedString = VB.Left(sReturnedString, RetVal)

		' An unknown mode keeps the previous Scan_Mode.
		Select Case sReturnedString
			Case "FR"
				Scan_Mode = SCAN_MODE_TYPE.PR_DUPLEX
			Case "R"
				Scan_Mode = SCAN_MODE_TYPE.PR_SINGLE_REAR
			Case "F"
				Scan_Mode = SCAN_MODE_TYPE.PR_SINGLE_FRONT
		End Select

		'controlla come e' stata impostata l'acquisizione
		If b_Preview_Image Or ModeInfo(ActiveModeIdx).Name_Renamed = "DOC_PRINT" Then
			Format_Type = 2 'FORZA FORMATO FULL PAGE IN TUTTE LE PRESET CON ALIGN BORDER (STAMPA DOCUMENTI)
		ElseIf MouseCropEnabled(tsImgAcq.SelectedIndex) And ZBRect(tsImgAcq.SelectedIndex).Visible Then
			activedoc = GetActiveDocIdx() 'RECUPERO INDEX DOCUMENTO ATTIVO
			'stessa procedura della funzione user crop
			Format_Type = 5
			bMouse_Crop = True
			' Crop conversion: the box on screen divided by fScale gives image pixels. Multiplying
			' by Sca_Resolution over the image dpi gives scanner pixels, and the scan-rect offset
			' in cm times ScaleRes is added. Example: Left 100, fScale 0.5, image 200 dpi, scan
			' 300 dpi, Txt_Left 1 gives 200 * 1.5 + 118.11 = 418.11. Txt_Left and Txt_Top are
			' rewritten only at the end of this sub, so this uses the offsets shown before the
			' call. CSng throws if the text is not a number.
			X1 = ((ZBRect(tsImgAcq.SelectedIndex).Left / fScale(tsImgAcq.SelectedIndex)) * (Sca_Resolution / AcqImgLoad(tsImgAcq.SelectedIndex, activedoc).HorizontalResolution)) + (CSng(Txt_Left.Text) * ScaleRes)
			Y1 = ((ZBRect(tsImgAcq.SelectedIndex).Top / fScale(tsImgAcq.SelectedIndex)) * (Sca_Resolution / AcqImgLoad(tsImgAcq.SelectedIndex, activedoc).VerticalResolution)) + (CSng(Txt_Top.Text) * ScaleRes)
			X2 = (((ZBRect(tsImgAcq.SelectedIndex).Left + ZBRect(tsImgAcq.SelectedIndex).Width) / fScale(tsImgAcq.SelectedIndex)) * (Sca_Resolution / AcqImgLoad(tsImgAcq.SelectedIndex, activedoc).HorizontalResolution)) + (CSng(Txt_Left.Text) * ScaleRes)
			Y2 = (((ZBRect(tsImgAcq.SelectedIndex).Top + ZBRect(tsImgAcq.SelectedIndex).Height) / fScale(tsImgAcq.SelectedIndex)) * (Sca_Resolution / AcqImgLoad(tsImgAcq.SelectedIndex, activedoc).VerticalResolution)) + (CSng(Txt_Top.Text) * ScaleRes)
		Else
			sReturnedString = Space(32)
			FileName = PublicVar.MyPath & My.Application.Info.AssemblyName & ".INI"
			sSectionName = "SCAN_SETTINGS"
			sKeyName = "SCAN_AREA_MODE"
			sDefault = "FP"
			lBufferLength = Len(sReturnedString)
			RetVal = GetPrivateProfileString(sSectionName, sKeyName, sDefault, sReturnedString, lBufferLength, FileName)
			sReturnedString = VB.Left(sReturnedString, RetVal)
			AreaMode = sReturnedString
			' An unknown area mode keeps the previous Format_Type.
			Select Case sReturnedString
				Case "U" 'USER
					Format_Type = 1
				Case "FP"
					Format_Type = 2
				Case "OC"
					Format_Type = 3
				Case "MPC"
					Format_Type = 4
			End Select
		End If

		'controlla luminosita e soglia FRONTE E RETRO DOCUMENTI ACQUISITI
		FileName = PublicVar.MyPath & My.Application.Info.AssemblyName & ".INI"
		sSectionName = "SCAN_SETTINGS"

		' GetPrivateProfileInt returns the default when the key or the file is missing. The values
		' are used as read, with no range check.
		sKeyName = "F_BRIGHTNESS" ' .ini file Key name.
		Default_Renamed = 100 'Default value if INI file is missing.
		User_Brightness_F = GetPrivateProfileInt(sSectionName, sKeyName, Default_Renamed, FileName)

		sKeyName = "F_THRESHOLD" ' .ini file Key name.
		Default_Renamed = 128 'Default value if INI file is missing.
		User_Threshold_F = GetPrivateProfileInt(sSectionName, sKeyName, Default_Renamed, FileName)

		sKeyName = "R_BRIGHTNESS" ' .ini file Key name.
		Default_Renamed = 100 'Default value if INI file is missing.
		User_Brightness_R = GetPrivateProfileInt(sSectionName, sKeyName, Default_Renamed, FileName)

		sKeyName = "R_THRESHOLD" ' .ini file Key name.
		Default_Renamed = 128 'Default value if INI file is missing.
		User_Threshold_R = GetPrivateProfileInt(sSectionName, sKeyName, Default_Renamed, FileName)

		sKeyName = "TRANSPARENT" '.ini file Key name.
		Default_Renamed = 0 'Default value if INI file is missing.
		User_Transparent = GetPrivateProfileInt(sSectionName, sKeyName, Default_Renamed, FileName)

        sKeyName = "SLOWMOTION" '.ini file Key name.
        Default_Renamed = 0 'Default value if INI file is missing.
        User_SlowMotion = GetPrivateProfileInt(sSectionName, sKeyName, Default_Renamed, FileName)
        'controllo fronte retro scansione front e retro
        sReturnedString = Space(32)
		sSectionName = "SCAN_SETTINGS"
		sKeyName = "F_CIS"
		sDefault = "RG"
		lBufferLength = Len(sReturnedString)
		RetVal = GetPrivateProfileString(sSectionName, sKeyName, sDefault, sReturnedString, lBufferLength, FileName)
		sReturnedString = VB.Left(sReturnedString, RetVal)
		Select Case sReturnedString
			Case "R"
				' scset and scsetplus are always given the same value so they stay in step.
				scset.CisFrontType = 1
				scsetplus.CisFrontType = 1
			Case "G"
				scset.CisFrontType = 2
				scsetplus.CisFrontType = 2
			Case "RG"
				scset.CisFrontType = 3
				scsetplus.CisFrontType = 3
			Case "IR"
				scset.CisFrontType = 4
				scsetplus.CisFrontType = 4
		End Select
		sReturnedString = Space(32)
		sSectionName = "SCAN_SETTINGS"
		sKeyName = "R_CIS"
		sDefault = "RG"
		lBufferLength = Len(sReturnedString)
		RetVal = GetPrivateProfileString(sSectionName, sKeyName, sDefault, sReturnedString, lBufferLength, FileName)
		sReturnedString = VB.Left(sReturnedString, RetVal)
		Select Case sReturnedString
			Case "R"
				scset.CisRearType = 1
				scsetplus.CisRearType = 1
			Case "G"
				scset.CisRearType = 2
				scsetplus.CisRearType = 2
			Case "RG"
				scset.CisRearType = 3
				scsetplus.CisRearType = 3
			Case "IR"
				scset.CisRearType = 4
				scsetplus.CisRearType = 4
		End Select

		'controlla fronte retro della scansione
		If b_Preview_Image Then
			' Preview skips the ADF check and the movement keys and always scans both sides.
			ModStr = "RVRV"
			GoTo Scan_Continua
		End If
		'se il driver ADF e' caricato controlla se a seguito di stati di errore lo scanner e' fermo e non scansiona
		'in tal caso per poter processare il file comunica all'user che il lavoro può essere processato ed effettua 2 sole scansioni
		tmpADFStatus = 0
		' The status is preset to 1, so a value the call leaves unchanged counts as the error
		' state and forces front-only scanning. With frmADF disabled it stays 0 and the INI keys
		' decide.
		If frmADF.Enabled Then
			tmpADFStatus = 1
			PrtGetADFStatus(cha, tmpADFStatus)
		End If
		If tmpADFStatus = 1 Then 'se scanner in stato di errore
			'forza la scansione a 2 pagine
			ModStr = "FWFW"
		Else
			sReturnedString = Space(32)
			FileName = PublicVar.MyPath & My.Application.Info.AssemblyName & ".INI"
			sSectionName = "SCAN_SETTINGS"
			sKeyName = "F_MOVEMENT"
			sDefault = "RV"
			lBufferLength = Len(sReturnedString)
			RetVal = GetPrivateProfileString(sSectionName, sKeyName, sDefault, sReturnedString, lBufferLength, FileName)
			sReturnedString = VB.Left(sReturnedString, RetVal)
			ModStr = sReturnedString
			KeyVal = Space(32)
			sSectionName = "SCAN_SETTINGS"
			sKeyName = "R_MOVEMENT"
			sDefault = "RV"
			lBufferLength = Len(KeyVal)
			RetVal = GetPrivateProfileString(sSectionName, sKeyName, sDefault, KeyVal, lBufferLength, FileName)
			KeyVal = VB.Left(KeyVal, RetVal)
			' ModStr is front movement followed by rear movement, for example "FW" & "RV" =
			' "FWRV", which gives AcquisitionType 3. Any other combination leaves AcquisitionType
			' unchanged.
			ModStr = ModStr & KeyVal
		End If
Scan_Continua:
		Select Case ModStr
			Case "FWFW"
				scset.AcquisitionType = 1
				scsetplus.AcquisitionType = 1
			Case "FWRV"
				scset.AcquisitionType = 3
				scsetplus.AcquisitionType = 3
			Case "RVFW"
				scset.AcquisitionType = 2
				scsetplus.AcquisitionType = 2
			Case "RVRV"
				scset.AcquisitionType = 4
				scsetplus.AcquisitionType = 4
		End Select

		'************* CONTROLLA DEFAULT COLOR IMAGE E BLACK+WHITE IMAGE PER FRONTE E RETRO
		If b_Preview_Image Then
			'se preview video forza 24bit color
			If PR2Model = PR2_MODEL.PR2M_PR2PLUS Then
				' Codes follow the F_COLOR table: the PLUS model previews in 24-bit colour (5),
				' others in black and white (1).
				Scan_Img_Type = COLOR_TRUECOLOR
				Scan_Img_Type_Rear = COLOR_TRUECOLOR
			Else
				Scan_Img_Type = COLOR_BW
				Scan_Img_Type_Rear = COLOR_BW
			End If
		Else
			sReturnedString = Space(32)
			FileName = PublicVar.MyPath & My.Application.Info.AssemblyName & ".INI"
			sSectionName = "SCAN_SETTINGS"
			sKeyName = "F_COLOR"
			sDefault = "G256"
			lBufferLength = Len(sReturnedString)
			RetVal = GetPrivateProfileString(sSectionName, sKeyName, sDefault, sReturnedString, lBufferLength, FileName)
			sReturnedString = VB.Left(sReturnedString, RetVal)
			Select Case sReturnedString
				Case "BW"
					Scan_Img_Type = COLOR_BW
				Case "G16"
					Scan_Img_Type = COLOR_16
				Case "G256"
					Scan_Img_Type = COLOR_256
				Case "C24"
					Scan_Img_Type = COLOR_TRUECOLOR
			End Select
			sReturnedString = Space(32)
			FileName = PublicVar.MyPath & My.Application.Info.AssemblyName & ".INI"
			sSectionName = "SCAN_SETTINGS"
			sKeyName = "R_COLOR"
			sDefault = "G256"
			lBufferLength = Len(sReturnedString)
			RetVal = GetPrivateProfileString(sSectionName, sKeyName, sDefault, sReturnedString, lBufferLength, FileName)
			sReturnedString = VB.Left(sReturnedString, RetVal)
			Select Case sReturnedString
				Case "BW"
					Scan_Img_Type_Rear = COLOR_BW
				Case "G16"
					Scan_Img_Type_Rear = COLOR_16
				Case "G256"
					Scan_Img_Type_Rear = COLOR_256
				Case "C24"
					Scan_Img_Type_Rear = COLOR_TRUECOLOR
			End Select
		End If

		'controlla rect impostato in preference
		sKeyName = "L" ' .ini file Key name.
		Default_Renamed = 0 'Default value if INI file is missing.
		' SCAN_RECT stores tenths of a cm, so L=25 shows as 2.5. CStr writes in the current
		' culture, and CSng above reads it back in the same culture.
		Txt_Left.Text = CStr(GetPrivateProfileInt("SCAN_RECT", sKeyName, Default_Renamed, FileName) / 10)
		sKeyName = "T" ' .ini file Key name.
		Default_Renamed = 0 'Default value if INI file is missing.
		Txt_Top.Text = CStr(GetPrivateProfileInt("SCAN_RECT", sKeyName, Default_Renamed, FileName) / 10)
		sKeyName = "W" ' .ini file Key name.
		Default_Renamed = 10 'Default value if INI file is missing.
		Txt_Width.Text = CStr(GetPrivateProfileInt("SCAN_RECT", sKeyName, Default_Renamed, FileName) / 10)
		sKeyName = "H" ' .ini file Key name.
		Default_Renamed = 10 'Default value if INI file is missing.
		Txt_Height.Text = CStr(GetPrivateProfileInt("SCAN_RECT", sKeyName, Default_Renamed, FileName) / 10)
	End Sub

    ''' <summary>
    ''' Scans, processes, then scans again only while the ADF is in automatic mode and paper is
    ''' detected. Any failing call, manual mode, empty feeder or close request ends the loop.
    ''' </summary>
    Private Sub cmdScanProcess_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdScanProcess.Click
        Dim adf_status As Integer

        'CANCELLA TUTTI I DOCUMENTI
        ClearDocs()

        'AVVIA SCANSIONE
        cmdScan_Click(cmdScanProcess, New System.EventArgs())

        Do

            ' The loop runs on the UI thread, so the form is repainted here to show each processed
            ' page.
            Me.Refresh()

            ' Close_Application is checked on every pass so a close request stops the batch after
            ' the current page.
            If Not Close_Application And cmdProcess.Enabled Then
                'chiama routine process (tutta la logica e' centralizzata nella funzione processdocument)
                cmdProcess_Click(cmdProcess, New System.EventArgs())

                'controlla se ulteriori pagine da scansionare
                Dim ret As Integer
                ret = Pr2E_Scan.PrtGetADFStatus(Pr2E_Scan.cha, adf_status)
                'SE OK e ADF attivo allora processa
                If ret = 0 Then
                    If adf_status = 1 Then
                        'test se carta inserita
                        Dim pflags As Short
                        ' A nonzero return means the paper test failed, and the loop stops instead
                        ' of scanning blindly.
                        If Pr2E_Scan.PrtTestDoc(Pr2E_Scan.cha, pflags) = 0 Then
                            If pflags = 0 Then
                                Exit Do 'nessuna carta da processare
                            Else
                                'carta ancora presente
                                cmdScan_Click(Nothing, New System.EventArgs())
                            End If
                        Else
                            Exit Do
                        End If
                    Else
                        Exit Do 'adf in modalita manuale per cui uscire
                    End If
                Else
                    Exit Do
                End If
            Else
                Exit Do 'se richiesta chiusura applicazione oppure process non abilitato allora abortisce sub
            End If

        Loop

    End Sub

End Class
