' Runs a full-paper front/rear scan into memory and saves the returned image buffers as bitmap
' files. Load fills in default parameters. OK copies the checked side's settings into
' rdscaFR_FULL, times ScanReadMemFullPaperFR on channel cha, and shows the return code and the
' buffer handles and lengths. For each non-empty buffer it then locks, writes, closes, unlocks and
' frees it, in that order. The view buttons reopen those files through ShowBitmap and the visua
' form.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class m_scamemFRFull
	Inherits System.Windows.Forms.Form
	
	Private Sub canale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles canale.TextChanged
		' Keeps cha in step with the box, so the scan call uses the edited channel.
		cha = canale.Text
	End Sub
	
	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
		Me.Close()
	End Sub
	
	Private Sub m_scamemFRFull_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Seeding from cha makes the dialog reopen with the last channel used.
		canale.Text = cha
		scF.Text = CStr(1)
		luF.Text = CStr(100)
		soF.Text = CStr(100)
		
		scR.Text = CStr(1)
		luR.Text = CStr(100)
		soR.Text = CStr(100)
		
		Txt_Flag.Text = CStr(0)
		
	End Sub
	
	Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
		
		Dim output As String
		Dim bytesWritten As Integer
		Dim writeResult As Object
		Dim freeResult As Object
		Dim closeResult As Object
		Dim lockedPtr As Object
		Dim unlockResult As Object
		Dim hFileF As Object
		Dim hFileR As Object
		Dim memFileName As String
		rc1.Text = ""
		tot.Text = ""
		' Clears the previous run's handles and lengths, so stale buffers are not written if the
		' call leaves these fields unset.
		rdscaFR_FULL.pImageF = 0
		rdscaFR_FULL.llImageF = 0
		rdscaFR_FULL.pImageR = 0
		rdscaFR_FULL.llImageR = 0
		rdscaFR_FULL.BitmapNameF = New String(Chr(0), 512)
		rdscaFR_FULL.BitmapNameR = New String(Chr(0), 512)
		Me.Refresh()
		' A CheckState of 0 means unchecked, so at least one side must be ticked.
		If CheckF.CheckState = 0 And CheckR.CheckState = 0 Then
			MsgBox("Enable a scan option ( front/rear) !")
		Else
			
			'*stato checkbox check1 *****************
			If CheckF.CheckState Then
				rdscaFR_FULL.grayscaleF = CInt(scF.Text)
				rdscaFR_FULL.LuminF = CInt(luF.Text)
				rdscaFR_FULL.SogliaF = CInt(soF.Text)
				rdscaFR_FULL.ScanMode = 0
			End If
			'*******************************
			
			'*stato checkbox check2 *****************
			If CheckR.CheckState Then
				' The rear path also loads grayscaleF from scF, even when the front box is
				' unchecked.
				rdscaFR_FULL.grayscaleF = CInt(scF.Text)
				rdscaFR_FULL.grayscaleR = CInt(scR.Text)
				
				rdscaFR_FULL.LuminR = CInt(luR.Text)
				rdscaFR_FULL.SogliaR = CInt(soR.Text)

				' Because this block runs after the front block, ScanMode ends as 0 for front
				' only, 1 for rear only, and 2 when both are ticked.
				If CheckF.CheckState Then
					rdscaFR_FULL.ScanMode = 2
				Else
					rdscaFR_FULL.ScanMode = 1
				End If
			End If
			'*******************************
			
			iniz = Microsoft.VisualBasic.Timer
			' Txt_Flag starts at 0 from Load. CInt raises an error if any parameter box holds
			' non-numeric text.
			rc = ScanReadMemFullPaperFR(cha, rdscaFR_FULL, CInt(Txt_Flag.Text))
			fine = Microsoft.VisualBasic.Timer
			
			memh1F.Text = CStr(CInt(rdscaFR_FULL.pImageF))
			limg1F.Text = CStr(rdscaFR_FULL.llImageF)
			
			memh1R.Text = CStr(CInt(rdscaFR_FULL.pImageR))
			limg1R.Text = CStr(rdscaFR_FULL.llImageR)
			
			' Timer counts seconds since midnight, so a call lasting 1.234 s shows as "1.23".
			tot.Text = VB6.Format(fine - iniz, "##0.##")
			output = New String(" ", 20)
			
			output = CStr(rc)
			rc1.Text = output & "  " & (Getrc(rc))
			' Any nonzero return code ends the handler here, so images are written only when rc is
			' 0.
			If rc Then Exit Sub
			
			ex.Text = CStr(rdscaFR_FULL.Width)
			ey.Text = CStr(rdscaFR_FULL.Height)

            ' A nonzero length converts to True, so a side with a zero-length buffer is skipped.
            If CDbl(limg1F.Text) Then

                ' The handle is read back from the text box, where it was stored as an Integer.
                lockedPtr = GlobalLock(CInt(memh1F.Text))
                If lockedPtr = 0 Then
                    MsgBox("Error on GlobalLock(1)")
                End If

                memFileName = (ApplicationData & "\pr2memF.bmp")
                hFileF = CreateFile(memFileName, GENERIC_WRITE, 0, 0, CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)

				If hFileF = INVALID_HANDLE_VALUE Then
					MsgBox("Error on CreateFile(1)")
				End If
				
                ' Writes exactly llImageF bytes starting at the locked pointer. CREATE_ALWAYS
                ' replaces any earlier file.
                writeResult = WriteFile(CInt(hFileF), CInt(lockedPtr), CInt(limg1F.Text), bytesWritten, 0)
				If writeResult = 0 Then
					MsgBox("Error on WriteFile(1)")
				End If
				
				closeResult = CloseHandle(CInt(hFileF))
				If closeResult = 0 Then
					MsgBox("Error on CloseHandle(1)")
				End If
				
				unlockResult = GlobalUnlock(CInt(memh1F.Text))
				' GlobalUnlock returns 0 both when the lock count reaches zero and on failure, so
				' LastDllError separates the two cases.
				If unlockResult = 0 AndAlso Err.LastDllError <> 0 Then
					MsgBox("Error on GlobalUnlock(1)")
				End If
				
				freeResult = GlobalFree(CInt(memh1F.Text))
				' GlobalFree returns 0 on success and gives back the handle on failure.
				If freeResult <> 0 Then
					MsgBox("Error on GlobalFree(1)")
                End If

            End If
			If CDbl(limg1R.Text) Then
				
				
                lockedPtr = GlobalLock(CInt(memh1R.Text))
				If lockedPtr = 0 Then
					MsgBox("Error on GlobalLock(1)")
				End If

                memFileName = (ApplicationData & "\pr2memR.bmp")
                hFileR = CreateFile(memFileName, GENERIC_WRITE, 0, 0, CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)

                If hFileR = INVALID_HANDLE_VALUE Then
                    MsgBox("Error on CreateFile(1)")
                End If
				
				writeResult = WriteFile(CInt(hFileR), CInt(lockedPtr), CInt(limg1R.Text), bytesWritten, 0)
				If writeResult = 0 Then
					MsgBox("Error on WriteFile(1)")
				End If
				
				closeResult = CloseHandle(CInt(hFileR))
				If closeResult = 0 Then
					MsgBox("Error on CloseHandle(1)")
				End If
				
				unlockResult = GlobalUnlock(CInt(memh1R.Text))
				If unlockResult = 0 AndAlso Err.LastDllError <> 0 Then
					MsgBox("Error on GlobalUnlock(1)")
				End If
				
				freeResult = GlobalFree(CInt(memh1R.Text))
                If freeResult <> 0 Then
                    MsgBox("Error on GlobalFree(1)")
                End If

            End If
		End If
	End Sub
	
	Private Sub viewF_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles viewF.Click
		Dim lpNBFFF As Object
		Dim fil As String
		
		' Backslashes become the platform separator. Dir returns "" when no file matches the path.
		lpNBFFF = InputBox("Bitmap name", "View", ApplicationData & "\pr2memF.bmp").Replace("\"c, IO.Path.DirectorySeparatorChar)
		If lpNBFFF <> "" Then
			fil = Dir(lpNBFFF)
			If fil = "" Then
				MsgBox("File not found")
				Exit Sub
			End If
            ShowBitmap(lpNBFFF)
            visua.Show()
        Else
            MsgBox("File not defined")
		End If
	End Sub
	
	Private Sub viewR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles viewR.Click
		Dim lpNBFFR As Object
		Dim fil As String
        ' Same check as the front viewer, but with the rear default file.
        lpNBFFR = InputBox("Bitmap name", "View", ApplicationData & "\pr2memR.bmp").Replace("\"c, IO.Path.DirectorySeparatorChar)
		If lpNBFFR <> "" Then
			fil = Dir(lpNBFFR)
			If fil = "" Then
				MsgBox("File not found")
				Exit Sub
            End If
            ShowBitmap(lpNBFFR)
            visua.Show()
        Else
            MsgBox("File not defined")
		End If
	End Sub
End Class
